' Part of the stand-in for the missing Zeus_Hardware assembly: ARINC 429 Tx sets and their items.
Imports System.Xml

Namespace A429

    ''' <summary>A transmit set of a Tx channel: its minor cycles, sent one after another every
    ''' MinorCyclePeriod ms, and the transmit items (words) they send.</summary>
    Public Class [Set]
        Inherits PackageItem
        Implements ISet

        Public ReadOnly Channel As TxChannel
        Public Number As Integer
        Public MinorCyclePeriod As Double = 50
        ''' <summary>Bit times between words.</summary>
        Public InterwordGap As Integer = 4
        Public Parity As PARITY
        Public HardwareControlledParity As Boolean
        Public ReadOnly MinorCycles As New MinorCycleCollection(Me)
        Public ReadOnly TransmitItems As New TransmitItemCollection(Me)

        Friend Sub New(ByVal Channel As TxChannel)
            Me.Channel = Channel
        End Sub

        Public ReadOnly Property Active() As Boolean
            Get
                Return Channel.ActiveSet Is Me
            End Get
        End Property

        ''' <summary>The name, or "Set n" while it has none.</summary>
        Public Overrides Function ToString() As String
            Return If(Name = "", "Set " & Number, Name)
        End Function

        ''' <summary>Puts every transmit item back to its saved value.</summary>
        Public Sub RevertToSaveValues()
            For Each T As TransmitItem In TransmitItems
                T.Revert()
            Next
        End Sub

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("MinorCyclePeriod", XmlConvert.ToString(MinorCyclePeriod))
            X.SetAttribute("InterwordGap", InterwordGap)
            X.SetAttribute("Parity", Parity.ToString)
            X.SetAttribute("HardwareControlledParity", HardwareControlledParity)
            TransmitItems.WriteXml(X, "TransmitItem")
            MinorCycles.WriteXml(X, "MinorCycle")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            MinorCyclePeriod = XmlConvert.ToDouble(X.GetAttribute("MinorCyclePeriod"))
            InterwordGap = CInt(X.GetAttribute("InterwordGap"))
            Parity = [Enum].Parse(GetType(PARITY), X.GetAttribute("Parity"))
            HardwareControlledParity = CBool(X.GetAttribute("HardwareControlledParity"))
            TransmitItems.Clear()
            TransmitItems.ReadXml(X, "TransmitItem", Function(E) TransmitItems.Make(Channel.Labels(CInt(E.GetAttribute("Label"))), CInt(E.GetAttribute("SDI"))))
            MinorCycles.Clear()
            MinorCycles.ReadXml(X, "MinorCycle", Function(E) MinorCycles.Add(""))
        End Sub

    End Class

    Public Class SetCollection
        Inherits ItemCollection(Of [Set])

        Private ReadOnly _Channel As TxChannel

        Friend Sub New(ByVal Channel As TxChannel)
            _Channel = Channel
        End Sub

        ''' <summary>Adds a set with that many minor cycles.</summary>
        Public Function Add(ByVal Name As String, ByVal MinorCycles As Integer) As [Set]
            Dim S As New [Set](_Channel) With {.Name = Name, .Number = List.Count + 1}
            List.Add(S)
            For I As Integer = 1 To MinorCycles
                S.MinorCycles.Add("Minor Cycle " & I)
            Next
            Return S
        End Function

    End Class

    ''' <summary>One minor cycle of a set: the sequence items sent in turn in one period.</summary>
    Public Class MinorCycle
        Inherits PackageItem

        Public ReadOnly [Set] As [Set]
        Public ReadOnly SequenceItems As New SequenceItemCollection(Me)

        Friend Sub New(ByVal Owner As [Set])
            [Set] = Owner
        End Sub

        Public ReadOnly Property Number() As Integer
            Get
                Return [Set].MinorCycles.IndexOf(Me) + 1
            End Get
        End Property

        ''' <summary>The ms its words take on the bus: 32 bits and the interword gap each, at the
        ''' channel's bit rate.</summary>
        Public ReadOnly Property UsedPeriod() As Double
            Get
                Dim Words As Integer = SequenceItems.List.FindAll(Function(S) S.TransmitItem IsNot Nothing).Count
                Return Words * (32 + [Set].InterwordGap) / [Set].Channel.BitRate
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

    ''' <summary>One step of a minor cycle: the transmit item it sends (Nothing until chosen).</summary>
    Public Class SequenceItem
        Inherits PackageItem

        Public ReadOnly MinorCycle As MinorCycle
        Public TransmitItem As TransmitItem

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
            X.SetAttribute("TransmitItem", MinorCycle.Set.TransmitItems.IndexOf(TransmitItem))
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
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

    ''' <summary>A word a set sends: a label with one SDI, its SSM and parity, and the value the
    ''' user set. Raw holds the whole word: label number in bits 1-8, SDI in 9-10, data in
    ''' 11-29, SSM in 30-31 and parity in 32.</summary>
    Public Class TransmitItem
        Inherits PackageItem

        Public ReadOnly [Set] As [Set]
        Public ReadOnly Label As Label
        Private _SDI As SDI_VALUES
        Private _SSM As SSM_VALUES
        Private _Parity As TX_PARITY
        Private _Raw As UInt32
        Private _Saved As UInt32

        Public Sub New(ByVal [Set] As [Set], ByVal Label As Label, ByVal SDI As SDI_VALUES, ByVal SSM As SSM_VALUES)
            Me.Set = [Set]
            Me.Label = Label
            _SDI = SDI
            SetValue(0, SSM, TX_PARITY.GOOD)
            _Saved = _Raw
        End Sub

        Public ReadOnly Property SDI() As SDI_VALUES
            Get
                Return _SDI
            End Get
        End Property

        Public ReadOnly Property SSM() As SSM_VALUES
            Get
                Return _SSM
            End Get
        End Property

        Public ReadOnly Property Parity() As TX_PARITY
            Get
                Return _Parity
            End Get
        End Property

        Public ReadOnly Property Raw() As UInt32
            Get
                Return _Raw
            End Get
        End Property

        ''' <summary>Sets the word from Raw, then puts in the label number, the SDI and the SSM
        ''' (each unless NONE) and the parity bit (odd parity for GOOD, even for BAD; SET_PARITY
        ''' keeps bit 32 as given).</summary>
        Public Sub SetValue(ByVal Raw As Long, ByVal SSM As SSM_VALUES, ByVal Parity As TX_PARITY)
            Dim W As UInt32 = CUInt(Raw And &HFFFFFFFFL)
            W = (W And &HFFFFFF00UI) Or CUInt(Label.Number)
            If _SDI <> SDI_VALUES.NONE Then W = (W And &HFFFFFCFFUI) Or (CUInt(_SDI) << 8)
            If SSM <> SSM_VALUES.NONE Then W = (W And &H9FFFFFFFUI) Or (CUInt(SSM) << 29)
            If Parity <> TX_PARITY.SET_PARITY Then
                W = W And &H7FFFFFFFUI
                If (BaseLabel.Ones(W) Mod 2 = 0) = (Parity = TX_PARITY.GOOD) Then W = W Or &H80000000UI
            End If
            _SSM = SSM : _Parity = Parity : _Raw = W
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
            X.SetAttribute("Label", Label.Number)
            X.SetAttribute("SDI", CInt(_SDI))
            X.SetAttribute("SSM", CInt(_SSM))
            X.SetAttribute("Parity", CInt(_Parity))
            X.SetAttribute("Raw", _Saved)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            SetValue(CLng(X.GetAttribute("Raw")), CInt(X.GetAttribute("SSM")), CInt(X.GetAttribute("Parity")))
            _Saved = _Raw
        End Sub

    End Class

    Public Class TransmitItemCollection
        Inherits ItemCollection(Of TransmitItem)

        ''' <summary>The most words a set holds.</summary>
        Public Const MaxItems As Integer = 256
        Private ReadOnly _Set As [Set]

        Friend Sub New(ByVal Owner As [Set])
            _Set = Owner
        End Sub

        ''' <summary>The set's item for that label and SDI; Nothing when it has none.</summary>
        Public Overloads Function Contains(ByVal Label As Label, ByVal SDI As Integer) As TransmitItem
            Return List.Find(Function(T) T.Label Is Label AndAlso T.SDI = SDI)
        End Function

        ''' <summary>The set's item for that label and SDI, added (with the word Value) when new;
        ''' Nothing when the set is full.</summary>
        Public Function Add(ByVal Label As Label, ByVal SDI As SDI_VALUES, ByVal SSM As SSM_VALUES, ByVal Value As Integer) As TransmitItem
            Dim T As TransmitItem = Contains(Label, SDI)
            If T IsNot Nothing Then Return T
            If List.Count >= MaxItems Then Return Nothing
            T = Make(Label, SDI)
            T.SetValue(Value, SSM, TX_PARITY.GOOD)
            T.SaveValue()
            Return T
        End Function

        Friend Function Make(ByVal Label As Label, ByVal SDI As SDI_VALUES) As TransmitItem
            Dim T As New TransmitItem(_Set, Label, SDI, SSM_VALUES.NONE)
            List.Add(T)
            Return T
        End Function

    End Class

End Namespace
