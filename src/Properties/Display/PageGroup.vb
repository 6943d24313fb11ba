Imports Zeus_UI_Comp.Properties.Display
Imports Zeus_Hardware

Namespace Properties.Display
Public Class PageGroup
    Inherits Base

    #Region " Windows Form Designer generated code "

    Public Sub New(ByVal EditMode As Base.EDIT_MODE, ByVal PageGroup As Zeus_Hardware.Display.PageGroup, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        If PageGroup Is Nothing Then

            ' Stop here, since every later step reads _PageGroup.
            ErrorClose(EditMode)
            Exit Sub

        End If

        _PageGroup = PageGroup

        Initialise(EditMode, "Page Group")
        ' Tab is cast to an index, relying on the enum order.
        tabProperty.SelectedIndex = Tab

        Me.ItemIcon = Me.imlIcon.Images.Item(0)

    End Sub

#End Region

    ''' <summary>
    ''' Values double as tab indices, so they must follow the tab order in tabProperty.
    ''' </summary>
    Public Enum TAB_PAGES
        GENERAL
        NOTES
    End Enum

    Private _PageGroup As Zeus_Hardware.Display.PageGroup

    Public Overrides ReadOnly Property Item() As Object
        Get
            Return _PageGroup
        End Get
    End Property

    
    Private Sub Channel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged

        ' Focus on first item. This also simulates the LostFocus() event for the
        ' last control for the property that was being edited before the tab was changed.
        Select Case tabProperty.SelectedIndex

            Case 0

                
            Case 1

                ctlNotes.Focus()

        End Select

    End Sub

    Private Sub txtNoPages_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoPages.KeyPress

        ' Restrict the enetered data to numbers and control characters.
        e.Handled = LimitEntry(sender.Text, e.KeyChar, True, True)

    End Sub

    ''' <summary>
    ''' Cancelling keeps focus in the box until the count is between 0 and 20.
    ''' </summary>
    Private Sub txtNoPages_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNoPages.Validating

        ' Check that the data is within range. This is a good way of doing it as we
        ' check when leaving the control; any other method should check when ok pressed
        ' on the form.
        e.Cancel = NotWithinRange(sender, "Number of Pages", 0, 20, 1)

    End Sub

    Private Sub SetProperties()

        ' Set the property controls to the values of the page group being edited.
        lblNoPages.Text = _PageGroup.Pages.Count

        ' New groups default to one page.
        txtNoPages.Text = "1"

    End Sub

    Protected Overrides Sub InitialiseProperties()

        ' Initialise properties to be configured, when creating a new page group.
        If _PageGroup.Name = "" Then

            ' An unnamed new group takes its ToString text as its starting name.
            Me.ItemName = _PageGroup.ToString

        End If

        lblNumber.Text = _PageGroup.Number

        SetProperties()

    End Sub

    Protected Overrides Sub LoadProperties()

        ' Get the ones the user CAN edit.
        Me.ItemName = _PageGroup.Name

        ' Set the properties that are better altered directly in the collection here. However, as the
        ' collection is not really editable here, leave but as the same, if any constraints apply the
        ' values may need to be checked against the collection when the OK or APPLY button is pressed,
        ' then the directly configured properties can be set as they will then not cause an intolerable
        ' overhead due to excessive validation from a change in item notification not being initiated.
        lblNumber.Text = _PageGroup.Number
        ctlNotes.Comment = _PageGroup.Comment

        ' Set the directly configured properties.
        txtNoPages.Visible = False

        ' The hidden text box sat over lblNoPages, so hiding it reveals the existing page count.
        ' Existing groups cannot gain pages here.
        SetProperties()

    End Sub

    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)

        ' Save base class properties.
        _PageGroup.Name = Me.ItemName
        _PageGroup.Comment = ctlNotes.Comment

        ' Create the pages of a new page group.
        If EditMode = EDIT_MODE.NEW Then

            ' New groups only: one page per count, named "Page 1" to "Page N" (a count of 3 adds
            ' Page 1, Page 2, Page 3; 0 adds none). The count comes from the text box, which
            ' validation keeps within 0 to 20.
            For i As Integer = 1 To CInt(txtNoPages.Text)

                _PageGroup.Pages.Add("Page " & i, "")

            Next

        End If

    End Sub

    Protected Overrides Sub DisableRestrictedControls()

        ' Disable/enable controls with access restricted according to user status.

    End Sub


End Class
End Namespace
