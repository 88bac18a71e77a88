''' <summary>
''' Loads and saves the two XML settings files kept in a folder under the machine-wide common
''' application data path. ReadFileData deserializes master settings and then port settings into the
''' module fields MasterSettings and PortData. When a file is missing, it is first created either by
''' copying it from the executable's folder or by writing defaults. Helper functions scan
''' PortData.arrPorts to choose an unused serial number, TCP server port or port ID. IPort declares
''' the send method and the two events that port classes share.
''' </summary>
Friend Module DataMod

	Friend strApplicationPath As String

	Public MasterSettings As clsMasterSettings
	Friend PortData As clsFilePortSettings

	''' <summary>
	''' Builds the folder path and creates the folder if needed. A trailing separator is added so
	''' file names can be appended directly. Any failure is swallowed, which leaves
	''' strApplicationPath unset.
	''' </summary>
	Private Sub GetAppPath()
		Try
			Dim dirAppData As New System.IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & System.IO.Path.DirectorySeparatorChar & "BelroDor")
			If dirAppData.Exists = False Then dirAppData.Create()
			strApplicationPath = dirAppData.ToString
			If strApplicationPath.EndsWith(System.IO.Path.DirectorySeparatorChar) = False Then strApplicationPath = strApplicationPath & System.IO.Path.DirectorySeparatorChar
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Returns the running assembly's path cut just after its last backslash, i.e. its folder. It
	''' returns the full path if there is no backslash and an empty string on error.
	''' </summary>
	Private Function GetOldAppPath() As String
		Dim intLoc As Integer
		' stupid try catch 
		Dim strReturn As String = String.Empty
		Try

			strReturn = System.Reflection.Assembly.GetExecutingAssembly.Location
			intLoc = InStrRev(strReturn, "\")
			If intLoc > 0 Then
				strReturn = Left(strReturn, intLoc)
			End If
		Catch ex As Exception
			' we tried
		End Try
		Return strReturn
	End Function

	''' <summary>
	''' Only InvalidOperationException, which XmlSerializer raises for unreadable XML, is rewrapped
	''' here. File errors pass unchanged to ReadFileData.
	''' </summary>
	Private Sub GetMasterSettings()
		Try
			If strApplicationPath = Nothing Then GetAppPath()
			Dim MasterSettingsSerializer As New System.Xml.Serialization.XmlSerializer(GetType(clsMasterSettings))
			If My.Computer.FileSystem.FileExists(strApplicationPath & "SAPRMasterSettings.xml") = False Then CreateBootstrapMasterSettings()
			' Bootstrap errors are passed on, so this open is not reached when no file could be
			' created.
			Using MSFileStream As New System.IO.FileStream(strApplicationPath & "SAPRMasterSettings.xml", IO.FileMode.Open)
				MasterSettings = CType(MasterSettingsSerializer.Deserialize(MSFileStream), clsMasterSettings)
			End Using
		Catch ex As InvalidOperationException
			Throw New Exception("Error Getting Master Settings")
		End Try
	End Sub

	''' <summary>
	''' When defaults are bootstrapped, PortData is already set. Reading the file here then replaces
	''' it with the deserialized copy.
	''' </summary>
	Private Sub GetPortSettings()
		Try
			If strApplicationPath = Nothing Then GetAppPath()
			Dim PortSettingsSerializer As New System.Xml.Serialization.XmlSerializer(GetType(clsFilePortSettings))
			If My.Computer.FileSystem.FileExists(strApplicationPath & "SAPRPortSettings.xml") = False Then CreateBootstrapPortSettings()
			Using PSFileStream As New System.IO.FileStream(strApplicationPath & "SAPRPortSettings.xml", IO.FileMode.Open)
				PortData = CType(PortSettingsSerializer.Deserialize(PSFileStream), clsFilePortSettings)
			End Using
		Catch ex As InvalidOperationException
			Throw New Exception("Error Getting Port Settings")

		End Try
	End Sub

	Friend Sub ReadFileData()
		' Master settings load before port settings. A failure in the first skips the second,
		' and the error is shown.
		Try
			GetMasterSettings()
			GetPortSettings()
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Returns the lowest n from 1 to 99 with no serial port whose first settings field equals
	''' "com" &amp; n, compared case-insensitively. For example, if COM1 and COM3 are used, the
	''' result is 2. It returns 99 when all are used or on any error.
	''' </summary>
	Friend Function GetAvailableSerialPort() As Integer
		Dim arrData() As String
		Dim boolIDExists As Boolean
		Dim intNextPort As Integer
		Dim intTestPort As Integer
		Dim tmpPort As clsPortInfo
		Try
			intNextPort = 99
			For intTestPort = 1 To 99
				boolIDExists = False
				For Each tmpPort In PortData.arrPorts

					If tmpPort.PortType = clsPortInfo.enumPortType.enmSerial Then
						arrData = Split(tmpPort.PortSettings, ",")
						If LCase$(arrData(0)) = "com" & intTestPort Then
							boolIDExists = True
							Exit For
						End If
					End If
				Next

				If boolIDExists = False Then
					intNextPort = intTestPort
					Exit For
				End If
			Next
			tmpPort = Nothing
			Return intNextPort


		Catch ex As Exception
			Return 99
		End Try
	End Function

	''' <summary>
	''' Starts at 8000 and counts up until no TCP server port has settings equal to that number as
	''' text. For example, if 8000 and 8001 are used, the result is 8002. It returns 8000 on error.
	''' </summary>
	Friend Function GetAvailableTCPPort() As Integer
		Dim boolIDExists As Boolean
		Dim intNextPort As Integer
		Dim tmpPort As clsPortInfo
		Try
			intNextPort = 7999

			Do
				intNextPort = intNextPort + 1
				boolIDExists = False
				For Each tmpPort In PortData.arrPorts
					If tmpPort.PortType = clsPortInfo.enumPortType.enmTCPServer Then
						If tmpPort.PortSettings = CStr(intNextPort) Then
							boolIDExists = True
							Exit For
						End If
					End If
				Next

				If boolIDExists = False Then
					Exit Do
				End If
			Loop
			tmpPort = Nothing
			Return intNextPort


		Catch ex As Exception
			Return 8000
		End Try
	End Function

	''' <summary>
	''' Returns the lowest positive ID not in use. For example, if IDs 1, 2 and 4 are used, the
	''' result is 3. It returns 999 on error, such as when PortData is Nothing.
	''' </summary>
	Friend Function GetAvailableID() As Integer
		Dim boolIDExists As Boolean
		Dim intNextID As Integer
		Dim tmpPort As clsPortInfo
		Try
			intNextID = 1

			Do
				boolIDExists = False
				For Each tmpPort In PortData.arrPorts
					If tmpPort.PortID = intNextID Then
						boolIDExists = True
						Exit For
					End If
				Next

				If boolIDExists = False Then
					Exit Do
				End If
				intNextID = intNextID + 1
			Loop
			tmpPort = Nothing
			Return intNextID


		Catch ex As Exception
			Return 999
		End Try
	End Function

	''' <summary>
	''' Returns False on any error as well as when no match is found.
	''' </summary>
	Friend Function DoesIDExist(ByVal intID As Integer) As Boolean
		Dim boolIDExists As Boolean
		Dim tmpPort As clsPortInfo
		Try


			boolIDExists = False
			For Each tmpPort In PortData.arrPorts
				If tmpPort.PortID = intID Then
					boolIDExists = True
					Exit For
				End If
			Next

			tmpPort = Nothing
			Return boolIDExists

		Catch ex As Exception
			Return False
		End Try
	End Function

	''' <summary>
	''' Overwrites the port file in the application folder. The ByRef argument is only read.
	''' </summary>
	Friend Sub StorePortSettings(ByRef PortSettingsToStore As clsFilePortSettings)
		Try

			Dim PSSerializer As New System.Xml.Serialization.XmlSerializer(GetType(clsFilePortSettings))
			Using PSWriter As New System.IO.StreamWriter(strApplicationPath & "SAPRPortSettings.xml")
				PSSerializer.Serialize(PSWriter, PortSettingsToStore)
			End Using

		Catch ex As InvalidOperationException
			Throw New Exception("Check class cItem, all derrived classes must be listed with the [ XmlInclude(GetType(derrivedClass)) ] attribute!")
		End Try
	End Sub

	''' <summary>
	''' Overwrites the master file from the module's MasterSettings.
	''' </summary>
	Friend Sub StoreMasterSettings()
		Try

			Dim MSSerializer As New System.Xml.Serialization.XmlSerializer(GetType(clsMasterSettings))
			Using MSWriter As New System.IO.StreamWriter(strApplicationPath & "SAPRMasterSettings.xml")
				MSSerializer.Serialize(MSWriter, MasterSettings)
			End Using

		Catch ex As InvalidOperationException
			Throw New Exception("Check class cItem, all derrived classes must be listed with the [ XmlInclude(GetType(derrivedClass)) ] attribute!")
		End Try
	End Sub

	''' <summary>
	''' The rethrow lets GetMasterSettings skip opening a file that could not be created. The
	''' defaults include router control port 11045 and auto reverse routing off.
	''' </summary>
	Private Sub CreateBootstrapMasterSettings()
		Dim strTemp As String
		Try
			strTemp = GetOldAppPath()
			If System.IO.File.Exists(strTemp & "SAPRMasterSettings.xml") Then
				System.IO.File.Copy(strTemp & "SAPRMasterSettings.xml", strApplicationPath & "SAPRMasterSettings.xml")
			Else
				MasterSettings = New clsMasterSettings
				With MasterSettings
					.LoginName = "Admin"
					.LoginPassword = "Admin"
					.intRouterControlPort = 11045
					.boolAutoReverseRoute = False
				End With
				StoreMasterSettings()
			End If
		Catch ex As Exception
			Throw
		End Try
	End Sub

	''' <summary>
	''' The default is one TCP server port with ID 1, settings "14000" and no end marker, which is
	''' stored immediately.
	''' </summary>
	Private Sub CreateBootstrapPortSettings()
		Dim objTCPDefault As clsPortInfo
		Dim strTemp As String
		Try
			objTCPDefault = New clsPortInfo
			strTemp = GetOldAppPath()
			If System.IO.File.Exists(strTemp & "SAPRPortSettings.xml") Then
				System.IO.File.Copy(strTemp & "SAPRPortSettings.xml", strApplicationPath & "SAPRPortSettings.xml")
			Else
				PortData = New clsFilePortSettings
				With objTCPDefault
					.PortID = 1
					.PortEOM = Nothing
					.PortDescription = "Startup Default TCP Server Port"
					.PortName = "Default"
					.PortSettings = "14000"
					.PortType = clsPortInfo.enumPortType.enmTCPServer
				End With

				ReDim PortData.arrPorts(0)
				PortData.arrPorts(0) = objTCPDefault

				StorePortSettings(PortData)
			End If
		Catch ex As Exception
			Throw
		End Try
	End Sub


	''' <summary>
	''' Sub ID defaults to -1. Both events carry the port ID so listeners can tell ports apart.
	''' </summary>
	Friend Interface IPort
		Sub SendData(ByVal strData As String, Optional ByVal lngSubID As Long = -1)
		Event DataReceived(ByVal strData As String, ByVal lngPortID As Long, ByVal lngSubID As Long)
		Event PortStateChanged(ByVal strState As String, ByVal lngPortID As Long)
	End Interface

End Module
