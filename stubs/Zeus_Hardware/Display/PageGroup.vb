Imports System.Drawing
Imports System.Xml

Namespace Display

    ''' <summary>The kinds of item a page holds.</summary>
    Public Enum CONTROL_TYPE
        LABEL
    End Enum

    ''' <summary>A group of display pages in the package.</summary>
    Public Class PageGroup
        Inherits PackageItem

        Public Number As Integer
        Public ReadOnly Pages As New PageCollection

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            Pages.WriteXml(X, "Page")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Pages.ReadXml(X, "Page", Function(E) Pages.Add(E.GetAttribute("Name"), ""))
        End Sub

    End Class

    Public Class PageGroupCollection
        Inherits ItemCollection(Of PageGroup)

        Public Function Add(ByVal Name As String) As PageGroup
            Dim G As New PageGroup With {.Name = Name, .Number = List.Count + 1}
            List.Add(G)
            Return G
        End Function

    End Class

    ''' <summary>A display page: its items are drawn in its font and colour unless they set theirs.</summary>
    Public Class Page
        Inherits PackageItem

        Public Number As Integer
        Public Font As New Font("Arial", 12, FontStyle.Bold)
        Public ForeColour As Color = Color.Black
        Public ReadOnly PageItems As New PageItemCollection

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Font", Fonts.ToText(Font))
            X.SetAttribute("ForeColour", ColorTranslator.ToHtml(ForeColour))
            PageItems.WriteXml(X, "Label")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Font = Fonts.FromText(X.GetAttribute("Font"))
            ForeColour = ColorTranslator.FromHtml(X.GetAttribute("ForeColour"))
            PageItems.ReadXml(X, "Label", Function(E) PageItems.Add(CONTROL_TYPE.LABEL, E.GetAttribute("Name")))
        End Sub

    End Class

    Public Class PageCollection
        Inherits ItemCollection(Of Page)

        Public Function Add(ByVal Name As String, ByVal Comment As String) As Page
            Dim P As New Page With {.Name = Name, .Comment = Comment, .Number = List.Count + 1}
            List.Add(P)
            Return P
        End Function

    End Class

    ''' <summary>An item placed on a page; each control type is a class nested here.</summary>
    Public MustInherit Class PageItem
        Inherits PackageItem

        Public Location As Point
        Public Size As Size

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Location", Location.X & "," & Location.Y)
            X.SetAttribute("Size", Size.Width & "," & Size.Height)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Dim L() As String = X.GetAttribute("Location").Split(","c), S() As String = X.GetAttribute("Size").Split(","c)
            Location = New Point(CInt(L(0)), CInt(L(1)))
            Size = New Size(CInt(S(0)), CInt(S(1)))
        End Sub

        Public Class Label
            Inherits PageItem

            Public Text As String = ""
            Public ForeColour As Color = Color.Black
            Public Font As New Font("Arial", 12, FontStyle.Bold)

            Friend Overrides Sub WriteXml(ByVal X As XmlElement)
                MyBase.WriteXml(X)
                X.SetAttribute("Text", Text)
                X.SetAttribute("ForeColour", ColorTranslator.ToHtml(ForeColour))
                X.SetAttribute("Font", Fonts.ToText(Font))
            End Sub

            Friend Overrides Sub ReadXml(ByVal X As XmlElement)
                MyBase.ReadXml(X)
                Text = X.GetAttribute("Text")
                ForeColour = ColorTranslator.FromHtml(X.GetAttribute("ForeColour"))
                Font = Fonts.FromText(X.GetAttribute("Font"))
            End Sub

        End Class

    End Class

    Public Class PageItemCollection
        Inherits ItemCollection(Of PageItem)

        Public Function Add(ByVal Type As CONTROL_TYPE, ByVal Name As String) As PageItem
            Dim I As New PageItem.Label With {.Name = Name}
            List.Add(I)
            Return I
        End Function

    End Class

    ''' <summary>Fonts as the package file writes them.</summary>
    Friend Module Fonts

        Function ToText(ByVal F As Font) As String
            Return New FontConverter().ConvertToInvariantString(F)
        End Function

        Function FromText(ByVal S As String) As Font
            Return CType(New FontConverter().ConvertFromInvariantString(S), Font)
        End Function

    End Module

End Namespace
