' Part of the stand-in for the missing Zeus_Hardware assembly: ARINC 717 sub-frames, words, data items.
Imports System.Xml

Namespace A717

    ''' <summary>Whether a word came while its sub-frame's sync word matched the Barker code.</summary>
    Public Enum SYNC_FOM
        NO_SYNC
        IN_SYNC
    End Enum

    ''' <summary>The line code a receiver took a word from.</summary>
    Public Enum INPUT_SOURCE
        HARVARD_BI_PHASE
        BIPOLAR_RETURN_TO_ZERO
    End Enum

    ''' <summary>One second of a frame: a channel's words (Set Nothing), or a set's sequence items
    ''' for those words.</summary>
    Public Class SubFrame
        Inherits PackageItem

        Public ReadOnly Channel As BaseChannel
        Public ReadOnly [Set] As [Set]
        ''' <summary>0 to 3.</summary>
        Public ReadOnly Number As Integer
        Public ReadOnly SequenceItems As SequenceItemCollection
        Private ReadOnly _Words As New List(Of Word)

        Friend Sub New(ByVal Channel As BaseChannel, ByVal [Set] As [Set], ByVal Number As Integer)
            Me.Channel = Channel
            Me.Set = [Set]
            Me.Number = Number
            SequenceItems = New SequenceItemCollection(Me)
        End Sub

        ''' <summary>The channel's words of this sub-frame, as many as its word rate gives.</summary>
        Public ReadOnly Property Words() As IList(Of Word)
            Get
                If [Set] IsNot Nothing Then Return Channel.SubFrames(Number).Words
                Dim N As Integer = Channel.WordCount
                If _Words.Count > N Then _Words.RemoveRange(N, _Words.Count - N)
                Do While _Words.Count < N
                    _Words.Add(New Word(Me, _Words.Count))
                Loop
                Return _Words
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            SequenceItems.WriteXml(X, "SequenceItem")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            SequenceItems.Clear()
            SequenceItems.ReadXml(X, "SequenceItem", Function(E) SequenceItems.Add())
        End Sub

    End Class

    ''' <summary>A 12-bit word of a sub-frame, with its data items and its live statistics: the
    ''' last value carried and when.</summary>
    Public Class Word
        Inherits PackageItem
        Implements IMessage

        Public ReadOnly SubFrame As SubFrame
        ''' <summary>Its place in the sub-frame, from 0.</summary>
        Public ReadOnly Index As Integer
        Public ReadOnly DataItems As DataItemCollection
        Private _Raw As Short
        Private _Count As Long
        Private _Time As Double
        Private _Interval As Double
        Private _FOM As SYNC_FOM

        Friend Sub New(ByVal SubFrame As SubFrame, ByVal Index As Integer)
            Me.SubFrame = SubFrame
            Me.Index = Index
            DataItems = New DataItemCollection(Me)
        End Sub

        ''' <summary>Word 1 is the sync word.</summary>
        Public ReadOnly Property Number() As Integer
            Get
                Return Index + 1
            End Get
        End Property

        Public ReadOnly Property Channel() As BaseChannel
            Get
                Return SubFrame.Channel
            End Get
        End Property

        Public ReadOnly Property Flow() As FLOW_TYPE
            Get
                Return If(TypeOf Channel Is TxChannel, FLOW_TYPE.TX, FLOW_TYPE.RX)
            End Get
        End Property

        Public ReadOnly Property SyncFOM() As SYNC_FOM
            Get
                Return _FOM
            End Get
        End Property

        ''' <summary>The last word carried.</summary>
        Public ReadOnly Property Raw() As Short
            Get
                Return _Raw
            End Get
        End Property

        Public ReadOnly Property MsgCount() As Long
            Get
                Return _Count
            End Get
        End Property

        ''' <summary>Milliseconds since the last word; blank before the first.</summary>
        Public ReadOnly Property Age() As String
            Get
                Return AgeText(_Count, Channel.HW._A717Time, _Time)
            End Get
        End Property

        ''' <summary>Milliseconds between the last two words.</summary>
        Public ReadOnly Property LastInterval() As String
            Get
                Return IntervalText(_Count, _Interval)
            End Get
        End Property

        ''' <summary>The device time of the last word.</summary>
        Public ReadOnly Property ReceivedAt() As String
            Get
                Return ReceivedAtText(_Count, _Time)
            End Get
        End Property

        ''' <summary>The simulated bus carries Harvard bi-phase only.</summary>
        Public ReadOnly Property InputSource() As INPUT_SOURCE
            Get
                Return INPUT_SOURCE.HARVARD_BI_PHASE
            End Get
        End Property

        ''' <summary>Wrongly encoded words: the simulated bus makes none.</summary>
        Public ReadOnly Property EncodingError() As Long
            Get
                Return 0
            End Get
        End Property

        ''' <summary>True when the package has anything of this word to keep.</summary>
        Friend ReadOnly Property Used() As Boolean
            Get
                Return Name <> "" OrElse Comment <> "" OrElse DataItems.Count > 0
            End Get
        End Property

        ''' <summary>The whole word as a display source.</summary>
        Public ReadOnly Property Value() As Data.BaseDataSource
            Get
                Return New DataSource(Me, Nothing)
            End Get
        End Property

        ''' <summary>ARINC 717 words carry no parity bit.</summary>
        Private ReadOnly Property IMessage_Parity() As PARITY Implements IMessage.Parity
            Get
                Return PARITY.GOOD
            End Get
        End Property

        Private ReadOnly Property IMessage_ReceivedAt() As Long Implements IMessage.ReceivedAt
            Get
                Return If(_Count = 0, 0, Math.Max(1L, CLng(_Time)))
            End Get
        End Property

        ''' <summary>The Filter's tick: False leaves this word out of log conversion and playback.</summary>
        Public Property Refreshable() As Boolean
            Get
                Return Channel.HW.Refreshable("A717," & Flow.ToString & Channel.Number & "," & (SubFrame.Number + 1) & "," & Number)
            End Get
            Set(ByVal Value As Boolean)
                Channel.HW.Refreshable("A717," & Flow.ToString & Channel.Number & "," & (SubFrame.Number + 1) & "," & Number) = Value
            End Set
        End Property

        ''' <summary>Records a word carried at device time Time (ms).</summary>
        Friend Sub Carry(ByVal Raw As Short, ByVal Time As Double, ByVal FOM As SYNC_FOM)
            If _Count > 0 Then _Interval = Time - _Time
            _Raw = Raw : _Time = Time : _FOM = FOM
            _Count += 1
        End Sub

        Public Overrides Function ToString() As String
            Return Format(Number, "000") & If(Name = "", "", " " & Name)
        End Function

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Number", Number)
            DataItems.WriteXml(X, "DataItem")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            DataItems.Clear()
            DataItems.ReadXml(X, "DataItem", Function(E) DataItems.Add())
        End Sub

    End Class

    ''' <summary>A value carried in some bits of a word, with its conversion and triggers.</summary>
    Public Class DataItem
        Inherits Data.FormatItem

        Public ReadOnly Word As Word

        Friend Sub New(ByVal Word As Word)
            MyBase.New(12, 12)
            Me.Word = Word
        End Sub

        ''' <summary>Its place among the word's data items, from 0.</summary>
        Public ReadOnly Property Number() As Integer
            Get
                Return Word.DataItems.IndexOf(Me)
            End Get
        End Property

        ''' <summary>The item's value in the last word carried.</summary>
        Public ReadOnly Property Value() As DataSource
            Get
                Return New DataSource(Word, Me)
            End Get
        End Property

    End Class

    Public Class DataItemCollection
        Inherits ItemCollection(Of DataItem)

        Private ReadOnly _Word As Word

        Friend Sub New(ByVal Word As Word)
            _Word = Word
        End Sub

        ''' <summary>Adds a new data item at the end of the word's items.</summary>
        Public Function Add() As DataItem
            Dim D As New DataItem(_Word)
            List.Add(D)
            Return D
        End Function

    End Class

End Namespace
