' Part of the stand-in for the missing Zeus_Hardware assembly: the base of every bus's data items.
Imports System.Xml

Namespace Data

    ''' <summary>What every data item has, on any bus: its bit field, conversion, text and triggers.</summary>
    Public MustInherit Class FormatItem
        Inherits PackageItem

        Public Visible As Boolean = True
        Public MSBPos As Integer
        Public SignPos As Integer
        Public Property Length As Integer
        Public ConversionType As CONVERSION_TYPE
        Public Units As String = ""
        Public MSBWeight As Double = 2048
        Public Precision As Integer = 2
        Public PositivePrefix As String = ""
        Public NegativePrefix As String = ""
        Public EnumText As String = ""
        Public TriggersEnabled As Boolean
        Public ReadOnly Triggers As New List(Of Trigger)

        Protected Sub New(ByVal MSBPos As Integer, ByVal Length As Integer)
            Me.MSBPos = MSBPos
            Me.Length = Length
        End Sub

        ''' <summary>The names of an enumerated or discrete item's values.</summary>
        Public ReadOnly Property EnumTextArray() As String()
            Get
                Return EnumText.Split(";"c)
            End Get
        End Property

        ''' <summary>Sets Data.Convert to this item's field and conversion.</summary>
        Friend Sub SetConvert()
            Convert.MSB_Pos = MSBPos : Convert.Length = Length : Convert.Sign_Pos = SignPos
            Convert.MSB_Weight = MSBWeight : Convert.Precision = Precision
            Convert.Positive = PositivePrefix : Convert.Negative = NegativePrefix
            Convert.Enum_Text = EnumText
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
            For Each T As Trigger In Triggers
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
                Triggers.Add(New Trigger(Me, CInt(E.GetAttribute("Comparitor")), XmlConvert.ToDouble(E.GetAttribute("Value")), E.GetAttribute("Text")))
            Next
        End Sub

    End Class

End Namespace
