' Part of the stand-in for the missing Zeus_Hardware assembly: MIL-STD-1553 RTs and their messages.
Imports System.Xml

Namespace M1553

    ''' <summary>A remote terminal of a channel: its Rx and Tx messages for sub-addresses 1 to 30,
    ''' its mode messages, and how the channel emulates it.</summary>
    Public Class RT
        Inherits PackageItem

        Public ReadOnly Channel As Channel
        Public ReadOnly Number As Integer
        Public Emulated As Boolean
        Public EmulatedBusHalf As EMULATED_BUS_HALF
        Public ReadOnly EmulatedStatusWord As New StatusFlags
        Public EmulatedWrapAroundSA As Integer = 30
        Public EmulatedWillAcceptDBC As Boolean
        Public ReadOnly RxMessages As New MessageCollection(Of RxMessage)
        Public ReadOnly TxMessages As New MessageCollection(Of TxMessage)
        Public ReadOnly ModeMessages As New MessageCollection(Of ModeMessage)
        ''' <summary>The RT emulator sets: the data the RT sends when emulated.</summary>
        Public ReadOnly Sets As New RTEmulator.SetCollection(Me)

        Public ReadOnly Property EmulationSets() As RTEmulator.SetCollection
            Get
                Return Sets
            End Get
        End Property
        Private _ActiveSet As Integer

        Friend Sub New(ByVal Channel As Channel, ByVal Number As Integer)
            Me.Channel = Channel
            Me.Number = Number
            For SA As Integer = 1 To 30
                RxMessages.List.Add(New RxMessage(Me, SA))
                TxMessages.List.Add(New TxMessage(Me, SA))
            Next
            For Each Code As MODE_CODES In [Enum].GetValues(GetType(MODE_CODES))
                ModeMessages.List.Add(New ModeMessage(Me, Code))
            Next
        End Sub

        ''' <summary>The set the emulated RT answers from; Nothing when none is active.</summary>
        Public ReadOnly Property ActiveSet() As RTEmulator.Set
            Get
                If _ActiveSet < 1 OrElse _ActiveSet > Sets.Count Then Return Nothing
                Return Sets(_ActiveSet - 1)
            End Get
        End Property

        Public Sub MakeActiveSet(ByVal SetNumber As Integer)
            _ActiveSet = SetNumber
        End Sub

        ''' <summary>The Filter's tick: False leaves this RT out of log conversion and playback.</summary>
        Public Property Refreshable() As Boolean
            Get
                Return Channel.HW.Refreshable("M1553," & Channel.Number & "," & Number)
            End Get
            Set(ByVal Value As Boolean)
                Channel.HW.Refreshable("M1553," & Channel.Number & "," & Number) = Value
            End Set
        End Property

        ''' <summary>True when the emulated RT listens on that bus.</summary>
        Friend Function Answers(ByVal Bus As BUS_HALF) As Boolean
            Return Emulated AndAlso Channel.AllowRTEmulation AndAlso (EmulatedBusHalf = EMULATED_BUS_HALF.BOTH OrElse CInt(EmulatedBusHalf) = CInt(Bus) + 1)
        End Function

        ''' <summary>The status word: RT address in bits 15-11, then the emulated flags.</summary>
        Friend Function StatusWord() As DataWord
            Dim S As StatusFlags = EmulatedStatusWord
            Return New DataWord(CUShort((Number << 11) Or If(S.Instrumentation, &H200, 0) Or If(S.ServiceRequest, &H100, 0) _
                Or If(S.Busy, 8, 0) Or If(S.SubSystemFlag, 4, 0) Or If(S.TerminalFlag, 1, 0)), PARITY.GOOD)
        End Function

        Public Overrides Function ToString() As String
            Return Format(Number, "00") & " " & Name
        End Function

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Number", Number)
            X.SetAttribute("Emulated", Emulated)
            X.SetAttribute("BusHalf", CInt(EmulatedBusHalf))
            X.SetAttribute("Status", EmulatedStatusWord.ToString)
            X.SetAttribute("WrapAroundSA", EmulatedWrapAroundSA)
            X.SetAttribute("AcceptDBC", EmulatedWillAcceptDBC)
            X.SetAttribute("ActiveSet", _ActiveSet)
            Sets.WriteXml(X, "Set")
            RxMessages.WriteXml(X, "Rx")
            TxMessages.WriteXml(X, "Tx")
            ModeMessages.WriteXml(X, "Mode")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Emulated = CBool(X.GetAttribute("Emulated"))
            EmulatedBusHalf = CInt(X.GetAttribute("BusHalf"))
            Dim F() As String = X.GetAttribute("Status").Split(","c)
            With EmulatedStatusWord
                .Instrumentation = CBool(F(0)) : .ServiceRequest = CBool(F(1)) : .Busy = CBool(F(2))
                .SubSystemFlag = CBool(F(3)) : .TerminalFlag = CBool(F(4))
            End With
            EmulatedWrapAroundSA = CInt(X.GetAttribute("WrapAroundSA"))
            EmulatedWillAcceptDBC = CBool(X.GetAttribute("AcceptDBC"))
            _ActiveSet = CInt(X.GetAttribute("ActiveSet"))
            Sets.Clear()
            Sets.ReadXml(X, "Set", Function(E) Sets.Add(""))
            RxMessages.ReadXml(X, "Rx", Function(E) RxMessages(CInt(E.GetAttribute("Key"))))
            TxMessages.ReadXml(X, "Tx", Function(E) TxMessages(CInt(E.GetAttribute("Key"))))
            ModeMessages.ReadXml(X, "Mode", Function(E) ModeMessages(CInt(E.GetAttribute("Key"))))
        End Sub

    End Class

    ''' <summary>The status-word flags an emulated RT sets.</summary>
    Public Class StatusFlags
        Public Instrumentation As Boolean
        Public ServiceRequest As Boolean
        Public Busy As Boolean
        Public SubSystemFlag As Boolean
        Public TerminalFlag As Boolean

        Public Overrides Function ToString() As String
            Return String.Join(",", Instrumentation, ServiceRequest, Busy, SubSystemFlag, TerminalFlag)
        End Function
    End Class

    ''' <summary>Messages keyed by sub-address (Rx, Tx) or mode code; For Each runs in key order.</summary>
    Public Class MessageCollection(Of T As BaseMessage)
        Inherits ItemCollection(Of T)

        ''' <summary>The message with that sub-address or mode code; Nothing when there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal Key As Integer) As T
            Get
                Return List.Find(Function(M) M.Key = Key)
            End Get
        End Property

        ''' <summary>Writes only the messages with anything to keep.</summary>
        Friend Shadows Sub WriteXml(ByVal Parent As XmlElement, ByVal Tag As String)
            For Each M As T In List
                If M.Name <> "" OrElse M.Comment <> "" OrElse M.DataItems.Count > 0 Then
                    Dim X As XmlElement = Parent.OwnerDocument.CreateElement(Tag)
                    Parent.AppendChild(X)
                    M.WriteXml(X)
                End If
            Next
        End Sub

    End Class

    ''' <summary>A 1553 word as carried: 16 bits and whether its parity was good.</summary>
    Public Class DataWord
        Public ReadOnly Raw As UInt16
        Public ReadOnly Parity As PARITY

        Friend Sub New(ByVal Raw As UInt16, ByVal Parity As PARITY)
            Me.Raw = Raw
            Me.Parity = Parity
        End Sub

        ''' <summary>A command word: RT in bits 15-11, T/R in bit 10, sub-address in 9-5, and the
        ''' word count (32 as 0) or mode code in 4-0.</summary>
        Public Shared Function Command(ByVal RT As Integer, ByVal Transmit As Boolean, ByVal SubAddress As Integer, ByVal CountOrCode As Integer) As DataWord
            Return New DataWord(CUShort((RT << 11) Or If(Transmit, &H400, 0) Or (SubAddress << 5) Or (CountOrCode And 31)), PARITY.GOOD)
        End Function
    End Class

    ''' <summary>The data words of a message's last transfer, and the names of its words.</summary>
    Public Class DataWordCollection
        Friend Words As New List(Of DataWord)
        Public ReadOnly WordNames() As String

        Friend Sub New(ByVal Names As Integer)
            WordNames = New String(Names - 1) {}
            For I As Integer = 0 To Names - 1
                WordNames(I) = ""
            Next
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Words.Count
            End Get
        End Property

        ''' <summary>Word Index of the last transfer; Nothing when it carried fewer.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As DataWord
            Get
                Return If(Index >= 0 AndAlso Index < Words.Count, Words(Index), Nothing)
            End Get
        End Property

        Friend Message As BaseMessage

        ''' <summary>Data word Index as a display source.</summary>
        Public Function WordValue(ByVal Index As Integer) As Data.BaseDataSource
            Return New DataSource(Message, Nothing, Index)
        End Function

        Public Function WordName(ByVal Index As Integer) As String
            Return If(Index >= 0 AndAlso Index < WordNames.Length, WordNames(Index), "")
        End Function
    End Class

    ''' <summary>What every message has: its RT, its words and data items, and the statistics of
    ''' its last transfer on the bus.</summary>
    Public MustInherit Class BaseMessage
        Inherits PackageItem
        Implements IMessage

        Public ReadOnly RT As RT
        Friend ReadOnly Key As Integer
        Public ReadOnly DataWords As DataWordCollection
        Public ReadOnly DataItems As DataItemCollection
        Private _Count As Long, _Time, _Interval As Double
        Private _Bus As BUS_HALF

        Friend Sub New(ByVal RT As RT, ByVal Key As Integer, ByVal WordNames As Integer)
            Me.RT = RT
            Me.Key = Key
            DataWords = New DataWordCollection(WordNames)
            DataWords.Message = Me
            DataItems = New DataItemCollection(Me)
        End Sub

        Public MustOverride ReadOnly Property MessageType() As MESSAGE_TYPE

        Public Overridable ReadOnly Property SubAddress() As Integer
            Get
                Return Key
            End Get
        End Property

        Public ReadOnly Property MsgCount() As Long
            Get
                Return _Count
            End Get
        End Property

        ''' <summary>Milliseconds since the last transfer; blank before the first.</summary>
        Public ReadOnly Property Age() As String
            Get
                Return AgeText(_Count, RT.Channel.HW._M1553Time, _Time)
            End Get
        End Property

        Public ReadOnly Property LastInterval() As String
            Get
                Return IntervalText(_Count, _Interval)
            End Get
        End Property

        Public ReadOnly Property ReceivedAt() As String
            Get
                Return ReceivedAtText(_Count, _Time)
            End Get
        End Property

        ''' <summary>BAD when any word of the last transfer had bad parity.</summary>
        Public ReadOnly Property Parity() As PARITY
            Get
                Return If(Words.Exists(Function(W) W IsNot Nothing AndAlso W.Parity = PARITY.BAD), PARITY.BAD, PARITY.GOOD)
            End Get
        End Property

        Public ReadOnly Property Bus() As BUS_HALF
            Get
                Return _Bus
            End Get
        End Property

        ''' <summary>The simulated bus makes no Manchester errors.</summary>
        Public ReadOnly Property ManchesterError() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Every word of the last transfer: command and status words, then data.</summary>
        Protected Overridable ReadOnly Property Words() As List(Of DataWord)
            Get
                Return DataWords.Words
            End Get
        End Property

        ''' <summary>The command word, status word or bus (by format) as a display source.</summary>
        Public ReadOnly Property Value() As Data.BaseDataSource
            Get
                Return New DataSource(Me, Nothing, -1)
            End Get
        End Property

        Private ReadOnly Property IMessage_Parity() As PARITY Implements IMessage.Parity
            Get
                Return Parity
            End Get
        End Property

        Private ReadOnly Property IMessage_ReceivedAt() As Long Implements IMessage.ReceivedAt
            Get
                Return If(_Count = 0, 0, Math.Max(1L, CLng(_Time)))
            End Get
        End Property

        ''' <summary>Records a transfer at device time Time (ms) with those data words.</summary>
        Friend Sub Carry(ByVal Data As List(Of DataWord), ByVal Time As Double, ByVal Bus As BUS_HALF)
            If _Count > 0 Then _Interval = Time - _Time
            _Time = Time : _Bus = Bus : _Count += 1
            DataWords.Words = Data
        End Sub

        Public Overrides Function ToString() As String
            Return Format(SubAddress, "00") & " " & Name
        End Function

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Key", Key)
            DataItems.WriteXml(X, "DataItem")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            DataItems.Clear()
            DataItems.ReadXml(X, "DataItem", Function(E) DataItems.Add())
        End Sub

        ''' <summary>"RT:TYPE:key", how the package file names the message.</summary>
        Friend Function Ref() As String
            Return RT.Number & ":" & MessageType.ToString & ":" & Key
        End Function

    End Class

    ''' <summary>Data the RT receives at a sub-address.</summary>
    Public Class RxMessage
        Inherits BaseMessage

        ''' <summary>The last command word (before any, one with word count 0); StatusWord is
        ''' Nothing when the RT did not answer.</summary>
        Public CommandWord As DataWord
        Public StatusWord As DataWord

        Friend Sub New(ByVal RT As RT, ByVal SubAddress As Integer)
            MyBase.New(RT, SubAddress, 32)
            CommandWord = DataWord.Command(RT.Number, False, SubAddress, 0)
        End Sub

        Public Overrides ReadOnly Property MessageType() As MESSAGE_TYPE
            Get
                Return MESSAGE_TYPE.RX
            End Get
        End Property

        Protected Overrides ReadOnly Property Words() As List(Of DataWord)
            Get
                Return New List(Of DataWord)(MyBase.Words) From {CommandWord, StatusWord}
            End Get
        End Property
    End Class

    ''' <summary>Data the RT transmits from a sub-address, to the BC or to another RT.</summary>
    Public Class TxMessage
        Inherits BaseMessage

        ''' <summary>The receive command of an RT-to-RT transfer; Nothing when the BC receives.</summary>
        Public RxCommandWord As DataWord
        ''' <summary>The transmit command (before any transfer, one with word count 0), and the
        ''' transmitter's status, Nothing when it did not answer.</summary>
        Public TxCommandWord As DataWord
        Public RxStatusResponse As STATUS_RESPONSE = STATUS_RESPONSE.NA
        Public RxStatusWord As DataWord
        Public TxStatusWord As DataWord

        Friend Sub New(ByVal RT As RT, ByVal SubAddress As Integer)
            MyBase.New(RT, SubAddress, 32)
            TxCommandWord = DataWord.Command(RT.Number, True, SubAddress, 0)
        End Sub

        Public Overrides ReadOnly Property MessageType() As MESSAGE_TYPE
            Get
                Return MESSAGE_TYPE.TX
            End Get
        End Property

        Protected Overrides ReadOnly Property Words() As List(Of DataWord)
            Get
                Return New List(Of DataWord)(MyBase.Words) From {RxCommandWord, TxCommandWord, RxStatusWord, TxStatusWord}
            End Get
        End Property
    End Class

    ''' <summary>A mode command to the RT, with its data word for the codes that carry one.</summary>
    Public Class ModeMessage
        Inherits BaseMessage

        Public CommandWord As DataWord
        Public StatusWord As DataWord

        Friend Sub New(ByVal RT As RT, ByVal Code As MODE_CODES)
            MyBase.New(RT, Code, If(Code >= 16, 1, 0))
            If Code >= 16 Then DataWords.WordNames(0) = StrConv(Code.ToString.Replace("_", " "), VbStrConv.ProperCase)
        End Sub

        Public ReadOnly Property ModeCode() As MODE_CODES
            Get
                Return CType(Key, MODE_CODES)
            End Get
        End Property

        ''' <summary>The mode-code sub-address of the channel (0 or 31).</summary>
        Public Overrides ReadOnly Property SubAddress() As Integer
            Get
                Return RT.Channel.ModeCodeSubAddress
            End Get
        End Property

        ''' <summary>True for the codes whose data word the RT sends (16, 18, 19).</summary>
        Friend ReadOnly Property Transmit() As Boolean
            Get
                Return Key < 16 OrElse Key = 16 OrElse Key = 18 OrElse Key = 19
            End Get
        End Property

        Public Overrides ReadOnly Property MessageType() As MESSAGE_TYPE
            Get
                Return MESSAGE_TYPE.MODE
            End Get
        End Property

        Protected Overrides ReadOnly Property Words() As List(Of DataWord)
            Get
                Return New List(Of DataWord)(MyBase.Words) From {CommandWord, StatusWord}
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Format(Key, "00") & " " & ModeCode.ToString.Replace("_", " ")
        End Function
    End Class

End Namespace
