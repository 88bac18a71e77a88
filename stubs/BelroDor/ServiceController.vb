' Stand-in for the Windows service manager's ServiceController, which Mono does not implement on
' Linux. Start runs this same BelroDor.exe (the service stand-in) under mono as a child process,
' Stop ends that process, Continue has nothing to resume, and Status is Running while it lives.
Namespace Global.System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    Public Class ServiceController
        Private prvtProcess As Process

        Public Property ServiceName As String

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                If prvtProcess Is Nothing OrElse prvtProcess.HasExited Then Return ServiceControllerStatus.Stopped
                Return ServiceControllerStatus.Running
            End Get
        End Property

        Public Sub Refresh()
            If prvtProcess IsNot Nothing Then prvtProcess.Refresh()
        End Sub

        Public Sub Start()
            Dim objStart As New ProcessStartInfo("mono", """" & GetType(ServiceController).Assembly.Location & """")
            objStart.UseShellExecute = False
            prvtProcess = Process.Start(objStart)
        End Sub

        ' The child process is never paused, so there is nothing to resume.
        Public Sub [Continue]()
        End Sub

        Public Sub [Stop]()
            If Status = ServiceControllerStatus.Running Then
                prvtProcess.Kill()
                prvtProcess.WaitForExit()
            End If
        End Sub
    End Class

End Namespace
