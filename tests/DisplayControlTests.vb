Imports System.Drawing
Imports Zeus_UI_Comp.Display
Imports Zeus_Hardware.A429
Imports DC = Zeus_UI_Comp.Display.Controls
Imports HD = Zeus_Hardware.Display
Imports DS = Zeus_Hardware.Data.BaseDataSource

''' <summary>The page a host hands the display controls: here a form with only the members they read.</summary>
Friend Class TestPage
    Inherits Form
    Implements IPage, IEditPage

    Public Event SelectedMessageChanged(ByRef Message As IMessage, ByRef DataBusElement As Object) Implements IPage.SelectedMessageChanged
    Public Event BaseFormClosing(ByRef Page As IPage, ByVal e As System.ComponentModel.CancelEventArgs) Implements IPage.BaseFormClosing
    Public Event ViewChanged(ByRef Page As IPage, ByVal View As VIEW_TYPE) Implements IPage.ViewChanged
    Public Event DockedChanged(ByRef Page As IPage, ByVal Docked As Boolean) Implements IPage.DockedChanged
    Public Event FullScreenChanged(ByRef Page As IPage, ByVal FullScreen As Boolean) Implements IPage.FullScreenChanged
    Public Event PageEditModeChanged(ByRef Page As IPage, ByVal EditMode As PAGEEDIT_MODE) Implements IPage.PageEditModeChanged
    Public Event PageKeyDown(ByRef Page As IPage, ByVal e As KeyEventArgs) Implements IPage.KeyDown
    Public Event RefreshMessagesChanged(ByRef Page As IPage, ByRef a As ArrayList) Implements IPage.RefreshMessagesChanged
    ''' <summary>
    ''' Pages start in RUN; the tests switch to DESIGN to check behaviour while editing.
    ''' </summary>
    Public Property EditMode As PAGEEDIT_MODE = PAGEEDIT_MODE.RUN Implements IPage.EditMode
    Public Property DisplayFormat As DISPLAY_FORMAT Implements IPage.DisplayFormat
    Public ReadOnly Property ID As String Implements IPage.ID
    Public ReadOnly Property PageClosing As Boolean Implements IPage.PageClosing
    Public ReadOnly Property Loading As Boolean Implements IPage.Loading
    Public Property FullScreen As Boolean Implements IPage.FullScreen
    Public Property Docked As Boolean Implements IPage.Docked
    Public Property View As VIEW_TYPE Implements IPage.View
    Public Property TableTextSize As TEXT_SIZE Implements IPage.TableTextSize
    ''' <summary>
    ''' Snapping on a 10-pixel grid is what the selection test's expected positions are based on.
    ''' </summary>
    Public Property SnapToGrid As Boolean = True Implements IEditPage.SnapToGrid
    Public Property GridSize As Byte = 10 Implements IEditPage.GridSize

    ''' <summary>
    ''' Initialise does nothing and reports success.
    ''' </summary>
    Public Function Initialise(ByRef HW As HW, ByRef Parent As Form, ByVal ID As String, ByVal DisplayFormat As DISPLAY_FORMAT, ByVal ViewType As VIEW_TYPE, ByVal TableTextSize As TEXT_SIZE) As Boolean Implements IPage.Initialise
        Return True
    End Function

    ''' <summary>
    ''' One empty method serves all six parameterless IPage members.
    ''' </summary>
    Public Sub Nothing1() Implements IPage.RefreshPage, IPage.ClearPage, IPage.Close, IPage.Show, IPage.TestStarted, IPage.TestStopped
    End Sub

    Public Function GetRefreshMessages() As ArrayList Implements IPage.GetRefreshMessages
        Return New ArrayList
    End Function

    ''' <summary>
    ''' The form already has AutoScrollPosition, so the interface member is given another name and
    ''' returns the form's own value.
    ''' </summary>
    Public ReadOnly Property ScrollOrigin As Point Implements IEditPage.AutoScrollPosition
        Get
            Return AutoScrollPosition
        End Get
    End Property

    ''' <summary>
    ''' The form is its own canvas and edit form, so placed controls and selectors all sit in its
    ''' Controls.
    ''' </summary>
    Public ReadOnly Property Canvas As Control Implements IEditPage.Canvas
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property EditForm As Form Implements IEditPage.Form
        Get
            Return Me
        End Get
    End Property

    ''' <summary>Places C on the page for the item, as the host does.</summary>
    Public Function Place(Of T As DC.Base)(ByVal C As T, ByVal Item As HD.PageItem.Base) As T
        ' Location and size are taken from the page item before the control is added to the page
        ' and initialised with it.
        C.Location = Item.Location : C.Size = Item.Size
        Controls.Add(C)
        C.Initialise(Me, Item)
        Return C
    End Function

End Class

Public Class DisplayControlTests

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so each test gets a fresh HW.
    ''' </summary>
    Private H As New HW()

    ''' <summary>A page of an ARINC 429 package whose Tx channel sends label 203 (Alt 1500) and
    ''' label 270 (the Gear bit set) to the Rx channel while the device is open.</summary>
    Private Function NewPage() As HD.Page
        H.Package.[New]("Test")
        Dim Rx As RxChannel = H.A429_RxChannels.Add("", False), Tx As TxChannel = H.A429_TxChannels.Add("", False)
        For Each C As BaseChannel In {Rx, CType(Tx, BaseChannel)}
            With C.Labels(&O203).DataItems.Add()
                ' 19 bits from MSB bit 29 end at bit 11, and with the MSB weighing 2^18 the LSB
                ' weighs 1, so a value shifted left 10 places (into bit 11) reads back unchanged.
                .MSBPos = 29 : .Length = 19 : .MSBWeight = 2 ^ 18 : .ConversionType = CONVERSION_TYPE.BINARY_UNSIGNED : .Precision = 0
            End With
            With C.Labels(&O270).DataItems.Add()
                ' The discrete sits at bit 11, the one bit set in the second word.
                .MSBPos = 11 : .Length = 1 : .ConversionType = CONVERSION_TYPE.DISCRETE
            End With
        Next
        Dim S As [Set] = Tx.Sets.Add("Set 1", 1)
        ' The first word is 1500 in bits 11 to 29 with bits 30 and 31 set, the second has only bit
        ' 11 set; each carries its label in the low byte.
        For Each W As Long In {&H60000000L Or (1500L << 10) Or &O203, (1L << 10) Or &O270}
            ' The label is taken back from the low byte of the word.
            Dim T As TransmitItem = S.TransmitItems.Add(Tx.Labels(CInt(W And &HFF)), SDI_VALUES.SDI_00, SSM_VALUES.SSM_00, 0)
            ' The SSM passed is the word shifted down 29 places: 3 for the altitude word, 0 for
            ' the gear word.
            T.SetValue(W, CType(W >> 29, SSM_VALUES), TX_PARITY.GOOD)
            ' Each transmit item gets a step in the first minor cycle, so the set sends both
            ' words.
            S.MinorCycles(0).SequenceItems.Add().TransmitItem = T
        Next
        Tx.MakeActiveSet(1)
        ' A page in the same package is returned, so page items can bind to the Rx channel's
        ' labels.
        Return H.Package.PageGroups.Add("Group 1").Pages.Add("Page 1", "")
    End Function

    ''' <summary>
    ''' True picks the label's first data item with no SDI, and False the label's whole value, which
    ''' the raw-word checks use.
    ''' </summary>
    Private Function Source(ByVal Label As Integer, Optional ByVal Item As Boolean = True) As DS
        Dim L As Label = H.A429_RxChannels(0).Labels(Label)
        Return If(Item, L.DataItems(0).Value(SDI_VALUES.NONE), L.Value)
    End Function

    ''' <summary>Runs the simulated device long enough for the words to arrive, then Check.</summary>
    Private Sub Live(ByVal Check As Action)
        ' The device gets 300 ms to deliver both words before Check runs; the Finally closes it
        ' and puts the shared FreshThreshold, which one test lowers, back to 4000 so later tests
        ' start from the same value.
        H.ActiveDevice.Open()
        Try
            Threading.Thread.Sleep(300)
            Check()
        Finally
            H.ActiveDevice.Close(False)
            DS.FreshThreshold = 4000
        End Try
    End Sub

    <Fact>
    Public Sub TextboxShowsItsValueInEachDisplayFormatAndTurnsRedPast1000()
        Dim P As HD.Page = NewPage()
        Dim Alt As HD.PageItem.Base = P.PageItems.Add(HD.CONTROL_TYPE.TEXTBOX, "Alt"), Raw As HD.PageItem.Base = P.PageItems.Add(HD.CONTROL_TYPE.TEXTBOX, "Raw")
        ' Alt shows the decoded data item of label 203, and Raw the whole word of label 270.
        Alt.BoundSources.Add(Source(&O203), 0) : Raw.BoundSources.Add(Source(&O270, False), 0)
        Alt.FormattingEnabled = True
        ' Greater than 1000 turns the background red, which 1500 meets.
        Alt.Formats.Add(New HD.PageItem.Format(Alt, HD.PageItem.Format.FORMAT_COMPARITOR.GREATER_THAN, 1000, HD.PageItem.Format.FORMAT_ATTRIBUTE.BACKGROUND_COLOR, "Red"))
        Using Page As New TestPage
            Dim A As DC.TextBox = Page.Place(New DC.TextBox, Alt), R As DC.TextBox = Page.Place(New DC.TextBox, Raw)
            Live(Sub()
                     Dim Seen As New List(Of String)
                     A.RefreshValue(False)
                     ' Each format is set on the page before the raw box is refreshed, so the
                     ' caption shows the word in that format.
                     For Each F As DISPLAY_FORMAT In {DISPLAY_FORMAT.DEC, DISPLAY_FORMAT.HEX, DISPLAY_FORMAT.BIN}
                         Page.DisplayFormat = F
                         R.RefreshValue(False)
                         Seen.Add(R.Caption)
                     Next
                     Assert.Equal({"1500", "Red"}, {A.Caption, A.BackColor.Name})
                     ' The gear word is 1 << 10 with label 270 (octal, 184 decimal) in the low
                     ' byte: 1024 + 184 = 1208, hex 4B8, shown padded to four bytes in hex and 32
                     ' bits in binary.
                     Assert.Equal({"1208", "00 00 04 B8", "0000 0000 0000 0000 0000 0100 1011 1000"}, Seen)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TextboxFadesWhenNoNewDataArrivesAndBlanksWhenItsSourceIsInvalid()
        Dim P As HD.Page = NewPage()
        Dim Alt As HD.PageItem.Base = P.PageItems.Add(HD.CONTROL_TYPE.TEXTBOX, "Alt"), None As HD.PageItem.Base = P.PageItems.Add(HD.CONTROL_TYPE.TEXTBOX, "None")
        ' Label 206 has no transmit item, so the None box's source never receives data.
        Alt.BoundSources.Add(Source(&O203), 0) : None.BoundSources.Add(Source(&O206, False), 0)
        Using Page As New TestPage
            Dim A As DC.TextBox = Page.Place(New DC.TextBox, Alt), N As DC.TextBox = Page.Place(New DC.TextBox, None)
            ' A caption set before the refresh lets the blanking be seen.
            N.Caption = "x"
            Live(Sub()
                     A.RefreshValue(False) : N.RefreshValue(False)
                     ' Fresh data leaves A's fore colour at its original colour.
                     Assert.Equal({"1500", "", A.OriginalForeColor.ToArgb().ToString}, {A.Caption, N.Caption, A.ForeColor.ToArgb().ToString})
                     ' A 100 ms threshold and a stopped Tx channel let the data go stale within
                     ' the 300 ms wait.
                     DS.FreshThreshold = 100
                     H.A429_TxChannels(0).Enabled = False
                     Threading.Thread.Sleep(300)
                     A.RefreshValue(False)
                     Dim Once As Color = A.ForeColor
                     A.RefreshValue(False)
                     ' The value stays 1500 while the red component is 52 after the first stale
                     ' refresh and 94 after the second.
                     Assert.Equal({"1500", "52", "94"}, {A.Caption, CStr(Once.R), CStr(A.ForeColor.R)})
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub LedLightsWhileItsBitIsSetAndBlinksWhenSetTo()
        Dim P As HD.Page = NewPage()
        Dim Item As HD.PageItem.LED = P.PageItems.Add(HD.CONTROL_TYPE.LED, "Gear")
        Item.BlinkWhenActive = True
        Item.BoundSources.Add(Source(&O270), 0)
        ' The word's SSM (format 1) is 0 while its raw value is not.
        Dim Ssm As HD.PageItem.LED = P.PageItems.Add(HD.CONTROL_TYPE.LED, "SSM")
        Ssm.BoundSources.Add(Source(&O270, False), 1)
        Using Page As New TestPage
            Dim L As DC.LED = Page.Place(New DC.LED, Item), S As DC.LED = Page.Place(New DC.LED, Ssm)
            ' The LED control hosts an Iocomp Led as its first child, whose value and blinker are
            ' read directly.
            Dim Lamp As Iocomp.Instrumentation.Standard.Led = L.Controls(0)
            L.RefreshValue(False)
            ' Before the device opens no word has arrived, so the lamp is off.
            Assert.False(Lamp.Value.AsBoolean)
            Live(Sub()
                     L.RefreshValue(False) : S.RefreshValue(False)
                     Assert.True(Lamp.Value.AsBoolean And Lamp.BlinkerEnabled)
                     Assert.False(CType(S.Controls(0), Iocomp.Instrumentation.Standard.Led).Value.AsBoolean)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ChartDrawsOneTracePerSourceAndKeysSwitchTheActiveTrace()
        Dim P As HD.Page = NewPage()
        Dim Item As HD.PageItem.Chart = P.PageItems.Add(HD.CONTROL_TYPE.CHART, "Chart")
        Item.Size = New Size(400, 300) : Item.XAxisSpan = 5000
        ' A Nothing source gives no trace: the plot is expected to have two channels for the three
        ' sources.
        Item.BoundSources.Add(Source(&O203), 0) : Item.BoundSources.Add(Source(&O270), 0) : Item.BoundSources.Add(Nothing, 0)
        Using Page As New TestPage
            Dim C As DC.Chart = Page.Place(New DC.Chart, Item)
            Dim Plot As Iocomp.Instrumentation.Plotting.Plot = C.Controls(0)
            Assert.Equal({"2", "5000", "False"}, {CStr(Plot.Channels.Count), CStr(C.XAxisSpan), CStr(C.XAxisReverse)})
            ' One refresh while the device is live adds a first point to each trace.
            Live(Sub() C.RefreshValue(False))
            ' The first points are the altitude 1500 and the gear bit 1.
            Assert.Equal({1500.0, 1.0}, Plot.Channels.Select(Function(T) T.DataCollection.Item(0).Y))
            For Each K As Char In "12"
                ' Pressing the digit N makes source N - 1 the active one.
                Raise(Plot, "OnKeyPress", New KeyPressEventArgs(K))
                Assert.Equal(Val(K) - 1, Item.BoundSources.IndexOf(Item.BoundSources.ActiveBoundSource))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub LabelEditsItsTextInPlace()
        Dim Item As HD.PageItem.Base = NewPage().PageItems.Add(HD.CONTROL_TYPE.LABEL, "Title")
        Using Page As New TestPage
            Dim L As DC.Label = Page.Place(New DC.Label, Item)
            ' EditStart puts an editing control at Controls(0); EditEnd writes its text to both
            ' the page item and the label and removes it, leaving no child.
            L.EditStart()
            L.Controls(0).Text = "Altitude"
            L.EditEnd()
            Assert.Equal({"Altitude", "Altitude", "0"}, {Item.Text, L.Text, CStr(L.Controls.Count)})
        End Using
    End Sub

    <Fact>
    Public Sub PanelClearsItsControls()
        Dim P As HD.Page = NewPage()
        Using Page As New TestPage
            Dim Panel As DC.Panel = Page.Place(New DC.Panel, P.PageItems.Add(HD.CONTROL_TYPE.PANEL, ""))
            Dim T As New DC.TextBox With {.Caption = "1500"}
            Panel.Controls.Add(T)
            ' Clear is expected to blank the caption of a text box placed inside the panel.
            Panel.Clear()
            Assert.Equal("", T.Caption)
        End Using
    End Sub

    ''' <summary>Draws C as the page shows it; whether each point has the colour.</summary>
    Private Shared Function Drawn(ByVal C As Control, ByVal Colour As Color, ByVal ParamArray XY() As Integer) As Boolean()
        ' The bitmap is the control's size, and points come as x, y pairs, so an XY of 2n values
        ' gives n results.
        Using B As New Bitmap(C.Width, C.Height)
            C.DrawToBitmap(B, New Rectangle(0, 0, C.Width, C.Height))
            Return Enumerable.Range(0, XY.Length \ 2).Select(Function(I) B.GetPixel(XY(2 * I), XY(2 * I + 1)).ToArgb() = Colour.ToArgb()).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub PictureDrawsItsImageCentredOrTakesItsSize()
        Dim Item As HD.PageItem.Picture = NewPage().PageItems.Add(HD.CONTROL_TYPE.PICTURE, "")
        Item.Size = New Size(41, 21)
        Dim Image As New Bitmap(9, 5)
        Using G As Graphics = Graphics.FromImage(Image)
            G.Clear(Color.Red)
        End Using
        Using Page As New TestPage
            ' The 9 x 5 image is expected to cover x 15 to 23 and y 7 to 11; the points one pixel
            ' outside, at x 14 and x 24, are not red.
            Dim Pic As DC.Picture = Page.Place(New DC.Picture With {.Image = Image, .SizeMode = HD.PageItem.Picture.SIZE_MODE.CENTER_IMAGE}, Item)
            Assert.Equal({True, True, False, False}, Drawn(Pic, Color.Red, 15, 7, 23, 11, 14, 7, 24, 11))
            Item.SizeMode = HD.PageItem.Picture.SIZE_MODE.AUTO_SIZE
            Pic.SizeMode = Item.SizeMode
            ' Drawing once with no points paints the control in its new mode before its size is
            ' read.
            Drawn(Pic, Color.Red)
            ' Auto size makes the control 11 x 7, two pixels larger than the 9 x 5 image each way,
            ' and allows no resizing.
            Assert.Equal({"11", "7", "NONE"}, {CStr(Pic.Width), CStr(Pic.Height), Pic.ResizeAllowed.ToString})
        End Using
    End Sub

    <Fact>
    Public Sub ShapeDrawsItsFillAndLinesResizeAlongTheirLength()
        Dim Item As HD.PageItem.Shape = NewPage().PageItems.Add(HD.CONTROL_TYPE.SHAPE, "")
        Item.Size = New Size(60, 40)
        Using Page As New TestPage
            Dim S As DC.Shape = Page.Place(New DC.Shape With {.Type = Item.Type, .FillColor = Color.Yellow}, Item)
            ' The centre (30, 20) is filled yellow while the corner pixel (1, 1) is not.
            Assert.Equal({True, False}, Drawn(S, Color.Yellow, 30, 20, 1, 1))
            Item.Type = HD.PageItem.Shape.SHAPE_TYPE.VERTICAL_LINE
            ' Changing only the item's type changes the control's resize direction: a vertical
            ' line resizes only vertically.
            Assert.Equal(DC.RESIZE_TYPE.VERTICAL, S.ResizeAllowed)
        End Using
    End Sub

    <Fact>
    Public Sub ButtonDrawsPressedWhileHeldOnARunningPage()
        Dim Item As HD.PageItem.Base = NewPage().PageItems.Add(HD.CONTROL_TYPE.ACTION, "")
        Using Page As New TestPage
            Dim B As DC.Button = Page.Place(New DC.Button, Item)
            ' LightLight of the back colour is expected at (2, 2) while the button is up.
            Dim Light As Color = ControlPaint.LightLight(B.BackColor), Press As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
            Dim Up() As Boolean = Drawn(B, Light, 2, 2)
            Raise(B, "OnMouseDown", Press)
            Dim Held() As Boolean = Drawn(B, Light, 2, 2)
            Raise(B, "OnMouseUp", Press)
            Page.EditMode = PAGEEDIT_MODE.DESIGN
            ' In DESIGN mode a press is not drawn as held, so the third check finds the light
            ' colour again.
            Raise(B, "OnMouseDown", Press)
            Assert.Equal({True, False, True}, Up.Concat(Held).Concat(Drawn(B, Light, 2, 2)))
        End Using
    End Sub

    ''' <summary>Drags the selection from the frame of the first selector by (DX, DY).</summary>
    Private Shared Sub Drag(ByVal Group As SelectorGroup, ByVal DX As Integer, ByVal DY As Integer)
        ' Every drag starts at (40, 4) on the first selector, so moving it moves the whole
        ' selection.
        Dim S As Selector = Group.Selectors(0)
        S.Selector_MouseDown(S, New MouseEventArgs(MouseButtons.Left, 1, 40, 4, 0))
        For Each Fraction As Integer In {0, 1, 2}
            ' Fraction runs 0, 1 and 2, so the move goes through no offset, half the offset and
            ' the full offset over several events.
            S.Selector_MouseMove(S, New MouseEventArgs(MouseButtons.Left, 0, 40 + DX * Fraction \ 2, 4 + DY * Fraction \ 2, 0))
        Next
        S.Selector_MouseUp(S, New MouseEventArgs(MouseButtons.Left, 1, 40 + DX, 4 + DY, 0))
    End Sub

    <Fact>
    Public Sub SelectionMovesSnappedToTheGridAndClampedToThePage()
        Dim P As HD.Page = NewPage()
        ' Design mode and a 600 x 400 client area give the selectors a page to snap and clamp
        ' against.
        Using Page As New TestPage With {.ClientSize = New Size(600, 400), .EditMode = PAGEEDIT_MODE.DESIGN}
            Page.Show()
            Dim Items = {P.PageItems.Add(HD.CONTROL_TYPE.SHAPE, ""), P.PageItems.Add(HD.CONTROL_TYPE.SHAPE, "")}
            Items(0).Location = New Point(20, 60) : Items(1).Location = New Point(200, 100)
            Dim Group As New SelectorGroup(Page)
            For Each I As HD.PageItem.Base In Items
                Group.Add(Page.Place(New DC.Shape, I))
            Next
            ' Both items move by one snapped offset: 20 + 57 = 77 and 60 + 51 = 111 snap to 80 and
            ' 110 on the 10-pixel grid, so the second item goes from (200, 100) to (260, 150).
            Drag(Group, 57, 51)
            Assert.Equal({New Point(80, 110), New Point(260, 150)}, Group.Selectors.Cast(Of Selector).Select(Function(S) S.Control.Location))
            Drag(Group, -300, -300)
            ' The first item stops at (10, 10), and the second keeps its offset, moving by the
            ' same (-70, -100).
            Assert.Equal({New Point(10, 10), New Point(190, 50)}, Group.Selectors.Cast(Of Selector).Select(Function(S) S.Control.Location))
            Dim Sel As Selector = Group.Selectors(0), First As DC.Base = Sel.Control
            Sel.Control = Group.Selectors(1).Control ' the item it held no longer drives it
            ' Mouse events on the first control move nothing, since its selector now holds the
            ' other control, which stays at (190, 50).
            Raise(First, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            For Each X As Integer In {30, 60}
                Raise(First, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, X, 5, 0))
            Next
            Raise(First, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 60, 5, 0))
            Assert.Equal(New Point(190, 50), Sel.Control.Location)
            ' The selector gets its control back before the group is locked.
            Sel.Control = First
            Group.SetLocked(True)
            ' A locked group ignores the drag, leaving the first item at (10, 10).
            Drag(Group, 100, 100)
            Assert.Equal(New Point(10, 10), Group.Selectors(0).Control.Location)
            Group.DeleteSelection()
            ' Deleting removes the items from the page model and every control from the form.
            Assert.Equal({0, 0}, {P.PageItems.Count, Page.Controls.Count})
        End Using
    End Sub

End Class
