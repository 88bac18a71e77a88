''' <summary>
''' A dialog that adds or edits one port entry of type enmAxiaDriverGPO in PortData.arrPorts, driven
''' through the interFormPort properties and show. Each property setter keeps the value and also
''' copies it into its control; strSettings parses a comma-separated string into address, TCP port,
''' GPI/GPO choice, port number and a T/F flag. Load fills both combo lists and writes default
''' values into several controls. Apply validates the controls and rebuilds the same comma format
''' from them. It then either updates the entry whose ID matches intID or appends a new entry, and
''' finally refreshes frmConfig's grid and marks its settings as changed.
''' </summary>
Public Class frmGPIOConfig
    Implements interFormPort

    ''' <summary>
    ''' Chooses the branch in butApply_Click: True updates an existing entry, False appends a new
    ''' one.
    ''' </summary>
    Private prvtboolEdit As Boolean
    Private prvtstrSettings As String
    ''' <summary>
    ''' In edit mode this value, not the text box, selects the entry to update, so the entry's
    ''' PortID is never rewritten there.
    ''' </summary>
    Private prvtintID As Integer
    Private prvtstrEOM As String
    Private prvtstrInitCommand As String
    Private prvtstrName As String
    Private prvtstrDescription As String

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

    ''' <summary> Checks Whether the Port Window is being used for Addition or Editing</summary>
    ''' <remarks> True = Edit , False - Addition</remarks>
    Public Property boolEdit() As Boolean Implements interFormPort.boolEdit
        Get
            Return prvtboolEdit
        End Get
        Set(ByVal Value As Boolean)
            prvtboolEdit = Value
        End Set
    End Property
    ''' <summary> Get/Set ID of the Port </summary>
    Public Property intID() As Integer Implements interFormPort.intID
        Get
            Return prvtintID
        End Get
        Set(ByVal Value As Integer)
            prvtintID = Value
            ' The Integer is converted implicitly to text for display.
            txtmID.Text = Value
        End Set
    End Property


    ''' <summary> Get/Set End Of Message </summary>
    Public Property strEOM() As String Implements interFormPort.strEOM
        Get
            Return prvtstrEOM
        End Get
        Set(ByVal Value As String)
            prvtstrEOM = Value
            txtEOM.Text = Value
        End Set
    End Property
    ''' <summary> Get/Set Initialize Command</summary>
    Public Property strInitCommand() As String Implements interFormPort.strInitCommand
        Get
            Return prvtstrInitCommand
        End Get
        Set(ByVal Value As String)
            prvtstrInitCommand = Value
            txtInit.Text = Value
        End Set
    End Property
    ''' <summary> Get/Set Name </summary>
    Public Property strName() As String Implements interFormPort.strName
        Get
            Return prvtstrName
        End Get
        Set(ByVal Value As String)
            prvtstrName = Value
            txtName.Text = Value
        End Set
    End Property

    ''' <summary> Displays the Window </summary>
    Public Shadows Sub show() Implements interFormPort.show
        MyBase.Show()
    End Sub
    ''' <summary> Get/Set Settings String</summary>
    Public Property strSettings() As String Implements interFormPort.strSettings
        Get
            Return prvtstrSettings
        End Get
        Set(ByVal Value As String)
            prvtstrSettings = Value
            Dim arrSplit() As String
            Dim intLoopIndex As Integer
            Try
                ' The checkbox is reset first, so it ends up checked only when a fifth field
                ' exists and is exactly "T".
                chkNoQuotes.Checked = False
                arrSplit = Split(Value, ",")
                ' Fewer than five fields leaves the remaining controls as they were, and fields
                ' past the fifth are ignored.
                For intLoopIndex = 0 To UBound(arrSplit)
                    Select Case intLoopIndex
                        Case 0
                            txtClientAddress.Text = arrSplit(0)
                        Case 1
                            txtTCPPort.Text = arrSplit(1)
                        Case 2
							cmbGPIOrGPO.Text = arrSplit(2)
						Case 3
                            ' A non-numeric fourth field makes CInt throw; the empty Catch then
                            ' ends parsing, so the T/F flag after it is not applied.
                            cmbGPIOPort.Text = CInt(arrSplit(3))
                        Case 4
                            If arrSplit(4) = "T" Then chkNoQuotes.Checked = True
                    End Select
                Next
            Catch ex As Exception

            End Try
        End Set
    End Property

    Private Sub frmGPIOConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

		txtTCPPort.Text = "93"
		txtClientAddress.Text = "127.0.0.1"
        txtmID.Text = GetAvailableID()
        ' Both lists are cleared before filling, so each holds exactly "1" to "8" or "GPI"/"GPO",
        ' with no duplicates.
        cmbGPIOPort.Items.Clear()
        cmbGPIOrGPO.Items.Clear()

        For i = 1 To 8
            cmbGPIOPort.Items.Add(CStr(i))
        Next
        cmbGPIOPort.Text = "1"


        cmbGPIOrGPO.Items.Add("GPI")
        cmbGPIOrGPO.Items.Add("GPO")

        cmbGPIOrGPO.Text = "GPO"
		txtInit.Text = "LOGIN%0D%0AADD GPI%0D%0AADD GPO%0D%0A"

        With ToolTips
            .SetToolTip(txtmID, "Unique number by which the Port will be identified")
            .SetToolTip(txtName, "Port Name")
			.SetToolTip(txtDescription, "Port Description")
			.SetToolTip(txtClientAddress, "IP Address of the Axia GPIO Driver Device")
            .SetToolTip(cmbGPIOrGPO, "Send data to GPI or GPO port")
            .SetToolTip(cmbGPIOPort, "GPIO port to which to send data")
            .SetToolTip(txtEOM, "Characters which will represent End of Message - If blank, all data will be sent as soon as it is received")
            .SetToolTip(txtInit, "Command which needs to be sent upon successful connection to initialize connection")
            .SetToolTip(butApply, "Apply changes to main port list")
            .SetToolTip(butCancel, "Cancel port changes")
        End With
    End Sub

    ''' <summary>
    ''' Checks run in order (numeric ID of at least 1, then a non-blank name), and each failure
    ''' shows a message and leaves the form open.
    ''' </summary>
    Private Sub butApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butApply.Click
        Dim boolPort As Boolean
        Dim objNewPort As clsPortInfo
        Dim objPort As clsPortInfo
        Try
            ' Non-numeric text makes CInt throw; the Catch then shows its message and the form
            ' stays open.
            If CInt(txtmID.Text) < 1 Then
                MsgBox("Invalid ID.")
                Exit Sub
            End If
            ' A name made only of spaces counts as blank and is rejected; the accepted name is
            ' stored trimmed.
            If Trim(txtName.Text) = vbNullString Then
                MsgBox("Please enter a name for the port.")
                Exit Sub
            End If

            If boolEdit = True Then
                ' When the ID is not in the list, nothing is changed, a message is shown and the
                ' form stays open. The port edited is the one the form was opened with.
                If DoesIDExist(CInt(txtmID.Text)) = True Then
                    For Each objPort In PortData.arrPorts

                        If objPort.PortID = intID Then

                            ' Records that the loop found the entry, so a miss can be reported
                            ' after the loop.
                            boolPort = True
                            With objPort
                                .PortType = clsPortInfo.enumPortType.enmAxiaDriverGPO
                                .PortName = Trim(txtName.Text)
                                .PortDescription = txtDescription.Text
                                .PortEOM = txtEOM.Text
                                .PortInitData = txtInit.Text
								' The settings are written in the same order strSettings parses
								' them, so reopening the entry restores these controls.
								If chkNoQuotes.Checked Then
									.PortSettings = txtClientAddress.Text & "," & txtTCPPort.Text & "," & _
									   cmbGPIOrGPO.Text & "," & cmbGPIOPort.Text & ",T"
								Else
									.PortSettings = txtClientAddress.Text & "," & txtTCPPort.Text & "," & _
										cmbGPIOrGPO.Text & "," & cmbGPIOPort.Text & ",F"
								End If
                            End With
                            Exit For
                        End If
                    Next
                    ' The grid refresh, the changed flag and the close happen only once an entry
                    ' has actually been updated.
                    If boolPort = False Then
                        MsgBox("Port ID to Edit Not Found.")
                        Exit Sub
                    Else
                        frmConfig.FillPortGrid()
                        frmConfig.boolPortSettingsChanged = True
                        Me.Close()
                    End If
                Else
                    ' Unlike the branch above, there is no Exit Sub here, but nothing follows in
                    ' this method, so the form still stays open.
                    MsgBox("Port ID to Edit Not Found.")
                End If

            Else
                ' In add mode an ID already in use is refused, which keeps the IDs unique.
                If DoesIDExist(CInt(txtmID.Text)) = True Then
                    MsgBox("Port ID already exists.  Please select a new ID.")
                    Exit Sub
                Else
                    objNewPort = New clsPortInfo
                    With objNewPort
                        .PortID = CInt(txtmID.Text)
                        .PortType = clsPortInfo.enumPortType.enmAxiaDriverGPO
                        .PortName = Trim(txtName.Text)
                        .PortDescription = txtDescription.Text
                        .PortEOM = txtEOM.Text
                        .PortInitData = txtInit.Text
                        If chkNoQuotes.Checked Then
                            .PortSettings = txtClientAddress.Text & "," & txtTCPPort.Text & "," & _
                                            cmbGPIOrGPO.Text & "," & cmbGPIOPort.Text & ",T"
                        Else
                            .PortSettings = txtClientAddress.Text & "," & txtTCPPort.Text & "," & _
                                            cmbGPIOrGPO.Text & "," & cmbGPIOPort.Text & ",F"
                        End If
                    End With
                    ' The array grows by one while keeping its existing entries; if arrPorts was
                    ' never dimensioned, UBound throws and the Catch below shows the message.
                    ReDim Preserve PortData.arrPorts(UBound(PortData.arrPorts) + 1)
                    PortData.arrPorts(UBound(PortData.arrPorts)) = objNewPort
                    frmConfig.FillPortGrid()
                    frmConfig.boolPortSettingsChanged = True

                    Me.Close()
                End If
            End If
        Catch ex As Exception
            ' Any exception, including a failed CInt, is only shown as a message, so the form
            ' stays open for correction.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary> Get/Set Description</summary>
    Public Property strDescription() As String Implements interFormPort.strDescription
        Get
            Return prvtstrDescription
        End Get
        Set(ByVal Value As String)
            ' Like the other setters, this keeps the field and the text box in step when the
            ' caller fills the form.
            prvtstrDescription = Value
            txtDescription.Text = Value
        End Set
	End Property
End Class
