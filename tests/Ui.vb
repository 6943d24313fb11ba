Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the forms as a user would where a control gives no public way in.</summary>
Module Ui

    ''' <summary>Calls a control's protected On... method, as the user's action would.</summary>
    Public Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {Args.GetType()}, Nothing).Invoke(Target, New Object() {Args})
    End Sub

    ''' <summary>Runs Action while a timer answers Yes to each message box it opens (a box
    ''' without Yes closes) and picks Path in each file chooser; returns the boxes' texts.</summary>
    Public Function Answering(ByVal Action As Action, Optional ByVal Path As String = Nothing) As List(Of String)
        Dim Seen As New List(Of String)
        Dim Known As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim T As New Timer With {.Interval = 200}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not Known.Contains(F) AndAlso F.Modal Then
                                       Dim Box = F.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(C) C.GetType() Is GetType(ComboBox) AndAlso C.DropDownStyle = ComboBoxStyle.DropDown)
                                       If Path Is Nothing OrElse Box Is Nothing Then
                                           Seen.Add(F.Text & ": " & String.Join(" ", F.Controls.Cast(Of Control)().Select(Function(C) C.Text)))
                                           F.DialogResult = DialogResult.Yes
                                       Else
                                           Box.Text = Path : F.Controls.OfType(Of Button)().First(Function(B) B.Text = "Open").PerformClick()
                                       End If
                                   End If
                               Next
                           End Sub
        T.Start()
        Try
            Action()
        Finally
            T.Stop() : T.Dispose()
        End Try
        Return Seen
    End Function

    ''' <summary>Clicks the first cell of the grid's row, types Text into the cell the grid then
    ''' edits and presses Enter, each key handed on as the message loop does.</summary>
    Public Sub TypeInRow(ByVal Grid As DataGrid, ByVal Row As Integer, ByVal Text As String)
        Dim Cell As Drawing.Rectangle = Grid.GetCellBounds(Row, 0)
        Raise(Grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, Cell.X + 2, Cell.Y + 2, 0))
        Application.DoEvents()
        Dim Box As TextBox = Grid.Controls.OfType(Of DataGridTextBox)().Single(Function(B) B.Visible)
        For Each C As Char In Text
            GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Box, New Object() {Message.Create(Box.Handle, &H102, New IntPtr(AscW(C)), IntPtr.Zero)})
        Next
        Box.PreProcessMessage(Message.Create(Box.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero))
        Application.DoEvents()
    End Sub

    Public Function NewSettings() As Zeus
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE").Close()
        Return New Zeus("3.0", IO.Path.Combine(IO.Path.GetTempPath(), "ZeusTests"), AppDomain.CurrentDomain.BaseDirectory)
    End Function

End Module
