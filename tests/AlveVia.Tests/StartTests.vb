Public Class StartTests

    <Fact>
    Public Sub Job1_MainWindowLoadsFreshDataFolder()
        Dim strPath As String = NewDataFolder()
        OnUi(Sub()
                 ' A second instance of the real window, disposed before its timers first tick.
                 Dim frmMain As New frmConfig
                 DataMod.strApplicationPath = strPath
                 frmMain.Show()
                 Try
                     Assert.True(File.Exists(strPath & "SAPRMasterSettings.xml"))
                     Assert.True(File.Exists(strPath & "SAPRPortSettings.xml"))
                     Assert.Equal("Admin", DataMod.MasterSettings.LoginName)
                     Assert.Equal("11045", frmMain.txtControlPort.Text)
                     Assert.Equal(1, frmMain.portListView.Items.Count)
                     Dim objRow As ListViewItem = frmMain.portListView.Items(0)
                     Assert.Equal({"1", "Default", "TCPServer", "14000", "Unknown"}, objRow.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
                     Assert.Equal("Default", frmMain.RouteListView.Items(0).SubItems(2).Text)
                     Assert.False(frmMain.butCommit.Enabled)
                 Finally
                     frmMain.Dispose()
                 End Try
             End Sub)
    End Sub

End Class
