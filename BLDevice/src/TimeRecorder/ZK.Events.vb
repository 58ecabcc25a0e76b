Namespace TimeRecorder
Partial Public Class ZK

#Region "Device Events"
    ''' <summary>
    ''' All real-time events of the device (mask 65535: punches, enrollment, finger presses, keys).
    ''' </summary>
    Private Const ZK_ALL_EVENTS As Integer = 65535

    ''' <summary>
    ''' Asks the connected device for its real-time events and attaches the ZKControl handlers.
    ''' The handlers are detached first, so connecting again does not attach them twice.
    ''' </summary>
    Private Sub ZKRegEvent(ByVal MachineNumber As Long)
        ZKUnRegEvent(MachineNumber)
        ZKControl.RegEvent(MachineNumber, ZK_ALL_EVENTS)
        AddHandler ZKControl.OnAttTransaction, AddressOf ZKControl_OnAttTransaction
        AddHandler ZKControl.OnEnrollFinger, AddressOf ZKControl_OnEnrollFinger
        AddHandler ZKControl.OnEnrollFingerEx, AddressOf ZKControl_OnEnrollFingerEx
        AddHandler ZKControl.OnFingerFeature, AddressOf ZKControl_OnFingerFeature
        AddHandler ZKControl.OnKeyPress, AddressOf ZKControl_OnKeyPress
    End Sub

    ''' <summary>
    ''' Detaches the handlers attached by ZKRegEvent. Detaching a handler that is not attached
    ''' does nothing.
    ''' </summary>
    Private Sub ZKUnRegEvent(ByVal MachineNumber As Long)
        RemoveHandler ZKControl.OnAttTransaction, AddressOf ZKControl_OnAttTransaction
        RemoveHandler ZKControl.OnEnrollFinger, AddressOf ZKControl_OnEnrollFinger
        RemoveHandler ZKControl.OnEnrollFingerEx, AddressOf ZKControl_OnEnrollFingerEx
        RemoveHandler ZKControl.OnFingerFeature, AddressOf ZKControl_OnFingerFeature
        RemoveHandler ZKControl.OnKeyPress, AddressOf ZKControl_OnKeyPress
    End Sub
#End Region

End Class
End Namespace
