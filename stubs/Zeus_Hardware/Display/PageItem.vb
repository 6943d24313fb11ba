' Part of the stand-in for the missing Zeus_Hardware assembly: display page items and bound sources.
Imports System.Drawing
Imports System.Xml

Namespace Display

    Public Class PageItemCollection
        Inherits ItemCollection(Of PageItem.Base)

        Private ReadOnly _Page As Page

        Friend Sub New(ByVal Page As Page)
            _Page = Page
        End Sub

        ''' <summary>Adds an item of the type at the end (on top) of the page.</summary>
        Public Function Add(ByVal Type As CONTROL_TYPE, ByVal Name As String) As PageItem.Base
            Dim I As PageItem.Base
            Select Case Type
                Case CONTROL_TYPE.PICTURE : I = New PageItem.Picture
                Case CONTROL_TYPE.SHAPE : I = New PageItem.Shape
                Case CONTROL_TYPE.ACTION : I = New PageItem.Button
                Case CONTROL_TYPE.TEXTBOX : I = New PageItem.Textbox
                Case CONTROL_TYPE.CHART : I = New PageItem.Chart
                Case CONTROL_TYPE.LED : I = New PageItem.LED
                Case CONTROL_TYPE.PANEL : I = New PageItem.Panel
                Case Else : I = New PageItem.Label
            End Select
            I.Name = Name
            I.Page = _Page
            List.Add(I)
            Return I
        End Function

    End Class

    ''' <summary>A value source bound to a page item: a data source and the format it is read in.</summary>
    Public Class BoundSource
        Public DataSource As Data.BaseDataSource
        Public DataSourceFormat As Byte

        Public Overrides Function ToString() As String
            If DataSource Is Nothing Then Return "(none)"
            Return DataSource.ToString & If(DataSource.DataItem Is Nothing, " " & DataSource.FormatName(DataSourceFormat), "")
        End Function
    End Class

    ''' <summary>The sources of a page item, in order, one of them active (the one shown first).</summary>
    Public Class BoundSourceCollection
        Implements IEnumerable(Of BoundSource)

        Private ReadOnly _List As New List(Of BoundSource)
        Private _Active As BoundSource
        Public ReadOnly MaxCount As Integer

        Public Event BoundSourceAfterAdd(ByRef BoundSource As BoundSource)
        Public Event BoundSourceBeforeRemove(ByRef BoundSource As BoundSource, ByRef Cancel As Boolean)

        Friend Sub New(ByVal MaxCount As Integer)
            Me.MaxCount = MaxCount
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return _List.Count
            End Get
        End Property

        Public ReadOnly Property BoundSource(ByVal Index As Integer) As BoundSource
            Get
                Return _List(Index)
            End Get
        End Property

        ''' <summary>The source shown; the first added until another is made active.</summary>
        Public ReadOnly Property ActiveBoundSource() As BoundSource
            Get
                Return _Active
            End Get
        End Property

        Public Sub SetActiveBoundSource(ByVal BoundSource As BoundSource)
            If _List.Contains(BoundSource) Then _Active = BoundSource
        End Sub

        Public Function IndexOf(ByVal BoundSource As BoundSource) As Integer
            Return _List.IndexOf(BoundSource)
        End Function

        ''' <summary>Appends a source; nothing once MaxCount are held.</summary>
        Public Function Add(ByVal DS As Data.BaseDataSource, ByVal Format As Byte) As BoundSource
            If _List.Count >= MaxCount Then Return Nothing
            Dim B As New BoundSource With {.DataSource = DS, .DataSourceFormat = Format}
            _List.Add(B)
            If _Active Is Nothing Then _Active = B
            RaiseEvent BoundSourceAfterAdd(B)
            Return B
        End Function

        Public Sub Remove(ByVal BoundSource As BoundSource)
            If Not _List.Contains(BoundSource) Then Exit Sub
            Dim Cancel As Boolean
            RaiseEvent BoundSourceBeforeRemove(BoundSource, Cancel)
            If Cancel Then Exit Sub
            _List.Remove(BoundSource)
            If _Active Is BoundSource Then _Active = If(_List.Count > 0, _List(0), Nothing)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of BoundSource) Implements IEnumerable(Of BoundSource).GetEnumerator
            Return _List.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _List.GetEnumerator()
        End Function

    End Class

End Namespace

Namespace Display.PageItem

    ''' <summary>What every item on a page has: place, colours, caption, behaviour and its sources.</summary>
    Public MustInherit Class Base
        Inherits PackageItem

        Public Page As Page
        ''' <summary>The container item it sits in; Nothing on the page itself.</summary>
        Public Parent As Base
        Public Location As Point
        Public Size As New Size(100, 24)
        Public BackColour As Color = Color.White
        Public ForeColour As Color = Color.Black
        Public BorderColour As Color = Color.Black
        Public BorderWidth As Byte = 1
        Public Font As New Font("Arial", 10)
        Public Text As String = ""
        Public TextAlign As ContentAlignment = ContentAlignment.MiddleLeft
        Public TabIndex As Integer
        Public TabStop As Boolean = True
        Public Enabled As Boolean = True
        Public Visible As Boolean = True
        Public Locked As Boolean
        Public FormattingEnabled As Boolean
        Public ReadOnly Formats As New List(Of Format)
        Public ReadOnly BoundSources As BoundSourceCollection
        Private ReadOnly _Refs As New List(Of String())
        Private _ParentNumber As Integer

        Protected Sub New(Optional ByVal MaxSources As Integer = 1)
            BoundSources = New BoundSourceCollection(MaxSources)
        End Sub

        Public MustOverride ReadOnly Property ControlType() As CONTROL_TYPE

        ''' <summary>Its place on the page, from 1.</summary>
        Public ReadOnly Property Number() As Integer
            Get
                Return Page.PageItems.IndexOf(Me) + 1
            End Get
        End Property

        ''' <summary>How many containers it sits in.</summary>
        Public ReadOnly Property NestLevel() As Integer
            Get
                Return If(Parent Is Nothing, 0, Parent.NestLevel + 1)
            End Get
        End Property

        ''' <summary>Removes the item from its page.</summary>
        Public Sub Delete()
            Page.PageItems.List.Remove(Me)
        End Sub

        ''' <summary>Moves the item to the top (last drawn) or bottom of the page's items.</summary>
        Public Sub Move(ByVal Direction As MOVE_DIRECTION)
            Dim L As List(Of Base) = Page.PageItems.List
            L.Remove(Me)
            If Direction = MOVE_DIRECTION.Top Then L.Add(Me) Else L.Insert(0, Me)
        End Sub

        Public Overrides Function ToString() As String
            Return If(Name = "", StrConv(ControlType.ToString, VbStrConv.ProperCase) & " " & Number, Name)
        End Function

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Location", Location.X & "," & Location.Y)
            X.SetAttribute("Size", Size.Width & "," & Size.Height)
            X.SetAttribute("BackColour", Store.ToText(BackColour))
            X.SetAttribute("ForeColour", Store.ToText(ForeColour))
            X.SetAttribute("BorderColour", Store.ToText(BorderColour))
            X.SetAttribute("BorderWidth", BorderWidth)
            X.SetAttribute("Font", Store.ToText(Font))
            X.SetAttribute("Text", Text)
            X.SetAttribute("TextAlign", TextAlign.ToString)
            X.SetAttribute("TabIndex", TabIndex)
            X.SetAttribute("TabStop", TabStop)
            X.SetAttribute("Enabled", Enabled)
            X.SetAttribute("Visible", Visible)
            X.SetAttribute("Locked", Locked)
            X.SetAttribute("FormattingEnabled", FormattingEnabled)
            If Parent IsNot Nothing Then X.SetAttribute("Parent", Parent.Number)
            For Each B As BoundSource In BoundSources
                If B.DataSource Is Nothing Then Continue For
                Dim E As XmlElement = X.OwnerDocument.CreateElement("BoundSource")
                X.AppendChild(E)
                E.SetAttribute("Source", B.DataSource.Ref)
                E.SetAttribute("Format", B.DataSourceFormat)
                E.SetAttribute("Active", B Is BoundSources.ActiveBoundSource)
            Next
            For Each F As Format In Formats
                Dim E As XmlElement = X.OwnerDocument.CreateElement("Format")
                X.AppendChild(E)
                E.SetAttribute("Comparitor", F.Comparitor.ToString)
                E.SetAttribute("Value", XmlConvert.ToString(F.ComparitorValue))
                E.SetAttribute("Attribute", F.Attribute.ToString)
                E.SetAttribute("Setting", F.AttributeValue)
            Next
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Dim L() As String = X.GetAttribute("Location").Split(","c), S() As String = X.GetAttribute("Size").Split(","c)
            Location = New Point(CInt(L(0)), CInt(L(1)))
            Size = New Size(CInt(S(0)), CInt(S(1)))
            BackColour = Store.ToColour(X.GetAttribute("BackColour"))
            ForeColour = Store.ToColour(X.GetAttribute("ForeColour"))
            BorderColour = Store.ToColour(X.GetAttribute("BorderColour"))
            BorderWidth = CByte(X.GetAttribute("BorderWidth"))
            Font = Store.ToFont(X.GetAttribute("Font"))
            Text = X.GetAttribute("Text")
            TextAlign = CType([Enum].Parse(GetType(ContentAlignment), X.GetAttribute("TextAlign")), ContentAlignment)
            TabIndex = CInt(X.GetAttribute("TabIndex"))
            TabStop = CBool(X.GetAttribute("TabStop"))
            Enabled = CBool(X.GetAttribute("Enabled"))
            Visible = CBool(X.GetAttribute("Visible"))
            Locked = CBool(X.GetAttribute("Locked"))
            FormattingEnabled = CBool(X.GetAttribute("FormattingEnabled"))
            _ParentNumber = CInt(Val(X.GetAttribute("Parent")))
            For Each E As XmlElement In X.SelectNodes("BoundSource")
                _Refs.Add({E.GetAttribute("Source"), E.GetAttribute("Format"), E.GetAttribute("Active")})
            Next
            Formats.Clear()
            For Each E As XmlElement In X.SelectNodes("Format")
                Formats.Add(New Format(Me, [Enum].Parse(GetType(Format.FORMAT_COMPARITOR), E.GetAttribute("Comparitor")), XmlConvert.ToDouble(E.GetAttribute("Value")), _
                    [Enum].Parse(GetType(Format.FORMAT_ATTRIBUTE), E.GetAttribute("Attribute")), E.GetAttribute("Setting")))
            Next
        End Sub

        ''' <summary>Binds the sources the package file names, once the channels are read; a source
        ''' no longer in the package is dropped.</summary>
        Friend Overridable Sub Resolve()
            If _ParentNumber > 0 Then Parent = Page.PageItems(_ParentNumber - 1)
            For Each R() As String In _Refs
                Dim DS As Data.BaseDataSource = Data.BaseDataSource.Find(Page.PageGroup.HW, R(0))
                If DS Is Nothing Then Continue For
                Dim B As BoundSource = BoundSources.Add(DS, CByte(R(1)))
                If CBool(R(2)) Then BoundSources.SetActiveBoundSource(B)
            Next
            _Refs.Clear()
        End Sub

    End Class

    ''' <summary>Static text.</summary>
    Public Class Label
        Inherits Base

        Public Overrides ReadOnly Property ControlType() As CONTROL_TYPE
            Get
                Return CONTROL_TYPE.LABEL
            End Get
        End Property

    End Class

    ''' <summary>A container of other items (those whose Parent it is).</summary>
    Public Class Panel
        Inherits Base

        Public Overrides ReadOnly Property ControlType() As CONTROL_TYPE
            Get
                Return CONTROL_TYPE.PANEL
            End Get
        End Property

    End Class

    ''' <summary>Shows the value of its source.</summary>
    Public Class Textbox
        Inherits Base

        Public Overrides ReadOnly Property ControlType() As CONTROL_TYPE
            Get
                Return CONTROL_TYPE.TEXTBOX
            End Get
        End Property

    End Class

    ''' <summary>A conditional format of a textbox: when the value meets the comparison, the
    ''' attribute takes the setting (a colour or font converter string, or True/False).</summary>
    Public Class Format

        Public Enum FORMAT_COMPARITOR
            EQUAL_TO = 0
            NOT_EQUAL = 1
            GREATER_THAN_OR_EQUAL_TO = 2
            LESS_THAN_OR_EQUAL_TO = 3
            GREATER_THAN = 4
            LESS_THAN = 5
        End Enum

        Public Enum FORMAT_ATTRIBUTE
            BACKGROUND_COLOR = 0
            FOREGROUND_COLOR = 1
            BORDER_COLOR = 2
            FONT = 3
            VISIBLE = 4
        End Enum

        Public ReadOnly Owner As Base
        Public Comparitor As FORMAT_COMPARITOR
        Public ComparitorValue As Double
        Public Attribute As FORMAT_ATTRIBUTE
        Public AttributeValue As String

        Public Sub New(ByVal Owner As Base, ByVal Comparitor As FORMAT_COMPARITOR, ByVal ComparitorValue As Double, ByVal Attribute As FORMAT_ATTRIBUTE, ByVal AttributeValue As String)
            Me.Owner = Owner
            Me.Comparitor = Comparitor
            Me.ComparitorValue = ComparitorValue
            Me.Attribute = Attribute
            Me.AttributeValue = AttributeValue
        End Sub

    End Class

    ''' <summary>Plots its sources against time, one trace each.</summary>
    Public Class Chart
        Inherits Base

        Public Enum GRID_STYLE
            NONE = 0
            HORIZONTAL = 1
            VERTICAL = 2
            HORIZONTAL_AND_VERTICAL = 3
        End Enum

        Public GridStyle As GRID_STYLE = GRID_STYLE.HORIZONTAL_AND_VERTICAL
        Public GridColour As Color = Color.Gray
        Public AxisFont As New Font("Arial", 8)
        ''' <summary>Milliseconds the X axis spans.</summary>
        Public XAxisSpan As Integer = 10000
        Public XAxisReverse As Boolean
        Public Rotate As Boolean
        Public LegendVisible As Boolean = True
        Public MarkersVisible As Boolean

        Public Sub New()
            MyBase.New(8)
        End Sub

        Public Overrides ReadOnly Property ControlType() As CONTROL_TYPE
            Get
                Return CONTROL_TYPE.CHART
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("GridStyle", GridStyle.ToString)
            X.SetAttribute("GridColour", Store.ToText(GridColour))
            X.SetAttribute("AxisFont", Store.ToText(AxisFont))
            X.SetAttribute("XAxisSpan", XAxisSpan)
            X.SetAttribute("XAxisReverse", XAxisReverse)
            X.SetAttribute("Rotate", Rotate)
            X.SetAttribute("LegendVisible", LegendVisible)
            X.SetAttribute("MarkersVisible", MarkersVisible)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            GridStyle = CType([Enum].Parse(GetType(GRID_STYLE), X.GetAttribute("GridStyle")), GRID_STYLE)
            GridColour = Store.ToColour(X.GetAttribute("GridColour"))
            AxisFont = Store.ToFont(X.GetAttribute("AxisFont"))
            XAxisSpan = CInt(X.GetAttribute("XAxisSpan"))
            XAxisReverse = CBool(X.GetAttribute("XAxisReverse"))
            Rotate = CBool(X.GetAttribute("Rotate"))
            LegendVisible = CBool(X.GetAttribute("LegendVisible"))
            MarkersVisible = CBool(X.GetAttribute("MarkersVisible"))
        End Sub

    End Class

    ''' <summary>A lamp lit while its source's value is not 0.</summary>
    Public Class LED
        Inherits Base

        Public Enum BEZEL_STYLE
            NONE = 0
            RAISED = 1
            SUNKEN = 2
        End Enum

        Public Enum LED_STYLE
            RECTANGLE = 0
            ELLIPSE = 1
            DIAMOND = 2
        End Enum

        Public BezelColour As Color = Color.Gray
        Public BezelStyle As BEZEL_STYLE = BEZEL_STYLE.RAISED
        Public BezelThickness As Byte = 2
        Public Style As LED_STYLE = LED_STYLE.ELLIPSE
        Public ActiveColour As Color = Color.Lime
        Public InactiveColour As Color = Color.DarkGreen
        Public BlinkWhenActive As Boolean

        Public Overrides ReadOnly Property ControlType() As CONTROL_TYPE
            Get
                Return CONTROL_TYPE.LED
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("BezelColour", Store.ToText(BezelColour))
            X.SetAttribute("BezelStyle", BezelStyle.ToString)
            X.SetAttribute("BezelThickness", BezelThickness)
            X.SetAttribute("Style", Style.ToString)
            X.SetAttribute("ActiveColour", Store.ToText(ActiveColour))
            X.SetAttribute("InactiveColour", Store.ToText(InactiveColour))
            X.SetAttribute("BlinkWhenActive", BlinkWhenActive)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            BezelColour = Store.ToColour(X.GetAttribute("BezelColour"))
            BezelStyle = CType([Enum].Parse(GetType(BEZEL_STYLE), X.GetAttribute("BezelStyle")), BEZEL_STYLE)
            BezelThickness = CByte(X.GetAttribute("BezelThickness"))
            Style = CType([Enum].Parse(GetType(LED_STYLE), X.GetAttribute("Style")), LED_STYLE)
            ActiveColour = Store.ToColour(X.GetAttribute("ActiveColour"))
            InactiveColour = Store.ToColour(X.GetAttribute("InactiveColour"))
            BlinkWhenActive = CBool(X.GetAttribute("BlinkWhenActive"))
        End Sub

    End Class

    ''' <summary>An image from a file.</summary>
    Public Class Picture
        Inherits Base

        Public Enum SIZE_MODE
            ORIGINAL = 0
            STRETCHED = 1
            CENTER_IMAGE = 2
            AUTO_SIZE = 3
            TILED = 4
        End Enum

        ''' <summary>The image's file path; blank for none.</summary>
        Public Image As String = ""
        Public SizeMode As SIZE_MODE

        Public Overrides ReadOnly Property ControlType() As CONTROL_TYPE
            Get
                Return CONTROL_TYPE.PICTURE
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Image", Image)
            X.SetAttribute("SizeMode", SizeMode.ToString)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Image = X.GetAttribute("Image")
            SizeMode = CType([Enum].Parse(GetType(SIZE_MODE), X.GetAttribute("SizeMode")), SIZE_MODE)
        End Sub

    End Class

    ''' <summary>A circle, rounded rectangle or line.</summary>
    Public Class Shape
        Inherits Base

        Public Enum SHAPE_TYPE
            CIRCLE = 0
            ROUNDED_RECTANGLE = 1
            HORIZONTAL_LINE = 2
            VERTICAL_LINE = 3
            FREE_LINE = 4
        End Enum

        Public Type As SHAPE_TYPE
        Public LineThickness As Byte = 1
        Public FillColor As Color = Color.White

        Public Overrides ReadOnly Property ControlType() As CONTROL_TYPE
            Get
                Return CONTROL_TYPE.SHAPE
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("ShapeType", Type.ToString)
            X.SetAttribute("LineThickness", LineThickness)
            X.SetAttribute("FillColor", Store.ToText(FillColor))
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Type = CType([Enum].Parse(GetType(SHAPE_TYPE), X.GetAttribute("ShapeType")), SHAPE_TYPE)
            LineThickness = CByte(X.GetAttribute("LineThickness"))
            FillColor = Store.ToColour(X.GetAttribute("FillColor"))
        End Sub

    End Class

    ''' <summary>A button that runs its enabled actions when pressed or when its hot key is.</summary>
    Public Class Button
        Inherits Base

        ''' <summary>Keys.Fn plus Shift/Ctrl/Alt (65536/131072/262144); -1 = none.</summary>
        Public HotKey As Integer = -1
        Public ReadOnly Actions As Action.ActionCollection

        Public Sub New()
            Actions = New Action.ActionCollection(Me)
        End Sub

        Public Overrides ReadOnly Property ControlType() As CONTROL_TYPE
            Get
                Return CONTROL_TYPE.ACTION
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("HotKey", HotKey)
            For Each A As Action.Base In Actions
                Dim E As XmlElement = X.OwnerDocument.CreateElement("Action")
                X.AppendChild(E)
                E.SetAttribute("Type", A.Type.ToString)
                A.WriteXml(E)
            Next
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            HotKey = CInt(X.GetAttribute("HotKey"))
            Actions.Clear()
            For Each E As XmlElement In X.SelectNodes("Action")
                Actions.Add(CType([Enum].Parse(GetType(ACTION_TYPE), E.GetAttribute("Type")), ACTION_TYPE)).ReadXml(E)
            Next
        End Sub

        Friend Overrides Sub Resolve()
            MyBase.Resolve()
            For Each A As Action.Base In Actions
                A.Resolve()
            Next
        End Sub

    End Class

End Namespace
