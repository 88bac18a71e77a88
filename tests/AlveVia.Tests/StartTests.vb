''' <summary>
''' These tests check start-up: a new data folder gets both XML settings files, and the window shows
''' their default values. The licence check refuses wrong keys and the licence window reports the
''' refusal. The settings file functions store and reload ports and report a damaged master file.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Job1_MainWindowLoadsFreshDataFolder()
        Dim strPath As String = NewDataFolder()
        OnUi(Sub()
                 ' A second instance of the real window, disposed before its timers first tick.
                 Dim frmMain As New frmConfig
                 ' The path is set after the window is made but before Show, and both files exist
                 ' in it after Show.
                 DataMod.strApplicationPath = strPath
                 frmMain.Show()
                 Try
                     Assert.True(File.Exists(strPath & "SAPRMasterSettings.xml"))
                     Assert.True(File.Exists(strPath & "SAPRPortSettings.xml"))
                     Assert.Equal("Admin", DataMod.MasterSettings.LoginName)
                     Assert.Equal("11045", frmMain.txtControlPort.Text)
                     Assert.Equal(1, frmMain.portListView.Items.Count)
                     Dim objRow As ListViewItem = frmMain.portListView.Items(0)
                     ' The five columns are ID, name, type, settings and state; the state is
                     ' Unknown before any reply.
                     Assert.Equal({"1", "Default", "TCPServer", "14000", "Unknown"}, objRow.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
                     Assert.Equal("Default", frmMain.RouteListView.Items(0).SubItems(2).Text)
                     Assert.False(frmMain.butCommit.Enabled)
                 Finally
                     frmMain.Dispose()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub Job2_LicenceRefusesWrongKeysAndStaysInForce()
        ' This is valid base64, so the refusal below comes from verification. "not a key!" instead
        ' fails in FromBase64String, and IsLicenseValid turns that exception into False.
        Dim strMismatch As String = Convert.ToBase64String(New Byte(255) {})
        Assert.False(IsLicenseValid("", ""))
        Assert.False(IsLicenseValid("REQ-1234", "not a key!"))
        Assert.False(IsLicenseValid("REQ-1234", strMismatch))
        ' Both values are stored under HKEY_LOCAL_MACHINE; CheckLicense must read them back and
        ' still refuse.
        Assert.True(WriteKeyToRegistry("REQ-1234", strMismatch))
        Assert.False(CheckLicense())

        Dim frmMain As frmConfig = OnUi(Function() FreshMain())
        Dim strMessage As String = AnswerMsgBox(Sub()
                                                    Dim frmKey As frmLicense = Global.AlveVia.My.MyProject.Forms.frmLicense
                                                    frmKey.Show()
                                                    frmKey.txtRequestCode.Text = "REQ-1234"
                                                    frmKey.txtLicenseKey.Text = strMismatch
                                                    frmKey.butOK.PerformClick()
                                                End Sub, DialogResult.OK)
        ' The expected text matches the program's message exactly, spelling included.
        Assert.Equal("Invalide Code.", strMessage)
        Assert.True(OnUi(Function() frmMain.lblLicenseErr.Visible))
    End Sub

    <Fact>
    Public Sub SettingsFilesStoreThePassedPortsAndReportABadFile()
        DataMod.strApplicationPath = NewDataFolder()
        Dim objPorts As New clsFilePortSettings
        objPorts.arrPorts = {NewPort(7, "Deck", clsPortInfo.enumPortType.enmTCPClient, "127.0.0.1,9001")}
        ' StorePortSettings writes the file, and ReadFileData loads it back into PortData on the
        ' UI thread.
        StorePortSettings(objPorts)
        OnUi(Sub() ReadFileData())
        Assert.Equal("Deck", PortData.arrPorts.Single().PortName)

        ' An unclosed root element makes the master settings file fail to deserialize, which must
        ' be reported in a MsgBox.
        File.WriteAllText(DataMod.strApplicationPath & "SAPRMasterSettings.xml", "<clsMasterSettings>")
        Assert.Equal("Error Getting Master Settings", AnswerMsgBox(Sub() ReadFileData(), DialogResult.OK))
    End Sub

End Class
