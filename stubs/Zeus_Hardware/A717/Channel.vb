' Part of the stand-in for the missing Zeus_Hardware assembly: ARINC 717 Rx and Tx channels.
Imports System.Xml

Namespace A717

    ''' <summary>Words per second: 1-14 = 32-4096; 0 = an external clock (a set only). Each name
    ''' carries a 3-character prefix before its rate.</summary>
    Public Enum WORD_RATE
        WR_EXTERNAL
        WR_32
        WR_64
        WR_96
        WR_128
        WR_192
        WR_256
        WR_384
        WR_512
        WR_768
        WR_1024
        WR_1536
        WR_2048
        WR_3072
        WR_4096
    End Enum

    ''' <summary>The four sub-frames of a frame, each one second long.</summary>
    Public Enum SUBFRAME_TYPE
        TYPE_1
        TYPE_2
        TYPE_3
        TYPE_4
    End Enum

    ''' <summary>What an ARINC 717 channel of either direction has: its four sub-frames of words and
    ''' the Barker codes (sync words) carried in word 1 of each.</summary>
    Public MustInherit Class BaseChannel
        Inherits Zeus_Hardware.Channel

        Private Shared ReadOnly Rates() As Integer = {0, 32, 64, 96, 128, 192, 256, 384, 512, 768, 1024, 1536, 2048, 3072, 4096}
        ''' <summary>The usual sync words of sub-frames 1 to 4.</summary>
        Private ReadOnly _Barker() As Short = {&H247S, &H5B8S, &HA47S, &HDB8S}
        Public ReadOnly SubFrames(3) As SubFrame

        Protected Sub New()
            For I As Integer = 0 To 3
                SubFrames(I) = New SubFrame(Me, Nothing, I)
            Next
        End Sub

        ''' <summary>The words of a one-second sub-frame at that rate; 0 for an external clock.</summary>
        Public Shared Function WordsPerSecond(ByVal Rate As WORD_RATE) As Integer
            Return Rates(Rate)
        End Function

        ''' <summary>The 12-bit sync word of a sub-frame.</summary>
        Public Property BarkerCode(ByVal SubFrame As SUBFRAME_TYPE) As Short
            Get
                Return _Barker(SubFrame)
            End Get
            Set(ByVal Value As Short)
                _Barker(SubFrame) = Value And &HFFFS
            End Set
        End Property

        ''' <summary>The words each sub-frame holds.</summary>
        Friend MustOverride ReadOnly Property WordCount() As Integer

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            For I As Integer = 0 To 3
                X.SetAttribute("Barker" & I, _Barker(I))
                For Each W As Word In SubFrames(I).Words
                    If W.Used Then
                        Dim E As XmlElement = X.OwnerDocument.CreateElement("Word")
                        X.AppendChild(E)
                        E.SetAttribute("SubFrame", I)
                        W.WriteXml(E)
                    End If
                Next
            Next
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            For I As Integer = 0 To 3
                _Barker(I) = CShort(X.GetAttribute("Barker" & I))
            Next
            For Each E As XmlElement In X.SelectNodes("Word")
                SubFrames(CInt(E.GetAttribute("SubFrame"))).Words(CInt(E.GetAttribute("Number")) - 1).ReadXml(E)
            Next
        End Sub

    End Class

    Public Class RxChannel
        Inherits BaseChannel

        ''' <summary>The rate the receiver expects; its sub-frames hold as many words.</summary>
        Public WordRate As WORD_RATE = WORD_RATE.WR_64
        ''' <summary>When set, the words of a sub-frame are taken only after its word 1 matched the
        ''' sub-frame's Barker code.</summary>
        Public SyncPolicy As Boolean
        ''' <summary>Whether the last word 1 of each sub-frame matched its Barker code.</summary>
        Friend ReadOnly InSync(3) As Boolean

        Friend Overrides ReadOnly Property WordCount() As Integer
            Get
                Return WordsPerSecond(WordRate)
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("WordRate", CInt(WordRate))
            X.SetAttribute("SyncPolicy", SyncPolicy)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            WordRate = CInt(X.GetAttribute("WordRate"))
            SyncPolicy = CBool(X.GetAttribute("SyncPolicy"))
            MyBase.ReadXml(X)
        End Sub

    End Class

    Public Class TxChannel
        Inherits BaseChannel

        Public Enabled As Boolean = True
        Public ReadOnly Sets As New SetCollection(Me)
        Private _ActiveSet As Integer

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

        ''' <summary>Enough words for the fastest of its sets (an external clock may run at any
        ''' rate); 64 a second before it has a set.</summary>
        Friend Overrides ReadOnly Property WordCount() As Integer
            Get
                If Sets.Count = 0 Then Return WordsPerSecond(WORD_RATE.WR_64)
                Dim N As Integer
                For Each S As [Set] In Sets
                    N = Math.Max(N, If(S.WordRate = WORD_RATE.WR_EXTERNAL, 4096, WordsPerSecond(S.WordRate)))
                Next
                Return N
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Enabled", Enabled)
            X.SetAttribute("ActiveSet", _ActiveSet)
            Sets.WriteXml(X, "Set")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            Enabled = CBool(X.GetAttribute("Enabled"))
            _ActiveSet = CInt(X.GetAttribute("ActiveSet"))
            Sets.Clear()
            Sets.ReadXml(X, "Set", Function(E) Sets.Add(E.GetAttribute("Name")))
            MyBase.ReadXml(X)
        End Sub

    End Class

End Namespace
