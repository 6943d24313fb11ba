' Part of the stand-in for the missing Zeus_Hardware assembly: display page groups and pages.
Imports System.Drawing
Imports System.Xml

Namespace Display

    ''' <summary>The kinds of item a page holds; the number is the item's icon in the dialogs.</summary>
    Public Enum CONTROL_TYPE
        LABEL
        PICTURE
        SHAPE
        ACTION
        TEXTBOX
        CHART
        LED
        ''' <summary>A container: the items whose Parent it is are drawn inside it.</summary>
        PANEL
    End Enum

    ''' <summary>The kinds of action a button runs, in the order the action dialog lists them.</summary>
    Public Enum ACTION_TYPE
        ChangeSet = 0
        Goto_Page = 1
        Execute = 2
        CHANGEPAGEITEM = 3
        SetLogging = 4
        Change_Data_Item = 5
    End Enum

    ''' <summary>A group of display pages in the package.</summary>
    Public Class PageGroup
        Inherits PackageItem

        Public HW As HW
        Public Number As Integer
        Public ReadOnly Pages As PageCollection

        Friend Sub New()
            Pages = New PageCollection(Me)
        End Sub

        Public Overrides Function ToString() As String
            Return If(Name = "", "Page Group " & Number, Name)
        End Function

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

        Private ReadOnly _Package As Package

        Friend Sub New(ByVal Package As Package)
            _Package = Package
        End Sub

        Public Function Add(ByVal Name As String) As PageGroup
            Dim G As New PageGroup With {.Name = Name, .Number = List.Count + 1, .HW = _Package.HW}
            List.Add(G)
            Return G
        End Function

        ''' <summary>Binds what the package file names by reference (sources, pages, items, sets)
        ''' once every part is read.</summary>
        Friend Sub Resolve()
            For Each G As PageGroup In List
                For Each P As Page In G.Pages
                    For Each I As PageItem.Base In P.PageItems
                        I.Resolve()
                    Next
                Next
            Next
        End Sub

    End Class

    ''' <summary>A display page: its items are drawn in its font and colours unless they set theirs.</summary>
    Public Class Page
        Inherits PackageItem

        Public ReadOnly PageGroup As PageGroup
        Public Number As Integer
        Public BackColour As Color = Color.Gray
        Public ForeColour As Color = Color.Black
        Public Font As New Font("Arial", 12, FontStyle.Bold)
        ''' <summary>The background image's file path; blank for none.</summary>
        Public BackgroundImage As String = ""
        ''' <summary>The default colour and font of the items' captions.</summary>
        Public CaptionForeColour As Color = Color.Black
        Public CaptionFont As New Font("Arial", 8)
        Public DisplayErrorFlags As Boolean
        Public ReadOnly PageItems As PageItemCollection

        Friend Sub New(ByVal PageGroup As PageGroup)
            Me.PageGroup = PageGroup
            PageItems = New PageItemCollection(Me)
        End Sub

        Public Overrides Function ToString() As String
            Return If(Name = "", "Page " & Number, Name)
        End Function

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("BackColour", Store.ToText(BackColour))
            X.SetAttribute("ForeColour", Store.ToText(ForeColour))
            X.SetAttribute("Font", Store.ToText(Font))
            X.SetAttribute("BackgroundImage", BackgroundImage)
            X.SetAttribute("CaptionForeColour", Store.ToText(CaptionForeColour))
            X.SetAttribute("CaptionFont", Store.ToText(CaptionFont))
            X.SetAttribute("DisplayErrorFlags", DisplayErrorFlags)
            For Each I As PageItem.Base In PageItems
                Dim E As XmlElement = X.OwnerDocument.CreateElement("PageItem")
                X.AppendChild(E)
                E.SetAttribute("Type", I.ControlType.ToString)
                I.WriteXml(E)
            Next
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            BackColour = Store.ToColour(X.GetAttribute("BackColour"))
            ForeColour = Store.ToColour(X.GetAttribute("ForeColour"))
            Font = Store.ToFont(X.GetAttribute("Font"))
            BackgroundImage = X.GetAttribute("BackgroundImage")
            CaptionForeColour = Store.ToColour(X.GetAttribute("CaptionForeColour"))
            CaptionFont = Store.ToFont(X.GetAttribute("CaptionFont"))
            DisplayErrorFlags = CBool(X.GetAttribute("DisplayErrorFlags"))
            PageItems.ReadXml(X, "PageItem", Function(E) PageItems.Add(CType([Enum].Parse(GetType(CONTROL_TYPE), E.GetAttribute("Type")), CONTROL_TYPE), E.GetAttribute("Name")))
        End Sub

    End Class

    Public Class PageCollection
        Inherits ItemCollection(Of Page)

        Private ReadOnly _Group As PageGroup

        Friend Sub New(ByVal Group As PageGroup)
            _Group = Group
        End Sub

        Public Function Add(ByVal Name As String, ByVal Comment As String) As Page
            Dim P As New Page(_Group) With {.Name = Name, .Comment = Comment, .Number = List.Count + 1}
            List.Add(P)
            Return P
        End Function

    End Class

    ''' <summary>Colours and fonts as the package file writes them.</summary>
    Friend Module Store

        Function ToText(ByVal F As Font) As String
            Return New FontConverter().ConvertToInvariantString(F)
        End Function

        Function ToFont(ByVal S As String) As Font
            Return CType(New FontConverter().ConvertFromInvariantString(S), Font)
        End Function

        Function ToText(ByVal C As Color) As String
            Return New ColorConverter().ConvertToInvariantString(C)
        End Function

        Function ToColour(ByVal S As String) As Color
            Return CType(New ColorConverter().ConvertFromInvariantString(S), Color)
        End Function

    End Module

End Namespace
