' Provides a base properties dialog form that subclasses extend to create, edit or view one named
' item. A caller invokes Initialise with a mode and a type label. Initialise then runs the
' overridable hooks in a fixed order: OnBeforeInitialised, InitialiseProperties or LoadProperties,
' then OnAfterInitialised. The OK and Apply buttons call OnSave, and its ByRef Cancel flag is kept
' in _CancelSave, which the Closing handler uses to keep the form open. Read-only mode walks the
' whole control tree through MakeReadOnly, while the name box, title panel and button layout are
' exposed as properties.
Namespace Properties

Public Class Base
    Inherits System.Windows.Forms.Form

#Region " Public Enumerator "

    ''' <summary>
    ''' Chooses how Initialise sets up the dialog; NOT_SET is the default until Initialise runs and
    ''' matches no branch there.
    ''' </summary>
    Public Enum EDIT_MODE
        NOT_SET
        [NEW]
        EDIT
        [READONLY]
        EDIT_RUNTIME
    End Enum

#End Region

#Region " Constructor "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

#End Region

#Region " Public Properties "

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property EditMode() As EDIT_MODE
        Get
            Return _EditMode
        End Get
    End Property

    ''' <summary>
    ''' Setting the name also records it as the baseline that txtName_Validating compares against,
    ''' so assign this before the user can edit.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property ItemName() As String
        Get
            Return txtName.Text
        End Get
        Set(ByVal Value As String)
            txtName.Text = Value
            _OriginalItemName = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property ItemIcon() As Image
        Get
            Return picIcon.Image
        End Get
        Set(ByVal Value As Image)
            picIcon.Image = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property ApplyButtonVisible() As Boolean
        Get
            Return btnApply.Visible
        End Get
        Set(ByVal Value As Boolean)
            ' Buttons are right-aligned from the form width, 16 pixels from the edge and 8 apart;
            ' e.g. width 400 with 75-wide buttons puts Apply at 309, Cancel at 226 and OK at 143.
            btnApply.Visible = Value
            If Value = True Then
                btnApply.Left = Me.Width - btnApply.Width - 16
                btnCancel.Left = btnApply.Left - btnCancel.Width - 8
                btnOK.Left = btnCancel.Left - btnOK.Width - 8
            Else
                ' Without Apply, Cancel takes the rightmost slot and OK sits to its left.
                btnCancel.Left = Me.Width - btnCancel.Width - 16
                btnOK.Left = btnCancel.Left - btnOK.Width - 8
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property TitlePanelVisible() As Boolean
        Get
            Return pnlTitle.Visible
        End Get
        Set(ByVal Value As Boolean)
            pnlTitle.Visible = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property OKButtonEnabled() As Boolean
        Get
            Return btnOK.Enabled
        End Get
        Set(ByVal Value As Boolean)
            btnOK.Enabled = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property ItemNameEnabled() As Boolean
        Get
            Return Not txtName.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            With txtName
                ' Each branch runs only on a real state change, so the 3-pixel shift that offsets
                ' the border being added or removed never builds up over repeated sets.
                If Value = True And .ReadOnly = True Then
                    .BackColor = System.Drawing.SystemColors.Window
                    .BorderStyle = Windows.Forms.BorderStyle.Fixed3D
                    .Top = .Top - 3
                    .ReadOnly = False
                End If
                If Value = False And .ReadOnly = False Then
                    .BackColor = System.Drawing.SystemColors.ControlLightLight
                    .BorderStyle = Windows.Forms.BorderStyle.None
                    .Top = .Top + 3
                    .ReadOnly = True
                End If
            End With
        End Set
    End Property

    ''' <summary>
    ''' Subclasses override this to return the edited object; the base returns Nothing.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Overridable ReadOnly Property Item() As Object
        get
            return nothing
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Overridable ReadOnly Property UserItemNameChanged() As Boolean
        get
            Return _UserItemNameChanged
        End Get
    End Property

#End Region

#Region " Protected Variables "

    Protected _EditMode As EDIT_MODE = EDIT_MODE.NOT_SET
    ''' <summary>
    ''' Starts True and stays True for all of Initialise, so subclass change handlers can ignore
    ''' events raised while controls are being filled.
    ''' </summary>
    Protected _Loading As Boolean = True
    Protected _PropertyType As String = "Unknown"

#End Region

#Region " Private Variables "

    Private _ErrorClose As Boolean = False
    ''' <summary>
    ''' Set by OnSave through its ByRef argument; Base_Closing cancels any close while it is True,
    ''' and each button click resets it to False first.
    ''' </summary>
    Private _CancelSave As Boolean = False
    Private _OriginalItemName As String = ""
    Private _UserItemNameChanged As Boolean = False

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Call once after construction and before showing the form; the mode decides whether fields
    ''' start blank or are loaded, and whether the dialog is locked.
    ''' </summary>
    Public Sub Initialise(ByVal EditMode As EDIT_MODE, ByVal PropertyType As String)

        _Loading = True

        _EditMode = EditMode
        _PropertyType = PropertyType

        OnBeforeInitialised()

        'initialise dialog
        Select Case _EditMode
            Case EDIT_MODE.NEW
                ' A new item gets a placeholder such as "<Test Name>", selected so that the first
                ' keystroke replaces it; _UserItemNameChanged stays False until the user types.
                txtName.Text = "<" & _PropertyType & " Name>"
                InitialiseProperties()
                Me.ApplyButtonVisible = False
                Me.Text = _PropertyType & " Properties (New)"
                txtName.SelectAll()
                txtName.Focus()

            Case EDIT_MODE.EDIT
                ' Loaded items count as already user-named, so _UserItemNameChanged is True from
                ' the start in every mode except NEW.
                _UserItemNameChanged = True
                Call LoadProperties()
                Me.Text = _PropertyType & " Properties (Edit)"
                txtName.SelectAll()
                txtName.Focus()

            Case EDIT_MODE.READONLY
                _UserItemNameChanged = True
                Call LoadProperties()
                ' The lock-down runs after LoadProperties, so loaded values are already in the
                ' controls, and any ComboBox overlays copy their current text.
                MakeDialogReadOnly()
                Me.Text = _PropertyType & " Properties (Read Only)"
                ' The caret goes to the end with nothing selected, and focus moves to Cancel
                ' because OK is disabled in this mode.
                txtName.SelectionLength = 0
                txtName.SelectionStart = txtName.Text.Length
                btnCancel.Focus()

            Case EDIT_MODE.EDIT_RUNTIME
                _UserItemNameChanged = True
                Call LoadProperties()
                ' The name stays editable here; renaming is checked instead by txtName_Validating.
                DisableRestrictedControls()
                Me.Text = _PropertyType & " Properties (Edit)"
                txtName.SelectAll()
                txtName.Focus()

        End Select

        'always bring the panel to the front.. refreshing the screen sometimes shows return and cancel when they shouldn't be shown!
        pnlTitle.BringToFront()

        OnAfterInitialised()

        _Loading = False

    End Sub

    ''' <summary>
    ''' Works late-bound on Object, so it relies on Option Strict being off. Controls with no
    ''' children are restyled by their runtime type name. Containers are either handled as a grid or
    ''' recursed into, except the title and button panels, which keep their state.
    ''' </summary>
    Public Sub MakeReadOnly(ByVal ctl As Object)

        Dim newtxt As System.Windows.Forms.TextBox
        Dim strObjType As String

        ' A control with no children is handled as a leaf; a container is checked against the
        ' special cases in the Else branch below.
        If ctl.Controls.Count = 0 Then
            strObjType = ctl.GetType().Name
            Select Case strObjType

                Case "TextBox"
                    'set to no backcolor, colored border normally indicates editable
                    ctl.backcolor = System.Drawing.SystemColors.ControlLightLight
                    ctl.BorderStyle = System.Windows.Forms.BorderStyle.None
                    ctl.ScrollBars = System.Windows.Forms.ScrollBars.None
                    ctl.top = ctl.top + 3
                    ctl.readonly = True
                    ctl.tabStop = False

                Case "ComboBox"
                    ' A read-only ComboBox cannot look like plain text, so it is hidden and a
                    ' borderless, read-only TextBox with the same size, location and text is
                    ' placed over it. The overlay is stored in the combo's Tag so it can be found
                    ' again.
                    newtxt = New System.Windows.Forms.TextBox
                    'copy combo to textbox, make the text box transparent
                    'and place it over the combo box
                    ctl.Visible = False
                    newtxt.BackColor = System.Drawing.SystemColors.ControlLightLight
                    newtxt.Text = ctl.Text
                    newtxt.Size = ctl.size
                    newtxt.Location = ctl.location
                    newtxt.Top = newtxt.Top + 3
                    newtxt.ReadOnly = True
                    newtxt.BorderStyle = 0
                    ctl.Parent.controls.add(newtxt)
                    ctl.tag = newtxt
                    newtxt.TabStop = False

                Case "Button"
                    ctl.visible = False

                Case "ListBox"
                    ctl.backcolor = System.Drawing.SystemColors.ControlLightLight
                    ctl.BorderStyle = System.Windows.Forms.BorderStyle.None
                    ctl.tabStop = False

                ' These control types are left as they are.
                Case "Label", "LinkLabel", "GroupBox"

                Case Else
                    ' Any other leaf control type is simply disabled.
                    ctl.enabled = False

            End Select

        Else
            Select Case ctl.GetType().Name

                ' Grids have child controls but are restyled as one unit to blend into the
                ' parent's colour and made read-only, so their children are not recursed into.
                Case "DataGrid", "Ex_DataGrid"
                    'View is same color as background
                    ctl.headerbackcolor = ctl.parent.BackColor
                    'Remove border
                    ctl.BorderStyle = System.Windows.Forms.BorderStyle.None
                    'Change backgroundcolor to the same as parent
                    ctl.BackgroundColor = ctl.parent.BackColor
                    'Set backcolor of gridtables same as parent
                    If ctl.TableStyles.count > 0 Then
                        ctl.TableStyles(0).BackColor = ctl.parent.BackColor
                        ctl.TableStyles(0).AlternatingBackColor = ctl.parent.BackColor
                    End If
                    'ReadOnly
                    ctl.readonly = True
                    ctl.tabStop = False

                Case "BitEntry"
                    ctl.readonly = True

                Case Else
                    ' Any other container is recursed into, so MakeReadOnly(Me) reaches nested
                    ' controls through any depth of panels or group boxes.
                    If Not ctl Is pnlTitle And Not ctl Is pnlButtons Then
                        'Recursive call for child controls
                        Dim objChild As System.Windows.Forms.Control
                        For Each objChild In ctl.Controls
                            MakeReadOnly(objChild)
                        Next
                    End If

            End Select

        End If

    End Sub

    ''' <summary>
    ''' The picture is re-parented into the title panel at offset (8, 8) from its top-left corner.
    ''' </summary>
    Public Sub SetPicture(ByVal Picture As PictureBox)
        'set a picturebox control into the title panel
        pnlTitle.Controls.Add(Picture)
        Picture.Left = 8
        Picture.Top = 8
    End Sub

#End Region

#Region " Public Logic "

    ''' <summary>
    ''' If ErrorClose ran before the form loaded, the form closes straight away with an Abort
    ''' result, so the caller sees the failure as that DialogResult.
    ''' </summary>
    Private Sub Base_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If _ErrorClose = True Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' The title panel follows the form's width, keeping 40 pixels clear.
    ''' </summary>
    Private Sub Base_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'Ensure grip is on window
        pnlTitle.Width = Me.Width - 40
    End Sub

    ''' <summary>
    ''' Apply saves without closing; if OnSave refuses, _CancelSave stays True and Base_Closing
    ''' blocks closing until another button resets it.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        'save changes
        _CancelSave = False
        Call OnSave(_CancelSave)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        'ignore changes
        _CancelSave = False
        ' OnCancel runs before the close, and _CancelSave was cleared first so that Base_Closing
        ' lets the close go ahead.
        Call OnCancel()
        Me.Close()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'save and close
        _CancelSave = False
        Call OnSave(_CancelSave)
        ' The OK result is set only once OnSave has accepted the save, so a refused save keeps
        ' the dialog open (Mono starts closing a modal form as soon as its DialogResult is set).
        If _CancelSave = False Then Me.DialogResult = System.Windows.Forms.DialogResult.OK : Me.Close()

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click


    End Sub

    ''' <summary>
    ''' Every close, including the window's own close box, is cancelled while the last OnSave call
    ''' set Cancel to True.
    ''' </summary>
    Private Sub Base_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        e.Cancel = _CancelSave

    End Sub

    Private Sub Base_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        'bug in windows.. cannot create read only textboxes or refuses to select all text in them
        'set focus to next control if OK so user cannot change text
        If Me.ActiveControl.Name = "txtName" And txtName.ReadOnly = True Then
            Me.SelectNextControl(txtName, True, True, True, True)
        End If

    End Sub

    ''' <summary>
    ''' The name box is locked through ItemNameEnabled before MakeReadOnly walks the form, so the
    ''' recursion then finds txtName already read-only.
    ''' </summary>
    Private Sub MakeDialogReadOnly()

        ApplyButtonVisible = False
        OKButtonEnabled = False
        ItemNameEnabled = False
        MakeReadOnly(Me)

    End Sub

#End Region

#Region " txtName Logic "

    ''' <summary>
    ''' Only in EDIT_RUNTIME mode, and only when the text differs from the last accepted name: Yes
    ''' makes the new text the baseline so the user is not asked again, while No restores the old
    ''' name and cancels validation so focus stays in the box.
    ''' </summary>
    Private Sub txtName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtName.Validating

        'ask user if they really want to edit this test's name with a test running
        If _EditMode = EDIT_MODE.EDIT_RUNTIME And _OriginalItemName <> txtName.Text Then
            If MsgBox("Are you sure you want to change this " & _PropertyType & "'s name whilst a test is running?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Confirm Name Changed") = MsgBoxResult.Yes Then
                _OriginalItemName = txtName.Text
                e.Cancel = False
            Else
                txtName.Text = _OriginalItemName
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any key press counts as a change, even if the text ends up the same as before.
    ''' </summary>
    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress

        'Note that the item name has been changed
        _UserItemNameChanged = True

    End Sub

#End Region

#Region " Protected Methods "

    ''' <summary>
    ''' Hides the form, reports the failure for the given mode and marks it for closing with Abort
    ''' when the Load event fires.
    ''' </summary>
    Protected Sub ErrorClose(ByVal EditMode As EDIT_MODE)

        Me.Visible = False
        Dim strError As String = Nothing
        Select Case EditMode
            Case EDIT_MODE.NEW
                strError = "Cannot create this item."
            Case EDIT_MODE.EDIT, EDIT_MODE.EDIT_RUNTIME
                strError = "Cannot edit this item."
            Case EDIT_MODE.READONLY
                strError = "Cannot view this item."
        End Select
        MsgBox(strError, MsgBoxStyle.Critical, "Property Error")
        _ErrorClose = True

    End Sub

    Protected Overridable Sub InitialiseProperties()
        'Show a new blank properties
    End Sub

    Protected Overridable Sub LoadProperties()
        'Load the properties for this item
    End Sub

    Protected Overridable Sub DisableRestrictedControls()
        'Called before display if form is being opened in test
    End Sub

    ''' <summary>
    ''' Overrides set Cancel to True to refuse the save, for example after a validation failure;
    ''' this keeps the form open after OK and also blocks later closes.
    ''' </summary>
    Protected Overridable Sub OnSave(ByRef Cancel As Boolean)
        'Save and close the properties
    End Sub

    Protected Overridable Sub OnCancel()
        'Cancel without saving properties
    End Sub

    ''' <summary>
    ''' Runs after the mode and type label are stored but before any field is initialised or loaded.
    ''' </summary>
    Protected Overridable Sub OnBeforeInitialised()
        'Called before properties are initialised
        '- Set the screen size here if not relying on Windows pre-allocation
    End Sub

    ''' <summary>
    ''' Runs last, after the mode-specific setup and while _Loading is still True.
    ''' </summary>
    Protected Overridable Sub OnAfterInitialised()
        'Called after properties are initialised
        '- Set initial value for screen controls here
    End Sub

#End Region

End Class

End Namespace
