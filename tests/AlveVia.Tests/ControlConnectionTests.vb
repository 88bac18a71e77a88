''' <summary>
''' Jobs 12-14 share the control port 11045, so they stay in this one class and run one at a time.
''' </summary>
Public Class ControlConnectionTests

    ' Takes the main window's control connection on the control port, as the service would.
    Private Function AcceptControl() As TcpClient
        ' The port is fixed at 11045 because that is the control port a fresh data folder gives
        ' the window (StartTests checks the text box shows it). ReuseAddress lets each test bind
        ' it again while an earlier test's closed socket may still hold it.
        Dim objListener As New TcpListener(IPAddress.Loopback, 11045)
        objListener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        objListener.Start()
        Try
            Return AcceptFrom(objListener)
        Finally
            ' The listener is stopped once one client is accepted. The accepted client stays open
            ' until the caller's Using block ends, and the window cannot open a second control
            ' connection meanwhile.
            objListener.Stop()
        End Try
    End Function

    Private Function AcceptFrom(ByVal objListener As TcpListener) As TcpClient
        ' Pending is polled every 100 ms instead of blocking in AcceptTcpClient. A window that
        ' never connects then fails the assert after 20 s instead of hanging the run.
        Dim dteEnd As Date = Now.AddSeconds(20)
        Do Until objListener.Pending
            Assert.True(Now < dteEnd, "no control connection")
            Thread.Sleep(100)
        Loop
        Dim objClient As TcpClient = objListener.AcceptTcpClient()
        ' NoDelay sends each small write at once, which Job13 relies on to deliver half a line
        ' before the rest. The 10 s read timeout turns a silent window into an IOException.
        objClient.NoDelay = True
        objClient.GetStream.ReadTimeout = 10000
        Return objClient
    End Function

    ' Reads polls until a line starting with the text arrives.
    Private Function ReadUntil(ByVal objReader As StreamReader, ByVal strStart As String) As String
        Dim strLine As String
        Do
            ' Lines that do not match are dropped. At end of stream ReadLine gives Nothing and
            ' StartsWith then throws, which fails the test.
            strLine = objReader.ReadLine()
        Loop Until strLine.StartsWith(strStart)
        Return strLine
    End Function

    Private Sub Send(ByVal objClient As TcpClient, ByVal strData As String)
        ' No line ending is added; the caller supplies vbCrLf, so Job13 can send part of a line.
        Dim bytData() As Byte = Text.Encoding.ASCII.GetBytes(strData)
        objClient.GetStream.Write(bytData, 0, bytData.Length)
    End Sub

    <Fact>
    Public Sub Job12_StartAndStopTheService()
        Dim frmMain As frmConfig = OnUi(Function() FreshMain())
        ' The service must first be seen as Stopped with Start enabled, so the first click starts
        ' it and the second stops it.
        Assert.True(WaitFor(Function() frmMain.butStart.Enabled And frmMain.lblServiceState.Text = "Stopped"))
        Try
            OnUi(Sub() frmMain.butStart.PerformClick())
            Assert.True(WaitFor(Function() frmMain.lblServiceState.Text = "Running" And frmMain.butStart.Text = "Stop"))
            Assert.Equal(Color.GreenYellow, OnUi(Function() frmMain.lblServiceState.BackColor))
            OnUi(Sub() frmMain.butStart.PerformClick())
            Assert.True(WaitFor(Function() frmMain.lblServiceState.Text = "Stopped" And frmMain.butStart.Text = "Start"))
            Assert.Equal(Color.Red, OnUi(Function() frmMain.lblServiceState.BackColor))
        Finally
            ' This runs even when an assert fails, so the service is not left running for the next
            ' tests.
            OnUi(Sub() frmMain.SAService.Stop())
        End Try
    End Sub

    <Fact>
    Public Sub Job13_PortStatesAndRoutesShowFromReplies()
        Dim frmMain As frmConfig = OnUi(Function() FreshMain())
        OnUi(Sub() AddPort(2, "Mic", clsPortInfo.enumPortType.enmTCPClient, "127.0.0.1,9000"))
        ' the service is unreachable for a few init ticks first
        Thread.Sleep(2500)
        Using objClient As TcpClient = AcceptControl()
            ' ControlConn is private and DataReceivedEvent is the field VB keeps for an event
            ' named DataReceived. Exactly one handler must be attached after the window's retry
            ' ticks.
            Dim objConn As Object = GetType(frmConfig).GetProperty("ControlConn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmMain)
            Dim objHandlers As [Delegate] = GetType(clsGenericPort).GetField("DataReceivedEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(objConn)
            Assert.Equal(1, objHandlers.GetInvocationList().Length)
            Dim objReader As New StreamReader(objClient.GetStream, Text.Encoding.ASCII)
            ' The window polls RouteStat and then PortState before any reply is sent.
            ReadUntil(objReader, "RouteStat")
            ReadUntil(objReader, "PortState")
            ' In one write: port 1 is routed from source 2, port 2 has source "0", and port 1's
            ' state is Held Closed with its settings after a tab.
            Send(objClient, "RouteStat 1 2 A" & vbCrLf & "RouteStat 2 0 A" & vbCrLf & "PortState 1 Held Closed" & vbTab & "14000" & vbCrLf)
            ' one reply line split across two writes still shows whole
            Send(objClient, "PortState 2 Not Con")
            Thread.Sleep(300)
            Send(objClient, "nected" & vbTab & "127.0.0.1,9000" & vbCrLf)

            ' The state column of row 1 can only read "Not Connected" if the two halves were
            ' joined into one line.
            Assert.True(WaitFor(Function() frmMain.portListView.Items(1).SubItems(4).Text = "Not Connected"))
            OnUi(Sub()
                     Assert.Equal("Held Closed", frmMain.portListView.Items(0).SubItems(4).Text)
                     ' Route row 0 (port 1) shows its source ID 2, that source's name Mic, and its
                     ' own name Default.
                     Assert.Equal({"2", "Mic", "Default"}, {frmMain.RouteListView.Items(0).Text, frmMain.RouteListView.Items(0).SubItems(1).Text, frmMain.RouteListView.Items(0).SubItems(2).Text})
                     ' Sources "0" are shown as "(None)".
                     Assert.Equal("(None)", frmMain.RouteListView.Items(1).SubItems(1).Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Job14_ActivateRouteSendsTheCommand()
        Dim frmMain As frmConfig = OnUi(Function() FreshMain())
        OnUi(Sub()
                 AddPort(2, "Mic", clsPortInfo.enumPortType.enmTCPClient, "127.0.0.1,9000")
                 AddPort(3, "Deck", clsPortInfo.enumPortType.enmTCPClient, "127.0.0.1,9001")
             End Sub)
        Using objClient As TcpClient = AcceptControl()
            Dim objReader As New StreamReader(objClient.GetStream, Text.Encoding.ASCII)
            ' A PortState poll shows the connection is live before the route is set.
            ReadUntil(objReader, "PortState")
            OnUi(Sub()
                     frmMain.TabBase.SelectedTab = frmMain.tabRouting
                     frmMain.RouteListView.Items(0).Selected = True
                     ' Double-clicking route row 0 opens the source picker for port 1.
                     RaiseOn(frmMain.RouteListView, "OnDoubleClick", EventArgs.Empty)
                     Dim frmSources As frmSourceSelect = OpenForm(Of frmSourceSelect)()
                     frmSources.SourceListView.Items(2).Selected = True
                     frmSources.SourceListView.Items(3).Selected = True
                     frmSources.butActivate.PerformClick()
                     Assert.False(frmSources.Visible)
                 End Sub)
            ' The command names destination 1 and the two chosen sources joined by "_".
            Assert.Equal("ActivateRoute 1 2_3", ReadUntil(objReader, "ActivateRoute"))
        End Using
    End Sub

    <Fact>
    Public Sub TCPClientPortReopensFollowsNewSettingsAndDisposes()
        ' Port 0 lets the system choose free ports, which are read back from LocalEndpoint.
        Dim objFirst As New TcpListener(IPAddress.Loopback, 0)
        Dim objSecond As New TcpListener(IPAddress.Loopback, 0)
        ' the init data "Hi" reaches the server once the port has set up its connection
        Dim fnAccept As Func(Of TcpListener, TcpClient) = Function(objListener)
                                                              Dim objAccepted As TcpClient = AcceptFrom(objListener)
                                                              ' The first read must return exactly 2 bytes, the
                                                              ' length of the init data "Hi".
                                                              Assert.Equal(2, objAccepted.GetStream.Read(New Byte(9) {}, 0, 10))
                                                              Return objAccepted
                                                          End Function
        objFirst.Start()
        objSecond.Start()
        Try
            Dim objPort As New clsTCPClient
            objPort.PortInfo.PortSettings = "127.0.0.1," & CType(objFirst.LocalEndpoint, IPEndPoint).Port
            objPort.PortInfo.PortInitData = "Hi"
            objPort.PortOpen = True
            Dim objServer As TcpClient = fnAccept(objFirst)
            ' closed on purpose while the receive thread reads, then opened again
            objPort.PortOpen = False
            ' Read returns 0 once the port has closed its end.
            Assert.Equal(0, objServer.GetStream.Read(New Byte(9) {}, 0, 10))
            objPort.PortOpen = True
            objServer = fnAccept(objFirst)
            ' new settings while connected move the port to the new server
            Dim objInfo As New clsPortInfo
            objInfo.PortSettings = "127.0.0.1," & CType(objSecond.LocalEndpoint, IPEndPoint).Port
            objInfo.PortInitData = "Hi"
            ' A new PortInfo with other settings is assigned while the port is open; the next
            ' connection must reach objSecond.
            objPort.PortInfo = objInfo
            objServer = fnAccept(objSecond)
            ' disposing closes the socket and stops reconnecting
            objPort.Dispose()
            Assert.Equal(0, objServer.GetStream.Read(New Byte(9) {}, 0, 10))
            ' objFirst is still listening, so after 2.5 s neither listener may hold a pending
            ' reconnect.
            Thread.Sleep(2500)
            Assert.False(objFirst.Pending Or objSecond.Pending)
        Finally
            objFirst.Stop()
            objSecond.Stop()
        End Try
    End Sub

End Class
