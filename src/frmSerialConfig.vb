' Lets the user define a new serial port or edit an existing one, and writes the result into the
' shared PortData.arrPorts list. Load fills the combo boxes with their choices and defaults, and
' takes a starting ID and port number from DataMod. A caller sets the interFormPort properties,
' whose setters copy each value into its control; strSettings splits a "ComN,baud,parity,data
' bits,stop bits" string across the combo boxes. Load runs on first show and resets the ID box and
' every combo box, so values written into them before that are replaced. Apply checks the input,
' then updates the matching entry or appends a new one, refreshes frmConfig and closes.
Option Strict On
Option Explicit On

Public Class frmSerialConfig
    Implements interFormPort

    ''' <summary>
    ''' Sets every list and default for the dialog; text boxes other than the ID box are left as
    ''' they are.
    ''' </summary>
    Private Sub frmSerialConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim intLoop As Integer

        ' Clearing first means each list holds exactly the entries added below.
        cmbPort.Items.Clear()
        cmbBaudRate.Items.Clear()
        cmbParity.Items.Clear()
        cmbDataBits.Items.Clear()
        cmbStopBits.Items.Clear()

        ' The port list holds bare numbers "1" to "99"; the "Com" prefix is added in Apply and
        ' removed in the strSettings setter.
        For intLoop = 1 To 99
            cmbPort.Items.Add(CStr(intLoop))
        Next intLoop


        ' The ID box and port box start with values from DataMod, which the user may overwrite.
        txtmID.Text = CStr(DataMod.GetAvailableID)

        cmbPort.Text = CStr(DataMod.GetAvailableSerialPort)

        cmbBaudRate.Items.Add("1200")
        cmbBaudRate.Items.Add("2400")
        cmbBaudRate.Items.Add("4800")
        cmbBaudRate.Items.Add("9600")
        cmbBaudRate.Items.Add("14400")
        cmbBaudRate.Items.Add("19200")
        cmbBaudRate.Items.Add("28800")
        cmbBaudRate.Items.Add("38400")
        cmbBaudRate.Items.Add("57600")
        cmbBaudRate.Items.Add("76800")
        cmbBaudRate.Items.Add("115200")

        cmbBaudRate.Text = "9600"

        cmbParity.Items.Add("None")
        cmbParity.Items.Add("Even")
        cmbParity.Items.Add("Odd")
        cmbParity.Items.Add("Space")
        cmbParity.Items.Add("Mark")
        cmbParity.Text = "None"

        ' Data bits can be set from 4 to 8, with 8 as the default.
        For intLoop = 4 To 8
            cmbDataBits.Items.Add(CStr(intLoop))
        Next intLoop

        cmbDataBits.Text = "8"

        ' The stop-bit text, including "1.5", is copied unchanged into the settings string that
        ' Apply builds.
        cmbStopBits.Items.Add("1")
        cmbStopBits.Items.Add("1.5")
        cmbStopBits.Items.Add("2")
        cmbStopBits.Text = "1"

        With ToolTips
            .SetToolTip(txtmID, "Unique number by which the Port will be identified")
            .SetToolTip(txtName, "Port Name")
            .SetToolTip(txtDescription, "Port Description")
            .SetToolTip(cmbPort, "Serial Port Number")
            .SetToolTip(cmbBaudRate, "Serial Port Baud Rate")
            .SetToolTip(cmbParity, "Serial Port Parity")
            .SetToolTip(cmbDataBits, "Serial Port Data Bits")
            .SetToolTip(cmbStopBits, "Serial Port Stop Bits")
            .SetToolTip(txtEOM, "Characters which will represent End of Message - If blank, all data will be sent as soon as it is received")
            .SetToolTip(txtInit, "Command which needs to be sent upon successful connection to initialize connection")
            .SetToolTip(butApply, "Apply changes to main port list")
            .SetToolTip(butCancel, "Cancel port changes")
        End With

    End Sub


    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Chooses what Apply does: True updates the entry whose ID equals intID, and False appends a
    ''' new port.
    ''' </summary>
    Public Property boolEdit() As Boolean Implements interFormPort.boolEdit
        Get
            Return prvtboolEdit
        End Get
        Set(ByVal Value As Boolean)
            prvtboolEdit = Value
        End Set
    End Property
    Private prvtboolEdit As Boolean

    ''' <summary>
    ''' The getter returns the string last assigned, not the current combo box values.
    ''' </summary>
    Public Property strSettings() As String Implements interFormPort.strSettings
        Get
            Return prvtstrSettings
        End Get
        Set(ByVal Value As String)
            prvtstrSettings = Value
            Dim strData() As String
            Dim intCount As Integer

            Try
                ' For example, "Com3,9600,N,8,1" sets port "3", baud "9600", parity "None", data
                ' bits "8" and stop bits "1". Fields past the fifth are ignored.
                strData = Split(Value, ",")

                For intCount = 0 To UBound(strData, 1)
                    Select Case intCount
                        Case 0
                            ' Drops the first three characters, so "Com12" becomes "12"; a field
                            ' of three characters or fewer leaves the port box unchanged.
                            If Len(strData(intCount)) > 3 Then
                                cmbPort.Text = strData(intCount).Substring(3)
                            End If
                        Case 1
                            cmbBaudRate.Text = strData(intCount)
                        Case 2
                            ' UCase lets "n" or "N" match. Any letter not listed, or an empty
                            ' field, falls back to "None".
                            Select Case UCase(strData(intCount))
                                Case "N"
                                    cmbParity.Text = "None"
                                Case "E"
                                    cmbParity.Text = "Even"
                                Case "O"
                                    cmbParity.Text = "Odd"
                                Case "M"
                                    cmbParity.Text = "Mark"
                                Case "S"
                                    cmbParity.Text = "Space"
                                Case Else
                                    cmbParity.Text = "None"
                            End Select
                        Case 3
                            cmbDataBits.Text = strData(intCount)
                        Case 4
                            cmbStopBits.Text = strData(intCount)
                    End Select
                Next intCount
            Catch ex As Exception

            End Try
        End Set
    End Property
    Private prvtstrSettings As String

    ''' <summary>
    ''' Holds the ID the dialog was opened with; in edit mode Apply uses it to find the entry to
    ''' update.
    ''' </summary>
    Public Property intID() As Integer Implements interFormPort.intID
        Get
            Return prvtintID
        End Get
        Set(ByVal Value As Integer)
            prvtintID = Value
            txtmID.Text = CStr(Value)
        End Set
    End Property
    Private prvtintID As Integer

    ''' <summary>
    ''' Like the other text setters, this stores the value and copies it into its box. The getter
    ''' returns that stored value, not later typing.
    ''' </summary>
    Public Property strEOM() As String Implements interFormPort.strEOM
        Get
            Return prvtstrEOM
        End Get
        Set(ByVal Value As String)
            prvtstrEOM = Value
            txtEOM.Text = Value
        End Set
    End Property
    Private prvtstrEOM As String

    Public Property strInitCommand() As String Implements interFormPort.strInitCommand
        Get
            Return prvtstrInitCommand
        End Get
        Set(ByVal Value As String)
            prvtstrInitCommand = Value
            txtInit.Text = Value
        End Set
    End Property
    Private prvtstrInitCommand As String

    Public Property strName() As String Implements interFormPort.strName
        Get
            Return prvtstrName
        End Get
        Set(ByVal Value As String)
            prvtstrName = Value
            txtName.Text = Value
        End Set
    End Property
    Private prvtstrName As String

    ''' <summary>
    ''' Opens the form modeless through MyBase.Show, so callers using only interFormPort can display
    ''' it.
    ''' </summary>
    Public Sub show() Implements interFormPort.show
        MyBase.Show()
    End Sub

    ''' <summary>
    ''' Reads the controls directly, not the property values. Any exception, including a non-numeric
    ''' ID or an empty parity box, ends in the message box at the bottom, and the dialog stays open.
    ''' </summary>
    Private Sub butApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butApply.Click
        Dim tmpboolChanged As Boolean
        Dim clsTemp As clsPortInfo
        Dim tmpPort As clsPortInfo


        Try


            ' CInt rejects non-numeric text by throwing, and the exception is caught below, where
            ' its message is shown and the dialog stays open.
            If CInt(txtmID.Text) < 1 Then
                MsgBox("Invalid ID.")
                Exit Sub
            End If

            ' Trim rejects a name made only of spaces, and the stored name is trimmed too.
            If Trim(txtName.Text) = vbNullString Then
                MsgBox("Please enter a name for the port.")
                Exit Sub
            End If

            If boolEdit Then
                ' The existence check uses the number in the ID box, while the loop below matches
                ' on intID. PortID itself is never rewritten in this branch.
                If DoesIDExist(CInt(txtmID.Text)) Then

                    ' Only the first port with the ID the dialog was opened with is updated,
                    ' because IDs are expected to be unique.
                    For Each clsTemp In PortData.arrPorts
                        If clsTemp.PortID = intID Then
                            tmpboolChanged = True
                            With clsTemp
                                .PortType = clsPortInfo.enumPortType.enmSerial
                                .PortName = Trim(txtName.Text)
                                .PortDescription = txtDescription.Text
                                .PortEOM = txtEOM.Text
                                .PortInitData = txtInit.Text
                                ' Produces text in the form the strSettings setter parses, for
                                ' example "Com3,9600,N,8,1". Only the first letter of the parity
                                ' is kept, so "Space" becomes "S" and "Mark" becomes "M".
                                .PortSettings = "Com" & cmbPort.Text & "," & cmbBaudRate.Text & "," & cmbParity.Text.Substring(0, 1) & "," & cmbDataBits.Text & "," & cmbStopBits.Text
                            End With
                            Exit For
                        End If
                    Next

                    ' Reached when the ID box names an existing port but no entry carries intID.
                    If Not tmpboolChanged Then
                        MsgBox("Port ID to Edit Not Found.")
                    Else
                        ' frmConfig refills its port grid and its changed flag is set before this
                        ' dialog closes.
                        frmConfig.FillPortGrid()
                        frmConfig.boolPortSettingsChanged = True
                        Me.Close()

                    End If
                Else
                    MsgBox("Port ID to Edit Not Found.")
                End If

            Else
                ' New ports must not reuse an ID, so a duplicate stops Apply and leaves the dialog
                ' open.
                If DoesIDExist(CInt(txtmID.Text)) Then
                    MsgBox("Port ID already exists.  Please select a new ID.")
                    Exit Sub
                Else
                    tmpPort = New clsPortInfo

                    With tmpPort
                        .PortID = CInt(txtmID.Text)
                        .PortType = clsPortInfo.enumPortType.enmSerial
                        .PortName = Trim(txtName.Text)
                        .PortDescription = txtDescription.Text
                        .PortEOM = txtEOM.Text
                        .PortInitData = txtInit.Text
                        .PortSettings = "Com" & cmbPort.Text & "," & cmbBaudRate.Text & "," & cmbParity.Text.Substring(0, 1) & "," & cmbDataBits.Text & "," & cmbStopBits.Text
                    End With

                    ' Grows the array by one slot while keeping its entries, and the new port is
                    ' written into the last index. PortData.arrPorts must already be an array for
                    ' UBound to work.
                    ReDim Preserve PortData.arrPorts(UBound(PortData.arrPorts, 1) + 1)
                    PortData.arrPorts(UBound(PortData.arrPorts, 1)) = tmpPort

                    frmConfig.FillPortGrid()
                    frmConfig.boolPortSettingsChanged = True
                    Me.Close()

                End If
            End If

        Catch ex As Exception
            ' Shows the exception text and leaves PortData unchanged, unless the failure came
            ' after an entry was already updated.
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Property strDescription() As String Implements interFormPort.strDescription
        Get
            Return prvtstrDescription
        End Get
        Set(ByVal value As String)
            prvtstrDescription = value
            txtDescription.Text = value
        End Set
    End Property

    Private prvtstrDescription As String
End Class
