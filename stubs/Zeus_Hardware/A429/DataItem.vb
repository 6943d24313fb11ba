' Part of the stand-in for the missing Zeus_Hardware assembly: ARINC 429 data items.
Imports System.Xml

Namespace A429

    ''' <summary>A value carried in some bits of a label's word, with its conversion and triggers.</summary>
    Public Class DataItem
        Inherits Data.FormatItem

        Public ReadOnly Label As Label

        Friend Sub New(ByVal Label As Label)
            MyBase.New(29, 19)
            Me.Label = Label
        End Sub

        ''' <summary>Its place among the label's data items, from 0.</summary>
        Public ReadOnly Property Number() As Integer
            Get
                Return Label.DataItems.IndexOf(Me)
            End Get
        End Property

        ''' <summary>The item's value in the last word carried with that SDI (NONE: any SDI).</summary>
        Public ReadOnly Property Value(ByVal SDI As SDI_VALUES) As DataSource
            Get
                Return New DataSource(If(SDI = SDI_VALUES.NONE, DirectCast(Label, BaseLabel), Label.SDILabels(SDI)), Me, SDI)
            End Get
        End Property

    End Class

    Public Class DataItemCollection
        Inherits ItemCollection(Of DataItem)

        Private ReadOnly _Label As Label

        Friend Sub New(ByVal Label As Label)
            _Label = Label
        End Sub

        ''' <summary>Adds a new data item at the end of the label's items.</summary>
        Public Function Add() As DataItem
            Dim D As New DataItem(_Label)
            List.Add(D)
            Return D
        End Function

    End Class

End Namespace
