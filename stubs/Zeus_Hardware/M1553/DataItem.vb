' Part of the stand-in for the missing Zeus_Hardware assembly: MIL-STD-1553 data items.
Imports System.Xml

Namespace M1553

    ''' <summary>A value carried in some bits of a data word of a message, or of two words (word
    ''' n low, word n+1 high) for a double word, with its conversion and triggers.</summary>
    Public Class DataItem
        Inherits Data.FormatItem

        Public ReadOnly Message As BaseMessage
        Public WordNumber As Integer
        Public DoubleWord As Boolean

        Friend Sub New(ByVal Message As BaseMessage)
            MyBase.New(16, 15)
            Me.Message = Message
        End Sub

        ''' <summary>Its place among the message's data items, from 0.</summary>
        Public ReadOnly Property Number() As Integer
            Get
                Return Message.DataItems.IndexOf(Me)
            End Get
        End Property

        ''' <summary>The key Message.DataItems takes: its number.</summary>
        Public ReadOnly Property ID() As Integer
            Get
                Return Number
            End Get
        End Property

        Public ReadOnly Property Value() As DataSource
            Get
                Return New DataSource(Message, Me, WordNumber)
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("WordNumber", WordNumber)
            X.SetAttribute("DoubleWord", DoubleWord)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            WordNumber = CInt(X.GetAttribute("WordNumber"))
            DoubleWord = CBool(X.GetAttribute("DoubleWord"))
        End Sub

    End Class

    Public Class DataItemCollection
        Inherits ItemCollection(Of DataItem)

        Private ReadOnly _Message As BaseMessage

        Friend Sub New(ByVal Message As BaseMessage)
            _Message = Message
        End Sub

        ''' <summary>Adds a new data item at the end of the message's items.</summary>
        Public Function Add() As DataItem
            Dim D As New DataItem(_Message)
            List.Add(D)
            Return D
        End Function

    End Class

End Namespace
