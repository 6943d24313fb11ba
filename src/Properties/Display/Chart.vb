' Edits the settings of a chart page item. The constructor keeps the item and loads its values
' into the controls through RefreshDisplay, and Save copies the control values back onto the same
' item. The axis font is held as text in txtAxisFont and converted with FontConverter in both
' directions. The grid colour is held as the BackColor of picGridColour.
Imports System.Math
Imports System.Drawing
Namespace Properties.Display
Public Class Chart
    Private _PageItem As Zeus_Hardware.Display.PageItem.Chart

    Public Sub New(ByVal PageItem As Zeus_Hardware.Display.PageItem.Chart)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _PageItem = PageItem
        ' This must come after _PageItem is assigned, because RefreshDisplay reads every value
        ' from it.
        RefreshDisplay()
    End Sub

    Public Sub Save()
        Dim Font As New FontConverter
        ' The combo box index is stored directly as the grid style, so the order of the combo
        ' items must match the GridStyle values that RefreshDisplay selects.
        _PageItem.GridStyle = cboGridStyle.SelectedIndex
        _PageItem.GridColour = picGridColour.BackColor
        _PageItem.AxisFont = Font.ConvertFromString(txtAxisFont.Text)
        ' CInt throws if the text is not a whole number, so Save depends on the box holding a
        ' validated value.
        _PageItem.XAxisSpan = CInt(txtXAxisSpan.Text)
        _PageItem.XAXisReverse = chkXAxisReverse.Checked
        _PageItem.Rotate = chkRotate.Checked
        _PageItem.LegendVisible = chkLegendVisible.Checked
        _PageItem.MarkersVisible = chkMarkersVisible.Checked
    End Sub

    Private Sub txtXAxisSpan_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtXAxisSpan.Validating
        ' Setting e.Cancel to True keeps focus in the box until NotWithinRange accepts the entry.
        e.Cancel = NotWithinRange(sender, "X Axis Span", 1000, 60000, 10000)
    End Sub

    Private Sub txtXAxisSpan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXAxisSpan.KeyPress
        e.Handled = LimitEntry(sender.Text, e.KeyChar, True, True)
    End Sub

    Private Sub picGridColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picGridColour.Click
        Using cdlgColor As New ColorDialog
            Dim Convert As New ColorConverter
            cdlgColor.Color = sender.BackColor
            If cdlgColor.ShowDialog() = DialogResult.OK Then
                sender.BackColor = cdlgColor.Color
            End If
        End Using
    End Sub

    Private Sub btnAxisFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAxisFont.Click
        Using fdlgFont As New FontDialog
            Dim Convert As New FontConverter
            ' The font built from the text is disposed once the dialog closes. Only its string
            ' form outlives the dialog.
            Using CurrentFont As Font = CType(Convert.ConvertFromString(txtAxisFont.Text), Font)
                fdlgFont.Font = CurrentFont
                If fdlgFont.ShowDialog() = DialogResult.OK Then
                    Using ChosenFont As Font = fdlgFont.Font
                        txtAxisFont.Text = Convert.ConvertToString(ChosenFont)
                    End Using
                End If
            End Using
        End Using
    End Sub

    Private Sub RefreshDisplay()
        Dim Font As New FontConverter
        cboGridStyle.SelectedIndex = _PageItem.GridStyle
        picGridColour.BackColor = _PageItem.GridColour
        txtAxisFont.Text = Font.ConvertToString(_PageItem.AxisFont)
        txtXAxisSpan.Text = _PageItem.XAxisSpan
        chkXAxisReverse.Checked = _PageItem.XAXisReverse
        chkRotate.Checked = _PageItem.Rotate
        chkLegendVisible.Checked = _PageItem.LegendVisible
        chkMarkersVisible.Checked = _PageItem.MarkersVisible
    End Sub

End Class
End Namespace
