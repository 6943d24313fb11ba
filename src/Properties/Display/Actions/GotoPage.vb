' Edits the target page of a goto-page action in two steps: the user picks a page group in
' cboGroup, then a page of that group in cboPage. The constructor lists every page group in the
' hardware's package. Changing the group clears cboPage and fills it again, so the page must be
' chosen after the group. For an existing action, LoadAction selects its group and then its page.
' Save requires a selected page, creates the action on the first save, and stores that page.
Imports Zeus_Hardware
Imports Zeus_Hardware.Display

Namespace Properties.Display.Actions
    Public Class GotoPage
        Implements IAction

        Dim _PageItem As Zeus_Hardware.Display.PageItem.Base
        Dim _Action As Zeus_Hardware.Display.Action.GotoPage
        Dim _HW As HW

        Public Sub New(ByRef PageItem As Zeus_Hardware.Display.PageItem.Base, Optional ByRef Action As Zeus_Hardware.Display.Action.GotoPage = Nothing)
            MyBase.New()

            InitializeComponent()

            _PageItem = PageItem
            _Action = Action
            _HW = _PageItem.Page.PageGroup.HW


            Dim obj As Zeus_Hardware.Display.PageGroup
            For Each obj In _HW.Package.PageGroups()
                cboGroup.Items.Add(obj)
            Next

            If _Action Is Nothing Then
                If cboGroup.Items.Count > 0 Then
                    ' Setting SelectedIndex raises cboGroup_SelectedIndexChanged, so the pages of
                    ' the first group are loaded before the constructor returns.
                    cboGroup.SelectedIndex = 0
                End If
            Else
                LoadAction()
            End If
        End Sub

        Public ReadOnly Property Control() As System.Windows.Forms.Control Implements IAction.Control
            Get
                Return Me
            End Get
        End Property

        Public Function Save() As Boolean Implements IAction.Save
            If cboPage.SelectedItem Is Nothing Then
                MsgBox("Incorrect parameters, cannot save action.", MsgBoxStyle.Exclamation, "Cannot Save Action")
                Return False
            End If
            If _Action Is Nothing Then
                _Action = CType(_PageItem, Zeus_Hardware.Display.PageItem.Button).Actions.Add(Zeus_Hardware.Display.ACTION_TYPE.Goto_Page)
            End If
            _Action.Page = cboPage.SelectedItem
            Return True
        End Function

        Private Sub cboGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGroup.SelectedIndexChanged
            Dim obj As Zeus_Hardware.Display.Page
            ' The page list is hidden and emptied first. A group with no pages therefore leaves
            ' cboPage empty and hidden, and Save refuses to proceed.
            ClearPage()
            For Each obj In cboGroup.SelectedItem.Pages()
                cboPage.Items.Add(obj)
            Next

            ' For example, a group with three pages shows the list and selects the first page,
            ' while a group with zero pages keeps it hidden with no selection.
            If cboPage.Items.Count > 0 Then
                cboPage.Visible = True
                Label2.Visible = True
                cboPage.SelectedIndex = 0
            End If
        End Sub

        Private Sub ClearPage()
            cboPage.Visible = False
            Label2.Visible = False
            cboPage.Items.Clear()
        End Sub

        Private Sub LoadAction()
            On Error Resume Next
            ' An action with no page yet falls back to the first group, just like a new action.
            If _Action.Page Is Nothing Then
                If cboGroup.Items.Count > 0 Then
                    cboGroup.SelectedIndex = 0
                End If
                Exit Sub
            End If
            ' The group is set first because that raises the handler that fills cboPage again.
            ' Selecting the page before the group would be undone when the list is cleared.
            cboGroup.SelectedItem = _Action.Page.PageGroup
            cboPage.SelectedItem = _Action.Page
        End Sub


    End Class
End Namespace
