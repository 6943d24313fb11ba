' User control for editing a picture page item: the constructor copies the item's image path and
' size mode into a text box and combo box, and Save writes both back to that item. The item stays
' unchanged until Save is called.
Imports Zeus_Hardware.Display.PageItem.Picture

Namespace Properties.Display
Public Class Picture
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal PageItem As Zeus_Hardware.Display.PageItem.Picture)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        _PageItem = PageItem

        RefreshDisplay()
    End Sub

#End Region

#Region "Member Variables"
    Private _PageItem As Zeus_Hardware.Display.PageItem.Picture
#End Region

#Region "Page Properties Class"
    Public Sub Save()
        _PageItem.Image = txtImage.Text
        ' The selected index is cast directly to SIZE_MODE, so the combo's item order must match
        ' the enum's values.
        _PageItem.SizeMode = CType(cboSizeMode.SelectedIndex, SIZE_MODE)
    End Sub

#End Region

#Region "Button Control Functionality"
    Private Sub btnImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImage.Click
        Using OFD As New OpenFileDialog

            With OFD
                .Filter = "All Files|*.gif;*.jpg;*.bmp|Gif (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|Bitmap (*.bmp)|*.bmp"
                .DefaultExt = "gif"
                ' Opens the dialog on the current path, and cancelling leaves the text box
                ' unchanged.
                .FileName = txtImage.Text

                If .ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            End With

            txtImage.Text = OFD.FileName
        End Using
    End Sub

    Private Sub txtImage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImage.KeyDown
        ' Delete clears the whole path, not one character.
        If e.KeyCode = Keys.Delete Then
            txtImage.Text = ""
        End If
    End Sub
#End Region

#Region "Local Routines"
    'Routine used to display the contents of the Page Control
    Private Sub RefreshDisplay()
        ' Uses the same index-to-enum mapping as Save.
        cboSizeMode.SelectedIndex = _PageItem.SizeMode
        txtImage.Text = _PageItem.Image
    End Sub

#End Region

End Class
End Namespace
