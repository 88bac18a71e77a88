''' <summary>
''' Collects the settings for a TCP server port and writes them into the shared PortData.arrPorts
''' list, either as a new entry or as an update to an existing one. Callers set boolEdit and the
''' interFormPort properties, then call show. Each property setter stores its value and copies it
''' into the matching text box. butApply_Click reads only the text boxes, validates them, updates
''' the list, refreshes frmConfig's port grid and flags the settings as changed.
''' </summary>
Public Class frmTCPServerConfig
    Implements interFormPort
    'TCP Server


    Private prvtboolEdit As Boolean
    ''' <summary>
    ''' These backing fields hold only the values the caller passed in; typing in the boxes never
    ''' updates them, so the getters return the opening values.
    ''' </summary>
    Private prvtstrSettings As String
    Private prvtintID As Integer
    Private prvtstrEOM As String
    Private prvtstrInitCommand As String
    Private prvtstrName As String
    Private prvtstrDescription As String

    Private Sub frmTCPServerConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load fires when the form is first shown, so these defaults are written after any
        ' property setters that ran before show.
        txtTCPPort.Text = CStr(GetAvailableTCPPort())
        txtmID.Text = CStr(GetAvailableID())

        With ToolTips
            .SetToolTip(txtmID, "Unique number by which the Port will be identified")
            .SetToolTip(txtName, "Port Name")
            .SetToolTip(txtDescription, "Port Description")
            .SetToolTip(txtTCPPort, "TCP Port on which to listen for incoming connections")
            .SetToolTip(txtEOM, "Characters which will represent End of Message - If blank, all data will be sent as soon as it is received")
            .SetToolTip(txtInit, "Command which needs to be sent upon successful connection to initialize connection")
            .SetToolTip(butApply, "Apply changes to main port list")
            .SetToolTip(butCancel, "Cancel port changes")
        End With
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

    Public Property boolEdit() As Boolean Implements interFormPort.boolEdit
        Get
            Return prvtboolEdit
        End Get
        Set(ByVal value As Boolean)
            prvtboolEdit = value
        End Set
    End Property
    Public Property intID() As Integer Implements interFormPort.intID
        Get
            Return prvtintID
        End Get
        Set(ByVal value As Integer)
            prvtintID = value
            ' intID keeps the ID the form was opened with, which the edit path uses for lookup,
            ' while the box holds whatever ID the user types.
            txtmID.Text = CStr(value)
        End Set
    End Property
    Public Property strEOM() As String Implements interFormPort.strEOM
        Get
            Return prvtstrEOM
        End Get
        Set(ByVal value As String)
            prvtstrEOM = value
            txtEOM.Text = value
        End Set
    End Property
    Public Property strInitCommand() As String Implements interFormPort.strInitCommand
        Get
            Return prvtstrInitCommand
        End Get
        Set(ByVal value As String)
            prvtstrInitCommand = value
            txtInit.Text = value
        End Set
    End Property
    Public Property strName() As String Implements interFormPort.strName
        Get
            Return prvtstrName
        End Get
        Set(ByVal value As String)
            prvtstrName = value
            txtName.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Opens the form non-modally, so the caller's code keeps running while the form stays open.
    ''' </summary>
    Public Overloads Sub show() Implements interFormPort.show
        MyBase.Show()
    End Sub
    Public Property strSettings() As String Implements interFormPort.strSettings
        Get
            Return prvtstrSettings
        End Get
        Set(ByVal value As String)
            prvtstrSettings = value
            txtTCPPort.Text = value
        End Set
    End Property

    Private Sub butApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butApply.Click
        Dim boolFound As Boolean
        Dim clsPort As clsPortInfo

        Try
            ' CInt throws on empty or non-numeric text; the Catch below shows that error as a
            ' message and leaves the form open.
            If CInt(txtmID.Text) < 1 Then
                MsgBox("Invalid ID.")
                Exit Sub
            ElseIf Trim(txtName.Text) = "" Then
                MsgBox("Please enter a name for the port.")
                Exit Sub
            Else
                ' An edit requires the ID in the box to exist in the list, but the entry actually
                ' changed is the one matching intID.
                If boolEdit Then
                    'Editing
                    If DoesIDExist(CInt(txtmID.Text)) Then
                        ' The entry to edit is matched by the ID it was opened with, and PortID
                        ' itself is never reassigned here.
                        For Each clsPort In PortData.arrPorts
                            ' The matched entry is switched to the TCP server type whatever type
                            ' it had before.
                            If clsPort.PortID = intID Then
                                boolFound = True
                                With clsPort
                                    .PortType = clsPortInfo.enumPortType.enmTCPServer
                                    .PortName = Trim(txtName.Text)
                                    .PortDescription = txtDescription.Text
                                    .PortEOM = txtEOM.Text
                                    .PortInitData = txtInit.Text
                                    ' The port number is stored as trimmed text and is not checked
                                    ' to be numeric here.
                                    .PortSettings = Trim(txtTCPPort.Text)
                                End With
                                Exit For
                            End If
                        Next
                        ' boolFound stays False when the box ID exists but no entry has intID, for
                        ' example after the ID box is changed to a different existing ID.
                        If boolFound Then
                            ' The grid is refreshed and the changed flag set before the form
                            ' closes, so frmConfig shows the new values at once.
                            My.Forms.frmConfig.FillPortGrid()
                            My.Forms.frmConfig.boolPortSettingsChanged = True
                            Me.Close()
                        Else
                            MsgBox("Port ID to Edit Not Found.")
                        End If
                    Else
                        MsgBox("Port ID to Edit Not Found.")
                    End If
                Else
                    'Adding

                    If DoesIDExist(CInt(txtmID.Text)) Then
                        ' Exit Sub leaves the form open so the user can enter a different ID.
                        MsgBox("Port ID already exists.  Please select a new ID.")
                        Exit Sub
                    Else
                        clsPort = New clsPortInfo
                        With clsPort
                            .PortID = CInt(txtmID.Text)
                            .PortType = clsPortInfo.enumPortType.enmTCPServer
                            .PortName = Trim(txtName.Text)
                            .PortDescription = txtDescription.Text
                            .PortEOM = txtEOM.Text
                            .PortInitData = txtInit.Text
                            .PortSettings = Trim(txtTCPPort.Text)
                        End With

                        ' The array grows by one slot at the end; with five ports, UBound is 4,
                        ' the array becomes indexes 0 to 5, and the new port goes into index 5.
                        ReDim Preserve PortData.arrPorts(UBound(PortData.arrPorts) + 1)
                        PortData.arrPorts(UBound(PortData.arrPorts)) = clsPort
                        My.Forms.frmConfig.FillPortGrid()
                        My.Forms.frmConfig.boolPortSettingsChanged = True
                        Me.Close()
                    End If

                End If
            End If

        Catch ex As Exception
            ' Any failure, including a bad ID, ends here with no list change when it occurs before
            ' the append.
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Property strDescription() As String Implements interFormPort.strDescription
        Get
            Return prvtstrDescription
        End Get
        Set(ByVal value As String)
            ' Like the other setters, this also fills the text box so the form opens pre-filled.
            prvtstrDescription = value
            txtDescription.Text = value
        End Set
    End Property

End Class
