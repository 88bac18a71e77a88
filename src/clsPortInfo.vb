Option Explicit On
Option Strict On
<Serializable()> _
Public Class clsPortInfo
    ''' <summary>
    ''' Members take the values 0 to 5 in declaration order, so inserting one shifts the values of
    ''' those after it.
    ''' </summary>
    Public Enum enumPortType
        enmSerial
        enmTCPServer
        enmUDPServer
        enmTCPClient
        enmUDPClient
        enmAxiaDriverGPO
    End Enum

    'Handle general common properties to children
    Public PortID As Long
    Public PortType As enumPortType
    Public PortName As String
    Public PortDescription As String
    'Port Specific Settting Seperated by Comma
    Public PortSettings As String
    'Port Data End Of Message
    Public PortEOM As String
    'Port Initialization String
    Public PortInitData As String
End Class
