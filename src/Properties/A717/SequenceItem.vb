' Edits one sequence item: the user picks a subframe and one of its words, sets the word's raw
' transmit value in hex, and sees and edits each data item's decoded value in a three-column grid.
' Choosing a subframe refills the word list, and choosing a word finds or builds its transmit
' item, which sets the raw text box and refills the grid. A value edited in the grid is encoded
' back into the raw value, and the grid is refilled when the raw changes; enum and custom items
' get a drop-down button over their cell. InitialiseGrid, run by SetProperties, must build the
' data set before any word is selected, because PopulateGrid and ValidateTransmitValue read it.
' Saving stores the word and raw value as the item's transmit item, with the sync and function
' choices.
Imports Zeus_Hardware.A717
Imports Zeus_UI_Comp.Properties.A717
Namespace Properties.A717
Public Class SequenceItem
    Inherits Base


    ''' <summary>
    ''' The values are used directly as tab indices: the constructor assigns the chosen one to
    ''' tabProperty.SelectedIndex.
    ''' </summary>
    Public Enum TAB_PAGES
        GENERAL = 0
        STATISTICS = 1
    End Enum

    Dim _SequenceItem As Zeus_Hardware.A717.SequenceItem
    Dim _TransmitItem As TransmitItem
    Dim _Word As Word
    ''' <summary>
    ''' While True, UpdateRawValue does nothing.
    ''' </summary>
    Dim _DisableRawValueUpdate As Boolean = False
    ''' <summary>
    ''' -1 means no grid row has held the cursor yet, so CurrentCellChanged has no previous row to
    ''' validate.
    ''' </summary>
    Dim _OldTransmitValueRow As Integer = -1
    ''' <summary>
    ''' The table row under the current cell, read when the drop-down list opens and written when an
    ''' entry is picked.
    ''' </summary>
    Dim _CurTransmitRow As DataRow


    Dim dsTransmitValues As DataSet  'provides interface with datagrid control
    Dim dvTransmitValues As DataView 'provides interface with datagrid control
    ''' <summary>
    ''' Fractions of the usable grid width for the Name, Conversion and Value columns, in column
    ''' order; they sum to 1.
    ''' </summary>
    Dim _ColumnSizeRatios() As Double = New Double() {0.36, 0.28, 0.36}

    ''' <summary>
    ''' A missing sequence item closes the form through ErrorClose. Otherwise the item is stored
    ''' before Initialise runs, because the property loading it triggers reads _SequenceItem.
    ''' </summary>
    Public Sub New(ByVal EditMode As EDIT_MODE, ByVal SequenceItem As Zeus_Hardware.A717.SequenceItem, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        If SequenceItem Is Nothing Then
            ' Add any initialization after the InitializeComponent() call.
            ErrorClose(EditMode)
        Else

            _SequenceItem = SequenceItem
            Initialise(EditMode, "Sequence Item")
            tabProperty.SelectedIndex = Tab
            Me.ItemIcon = imlIcon.Images(0)

        End If

    End Sub

    Public Overrides ReadOnly Property Item() As Object
        Get
            Return _SequenceItem
        End Get
    End Property


    ''' <summary>
    ''' The drop-down button and list are hidden because the cells they sit over move on resize.
    ''' </summary>
    Private Sub SequenceItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim gw As Integer
        Dim ColumnStyle As DataGridColumnStyle
        'resize transmit value columns
        lstDropDown.Visible = False
        btnDropDown.Visible = False
        ' The table style read below exists only after InitialiseGrid has run. Example: a grid 422
        ' wide gives gw = 400, so the columns become 144, 112 and 144.
        If Not _Loading Then
            gw = grdTransmitValues.Width - 22
            For Each ColumnStyle In grdTransmitValues.TableStyles(0).GridColumnStyles
                ColumnStyle.Width = gw * _ColumnSizeRatios(grdTransmitValues.TableStyles(0).GridColumnStyles.IndexOf(ColumnStyle))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Focus goes to the first working control of the tab just shown.
    ''' </summary>
    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
        Select Case tabProperty.SelectedIndex
            Case 0
                cboSource.Focus()
            Case 1
                btnRefresh.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' The word list is rebuilt from the selected subframe of the set's channel, with each number
    ''' padded to three digits, so word 5 named Label shows as "005 Label".
    ''' </summary>
    Private Sub cboSubFrame_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubFrame.SelectedIndexChanged
        Dim Word As Word

        cboSource.Items.Clear()
        For Each Word In _SequenceItem.SubFrame.Set.Channel.SubFrames(cboSubFrame.SelectedIndex).Words
            cboSource.Items.Add(Format(Word.Number, "000") & " " & Word.Name)
        Next
        ' Selecting the first word fires cboSource_SelectedIndexChanged, which loads that word's
        ' transmit item and grid.
        cboSource.SelectedIndex = 0
    End Sub

    Private Sub cboSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSource.SelectedIndexChanged
        ' Both combo indices map directly to list positions, because the lists are filled in
        ' subframe and word order.
        _Word = _SequenceItem.SubFrame.Set.Channel.SubFrames(cboSubFrame.SelectedIndex).Words(cboSource.SelectedIndex)
        CheckTransmitItemExists()
        ' A word with no name falls back to its ToString text for the item name.
        If _Word.Name = "" Then
            Me.ItemName = _Word.ToString
        Else
            Me.ItemName = _Word.Name
        End If
        txtRaw.Enabled = True
        ctlRuntimeWord.Word = _Word
    End Sub


    Private Sub txtRaw_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRaw.KeyPress
        Dim c As Integer

        ' Only hex digits (0-9, A-F, either case through UCase) and backspace (8) get through; for
        ' example 'g' becomes 'G' (71) and is swallowed.
        c = Asc(UCase(e.KeyChar)) 'signals response from non-display characters (BACKSPACE key)
        If (c >= 48 And c <= 57) Or (c >= 65 And c <= 70) Or (c = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtRaw_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRaw.Validating
        ' The "&H0" prefix makes an empty box read as 0; "1A" becomes &H01A = 26.
        UpdateRawValue(CLng("&H0" & txtRaw.Text))
    End Sub


    Private Sub grdTransmitValues_EnterPressed() Handles grdTransmitValues.EnterPressed
        ' A refused value keeps the cursor, so that the row is not refused again on leaving it.
        If ValidateTransmitValue(grdTransmitValues.CurrentCell.RowNumber) Then Exit Sub
        ' Enter on the last row wraps the cursor to the first row in the same column.
        If grdTransmitValues.CurrentCell.RowNumber = dvTransmitValues.Count - 1 Then
            grdTransmitValues.CurrentCell = New DataGridCell(0, grdTransmitValues.CurrentCell.ColumnNumber)

        Else
            grdTransmitValues.CurrentCell = New DataGridCell(grdTransmitValues.CurrentCell.RowNumber + 1, grdTransmitValues.CurrentCell.ColumnNumber)

        End If
    End Sub


    Private Sub grdTransmitValues_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTransmitValues.Scroll
        RepositionDropDownButton()
    End Sub

    ''' <summary>
    ''' Leaving the grid is cancelled while the current row's value is refused; with no visible rows
    ''' there is nothing to check.
    ''' </summary>
    Private Sub grdTransmitValues_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grdTransmitValues.Validating
        If grdTransmitValues.VisibleRowCount > 0 Then
            e.Cancel = ValidateTransmitValue(grdTransmitValues.CurrentCell.RowNumber)

        End If
    End Sub

    Private Sub grdTransmitValues_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTransmitValues.CurrentCellChanged
        Dim TransmitRow() As DataRow
        ' Only the Value column (index 2) may hold the cursor. Moving the cursor there raises this
        ' event again, which then does the work, so the first pass stops here.
        If grdTransmitValues.CurrentCell.ColumnNumber <> 2 Then
            grdTransmitValues.CurrentCell = New DataGridCell(grdTransmitValues.CurrentCell.RowNumber, 2)
            Exit Sub
        End If
        ' An unfiltered Select returns rows in table order, which matches grid row numbers because
        ' sorting is turned off in InitialiseGrid.
        TransmitRow = dsTransmitValues.Tables("TransmitValue").Select()
        _CurTransmitRow = TransmitRow(grdTransmitValues.CurrentCell.RowNumber)
        ' The row just left is validated before the new row becomes the one remembered.
        If _OldTransmitValueRow <> grdTransmitValues.CurrentCell.RowNumber And _OldTransmitValueRow <> -1 Then
            'validate old transmit value
            ValidateTransmitValue(_OldTransmitValueRow)
        End If
        _OldTransmitValueRow = grdTransmitValues.CurrentCell.RowNumber
        RepositionDropDownButton()
    End Sub

    Private Sub grdTransmitValues_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If btnDropDown.Visible Then RepositionDropDownButton()
    End Sub

    ''' <summary>
    ''' The list is filled from the semicolon-separated EnumText that RepositionDropDownButton left
    ''' in lstDropDown.Tag.
    ''' </summary>
    Private Sub btnDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDropDown.Click
        Dim EnumList() As String
        Dim i As Integer
        Dim cntl As Button
        Dim height As Integer
        Dim pos As Point
        cntl = CType(sender, Button)

        lstDropDown.Items.Clear()
        EnumList = lstDropDown.Tag.Split(";")
        For i = 0 To EnumList.Length - 1
            lstDropDown.Items.Add(EnumList(i))
        Next

        ' More than seven entries show seven rows and scroll; otherwise there is one spare row, so
        ' three entries get four item heights.
        If lstDropDown.Items.Count > 7 Then
            height = lstDropDown.ItemHeight * 7
        Else
            height = lstDropDown.ItemHeight * (lstDropDown.Items.Count + 1)
        End If

        lstDropDown.SelectedItem = _CurTransmitRow("Value")
        ' The button's Tag holds the cell rectangle in grid coordinates. It is mapped through
        ' screen coordinates into the form's, so that the list opens just below the cell, at the
        ' cell's width.
        pos = Me.PointToClient(grdTransmitValues.PointToScreen(New Point(sender.tag.X, sender.tag.Y)))
        lstDropDown.SetBounds(pos.X, pos.Y + sender.tag.Height, sender.tag.Width, height)
        lstDropDown.Visible = True
        lstDropDown.Focus()

    End Sub

    Private Sub lstDropDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.Leave
        lstDropDown.Visible = False 'make sure that the drop down button disappears when the control loses focus
    End Sub

    ''' <summary>
    ''' The picked text goes into the current row. Validating _OldTransmitValueRow, the row the
    ''' cursor is on, then encodes it into the raw value.
    ''' </summary>
    Private Sub lstDropDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.SelectedIndexChanged
        grdTransmitValues.Focus()
        _CurTransmitRow.BeginEdit()
        _CurTransmitRow("Value") = lstDropDown.SelectedItem
        _CurTransmitRow.EndEdit()
        ValidateTransmitValue(_OldTransmitValueRow)
        lstDropDown.Visible = False
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ctlRuntimeWord.RefreshDisplay()
    End Sub

    Private Sub RepositionDropDownButton()
        'enter with the data grid having the focus
        'display drop down button only if it is applicable to an exisiting value
        Dim CellRect As Rectangle
        Dim DataItem As Zeus_Hardware.A717.DataItem

        ' A read-only or empty grid has no editable cell to place a button over.
        If grdTransmitValues.ReadOnly Or grdTransmitValues.VisibleRowCount = 0 Then Exit Sub
        CellRect = grdTransmitValues.GetCellBounds(grdTransmitValues.CurrentCell.RowNumber, grdTransmitValues.CurrentCell.ColumnNumber)

        btnDropDown.Visible = False
        lstDropDown.Visible = False

        ' Grid row numbers index DataItems directly, because PopulateGrid adds one row per data
        ' item in order and the view forbids adding or deleting rows.
        DataItem = _Word.DataItems(grdTransmitValues.CurrentCell.RowNumber)
        ' The button is offered only for enum and custom conversions, whose allowed texts come
        ' from EnumText.
        If CellRect.Y > 15 AndAlso (DataItem.ConversionType = Zeus_Hardware.CONVERSION_TYPE.CONV_TYPE_ENUM Or DataItem.ConversionType = Zeus_Hardware.CONVERSION_TYPE.CONV_TYPE_CUSTOM) Then

            btnDropDown.Visible = True
            btnDropDown.BringToFront()
            lstDropDown.Tag = DataItem.EnumText
            btnDropDown.Tag = CellRect
            ' The button is a square with the cell's height as its side, set against the cell's
            ' right edge.
            btnDropDown.SetBounds(CellRect.X + CellRect.Width - CellRect.Height - 0, CellRect.Y, CellRect.Height, CellRect.Height)


        End If
    End Sub

    ''' <summary>
    ''' Shared by new and existing items. The grid is built before subframe 0 is selected, because
    ''' that selection cascades into filling the word list and the grid.
    ''' </summary>
    Private Sub SetProperties()
        Me.ItemNameEnabled = False
        cboSource.Focus()

        InitialiseGrid()
        lblNumber.Text = _SequenceItem.Number
        ' Subframe numbers are zero-based in the data and shown one-based.
        lblSubFrame.Text = _SequenceItem.SubFrame.Number + 1

        'enable run time control if applicable
        If EditMode <> EDIT_MODE.EDIT_RUNTIME Then ctlRuntimeWord.SetActive(False) 'make control inactive if in edit mode
        cboSubFrame.SelectedIndex = 0
    End Sub


    Private Sub CheckTransmitItemExists()
        ' No word selected yet means there is no transmit item to look up.
        If _Word Is Nothing Then Exit Sub

        ' The set's existing transmit item for this word is reused. Otherwise one is built for the
        ' word, and the raw box and grid are refreshed from it.
        _TransmitItem = _SequenceItem.SubFrame.Set.TransmitItems.Contains(_Word)
        If _TransmitItem Is Nothing Then _TransmitItem = New TransmitItem(_SequenceItem.SubFrame.Set, _Word)
        UpdateRawValue()
    End Sub


    ''' <summary>
    ''' -1 means take the raw value from the transmit item. The value is passed through SetValue,
    ''' the stored raw is shown with ToHex at width 3, and the grid is redecoded.
    ''' </summary>
    Private Sub UpdateRawValue(Optional ByVal Raw As Int16 = -1)
        If Not _TransmitItem Is Nothing And Not _DisableRawValueUpdate Then
            If Raw = -1 Then Raw = _TransmitItem.Raw
            _TransmitItem.SetValue(Raw)
            txtRaw.Text = ToHex(_TransmitItem.Raw, 3, False)
            PopulateGrid()
        End If
    End Sub

    ''' <summary>
    ''' Once the table style is mapped and the grid is bound, the grid creates one column style per
    ''' table column, and the code below relies on that. Name and Conversion are read-only; only
    ''' Value is edited.
    ''' </summary>
    Private Sub InitialiseGrid()
        Dim TableStyle As DataGridTableStyle
        Dim Tb As DataTable
        Dim txtCntl As DataGridTextBoxColumn

        grdTransmitValues.AllowColumnHeaderMouseDown = False

        dsTransmitValues = New DataSet("EnumList")
        Tb = dsTransmitValues.Tables.Add("TransmitValue")
        Tb.Columns.Add("Name", System.Type.GetType("System.String"))
        Tb.Columns.Add("Conversion", System.Type.GetType("System.String"))
        Tb.Columns.Add("Value", System.Type.GetType("System.String"))

        dvTransmitValues = New System.Data.DataView(Tb)
        ' With no adds or deletes, the row count always equals the word's data item count.
        dvTransmitValues.AllowDelete = False
        dvTransmitValues.AllowNew = False

        TableStyle = New DataGridTableStyle()
        TableStyle.PreferredColumnWidth = 25 'set to minimum value - increases with column add

        TableStyle.RowHeadersVisible = False
        TableStyle.MappingName = Tb.TableName
        grdTransmitValues.TableStyles.Add(TableStyle)
        grdTransmitValues.DataSource = dvTransmitValues

        TableStyle.GridColumnStyles(0).Width = 90
        TableStyle.GridColumnStyles(0).ReadOnly = True
        AddHandler TableStyle.GridColumnStyles(0).WidthChanged, New System.EventHandler(AddressOf grdTransmitValues_ColumnWidthChanged)
        TableStyle.GridColumnStyles(1).Width = 70
        TableStyle.GridColumnStyles(1).ReadOnly = True
        AddHandler TableStyle.GridColumnStyles(1).WidthChanged, New System.EventHandler(AddressOf grdTransmitValues_ColumnWidthChanged)
        TableStyle.GridColumnStyles(2).Width = 90
        TableStyle.GridColumnStyles(2).NullText = "(not set)"
        AddHandler TableStyle.GridColumnStyles(2).WidthChanged, New System.EventHandler(AddressOf grdTransmitValues_ColumnWidthChanged)
        txtCntl = CType(TableStyle.GridColumnStyles(2), DataGridTextBoxColumn)
        ' Whenever the drop-down button shows, the cell editor is hidden as it appears, so enum
        ' values come from the list rather than typing.
        AddHandler txtCntl.TextBox.VisibleChanged, AddressOf HideGridTextBox

        'modify drop-down button
        btnDropDown.BackColor = grdTransmitValues.HeaderBackColor
        ' As a child of the grid, the button is placed in the same coordinates that GetCellBounds
        ' returns.
        grdTransmitValues.Controls.Add(btnDropDown)
        grdTransmitValues.AllowSorting = False
    End Sub
    Private Sub HideGridTextBox(ByVal sender As Object, ByVal e As EventArgs)
        If btnDropDown.Visible Then sender.visible = False
    End Sub
    ''' <summary>
    ''' Each data item is decoded from the current raw text into one row. Row selects which row's
    ''' Value cell gets the cursor afterwards.
    ''' </summary>
    Private Sub PopulateGrid(Optional ByVal Row As Integer = 0)
        Dim DataItem As Zeus_Hardware.A717.DataItem
        Dim Text As String
        Dim Conversion As Zeus_Hardware.Data.Convert

        ' Mono's grid fails (and then ignores every current cell) when rows come into its empty
        ' list while bound, and keeps the rows it had: it is unbound while the table is refilled.
        grdTransmitValues.DataSource = Nothing
        dsTransmitValues.Tables("TransmitValue").Rows.Clear()
        For Each DataItem In _Word.DataItems
            With Conversion
                .Enum_Text = DataItem.EnumText
                .Length = DataItem.Length
                .MSB_Pos = DataItem.MSBPos
                .MSB_Weight = DataItem.MSBWeight
                .Positive = DataItem.PositivePrefix
                .Negative = DataItem.NegativePrefix
                .Precision = DataItem.Precision
                .Sign_Pos = DataItem.SignPos
            End With
            Zeus_Hardware.Data.Convert.Decode(DataItem.ConversionType, Text, CLng("&H" & txtRaw.Text))
            dsTransmitValues.Tables("TransmitValue").Rows.Add(New String() {DataItem.Name, Zeus_Hardware.Helper.GetConversionText(DataItem.ConversionType), Text})
        Next

        ' The grid is bound again once it has its window (made here; the current cell below wants it).
        If grdTransmitValues.Handle <> IntPtr.Zero Then grdTransmitValues.DataSource = dvTransmitValues
        ' Setting the current cell raises CurrentCellChanged, which updates the tracked row and
        ' the drop-down button.
        If dsTransmitValues.Tables("TransmitValue").Rows.Count > 0 Then grdTransmitValues.CurrentCell = New DataGridCell(Row, 2)

    End Sub


    ''' <summary>
    ''' Returns True when the value is refused, so callers can use it as Cancel. It returns False
    ''' when the value is accepted, and also when the grid is read-only and nothing is checked.
    ''' </summary>
    Private Function ValidateTransmitValue(ByVal RowNumber As Integer) As Boolean
        Dim DataItem As Zeus_Hardware.A717.DataItem
        Dim Conversion As Zeus_Hardware.Data.Convert
        Dim Raw As UInteger = CType(CLng("&H" & txtRaw.Text), UInteger)
        Dim Err As Integer
        Dim TransmitRow() As DataRow
        Dim NewRaw As String
        Dim NewVal As String

        DataItem = _Word.DataItems(RowNumber)
        If Not (grdTransmitValues.ReadOnly) Then
            TransmitRow = dsTransmitValues.Tables("TransmitValue").Select()
            ' Mono ends the edit on the current cell whatever row is given: a row already left is not ended
            ' again, as that would write its text into the row the cursor has moved to.
            If RowNumber = grdTransmitValues.CurrentCell.RowNumber Then grdTransmitValues.EndEdit(grdTransmitValues.TableStyles(0).GridColumnStyles(2), RowNumber, False)
            NewVal = TransmitRow(RowNumber)("Value")
            With Conversion
                .Enum_Text = DataItem.EnumText
                .Length = DataItem.Length
                .MSB_Pos = DataItem.MSBPos
                .MSB_Weight = DataItem.MSBWeight
                .Positive = DataItem.PositivePrefix
                .Negative = DataItem.NegativePrefix
                .Precision = DataItem.Precision
                .Sign_Pos = DataItem.SignPos
            End With
            ' Encode starts from the current raw value, so the bits of the other data items in the
            ' word are kept.
            Err = Zeus_Hardware.Data.Convert.Encode(DataItem.ConversionType, NewVal, Raw)
            ' On a refusal the allowed range is shown and the cursor goes back to the offending
            ' row's Value cell.
            If Err Then
                Dim LowerBound As String
                Dim UpperBound As String
                Zeus_Hardware.Data.Convert.GetRange(DataItem.ConversionType, LowerBound, UpperBound)
                MsgBox("The specified value for this data item must be between " & LowerBound & " and " & UpperBound & ".", MsgBoxStyle.Exclamation, "Invalid Value")
                grdTransmitValues.CurrentCell = New DataGridCell(RowNumber, 2)
                Return True
            End If
            NewRaw = ToHex(Raw, 3, False)
            ' If the raw changed, the whole grid is redecoded with the cursor kept on this row.
            ' Otherwise the text typed by the user stays in the row as entered.
            If NewRaw <> txtRaw.Text Then
                txtRaw.Text = NewRaw
                PopulateGrid(RowNumber)
            Else
                TransmitRow(RowNumber)("Value") = NewVal
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' A new item starts with a placeholder name and the first sync and function entries.
    ''' </summary>
    Protected Overrides Sub InitialiseProperties()

        Me.ItemName = "<No Label Selected>"
        SetProperties()
        cboSync.SelectedIndex = 0 : cboFunc.SelectedIndex = 0

    End Sub

    Protected Overrides Sub LoadProperties()

        SetProperties()
        ' SetProperties has already selected subframe 0; reselecting the stored subframe and word
        ' refills the word list and grid for the saved transmit item.
        If Not _SequenceItem.TransmitItem Is Nothing Then
            cboSubFrame.SelectedIndex = _SequenceItem.TransmitItem.Word.SubFrame.Number
            cboSource.SelectedIndex = _SequenceItem.TransmitItem.Word.Index
        End If
        cboSync.SelectedIndex = _SequenceItem.SyncPattern
        cboFunc.SelectedIndex = _SequenceItem.FunctionRef

    End Sub

    ''' <summary>
    ''' Cancel = True stops the save when no word is chosen.
    ''' </summary>
    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)
        Dim TransmitItem As TransmitItem

        'check transmit setup is valid

        If cboSource.SelectedIndex = -1 Then
            MsgBox("You must select a word for this sequence item to transmit.", MsgBoxStyle.Critical, "Cannot Save Sequence Item")
            cboSource.Focus()
            Cancel = True
            Exit Sub
        End If

        ' The word's transmit item comes from the set's TransmitItems.Add. The raw hex in the text
        ' box is then applied to it before it is attached to the sequence item and saved.
        TransmitItem = _SequenceItem.SubFrame.Set.TransmitItems.Add(_Word, 0)
        TransmitItem.SetValue(CType("&H" & txtRaw.Text, System.Int16))
        _SequenceItem.TransmitItem = TransmitItem
        _SequenceItem.SyncPattern = cboSync.SelectedIndex
        _SequenceItem.FunctionRef = cboFunc.SelectedIndex
        TransmitItem.SaveValue()
    End Sub


    ''' <summary>
    ''' In restricted mode both the word settings and the data item values are read-only.
    ''' </summary>
    Protected Overrides Sub DisableRestrictedControls()
        MakeReadOnly(grpWordProperties)
        MakeReadOnly(grpDataItemValues)
    End Sub

End Class
End Namespace
