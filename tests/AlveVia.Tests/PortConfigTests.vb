''' <summary>
''' These tests drive frmConfig's port tab as a user would: adding a port through each of the four
''' dialogs opened from its pictures, editing through a list double-click, deleting with the Delete
''' key and a MsgBox answer, and Commit and Cancel. FreshMain gives each test a new data folder, so
''' PortData starts with only the Default port, ID 1, before the test's own changes. The checks
''' cover the shared PortData list, the window's list views and the XML files Commit writes. A
''' MsgBox is answered from the test thread through AnswerMsgBox while the window's work runs on the
''' UI thread; everything else runs inside OnUi. The ID and free-port helpers and the private
''' RemovePort are called directly.
''' </summary>
Public Class PortConfigTests

    ' Opens a port dialog as frmConfig does when its picture is double-clicked.
    Private Function OpenDialog(ByVal frmMain As frmConfig, ByVal strPicture As String) As Form
        ' The dialog is found as whichever visible form implements interFormPort, since each
        ' picture opens a different form type.
        RaiseOn(frmMain.Controls(strPicture), "OnDoubleClick", EventArgs.Empty)
        Return OpenForm(Of Form)(Function(f) TypeOf f Is interFormPort)
    End Function

    <Theory>
    <InlineData("pictSerial", "Serial", "Com1,9600,N,8,1")>
    <InlineData("pictTCPServer", "TCPServer", "8000")>
    <InlineData("pictTCPClient", "TCPClient", "127.0.0.1,8000")>
    <InlineData("pictGPIOPort", "AxiaDriverGPO", "127.0.0.1,93,GPO,1,F")>
    Public Sub Jobs3To6_AddPortThroughItsDialog(ByVal strPicture As String, ByVal strType As String, ByVal strSettings As String)
        OnUi(Sub()
                 Dim frmMain As frmConfig = FreshMain()
                 Dim frmPort As Form = OpenDialog(frmMain, strPicture)
                 frmPort.Controls("txtName").Text = "New Port"
                 ' Only the name is typed, so the settings checked below are the ones the dialog
                 ' fills in for a new port.
                 CType(frmPort.Controls("butApply"), Button).PerformClick()

                 Assert.False(frmPort.Visible)
                 ' The new port follows Default at index 1 and takes ID 2, the lowest free ID.
                 Assert.Equal(2, PortData.arrPorts.Length)
                 Assert.Equal(2, PortData.arrPorts(1).PortID)
                 Assert.Equal(strSettings, PortData.arrPorts(1).PortSettings)
                 Dim objRow As ListViewItem = frmMain.portListView.Items(1)
                 ' The row columns are ID, name, type text and settings; the GPIO picture's type
                 ' shows as AxiaDriverGPO.
                 Assert.Equal({"2", "New Port", strType, strSettings}, {objRow.Text, objRow.SubItems(1).Text, objRow.SubItems(2).Text, objRow.SubItems(3).Text})
                 Assert.True(frmMain.butCommit.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub Job7_EditPortOpensItsDialogFilled()
        OnUi(Sub()
                 Dim frmMain As frmConfig = FreshMain()
                 ' The settings end in "GPI,3,T", which must come back as the GPI/GPO box, the
                 ' port box and a ticked chkNoQuotes.
                 AddPort(5, "Relays", clsPortInfo.enumPortType.enmAxiaDriverGPO, "127.0.0.1,93,GPI,3,T")
                 frmMain.portListView.Items(1).Selected = True
                 RaiseOn(frmMain.portListView, "OnDoubleClick", EventArgs.Empty)
                 Dim frmPort As frmGPIOConfig = OpenForm(Of frmGPIOConfig)()
                 Assert.Equal({"5", "Relays", "GPI", "3"}, {frmPort.txtmID.Text, frmPort.txtName.Text, frmPort.cmbGPIOrGPO.Text, frmPort.cmbGPIOPort.Text})
                 Assert.True(frmPort.chkNoQuotes.Checked)

                 frmPort.txtName.Text = "Relays B"
                 ' Unticking chkNoQuotes turns the last settings field from T to F, as the next
                 ' asserts show.
                 frmPort.chkNoQuotes.Checked = False
                 frmPort.butApply.PerformClick()
                 ' Editing replaces the port in place; the count stays at 2 and the ID stays 5.
                 Assert.Equal(2, PortData.arrPorts.Length)
                 Assert.Equal(5, PortData.arrPorts(1).PortID)
                 Assert.Equal("Relays B", PortData.arrPorts(1).PortName)
                 Assert.Equal("127.0.0.1,93,GPI,3,F", PortData.arrPorts(1).PortSettings)
                 Assert.Equal("Relays B", frmMain.portListView.Items(1).SubItems(1).Text)

                 ' an ID typed over another port's ID still edits the opened port
                 frmMain.portListView.Items(0).Selected = True
                 RaiseOn(frmMain.portListView, "OnDoubleClick", EventArgs.Empty)
                 Dim frmServer As frmTCPServerConfig = OpenForm(Of frmTCPServerConfig)()
                 frmServer.txtmID.Text = "5"
                 frmServer.txtName.Text = "Main"
                 frmServer.butApply.PerformClick()
                 ' Default is renamed Main and keeps ID 1; Relays B with ID 5 is untouched.
                 Assert.Equal({"Main", "Relays B"}, PortData.arrPorts.Select(Function(p) p.PortName).ToArray())
                 Assert.Equal({1L, 5L}, PortData.arrPorts.Select(Function(p) p.PortID).ToArray())
             End Sub)
    End Sub

    <Fact>
    Public Sub Job8_DeleteKeyRemovesPortWhenConfirmed()
        ' The window is made on the UI thread, but the delete runs through AnswerMsgBox, which
        ' posts the work and answers the box from this thread.
        Dim frmMain As frmConfig = OnUi(Function() FreshMain())
        OnUi(Sub()
                 AddPort(2, "Mic", clsPortInfo.enumPortType.enmTCPClient, "127.0.0.1,9000")
                 frmMain.portListView.Items(0).Selected = True
             End Sub)
        ' KeyDown is raised on the form itself, with port row 0 (Default) selected.
        Dim subDelete As Action = Sub() RaiseOn(frmMain, "OnKeyDown", New KeyEventArgs(Keys.Delete))

        ' The question names the selected port as "ID - name", and answering No leaves both rows.
        Assert.Equal("Are you sure you want to remove 1 - Default?", AnswerMsgBox(subDelete, DialogResult.No))
        Assert.Equal(2, OnUi(Function() frmMain.portListView.Items.Count))
        ' Yes removes Default, leaving Mic with ID 2 as the only port.
        AnswerMsgBox(subDelete, DialogResult.Yes)
        OnUi(Sub()
                 Assert.Equal(1, frmMain.portListView.Items.Count)
                 Assert.Equal("Mic", frmMain.portListView.Items(0).SubItems(1).Text)
                 Assert.Equal(2, PortData.arrPorts.Single().PortID)
                 Assert.True(frmMain.butCommit.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub Job9_MasterSettingsEnableCommitAndCancel()
        OnUi(Sub()
                 Dim frmMain As frmConfig = FreshMain()
                 Assert.False(frmMain.butCommit.Enabled)
                 ' A changed control port alone enables both Commit and Cancel.
                 frmMain.txtControlPort.Text = "12000"
                 Assert.True(frmMain.butCommit.Enabled And frmMain.butCancel.Enabled)

                 ' FreshMain on a shown window reloads through Cancel, so the checkbox is tested
                 ' on its own.
                 frmMain = FreshMain()
                 frmMain.chkAutoRoute.Checked = True
                 Assert.True(frmMain.butCommit.Enabled And frmMain.butCancel.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub Job10_CommitWritesWhatTheWindowShows()
        OnUi(Sub()
                 Dim frmMain As frmConfig = FreshMain()
                 frmMain.txtControlPort.Text = "12000"
                 frmMain.chkAutoRoute.Checked = True
                 AddPort(2, "Mic", clsPortInfo.enumPortType.enmTCPClient, "127.0.0.1,9000")
                 ' AddPort does not set this flag, so it is set here before Commit.
                 frmMain.boolPortSettingsChanged = True
                 frmMain.butCommit.PerformClick()

                 Dim objMaster As clsMasterSettings
                 ' The files are read back from the folder FreshMain chose for this test.
                 Using objFile As New FileStream(DataMod.strApplicationPath & "SAPRMasterSettings.xml", FileMode.Open)
                     objMaster = CType(New Xml.Serialization.XmlSerializer(GetType(clsMasterSettings)).Deserialize(objFile), clsMasterSettings)
                 End Using
                 Assert.Equal(12000, objMaster.intRouterControlPort)
                 Assert.True(objMaster.boolAutoReverseRoute)
                 Dim objPorts As clsFilePortSettings
                 Using objFile As New FileStream(DataMod.strApplicationPath & "SAPRPortSettings.xml", FileMode.Open)
                     objPorts = CType(New Xml.Serialization.XmlSerializer(GetType(clsFilePortSettings)).Deserialize(objFile), clsFilePortSettings)
                 End Using
                 Assert.Equal({"Default", "Mic"}, objPorts.arrPorts.Select(Function(p) p.PortName).ToArray())
                 Assert.Equal("127.0.0.1,9000", objPorts.arrPorts(1).PortSettings)
                 Assert.Equal(2, frmMain.portListView.Items.Count)
                 Assert.Equal("12000", frmMain.txtControlPort.Text)
                 ' After Commit the window keeps what it showed, and there is nothing left to
                 ' commit or cancel.
                 Assert.False(frmMain.butCommit.Enabled Or frmMain.butCancel.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub Job11_CancelDropsUnsavedChanges()
        OnUi(Sub()
                 Dim frmMain As frmConfig = FreshMain()
                 frmMain.txtControlPort.Text = "12000"
                 AddPort(2, "Mic", clsPortInfo.enumPortType.enmTCPClient, "127.0.0.1,9000")
                 frmMain.butCancel.PerformClick()

                 ' Cancel reloads the saved state: control port 11045 and only the Default port,
                 ' both in the list view and in PortData.
                 Assert.Equal("11045", frmMain.txtControlPort.Text)
                 Assert.Equal(1, frmMain.portListView.Items.Count)
                 Assert.Equal(1, PortData.arrPorts.Length)
                 Assert.False(frmMain.butCommit.Enabled Or frmMain.butCancel.Enabled)
             End Sub)
    End Sub

    <Theory>
    <InlineData("pictSerial")>
    <InlineData("pictTCPServer")>
    <InlineData("pictTCPClient")>
    <InlineData("pictGPIOPort")>
    Public Sub DialogsRefuseBadIDAndEmptyNameAndUsedID(ByVal strPicture As String)
        Dim frmPort As Form = OnUi(Function() OpenDialog(FreshMain(), strPicture))
        ' The four cases are: ID 0 is invalid; a name of spaces only is refused; ID 1 is held by
        ' Default; and "x" shows the conversion error text.
        Dim arrCases(,) As String = {{"0", "X", "Invalid ID."}, {"5", "  ", "Please enter a name for the port."}, {"1", "X", "Port ID already exists.  Please select a new ID."}, {"x", "X", "Conversion from string ""x"" to type 'Integer' is not valid."}}
        For intCase As Integer = 0 To 3
            Dim intIndex As Integer = intCase
            Assert.Equal(arrCases(intIndex, 2), AnswerMsgBox(Sub()
                                                                 frmPort.Controls("txtmID").Text = arrCases(intIndex, 0)
                                                                 frmPort.Controls("txtName").Text = arrCases(intIndex, 1)
                                                                 ' Each case must raise a box, which is answered OK
                                                                 ' before the next case runs.
                                                                 CType(frmPort.Controls("butApply"), Button).PerformClick()
                                                             End Sub, DialogResult.OK))
        Next
        OnUi(Sub()
                 ' After four refusals the dialog is still open and nothing was added. It is then
                 ' closed so it does not stay open for later tests.
                 Assert.True(frmPort.Visible)
                 Assert.Equal(1, PortData.arrPorts.Length)
                 frmPort.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub SerialSettingsReadBackIntoFields()
        OnUi(Sub()
                 Dim frmPort As frmSerialConfig = CType(OpenDialog(FreshMain(), "pictSerial"), frmSerialConfig)
                 ' "Com12,19200,E,7,1.5" splits into the number without "Com", E shown as Even,
                 ' then data bits and stop bits 1.5.
                 frmPort.strSettings = "Com12,19200,E,7,1.5"
                 Assert.Equal({"12", "19200", "Even", "7", "1.5"}, {frmPort.cmbPort.Text, frmPort.cmbBaudRate.Text, frmPort.cmbParity.Text, frmPort.cmbDataBits.Text, frmPort.cmbStopBits.Text})
                 frmPort.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub FreePortAndIDRules()
        ' PortData is built directly, with no window involved.
        PortData = New clsFilePortSettings
        PortData.arrPorts = {NewPort(1, "P1", clsPortInfo.enumPortType.enmSerial, "COM1,9600"), NewPort(2, "P2", clsPortInfo.enumPortType.enmSerial, "com2,9600"),
                             NewPort(4, "P4", clsPortInfo.enumPortType.enmTCPServer, "8000"), NewPort(6, "P6", clsPortInfo.enumPortType.enmTCPServer, "8001"),
                             NewPort(7, "P7", clsPortInfo.enumPortType.enmTCPClient, "8002"), NewPort(8, "P8", clsPortInfo.enumPortType.enmTCPClient, "Com3")}
        ' IDs 1, 2, 4, 6, 7 and 8 are taken, so the lowest free ID is 3.
        Assert.Equal(3, GetAvailableID())
        ' COM1 and com2 are taken whatever their case; the result 3 shows that the TCP client's
        ' "Com3" is not counted.
        Assert.Equal(3, GetAvailableSerialPort())
        ' The TCP servers hold 8000 and 8001; getting 8002, which a TCP client holds, shows client
        ' settings are not counted.
        Assert.Equal(8002, GetAvailableTCPPort())
        Assert.True(DoesIDExist(4))
        Assert.False(DoesIDExist(3))
    End Sub

    <Fact>
    Public Sub RemovePortDropsOnlyThatID()
        OnUi(Sub()
                 Dim frmMain As frmConfig = FreshMain()
                 AddPort(2, "Mic", clsPortInfo.enumPortType.enmTCPClient, "127.0.0.1,9000")
                 AddPort(3, "Deck", clsPortInfo.enumPortType.enmTCPClient, "127.0.0.1,9001")
                 ' RemovePort is private, so it is reached by reflection.
                 Dim objRemove As Reflection.MethodInfo = GetType(frmConfig).GetMethod("RemovePort", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                 objRemove.Invoke(frmMain, New Object() {2})
                 Assert.Equal({1L, 3L}, PortData.arrPorts.Select(Function(p) p.PortID).ToArray())
                 ' Removing ID 9, which no port has, changes nothing and throws nothing; Invoke
                 ' would pass on any exception.
                 objRemove.Invoke(frmMain, New Object() {9})
                 Assert.Equal({1L, 3L}, PortData.arrPorts.Select(Function(p) p.PortID).ToArray())
             End Sub)
    End Sub

End Class
