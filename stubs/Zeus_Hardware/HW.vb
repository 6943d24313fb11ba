' Working replacement for the missing Zeus_Hardware assembly: the root of the hardware and data
' model. Its device side is a plain simulated stand-in for the analyser hardware (see
' DEVICE/Device.vb); there is no real device behind it.

''' <summary>Connection state of the active device, changed by DisconnectTest and ReconnectTest.</summary>
Public Enum HW_STATE
    Disconnected
    Connected
End Enum

Public Class HW

    Private ReadOnly _Devices As DEVICE.DeviceCollection
    Private _State As HW_STATE = HW_STATE.Connected
    Private ReadOnly _Package As Package

    Public Sub New()
        _Devices = New DEVICE.DeviceCollection(Me)
        _Devices.Refresh("")
        If _Devices.Count > 0 Then _Devices(0).Active = True
        _Package = New Package(Me)
    End Sub

    Public ReadOnly Property Devices() As DEVICE.DeviceCollection
        Get
            Return _Devices
        End Get
    End Property

    ''' <summary>The active device, the same instance that Devices lists; Nothing when none is.</summary>
    Public ReadOnly Property ActiveDevice() As DEVICE.Device
        Get
            Return _Devices.ActiveDevice
        End Get
    End Property

    Public ReadOnly Property Package() As Package
        Get
            Return _Package
        End Get
    End Property

    Public ReadOnly Property State() As HW_STATE
        Get
            Return _State
        End Get
    End Property

    ''' <summary>Disconnects the open active device for a test; 0 on success.</summary>
    Public Function DisconnectTest() As Integer
        If ActiveDevice Is Nothing OrElse ActiveDevice.Status <> DEVICE.DEVICE_STATUS.Opened OrElse _State <> HW_STATE.Connected Then Return 1
        _State = HW_STATE.Disconnected
        Return 0
    End Function

    ''' <summary>Reconnects the active device after DisconnectTest; 0 on success.</summary>
    Public Function ReconnectTest() As Integer
        If ActiveDevice Is Nothing OrElse _State <> HW_STATE.Disconnected Then Return 1
        _State = HW_STATE.Connected
        Return 0
    End Function

End Class
