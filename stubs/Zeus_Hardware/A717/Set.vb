' Part of the stand-in for the missing Zeus_Hardware assembly: ARINC 717 Tx sets and their items.
Imports System.Xml

Namespace A717

    ''' <summary>A transmit set of a Tx channel: its rate and amplitude, the words it sends (transmit
    ''' items) and, for each sub-frame, the sequence items that send them.</summary>
    Public Class [Set]
        Inherits PackageItem
        Implements ISet

        Public ReadOnly Channel As TxChannel
        Public Number As Integer
        ''' <summary>Output amplitude in percent.</summary>
        Public Amplitude As Integer = 58
        Public WordRate As WORD_RATE = WORD_RATE.WR_64
        Public ReadOnly SubFrames(3) As SubFrame
        Public ReadOnly TransmitItems As New TransmitItemCollection(Me)

        Friend Sub New(ByVal Channel As TxChannel)
            Me.Channel = Channel
            For I As Integer = 0 To 3
                SubFrames(I) = New SubFrame(Channel, Me, I)
            Next
        End Sub

        Public ReadOnly Property Active() As Boolean
            Get
                Return Channel.ActiveSet Is Me
            End Get
        End Property

        ''' <summary>Puts every transmit item back to its saved value.</summary>
        Public Sub RevertToSaveValues()
            For Each T As TransmitItem In TransmitItems
                T.Revert()
            Next
        End Sub

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Amplitude", Amplitude)
            X.SetAttribute("WordRate", CInt(WordRate))
            TransmitItems.WriteXml(X, "TransmitItem")
            For Each F As SubFrame In SubFrames
                Dim E As XmlElement = X.OwnerDocument.CreateElement("SubFrame")
                X.AppendChild(E)
                F.WriteXml(E)
            Next
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Amplitude = CInt(X.GetAttribute("Amplitude"))
            WordRate = CInt(X.GetAttribute("WordRate"))
            TransmitItems.Clear()
            TransmitItems.ReadXml(X, "TransmitItem", Function(E) TransmitItems.Make(Channel.SubFrames(CInt(E.GetAttribute("SubFrame"))).Words(CInt(E.GetAttribute("Index")))))
            Dim I As Integer
            For Each E As XmlElement In X.SelectNodes("SubFrame")
                SubFrames(I).ReadXml(E)
                I += 1
            Next
        End Sub

    End Class

    Public Class SetCollection
        Inherits ItemCollection(Of [Set])

        Private ReadOnly _Channel As TxChannel

        Friend Sub New(ByVal Channel As TxChannel)
            _Channel = Channel
        End Sub

        Public Function Add(ByVal Name As String) As [Set]
            Dim S As New [Set](_Channel) With {.Name = Name, .Number = List.Count + 1}
            List.Add(S)
            Return S
        End Function

    End Class

    ''' <summary>One step of a set's sub-frame: the transmit item it sends (Nothing until chosen),
    ''' its sync pattern (0 none, 1-7 = 001-111, 8 long) and function (0 none, 1 increment the
    ''' value after each send).</summary>
    Public Class SequenceItem
        Inherits PackageItem

        Public ReadOnly SubFrame As SubFrame
        Public TransmitItem As TransmitItem
        Public SyncPattern As Integer
        Public FunctionRef As Integer

        Friend Sub New(ByVal Owner As SubFrame)
            SubFrame = Owner
        End Sub

        Public ReadOnly Property Number() As Integer
            Get
                Return SubFrame.SequenceItems.IndexOf(Me) + 1
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("TransmitItem", SubFrame.Set.TransmitItems.IndexOf(TransmitItem))
            X.SetAttribute("SyncPattern", SyncPattern)
            X.SetAttribute("FunctionRef", FunctionRef)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Dim I As Integer = CInt(X.GetAttribute("TransmitItem"))
            TransmitItem = If(I < 0, Nothing, SubFrame.Set.TransmitItems(I))
            SyncPattern = CInt(X.GetAttribute("SyncPattern"))
            FunctionRef = CInt(X.GetAttribute("FunctionRef"))
        End Sub

    End Class

    Public Class SequenceItemCollection
        Inherits ItemCollection(Of SequenceItem)

        Private ReadOnly _SubFrame As SubFrame

        Friend Sub New(ByVal Owner As SubFrame)
            _SubFrame = Owner
        End Sub

        ''' <summary>Adds a step at the end of the sub-frame.</summary>
        Public Function Add() As SequenceItem
            Dim S As New SequenceItem(_SubFrame)
            List.Add(S)
            Return S
        End Function

    End Class

    ''' <summary>A word a set sends, with the 12-bit value the user set and the saved value
    ''' RevertToSaveValues goes back to.</summary>
    Public Class TransmitItem
        Inherits PackageItem

        Public ReadOnly [Set] As [Set]
        Public ReadOnly Word As Word
        Private _Raw As Short
        Private _Saved As Short

        Public Sub New(ByVal [Set] As [Set], ByVal Word As Word)
            Me.Set = [Set]
            Me.Word = Word
        End Sub

        Public ReadOnly Property Raw() As Short
            Get
                Return _Raw
            End Get
        End Property

        ''' <summary>Sets the 12-bit word.</summary>
        Public Sub SetValue(ByVal Raw As Short)
            _Raw = Raw And &HFFFS
        End Sub

        ''' <summary>Keeps the current word as the one RevertToSaveValues goes back to.</summary>
        Public Sub SaveValue()
            _Saved = _Raw
        End Sub

        Friend Sub Revert()
            _Raw = _Saved
        End Sub

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("SubFrame", Word.SubFrame.Number)
            X.SetAttribute("Index", Word.Index)
            X.SetAttribute("Raw", _Saved)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            SetValue(CShort(X.GetAttribute("Raw")))
            _Saved = _Raw
        End Sub

    End Class

    Public Class TransmitItemCollection
        Inherits ItemCollection(Of TransmitItem)

        Private ReadOnly _Set As [Set]

        Friend Sub New(ByVal Owner As [Set])
            _Set = Owner
        End Sub

        ''' <summary>The set's item for that word; Nothing when it has none.</summary>
        Public Overloads Function Contains(ByVal Word As Word) As TransmitItem
            Return List.Find(Function(T) T.Word Is Word)
        End Function

        ''' <summary>The set's item for that word, added (with the word Value, saved) when new.</summary>
        Public Function Add(ByVal Word As Word, ByVal Value As Integer) As TransmitItem
            Dim T As TransmitItem = Contains(Word)
            If T IsNot Nothing Then Return T
            T = Make(Word)
            T.SetValue(Value)
            T.SaveValue()
            Return T
        End Function

        Friend Function Make(ByVal Word As Word) As TransmitItem
            Dim T As New TransmitItem(_Set, Word)
            List.Add(T)
            Return T
        End Function

    End Class

End Namespace
