' Part of the stand-in for the missing Zeus_Hardware assembly: the data sources display items read.
Imports System.Globalization

''' <summary>A message a display shows a value of: a label, a word or a 1553 message.</summary>
Public Interface IMessage
    ReadOnly Property Parity() As PARITY
    ''' <summary>Device time (ms) of the last transfer; 0 = never received.</summary>
    ReadOnly Property ReceivedAt() As Long
End Interface

''' <summary>Z-order moves of a page item.</summary>
Public Enum MOVE_DIRECTION
    Top
    Bottom
End Enum

Namespace Data

    Public Enum DATA_AGE
        INVALID
        [NEW]
        OLD
    End Enum

    ''' <summary>The SDI_ kinds are whole words (raw, SSM/FOM/status): there the format picks the field.</summary>
    Public Enum DATASOURCE_TYPE
        A429
        SDI_A429
        Word717
        SDI_Word717
        M1553_Word
        SDI_M1553_Word
        M1553_Message
    End Enum

    ''' <summary>One value a display shows, taken from the live words of a message: its whole word
    ''' in a format (0 raw, 1 SSM/FOM/status word, 2 bus) or one data item decoded by Data.Convert.</summary>
    Public MustInherit Class BaseDataSource

        ''' <summary>Milliseconds a value stays NEW after its last transfer (the settings' fresh threshold).</summary>
        Public Shared FreshThreshold As Integer = 4000
        Private ReadOnly _Message As IMessage
        Private ReadOnly _DataItem As Object

        Protected Sub New(ByVal Message As IMessage, ByVal DataItem As Object)
            _Message = Message
            _DataItem = DataItem
        End Sub

        Public ReadOnly Property Message() As IMessage
            Get
                Return _Message
            End Get
        End Property

        Public ReadOnly Property DataItem() As Object
            Get
                Return _DataItem
            End Get
        End Property

        Public MustOverride ReadOnly Property DataSourceType() As DATASOURCE_TYPE

        ''' <summary>True when the value can be set from a page (a data item being transmitted).</summary>
        Public Overridable ReadOnly Property Editable() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>The bus's device time now (ms).</summary>
        Protected MustOverride ReadOnly Property Now() As Double
        ''' <summary>True once the message carried what this source reads.</summary>
        Protected MustOverride ReadOnly Property Valid() As Boolean
        ''' <summary>The whole-word field for the format.</summary>
        Protected MustOverride Function Word(ByVal Format As Byte) As Long
        Protected MustOverride Function WordMax(ByVal Format As Byte) As Double
        ''' <summary>Sets Data.Convert to the item and returns the words it is read from.</summary>
        Protected MustOverride Function ItemRaw() As Long
        Friend MustOverride Function FormatName(ByVal Format As Byte) As String
        ''' <summary>How the package file names the source.</summary>
        Friend MustOverride Function Ref() As String

        ''' <summary>The item's text and its field as a number.</summary>
        Private Function Decode(ByRef N As Long) As String
            Dim Raw As Long = ItemRaw()
            Dim Text As String = ""
            Convert.Decode(DataItem.ConversionType, Text, Raw)
            N = ((Raw And &HFFFFFFFFL) >> (Convert.MSB_Pos - Convert.Length)) And ((1L << Convert.Length) - 1)
            Return Text
        End Function

        Public Function Value(Optional ByVal Format As Byte = 0) As Double
            If Not Valid Then Return 0
            If DataItem Is Nothing Then Return Word(Format)
            Dim N As Long, V As Double
            Dim Text As String = Decode(N)
            Select Case CType(DataItem.ConversionType, CONVERSION_TYPE)
                Case CONVERSION_TYPE.HEX, CONVERSION_TYPE.RAW_BINARY, CONVERSION_TYPE.DISCRETE, CONVERSION_TYPE.ENUMERATED_LIST
                    Return N
            End Select
            Return If(Double.TryParse(Text, NumberStyles.Float, CultureInfo.InvariantCulture, V), V, N)
        End Function

        ''' <summary>The text shown for a value that DEC/HEX/BIN do not apply to; blank before any data.</summary>
        Public Function DisplayValue(Optional ByVal Format As Byte = 0) As String
            If Not Valid Then Return ""
            If DataItem Is Nothing Then Return WordText(Format)
            Return Decode(0)
        End Function

        Protected Overridable Function WordText(ByVal Format As Byte) As String
            Return CStr(Word(Format))
        End Function

        ''' <summary>True when the value is a plain word DEC, HEX or BIN can show.</summary>
        Public Overridable Function IsFormatableType(ByVal Format As Byte) As Boolean
            Return DataItem Is Nothing AndAlso Format = 0
        End Function

        Public Function GetAge() As DATA_AGE
            If Not Valid Then Return DATA_AGE.INVALID
            Return If(Now - Message.ReceivedAt > FreshThreshold, DATA_AGE.OLD, DATA_AGE.NEW)
        End Function

        ''' <summary>The engineering range of the value, with the item's units.</summary>
        Public Sub GetRange(ByRef Min As Double, ByRef MinUnits As String, ByRef Max As Double, ByRef MaxUnits As String, ByVal Format As Byte)
            If DataItem Is Nothing Then
                Min = 0 : Max = WordMax(Format) : MinUnits = "" : MaxUnits = ""
                Exit Sub
            End If
            Dim Lo As String = "", Hi As String = ""
            ItemRaw()
            Convert.GetRange(DataItem.ConversionType, Lo, Hi)
            If Not Double.TryParse(Lo, NumberStyles.Float, CultureInfo.InvariantCulture, Min) Then Min = 0
            If Not Double.TryParse(Hi, NumberStyles.Float, CultureInfo.InvariantCulture, Max) Then Max = (1L << Convert.Length) - 1
            MinUnits = DataItem.Units : MaxUnits = DataItem.Units
        End Sub

        ''' <summary>The source a package file names; Nothing when it no longer exists.</summary>
        Friend Shared Function Find(ByVal HW As HW, ByVal Ref As String) As BaseDataSource
            Dim P() As String = Ref.Split("|"c)
            Try
                Select Case P(0)
                    Case "A429"
                        Dim C As A429.BaseChannel = If(P(1) = "Tx", CType(HW.A429_TxChannels(CInt(P(2)) - 1), A429.BaseChannel), HW.A429_RxChannels(CInt(P(2)) - 1))
                        Dim L As A429.Label = C.Labels(CInt(P(3)))
                        Dim SDI As Integer = CInt(P(4)), I As Integer = CInt(P(5))
                        If I >= 0 Then Return L.DataItems(I).Value(SDI)
                        Return If(SDI = A429.SDI_VALUES.NONE, L.Value, L.SDILabels(SDI).Value)
                    Case "A717"
                        Dim C As A717.BaseChannel = If(P(1) = "Tx", CType(HW.A717_TxChannels(CInt(P(2)) - 1), A717.BaseChannel), HW.A717_RxChannels(CInt(P(2)) - 1))
                        Dim W As A717.Word = C.SubFrames(CInt(P(3))).Words(CInt(P(4)))
                        Return If(CInt(P(5)) >= 0, W.DataItems(CInt(P(5))).Value, W.Value)
                    Case "M1553"
                        Dim M As M1553.BaseMessage = HW.M1553_Channels(CInt(P(1)) - 1).FindMessage(P(2))
                        If CInt(P(4)) >= 0 Then Return M.DataItems(CInt(P(4))).Value
                        Return If(CInt(P(3)) >= 0, M.DataWords.WordValue(CInt(P(3))), M.Value)
                End Select
            Catch ex As ArgumentOutOfRangeException
            Catch ex As IndexOutOfRangeException
            End Try
            Return Nothing
        End Function

    End Class

End Namespace

Namespace A429

    ''' <summary>A label's word (SDI 0-3, or 4 for any) or one data item of it.</summary>
    Public Class DataSource
        Inherits Data.BaseDataSource

        Public ReadOnly SDI As Integer

        Friend Sub New(ByVal Label As BaseLabel, ByVal Item As DataItem, ByVal SDI As Integer)
            MyBase.New(Label, Item)
            Me.SDI = SDI
        End Sub

        Private ReadOnly Property Label() As BaseLabel
            Get
                Return CType(Message, BaseLabel)
            End Get
        End Property

        Public Overrides ReadOnly Property DataSourceType() As Data.DATASOURCE_TYPE
            Get
                Return If(DataItem Is Nothing, Data.DATASOURCE_TYPE.SDI_A429, Data.DATASOURCE_TYPE.A429)
            End Get
        End Property

        Public Overrides ReadOnly Property Editable() As Boolean
            Get
                Return DataItem IsNot Nothing AndAlso Label.Flow = FLOW_TYPE.TX
            End Get
        End Property

        Protected Overrides ReadOnly Property Now() As Double
            Get
                Return Label.Channel.HW._A429Time
            End Get
        End Property

        Protected Overrides ReadOnly Property Valid() As Boolean
            Get
                Return Label.MsgCount > 0
            End Get
        End Property

        Protected Overrides Function Word(ByVal Format As Byte) As Long
            Return If(Format = 1, CLng(Label.SSM), CLng(Label.Raw))
        End Function

        Protected Overrides Function WordMax(ByVal Format As Byte) As Double
            Return If(Format = 1, 3, UInt32.MaxValue)
        End Function

        Protected Overrides Function WordText(ByVal Format As Byte) As String
            If Format <> 1 Then Return MyBase.WordText(Format)
            Dim L As Label = If(TypeOf Label Is SDILabel, CType(Label, SDILabel).Label, CType(Label, Label))
            Return If(L.SSMName(Label.SSM) = "", System.Convert.ToString(CInt(Label.SSM), 2).PadLeft(2, "0"c), L.SSMName(Label.SSM))
        End Function

        Protected Overrides Function ItemRaw() As Long
            CType(DataItem, DataItem).SetConvert()
            Return Label.Raw
        End Function

        Friend Overrides Function FormatName(ByVal Format As Byte) As String
            Return If(Format = 1, "SSM", "Raw Word")
        End Function

        Friend Overrides Function Ref() As String
            Dim I As Integer = If(DataItem Is Nothing, -1, CType(DataItem, DataItem).Number)
            Return "A429|" & If(Label.Flow = FLOW_TYPE.TX, "Tx", "Rx") & "|" & Label.Channel.Number & "|" & Label.Number & "|" & SDI & "|" & I
        End Function

        Public Overrides Function ToString() As String
            Dim S As String = Label.Channel.Name & " " & If(TypeOf Label Is SDILabel, CType(Label, SDILabel).Label, Label).ToString
            If SDI < 4 Then S &= " SDI " & System.Convert.ToString(SDI, 2).PadLeft(2, "0"c)
            Return If(DataItem Is Nothing, S, S & " " & CType(DataItem, DataItem).Name)
        End Function

    End Class

End Namespace

Namespace A717

    ''' <summary>A word (raw or its sync FOM) or one data item of it.</summary>
    Public Class DataSource
        Inherits Data.BaseDataSource

        Friend Sub New(ByVal Word As Word, ByVal Item As DataItem)
            MyBase.New(Word, Item)
        End Sub

        Private ReadOnly Property Wd() As Word
            Get
                Return CType(Message, Word)
            End Get
        End Property

        Public Overrides ReadOnly Property DataSourceType() As Data.DATASOURCE_TYPE
            Get
                Return If(DataItem Is Nothing, Data.DATASOURCE_TYPE.SDI_Word717, Data.DATASOURCE_TYPE.Word717)
            End Get
        End Property

        Public Overrides ReadOnly Property Editable() As Boolean
            Get
                Return DataItem IsNot Nothing AndAlso Wd.Flow = FLOW_TYPE.TX
            End Get
        End Property

        Protected Overrides ReadOnly Property Now() As Double
            Get
                Return Wd.Channel.HW._A717Time
            End Get
        End Property

        Protected Overrides ReadOnly Property Valid() As Boolean
            Get
                Return Wd.MsgCount > 0
            End Get
        End Property

        Protected Overrides Function Word(ByVal Format As Byte) As Long
            Return If(Format = 1, CLng(Wd.SyncFOM), Wd.Raw And &HFFFL)
        End Function

        Protected Overrides Function WordMax(ByVal Format As Byte) As Double
            Return If(Format = 1, [Enum].GetValues(GetType(SYNC_FOM)).Length - 1, 4095)
        End Function

        Protected Overrides Function WordText(ByVal Format As Byte) As String
            Return If(Format = 1, Wd.SyncFOM.ToString, MyBase.WordText(Format))
        End Function

        Protected Overrides Function ItemRaw() As Long
            CType(DataItem, DataItem).SetConvert()
            Return Wd.Raw And &HFFFL
        End Function

        Friend Overrides Function FormatName(ByVal Format As Byte) As String
            Return If(Format = 1, "FOM", "Raw Word")
        End Function

        Friend Overrides Function Ref() As String
            Dim I As Integer = If(DataItem Is Nothing, -1, CType(DataItem, DataItem).Number)
            Return "A717|" & If(Wd.Flow = FLOW_TYPE.TX, "Tx", "Rx") & "|" & Wd.Channel.Number & "|" & Array.IndexOf(Wd.Channel.SubFrames, Wd.SubFrame) & "|" & Wd.Index & "|" & I
        End Function

        Public Overrides Function ToString() As String
            Dim S As String = Wd.Channel.Name & " SF" & (Array.IndexOf(Wd.Channel.SubFrames, Wd.SubFrame) + 1) & " " & Wd.ToString
            Return If(DataItem Is Nothing, S, S & " " & CType(DataItem, DataItem).Name)
        End Function

    End Class

End Namespace

Namespace M1553

    ''' <summary>A message's command word, status word or bus (WordNumber -1), one data word, or
    ''' one data item.</summary>
    Public Class DataSource
        Inherits Data.BaseDataSource

        Public ReadOnly WordNumber As Integer

        Friend Sub New(ByVal Message As BaseMessage, ByVal Item As DataItem, ByVal WordNumber As Integer)
            MyBase.New(Message, Item)
            Me.WordNumber = If(Item Is Nothing, WordNumber, Item.WordNumber)
        End Sub

        Private ReadOnly Property Msg() As BaseMessage
            Get
                Return CType(Message, BaseMessage)
            End Get
        End Property

        Public Overrides ReadOnly Property DataSourceType() As Data.DATASOURCE_TYPE
            Get
                If DataItem IsNot Nothing Then Return Data.DATASOURCE_TYPE.M1553_Word
                Return If(WordNumber >= 0, Data.DATASOURCE_TYPE.SDI_M1553_Word, Data.DATASOURCE_TYPE.M1553_Message)
            End Get
        End Property

        Protected Overrides ReadOnly Property Now() As Double
            Get
                Return Msg.RT.Channel.HW._M1553Time
            End Get
        End Property

        Protected Overrides ReadOnly Property Valid() As Boolean
            Get
                If WordNumber < 0 Then Return Msg.MsgCount > 0
                Dim Dbl As Boolean = DataItem IsNot Nothing AndAlso CType(DataItem, DataItem).DoubleWord
                Return Msg.DataWords(WordNumber) IsNot Nothing AndAlso (Not Dbl OrElse Msg.DataWords(WordNumber + 1) IsNot Nothing)
            End Get
        End Property

        ''' <summary>The message's command and status words as the RT saw them.</summary>
        Private Function Pair() As DataWord()
            Select Case True
                Case TypeOf Msg Is RxMessage : Return {CType(Msg, RxMessage).CommandWord, CType(Msg, RxMessage).StatusWord}
                Case TypeOf Msg Is TxMessage : Return {CType(Msg, TxMessage).TxCommandWord, CType(Msg, TxMessage).TxStatusWord}
                Case Else : Return {CType(Msg, ModeMessage).CommandWord, CType(Msg, ModeMessage).StatusWord}
            End Select
        End Function

        Protected Overrides Function Word(ByVal Format As Byte) As Long
            If WordNumber >= 0 Then Return Msg.DataWords(WordNumber).Raw
            If Format = 2 Then Return Msg.Bus
            Dim W As DataWord = Pair()(Format)
            Return If(W Is Nothing, 0, W.Raw)
        End Function

        Protected Overrides Function WordMax(ByVal Format As Byte) As Double
            Return If(WordNumber < 0 AndAlso Format = 2, 1, 65535)
        End Function

        Protected Overrides Function WordText(ByVal Format As Byte) As String
            Return If(WordNumber < 0 AndAlso Format = 2, Msg.Bus.ToString, MyBase.WordText(Format))
        End Function

        Public Overrides Function IsFormatableType(ByVal Format As Byte) As Boolean
            Return DataItem Is Nothing AndAlso (WordNumber >= 0 OrElse Format < 2)
        End Function

        Protected Overrides Function ItemRaw() As Long
            Dim Item As DataItem = CType(DataItem, DataItem)
            Item.SetConvert()
            Dim High As DataWord = If(Item.DoubleWord, Msg.DataWords(WordNumber + 1), Nothing)
            Return If(High Is Nothing, 0L, CLng(High.Raw) << 16) Or Msg.DataWords(WordNumber).Raw
        End Function

        Friend Overrides Function FormatName(ByVal Format As Byte) As String
            If WordNumber >= 0 Then Return "Raw Word"
            Return {"Command Word", "Status Word", "Bus"}(Math.Min(CInt(Format), 2))
        End Function

        Friend Overrides Function Ref() As String
            Dim I As Integer = If(DataItem Is Nothing, -1, CType(DataItem, DataItem).Number)
            Return "M1553|" & Msg.RT.Channel.Number & "|" & Msg.Ref & "|" & WordNumber & "|" & I
        End Function

        Public Overrides Function ToString() As String
            Dim S As String = Msg.RT.Channel.Name & " " & Msg.RT.ToString & " " & Msg.ToString
            If DataItem IsNot Nothing Then Return S & " " & CType(DataItem, DataItem).Name
            Return If(WordNumber >= 0, S & " Word " & Format(WordNumber, "00"), S)
        End Function

    End Class

End Namespace
