Imports System.Xml

Namespace A429

    ''' <summary>A value carried in some bits of a label's word, with its conversion and triggers.</summary>
    Public Class DataItem
        Inherits PackageItem

        Public ReadOnly Label As Label
        Public Visible As Boolean = True
        Public MSBPos As Integer = 29
        Public SignPos As Integer
        Public Property Length As Integer = 19
        Public ConversionType As CONVERSION_TYPE
        Public Units As String = ""
        Public MSBWeight As Double = 2048
        Public Precision As Integer = 2
        Public PositivePrefix As String = ""
        Public NegativePrefix As String = ""
        Public EnumText As String = ""
        Public TriggersEnabled As Boolean
        Public ReadOnly Triggers As New List(Of Data.Trigger)

        Friend Sub New(ByVal Label As Label)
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

        ''' <summary>The names of an enumerated or discrete item's values.</summary>
        Public ReadOnly Property EnumTextArray() As String()
            Get
                Return EnumText.Split(";"c)
            End Get
        End Property

        ''' <summary>Sets Data.Convert to this item's field and conversion.</summary>
        Friend Sub SetConvert()
            Data.Convert.MSB_Pos = MSBPos : Data.Convert.Length = Length : Data.Convert.Sign_Pos = SignPos
            Data.Convert.MSB_Weight = MSBWeight : Data.Convert.Precision = Precision
            Data.Convert.Positive = PositivePrefix : Data.Convert.Negative = NegativePrefix
            Data.Convert.Enum_Text = EnumText
        End Sub

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Visible", Visible)
            X.SetAttribute("MSBPos", MSBPos)
            X.SetAttribute("SignPos", SignPos)
            X.SetAttribute("Length", Length)
            X.SetAttribute("ConversionType", CInt(ConversionType))
            X.SetAttribute("Units", Units)
            X.SetAttribute("MSBWeight", XmlConvert.ToString(MSBWeight))
            X.SetAttribute("Precision", Precision)
            X.SetAttribute("PositivePrefix", PositivePrefix)
            X.SetAttribute("NegativePrefix", NegativePrefix)
            X.SetAttribute("EnumText", EnumText)
            X.SetAttribute("TriggersEnabled", TriggersEnabled)
            For Each T As Data.Trigger In Triggers
                Dim E As XmlElement = X.OwnerDocument.CreateElement("Trigger")
                X.AppendChild(E)
                E.SetAttribute("Comparitor", CInt(T.Comparitor))
                E.SetAttribute("Value", XmlConvert.ToString(T.ComparitorValue))
                E.SetAttribute("Text", T.Text)
            Next
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Visible = CBool(X.GetAttribute("Visible"))
            MSBPos = CInt(X.GetAttribute("MSBPos"))
            SignPos = CInt(X.GetAttribute("SignPos"))
            Length = CInt(X.GetAttribute("Length"))
            ConversionType = CInt(X.GetAttribute("ConversionType"))
            Units = X.GetAttribute("Units")
            MSBWeight = XmlConvert.ToDouble(X.GetAttribute("MSBWeight"))
            Precision = CInt(X.GetAttribute("Precision"))
            PositivePrefix = X.GetAttribute("PositivePrefix")
            NegativePrefix = X.GetAttribute("NegativePrefix")
            EnumText = X.GetAttribute("EnumText")
            TriggersEnabled = CBool(X.GetAttribute("TriggersEnabled"))
            Triggers.Clear()
            For Each E As XmlElement In X.SelectNodes("Trigger")
                Triggers.Add(New Data.Trigger(Me, CInt(E.GetAttribute("Comparitor")), XmlConvert.ToDouble(E.GetAttribute("Value")), E.GetAttribute("Text")))
            Next
        End Sub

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
