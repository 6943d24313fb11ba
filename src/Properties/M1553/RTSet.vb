Imports Zeus_Hardware

Namespace Properties.M1553
Public Class RTSet
    Inherits Base
    ''' <summary>
    ''' These values double as tab indices, so their order must match the order the pages are added
    ''' to tabProperty.
    ''' </summary>
    Enum TAB_PAGES
        GENERAL
        NOTES
    End Enum

    Private _Set As Zeus_Hardware.M1553.RTEmulator.[Set]

    Public Sub New(ByVal EditMode As EDIT_MODE, ByVal [Set] As Zeus_Hardware.M1553.RTEmulator.[Set], Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Check a Set has been passed
        If ([Set] Is Nothing) Then
            ' _Set stays Nothing on this path, so Item returns Nothing.
            ErrorClose(EditMode)
        Else
            'Store the Set
            _Set = [Set]

            'Initialise the form
            Initialise(EditMode, "RT Emulator Set")

            'Select the required Tab
            tabProperty.SelectedIndex = Tab

            'Set the icon
            ItemIcon = imlIcon.Images(0)
        End If
    End Sub

    Public Overrides ReadOnly Property Item() As Object
        Get
            ' Return a reference to the item
            Return _Set
        End Get
    End Property
    Private Sub Channel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Used to force instantiation of class
    End Sub
    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
        ' Set the focused control dependant upon the selected tab
        Select Case tabProperty.SelectedIndex

            Case TAB_PAGES.GENERAL
                chkActive.Focus()
            Case TAB_PAGES.NOTES
                ctlNotes.Focus()
        End Select
    End Sub
    Private Sub chkActive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActive.CheckedChanged
        ' Unchecking the active set is undone at once, so its box can never be cleared. Setting
        ' it to True raises this event again, which then does nothing.
        If (chkActive.Checked = False) AndAlso _Set.Active Then
            chkActive.Checked = True
            MsgBox("You cannot change the active status of this set as it would mean that this transmitter has no active set. To change the active status of this set, select the set you wish to make active and check the 'Active Set' box.", MsgBoxStyle.Exclamation, "Cannot change Active Set")
        End If
    End Sub
    Private Sub SetProperties()
        lblNumber.Text = _Set.Number
        chkActive.Checked = _Set.Active
    End Sub
    ''' <summary>
    ''' Only an empty name is defaulted here. Otherwise ItemName is left untouched.
    ''' </summary>
    Protected Overrides Sub InitialiseProperties()
        'Check the name has been set
        If (_Set.Name = "") Then

            'Default the name
            ItemName = _Set.ToString
        End If

        'Set the propeties
        SetProperties()
    End Sub
    Protected Overrides Sub LoadProperties()
        'Set the name
        ItemName = _Set.Name

        'Set the propeties
        SetProperties()

        'Load properties onto Notes page
        ctlNotes.Comment = _Set.Comment
    End Sub
    ''' <summary>
    ''' Cancel is never set, so saving always goes ahead.
    ''' </summary>
    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)


        'Update the Set name and comments
        _Set.Name = ItemName
        _Set.Comment = ctlNotes.Comment

        'Check the active Set has changed
        If (chkActive.Checked = True) Then
            ' Runs whenever the box is checked, even when the set was already active. An unchecked
            ' box never deactivates the set.
            _Set.RT.MakeActiveSet(_Set.Number)
        End If

    End Sub
    Protected Overrides Sub DisableRestrictedControls()

    End Sub
End Class
End Namespace
