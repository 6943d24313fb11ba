Imports System.Drawing.Design
Imports System.ComponentModel

Namespace Properties.Display
''' <summary>
''' Designed to allow user to edit general page item information
''' </summary>
Public Class PageItem

    ''' <summary>
    ''' Values are tab indices, not distinct ids. General is always 0. The first type-specific tab
    ''' that SetProperties adds lands at 1 (Data Source, Actions, Shape or Picture). The second
    ''' lands at 2 (Formatting, Chart or LED). Changing the add order in SetProperties breaks these
    ''' values.
    ''' </summary>
    Public Enum TAB_PAGES
        GENERAL = 0
        DATASOURCE = 1
        ACTION = 1
        SHAPE = 1
        PICTURE = 1
        CHART = 2
        LED = 2
        FORMATTING = 2 ' Data Source + 1
    End Enum

    Private _PageItem As Zeus_Hardware.Display.PageItem.Base
    Private _MultiSelect As Boolean = False

    Public Sub New(ByVal EditMode As EDIT_MODE, _
                   ByVal PageItem As Zeus_Hardware.Display.PageItem.Base, _
                   Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL, _
                   Optional ByVal MultiSelect As Boolean = False)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        If PageItem Is Nothing Then
            ' A missing page item closes the form before any field is read.
            ErrorClose(EditMode)
        Else
            ' Assign local to global
            _PageItem = PageItem

            ' Initialise using base function
            Initialise(EditMode, "Page Item")

            ' Set menu item, tabs and groups visible/invisible
            If EditMode = EDIT_MODE.EDIT And MultiSelect Then
                ' Remove tabs
                For I As Integer = tabProperty.TabCount - 1 To 1 Step -1
                    ' Counts down so that each RemoveAt leaves the lower indices unchanged. Only
                    ' General remains for a multi-select.
                    tabProperty.TabPages.RemoveAt(I)
                Next
                ' Name
                txtName.Visible = False
                ItemNameEnabled = False
                ' The last image in imlIcon is the multi-select icon. For a single item, the icon
                ' is picked by ControlType as the index, so the image order must follow
                ' CONTROL_TYPE.
                ItemIcon = imlIcon.Images(imlIcon.Images.Count - 1)
                ' General tab
                grpBehaviour.Visible = False
                txtText.Visible = False
                Label3.Visible = False
                cboTextAlign.Visible = False
                Label6.Visible = False
                ' Titlebar
                Me.Text = Me.Text + " - Multi Select"
                ' Assign multi select flag
                _MultiSelect = True
            Else
                ' Page item menu item
                ItemIcon = imlIcon.Images(PageItem.ControlType)

                ' Select correct page
                tabProperty.SelectedIndex = Tab

            End If
        End If

    End Sub

#Region "Properties"

    Public Overrides ReadOnly Property Item() As Object
        Get
            Return _PageItem
        End Get
    End Property

#End Region

#Region " Methods "

    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
        ' Actions on tab select here
        Select Case tabProperty.SelectedIndex
            Case 0
                ' General
            Case 1
                ' Properties
        End Select
    End Sub

    ''' <summary>
    ''' Late-bound access to sender.BackColor. The swatch's BackColor is the stored colour that
    ''' OnSave reads back.
    ''' </summary>
    Private Sub picColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBorderColour.Click, picForeColour.Click
        ' Display a colour dialog and assign the
        ' selected colour to the backcolour of the button
        Dim c As New ColorDialog
        Dim cc As New ColorConverter

        ' Ensure currently selected colour shows up
        c.Color = sender.BackColor

        If c.ShowDialog = DialogResult.OK Then
            ' Change colour
            sender.BackColor = c.Color
        End If

    End Sub

    ''' <summary>
    ''' Only the left button opens the dialog. The right button is left to the Transparent context
    ''' menu.
    ''' </summary>
    Private Sub picBackColour_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBackColour.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Display a colour dialog and assign the
            ' selected colour to the backcolour of the button
            Dim c As New ColorDialog
            Dim cc As New ColorConverter

            ' Ensure currently selected colour shows up
            c.Color = sender.BackColor

            If c.ShowDialog = DialogResult.OK Then
                ' Change colour
                picBackColour.Image = Nothing
                sender.BackColor = c.Color
            End If
        End If

    End Sub

    ''' <summary>
    ''' The check mark is worked out on each popup from the Image, so it always reflects the current
    ''' transparency state.
    ''' </summary>
    Private Sub mnuBackColour_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBackColour.Popup
        If Not picBackColour.Image Is Nothing Then
            mnuTransparent.Checked = True
        Else
            mnuTransparent.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Checked here is the state before the click, so the click toggles it. Clearing the image
    ''' leaves the previous BackColor in place as the colour.
    ''' </summary>
    Private Sub mnuTransparent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTransparent.Click
        If mnuTransparent.Checked = True Then
            picBackColour.Image = Nothing
        Else
            picBackColour.Image = picTransparent.Image
        End If
    End Sub

    ''' <summary>
    ''' txtFont is read-only and only ever filled by FontConverter.ConvertToString, so its text can
    ''' be converted back into a font.
    ''' </summary>
    Private Sub btnFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPageItemCaptionFont.Click
        ' Display a font dialog and assign the
        ' selected font to the selected control's
        ' font property, also send font dialog text
        ' to the respective control's text property
        Dim f As New FontDialog
        Dim fc As New FontConverter

        ' Ensure currently selected font shows up
        f.Font = fc.ConvertFromString(txtFont.Text)

        If f.ShowDialog = DialogResult.OK Then
            txtFont.Text = fc.ConvertToString(f.Font)
        End If

    End Sub

    Private Sub txtBorderWidth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBorderWidth.Validating
        ' Border width must lie between 0 and 10. OnSave converts it with CByte, which relies on
        ' this check having passed.
        e.Cancel = NotWithinRange(sender, "Border Width", 0D, 10D, 0D)
    End Sub

    Private Sub txtBorderWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBorderWidth.KeyPress
        e.Handled = LimitEntry(sender.Text, e.KeyChar, True, True)
    End Sub

    ''' <summary>
    ''' Fills the General tab from the page item and builds the type tabs. Notes is removed and
    ''' added again so that it stays last, behind the type tabs.
    ''' </summary>
    Private Sub SetProperties()
        ' Get font converter
        Dim fc As New FontConverter

        ' Setup general
        lblNumber.Text = _PageItem.Number
        ' For example, TEXTBOX is shown as "Textbox".
        lblType.Text = StrConv(_PageItem.ControlType.ToString, VbStrConv.ProperCase)

        ' Setup general/appearance
        If _PageItem.BackColour.Equals(Color.Transparent) Then
            ' A transparent back colour is shown as the checkerboard image, because a swatch
            ' BackColor cannot show it.
            picBackColour.Image = picTransparent.Image
        Else
            picBackColour.Image = Nothing
            picBackColour.BackColor = _PageItem.BackColour
        End If
        picForeColour.BackColor = _PageItem.ForeColour
        picBorderColour.BackColor = _PageItem.BorderColour
        txtBorderWidth.Text = _PageItem.BorderWidth
        txtFont.Text = fc.ConvertToString(_PageItem.Font)
        txtText.Text = _PageItem.Text
        cboTextAlign.SelectedIndex = GetTextAlignIndex(_PageItem.TextAlign)

        ' Setup general/behaviour
        txtTabIndex.Text = _PageItem.TabIndex
        ' Labels, pictures and shapes take no keyboard focus, so their tab stop and tab index
        ' fields are hidden.
        If (_PageItem.ControlType = Zeus_Hardware.Display.CONTROL_TYPE.LABEL) Or _
            (_PageItem.ControlType = Zeus_Hardware.Display.CONTROL_TYPE.PICTURE) Or _
            (_PageItem.ControlType = Zeus_Hardware.Display.CONTROL_TYPE.SHAPE) Then
            chkTabStop.Visible = False
            Label4.Visible = False
            txtTabIndex.Visible = False
        Else
            chkTabStop.Checked = _PageItem.TabStop
            txtTabIndex.Text = _PageItem.TabIndex
        End If
        chkEnabled.Checked = _PageItem.Enabled
        chkVisible.Checked = _PageItem.Visible

        ' Remove generic page now ...
        tabProperty.TabPages.Remove(tabNotes)

        ' ... and add type specific properties page here
        Select Case _PageItem.ControlType
            Case Zeus_Hardware.Display.CONTROL_TYPE.ACTION
                ' Type specific properties tabpage
                tabProperty.TabPages.Add(GetNewTabPage("Actions", New Button(_PageItem)))

            ' A textbox gets Data Source at index 1 and Formatting at index 2. OnSave reads them
            ' back by these indices.
            Case Zeus_Hardware.Display.CONTROL_TYPE.TEXTBOX
                ' Add data source page
                tabProperty.TabPages.Add(GetNewTabPage("Data Source", New DataSource(_PageItem.Page.PageGroup.HW, _PageItem.BoundSources)))

                ' Add formatting page
                tabProperty.TabPages.Add(GetNewTabPage("Formatting", New Formatting(_PageItem)))

            Case Zeus_Hardware.Display.CONTROL_TYPE.SHAPE
                ' Type specific properties tabpage
                tabProperty.TabPages.Add(GetNewTabPage("Shape", New Shape(_PageItem)))

            Case Zeus_Hardware.Display.CONTROL_TYPE.PICTURE
                ' Type specific properties tabpage
                tabProperty.TabPages.Add(GetNewTabPage("Picture", New Picture(_PageItem)))

            Case Zeus_Hardware.Display.CONTROL_TYPE.CHART
                ' Add data source page
                tabProperty.TabPages.Add(GetNewTabPage("Data Source", New DataSource(_PageItem.Page.PageGroup.HW, _PageItem.BoundSources)))

                ' Type specific properties tabpage
                tabProperty.TabPages.Add(GetNewTabPage("Chart", New Chart(_PageItem)))

            Case Zeus_Hardware.Display.CONTROL_TYPE.LED
                ' Add data source page
                tabProperty.TabPages.Add(GetNewTabPage("Data Source", New DataSource(_PageItem.Page.PageGroup.HW, _PageItem.BoundSources)))

                ' Type specific properties tabpage
                tabProperty.TabPages.Add(GetNewTabPage("LED", New LED(_PageItem)))

        End Select

        ' Readd generic page here to get correct display (last)
        tabProperty.TabPages.Add(tabNotes)

    End Sub

    ''' <summary>
    ''' Builds a tab page with its single child at index 0, which OnSave and
    ''' DisableRestrictedControls reach through Controls(0). With no child, the page is left empty.
    ''' </summary>
    Private Function GetNewTabPage(ByVal Name As String, ByVal ChildControl As Control) As TabPage
        Dim t As New TabPage(Name)

        t.BackColor = SystemColors.ControlLightLight
        If Not ChildControl Is Nothing Then
            ChildControl.Location = New Point(16, 48)
            ChildControl.Size = New Size(304, 264)
            t.Controls.Add(ChildControl)
        End If

        Return t
    End Function

    ''' <summary>
    ''' The order must match the items in cboTextAlign, TopLeft through BottomRight. An alignment
    ''' not listed returns 0, which selects Top Left.
    ''' </summary>
    Private Function GetTextAlignIndex(ByVal Align As ContentAlignment) As Integer
        ' Converts a text alignment into its list index
        Select Case Align
            Case ContentAlignment.TopLeft
                Return 0
            Case ContentAlignment.TopCenter
                Return 1
            Case ContentAlignment.TopRight
                Return 2
            Case ContentAlignment.MiddleLeft
                Return 3
            Case ContentAlignment.MiddleCenter
                Return 4
            Case ContentAlignment.MiddleRight
                Return 5
            Case ContentAlignment.BottomLeft
                Return 6
            Case ContentAlignment.BottomCenter
                Return 7
            Case ContentAlignment.BottomRight
                Return 8
        End Select
    End Function

    ''' <summary>
    ''' This is the inverse of GetTextAlignIndex and must keep the same order.
    ''' </summary>
    Private Function GetTextAlignValue(ByVal Index As Integer) As ContentAlignment
        ' Converts a list index into its text alignment
        Select Case Index
            Case 0
                Return ContentAlignment.TopLeft
            Case 1
                Return ContentAlignment.TopCenter
            Case 2
                Return ContentAlignment.TopRight
            Case 3
                Return ContentAlignment.MiddleLeft
            Case 4
                Return ContentAlignment.MiddleCenter
            Case 5
                Return ContentAlignment.MiddleRight
            Case 6
                Return ContentAlignment.BottomLeft
            Case 7
                Return ContentAlignment.BottomCenter
            Case 8
                Return ContentAlignment.BottomRight
        End Select
    End Function

#End Region

#Region " Base Class Implementation "

    ''' <summary>
    ''' An unnamed item is shown under the text of its ToString until the user names it.
    ''' </summary>
    Protected Overrides Sub InitialiseProperties()
        ' Name
        If _PageItem.Name = "" Then ItemName = _PageItem.ToString

        ' Everything else
        SetProperties()
    End Sub

    ''' <summary>
    ''' Loads the stored name and notes before the shared field setup.
    ''' </summary>
    Protected Overrides Sub LoadProperties()
        ' Name
        ItemName = _PageItem.Name

        ctlNotes.Comment = _PageItem.Comment

        ' Everything else
        SetProperties()
    End Sub

#End Region

#Region " Save/Apply "

    ''' <summary>
    ''' Fields are saved in the order General, type tabs, Notes. Text-to-number conversions assume
    ''' that validation has already passed.
    ''' </summary>
    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)
        ' Get a new font converter
        Dim fc As New FontConverter

        ' Set the pageitem's properties with values from the general page
        _PageItem.Name = ItemName
        If picBackColour.Image Is Nothing Then
            _PageItem.BackColour = picBackColour.BackColor
        Else
            _PageItem.BackColour = Color.Transparent
        End If
        _PageItem.ForeColour = picForeColour.BackColor
        _PageItem.BorderColour = picBorderColour.BackColor
        _PageItem.BorderWidth = CByte(txtBorderWidth.Text)
        _PageItem.Font = fc.ConvertFromString(txtFont.Text)
        ' In multi-select the text, alignment, behaviour and type tabs are hidden or removed, so
        ' only the shared appearance values are written.
        If _MultiSelect Then Exit Sub ' Multi-select finishes here

        ' Setup general/appearance
        _PageItem.Text = txtText.Text
        _PageItem.TextAlign = GetTextAlignValue(cboTextAlign.SelectedIndex)

        ' Setup general/behaviour
        _PageItem.TabIndex = CInt(txtTabIndex.Text)
        _PageItem.TabStop = chkTabStop.Checked
        _PageItem.Enabled = chkEnabled.Checked
        _PageItem.Visible = chkVisible.Checked

        ' Setup objects
        Select Case _PageItem.ControlType

            ' Index 1 is the first tab added for this type in SetProperties. Controls(0) is the
            ' child placed there by GetNewTabPage.
            Case Zeus_Hardware.Display.CONTROL_TYPE.ACTION

                ' Save the action controls
                CType(tabProperty.TabPages(1).Controls(0), Button).Save()

            Case Zeus_Hardware.Display.CONTROL_TYPE.TEXTBOX

                ' Save the data source
                CType(tabProperty.TabPages(1).Controls(0), DataSource).Save()

                ' Save the formatting information
                CType(tabProperty.TabPages(2).Controls(0), Formatting).Save()

            Case Zeus_Hardware.Display.CONTROL_TYPE.SHAPE

                ' Save Shape information
                CType(tabProperty.TabPages(1).Controls(0), Shape).Save()

            Case Zeus_Hardware.Display.CONTROL_TYPE.PICTURE

                ' Save Picture information
                CType(tabProperty.TabPages(1).Controls(0), Picture).Save()

            Case Zeus_Hardware.Display.CONTROL_TYPE.CHART

                ' Save the data source
                CType(tabProperty.TabPages(1).Controls(0), DataSource).Save()

                ' Save the Chart information
                CType(tabProperty.TabPages(2).Controls(0), Chart).Save()

            Case Zeus_Hardware.Display.CONTROL_TYPE.LED

                ' Save the data source
                CType(tabProperty.TabPages(1).Controls(0), DataSource).Save()

                ' Save the LED information
                CType(tabProperty.TabPages(2).Controls(0), LED).Save()

        End Select

        ' Set the notes comment
        _PageItem.Comment = ctlNotes.Comment
    End Sub

#End Region

#Region " Security "

    ''' <summary>
    ''' Both General groups are always made read-only. Beyond that, only the type tab at index 1 is
    ''' made read-only, for the listed types.
    ''' </summary>
    Protected Overrides Sub DisableRestrictedControls()
        MakeReadOnly(grpAppearance)
        MakeReadOnly(grpBehaviour)
        Select Case _PageItem.ControlType
            Case Zeus_Hardware.Display.CONTROL_TYPE.ACTION
                MakeReadOnly(tabProperty.TabPages(1).Controls(0))

            Case Zeus_Hardware.Display.CONTROL_TYPE.TEXTBOX, _
                Zeus_Hardware.Display.CONTROL_TYPE.CHART, _
                Zeus_Hardware.Display.CONTROL_TYPE.LED

                MakeReadOnly(tabProperty.TabPages(1).Controls(0))

        End Select
    End Sub

#End Region

End Class
End Namespace
