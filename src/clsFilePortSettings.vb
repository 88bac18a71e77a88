Option Explicit On
Option Strict On

''' <summary>
''' Serializing this requires clsPortInfo to be serializable too, since arrPorts holds it.
''' </summary>
<Serializable()> _
Public Class clsFilePortSettings
    Public arrPorts() As clsPortInfo

End Class
