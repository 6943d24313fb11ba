' Edits the command of an execute action on a display button, and serves as the control for the
' IAction editor. The constructor keeps the page item and an optional existing action, and fills
' the text box from that action when one is given. The browse button can also fill the text box
' from a file dialog. Save requires non-empty text, creates the action on the button if there is
' none yet, and then writes the command.
Imports Zeus_Hardware
Imports Zeus_Hardware.Display

Namespace Properties.Display.Actions
    Public Class Execute
        Implements IAction

        Dim _PageItem As Zeus_Hardware.Display.PageItem.Base
        Dim _Action As Zeus_Hardware.Display.Action.Execute
        Dim _HW As HW

        Public Sub New(ByRef PageItem As Zeus_Hardware.Display.PageItem.Base, Optional ByRef Action As Zeus_Hardware.Display.Action.Execute = Nothing)
            MyBase.New()

            InitializeComponent()

            _PageItem = PageItem
            _Action = Action
            _HW = _PageItem.Page.PageGroup.HW


            If Not (_Action Is Nothing) Then
                LoadAction()
            End If
        End Sub

        Public ReadOnly Property Control() As System.Windows.Forms.Control Implements IAction.Control
            Get
                Return Me
            End Get
        End Property

        Public Function Save() As Boolean Implements IAction.Save
            If txtCommand.Text = "" Then
                MsgBox("Incorrect parameters, cannot save action.", MsgBoxStyle.Exclamation, "Cannot Save Action")
                Return False
            End If
            ' The action is created only on the first successful save, so a new action that is
            ' never saved adds nothing to the button's list. The page item must be a Button for
            ' this CType cast to succeed.
            If _Action Is Nothing Then
                _Action = CType(_PageItem, Zeus_Hardware.Display.PageItem.Button).Actions.Add(Zeus_Hardware.Display.ACTION_TYPE.Execute)
            End If
            _Action.Command = txtCommand.Text
            Return True
        End Function

        Private Sub btnCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommand.Click
            Dim dlg As New OpenFileDialog
            With dlg
                .Title = "Select File to Execute:"
                .Filter = "Executable|*.exe"
                If .ShowDialog = DialogResult.OK Then
                    txtCommand.Text = .FileName
                End If
            End With
        End Sub

        Private Sub LoadAction()
            ' Any error while reading the command is skipped, which leaves the text box as it was.
            On Error Resume Next
            txtCommand.Text = _Action.Command
        End Sub
    End Class
End Namespace
