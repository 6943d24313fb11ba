' Provides a property editor for a display page. The constructor stores the page and optional
' registry defaults, then calls the base editor's initialisation, which the overrides here fill
' in. Colours are kept as the BackColor of picture boxes, and fonts are kept as FontConverter
' strings in text boxes; both are edited through standard dialogs, and OnSave converts them back
' onto the page. InitialiseProperties and LoadProperties both call SetProperties, and for new
' pages saving can also add a title label to the page.
Option Explicit On 

Imports System.Drawing

Imports System.Windows.Forms
Imports System.ComponentModel

Imports Zeus_UI_Comp.Properties

Imports Zeus_Hardware
Imports Zeus_Hardware.Display


Namespace Properties.Display
Public Class Page
    Inherits Base

#Region "Declarations"
    ''' <summary>
    ''' Optional source of default page colours and font; it stays Nothing when the caller passes
    ''' none.
    ''' </summary>
    Private _Reg As Zeus
    Private _Page As Zeus_Hardware.Display.Page
#End Region

    Public Sub New(ByVal EditMode As EDIT_MODE, ByVal Page As Zeus_Hardware.Display.Page, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL, Optional ByVal Reg As Zeus = Nothing)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' With no page, the fields are never set, so _Page stays Nothing and only the error path
        ' runs.
        If Page Is Nothing Then

            'Display an error message.
            ErrorClose(EditMode)

        Else
            _Reg = Reg
            _Page = Page

            'Setup the item for editing and initialise any objects that use the core data set.
            Initialise(EditMode, "Page")
            ' The enum values match the tab indexes, so for example NOTES (1) opens the second
            ' tab.
            tabProperty.SelectedIndex = Tab
            ItemIcon = imlIcon.Images(0)
            ' The title-label checkbox is shown only for new pages, which is the same condition
            ' OnSave checks before it acts on it.
            If EditMode = Zeus_UI_Comp.Properties.EDIT_MODE.NEW Then chkCreatePageTitleLabel.Visible = True
        End If

    End Sub

    Public Enum TAB_PAGES
        GENERAL = 0
        NOTES = 1
    End Enum

    Public Overrides ReadOnly Property Item() As Object
        Get
            Return _Page
        End Get
    End Property

    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
        'Give focus to first control on tab
        Select Case tabProperty.SelectedIndex
            ' The first tab needs no explicit focus change.
            Case 0
            Case 1 : ctlNotes.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' A single handler serves all three colour swatches; the swatch's own BackColor holds the
    ''' chosen colour until OnSave reads it back.
    ''' </summary>
    Private Sub pic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBackColour.Click, picForeColour.Click, picCaptionForeColour.Click
        Dim dlg As New ColorDialog
        Dim converter As New System.Drawing.ColorConverter

        ' Late-bound access reads and writes BackColor on whichever swatch raised the click.
        dlg.Color = Microsoft.VisualBasic.CallByName(sender, "BackColor", CallType.Get)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then Microsoft.VisualBasic.CallByName(sender, "BackColor", CallType.Set, dlg.Color)

    End Sub

    Private Sub btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFont.Click, btnCaptionFont.Click
        Dim dlg As New FontDialog
        Dim converter As New FontConverter
        Dim Text As TextBox

        ' Any button other than btnFont edits the caption font box.
        If CType(sender, Windows.Forms.Button).Name = "btnFont" Then
            Text = txtFont
        Else
            Text = txtCaptionFont
        End If

        ' The text box holds the font as a FontConverter string, so it is parsed to seed the
        ' dialog and written back in the same format.
        dlg.Font = converter.ConvertFromString(Text.Text)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Text.Text = converter.ConvertToString(dlg.Font)
        End If

    End Sub

    Private Sub btnImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImage.Click
        Dim dlg As New OpenFileDialog

        With dlg
            .Filter = "All Supported Image Files|*.gif;*.jpg;*.bmp|Gif (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|Bitmap (*.bmp)|*.bmp"
            .DefaultExt = "gif"
            .FileName = txtImage.Text

            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtImage.Text = .FileName

        End With
    End Sub

    Private Sub txtImage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImage.KeyDown
        ' Pressing Delete clears the background image path.
        If e.KeyCode = Keys.Delete Then txtImage.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the page's colours, fonts, image path and error-flag setting into the controls;
    ''' shared by both load paths.
    ''' </summary>
    Private Sub SetProperties()
        Dim converter As New FontConverter

        'Set the object's properties.
        picBackColour.BackColor = _Page.BackColour
        picForeColour.BackColor = _Page.ForeColour

        txtFont.Text = converter.ConvertToString(_Page.Font)

        txtImage.Text = _Page.BackgroundImage
        picCaptionForeColour.BackColor = _Page.CaptionForeColour

        txtCaptionFont.Text = converter.ConvertToString(_Page.CaptionFont)
        chkDisplayErrorFlags.Checked = _Page.DisplayErrorFlags
    End Sub

    ''' <summary>
    ''' When the page has an empty name, its ToString text becomes the displayed name.
    ''' </summary>
    Protected Overrides Sub InitialiseProperties()
        'Initialise the properties.
        Dim converter As New FontConverter

        'Evaluate the PageNo
        If _Page.Name = "" Then ItemName = _Page.ToString

        lblNumber.Text = _Page.Number

        SetProperties()

        ' These registry defaults are applied after SetProperties runs.
        If _Reg IsNot Nothing Then
            ' Because this runs after SetProperties, registry values replace the page's back
            ' colour, fore colour and font.
            picBackColour.BackColor = _Reg.PageBackgroundColour
            picForeColour.BackColor = _Reg.PageForegroundColour
            txtFont.Text = converter.ConvertToString(_Reg.PageFont)
        End If

    End Sub

    ''' <summary>
    ''' Unlike InitialiseProperties, this also loads the stored name and notes and applies no
    ''' registry defaults.
    ''' </summary>
    Protected Overrides Sub LoadProperties()
        'Load the properties.

        'First set the name of the item being displayed...
        ItemName = _Page.Name
        lblNumber.Text = _Page.Number
        ctlNotes.Comment = _Page.Comment

        SetProperties()

    End Sub

    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)
        Dim converter As New FontConverter
        'Save the current details.

        _Page.Name = ItemName
        _Page.ForeColour = picForeColour.BackColor
        _Page.BackColour = picBackColour.BackColor
        ' The page font is saved before the title label is built, because the label's height and
        ' font come from it.
        _Page.Font = converter.ConvertFromString(txtFont.Text)
        _Page.BackgroundImage = txtImage.Text
        _Page.CaptionForeColour = picCaptionForeColour.BackColor
        _Page.CaptionFont = converter.ConvertFromString(txtCaptionFont.Text)
        _Page.Comment = ctlNotes.Comment
        _Page.DisplayErrorFlags = chkDisplayErrorFlags.Checked

        'Create the page title label, if required.
        If EditMode = Zeus_UI_Comp.Properties.EDIT_MODE.NEW AndAlso chkCreatePageTitleLabel.Checked Then
            ' The new label sits at (10,10) and is 400 wide; its height is the font height times
            ' 1.2, so a 15-unit font gives 18.
            With CType(_Page.PageItems.Add(Zeus_Hardware.Display.CONTROL_TYPE.LABEL, "Page Title"), Zeus_Hardware.Display.PageItem.Label)
                .Location = New Point(10, 10)
                .Size = New Size(400, _Page.Font.GetHeight * 1.2)
                .Text = _Page.Name
                .ForeColour = _Page.ForeColour
                .Font = _Page.Font
            End With

        End If

    End Sub
    ''' <summary>
    ''' Makes the page settings group and the error-flag checkbox read-only.
    ''' </summary>
    Protected Overrides Sub DisableRestrictedControls()
        'Disable all controls that should only be changed by users with a user authority of SUPERVISOR or higher. 
        MakeReadOnly(grpPageSettings)
        MakeReadOnly(chkDisplayErrorFlags)
    End Sub


End Class
End Namespace
