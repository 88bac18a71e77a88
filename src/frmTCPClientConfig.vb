''' <summary>
''' Dialog that adds a new TCP client port to PortData.arrPorts or edits an existing one. The caller
''' fills it through the interFormPort properties, whose setters copy values into the text boxes.
''' The Load handler then writes a default address, a default TCP port and an ID into the boxes, so
''' setter values for those boxes last only if they are set after the form has loaded. Apply
''' validates the boxes and either updates the entry whose PortID equals intID or appends a new
''' entry. It then refreshes frmConfig's port grid, flags the settings as changed and closes.
''' </summary>
Public Class frmTCPClientConfig
    Implements interFormPort   'Interface to ports

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

    Dim prvtboolEdit As Boolean
    ''' <summary>
    ''' When True, Apply updates the existing entry matched by intID; when False, it appends a new
    ''' port.
    ''' </summary>
    Public Property boolEdit() As Boolean Implements interFormPort.boolEdit
        Get
            Return prvtboolEdit
        End Get
        Set(ByVal value As Boolean)
            prvtboolEdit = value
        End Set
    End Property

    Dim prvtintID As Integer
    ''' <summary>
    ''' In edit mode this stored value, not the possibly retyped text in txtmID, selects which entry
    ''' Apply updates.
    ''' </summary>
    Public Property intID() As Integer Implements interFormPort.intID
        Get
            Return prvtintID
        End Get
        Set(ByVal value As Integer)
            prvtintID = value
            txtmID.Text = value
        End Set
    End Property

    Dim prvtstrEOM As String
    Public Property strEOM() As String Implements interFormPort.strEOM
        Get
            Return prvtstrEOM
        End Get
        Set(ByVal value As String)
            prvtstrEOM = value
            txtEOM.Text = value
        End Set
    End Property

    Dim prvtstrInitCommand As String
    Public Property strInitCommand() As String Implements interFormPort.strInitCommand
        Get
            Return prvtstrInitCommand
        End Get
        Set(ByVal value As String)
            prvtstrInitCommand = value
            txtInit.Text = value
        End Set
    End Property

    Dim prvtstrName As String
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
    ''' Opens the dialog modelessly through Form.Show, so the caller does not wait for Apply or
    ''' Cancel.
    ''' </summary>
    Public Sub show() Implements interFormPort.show
        MyBase.Show()
    End Sub

    Dim prvtstrSettings As String
    Public Property strSettings() As String Implements interFormPort.strSettings
        Get
            Return prvtstrSettings
        End Get
        Set(ByVal value As String)
            ' The raw string is kept even if filling the boxes fails below.
            prvtstrSettings = value
            Try
                Dim tempSplit() As String = Split(value, ",")
                Dim i As Integer
                For i = 0 To UBound(tempSplit)
                    Select Case i
                        Case 0 : txtClientAddress.Text = tempSplit(0)
                        Case 1 : txtTCPPort.Text = tempSplit(1)
                    End Select
                Next
            Catch ex As Exception

            End Try
        End Set
    End Property

    Private Sub frmTCPClientConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTCPPort.Text = "8000"
        txtClientAddress.Text = "127.0.0.1"
        ' Whatever GetAvailableID returns is shown as the proposed ID for a new port.
        txtmID.Text = GetAvailableID()

        With ToolTips
            .SetToolTip(txtmID, "Unique number by which the Port will be identified")
            .SetToolTip(txtName, "Port Name")
            .SetToolTip(txtDescription, "Port Description")
            .SetToolTip(txtClientAddress, "IP Address of the remote computer")
            .SetToolTip(txtTCPPort, "TCP Port to use for the client connection")
            .SetToolTip(txtEOM, "Characters which will represent End of Message - If blank, all data will be sent as soon as it is received")
            .SetToolTip(txtInit, "Command which needs to be sent upon successful connection to initialize connection")
            .SetToolTip(butApply, "Apply changes to main port list")
            .SetToolTip(butCancel, "Cancel port changes")
        End With

    End Sub

    Private Sub butApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butApply.Click
        Try

            ' A blank or non-numeric ID makes CInt throw, and the Catch at the end shows its
            ' message.
            If CInt(txtmID.Text) < 1 Then
                MsgBox("Invalid ID.")
                Exit Sub
            End If
            ' In VB, comparing a string to Nothing treats Nothing as an empty string, so a blank
            ' or whitespace-only name is rejected.
            If Trim(txtName.Text) = Nothing Then
                MsgBox("Please enter a name for the port.")
                Exit Sub
            End If

            If boolEdit Then
                'No need to go through checks below, DoesIDExist() will always return True when editing since
                'we started with the number
                If Not DoesIDExist(txtmID.Text) Then
                    MsgBox("Port ID to Edit Not Found.")
                    Exit Sub
                End If

                ' This starts as False and stays False if the loop finds no entry with ID intID.
                Dim boolPortFound As Boolean
                Dim Port As clsPortInfo
                ' The port is matched by the ID the dialog was opened with, and the ID is not
                ' changed. Only the first match is updated.
                For Each Port In PortData.arrPorts
                    If Port.PortID = intID Then
                        boolPortFound = True
                        With Port
                            ' The type is always set to TCP client, so editing an entry of another
                            ' type turns it into a TCP client.
                            .PortType = clsPortInfo.enumPortType.enmTCPClient
                            .PortName = Trim(txtName.Text)
                            .PortDescription = txtDescription.Text
                            .PortEOM = txtEOM.Text
                            .PortInitData = txtInit.Text
                            ' This uses the same trimmed "address,port" format that the
                            ' strSettings setter parses.
                            .PortSettings = Trim(txtClientAddress.Text) & "," & Trim(txtTCPPort.Text)
                        End With
                        Exit For
                    End If
                Next

                If Not boolPortFound Then
                    'This will hopefully never occur since the port edited must exist
                    MsgBox("Port ID to Edit Not Found.")
                    Exit Sub
                End If

                ' The grid is redrawn from arrPorts, and the flag records that there are unsaved
                ' port changes.
                frmConfig.FillPortGrid()
                frmConfig.boolPortSettingsChanged = True
                Me.Close()

            Else  'New Port

                'Check to see if a port with the same ID already exists
                If DoesIDExist(txtmID.Text) Then
                    MsgBox("Port ID already exists.  Please select a new ID.")
                    Exit Sub
                End If


                'Add new port

                Dim TempPort As New clsPortInfo
                With TempPort
                    ' The new port's ID comes from the text box, and it passed both the CInt check
                    ' and the uniqueness check above.
                    .PortID = txtmID.Text
                    .PortType = clsPortInfo.enumPortType.enmTCPClient
                    .PortName = Trim(txtName.Text)
                    .PortDescription = txtDescription.Text
                    .PortEOM = txtEOM.Text
                    .PortInitData = txtInit.Text
                    .PortSettings = Trim(txtClientAddress.Text) & "," & Trim(txtTCPPort.Text)

                End With
                ' The array grows by one and the new port goes in the last slot. For example, with
                ' UBound 2 it becomes 3 and TempPort is stored at index 3. If arrPorts is Nothing,
                ' UBound throws and the message is shown by the Catch.
                ReDim Preserve PortData.arrPorts(UBound(PortData.arrPorts) + 1)
                PortData.arrPorts(UBound(PortData.arrPorts)) = TempPort

                frmConfig.FillPortGrid()
                frmConfig.boolPortSettingsChanged = True
                Me.Close()
            End If

        Catch ex As Exception
            ' This handles every failure in the handler, including a non-numeric ID, and leaves
            ' the dialog open so the input can be corrected.
            MsgBox(ex.Message)
        End Try
    End Sub

    Dim prvtstrDescription As String
    Public Property strDescription() As String Implements interFormPort.strDescription
        Get
            Return prvtstrDescription
        End Get
        Set(ByVal value As String)
            ' Copies the description into its text box. Apply reads that box, not this field.
            prvtstrDescription = value
            txtDescription.Text = value
        End Set
    End Property
End Class
