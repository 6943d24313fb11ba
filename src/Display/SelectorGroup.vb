' Keeps the set of Selector overlays that mark the controls chosen on an edit page, and applies
' group actions such as moving, layering, locking and deleting to every chosen control. Add
' creates a Selector, places it on the page form and subscribes to its events. DeleteSelector is
' the shared teardown path for the Remove overloads and Clear. The focus handler keeps one
' selector in the group focused whenever the group is not empty. The mouse handlers forward each
' mouse event from one selector to all the others, so dragging one selector drags the whole group.
Imports System.Drawing
Imports System.Windows.Forms
Imports Zeus_UI_Comp.Display.Controls

Namespace Display
Public Class SelectorGroup

#Region " Class Level Variables "

    Private _Page As IEditPage
    Private _Selectors As ArrayList = New ArrayList
    Friend _ControlSelector As Selector = Nothing
    Friend _ControlGrip As Integer = 0

#End Region

#Region " Events "
    Public Event ControlAdded(ByRef Sel As Selector, ByVal PageItem As Zeus_Hardware.Display.PageItem.Base)
    Public Event ControlDeleted(ByRef Sel As Selector, ByVal PageItem As Zeus_Hardware.Display.PageItem.Base)
#End Region

#Region " Public Properties "

    Public ReadOnly Property Page() As IEditPage
        Get
            Return _Page
        End Get
    End Property

    Public ReadOnly Property FocusedControl() As Base
        Get
            For Each Sel As Selector In _Selectors
                If Sel.HasFocus Then Return Sel.Control
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Selectors() As ArrayList
        Get
            Return _Selectors
        End Get
    End Property

	''' <summary>
	''' Takes the smallest X and the smallest Y separately, so the point can lie where no control
	''' has its corner; controls at (10,40) and (30,5) give (10,5). An empty group gives (0,0).
	''' </summary>
	Public ReadOnly Property Location() As Point
		Get
			Dim X As Integer
			Dim Y As Integer
			If _Selectors.Count > 0 Then
        X = _Selectors(0).Control.PageLocation.X
        Y = _Selectors(0).Control.PageLocation.Y
        For Each Sel As Selector In _Selectors
          If Sel.Control.PageLocation.X < X Then
            X = Sel.Control.PageLocation.X
          End If
          If Sel.Control.PageLocation.Y < Y Then
            Y = Sel.Control.PageLocation.Y
          End If
        Next
        Return New Point(X, Y)
			Else
				Return New Point
			End If
		End Get
	End Property

#End Region

#Region " Constructor "

    Public Sub New(ByRef Page As IEditPage)
        _Page = Page
    End Sub

#End Region

#Region " Public Procedures "

    Public Sub Add(ByRef Ctl As Base, _
		Optional ByVal Exclusive As Boolean = False)

        Dim x As Integer
        Dim X1 As Integer
        Dim X2 As Integer
        Dim Sel As Selector
        Dim Focus As Boolean = True

		If Ctl Is Nothing Then Return

        ' Without Exclusive, a control that is already selected is not added again.
        For x = 0 To _Selectors.Count - 1
            If Not Exclusive AndAlso _Selectors.Item(x).control Is Ctl Then
                Exit Sub
            End If
        Next x

        ' Exclusive removes every other selector. X1 stays on the same index after each removal
        ' because the list shifts down. If Ctl was already selected, its selector is kept and no
        ' new one is made.
        If Exclusive Then
            X1 = 0
            For X2 = 0 To _Selectors.Count - 1
                If _Selectors.Item(X1).control Is Ctl Then
                    X1 += 1
                Else
                    Remove(_Selectors.Item(X1).Control)
                End If
            Next X2
            If X1 <> 0 Then Exit Sub
        Else
            ' A control joins an existing selection only when its NestLevel matches the first
            ' selected control's NestLevel.
            If _Selectors.Count > 0 Then
                If Ctl.PageItem.NestLevel <> _Selectors(0).control.PageItem.NestLevel Then
                    Exit Sub
                End If
            End If

        End If

        Sel = New Selector(Me)
        ' If the form rejects the selector, it is dropped before any handlers are attached or it
        ' is added to the list.
        Try
            _Page.Form.Controls.Add(Sel)
        Catch ex As Exception
            Return
        End Try
        Sel.Control = Ctl

        For Each SelT As Selector In _Selectors
            If SelT.HasFocus Then
                Focus = False
                Exit For
            End If
        Next
        ' The new selector takes focus only when no existing selector has it.
        Sel.HasFocus = Focus

        Sel.BringToFront()
        AddHandler Sel.HasFocusChanged, AddressOf Me.Selector_HasFocusChanged
        AddHandler Sel.ControlCreated, AddressOf Me.Selector_ControlCreated
        AddHandler Sel.ControlDeleted, AddressOf Me.Selector_ControlDeleted
        AddHandler Sel.SelectorMouseDown, AddressOf Me.Selector_MouseDown
        AddHandler Sel.SelectorMouseMove, AddressOf Me.Selector_MouseMove
        AddHandler Sel.SelectorMouseUp, AddressOf Me.Selector_MouseUp
        _Selectors.Add(Sel)

    End Sub

    Public Sub Remove(ByRef Ctl As Base)
        Dim X As Integer

        For X = 0 To _Selectors.Count - 1
            If _Selectors.Item(X).Control Is Ctl Then
                DeleteSelector(X)
                Exit For
			End If
		Next

	End Sub

	Public Sub Remove(ByRef Sel As Selector)
		DeleteSelector(_Selectors.IndexOf(Sel))
	End Sub

	Public Function Contains(ByRef Ctl As Base) As Boolean
		For Each Sel As Selector In _Selectors
			If Sel.Control Is Ctl Then Return True
		Next
		Return False
	End Function

	Public Sub Clear()
		Dim X As Integer
		' Deletes from the end so the indexes still to be visited stay valid as items are removed.
		For X = _Selectors.Count - 1 To 0 Step -1
			DeleteSelector(X)
		Next
		_Selectors.Clear()
	End Sub

	Public Sub SetLocked(ByVal Locked As Boolean)
		For Each Sel As Selector In _Selectors
			Sel.Control.Locked = Locked
			Sel.Refresh()
		Next
	End Sub

	Public Sub DeleteSelection()
		For Each Sel As Selector In _Selectors
			Sel.DeleteControl()
		Next
		Clear()
	End Sub

	Public Sub BringToFront()
		For Each Sel As Selector In _Selectors
			Sel.Control.BringToFront()
			Sel.BringToFront()

			If Sel.Control.PageItem IsNot Nothing Then
				Sel.Control.PageItem.Move(Zeus_Hardware.MOVE_DIRECTION.Top)
			End If
		Next
	End Sub

	Public Sub SendToBack()
		For Each Sel As Selector In _Selectors
			Sel.Control.SendToBack()
			Sel.SendToBack()
			If Sel.Control.PageItem IsNot Nothing Then
				Sel.Control.PageItem.Move(Zeus_Hardware.MOVE_DIRECTION.Bottom)
			End If
		Next
	End Sub

	Public Sub Move(ByRef XAmount As Integer, ByVal YAmount As Integer)
		' Checks every control first, so the group moves as a unit or not at all. With Left=5,
		' XAmount=-5 and AutoScrollPosition.X=0, the new position 0 is not greater than 0, so
		' nothing moves.
		Dim OK As Boolean = True
		For Each Sel As Selector In _Selectors
			If Sel.Control.Left + XAmount <= _Page.AutoScrollPosition.X Then OK = False
			If Sel.Control.Top + YAmount <= _Page.AutoScrollPosition.Y Then OK = False
		Next
		If OK Then
			For Each Sel As Selector In _Selectors
				' Locked selectors stay put while the others move.
				If Not Sel.Locked Then
					If Sel.Control.Left + XAmount > _Page.AutoScrollPosition.X Then Sel.Control.Left += XAmount
					If Sel.Control.Top + YAmount > _Page.AutoScrollPosition.Y Then Sel.Control.Top += YAmount
				End If
			Next
		End If

	End Sub

	Public Sub Refresh()
		For Each Sel As Selector In _Selectors
			Sel.Refresh()
		Next
	End Sub

#End Region

#Region " Private Procedures "

	Private Sub DeleteSelector(ByVal Index As Integer)
		Dim Sel As Selector

		If Index >= 0 AndAlso Index < _Selectors.Count Then
			Sel = CType(_Selectors(Index), Selector)
			' The selector is removed from the list before HasFocus is set to False. If it held
			' focus, the focus handler then passes focus to the first remaining selector.
			_Selectors.RemoveAt(Index)
			Sel.HasFocus = False
			RemoveHandler Sel.HasFocusChanged, AddressOf Me.Selector_HasFocusChanged
			Sel.Dispose()
			Sel = Nothing
		End If
	End Sub

	Private Sub Selector_HasFocusChanged(ByRef Sel As Selector, ByVal HasFocus As Boolean)
		' Gaining focus clears it on all others. Losing it hands focus to the first selector, but
		' only when no selector is left focused.
		If HasFocus Then
			For Each Sel1 As Selector In _Selectors
				If Sel1 IsNot Sel Then Sel1.HasFocus = False
			Next
		Else
			For Each Sel1 As Selector In _Selectors
				If Sel1.HasFocus Then Return
			Next
			If _Selectors.Count > 0 Then _Selectors(0).HasFocus = True
		End If
	End Sub

	Private Sub Selector_ControlCreated(ByRef Sel As Selector, ByVal PageItem As Zeus_Hardware.Display.PageItem.Base)
		RaiseEvent ControlAdded(Sel, PageItem)
	End Sub

	Private Sub Selector_ControlDeleted(ByRef Sel As Selector, ByVal PageItem As Zeus_Hardware.Display.PageItem.Base)
		RaiseEvent ControlDeleted(Sel, PageItem)
	End Sub

	''' <summary>
	''' Each other selector receives the event as if it were its own, with itself as sender. The
	''' originating selector is skipped because it already handled the event.
	''' </summary>
	Private Sub Selector_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
		For Each Sel As Selector In _Selectors
			If sender IsNot Sel Then
				Sel.Selector_MouseDown(Sel, e)
			End If
		Next
	End Sub

	Private Sub Selector_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
		For Each Sel As Selector In _Selectors
			If sender IsNot Sel Then
				Sel.Selector_MouseMove(Sel, e)
			End If
		Next
	End Sub

	Private Sub Selector_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
		For Each Sel As Selector In _Selectors
			If sender IsNot Sel Then
				Sel.Selector_MouseUp(Sel, e)
			End If
		Next
  End Sub

#End Region

End Class
End Namespace
