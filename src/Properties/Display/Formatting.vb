' A user control that edits a textbox page item's conditional formats in a fixed 16-row grid of
' Comparitor, Value, Attribute and Setting columns. The constructor loads the item's formats into
' a DataSet, and Save writes only fully filled rows back to the item, replacing its Formats list.
' The Comparitor, Attribute and Setting cells are read-only and are edited through a small button
' drawn over the current cell, which opens either a list box or a colour or font dialog.
' _CurFormatRow follows the grid's current cell and is the row that the button, the list box and
' the Delete key change.
Option Explicit On 
Imports Zeus_Hardware

Namespace Properties.Display
    Public Class Formatting
        Inherits System.Windows.Forms.UserControl

        Private _PageItem As Zeus_Hardware.Display.PageItem.Textbox
        Private _CurFormatRow As System.Data.DataRow
        Private dsFormats As System.Data.DataSet
        Private dvFormats As System.Data.DataView

        Public Sub New(ByVal PageItem As Zeus_Hardware.Display.PageItem.Textbox)
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call
            _PageItem = PageItem
            ' The grid must be built before RefreshDisplay and before any event handler runs,
            ' because those handlers read dvFormats and _CurFormatRow.
            InitialiseGrid()
            RefreshDisplay()

        End Sub

        Public Sub Save()

            _PageItem.FormattingEnabled = Me.chkEnableFormatting.Checked
            ' The list is emptied before rows are added back, so Formats ends up holding only the
            ' complete rows from the grid.
            _PageItem.Formats.Clear()

            Dim dRow As System.Data.DataRowView
            ' The view always holds exactly 16 rows, because InitialiseGrid adds 16 and then
            ' blocks adding and deleting.
            For i As Integer = 0 To 15
                dRow = dvFormats.Item(i)

                ' A row with any of its four cells null is skipped, so a partly filled row is
                ' silently left out rather than saved.
                If Not IsDBNull(dRow("Comparitor")) And Not IsDBNull(dRow("Value")) And _
                   Not IsDBNull(dRow("Attribute")) And Not IsDBNull(dRow("Setting")) Then
                    _PageItem.Formats.Add(New Zeus_Hardware.Display.PageItem.Format( _
                                              _PageItem, _
                                              GetComparitorValue(CStr(dRow("Comparitor"))), _
                                              CDbl(dRow("Value")), _
                                              GetAttributeValue(CStr(dRow("Attribute"))), _
                                              CStr(dRow("Setting"))))
                End If
            Next

        End Sub

        Private Sub grdFormats_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdFormats.CurrentCellChanged
            SetCurrentCell()
        End Sub

        Private Sub lstDropDown_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDropDown.Leave
            Me.lstDropDown.Visible = False
        End Sub

        Private Sub btnDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDropDown.Click
            Dim drpHeight As Integer

            Select Case Me.lstDropDown.Tag
                Case 0      'Format Properties
                    ' The height is one item taller than the list, capped at 7 items: six
                    ' comparators give ItemHeight*7, and five attributes give ItemHeight*6.
                    If Me.lstDropDown.Items.Count > 7 Then
                        drpHeight = Me.lstDropDown.ItemHeight * 7
                    Else
                        drpHeight = Me.lstDropDown.ItemHeight * (Me.lstDropDown.Items.Count + 1)
                    End If
                Case 1      'Colour
                    Dim dlg As New System.Windows.Forms.ColorDialog
                    Dim cc As New System.Drawing.ColorConverter
                    If Not IsDBNull(_CurFormatRow("Setting")) Then
                        dlg.Color = CType(cc.ConvertFromString(CStr(_CurFormatRow("Setting"))), System.Drawing.Color)
                    End If
                    ' The colour is stored as the converter's string, and the same converter reads
                    ' it back at the next edit.
                    If dlg.ShowDialog = DialogResult.OK Then _CurFormatRow("Setting") = cc.ConvertToString(dlg.Color)
                Case 2      'Font
                    Dim dlgFont As New System.Windows.Forms.FontDialog
                    Dim cFont As New System.Drawing.FontConverter
                    If Not IsDBNull(_CurFormatRow("Setting")) Then
                        dlgFont.Font = CType(cFont.ConvertFromString(CStr(_CurFormatRow("Setting"))), System.Drawing.Font)
                    End If
                    If dlgFont.ShowDialog = DialogResult.OK Then _CurFormatRow("Setting") = cFont.ConvertToString(dlgFont.Font)
            End Select
            ' The button's Tag holds the current cell's Rectangle in grid coordinates, set in
            ' RepositionDropDownButton. Here it is mapped to this control's coordinates so the
            ' list opens directly under the cell, at the cell's width.
            Dim dropPos As System.Drawing.Point = Me.grdFormats.PointToScreen(New System.Drawing.Point(CInt(sender.tag.x), CInt(sender.tag.y)))
            dropPos = Me.PointToClient(dropPos)
            ' In the two dialog cases drpHeight is still 0, so the list is placed and shown with
            ' no height.
            Me.lstDropDown.SetBounds(dropPos.X, CInt(dropPos.Y + sender.tag.Height), CInt(sender.tag.Width), drpHeight)
            Me.lstDropDown.Visible = True
            Me.lstDropDown.Focus()

        End Sub

        Private Sub lstDropDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.SelectedIndexChanged
            ' Moving focus back to the grid raises the list's Leave event, which hides it.
            Me.grdFormats.Focus()

            Me._CurFormatRow.BeginEdit()
            ' Blank cells are filled with defaults so that picking any one value leaves
            ' Comparitor, Value and Attribute all set. Once Setting is chosen, Save then accepts
            ' the row.
            If IsDBNull(_CurFormatRow("Comparitor")) Then _CurFormatRow("Comparitor") = "="
            If IsDBNull(_CurFormatRow("Value")) Then _CurFormatRow("Value") = 0.0
            If IsDBNull(_CurFormatRow("Attribute")) Then _CurFormatRow("Attribute") = "Back Colour"

            Select Case _
                grdFormats.CurrentCell.ColumnNumber
                Case 0  'Comparitor
                    _CurFormatRow("Comparitor") = lstDropDown.SelectedItem
                Case 2  'Attribute
                    _CurFormatRow("Attribute") = lstDropDown.SelectedItem
                    ' Any earlier Setting is cleared because it was chosen for the previous
                    ' attribute. A colour string, for example, means nothing for Visible.
                    _CurFormatRow("Setting") = DBNull.Value 'Can't guess what the user wants...
                Case 3 'Setting
                    _CurFormatRow("Setting") = lstDropDown.SelectedItem
            End Select

            _CurFormatRow.EndEdit()
            Me.lstDropDown.Visible = False
        End Sub

        Private Sub grdFormats_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdFormats.Scroll
            RepositionDropDownButton()
        End Sub

        Private Sub grdFormats_DeletePressed() Handles grdFormats.DeletePressed
            ' Clearing any drop-down column wipes the whole row, so Save skips it. Column 1 is
            ' left out because its text box handles its own editing.
            If grdFormats.CurrentCell.ColumnNumber = 0 Or _
               grdFormats.CurrentCell.ColumnNumber = 2 Or _
               grdFormats.CurrentCell.ColumnNumber = 3 Then
                _CurFormatRow("Comparitor") = DBNull.Value
                _CurFormatRow("Value") = DBNull.Value
                _CurFormatRow("Attribute") = DBNull.Value
                _CurFormatRow("Setting") = DBNull.Value
            End If
        End Sub

#Region " Private Methods "

        Private Sub grdFormats_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdFormats.GotFocus
            SetCurrentCell()
        End Sub

        Private Sub RefreshDisplay()

            Me.chkEnableFormatting.Checked = Me._PageItem.FormattingEnabled

        End Sub

        Private Sub InitialiseGrid()

            ' Sorting and header clicks are turned off so that grid row numbers stay in the order
            ' the rows were added, which SetCurrentCell depends on.
            grdFormats.AllowColumnHeaderMouseDown = False

            dsFormats = New System.Data.DataSet("Formats")
            Dim dTable As System.Data.DataTable = dsFormats.Tables.Add("Format")
            With dTable
                .Columns.Add("Comparitor", System.Type.GetType("System.String"))
                .Columns.Add("Value", System.Type.GetType("System.Double"))
                .Columns.Add("Attribute", System.Type.GetType("System.String"))
                .Columns.Add("Setting", System.Type.GetType("System.String"))
            End With

            Me.dvFormats = New System.Data.DataView(dTable)
            Dim dRow As System.Data.DataRowView
            For RowCount As Integer = 0 To 15
                dRow = dvFormats.AddNew
                ' Only the first 16 formats are loaded. Rows past the item's format count stay
                ' null and show as blank through NullText.
                If _PageItem.Formats.Count > RowCount Then
                    ' The item's enum values are cast to Integer and turned into the strings that
                    ' the drop-down lists and Save work with.
                    dRow("Comparitor") = GetComparitorString(CInt(_PageItem.Formats.Item(RowCount).Comparitor))
                    dRow("Value") = _PageItem.Formats.Item(RowCount).ComparitorValue
                    dRow("Attribute") = GetAttributeString(CInt(_PageItem.Formats.Item(RowCount).Attribute))
                    dRow("Setting") = _PageItem.Formats.Item(RowCount).AttributeValue
                End If
                dRow.EndEdit()
            Next
            ' Keeping the row count fixed at 16 lets Save index rows 0 to 15 directly.
            dvFormats.AllowDelete = False
            dvFormats.AllowNew = False

            Dim dTableStyle As New System.Windows.Forms.DataGridTableStyle
            dTableStyle.PreferredColumnWidth = 25
            dTableStyle.RowHeadersVisible = False
            ' The style's MappingName matches the table name, so the grid uses this style once it
            ' is bound. Its column styles can only be indexed after DataSource is set, because
            ' binding is what creates them.
            dTableStyle.MappingName = dTable.TableName

            grdFormats.TableStyles.Add(dTableStyle)
            grdFormats.DataSource = dvFormats

            With dTableStyle
                .GridColumnStyles(0).Width = 40
                .GridColumnStyles(0).ReadOnly = True
                .GridColumnStyles(0).NullText = ""
                AddHandler .GridColumnStyles(0).WidthChanged, AddressOf grdFormats_ColumnWidthChanged

                .GridColumnStyles(1).Width = 50
                .GridColumnStyles(1).ReadOnly = False
                .GridColumnStyles(1).NullText = ""
                AddHandler .GridColumnStyles(1).WidthChanged, AddressOf grdFormats_ColumnWidthChanged

                .GridColumnStyles(2).Width = 85
                .GridColumnStyles(2).ReadOnly = True
                .GridColumnStyles(2).NullText = ""
                AddHandler .GridColumnStyles(2).WidthChanged, AddressOf grdFormats_ColumnWidthChanged

                .GridColumnStyles(3).Width = 75
                .GridColumnStyles(3).ReadOnly = True
                .GridColumnStyles(3).NullText = ""
                AddHandler .GridColumnStyles(3).WidthChanged, AddressOf grdFormats_ColumnWidthChanged

                ' Only the Value column edits through the grid's own text box. It is hidden
                ' whenever it would appear while the drop-down button is showing.
                AddHandler CType(.GridColumnStyles(1), System.Windows.Forms.DataGridTextBoxColumn).TextBox.VisibleChanged, AddressOf HideGridTextBox
            End With

            Me.btnDropDown.BackColor = Me.grdFormats.HeaderBackColor
            ' The button is a child of the grid, so GetCellBounds coordinates can be used as its
            ' position without any conversion.
            Me.grdFormats.Controls.Add(Me.btnDropDown)
            Me.grdFormats.AllowSorting = False

        End Sub

        Private Sub SetCurrentCell()
            ' Select returns the table's rows in the order they were added. With sorting, adding
            ' and deleting all disabled, the grid's row number indexes this array directly.
            Dim MyRows() As System.Data.DataRow = dsFormats.Tables("Format").Select
            If MyRows.Length > 0 Then _CurFormatRow = MyRows(Me.grdFormats.CurrentCell.RowNumber)

            RepositionDropDownButton()
        End Sub

        Private Sub HideGridTextBox(ByVal sender As Object, ByVal e As System.EventArgs)
            If Me.btnDropDown.Visible Then
                ' Setting Visible to False raises VisibleChanged again, but the second call
                ' changes nothing, so it does not loop.
                sender.visible = False
            End If
        End Sub

        Private Sub grdFormats_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            If Me.btnDropDown.Visible Then
                RepositionDropDownButton()
            End If
        End Sub

        Private Sub RepositionDropDownButton()

            ' CurrentCell is read below, so nothing is done when the grid shows no rows.
            If grdFormats.ReadOnly = True Or grdFormats.VisibleRowCount = 0 Then Exit Sub

            Dim rBounds As System.Drawing.Rectangle = grdFormats.GetCellBounds(grdFormats.CurrentCell.RowNumber, grdFormats.CurrentCell.ColumnNumber)

            ' Both controls are hidden first. They stay hidden for column 1 and for cells that
            ' fail the position check.
            Me.btnDropDown.Visible = False
            Me.lstDropDown.Visible = False

            ' The first row starts 19 pixels down under Mono, whose column header is lower.
            If rBounds.Y > 15 And (grdFormats.CurrentCell.ColumnNumber = 0 Or _
                                   grdFormats.CurrentCell.ColumnNumber = 2 Or _
                                   grdFormats.CurrentCell.ColumnNumber = 3) Then

                Me.btnDropDown.Visible = True
                Me.btnDropDown.BringToFront()
                Me.lstDropDown.Items.Clear()
                ' Tag 0 means the list itself is the editor. Column 3 may change it to 1 or 2,
                ' which makes btnDropDown_Click open a colour or font dialog instead.
                Me.lstDropDown.Tag = 0
                Select Case grdFormats.CurrentCell.ColumnNumber
                    Case 0  'Comparitor
                        lstDropDown.Items.Add("=")
                        lstDropDown.Items.Add("!=")
                        lstDropDown.Items.Add(">=")
                        lstDropDown.Items.Add("<=")
                        lstDropDown.Items.Add(">")
                        lstDropDown.Items.Add("<")
                    Case 2  'Attributes
                        lstDropDown.Items.Add("Back Colour")
                        lstDropDown.Items.Add("Fore Colour")
                        lstDropDown.Items.Add("Border Colour")
                        lstDropDown.Items.Add("Font")
                        lstDropDown.Items.Add("Visible")
                    Case 3  'Settings
                        ' With no attribute chosen yet, the Setting list stays empty and Tag stays
                        ' 0.
                        If Not IsDBNull(_CurFormatRow("Attribute")) Then
                            Select Case _CurFormatRow("Attribute")
                                Case "Back Colour", "Fore Colour", "Border Colour"
                                    Me.lstDropDown.Tag = 1  'Colour Dialog
                                Case "Font"
                                    Me.lstDropDown.Tag = 2  'Font Dialog
                                Case "Visible"
                                    lstDropDown.Items.Add("True")
                                    lstDropDown.Items.Add("False")
                            End Select
                        End If
                End Select

                With Me.btnDropDown
                    .Tag = rBounds
                    ' The button is a square as wide as the cell is tall, placed at the cell's
                    ' right edge. For a cell at X=40, width 85 and height 18, it sits at X=107 and
                    ' is 18 by 18.
                    .SetBounds(rBounds.X + rBounds.Width - rBounds.Height, rBounds.Y, rBounds.Height, rBounds.Height)
                End With

            End If
        End Sub

        ''' <summary>
        ''' Maps attribute numbers 0 to 4 to the names shown in the grid. Any other number gives an
        ''' empty string.
        ''' </summary>
        Private Function GetAttributeString(ByVal Value As Integer) As String
            Select Case Value
                Case 0
                    Return "Back Colour"
                Case 1
                    Return "Fore Colour"
                Case 2
                    Return "Border Colour"
                Case 3
                    Return "Font"
                Case 4
                    Return "Visible"
            End Select
            Return ""
        End Function

        ''' <summary>
        ''' The reverse of GetAttributeString. A name it does not recognise gives -1.
        ''' </summary>
        Private Function GetAttributeValue(ByVal Value As String) As Integer
            Select Case Value
                Case "Back Colour"
                    Return 0
                Case "Fore Colour"
                    Return 1
                Case "Border Colour"
                    Return 2
                Case "Font"
                    Return 3
                Case "Visible"
                    Return 4
            End Select
            Return -1
        End Function

#End Region

    End Class
End Namespace
