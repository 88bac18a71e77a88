''' <summary>
''' Runs the program's forms on one message-pumping thread, as the program does (default form
''' instances belong to the thread that made them), and drives them from the tests.
''' </summary>
Friend Module UiHelper

    Private frmPump As Form

    Private Sub StartUiThread()
        Dim objReady As New ManualResetEvent(False)
        Dim threadUi As New Thread(Sub()
                                       frmPump = New Form
                                       Dim objHandle As IntPtr = frmPump.Handle
                                       objReady.Set()
                                       Application.Run()
                                   End Sub)
        threadUi.IsBackground = True
        threadUi.SetApartmentState(ApartmentState.STA)
        threadUi.Start()
        objReady.WaitOne()
    End Sub

    Friend Function OnUi(Of T)(ByVal fnWork As Func(Of T)) As T
        If frmPump Is Nothing Then StartUiThread()
        Return CType(frmPump.Invoke(fnWork), T)
    End Function

    Friend Sub OnUi(ByVal subWork As Action)
        OnUi(Function()
                 subWork()
                 Return True
             End Function)
    End Sub

    ''' <summary> Polls the condition on the UI thread until it holds or the time runs out. </summary>
    Friend Function WaitFor(ByVal fnCondition As Func(Of Boolean), Optional ByVal intSeconds As Integer = 10) As Boolean
        Dim dteEnd As Date = Now.AddSeconds(intSeconds)
        Do
            If OnUi(fnCondition) Then Return True
            Thread.Sleep(100)
        Loop While Now < dteEnd
        Return False
    End Function

    ''' <summary> Runs the work, which opens a MsgBox, answers it and returns the message text. </summary>
    Friend Function AnswerMsgBox(ByVal subWork As Action, ByVal intAnswer As DialogResult) As String
        Dim strText As String = Nothing
        If frmPump Is Nothing Then StartUiThread()
        Dim objWork As IAsyncResult = frmPump.BeginInvoke(subWork)
        WaitFor(Function()
                    For Each frmOpen As Form In Application.OpenForms
                        If frmOpen.GetType.Name = "MessageBoxForm" Then
                            strText = CStr(frmOpen.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmOpen))
                            frmOpen.DialogResult = intAnswer
                            Return True
                        End If
                    Next
                    Return False
                End Function)
        frmPump.EndInvoke(objWork)
        Return strText
    End Function

    ''' <summary> Raises a protected event of a control (DoubleClick, KeyDown...) as the user would. </summary>
    Friend Sub RaiseOn(ByVal objControl As Control, ByVal strMethod As String, ByVal objArgs As EventArgs)
        objControl.GetType.GetMethod(strMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Type() {objArgs.GetType}, Nothing).Invoke(objControl, New Object() {objArgs})
    End Sub

    Friend Function NewDataFolder() As String
        Dim strPath As String = Path.Combine(Path.GetTempPath(), "BelroDorTest" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(strPath)
        Return strPath
    End Function

    ''' <summary>
    ''' The program's main window on a fresh data folder: the first call starts it, later calls
    ''' reload it through its Cancel All Changes path. Call on the UI thread.
    ''' </summary>
    Friend Function FreshMain() As frmConfig
        Dim frmMain As frmConfig = Global.AlveVia.My.MyProject.Forms.frmConfig
        DataMod.strApplicationPath = NewDataFolder()
        If frmMain.Visible = False Then
            frmMain.Show()
        Else
            frmMain.boolPortSettingsChanged = True
            frmMain.butCancel.PerformClick()
        End If
        Return frmMain
    End Function

    Friend Function NewPort(ByVal intID As Integer, ByVal strName As String, ByVal enmType As clsPortInfo.enumPortType, ByVal strSettings As String) As clsPortInfo
        Dim objPort As New clsPortInfo
        objPort.PortID = intID
        objPort.PortName = strName
        objPort.PortType = enmType
        objPort.PortSettings = strSettings
        Return objPort
    End Function

    ''' <summary> Adds a port to the unsaved port list and shows it, as a port dialog does. </summary>
    Friend Sub AddPort(ByVal intID As Integer, ByVal strName As String, ByVal enmType As clsPortInfo.enumPortType, ByVal strSettings As String)
        ReDim Preserve PortData.arrPorts(UBound(PortData.arrPorts) + 1)
        PortData.arrPorts(UBound(PortData.arrPorts)) = NewPort(intID, strName, enmType, strSettings)
        Global.AlveVia.My.MyProject.Forms.frmConfig.FillPortGrid()
    End Sub

    ''' <summary> The shown form of the given type that fits the test, or Nothing. </summary>
    Friend Function OpenForm(Of T As Form)(Optional ByVal fnFits As Func(Of Form, Boolean) = Nothing) As T
        For Each frmOpen As Form In Application.OpenForms
            If TypeOf frmOpen Is T AndAlso frmOpen.Visible AndAlso (fnFits Is Nothing OrElse fnFits(frmOpen)) Then Return CType(frmOpen, T)
        Next
        Return Nothing
    End Function

End Module
