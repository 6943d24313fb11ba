' Working replacement for the missing Zeus_Hardware assembly: the root of the hardware and data
' model. Its device side is a plain simulated stand-in for the analyser hardware (see
' DEVICE/Device.vb); there is no real device behind it.

''' <summary>Connection state of the active device, changed by DisconnectTest and ReconnectTest.</summary>
Public Enum HW_STATE
    Disconnected
    Connected
End Enum

Partial Public Class HW

    Private ReadOnly _Devices As DEVICE.DeviceCollection
    Public ReadOnly A429_RxChannels As New ChannelCollection(Of A429.RxChannel)(Me, "ARINC 429 Rx")
    Public ReadOnly A429_TxChannels As New ChannelCollection(Of A429.TxChannel)(Me, "ARINC 429 Tx")
    Public ReadOnly A717_RxChannels As New ChannelCollection(Of A717.RxChannel)(Me, "ARINC 717 Rx")
    Public ReadOnly A717_TxChannels As New ChannelCollection(Of A717.TxChannel)(Me, "ARINC 717 Tx")
    Public ReadOnly M1553_Channels As New ChannelCollection(Of M1553.Channel)(Me, "MIL-STD-1553")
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

    ''' <summary>Empties the channels, as a new package starts, under the lock of the device's step.</summary>
    Friend Sub ClearChannels()
        SyncLock Me
            A429_RxChannels.Clear() : A429_TxChannels.Clear()
            A717_RxChannels.Clear() : A717_TxChannels.Clear()
            M1553_Channels.Clear()
        End SyncLock
    End Sub

    Friend Sub WriteXml(ByVal X As Xml.XmlElement)
        A429_RxChannels.WriteXml(X, "A429Rx")
        A429_TxChannels.WriteXml(X, "A429Tx")
        A717_RxChannels.WriteXml(X, "A717Rx")
        A717_TxChannels.WriteXml(X, "A717Tx")
        M1553_Channels.WriteXml(X, "M1553")
    End Sub

    Friend Sub ReadXml(ByVal X As Xml.XmlElement)
        SyncLock Me
            ClearChannels()
            A429_RxChannels.ReadXml(X, "A429Rx", Function(E) A429_RxChannels.Add(E.GetAttribute("Name"), False))
            A429_TxChannels.ReadXml(X, "A429Tx", Function(E) A429_TxChannels.Add(E.GetAttribute("Name"), False))
            A717_RxChannels.ReadXml(X, "A717Rx", Function(E) A717_RxChannels.Add(E.GetAttribute("Name"), False))
            A717_TxChannels.ReadXml(X, "A717Tx", Function(E) A717_TxChannels.Add(E.GetAttribute("Name"), False))
            M1553_Channels.ReadXml(X, "M1553", Function(E) M1553_Channels.Add(E.GetAttribute("Name"), False))
        End SyncLock
    End Sub

    ''' <summary>One step of the simulated device while it is open: Time is in ms since it opened.
    ''' Each bus carries its traffic in its own part.</summary>
    Friend Sub Run(ByVal Time As Double)
        SyncLock Me
            RunA429(Time)
            RunA717(Time)
            RunM1553(Time)
            WriteLog(Time)
        End SyncLock
    End Sub

    Partial Private Sub RunA429(ByVal Time As Double)
    End Sub
    Partial Private Sub RunA717(ByVal Time As Double)
    End Sub
    Partial Private Sub RunM1553(ByVal Time As Double)
    End Sub

End Class
