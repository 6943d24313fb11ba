' Part of the stand-in for the missing Zeus_Hardware assembly: ARINC 429 Rx and Tx channels.
Imports System.Xml

Namespace A429

    Public Enum BUS_SPEED
        BUS_HIGH_SPEED
        BUS_LOW_SPEED
    End Enum

    ''' <summary>What an ARINC 429 channel of either direction has: its 256 labels, indexed by
    ''' label number.</summary>
    Public MustInherit Class BaseChannel
        Inherits Zeus_Hardware.Channel

        Public ReadOnly Labels As LabelCollection

        Protected Sub New()
            Labels = New LabelCollection(Me)
        End Sub

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            For Each L As Label In Labels
                If L.Used Then
                    Dim E As XmlElement = X.OwnerDocument.CreateElement("Label")
                    X.AppendChild(E)
                    L.WriteXml(E)
                End If
            Next
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Labels.ReadXml(X, "Label", Function(E) Labels(CInt(E.GetAttribute("Number"))))
        End Sub

    End Class

    Public Class RxChannel
        Inherits BaseChannel

        ''' <summary>The errors the receiver checks: 1 parity, 2 bit count, 4 encoding.</summary>
        Public Policy As Byte

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Policy", Policy)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Policy = CByte(X.GetAttribute("Policy"))
        End Sub

    End Class

    Public Class TxChannel
        Inherits BaseChannel

        Public BusSpeed As BUS_SPEED = BUS_SPEED.BUS_HIGH_SPEED
        ''' <summary>The rate divisor index: 6000 / (49 + SpeedControl) kbps, an eighth of that at
        ''' low speed. 11 gives 100 kbps.</summary>
        Public SpeedControl As Integer = 11
        ''' <summary>Output amplitude in percent.</summary>
        Public Amplitude As Integer = 100
        ''' <summary>1 = operate at 50 kHz in high speed.</summary>
        Public ExtendedProperties As Integer
        Public Enabled As Boolean = True
        Public ReadOnly Sets As New SetCollection(Me)
        Private _ActiveSet As Integer

        ''' <summary>The bit rate in bits per millisecond (kbps).</summary>
        Public ReadOnly Property BitRate() As Double
            Get
                Return 6000 / (49 + SpeedControl) / If(BusSpeed = BUS_SPEED.BUS_LOW_SPEED, 8, 1)
            End Get
        End Property

        ''' <summary>The set the transmitter runs; Nothing when none is active.</summary>
        Public ReadOnly Property ActiveSet() As [Set]
            Get
                If _ActiveSet < 1 OrElse _ActiveSet > Sets.Count Then Return Nothing
                Return Sets(_ActiveSet - 1)
            End Get
        End Property

        ''' <summary>Makes the set of that number the transmitter's only active set.</summary>
        Public Sub MakeActiveSet(ByVal SetNumber As Integer)
            _ActiveSet = SetNumber
        End Sub

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("BusSpeed", BusSpeed.ToString)
            X.SetAttribute("SpeedControl", SpeedControl)
            X.SetAttribute("Amplitude", Amplitude)
            X.SetAttribute("ExtendedProperties", ExtendedProperties)
            X.SetAttribute("Enabled", Enabled)
            X.SetAttribute("ActiveSet", _ActiveSet)
            Sets.WriteXml(X, "Set")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            BusSpeed = [Enum].Parse(GetType(BUS_SPEED), X.GetAttribute("BusSpeed"))
            SpeedControl = CInt(X.GetAttribute("SpeedControl"))
            Amplitude = CInt(X.GetAttribute("Amplitude"))
            ExtendedProperties = CInt(X.GetAttribute("ExtendedProperties"))
            Enabled = CBool(X.GetAttribute("Enabled"))
            _ActiveSet = CInt(X.GetAttribute("ActiveSet"))
            Sets.Clear()
            Sets.ReadXml(X, "Set", Function(E) Sets.Add(E.GetAttribute("Name"), 0))
        End Sub

    End Class

End Namespace
