' Edits an action that shows or hides an item on the same display page, exposed through IAction as
' a Windows Forms control. The constructor lists the page's items, then selects the first or loads
' an existing action. Save checks the choice, creates the action on the button's action list if
' none was given, and stores the target and show flag.
Imports Zeus_Hardware
Imports Zeus_Hardware.Display

Namespace Properties.Display.Actions
Public Class ChangePageItem : Inherits UserControl
    Implements IAction

    Private _PageItem As Zeus_Hardware.Display.PageItem.Base
    Private _Action As Zeus_Hardware.Display.Action.ChangePageItem
    Private _HW As Zeus_Hardware.HW

    Public Sub New(ByRef PageItem As Zeus_Hardware.Display.PageItem.Base, Optional ByRef Action As Zeus_Hardware.Display.Action.ChangePageItem = Nothing)
        Call Me.InitializeComponent()
        _PageItem = PageItem
        _Action = Action
        _HW = _PageItem.Page.PageGroup.HW
        Dim Item As Zeus_Hardware.Display.PageItem.Base
        For Each Item In _PageItem.Page.PageItems
            Me.cboItem.Items.Add(Item)
        Next

        ' With no existing action, the first listed item is preselected; an empty page leaves
        ' nothing selected, which Save rejects.
        If _Action Is Nothing Then
            If Me.cboItem.Items.Count > 0 Then : Me.cboItem.SelectedIndex = 0 : End If
        Else
            Call LoadAction()
        End If
    End Sub

    Public ReadOnly Property Control As System.Windows.Forms.Control Implements IAction.Control
        Get
            Control = Me
        End Get
    End Property

    Public Function Save() As Boolean Implements IAction.Save
        If Me.cboItem.SelectedItem Is Nothing Then
            MsgBox("Incorrect parameters, cannot save action.", MsgBoxStyle.Exclamation, "Cannot Save Action")
            Return False
        End If

        ' The action is added only on first save, so an unsaved control leaves the button's action
        ' list unchanged.
        If _Action Is Nothing Then
            _Action = CType(CType(_PageItem, Zeus_Hardware.Display.PageItem.Button).Actions.Add(Zeus_Hardware.Display.ACTION_TYPE.CHANGEPAGEITEM), Zeus_Hardware.Display.Action.ChangePageItem)
        End If

        _Action.PageItemToChange = Me.cboItem.SelectedItem
        _Action.Show = Me.chkShow.Checked

        Return True
    End Function

    Private Sub LoadAction()
        ' Errors while restoring the selection are ignored, so the control still opens.
        On Error Resume Next

        If _Action.PageItemToChange Is Nothing Then
            If Me.cboItem.Items.Count > 0 Then Me.cboItem.SelectedIndex = 0
            Exit Sub
        End If

        Me.cboItem.SelectedItem = _Action.PageItemToChange
        Me.chkShow.Checked = _Action.Show
    End Sub

End Class
End Namespace
