' Edits an LED page item through form controls. The constructor keeps the item and loads its
' values into the controls, and Save copies the controls back into that same item. Edits stay only
' in the controls until Save is called.
Imports Zeus_Hardware.Display

#Region "LED Properties Class"
Namespace Properties.Display
Public Class LED
    Private _PageItem As Zeus_Hardware.Display.PageItem.LED

    Public Sub New(ByVal PageItem As Zeus_Hardware.Display.PageItem.LED)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        _PageItem = PageItem

        ' This must follow the assignment above, since RefreshDisplay reads every value from
        ' _PageItem.
        RefreshDisplay()
    End Sub

    Public Sub Save()
        With _PageItem

            .BezelColour = picBezelColour.BackColor
            ' Both combo boxes map by position, so their item order must match the values
            ' BezelStyle and Style hold.
            .BezelStyle = cboBezelStyle.SelectedIndex
            .BezelThickness = txtBezelThickness.Text
            .Style = cboStyle.SelectedIndex
            .ActiveColour = picActiveColour.BackColor
            .InactiveColour = picInactiveColour.BackColor
            .BlinkWhenActive = chkBlinkonActive.Checked

        End With
    End Sub

    Private Sub txtBezelThickness_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBezelThickness.Validating
        ' Cancelling keeps focus in the box whenever NotWithinRange returns True for the bounds 0
        ' and 10.
        e.Cancel = NotWithinRange(sender, "Bezel Thickness", 0, 10, 2)
    End Sub

    Private Sub txtBezelThickness_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBezelThickness.KeyPress
        e.Handled = LimitEntry(sender.Text, e.KeyChar, True, True)
    End Sub

    Private Sub pic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picInactiveColour.Click, picActiveColour.Click, picBezelColour.Click
        Dim dlg As New ColorDialog
        Dim c As New ColorConverter

        ' One handler serves all three colour boxes. The dialog starts at the clicked box's
        ' colour, and cancelling it leaves that colour unchanged.
        dlg.Color = sender.BackColor

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            sender.BackColor = dlg.Color
        End If
    End Sub

    Private Sub RefreshDisplay()
        With _PageItem

            picBezelColour.BackColor = .BezelColour
            cboBezelStyle.SelectedIndex = .BezelStyle
            txtBezelThickness.Text = .BezelThickness
            cboStyle.SelectedIndex = .Style
            picActiveColour.BackColor = .ActiveColour
            picInactiveColour.BackColor = .InactiveColour
            chkBlinkonActive.Checked = .BlinkWhenActive

        End With
    End Sub
End Class
End Namespace
#End Region
