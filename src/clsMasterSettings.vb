Option Explicit On
Option Strict On
<Serializable()> _
Public Class clsMasterSettings
    ''' <summary>
    ''' Defaults to False, and intRouterControlPort to 0, when never assigned.
    ''' </summary>
    Public boolAutoReverseRoute As Boolean
    Public intRouterControlPort As Integer
    Public LoginName As String
    Public LoginPassword As String
End Class
