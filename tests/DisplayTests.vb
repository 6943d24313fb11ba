Imports Zeus_Hardware.Data
Imports PD = Zeus_UI_Comp.Properties.Display
Imports HD = Zeus_Hardware.Display
Imports EDIT = Zeus_UI_Comp.Properties.Base.EDIT_MODE

Public Class DisplayTests

    ''' <summary>
    ''' Every test saves to and reopens this one file in the temp folder.
    ''' </summary>
    Private ReadOnly File As String = IO.Path.Combine(IO.Path.GetTempPath(), "DisplayTests.zpa")

    ''' <summary>A package with an ARINC 429 channel each way (label 203 "ALT" with SDIs and the
    ''' data item "Alt", label 270 with the discrete "Gear Down"; the Tx channel with "Set 1") and a
    ''' page group of two pages.</summary>
    Private Function NewPackage(ByVal H As HW) As HD.Page
        H.Package.[New]("Test")
        For Each C As Zeus_Hardware.A429.BaseChannel In {H.A429_RxChannels.Add("", False), CType(H.A429_TxChannels.Add("", False), Zeus_Hardware.A429.BaseChannel)}
            ' Label 203 is SDI-specified, so a data source can be bound to a single SDI.
            C.Labels(&O203).SDISpecified = True
            C.Labels(&O203).DataItems.Add().Name = "Alt"
            C.Labels(&O270).DataItems.Add().Name = "Gear Down" : C.Labels(&O270).DataItems(0).ConversionType = Zeus_Hardware.CONVERSION_TYPE.DISCRETE
        Next
        H.A429_TxChannels(0).Sets.Add("Set 1", 1)
        Dim G As HD.PageGroup = H.Package.PageGroups.Add("Group 1")
        G.Pages.Add("Page 1", "")
        ' Page 2 is returned, so new page items go on the second page and are read back as
        ' Pages(1).
        Return G.Pages.Add("Page 2", "")
    End Function

    ''' <summary>Saves the package and opens it in a new HW: its first group.</summary>
    Private Function Reopen(ByVal H As HW) As HD.PageGroup
        H.Package.Save(File)
        Dim Again As New HW()
        Assert.Equal(0, Again.Package.Open(File, False))
        ' Only the first group is returned; the tests read its pages by index.
        Return Again.Package.PageGroups(0)
    End Function

    Private Shared Function Panel(Of T As Control)(ByVal F As PD.PageItem, ByVal Tab As Integer) As T
        ' The tab is selected first, as a user would, and the panel is the first control on that
        ' tab page; which panel sits at which index depends on the item type.
        F.tabProperty.SelectedIndex = Tab
        Return CType(F.tabProperty.TabPages(Tab).Controls(0), T)
    End Function

    <Fact>
    Public Sub NewPageGroupGetsItsPages()
        Dim H As New HW()
        NewPackage(H)
        Using F As New PD.PageGroup(EDIT.NEW, H.Package.PageGroups.Add(""))
            F.Show()
            ' The default name counts the new group: one group exists already, so it is Page Group
            ' 2.
            Assert.Equal("Page Group 2", F.ItemName)
            ' Three pages asked for give pages named Page 1 to Page 3.
            F.txtNoPages.Text = "3"
            F.btnOK.PerformClick()
        End Using
        H.Package.Save(File)
        Dim Again As New HW()
        ' The result of Open is not checked here, only the reopened group's pages.
        Again.Package.Open(File, False)
        Assert.Equal({"Page 1", "Page 2", "Page 3"}, Again.Package.PageGroups(1).Pages.Select(Function(P) P.Name))
    End Sub

    <Fact>
    Public Sub NewPageKeepsColoursFontFlagsAndGetsItsTitleLabel()
        Dim H As New HW()
        ' Added with an empty name, the page is read back as Page 3, since the group already has
        ' two pages.
        Dim P As HD.Page = NewPackage(H).PageGroup.Pages.Add("", "")
        Using F As New PD.Page(EDIT.NEW, P, , NewSettings())
            F.Show()
            ' The font button is expected to raise exactly one message box.
            Assert.Single(Answering(Sub() F.btnFont.PerformClick()))
            F.picForeColour.BackColor = Drawing.Color.Yellow : F.picBackColour.BackColor = Drawing.Color.Navy
            ' The font is typed as text; only its size, 14, is checked after reopening.
            F.txtFont.Text = "Arial, 14pt" : F.picCaptionForeColour.BackColor = Drawing.Color.Red
            ' The title label option adds one label item, which takes the page's name as text, the
            ' page's fore colour and location (10, 10).
            F.chkDisplayErrorFlags.Checked = True : F.chkCreatePageTitleLabel.Checked = True
            F.btnOK.PerformClick()
        End Using
        P = Reopen(H).Pages(2)
        Assert.Equal({"Page 3", "Yellow", "Navy", "Red", "14"}, {P.Name, P.ForeColour.Name, P.BackColour.Name, P.CaptionForeColour.Name, CStr(P.Font.Size)})
        Assert.True(P.DisplayErrorFlags)
        Dim T As HD.PageItem.Label = P.PageItems.Single()
        Assert.Equal({"Page Title", "Page 3", "Yellow", "10,10"}, {T.Name, T.Text, T.ForeColour.Name, T.Location.X & "," & T.Location.Y})
    End Sub

    ''' <summary>Data Source tab: channel, label, SDI, item, Add (then stopped at MaxCount); Formatting
    ''' tab: two rows, each comparitor kept as its own FORMAT_COMPARITOR.</summary>
    <Fact>
    Public Sub TextboxKeepsItsA429SourceAndConditionalFormats()
        Dim H As New HW()
        Dim Page As HD.Page = NewPackage(H)
        Using F As New PD.PageItem(EDIT.NEW, Page.PageItems.Add(HD.CONTROL_TYPE.TEXTBOX, ""))
            F.Show()
            Dim D As PD.DataSource = Panel(Of PD.DataSource)(F, 1)
            ' Channel index 0 is ARINC 429 Rx 1.
            D.cboChannel.SelectedIndex = 0
            D.cboA429Label.SelectedItem = H.A429_RxChannels(0).Labels(&O203)
            ' Data item index 2 is the first named item: index 0 is the raw word and 1 the SSM, as
            ' the chart's sources show below.
            D.cboA429SDI.SelectedIndex = 1 : D.cboA429DataItem.SelectedIndex = 2
            D.btnAdd.PerformClick()
            ' One Add reaches the textbox's limit, so Add turns off.
            Assert.False(D.btnAdd.Enabled)
            Assert.Equal("ARINC 429 Rx 1 203 SDI 01 Alt", D.cboDataSources.Text)
            Dim Fm As PD.Formatting = Panel(Of PD.Formatting)(F, 2)
            Dim V As Object = Fm.grdFormats.DataSource
            Dim Ops() As String = {"=", "!=", ">=", "<=", ">", "<"}
            For I As Integer = 0 To 5
                ' Rows 0 to 5 each use a different comparitor, with values 1000 to 1005, so each
                ' comparitor's own enum value can be checked.
                V(I)("Comparitor") = Ops(I) : V(I)("Value") = 1000 + I : V(I)("Attribute") = "Back Colour" : V(I)("Setting") = "Red"
            Next
            ' The seventh row has no Setting, and the reopened item holds only six formats.
            V(6)("Comparitor") = ">" : V(6)("Value") = 2000 : V(6)("Attribute") = "Visible"
            Fm.chkEnableFormatting.Checked = True
            ' The current cell is moved to row 15, away from the rows typed, before OK.
            Fm.grdFormats.CurrentCell = New DataGridCell(15, 1)
            F.btnOK.PerformClick()
        End Using
        Dim T As HD.PageItem.Textbox = Reopen(H).Pages(1).PageItems(0)
        Dim S As Zeus_Hardware.A429.DataSource = T.BoundSources.ActiveBoundSource.DataSource
        ' SDI index 1 is stored as SDI 1.
        Assert.Equal({"A429", "1", "Alt"}, {S.DataSourceType.ToString, CStr(S.SDI), S.DataItem.Name})
        Assert.True(T.FormattingEnabled)
        Assert.Equal({"EQUAL_TO", "NOT_EQUAL", "GREATER_THAN_OR_EQUAL_TO", "LESS_THAN_OR_EQUAL_TO", "GREATER_THAN", "LESS_THAN"}, T.Formats.Select(Function(X) X.Comparitor.ToString))
        ' The sixth row, the less-than one, keeps value 1005, the back-colour attribute as
        ' BACKGROUND_COLOR, and Red.
        Assert.Equal({"1005", "BACKGROUND_COLOR", "Red"}, {CStr(T.Formats(5).ComparitorValue), T.Formats(5).Attribute.ToString, T.Formats(5).AttributeValue})
    End Sub

    <Fact>
    Public Sub LedChartPictureAndShapeKeepTheirPanels()
        Dim H As New HW()
        Dim Page As HD.Page = NewPackage(H)
        Using F As New PD.PageItem(EDIT.NEW, Page.PageItems.Add(HD.CONTROL_TYPE.LED, "Gear"))
            F.Show()
            Dim D As PD.DataSource = Panel(Of PD.DataSource)(F, 1)
            ' Channel index 1 is ARINC 429 Tx 1.
            D.cboChannel.SelectedIndex = 1
            D.cboA429Label.SelectedItem = H.A429_TxChannels(0).Labels(&O270)
            D.btnAdd.PerformClick()
            D.cboA429DataItem.SelectedIndex = 2 ' picked, not updated: OK on another tab updates it
            Dim L As PD.LED = Panel(Of PD.LED)(F, 2)
            ' Bezel style index 2 is read back as SUNKEN and style index 2 as DIAMOND.
            L.picBezelColour.BackColor = Drawing.Color.Blue : L.cboBezelStyle.SelectedIndex = 2 : L.txtBezelThickness.Text = "4"
            L.cboStyle.SelectedIndex = 2 : L.picActiveColour.BackColor = Drawing.Color.Red : L.chkBlinkonActive.Checked = True
            F.btnOK.PerformClick()
        End Using
        ' An ARINC 717 Rx channel and a 1553 channel make the channel list 429 Rx, 429 Tx, 717 Rx,
        ' 1553.
        H.A717_RxChannels.Add("", False) : H.M1553_Channels.Add("", False)
        Using F As New PD.PageItem(EDIT.NEW, Page.PageItems.Add(HD.CONTROL_TYPE.CHART, ""))
            F.Show()
            Dim D As PD.DataSource = Panel(Of PD.DataSource)(F, 1)
            For Each I As Integer In {0, 2, 3} ' 429, 717, 1553: picking a channel picks its first label, word or RT
                D.cboChannel.SelectedIndex = I : D.btnAdd.PerformClick()
            Next
            H.A717_RxChannels(0).WordRate = Zeus_Hardware.A717.WORD_RATE.WR_EXTERNAL ' its sub-frames hold no words
            ' With no words in its sub-frames, the 717 word list is empty.
            D.cboChannel.SelectedIndex = 2 : Assert.Equal(0, D.cboA717Word.Items.Count)
            ' A 64 wps rate is set back before the dialog returns to channel 0.
            H.A717_RxChannels(0).WordRate = Zeus_Hardware.A717.WORD_RATE.WR_64
            D.cboChannel.SelectedIndex = 0
            D.cboA429Label.SelectedItem = H.A429_RxChannels(0).Labels(&O203)
            D.btnAdd.PerformClick()
            ' Data item index 1 is the SSM.
            D.cboA429DataItem.SelectedIndex = 1
            D.btnAdd.PerformClick()
            ' Five sources on a chart still leave Add enabled, unlike a textbox after one.
            Assert.True(D.btnAdd.Enabled)
            Dim C As PD.Chart = Panel(Of PD.Chart)(F, 2)
            ' Grid style index 1 is read back as HORIZONTAL.
            C.cboGridStyle.SelectedIndex = 1 : C.txtXAxisSpan.Text = "20000" : C.chkXAxisReverse.Checked = True : C.chkLegendVisible.Checked = False
            F.btnOK.PerformClick()
        End Using
        Using F As New PD.PageItem(EDIT.NEW, Page.PageItems.Add(HD.CONTROL_TYPE.PICTURE, ""))
            F.Show()
            Dim P As PD.Picture = Panel(Of PD.Picture)(F, 1)
            ' The image path is kept as text, and size mode index 1 reads back as STRETCHED.
            P.txtImage.Text = "/tmp/logo.bmp" : P.cboSizeMode.SelectedIndex = 1
            F.btnOK.PerformClick()
        End Using
        Using F As New PD.PageItem(EDIT.NEW, Page.PageItems.Add(HD.CONTROL_TYPE.SHAPE, ""))
            F.Show()
            Dim S As PD.Shape = Panel(Of PD.Shape)(F, 1)
            ' Shape type index 3 reads back as VERTICAL_LINE.
            S.cboShapeType.SelectedIndex = 3 : S.txtLineThickness.Text = "3" : S.picFillColour.BackColor = Drawing.Color.Green
            F.btnOK.PerformClick()
        End Using
        Dim Items As HD.PageItemCollection = Reopen(H).Pages(1).PageItems
        Dim Led As HD.PageItem.LED = Items(0), Ch As HD.PageItem.Chart = Items(1), Pic As HD.PageItem.Picture = Items(2), Sh As HD.PageItem.Shape = Items(3)
        Assert.Equal({"Blue", "SUNKEN", "4", "DIAMOND", "Red", "True"}, {Led.BezelColour.Name, Led.BezelStyle.ToString, CStr(Led.BezelThickness), Led.Style.ToString, Led.ActiveColour.Name, CStr(Led.BlinkWhenActive)})
        Assert.Equal("ARINC 429 Tx 1 270 Gear Down", Led.BoundSources.ActiveBoundSource.ToString)
        ' Sources keep their order: picking a 429 channel gave label 000, the 717 channel
        ' sub-frame 1 word 001, and the 1553 channel its first command word.
        Assert.Equal({"ARINC 429 Rx 1 000 Raw Word", "ARINC 717 Rx 1 SF1 001 Raw Word", "MIL-STD-1553 1 00  01  Command Word", "ARINC 429 Rx 1 203 Raw Word", "ARINC 429 Rx 1 203 SSM"}, Ch.BoundSources.Select(Function(B) B.ToString))
        Assert.Equal({"HORIZONTAL", "20000", "True", "False"}, {Ch.GridStyle.ToString, CStr(Ch.XAxisSpan), CStr(Ch.XAxisReverse), CStr(Ch.LegendVisible)})
        Assert.Equal({"/tmp/logo.bmp", "STRETCHED"}, {Pic.Image, Pic.SizeMode.ToString})
        Assert.Equal({"VERTICAL_LINE", "3", "Green"}, {Sh.Type.ToString, CStr(Sh.LineThickness), Sh.FillColor.Name})
    End Sub

    ''' <summary>Runs the Action dialog modally on the button, as the host does: Fill sets the panel of
    ''' that kind, then OK, and Cancel if OK left it open. Returns the message boxes' texts, then the
    ''' dialog's result.</summary>
    Private Shared Function AddAction(ByVal Button As HD.PageItem.Button, ByVal Kind As HD.ACTION_TYPE, ByVal Fill As Action(Of Control), Optional ByVal Edited As HD.Action.Base = Nothing) As List(Of String)
        ' EDIT mode is used when an action to edit is passed, NEW otherwise.
        Using F As New PD.Action(If(Edited Is Nothing, Zeus_UI_Comp.Properties.EDIT_MODE.NEW, Zeus_UI_Comp.Properties.EDIT_MODE.EDIT), Button, Edited)
            Dim Seen As New List(Of String)
            ' The work runs in Shown, so ShowDialog is already running its modal loop when OK is
            ' clicked.
            AddHandler F.Shown, Sub()
                                    F.cboAction.SelectedIndex = Kind
                                    ' The form's one IAction panel is the one for the kind just
                                    ' picked.
                                    Fill(F.Controls.OfType(Of IAction)().Single().Control)
                                    Seen.AddRange(Answering(Sub() F.btnOK.PerformClick()))
                                    ' If OK was refused the dialog stays open with no result, so
                                    ' Cancel closes it and ShowDialog returns Cancel.
                                    If F.DialogResult = DialogResult.None Then F.btnCancel.PerformClick()
                                End Sub
            ' The dialog's result name is added after any message box texts.
            Seen.Add(F.ShowDialog().ToString())
            Return Seen
        End Using
    End Function

    <Fact>
    Public Sub ButtonRunsOneActionOfEachKindListedEnabledAndDeletedOnItsPanel()
        Dim H As New HW()
        Dim Page As HD.Page = NewPackage(H)
        Dim Other As HD.PageItem.Base = Page.PageItems.Add(HD.CONTROL_TYPE.LABEL, "Warning")
        Dim B As HD.PageItem.Button = Page.PageItems.Add(HD.CONTROL_TYPE.ACTION, "Go")
        ' Each call adds one action to B, with the kind picked by its ACTION_TYPE value as the
        ' action list's index.
        AddAction(B, HD.ACTION_TYPE.ChangeSet, Sub(C) CType(C, PD.Actions.ChangeSet).optMakeActive.Checked = True)
        ' Page index 1 is Page 2.
        AddAction(B, HD.ACTION_TYPE.Goto_Page, Sub(C) CType(C, PD.Actions.GotoPage).cboPage.SelectedIndex = 1)
        ' An empty command is refused with a Cannot Save Action box, so the dialog ends in Cancel
        ' and the count stays 2.
        Assert.Equal({"Cannot Save Action: OK", "Cancel"}, AddAction(B, HD.ACTION_TYPE.Execute, Sub(C) CType(C, PD.Actions.Execute).txtCommand.Text = ""))
        Assert.Equal(2, B.Actions.Count)
        ' With a command given, OK is accepted with no box.
        Assert.Equal("OK", AddAction(B, HD.ACTION_TYPE.Execute, Sub(C) CType(C, PD.Actions.Execute).txtCommand.Text = "notepad.exe").Single())
        AddAction(B, HD.ACTION_TYPE.CHANGEPAGEITEM, Sub(C) CType(C, PD.Actions.ChangePageItem).chkShow.Checked = False)
        AddAction(B, HD.ACTION_TYPE.SetLogging, Sub(C) CType(C, PD.Actions.SetLogging).optStart.Checked = True)
        AddAction(B, HD.ACTION_TYPE.Change_Data_Item, Sub(C)
                                                          With CType(C, PD.Actions.ChangeDataItem)
                                                              .cboLabel.SelectedItem = H.A429_TxChannels(0).Labels(&O203)
                                                              .cboValue.Text = "500"
                                                          End With
                                                      End Sub)
        ' Editing action 2, the Execute one, into a Go to page removes it from its place and adds
        ' the new action at the end, index 5.
        AddAction(B, HD.ACTION_TYPE.Goto_Page, Sub(C) CType(C, PD.Actions.GotoPage).cboPage.SelectedIndex = 0, B.Actions(2))
        Assert.Equal({"Hide Warning", "Go to page Group 1 / Page 1"}, {B.Actions(2).ToString, B.Actions(5).ToString})
        Using F As New PD.PageItem(EDIT.EDIT, B)
            F.Show()
            Dim P As PD.Button = Panel(Of PD.Button)(F, 1)
            Assert.Equal(6, P.lstActions.Items.Count)
            ' Unchecking item 3, Start logging, disables it.
            P.lstActions.SetItemChecked(3, False)
            P.lstActions.SelectedIndex = 5
            ' Deleting item 5 removes the Go to page 1 action.
            P.btnDelete.PerformClick()
            F.btnOK.PerformClick()
        End Using
        Dim A As HD.Action.ActionCollection = CType(Reopen(H).Pages(1).PageItems(1), HD.PageItem.Button).Actions
        ' Five actions remain in order: the edit removed the Execute action and the delete removed
        ' Go to page 1.
        Assert.Equal({"Activate set Set 1", "Go to page Group 1 / Page 2", "Hide Warning", "Start logging", "Set Alt = 500 in the active set"}, A.Select(Function(X) X.ToString))
        Assert.Equal({True, True, True, False, True}, A.Select(Function(X) X.Enabled))
        ' The change-page-item action keeps the Warning label as its target.
        Assert.Equal("Warning", CType(A(2), HD.Action.ChangePageItem).PageItemToChange.Name)
        Assert.Equal("500", CType(A(4), HD.Action.ChangeDataItem).Value)
    End Sub

End Class
