' Base port class that holds a clsPortInfo settings object and offers overridable members that do
' nothing by default, for derived ports to replace. Derived code reports data and state changes
' through the two Trip methods, which raise the matching events, and assigning PortInfo calls
' PortInfoChanged with the previous object.
Option Explicit On
Option Strict On

Friend Class clsGenericPort
    Implements IPort

    'Rutines that children should override


    'Raise these from children whenever the state changes
    Friend Event DataReceived As IPort.DataReceivedEventHandler Implements IPort.DataReceived
    Friend Event PortStateChanged As IPort.PortStateChangedEventHandler Implements IPort.PortStateChanged

    'Handle changes to port
    Private prvtPortInfo As New clsPortInfo
    ''' <summary>
    ''' With no override, reading returns False and assigning is ignored.
    ''' </summary>
    Friend Overridable Property PortOpen As Boolean
        Get

        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
    Friend Overridable Sub SendData(strData As String, Optional lngSubID As Long = -1) Implements IPort.SendData

    End Sub

    Friend Overridable ReadOnly Property PortState As String
        Get
            Return "Generic Unknown State"
        End Get
    End Property
    Friend Property PortInfo() As clsPortInfo
        Get
            Return prvtPortInfo
        End Get
        Set(ByVal value As clsPortInfo)
            Dim oldInfo As clsPortInfo
            Try

                ' The old object is kept before it is replaced, so PortInfoChanged receives the
                ' previous settings while PortInfo already returns the new ones.
                oldInfo = prvtPortInfo
                prvtPortInfo = value
                PortInfoChanged(oldInfo)
            Catch
                ' Any error, including one thrown by an overriding PortInfoChanged, is rethrown
                ' with Err's message, and the new object stays stored.
                Throw New Exception("Generic Port Set PortIfno Error - " & Err.Description)
            End Try
        End Set
    End Property

    Friend Overridable Sub PortInfoChanged(OldInfo As clsPortInfo)

    End Sub

    Friend Sub TripDataReceived(ByRef strData As String, lngPortID As Long, Optional ByVal lngSubID As Long = -1)
        RaiseEvent DataReceived(strData, lngPortID, lngSubID)
    End Sub
    Friend Sub TripPortStateChanged(ByRef strState As String, lngPortID As Long)
        RaiseEvent PortStateChanged(strState, lngPortID)
    End Sub
End Class
