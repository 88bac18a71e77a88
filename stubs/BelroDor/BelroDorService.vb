' Stand-in for the BelroDor port-router service, a separate program that is not part of this
' project. It opens no ports and routes no data: it only answers the configuration tool's control
' connection (PortState, RouteStat, ActivateRoute) from the tool's data folder.
Module BelroDorService

    Private strDataPath As String
    ' destination port ID -> sources text of the last ActivateRoute
    Private objRoutes As New Dictionary(Of String, String)

    Sub Main()
        Dim objListener As TcpListener
        Dim objClient As TcpClient
        Dim threadClient As Thread
        Try
            strDataPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "BelroDor")
            objListener = New TcpListener(IPAddress.Loopback, GetControlPort())
            objListener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            objListener.Start()
            Do
                objClient = objListener.AcceptTcpClient()
                threadClient = New Thread(AddressOf ServeClient)
                threadClient.IsBackground = True
                threadClient.Start(objClient)
            Loop
        Catch ex As Exception
            Console.Error.WriteLine("BelroDor stand-in error - " & ex.Message)
        End Try
    End Sub

    Private Function GetControlPort() As Integer
        Dim objSettings As clsMasterSettings
        Try
            objSettings = CType(ReadFile(GetType(clsMasterSettings), "SAPRMasterSettings.xml"), clsMasterSettings)
            If objSettings Is Nothing Then Return 11045
            Return objSettings.intRouterControlPort
        Catch ex As Exception
            Return 11045
        End Try
    End Function

    ' Read at each request, so a Commit in the tool shows at the next poll.
    Private Function GetPorts() As clsPortInfo()
        Dim objPorts As clsFilePortSettings
        Try
            objPorts = CType(ReadFile(GetType(clsFilePortSettings), "SAPRPortSettings.xml"), clsFilePortSettings)
            If objPorts Is Nothing OrElse objPorts.arrPorts Is Nothing Then Return New clsPortInfo() {}
            Return objPorts.arrPorts
        Catch ex As Exception
            Return New clsPortInfo() {}
        End Try
    End Function

    Private Function ReadFile(ByVal objType As Type, ByVal strFile As String) As Object
        Dim strFullName As String = Path.Combine(strDataPath, strFile)
        If File.Exists(strFullName) = False Then Return Nothing
        Using objStream As New FileStream(strFullName, FileMode.Open, FileAccess.Read)
            Return New Xml.Serialization.XmlSerializer(objType).Deserialize(objStream)
        End Using
    End Function

    Private Sub ServeClient(ByVal objState As Object)
        Dim objClient As TcpClient = CType(objState, TcpClient)
        Dim objReader As StreamReader
        Dim objStream As NetworkStream
        Dim strLine As String
        Dim bytReply() As Byte
        Try
            objStream = objClient.GetStream
            objReader = New StreamReader(objStream, Text.Encoding.ASCII)
            Do
                strLine = objReader.ReadLine()
                If strLine Is Nothing Then Exit Do
                bytReply = Text.Encoding.ASCII.GetBytes(Answer(strLine))
                If bytReply.Length > 0 Then objStream.Write(bytReply, 0, bytReply.Length)
            Loop
        Catch ex As Exception
        End Try
        objClient.Close()
    End Sub

    Private Function Answer(ByVal strCommand As String) As String
        Dim arrParts() As String = Split(Trim(strCommand), " ")
        Dim sbReply As New Text.StringBuilder
        Dim objPort As clsPortInfo
        Dim strSources As String = Nothing
        SyncLock objRoutes
            Select Case LCase(arrParts(0))
                Case "portstate"
                    For Each objPort In GetPorts()
                        sbReply.Append("PortState " & objPort.PortID & " Held Closed" & vbTab & objPort.PortSettings & vbCrLf)
                    Next
                Case "routestat"
                    For Each objPort In GetPorts()
                        If objRoutes.TryGetValue(CStr(objPort.PortID), strSources) = False Then strSources = "0"
                        sbReply.Append("RouteStat " & objPort.PortID & " " & strSources & " A" & vbCrLf)
                    Next
                Case "activateroute"
                    If UBound(arrParts) >= 2 Then objRoutes(arrParts(1)) = arrParts(2)
            End Select
        End SyncLock
        Return sbReply.ToString
    End Function

End Module
