Imports Zeus_Hardware.Display.PageItem
Imports Zeus_Hardware.Display.Action
Imports Zeus_UI_Comp.Properties.Display.Actions
Namespace Properties.Display
Public Class Action

#Region " Local Variables "
	Private _EditMode As EDIT_MODE = EDIT_MODE.NOT_SET
	Private _PageItem As Zeus_Hardware.Display.PageItem.Base
	Private _Action As Zeus_Hardware.Display.Action.Base
	Private _ActionCtl As IAction
#End Region

#Region " Public Interface "
	Public Sub New(ByVal EditMode As EDIT_MODE, ByRef PageItem As Zeus_Hardware.Display.PageItem.Base, Optional ByRef Action As Zeus_Hardware.Display.Action.Base = Nothing)

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		_EditMode = EditMode
		_PageItem = PageItem

		Select Case _EditMode
			Case EDIT_MODE.EDIT
				_Action = Action
				Me.Text = "Edit Action"
				' Setting the index raises SelectedIndexChanged, which builds the editor panel, so
				' Type must be 0 to 5 in the combo's item order.
				Me.cboAction.SelectedIndex = _Action.Type
			Case EDIT_MODE.NEW
				Me.Text = "New Action"
				' In new mode _Action stays Nothing and each panel receives it so.
				Me.cboAction.SelectedIndex = 0
			Case Else
				Me.Close()
		End Select
	End Sub

	Public ReadOnly Property EditMode() As EDIT_MODE
		Get
			Return _EditMode
		End Get
	End Property
#End Region

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		If _ActionCtl.Save() = False Then
			Exit Sub
		ElseIf _Action IsNot Nothing AndAlso _Action.Type <> Me.cboAction.SelectedIndex Then
			' The type was changed: the new action made by the panel replaces the edited one.
			_Action.Delete()
		End If
		' The OK result is set only once Save has accepted, so a refused save keeps the dialog open
		' (Mono starts closing a modal form as soon as its DialogResult is set).
		Me.DialogResult = System.Windows.Forms.DialogResult.OK : Me.Close()
	End Sub

	Private Sub cboAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
		Me.Controls.Remove(_ActionCtl)

		_ActionCtl = Nothing
		' A panel edits the action only when it is of the panel's kind; another kind starts empty.
		Dim A As Zeus_Hardware.Display.Action.Base = If(_Action IsNot Nothing AndAlso _Action.Type = Me.cboAction.SelectedIndex, _Action, Nothing)
		' Cases follow the combo item order.
		Select Case Me.cboAction.SelectedIndex
			Case 0
				_ActionCtl = New Zeus_UI_Comp.Properties.Display.Actions.ChangeSet(_PageItem, A)
			Case 1
				_ActionCtl = New Zeus_UI_Comp.Properties.Display.Actions.GotoPage(_PageItem, A)
			Case 2
				_ActionCtl = New Zeus_UI_Comp.Properties.Display.Actions.Execute(_PageItem, A)
			Case 3
				_ActionCtl = New Zeus_UI_Comp.Properties.Display.Actions.ChangePageItem(_PageItem, A)
			Case 4
				_ActionCtl = New Zeus_UI_Comp.Properties.Display.Actions.SetLogging(_PageItem, A)
			Case 5
				_ActionCtl = New Zeus_UI_Comp.Properties.Display.Actions.ChangeDataItem(_PageItem, A)
		End Select

		_ActionCtl.Control.Dock = DockStyle.Fill
		Me.Controls.Add(_ActionCtl)
		' Docking runs from the back of the z-order, so bringing the panel forward makes it fill
		' the space between pnlAction and pnlButtons.
		_ActionCtl.Control.BringToFront()
	End Sub
End Class
End Namespace
