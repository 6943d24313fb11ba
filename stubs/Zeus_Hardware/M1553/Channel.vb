' Part of the stand-in for the missing Zeus_Hardware assembly: MIL-STD-1553 channels and mode codes.
Imports System.Xml

Namespace M1553

    Public Enum EMULATED_BUS_HALF
        BOTH
        A
        B
    End Enum

    Public Enum BUS_HALF
        A
        B
    End Enum

    ''' <summary>The mode codes; each value is its code number.</summary>
    Public Enum MODE_CODES
        DYNAMIC_BUS_CONTROL = 0
        SYNCHRONISE = 1
        TRANSMIT_STATUS_WORD = 2
        INITIATE_SELF_TEST = 3
        TRANSMITTER_SHUTDOWN = 4
        OVERRIDE_TRANSMITTER_SHUTDOWN = 5
        INHIBIT_TERMINAL_FLAG_BIT = 6
        OVERRIDE_INHIBIT_TERMINAL_FLAG_BIT = 7
        RESET_REMOTE_TERMINAL = 8
        TRANSMIT_VECTOR_WORD = 16
        SYNCHRONISE_WITH_DATA = 17
        TRANSMIT_LAST_COMMAND = 18
        TRANSMIT_BIT_WORD = 19
        SELECTED_TRANSMITTER_SHUTDOWN = 20
        OVERRIDE_SELECTED_TRANSMITTER_SHUTDOWN = 21
    End Enum

    ''' <summary>A status reply: none came (MISSING), none is due (NA), or it came (VALID).</summary>
    Public Enum STATUS_RESPONSE
        MISSING
        NA
        VALID
    End Enum

    Public Enum MESSAGE_TYPE
        RX
        TX
        MODE
    End Enum

    Public Class Channel
        Inherits Zeus_Hardware.Channel

        Public Enum EXTENDED_PROPERTIES
            EXT_FAST_LINK = 1
            EXT_USB_POWER = 2
        End Enum

        ''' <summary>The errors the channel flags; the mask is kept in ChannelPolicy.</summary>
        Public Enum POLICY As Byte
            PARITY_ERROR = 1
            MANCHESTER_ERROR = 2
            MISSING_STATUS_RESPONSE = 4
            MESSAGE_ERROR_BIT_SET = 8
            STATUS_RESPONSE_NOT_CLEAR = 16
        End Enum

        Public AllowBusControl As Boolean
        Public AllowRTEmulation As Boolean
        ''' <summary>Output amplitude in volts.</summary>
        Public Amplitude As Double = 10
        ''' <summary>The sub-address of mode commands: 0 or 31.</summary>
        Public ModeCodeSubAddress As Integer
        Public ExtendedProperties As Integer
        Public ChannelPolicy As Byte
        Public ReadOnly BusController As New BusController(Me)
        Public ReadOnly RTEmulator As New RTEmulator(Me)
        ''' <summary>RTs 0 to 31, indexed by number (31 is broadcast).</summary>
        Public ReadOnly RTs As New ItemCollection(Of RT)

        Public Sub New()
            For I As Integer = 0 To 31
                RTs.List.Add(New RT(Me, I))
            Next
        End Sub

        Friend Function FindMessage(ByVal Key As String) As BaseMessage
            If Key = "" Then Return Nothing
            Dim P() As String = Key.Split(":"c)
            Dim R As RT = RTs(CInt(P(0)))
            Select Case P(1)
                Case "RX" : Return R.RxMessages(CInt(P(2)))
                Case "TX" : Return R.TxMessages(CInt(P(2)))
                Case Else : Return R.ModeMessages(CInt(P(2)))
            End Select
        End Function

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("AllowBusControl", AllowBusControl)
            X.SetAttribute("AllowRTEmulation", AllowRTEmulation)
            X.SetAttribute("Amplitude", XmlConvert.ToString(Amplitude))
            X.SetAttribute("ModeCodeSubAddress", ModeCodeSubAddress)
            X.SetAttribute("ExtendedProperties", ExtendedProperties)
            X.SetAttribute("Policy", ChannelPolicy)
            X.SetAttribute("RTResponseTime", XmlConvert.ToString(RTEmulator.RTResponseTime))
            X.SetAttribute("ActiveSet", BusController._ActiveSet)
            RTs.WriteXml(X, "RT")
            BusController.Sets.WriteXml(X, "BCSet")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            AllowBusControl = CBool(X.GetAttribute("AllowBusControl"))
            AllowRTEmulation = CBool(X.GetAttribute("AllowRTEmulation"))
            Amplitude = XmlConvert.ToDouble(X.GetAttribute("Amplitude"))
            ModeCodeSubAddress = CInt(X.GetAttribute("ModeCodeSubAddress"))
            ExtendedProperties = CInt(X.GetAttribute("ExtendedProperties"))
            ChannelPolicy = CByte(X.GetAttribute("Policy"))
            RTEmulator.RTResponseTime = XmlConvert.ToDouble(X.GetAttribute("RTResponseTime"))
            BusController._ActiveSet = CInt(X.GetAttribute("ActiveSet"))
            RTs.ReadXml(X, "RT", Function(E) RTs(CInt(E.GetAttribute("Number"))))
            BusController.Sets.Clear()
            BusController.Sets.ReadXml(X, "BCSet", Function(E) BusController.Sets.Add(E.GetAttribute("Name"), 0))
        End Sub

    End Class

End Namespace
