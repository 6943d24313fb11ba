' Edits a display button's hotkey and its list of actions. RefreshDisplay splits the stored HotKey
' into a modifier option and a function-key index, then LoadActions fills the checked list from
' the button's Actions. Save reverses this encoding and copies each item's check state into that
' action's Enabled flag. The Add and Edit dialogs change the model, and then the list is rebuilt
' with the affected position selected. Delete removes the action from the model and from the list.
Imports Zeus_Hardware.Display
Imports Zeus_Hardware.Display.PageItem

Namespace Properties.Display
Public Class Button
    Private _HW As Zeus_Hardware.HW
    Private _PageItem As Zeus_Hardware.Display.PageItem.Button

    Public Sub New(ByVal PageItem As Zeus_Hardware.Display.PageItem.Button)
        MyBase.New()
        InitializeComponent()
        Me._HW = PageItem.Page.PageGroup.HW
        Me._PageItem = PageItem
        Me.RefreshDisplay()
    End Sub

#Region "Control Functions"
    Public Sub Save()
        Dim I As Integer

        If Me.optShift.Checked = True Then I = 65536
        If Me.optCtrl.Checked = True Then I = 131072
        If Me.optAlt.Checked = True Then I = 262144

        ' Index 0 means no hotkey and is stored as -1. Any index outside 0 to 12, such as -1 when
        ' nothing is selected, leaves HotKey unchanged.
        Select Case Me.cboHotKey.SelectedIndex
            Case 0
                Me._PageItem.HotKey = -1
            Case 1
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F1 + I
            Case 2
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F2 + I
            Case 3
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F3 + I
            Case 4
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F4 + I
            Case 5
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F5 + I
            Case 6
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F6 + I
            Case 7
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F7 + I
            Case 8
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F8 + I
            Case 9
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F9 + I
            Case 10
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F10 + I
            Case 11
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F11 + I
            Case 12
                Me._PageItem.HotKey = System.Windows.Forms.Keys.F12 + I
        End Select

        Dim Action As Zeus_Hardware.Display.Action.Base
        ' This works because LoadActions adds the model's own action objects to the list, so each
        ' item here is the object whose Enabled flag is set.
        For Each Action In Me.lstActions.Items
            If Me.lstActions.CheckedItems.Contains(Action) Then
                Action.Enabled = True
            Else
                Action.Enabled = False
            End If
        Next Action
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim F As New Action(EDIT_MODE.NEW, Me._PageItem, Nothing)
        ' The index is the item count taken before the dialog, so after a successful add the
        ' reload selects the position just past the old items.
        Dim Index As Integer = Me.lstActions.Items.Count

        If F.ShowDialog() = DialogResult.OK Then
            Me.LoadActions(Index)
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Me.lstActions.SelectedItem Is Nothing Then Exit Sub

        Dim F As New Action(EDIT_MODE.EDIT, Me._PageItem, Me.lstActions.SelectedItem)
        Dim Index As Integer = Me.lstActions.SelectedIndex

        If F.ShowDialog() = DialogResult.OK Then
            Me.LoadActions(Index)
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Me.lstActions.SelectedItem Is Nothing Then Exit Sub

        ' The model action is deleted first, while SelectedItem still refers to it. Removing the
        ' item from the list afterwards keeps the list in step without a full reload.
        Me.lstActions.SelectedItem.Delete()
        Me.lstActions.Items.Remove(Me.lstActions.SelectedItem)
    End Sub
#End Region

    Private Sub RefreshDisplay()
        Dim I As Integer

        I = Me._PageItem.HotKey

        ' -1 means no hotkey, so the modifier decoding is skipped and the combo shows its first
        ' entry.
        If I = -1 Then
            Me.cboHotKey.SelectedIndex = 0
            Me.LoadActions()
            Exit Sub
        End If

        ' Each modifier bit is tested and subtracted so that only the base key remains. For
        ' example, 131188 sets Ctrl and leaves 116, which is F5, so the combo index becomes 5.
        If Me._PageItem.HotKey And 65536 Then
            Me.optShift.Checked = True
            I = I - 65536
        End If
        If Me._PageItem.HotKey And 131072 Then
            Me.optCtrl.Checked = True
            I = I - 131072
        End If
        If Me._PageItem.HotKey And 262144 Then
            Me.optAlt.Checked = True
            I = I - 262144
        End If

        ' Select Case True takes the first matching case. A base key other than F1 to F12 leaves
        ' the combo selection as it was.
        Select Case True
            Case I = System.Windows.Forms.Keys.F1
                Me.cboHotKey.SelectedIndex = 1
            Case I = System.Windows.Forms.Keys.F2
                Me.cboHotKey.SelectedIndex = 2
            Case I = System.Windows.Forms.Keys.F3
                Me.cboHotKey.SelectedIndex = 3
            Case I = System.Windows.Forms.Keys.F4
                Me.cboHotKey.SelectedIndex = 4
            Case I = System.Windows.Forms.Keys.F5
                Me.cboHotKey.SelectedIndex = 5
            Case I = System.Windows.Forms.Keys.F6
                Me.cboHotKey.SelectedIndex = 6
            Case I = System.Windows.Forms.Keys.F7
                Me.cboHotKey.SelectedIndex = 7
            Case I = System.Windows.Forms.Keys.F8
                Me.cboHotKey.SelectedIndex = 8
            Case I = System.Windows.Forms.Keys.F9
                Me.cboHotKey.SelectedIndex = 9
            Case I = System.Windows.Forms.Keys.F10
                Me.cboHotKey.SelectedIndex = 10
            Case I = System.Windows.Forms.Keys.F11
                Me.cboHotKey.SelectedIndex = 11
            Case I = System.Windows.Forms.Keys.F12
                Me.cboHotKey.SelectedIndex = 12
        End Select

        Me.LoadActions()
    End Sub

    ''' <summary>
    ''' Index selects an item after the rebuild and must be below the new item count. It is applied
    ''' only when the list has items.
    ''' </summary>
    Private Sub LoadActions(Optional ByVal Index As Integer = 0)
        Me._PageItem.Actions.CheckValidity()

        Me.lstActions.Items.Clear()
        Dim Action As Zeus_Hardware.Display.Action.Base
        For Each Action In Me._PageItem.Actions
            ' Each action's current Enabled flag becomes the initial check state of its item.
            Me.lstActions.Items.Add(Action, Action.Enabled)
        Next Action

        If Me.lstActions.Items.Count > 0 Then
            Me.lstActions.SelectedIndex = Index
        End If
    End Sub
End Class
End Namespace
