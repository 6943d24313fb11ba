' Part of the stand-in for the missing Zeus_Hardware assembly: the MIL-STD-1553 bus controller.
Imports System.Xml

Namespace M1553

    ''' <summary>The bus-controller side of a channel: its sets, one of them active.</summary>
    Public Class BusController

        Public ReadOnly Channel As Channel
        Public ReadOnly Sets As SetCollection
        Friend _ActiveSet As Integer

        Friend Sub New(ByVal Channel As Channel)
            Me.Channel = Channel
            Sets = New SetCollection(Me)
        End Sub

        ''' <summary>The set the bus controller runs; Nothing when none is active.</summary>
        Public ReadOnly Property ActiveSet() As [Set]
            Get
                If _ActiveSet < 1 OrElse _ActiveSet > Sets.Count Then Return Nothing
                Return Sets(_ActiveSet - 1)
            End Get
        End Property

        Public Sub MakeActiveSet(ByVal SetNumber As Integer)
            _ActiveSet = SetNumber
        End Sub

        ''' <summary>A bus-controller set: minor cycles run one after another every
        ''' MinorCyclePeriod ms, the messages (transmit items) they send, and the gap between
        ''' messages.</summary>
        Public Class [Set]
            Inherits PackageItem
            Implements ISet

            Public ReadOnly BusController As BusController
            Public Number As Integer
            Public MinorCyclePeriod As Integer = 50
            ''' <summary>Microseconds between messages.</summary>
            Public IntermessageGap As Integer = 8
            Public ReadOnly MinorCycles As New MinorCycleCollection(Me)
            Public ReadOnly TransmitItems As New TransmitItemCollection(Me)

            Friend Sub New(ByVal Owner As BusController)
                BusController = Owner
            End Sub

            Public ReadOnly Property Channel() As Channel
                Get
                    Return BusController.Channel
                End Get
            End Property

            Public ReadOnly Property Active() As Boolean
                Get
                    Return BusController.ActiveSet Is Me
                End Get
            End Property

            ''' <summary>Puts every transmit item's words back to their saved values.</summary>
            Public Sub RevertToSaveValues()
                For Each T As TransmitItem In TransmitItems
                    For Each W As DataWord In T.DataWords
                        W.Raw = W.SavedRaw : W.Parity = W.SavedParity
                    Next
                Next
            End Sub

            Public Overrides Function ToString() As String
                Return If(Name = "", "Set " & Number, Name)
            End Function

            Friend Overrides Sub WriteXml(ByVal X As XmlElement)
                MyBase.WriteXml(X)
                X.SetAttribute("MinorCyclePeriod", MinorCyclePeriod)
                X.SetAttribute("IntermessageGap", IntermessageGap)
                TransmitItems.WriteXml(X, "TransmitItem")
                MinorCycles.WriteXml(X, "MinorCycle")
            End Sub

            Friend Overrides Sub ReadXml(ByVal X As XmlElement)
                MyBase.ReadXml(X)
                MinorCyclePeriod = CInt(X.GetAttribute("MinorCyclePeriod"))
                IntermessageGap = CInt(X.GetAttribute("IntermessageGap"))
                TransmitItems.Clear()
                TransmitItems.ReadXml(X, "TransmitItem", Function(E) TransmitItems.Make(E))
                MinorCycles.Clear()
                MinorCycles.ReadXml(X, "MinorCycle", Function(E) MinorCycles.Add(""))
            End Sub

        End Class

        Public Class SetCollection
            Inherits ItemCollection(Of [Set])

            Private ReadOnly _Owner As BusController

            Friend Sub New(ByVal Owner As BusController)
                _Owner = Owner
            End Sub

            ''' <summary>Adds a set with that many minor cycles.</summary>
            Public Function Add(ByVal Name As String, ByVal MinorCycles As Integer) As [Set]
                Dim S As New [Set](_Owner) With {.Name = Name, .Number = List.Count + 1}
                List.Add(S)
                For I As Integer = 1 To MinorCycles
                    S.MinorCycles.Add("Minor Cycle " & I)
                Next
                Return S
            End Function

        End Class

        ''' <summary>One minor cycle of a set: the messages sent in turn in one period.</summary>
        Public Class MinorCycle
            Inherits PackageItem

            Public ReadOnly [Set] As [Set]
            Public ReadOnly SequenceItems As New SequenceItemCollection(Me)

            Friend Sub New(ByVal Owner As [Set])
                [Set] = Owner
            End Sub

            ''' <summary>The ms its messages take on the bus, each with the intermessage gap.</summary>
            Public ReadOnly Property UsedPeriod() As Double
                Get
                    Dim Us As Double
                    For Each S As SequenceItem In SequenceItems
                        If S.TransmitItem IsNot Nothing Then Us += S.TransmitItem.Duration + [Set].IntermessageGap
                    Next
                    Return Us / 1000
                End Get
            End Property

            Friend Overrides Sub WriteXml(ByVal X As XmlElement)
                MyBase.WriteXml(X)
                SequenceItems.WriteXml(X, "SequenceItem")
            End Sub

            Friend Overrides Sub ReadXml(ByVal X As XmlElement)
                MyBase.ReadXml(X)
                SequenceItems.Clear()
                SequenceItems.ReadXml(X, "SequenceItem", Function(E) SequenceItems.Add())
            End Sub

        End Class

        Public Class MinorCycleCollection
            Inherits ItemCollection(Of MinorCycle)

            Private ReadOnly _Set As [Set]

            Friend Sub New(ByVal Owner As [Set])
                _Set = Owner
            End Sub

            Public Function Add(ByVal Name As String) As MinorCycle
                Dim M As New MinorCycle(_Set) With {.Name = Name}
                List.Add(M)
                Return M
            End Function

        End Class

        ''' <summary>One step of a minor cycle: the message it sends (Nothing until chosen) and
        ''' on which bus.</summary>
        Public Class SequenceItem
            Inherits PackageItem

            Public ReadOnly MinorCycle As MinorCycle
            Public TransmitItem As TransmitItem
            Public Bus As BUS_HALF

            Friend Sub New(ByVal Owner As MinorCycle)
                MinorCycle = Owner
            End Sub

            Public ReadOnly Property Number() As Integer
                Get
                    Return MinorCycle.SequenceItems.IndexOf(Me) + 1
                End Get
            End Property

            Friend Overrides Sub WriteXml(ByVal X As XmlElement)
                MyBase.WriteXml(X)
                X.SetAttribute("Bus", Bus.ToString)
                X.SetAttribute("TransmitItem", MinorCycle.Set.TransmitItems.IndexOf(TransmitItem))
            End Sub

            Friend Overrides Sub ReadXml(ByVal X As XmlElement)
                MyBase.ReadXml(X)
                Bus = [Enum].Parse(GetType(BUS_HALF), X.GetAttribute("Bus"))
                Dim I As Integer = CInt(X.GetAttribute("TransmitItem"))
                TransmitItem = If(I < 0, Nothing, MinorCycle.Set.TransmitItems(I))
            End Sub

        End Class

        Public Class SequenceItemCollection
            Inherits ItemCollection(Of SequenceItem)

            Private ReadOnly _MinorCycle As MinorCycle

            Friend Sub New(ByVal Owner As MinorCycle)
                _MinorCycle = Owner
            End Sub

            ''' <summary>Adds a step at the end of the minor cycle.</summary>
            Public Function Add() As SequenceItem
                Dim S As New SequenceItem(_MinorCycle)
                List.Add(S)
                Return S
            End Function

        End Class

        ''' <summary>A data word the bus controller sends, with the value Reset goes back to.</summary>
        Public Class DataWord
            Public Raw As UInt16
            Public Parity As PARITY
            Friend SavedRaw As UInt16
            Friend SavedParity As PARITY
        End Class

        ''' <summary>A message of a set. Source Nothing: the BC sends to Destination (an RT's Rx or
        ''' mode message); Destination Nothing: the BC receives from Source (an RT's Tx or mode
        ''' message); both set: RT to RT. The BC's data words are those it sends.</summary>
        Public Class TransmitItem
            Inherits PackageItem

            Public ReadOnly [Set] As [Set]
            Public ReadOnly Source As BaseMessage
            Public ReadOnly Destination As BaseMessage
            Public ReadOnly WordCount As Integer
            Public ReadOnly DataWords As New List(Of DataWord)

            Public Sub New(ByVal [Set] As [Set], ByVal Source As BaseMessage, ByVal Destination As BaseMessage, ByVal Parity As PARITY, ByVal WordCount As Integer)
                Me.Set = [Set]
                Me.Source = Source
                Me.Destination = Destination
                Me.WordCount = WordCount
                If Source Is Nothing Then
                    For I As Integer = 1 To WordCount
                        DataWords.Add(New DataWord With {.Parity = Parity, .SavedParity = Parity})
                    Next
                End If
                Name = If(Source Is Nothing, "BC", Source.RT.ToString.Trim) & " > " & If(Destination Is Nothing, "BC", Destination.RT.ToString.Trim) _
                    & " " & If(TypeOf If(Source, Destination) Is ModeMessage, "Mode " & Format(If(Source, Destination).Key, "00"), _
                    If(Source Is Nothing, "", "SA " & Source.SubAddress & " ") & If(Destination Is Nothing, "", "SA " & Destination.SubAddress & " ") & WordCount & " words")
            End Sub

            ''' <summary>A message the bus can carry: it has an RT end, an RT-to-RT transfer joins two
            ''' different RTs with Tx and Rx sub-addresses, the BC end of a mode command is the BC,
            ''' broadcast (RT 31) never transmits, and data transfers carry 1 to 32 words.</summary>
            Public ReadOnly Property Valid() As Boolean
                Get
                    If Source Is Nothing AndAlso Destination Is Nothing Then Return False
                    If Source IsNot Nothing AndAlso Source.RT.Number = 31 Then Return False
                    If Source IsNot Nothing AndAlso Destination IsNot Nothing Then
                        If Source.RT Is Destination.RT OrElse Not TypeOf Source Is TxMessage OrElse Not TypeOf Destination Is RxMessage Then Return False
                    End If
                    If TypeOf If(Source, Destination) Is ModeMessage Then Return True
                    Return WordCount >= 1 AndAlso WordCount <= 32
                End Get
            End Property

            ''' <summary>Microseconds on the bus: 20 a word, and the response time of each status.</summary>
            Friend ReadOnly Property Duration() As Double
                Get
                    Dim Words As Integer = 2 + WordCount + If(Source IsNot Nothing AndAlso Destination IsNot Nothing, 2, 0)
                    Return Words * 20 + If(Source IsNot Nothing AndAlso Destination IsNot Nothing, 2, 1) * [Set].Channel.RTEmulator.RTResponseTime
                End Get
            End Property

            ''' <summary>Keeps the current words as those RevertToSaveValues goes back to.</summary>
            Public Sub SaveValue()
                For Each W As DataWord In DataWords
                    W.SavedRaw = W.Raw : W.SavedParity = W.Parity
                Next
            End Sub

            Friend Overrides Sub WriteXml(ByVal X As XmlElement)
                MyBase.WriteXml(X)
                X.SetAttribute("Source", If(Source Is Nothing, "", Source.Ref))
                X.SetAttribute("Destination", If(Destination Is Nothing, "", Destination.Ref))
                X.SetAttribute("WordCount", WordCount)
                X.SetAttribute("Words", String.Join(" ", DataWords.ConvertAll(Function(W) W.SavedRaw & If(W.SavedParity = PARITY.BAD, "B", ""))))
            End Sub

            Friend Overrides Sub ReadXml(ByVal X As XmlElement)
                For I As Integer = 0 To DataWords.Count - 1
                    Dim W As String = X.GetAttribute("Words").Split(" "c)(I)
                    DataWords(I).Raw = CUShort(W.TrimEnd("B"c))
                    DataWords(I).Parity = If(W.EndsWith("B"), PARITY.BAD, PARITY.GOOD)
                Next
                SaveValue()
            End Sub

        End Class

        Public Class TransmitItemCollection
            Inherits ItemCollection(Of TransmitItem)

            Private ReadOnly _Set As [Set]

            Friend Sub New(ByVal Owner As [Set])
                _Set = Owner
            End Sub

            ''' <summary>The set's items with that source, destination and word count.</summary>
            Public Overloads Function Contains(ByVal Source As BaseMessage, ByVal Destination As BaseMessage, ByVal WordCount As Integer) As TransmitItem()
                Return List.FindAll(Function(T) T.Source Is Source AndAlso T.Destination Is Destination AndAlso T.WordCount = WordCount).ToArray
            End Function

            ''' <summary>Adds Item (or finds the same message already in the set) and returns the
            ''' stored item; Nothing when the message is not valid.</summary>
            Public Function Add(ByVal Item As TransmitItem) As TransmitItem
                If Item Is Nothing OrElse Not Item.Valid Then Return Nothing
                If List.Contains(Item) Then Return Item
                Dim Same() As TransmitItem = Contains(Item.Source, Item.Destination, Item.WordCount)
                If Same.Length > 0 Then Return Same(0)
                List.Add(Item)
                Return Item
            End Function

            Friend Function Make(ByVal X As XmlElement) As TransmitItem
                Dim T As New TransmitItem(_Set, _Set.Channel.FindMessage(X.GetAttribute("Source")), _Set.Channel.FindMessage(X.GetAttribute("Destination")), PARITY.GOOD, CInt(X.GetAttribute("WordCount")))
                List.Add(T)
                Return T
            End Function

        End Class

    End Class

End Namespace
