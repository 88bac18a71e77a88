' Wraps a TcpClient as a port that sends and receives ASCII text. Connect reads PortSettings as
' "host,port" and connects asynchronously. ConnectCallback, or AcceptConnection for a client
' connected elsewhere, then starts a send thread and a receive thread that share the
' NetworkStream. SendData only queues text under SendLock, and the send thread drains the queue
' every 5 ms. The receive thread splits incoming text on the end-of-message marker and raises
' TripDataReceived once per message. When either thread finds the link gone it sets
' boolPortErrorOrRemoteClosed, which the 250 ms timTestOpen timer polls to close the client and
' reconnect; a failed connect is retried by timReconnect after 2000 ms.
Imports System.Net.Sockets
Imports System.Collections
Imports System.Threading
Friend Class clsTCPClient
	Inherits clsGenericPort
	Implements IDisposable

	Friend WinsockClient As TcpClient
	Private threadReceive As Thread
	Private streamSocket As NetworkStream
	Private SocketID As Long
	Private threadSend As Thread
	''' <summary>
	''' Outgoing strings waiting for the send thread. SendData and the send thread run on different
	''' threads, so both touch this queue only while holding the SendLock writer lock.
	''' </summary>
	Friend SendList As New Queue
	Friend SendLock As New ReaderWriterLock


	''' <summary>
	''' Set by the send or receive thread when the connection is found gone. It is read and cleared
	''' by timTestOpen_Elapsed on a timer thread.
	''' </summary>
	Private boolPortErrorOrRemoteClosed As Boolean
	''' <summary>
	''' Polls every 250 ms for the closed flag. It is enabled only once a connection is up.
	''' </summary>
	Private WithEvents timTestOpen As New System.Timers.Timer(250)
	Private WithEvents timReconnect As New System.Timers.Timer(2000)
	Friend RemoteHost As String

	Friend Delegate Sub ProcessReceivedData(ByVal strData As String, ByVal lngID As Long)
	Friend ReceivedDataCallback As ProcessReceivedData

	Friend Event RemotePortClosed(ByVal ClientPort As TcpClient)
	Friend Delegate Sub ReportClosedClientConnection(ByVal ClientPort As clsTCPClient)
	Friend ClosedClientReport As ReportClosedClientConnection

	Friend strEOM As String

	''' <summary>
	''' Status text, then a tab, then PortSettings. It reports "Not Connected" both when there is no
	''' client and when the client is disconnected.
	''' </summary>
	Friend Overrides ReadOnly Property PortState() As String
		Get
			If Not WinsockClient Is Nothing Then
				If WinsockClient.Connected Then
					Return "TCPClient Connected" & vbTab & PortInfo.PortSettings
				Else
					Return "TCPClient Not Connected" & vbTab & PortInfo.PortSettings
				End If
			Else
				Return "TCPClient Not Connected" & vbTab & PortInfo.PortSettings
			End If
		End Get
	End Property

	''' <summary>
	''' Reconnects only when a client exists and the PortSettings text differs from OldInfo. The
	''' state change is raised in every case that does not throw.
	''' </summary>
	Friend Overrides Sub PortInfoChanged(ByVal OldInfo As clsPortInfo)
		Dim boolConnect As Boolean
		Try
			If Not WinsockClient Is Nothing Then
				If WinsockClient.Connected = False Then boolConnect = True
				If PortInfo.PortSettings <> OldInfo.PortSettings Then
					' port settings changed
					' close winsock client 
					If WinsockClient.Connected Then WinsockClient.Close()
					' open winsock client with new server info
					Connect()
				End If
			End If
			TripPortStateChanged(PortState, PortInfo.PortID)
		Catch ex As Exception
			Throw New Exception("TCP Client Port Port Info Changed Error - " & Err.Description)
		End Try
	End Sub

	''' <summary>
	''' True only when a client exists and reports Connected.
	''' </summary>
	Friend Overrides Property PortOpen() As Boolean
		Get
			Try
				If Not WinsockClient Is Nothing Then
					If WinsockClient.Connected Then
						Return True
					Else
						Return False
					End If
				Else
					Return False
				End If
			Catch ex As Exception
				Throw New Exception("TCP Client Port Get PortOpen Error - " & Err.Description)
			End Try
		End Get
		Set(ByVal Value As Boolean)
			Try
				If WinsockClient Is Nothing = False Then
					' port allready open
					If WinsockClient.Connected = False Then
						If Value = True Then
							Connect()
						Else
							' do nothing
						End If
						' port allready open
					Else
						' timTestOpen is stopped before the close. Otherwise the receive thread
						' would flag the closed link, and the timer would reconnect it.
						If Value = False Then
							timTestOpen.Enabled = False
							WinsockClient.Close()
							WinsockClient = Nothing
							TripPortStateChanged(PortState, PortInfo.PortID)
						Else
							' do nothing
						End If
					End If
				Else
					' port allready open
					Connect()
				End If
			Catch ex As Exception
				Throw New Exception("TCP Client Port PortOpen Error - " & Err.Description)
			End Try
		End Set
	End Property

	''' <summary>
	''' Acts only when WinsockClient is Nothing, so an existing client is never replaced here. For
	''' example, "myhost,9000" splits into host "myhost" and port 9000. With fewer than two comma
	''' fields the client is created but no connect is attempted.
	''' </summary>
	Friend Sub Connect()
		Try
			If WinsockClient Is Nothing Then
				boolPortErrorOrRemoteClosed = False
				' create a new TCPClient object to conect to the server
				WinsockClient = New TcpClient

				Dim arrPortParams() As String
				arrPortParams = Split(PortInfo.PortSettings, ",")
				If arrPortParams.GetUpperBound(0) >= 1 Then
					WinsockClient.BeginConnect(arrPortParams(0), CInt(arrPortParams(1)), AddressOf ConnectCallback, Nothing)
				End If


			End If
		Catch ex As Exception
			Throw New Exception("TCP Client Port Connect Error - " & Err.Description)
		End Try
	End Sub

	''' <summary>
	''' Runs on a thread-pool thread when BeginConnect completes. Success is judged only by
	''' Connected.
	''' </summary>
	Private Sub ConnectCallback(ByVal ar As System.IAsyncResult)
		Try
			If WinsockClient.Connected Then
				streamSocket = WinsockClient.GetStream
				threadSend = New Thread(AddressOf SendThreadEntry)
				threadSend.Start()

				threadReceive = New Thread(AddressOf ReceiveThreadEntry)
				threadReceive.Start()

				timTestOpen.Enabled = True
				TripPortStateChanged(PortState, PortInfo.PortID)
				' Init data goes through the normal queue, so the send thread writes it like any
				' other message.
				If PortInfo.PortInitData <> Nothing Then
					SendData(PortInfo.PortInitData)
				End If
			Else
				' Closing and clearing the client lets the next Connect build a fresh one.
				' timReconnect retries after 2000 ms.
				WinsockClient.Close()
				WinsockClient = Nothing
				timReconnect.Enabled = True
			End If

		Catch ex As Exception
			Throw New Exception("TCP Client Port Connect Callback Error - " & Err.Description)
		End Try
	End Sub

	''' <summary>
	''' Adopts a client that is already connected and starts the same two threads. Unlike
	''' ConnectCallback, it raises no state change and sends no init data.
	''' </summary>
	Friend Sub AcceptConnection(ByRef objClient As TcpClient)
		Try
			If objClient Is Nothing = False Then
				WinsockClient = objClient
				streamSocket = WinsockClient.GetStream

				' start the send thread
				threadSend = New Thread(AddressOf SendThreadEntry)
				threadSend.Start()

				' start the receive thread
				threadReceive = New Thread(AddressOf ReceiveThreadEntry)
				threadReceive.Start()

				timTestOpen.Enabled = True
			End If
		Catch ex As Exception
			Throw New Exception("TCP Client Port Accept Connection Error - " & Err.Description)
		End Try
	End Sub

	''' <summary>
	''' Each pass copies SendList and clears it under the lock, then writes outside the lock. This
	''' way SendData callers are never blocked by a slow network write. Any write exception ends the
	''' thread without setting the closed flag.
	''' </summary>
	Protected Sub SendThreadEntry()
		Dim objSendQueueTemp As Queue = New Queue
		Dim strTemp As String
		Dim objSendEncodingTemp As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding

		Try
			Do
				Thread.Sleep(5)
				If WinsockClient Is Nothing Or WinsockClient.Connected = False Then
					boolPortErrorOrRemoteClosed = True
					Exit Sub
				End If
				SendLock.AcquireWriterLock(-1)
				objSendQueueTemp.Clear()
				For Each strTemp In SendList
					objSendQueueTemp.Enqueue(strTemp)
				Next
				SendList.Clear()
				SendLock.ReleaseWriterLock()
				For Each strTemp In objSendQueueTemp
					streamSocket.Write(objSendEncodingTemp.GetBytes(strTemp), 0, Len(strTemp))
				Next
			Loop
		Catch SendErr As Exception

		End Try
	End Sub

	''' <summary>
	''' VB array bounds are inclusive, so the buffer holds ReceiveBufferSize + 1 bytes, and each
	''' read asks for at most ReceiveBufferSize.
	''' </summary>
	Protected Sub ReceiveThreadEntry()
		Dim buffer() As Byte
		Dim intCharReceived As Integer
		Dim sbDataAccumulator As New Text.StringBuilder
		Dim arrTemp() As String
		Dim intEnd, intCounter As Integer
		Dim boolEOMFound As Boolean
		buffer = New Byte(WinsockClient.ReceiveBufferSize) {}
		' The end marker is the one set on this port's PortInfo.
		If strEOM = Nothing Then strEOM = PortInfo.PortEOM
		Do
			Try
				intCharReceived = streamSocket.Read(buffer, 0, WinsockClient.ReceiveBufferSize)
				' 0 returned, system disconnected
				If WinsockClient.Connected = False Or intCharReceived = 0 Then
					Exit Do
				End If

				' Worked example with strEOM ";". If the accumulator holds "A;B;C", "A;" and "B;"
				' are dispatched and "C" stays for the next read. If it holds "A;B;", the trailing
				' marker is trimmed, both "A;" and "B;" are dispatched, and the accumulator is
				' left empty. Text with no marker yet just keeps accumulating.
				If strEOM <> Nothing Then
					' append new data to what we have allready
					' only process when EOM is omitted

					Try
						With sbDataAccumulator
							.Append(System.Text.Encoding.ASCII.GetString(buffer, 0, intCharReceived))
							Dim strTempData As String = .ToString
							If InStr(strTempData, strEOM) > 0 Then
								boolEOMFound = False
								If Right$(strTempData, Len(strEOM)) = strEOM Then
									boolEOMFound = True
									strTempData = Left$(strTempData, Len(strTempData) - Len(strEOM))
								End If
								arrTemp = Split(strTempData, strEOM)
								.Length = 0
								If boolEOMFound = False Then
									intEnd = arrTemp.GetUpperBound(0) - 1
									.Append(arrTemp(arrTemp.GetUpperBound(0)))
								Else
									intEnd = arrTemp.GetUpperBound(0)
								End If


								For intCounter = 0 To intEnd
									TripDataReceived(arrTemp(intCounter) & strEOM, PortInfo.PortID, -1)
								Next
							End If
						End With
					Catch accumulate As Exception
						' A failure while splitting discards everything accumulated so far.
						sbDataAccumulator.Length = 0
					End Try
				Else
					' With no end marker set, each read is delivered as it arrives, with no
					' framing.
					TripDataReceived(System.Text.Encoding.ASCII.GetString(buffer, 0, intCharReceived), PortInfo.PortID, -1)
				End If

			Catch ex As Exception
				' Check to see if this is a zero byte read and end if it is 
				' that means the remote is gone

				If WinsockClient Is Nothing OrElse WinsockClient.Connected = False Then
					Exit Do
				Else

					' do nothing for now
				End If
			End Try
		Loop
		' flag the port closed by receive thread
		' next time someone tries to use this winsock client
		' it will release this object
		boolPortErrorOrRemoteClosed = True

	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		' The timers stop first so the close is not reconnected. Closing ends the send and
		' receive threads.
		timTestOpen.Enabled = False
		timReconnect.Enabled = False
		If Not WinsockClient Is Nothing Then WinsockClient.Close()
		Finalize()
		System.GC.SuppressFinalize(Me)
	End Sub

	''' <summary>
	''' This is the timer-driven route back to a connection after a thread has flagged loss. The
	''' timer disables itself first so it does not fire again mid-reconnect; ConnectCallback enables
	''' it again once connected.
	''' </summary>
	Private Sub timTestOpen_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles timTestOpen.Elapsed
		Try
			' test to see if we need to close this port
			If boolPortErrorOrRemoteClosed = True Then
				' first kill this timer
				timTestOpen.Enabled = False

				' reset the flag
				boolPortErrorOrRemoteClosed = False

				WinsockClient.Close()
				WinsockClient = Nothing
				Connect()
				TripPortStateChanged(PortState, PortInfo.PortID)
			End If
		Catch ex As Exception
			Throw New Exception("TCP Client Test Open Timer Error - " & Err.Description)
		End Try
	End Sub

	''' <summary>
	''' Returns at once. The bytes are written later by the send thread, and lngSubID is not used.
	''' </summary>
	Friend Overrides Sub SendData(ByVal strData As String, Optional ByVal lngSubID As Long = -1)
		Try
			SendLock.AcquireWriterLock(-1)
			SendList.Enqueue(strData)
			SendLock.ReleaseWriterLock()
		Catch ex As Exception
			Throw New Exception("TCP Client Port SendData Error - " & Err.Description)
		End Try
	End Sub

	''' <summary>
	''' Acts as a one-shot timer by disabling itself before Connect. If that attempt fails,
	''' ConnectCallback enables it again, giving a retry every 2000 ms.
	''' </summary>
	Private Sub timReconnect_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles timReconnect.Elapsed
		timReconnect.Enabled = False
		Connect()
	End Sub
End Class
