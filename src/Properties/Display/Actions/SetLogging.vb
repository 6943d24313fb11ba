' Edits a SetLogging display action as a choice between start and stop. The constructor either
' defaults to start for a new action or shows the stored flag of an existing one. Save copies the
' choice back to the action, and creates the action on the owning button only the first time it
' runs.
Imports Zeus_Hardware.Display

Namespace Properties.Display.Actions
Public Class SetLogging
    Implements IAction
    Private _PageItem As Zeus_Hardware.Display.PageItem.Base
    Private _Action As Zeus_Hardware.Display.Action.SetLogging
    Private _HW As Zeus_Hardware.HW

    Public Sub New(ByRef PageItem As Zeus_Hardware.Display.PageItem.Base, Optional ByRef Action As Zeus_Hardware.Display.Action.SetLogging = Nothing)
        MyBase.New()
        InitializeComponent()

        Me._PageItem = PageItem
        Me._Action = Action
        Me._HW = Me._PageItem.Page.PageGroup.HW

        If Me._Action Is Nothing Then
            Me.optStart.Checked = True
        Else
            Me.LoadAction()
        End If
    End Sub

#Region "Interface Code"
    Public ReadOnly Property Control() As System.Windows.Forms.Control Implements IAction.Control
        Get
            Return Me
        End Get
    End Property

    Public Function Save() As Boolean Implements IAction.Save
        If Me._Action Is Nothing Then
            ' The action is created only when Save runs, so closing the editor without saving adds
            ' nothing to the button. The cast requires the page item to be a Button.
            Me._Action = CType(DirectCast(Me._PageItem, Zeus_Hardware.Display.PageItem.Button).Actions.Add(ACTION_TYPE.SetLogging), Zeus_Hardware.Display.Action.SetLogging)
        End If

        Me._Action.Start = Me.optStart.Checked
        Return True
    End Function
#End Region

#Region "Display Function"
    Private Sub LoadAction()
        On Error Resume Next
        If Me._Action.Start Then
            Me.optStart.Checked = True
        Else
            Me.optStop.Checked = True
        End If

    End Sub
#End Region

End Class
End Namespace
