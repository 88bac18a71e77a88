''' <summary>
''' Licence check. The key is an RSA signature (SHA-256, base64) of the request code, checked
''' against the public key below; its private half is not part of this project.
''' </summary>
Friend Module LicenseMod

    Private Const strRegistryPath As String = "SOFTWARE\BelroDor"
    Private Const strPublicModulus As String = "kNxxjMh+fmH20u1CP6WWxiuFgp2cE2olJB9mN3yldR/nwcmCFjJOsAUs92kGGzUp0Rfw/eT1BQm9nlehtXbneiEdPEIKxSo2TYT1O2DZHlinxtM27Iz3e4vmKIQBSsS1tFgt520rNKWzaXC0Q9xbW4oDi2e8ez8v/Yfmal2BPwVQZytk4Zke25Ooq8E06cL5qoB0SGxfOmqh5HuB4f0GoAzMjUSqxYtGvFBVpfdg6ZhFVeU2pvpwGkyXz5ZaidtKsAU4PVNkl8G0mGi3ly4A6KQpEkXLxiM7PyjN4xhitvJCrtZ3y43fn5DkWH90aDt/XXlLaf675jM71lC9xEL7Ew=="
    Private Const strPublicExponent As String = "AQAB"

    ''' <summary> Reads the stored request code and key back and checks them; False when absent. </summary>
    Friend Function CheckLicense() As Boolean
        Dim objKey As Microsoft.Win32.RegistryKey
        Dim strRequestCode As String
        Dim strKey As String
        Try
            objKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(strRegistryPath)
            If objKey Is Nothing Then Return False
            strRequestCode = CStr(objKey.GetValue("RequestCode", ""))
            strKey = CStr(objKey.GetValue("LicenseKey", ""))
            objKey.Close()
            Return IsLicenseValid(strRequestCode, strKey)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Function IsLicenseValid(ByVal strRequestCode As String, ByVal strKey As String) As Boolean
        Dim objRSA As System.Security.Cryptography.RSACryptoServiceProvider
        Dim objParameters As New System.Security.Cryptography.RSAParameters
        Try
            If strRequestCode = "" Or strKey = "" Then Return False
            objRSA = New System.Security.Cryptography.RSACryptoServiceProvider
            objParameters.Modulus = Convert.FromBase64String(strPublicModulus)
            objParameters.Exponent = Convert.FromBase64String(strPublicExponent)
            objRSA.ImportParameters(objParameters)
            Return objRSA.VerifyData(System.Text.Encoding.UTF8.GetBytes(strRequestCode), "SHA256", Convert.FromBase64String(strKey))
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary> Stores both values under HKEY_LOCAL_MACHINE\SOFTWARE\BelroDor; False when it cannot. </summary>
    Friend Function WriteKeyToRegistry(ByVal strRequestCode As String, ByVal strKey As String) As Boolean
        Dim objKey As Microsoft.Win32.RegistryKey
        Try
            objKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(strRegistryPath)
            objKey.SetValue("RequestCode", strRequestCode)
            objKey.SetValue("LicenseKey", strKey)
            objKey.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
