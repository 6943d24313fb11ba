' Edits one shape page item: the constructor loads its type, line thickness and fill colour into
' the controls, and Save writes the edited values back.
Namespace Properties.Display
Public Class Shape

	Private _PageItem As Zeus_Hardware.Display.PageItem.Shape

	Public Sub New(ByVal PageItem As Zeus_Hardware.Display.PageItem.Shape)

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		_PageItem = PageItem
		RefreshDisplay()
	End Sub

	Public Sub Save()
		' The combo index is stored as the shape type, so the list order must match the type
		' values.
		_PageItem.Type = Me.cboShapeType.SelectedIndex
		_PageItem.LineThickness = Me.txtLineThickness.Text
		_PageItem.FillColor = Me.picFillColour.BackColor
	End Sub

	Private Sub txtLineThickness_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLineThickness.Validating
		' A True result cancels validation, keeping focus in the box.
		e.Cancel = NotWithinRange(sender, "Line Thickness", 0D, 10D, 0D)
	End Sub

	Private Sub txtLineThickness_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLineThickness.KeyPress
		e.Handled = LimitEntry(sender.Text, e.KeyChar, True, True)
	End Sub

	Private Sub picFillColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picFillColour.Click
		Using fd As New ColorDialog

			fd.Color = sender.BackColor
			If fd.ShowDialog = DialogResult.OK Then
				' Only the picture box changes here; the item gets the colour when Save runs.
				sender.BackColor = fd.Color
			End If

		End Using
	End Sub

	Private Sub RefreshDisplay()
		Me.cboShapeType.SelectedIndex = _PageItem.Type
		Me.txtLineThickness.Text = _PageItem.LineThickness
		Me.picFillColour.BackColor = _PageItem.FillColor
	End Sub
End Class
End Namespace
