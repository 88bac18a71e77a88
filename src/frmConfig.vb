' Configuration window for a routing service. It loads port and master settings from storage into
' two list views and a set of fields, and tracks unsaved edits with two flags that enable Commit
' and Cancel. New ports are created by double-clicking or dragging a type icon onto the port list,
' which opens a type-specific form; ports are removed by dragging them to the trash or pressing
' Delete. A state timer shows the Windows service status and toggles it. Load builds a TCP control
' client, timInitControl opens it and attaches its events, and once it reports a connection the
' request timer polls route and port state; replies are moved to the UI thread and parsed into the
' list views.
Imports System.ServiceProcess
Public Class frmConfig
    ''' <summary>
    ''' Control connection to the service. It is created in Load and opened by timInitControl_Tick.
    ''' Its events are attached there with AddHandler, not through Handles clauses.
    ''' </summary>
    Private WithEvents ControlConn As clsTCPClient
    ''' <summary>
    ''' Set only by PortStateChangedHandler. The request timer and SendControlData send nothing
    ''' while it is False.
    ''' </summary>
    Private boolConnected As Boolean
    ''' <summary>
    ''' Used with BeginInvoke so that DisplayConfigResults runs on the thread that owns the list
    ''' views.
    ''' </summary>
    Friend Delegate Sub ToDisplayData(ByVal strData As String)
    ''' <summary>
    ''' Both change flags drive the same Commit and Cancel buttons, so whichever property was set
    ''' last decides whether the buttons are enabled.
    ''' </summary>
    Private prvtboolMasterSettingsChanged As Boolean
    Private prvtboolPortSettingsChanged As Boolean
    ''' <summary>
    ''' Starts True so that change events raised while the form first fills its controls are not
    ''' counted as user edits. FillMasterSettings raises and clears it around its assignments.
    ''' </summary>
    Dim boolInLoading As Boolean = True

#Region "Form Handlers"
    ''' <summary>
    ''' Stops polling, closes and drops the control connection, then End terminates the whole
    ''' application, so closing this form ends the process. Each step has its own Try, so a failure
    ''' in one (for example ControlConn never created) still lets the later steps run.
    ''' </summary>
    Private Sub frmConfig_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            timTCPControlRequest.Enabled = False
        Catch ex As Exception

        End Try
        'cleanup
        Try
            ' If Load failed before ControlConn was created, this throws and the error is ignored.
            ControlConn.PortOpen = False
        Catch ex As Exception

        End Try
        Try
            ControlConn = Nothing
        Catch ex As Exception

        End Try

        End
    End Sub

    Private Sub frmConfig_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' KeyPreview lets the form see the Delete key before the focused control. Only the
            ' first selected port is removed.
            If e.KeyCode = Keys.Delete Then
                If portListView.SelectedItems.Count > 0 Then
                    DeletePortItem(portListView.SelectedItems.Item(0))
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Order matters. The data is read into PortData and MasterSettings before the grids and fields
    ''' are filled from it. The control client is only configured here; timInitControl opens it
    ''' later. An exception at any step skips all remaining steps, including creation of the
    ''' connection and the timers.
    ''' </summary>
    Private Sub frmConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'this will check the license after each load
        Try
            ' A failed license check shows the warning and the license form, but loading
            ' continues.
            If CheckLicense() = False Then
                lblLicenseErr.Visible = True
                frmLicense.Show()
            End If
            Call ReadFileData()
            Call FillPortGrid()
            Call FillMasterSettings()
            PictTrash.AllowDrop = True
            pictSerial.AllowDrop = True
            pictTCPServer.AllowDrop = True
            pictTCPClient.AllowDrop = True
            pictGPIOPort.AllowDrop = True
            'tooltips
            ToolTips.SetToolTip(PictTrash, "Drag ports here to delete from list")
            ToolTips.SetToolTip(pictSerial, "Serial Port - Double Click or Drag to Create")
            ToolTips.SetToolTip(pictTCPServer, "TCP Server Port - Double Click or Drag to Create")
            ToolTips.SetToolTip(pictTCPClient, "TCP Client Port - Double Click or Drag to Create")
            ToolTips.SetToolTip(pictGPIOPort, "Axia GPIO Port - Double Click or Drag to Create")
            ToolTips.SetToolTip(chkAutoRoute, "Automatically creates bi-directional route when a route is made")
            ToolTips.SetToolTip(txtControlPort, "TCP Port to used to control routing")
            ToolTips.SetToolTip(butCommit, "Changes must be committed before service will use them")
            ToolTips.SetToolTip(butCancel, "Return to last committed state")
            ToolTips.SetToolTip(portListView, "Drag Ports to and from this port list")
            'startup control connection
            ControlConn = New clsTCPClient
            ' Settings are a comma-separated host and port on the local machine. The CRLF
            ' end-of-message marker matches the CRLF the request timer appends to each command.
            ControlConn.PortInfo.PortSettings = "127.0.0.1,11045"
            ControlConn.PortInfo.PortType = clsPortInfo.enumPortType.enmTCPClient
            ControlConn.PortInfo.PortEOM = vbCrLf
            ControlConn.PortInfo.PortID = 0
            ControlConn.PortInfo.PortName = "ControlConn"
            ' The request timer runs from now on but sends nothing until boolConnected becomes
            ' True. That happens only after timInitControl opens the port and the state event
            ' reports a connection.
            timTCPControlRequest.Enabled = True
            timInitControl.Enabled = True
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "Load Data Items into Form"
    ''' <summary>
    ''' Rebuilds both list views from PortData.arrPorts, adding one row to each per port. Port list
    ''' columns: ID (item text), name, type, settings, state. Route list columns: route IDs (item
    ''' text), route name, port name, port ID, lock flag. DisplayConfigResults later finds port rows
    ''' by item text and route rows by the port ID column.
    ''' </summary>
    Friend Sub FillPortGrid()
        Dim tmpPort As clsPortInfo
        Dim strType As String
        Try
            portListView.Items.Clear()
            RouteListView.Items.Clear()
            For Each tmpPort In PortData.arrPorts
                With tmpPort
                    strType = .PortType.ToString
                    ' Strips the enum prefix, e.g. enmTCPClient becomes TCPClient.
                    ' portListView_DoubleClick lowercases this text to choose the edit form. The
                    ' length check keeps Substring(0, 3) from throwing on a short name.
                    If Len(strType) > 3 Then
                        If strType.Substring(0, 3) = "enm" Then strType = strType.Substring(3)
                    End If

                    portListView.Items.Add(.PortID)
                    portListView.Items.Item(portListView.Items.Count - 1).SubItems.Add(.PortName)
                    portListView.Items.Item(portListView.Items.Count - 1).SubItems.Add(strType)
                    portListView.Items.Item(portListView.Items.Count - 1).SubItems.Add(.PortSettings)
                    ' State stays Unknown until a PortState reply names this port ID.
                    portListView.Items.Item(portListView.Items.Count - 1).SubItems.Add("Unknown")
                    'route
                    RouteListView.Items.Add(-1)
                    RouteListView.Items.Item(RouteListView.Items.Count - 1).SubItems.Add("Unknown")
                    RouteListView.Items.Item(RouteListView.Items.Count - 1).SubItems.Add(.PortName)
                    RouteListView.Items.Item(RouteListView.Items.Count - 1).SubItems.Add(.PortID)
                    RouteListView.Items.Item(RouteListView.Items.Count - 1).SubItems.Add("False")
                End With
            Next tmpPort
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "Ports Drag Drop for Trash"
    ''' <summary>
    ''' Asks for confirmation, showing the ID (SubItems(0) is the item text) and the name. On Yes it
    ''' removes the row and the matching port in PortData, then marks the port settings changed so
    ''' Commit stores the shorter list or Cancel reloads it. The route list keeps its row until
    ''' FillPortGrid runs again.
    ''' </summary>
    Private Sub DeletePortItem(ByVal ItemHolder As ListViewItem)
        Dim tmpPort As clsPortInfo
        Try
            If MsgBox("Are you sure you want to remove " & ItemHolder.SubItems(0).Text & " - " & ItemHolder.SubItems(1).Text & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                portListView.Items.Remove(ItemHolder)
                ' search for removed port handle for strID and find in arr structure
                For Each tmpPort In PortData.arrPorts
                    ' The item text is the port ID written by FillPortGrid. Only the first
                    ' matching port is removed.
                    If tmpPort.PortID = CInt(ItemHolder.Text) Then
                        RemovePort(tmpPort.PortID)
                        Exit For
                    End If
                Next
                boolPortSettingsChanged = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only ListViewItem payloads are handled; those come from portListView_ItemDrag. The icons
    ''' drag their names as strings, so dropping an icon here does nothing.
    ''' </summary>
    Private Sub PictTrash_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictTrash.DragDrop
        Dim Item As ListViewItem
        Try
            If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", False) Then
                Item = DirectCast(e.Data.GetData("System.Windows.Forms.ListViewItem", True), ListViewItem)
                DeletePortItem(Item)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Without a ListViewItem payload, Effect stays None and the trash refuses the drop.
    ''' </summary>
    Private Sub PictTrash_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictTrash.DragEnter
        If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", False) Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub
#End Region
#Region "Launch Port Config and Drag to outside"
    ''' <summary>
    ''' Opens a blank form for a new port. All four config forms are used through interFormPort, so
    ''' the create and edit paths can handle them alike.
    ''' </summary>
    Private Sub pictSerial_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictSerial.DoubleClick
        Dim Frm As interFormPort
        Frm = New frmSerialConfig
        Frm.show()
    End Sub

    ''' <summary>
    ''' A press only starts a timer. If the button is released before the tick, MouseUp disables the
    ''' timer, so a quick click or double-click ends before any drag begins.
    ''' </summary>
    Private Sub pictSerial_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictSerial.MouseDown
        timSerial.Enabled = True
    End Sub

    Private Sub pictTCPServer_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictTCPServer.DoubleClick
        Dim Frm As interFormPort
        Frm = New frmTCPServerConfig
        Frm.show()
    End Sub

    Private Sub pictTCPServer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictTCPServer.MouseDown
        timTCPServer.Enabled = True
    End Sub

    Private Sub pictTCPClient_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictTCPClient.DoubleClick
        Dim Frm As interFormPort
        Frm = New frmTCPClientConfig
        Frm.show()
    End Sub

    Private Sub pictTCPClient_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictTCPClient.MouseDown
        timTCPClient.Enabled = True
    End Sub

    Private Sub pictGPIOPort_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictGPIOPort.DoubleClick
        Dim Frm As interFormPort
        Frm = New frmGPIOConfig
        Frm.show()
    End Sub

    Private Sub pictGPIOPort_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictGPIOPort.MouseDown
        timGPIOPort.Enabled = True
    End Sub
#End Region

    ''' <summary>
    ''' Builds an array one slot shorter than arrPorts and copies every port whose ID differs.
    ''' Example: IDs 1, 2, 3 give UBound 2, so arrTemp gets slots 0 to 1; removing 2 copies 1 and 3.
    ''' Removing the only port leaves an empty array. If no port has intID, the last copy runs past
    ''' the end and throws, and arrPorts is left unchanged.
    ''' </summary>
    Private Sub RemovePort(ByVal intID As Integer)
        ' copy others over using new temp array
        Dim arrTemp() As clsPortInfo
        Dim intTempCount As Integer
        Dim tmpPort As clsPortInfo

        Try
            ReDim arrTemp(UBound(PortData.arrPorts, 1) - 1)
            intTempCount = 0
            For Each tmpPort In PortData.arrPorts
                If tmpPort.PortID <> intID Then
                    arrTemp(intTempCount) = tmpPort
                    intTempCount += 1
                End If
            Next
            PortData.arrPorts = arrTemp
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads storage, discarding any in-memory edits to PortData and MasterSettings, and refills
    ''' the form. The port flag property then disables both buttons.
    ''' </summary>
    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Call ReadFileData()
        Call FillPortGrid()
        Call FillMasterSettings()
        Me.boolPortSettingsChanged = False

    End Sub

    ''' <summary>
    ''' boolInLoading brackets the assignments so the four change handlers below ignore them. The
    ''' Catch clears it too, so a failure cannot leave the form ignoring later user edits.
    ''' </summary>
    Private Sub FillMasterSettings()
        Try
            boolInLoading = True
            With MasterSettings
                chkAutoRoute.Checked = .boolAutoReverseRoute
                txtControlPort.Text = .intRouterControlPort
                txtUserName.Text = .LoginName
                txtPassword.Text = .LoginPassword
            End With
            boolInLoading = False
        Catch ex As Exception
            boolInLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies the fields into MasterSettings and stores them only when the master flag is set. It
    ''' stores PortData only when the port flag is set. It then reloads everything from storage so
    ''' the form shows what was written.
    ''' </summary>
    Private Sub butCommit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCommit.Click
        Try
            If boolMasterSettingsChanged = True Then
                With MasterSettings
                    .boolAutoReverseRoute = chkAutoRoute.Checked
                    ' A non-numeric port text throws on this conversion. The Catch then skips
                    ' every later step, so nothing is stored or reloaded.
                    .intRouterControlPort = txtControlPort.Text
                    .LoginName = txtUserName.Text
                    .LoginPassword = txtPassword.Text
                End With
                Call StoreMasterSettings()
            End If
            If boolPortSettingsChanged = True Then Call StorePortSettings(PortData)
            Call ReadFileData()
            Call FillPortGrid()
            Call FillMasterSettings()
            ' Resetting the port flag through the property disables Commit and Cancel.
            boolPortSettingsChanged = False
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Setting True enables Commit and Cancel; setting False disables both.
    ''' </summary>
    Friend Property boolMasterSettingsChanged() As Boolean
        Get
            Return prvtboolMasterSettingsChanged
        End Get
        Set(ByVal value As Boolean)
            prvtboolMasterSettingsChanged = value
            If value = True Then
                butCommit.Enabled = True
                butCancel.Enabled = True
            Else
                butCommit.Enabled = False
                butCancel.Enabled = False
            End If
        End Set
    End Property

    Friend Property boolPortSettingsChanged() As Boolean
        Get
            Return prvtboolPortSettingsChanged
        End Get
        Set(ByVal value As Boolean)
            prvtboolPortSettingsChanged = value
            If value = True Then
                butCommit.Enabled = True
                butCancel.Enabled = True
            Else
                butCommit.Enabled = False
                butCancel.Enabled = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only edits made after FillMasterSettings has finished count as changes.
    ''' </summary>
    Private Sub txtControlPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtControlPort.TextChanged
        If boolInLoading = False Then
            Me.boolMasterSettingsChanged = True
        End If
    End Sub

    Private Sub chkAutoRoute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoRoute.CheckedChanged
        If boolInLoading = False Then
            Me.boolMasterSettingsChanged = True
        End If
    End Sub

    Private Sub txtUserName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged
        If boolInLoading = False Then
            Me.boolMasterSettingsChanged = True
        End If
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        If boolInLoading = False Then
            Me.boolMasterSettingsChanged = True
        End If
    End Sub

    ''' <summary>
    ''' The timer is disabled first so the drag starts once. DoDragDrop does not return until the
    ''' drag ends. The payload is the icon's Name, which portListView_DragDrop matches to choose the
    ''' form.
    ''' </summary>
    Private Sub timSerial_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timSerial.Tick
        ' initiates drag event for portlistview
        timSerial.Enabled = False
        pictSerial.DoDragDrop(pictSerial.Name, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub

    Private Sub timTCPServer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timTCPServer.Tick
        timTCPServer.Enabled = False
        pictTCPServer.DoDragDrop(pictTCPServer.Name, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub

    Private Sub timTCPClient_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timTCPClient.Tick
        timTCPClient.Enabled = False
        pictTCPClient.DoDragDrop(pictTCPClient.Name, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub

    Private Sub timGPIOPort_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timGPIOPort.Tick
        timGPIOPort.Enabled = False
        pictGPIOPort.DoDragDrop(pictGPIOPort.Name, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub

    Private Sub pictSerial_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictSerial.MouseUp
        timSerial.Enabled = False
    End Sub

    Private Sub pictTCPClient_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictTCPClient.MouseUp
        timTCPClient.Enabled = False
    End Sub

    Private Sub pictTCPServer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictTCPServer.MouseUp
        timTCPServer.Enabled = False
    End Sub

    Private Sub pictGPIOPort_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictGPIOPort.MouseUp
        timGPIOPort.Enabled = False
    End Sub

    ''' <summary>
    ''' Refresh is needed because ServiceController keeps the status it last read. The Start button
    ''' is enabled only after a status read succeeds. Its caption changes only when it differs, so
    ''' the tooltip is not reset on every tick. Colours: Running is green; Paused, StartPending and
    ''' ContinuePending are yellow; every other status is red.
    ''' </summary>
    Private Sub timCheckState_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timCheckState.Tick
        Try
            SAService.Refresh()
            lblServiceState.Text = SAService.Status.ToString
            Me.butStart.Enabled = True
            If SAService.Status <> ServiceProcess.ServiceControllerStatus.Running Then
                If butStart.Text <> "Start" Then
                    butStart.Text = "Start"
                    ToolTips.SetToolTip(butStart, "Start BelroDor Service")
                End If
            Else
                If butStart.Text <> "Stop" Then
                    butStart.Text = "Stop"
                    ToolTips.SetToolTip(butStart, "Stop BelroDor Service")
                End If
            End If
            Select Case SAService.Status
                Case ServiceProcess.ServiceControllerStatus.ContinuePending
                    lblServiceState.BackColor = Color.Yellow
                Case ServiceProcess.ServiceControllerStatus.Paused
                    lblServiceState.BackColor = Color.Yellow
                Case ServiceProcess.ServiceControllerStatus.Running
                    lblServiceState.BackColor = Color.GreenYellow
                Case ServiceProcess.ServiceControllerStatus.StartPending
                    lblServiceState.BackColor = Color.Yellow
                Case ServiceProcess.ServiceControllerStatus.Stopped
                    lblServiceState.BackColor = Color.Red
                Case ServiceProcess.ServiceControllerStatus.StopPending
                    lblServiceState.BackColor = Color.Red
                Case Else
                    lblServiceState.BackColor = Color.Red
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each status maps to Start, Continue or Stop. Any failure is swallowed, and the next state
    ''' tick shows the result.
    ''' </summary>
    Private Sub butStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStart.Click
        Try
            'status options: ContinuePending, Paused, PausePending, Running, StartPending, Stopped, StopPending
            Select Case SAService.Status
                Case ServiceProcess.ServiceControllerStatus.ContinuePending
                    SAService.Start()
                Case ServiceProcess.ServiceControllerStatus.Paused
                    SAService.Continue()
                Case ServiceProcess.ServiceControllerStatus.PausePending
                    SAService.Start()
                Case ServiceProcess.ServiceControllerStatus.Running
                    SAService.Stop()
                Case ServiceProcess.ServiceControllerStatus.StartPending
                    SAService.Stop()
                Case ServiceProcess.ServiceControllerStatus.Stopped
                    SAService.Start()
                Case ServiceProcess.ServiceControllerStatus.StopPending
                    SAService.Stop()
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Finds the port in PortData by the selected row's ID and chooses the form from the lowercased
    ''' type column, e.g. TCPServer becomes tcpserver; unknown types fall back to the TCP server
    ''' form. With no selection, Item(0) throws and nothing opens.
    ''' </summary>
    Private Sub portListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles portListView.DoubleClick
        Dim Frm As interFormPort
        Dim tmpPort As clsPortInfo
        Dim strType As String
        Try
            For Each tmpPort In PortData.arrPorts
                If tmpPort.PortID = CInt(portListView.SelectedItems.Item(0).Text) Then
                    strType = LCase(portListView.SelectedItems.Item(0).SubItems(2).Text)
                    Select Case strType
                        Case "serial"
                            Frm = New frmSerialConfig
                        Case "tcpserver"
                            Frm = New frmTCPServerConfig
                        Case "tcpclient"
                            Frm = New frmTCPClientConfig
                        Case "axiadrivergpo"
                            Frm = New frmGPIOConfig
                        Case Else
                            Frm = New frmTCPServerConfig
                    End Select
                    ' The form is shown first, then marked as an edit and loaded with the port's
                    ' current values.
                    Frm.show()
                    Frm.boolEdit = True
                    With tmpPort
                        Frm.intID = .PortID
                        Frm.strName = .PortName
                        Frm.strDescription = .PortDescription
                        Frm.strInitCommand = .PortInitData
                        Frm.strEOM = .PortEOM
                        Frm.strSettings = .PortSettings
                    End With
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The payload is an icon's Name string, set by the icon timers. A dragged ListViewItem carries
    ''' no string, so no case matches and nothing opens.
    ''' </summary>
    Private Sub portListView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles portListView.DragDrop
        Dim Frm As interFormPort
        Dim strData As String
        Try
            strData = CStr(e.Data.GetData("System.String", True))
            Select Case strData
                Case "pictSerial"
                    Frm = New frmSerialConfig
                    Frm.show()
                Case "pictTCPServer"
                    Frm = New frmTCPServerConfig
                    Frm.show()
                Case "pictTCPClient"
                    Frm = New frmTCPClientConfig
                    Frm.show()
                Case "pictGPIOPort"
                    Frm = New frmGPIOConfig
                    Frm.show()
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub portListView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles portListView.DragEnter
        ' Any payload is accepted here; portListView_DragDrop decides what to do with it.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub portListView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles portListView.ItemDrag
        ' Drags the whole ListViewItem, the type the trash checks for.
        DoDragDrop(e.Item, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub

#Region "Control Connection Port"
    ''' <summary>
    ''' Any state text beginning with TCPClient Connected (in any case) marks the link up; any other
    ''' state marks it down, which stops polling and SendControlData. lngID is not used.
    ''' </summary>
    Friend Sub PortStateChangedHandler(ByVal strState As String, ByVal lngID As Long)
        Try
            If strState.StartsWith("TCPClient Connected", StringComparison.OrdinalIgnoreCase) = True Then  ' lngid = port id of our control client port
                boolConnected = True
            Else
                boolConnected = False
            End If
        Catch ex As Exception
            Throw New Exception("Port State Changed Handler Error - " & Err.Description)
        End Try
    End Sub

    Friend Sub DataReceivedHandler(ByVal strData As String, ByVal lngID As Long, ByVal lngSubID As Long)
        Try
            ' BeginInvoke queues DisplayConfigResults on the thread that created RouteListView and
            ' returns at once, so the list views are only touched on the UI thread, whatever
            ' thread raises the event.
            RouteListView.BeginInvoke(New ToDisplayData(AddressOf DisplayConfigResults), strData)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub timTCPControlRequest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timTCPControlRequest.Tick
        'timer to pull port states and routes every second
        If boolConnected = True Then
            ' Each command ends with CRLF, matching the end-of-message marker set in Load.
            ControlConn.SendData("RouteStat" & vbCrLf, -1)
            ControlConn.SendData("PortState" & vbCrLf, -1)
        End If
    End Sub

    ''' <summary>
    ''' Splits the reply into lines and each line into space-separated words; the first word, in any
    ''' case, selects the handling. An exception abandons the rest of the reply.
    ''' </summary>
    Private Sub DisplayConfigResults(ByVal strData As String)
        Dim strTemp() As String
        Dim strOutput() As String
        Dim lngFind As Long
        Dim tmpItem As ListViewItem
        Dim tmpSubItem As ListViewItem
        Dim lngIndex As Long
        Dim strPollName As String
        Dim strSourceIDs() As String
        Dim strRouteName As String
        Dim intIndex As Integer

        Try
            strTemp = Split(strData, vbNewLine)
            strRouteName = Nothing
            ' portstate pollid state   - two elements 0 and 1
            ' routestat sourceid sourceid_destid A/*
            For lngIndex = 0 To UBound(strTemp)
                If Trim(strTemp(lngIndex)) = vbNewLine Then Continue For
                strOutput = Split(strTemp(lngIndex), " ")
                Select Case LCase(strOutput(0))
                    Case "portstate"
                        ' Needs at least three words. The state is the text after the first space
                        ' found from index 10, up to the first tab. Example: for "PortState 12
                        ' Connected" followed by a tab, the search starts at the 1 of 12, finds
                        ' the space at index 12, and takes Connected. A line with no tab throws at
                        ' the Substring.
                        If UBound(strOutput) > 1 Then
                            For Each tmpItem In portListView.Items
                                If tmpItem.Text = strOutput(1) Then
                                    lngFind = strTemp(lngIndex).IndexOf(" ", 10)  ' start after the command and find first blank
                                    strPollName = strTemp(lngIndex).Substring(lngFind + 1)  ' copy from portname to end of name gives us state pollname
                                    lngFind = strPollName.IndexOf(vbTab)    ' get rid of the /t from end of pollname and should just have state
                                    strPollName = strPollName.Substring(0, lngFind)
                                    ' if already has state then skip this one - otherwise set state
                                    If tmpItem.SubItems(4).Text = strPollName Then
                                        Exit For
                                    Else
                                        tmpItem.SubItems(4).Text = strPollName
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    Case "routestat"
                        ' Needs four words. Word 1 is the port ID, matched against the route
                        ' list's port ID column; word 2 is the underscore-joined route IDs; word 3
                        ' is the lock flag.
                        If UBound(strOutput) < 3 Then Continue For
                        'strOutput(1)  =   source id   strOutput(2) =   sourceid_destid    strOutput(3) = A/A* A=available A*=locked
                        For Each tmpItem In RouteListView.Items
                            If tmpItem.SubItems(3).Text = strOutput(1) Then
                                If tmpItem.Text <> strOutput(2) Then tmpItem.Text = strOutput(2)    ' set sourceid_destid
                                If tmpItem.SubItems(4).Text <> strOutput(3) Then tmpItem.SubItems(4).Text = strOutput(3)    ' set locked state
                                ' For route text other than 0, each ID is looked up in the port
                                ' list and the port names are joined with underscores. Example:
                                ' 3_7, with port 3 named Mic and port 7 named Desk, gives
                                ' Mic_Desk. Route text 0 shows (None).
                                If tmpItem.Text <> "0" Then
                                    strSourceIDs = Split(strOutput(2), "_")    ' ids in sourceid_destid sring
                                    strRouteName = Nothing
                                    For intIndex = 0 To strSourceIDs.GetUpperBound(0)
                                        For Each tmpSubItem In portListView.Items
                                            If tmpSubItem.Text = strSourceIDs(intIndex) Then
                                                ' copy from main list port grid
                                                If intIndex = 0 Then    ' first one
                                                    strRouteName = tmpSubItem.SubItems(1).Text   ' get name of port
                                                Else
                                                    strRouteName = strRouteName & "_" & tmpSubItem.SubItems(1).Text   ' get name of port
                                                End If
                                                Exit For
                                            End If
                                        Next
                                    Next
                                    ' strroutename now holds all of our port names
                                    If tmpItem.SubItems(1).Text <> strRouteName Then tmpItem.SubItems(1).Text = strRouteName  ' should already be same but there if not
                                Else
                                    If tmpItem.SubItems(1).Text <> "(None)" Then tmpItem.SubItems(1).Text = "(None)"
                                    Exit Select
                                End If
                                ' Exit Select leaves both the row loop and the Select, so only the
                                ' first matching route row is updated before the next line is
                                ' read.
                                Exit Select
                            End If
                        Next
                End Select
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub timInitControl_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timInitControl.Tick
        ' control, state for the control port, method to allow port 
        'to be opened and listeners assigned without dangling and leaving
        'port not asssigned to the object
        Try
            ' The open is retried once per second while PortOpen reads False; the timer is not
            ' stopped here. The handlers are removed before they are added, so each is attached once.
            If ControlConn.PortOpen = False Then
                RemoveHandler ControlConn.DataReceived, AddressOf DataReceivedHandler
                RemoveHandler ControlConn.PortStateChanged, AddressOf PortStateChangedHandler
                AddHandler ControlConn.DataReceived, AddressOf DataReceivedHandler
                AddHandler ControlConn.PortStateChanged, AddressOf PortStateChangedHandler
                ' The handlers are attached before the open so that events raised while the port
                ' opens, such as the connected state, reach them.
                ControlConn.PortOpen = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the source selection form only when a route row is selected.
    ''' </summary>
    Private Sub RouteListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RouteListView.DoubleClick
        'open dialog allow sources to be multi selected and routed to item
        If RouteListView.SelectedItems.Count > 0 Then
            frmSourceSelect.Show()
        End If
    End Sub

    Private Sub RouteListView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RouteListView.MouseClick
        ' A right-click does the same as a double-click, again only with a route row selected.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If RouteListView.SelectedItems.Count > 0 Then
                frmSourceSelect.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends a caller-built command over the control connection and drops it silently while not
    ''' connected. Unlike the poll requests, nothing is appended, so the caller supplies any CRLF
    ''' terminator.
    ''' </summary>
    Public Sub SendControlData(ByVal strData As String)
        Try
            If boolConnected = True Then
                ControlConn.SendData(strData, -1)
            End If
        Catch ex As Exception

        End Try
    End Sub


#End Region

End Class
