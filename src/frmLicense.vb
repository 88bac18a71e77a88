''' <summary>
''' Trims the entered request code and license key and checks them with IsLicenseValid, then stores
''' a valid pair through WriteKeyToRegistry. The result decides whether frmConfig's license-error
''' label is shown. A timer, enabled on load and disabled on close, keeps raising the form to the
''' front while it is open.
''' </summary>
Public Class frmLicense

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        ' Check the license
        Dim strRequestCode As String
        Dim strKey As String

        ' Trim drops surrounding spaces or line breaks, so pasted values are checked without them.
        strRequestCode = Trim(txtRequestCode.Text)
        strKey = Trim(txtLicenseKey.Text)

        ' Every path ends in Me.Close, so the form never stays open after OK.
        If IsLicenseValid(strRequestCode, strKey) = False Then
            MsgBox("Invalide Code.")
            frmConfig.lblLicenseErr.Visible = True
            Me.Close()
        Else
            ' Write it to the registry
            If WriteKeyToRegistry(strRequestCode, strKey) = True Then
                MsgBox("Thank you for registering BelroDor.  " & _
                      "Please use the BelroDor Configuration tool to restart " & _
                      "the BelroDor Service so that the new license is recognized.")
                frmConfig.lblLicenseErr.Visible = False
            Else
                ' The key passed the check, but a False return from the write still leaves the
                ' error label visible.
                MsgBox("Error storing license key.  Do you have permission " & _
                       "to write to the registry?")
                frmConfig.lblLicenseErr.Visible = True
            End If

        End If
        Me.Close()
    End Sub

    Private Sub frmLicense_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops Tick from calling BringToFront after the form has closed.
        Me.timBringToFront.Enabled = False
    End Sub

    Private Sub frmLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.timBringToFront.Enabled = True
    End Sub

    Private Sub timBringToFront_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timBringToFront.Tick
        ' to Bring license form to Front
        Me.BringToFront()

    End Sub
End Class
