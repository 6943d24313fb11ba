' Part of the stand-in for the missing Zeus_Hardware assembly: the MIL-STD-1553 RT emulator sets.
Imports System.Xml

Namespace M1553

    ''' <summary>The RT-emulation side of a channel. Each RT keeps its own emulator sets (RT.Sets):
    ''' the data words it transmits from each Tx sub-address and for its mode codes.</summary>
    Public Class RTEmulator

        Public ReadOnly Channel As Channel
        ''' <summary>Microseconds an emulated RT takes to answer (6 to 12).</summary>
        Public RTResponseTime As Double = 8

        Friend Sub New(ByVal Channel As Channel)
            Me.Channel = Channel
        End Sub

        ''' <summary>An RT emulator set: message 0 holds the mode-code data words (vector word,
        ''' BIT word), messages 1 to 30 the words of Tx sub-addresses 1 to 30.</summary>
        Public Class [Set]
            Inherits PackageItem
            Implements ISet

            Public ReadOnly RT As RT
            Public Number As Integer
            Public ReadOnly Messages As New ItemCollection(Of Message)

            Friend Sub New(ByVal RT As RT)
                Me.RT = RT
                For N As Integer = 0 To 30
                    Messages.List.Add(New Message(Me, N))
                Next
            End Sub

            Public ReadOnly Property Active() As Boolean
                Get
                    Return RT.ActiveSet Is Me
                End Get
            End Property

            Public Overrides Function ToString() As String
                Return If(Name = "", "Set " & Number, Name)
            End Function

            Friend Overrides Sub WriteXml(ByVal X As XmlElement)
                MyBase.WriteXml(X)
                For Each M As Message In Messages
                    X.SetAttribute("M" & M.Number, String.Join(" ", M.DataWords.ConvertAll(Function(W) W.SavedRaw & If(W.SavedParity = PARITY.BAD, "B", ""))))
                Next
            End Sub

            Friend Overrides Sub ReadXml(ByVal X As XmlElement)
                MyBase.ReadXml(X)
                For Each M As Message In Messages
                    Dim Words() As String = X.GetAttribute("M" & M.Number).Split(" "c)
                    For Each W As DataWord In M.DataWords
                        W.Raw = CUShort(Words(W.WordNumber).TrimEnd("B"c))
                        W.Parity = If(Words(W.WordNumber).EndsWith("B"), PARITY.BAD, PARITY.GOOD)
                        W.SaveValue()
                    Next
                Next
            End Sub

        End Class

        Public Class SetCollection
            Inherits ItemCollection(Of [Set])

            Private ReadOnly _RT As RT

            Friend Sub New(ByVal RT As RT)
                _RT = RT
            End Sub

            Public Function Add(ByVal Name As String) As [Set]
                Dim S As New [Set](_RT) With {.Name = Name, .Number = List.Count + 1}
                List.Add(S)
                Return S
            End Function

        End Class

        ''' <summary>The words an emulated RT sends for one Tx sub-address (Number), or for its
        ''' transmit mode codes (Number 0).</summary>
        Public Class Message
            Inherits PackageItem

            Public ReadOnly [Set] As [Set]
            Public ReadOnly Number As Integer
            Public ReadOnly DataWords As New List(Of DataWord)

            Friend Sub New(ByVal Owner As [Set], ByVal Number As Integer)
                [Set] = Owner
                Me.Number = Number
                For I As Integer = 0 To If(Number = 0, 1, 31)
                    DataWords.Add(New DataWord(Me, I))
                Next
            End Sub

            Public ReadOnly Property RT() As RT
                Get
                    Return [Set].RT
                End Get
            End Property

            Public Overrides Function ToString() As String
                If Number = 0 Then Return "Mode Codes"
                Return RT.TxMessages(Number).ToString
            End Function

        End Class

        ''' <summary>A data word the emulated RT sends; SaveValue keeps it in the package.</summary>
        Public Class DataWord

            Public ReadOnly Message As Message
            Public ReadOnly WordNumber As Integer
            Public Raw As UInt16
            Public Parity As PARITY
            Friend SavedRaw As UInt16
            Friend SavedParity As PARITY

            Friend Sub New(ByVal Message As Message, ByVal WordNumber As Integer)
                Me.Message = Message
                Me.WordNumber = WordNumber
            End Sub

            ''' <summary>The word's name in its message: for Number 0 the vector or BIT word.</summary>
            Public ReadOnly Property Name() As String
                Get
                    If Message.Number = 0 Then Return Message.RT.ModeMessages(If(WordNumber = 0, 16, 19)).DataWords.WordName(0)
                    Return Message.RT.TxMessages(Message.Number).DataWords.WordName(WordNumber)
                End Get
            End Property

            Public Sub SaveValue()
                SavedRaw = Raw : SavedParity = Parity
            End Sub

        End Class

    End Class

End Namespace
