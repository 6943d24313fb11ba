' Lets the user view and edit the data words that one RT emulator message transmits, in a single
' grid that switches between two bound views: raw words (hex value and parity per word) and
' decoded data items. The raw table holds the real values. Data item rows are decoded from its hex
' text, and an accepted data item edit is encoded back into the raw word before the data item
' table is rebuilt. LoadProperties builds both tables and their table styles (raw at style index
' 0, data items at index 1) before PopulateGrid fills them. A message numbered 0 shows only the
' mode-code word chosen in the combo box. One drop-down button and list are shared by both views
' and overlay the current cell, and OnSave writes the raw rows back into the message's data words.
Imports System.ComponentModel
Imports Zeus_Hardware.M1553.RTEmulator

Namespace Properties.M1553
	Public Class RTMessageData
		Inherits Base

		''' <summary>
		''' Index of the tab to open at construction; GENERAL is 0, which
		''' tabProperty_SelectedIndexChanged treats as the grid tab.
		''' </summary>
		Enum TAB_PAGES
			GENERAL
		End Enum

		#Region " Private Declarations "

		''' <summary>
		''' The message being edited; a Number of 0 switches every lookup below to the mode-code
		''' path.
		''' </summary>
		Private _Message As Zeus_Hardware.M1553.RTEmulator.Message
		Private _DisableRawValueUpdate As Boolean = False
		''' <summary>
		''' Data item row the current cell last sat on, or -1 before any, so that the row being left
		''' can be validated.
		''' </summary>
		Private _OldTransmitValueRow As Integer = -1
		''' <summary>
		''' Data item row that the drop-down list writes its choice into.
		''' </summary>
		Private _CurTransmitRow As DataRow
		''' <summary>
		''' Raw-mode counterparts of the two fields above, tracked separately because each view has
		''' its own row positions.
		''' </summary>
		Private _OldTransmitValueRowRaw As Integer = -1
		Private _CurTransmitRowRaw As DataRow
		''' <summary>
		''' Each table gets its own DataSet and a DataView with add and delete disabled, so the grid
		''' can only edit existing rows.
		''' </summary>
		Private dsTransmitValues As DataSet
		Private dvTransmitValues As DataView
		Private dsTransmitValuesRaw As DataSet
		Private dvTransmitValuesRaw As DataView

		''' <summary>
		''' Fractions of the usable grid width for columns 0 to 3 of either table style, summing to
		''' 1.0; e.g. a grid 522 wide gives Size 500 and widths 40, 180, 140 and 140.
		''' </summary>
		Private _ColumnSizeRatios() As Double = {0.08, 0.36, 0.28, 0.28}

		#End Region

		#Region " Public Interface "

		Public Sub New(ByVal EditMode As EDIT_MODE, _
		ByVal Message As Zeus_Hardware.M1553.RTEmulator.Message, _
		Optional ByVal Tab As TAB_PAGES = 0)

			MyBase.New()

			'This call is required by the Windows Form Designer.
			InitializeComponent()
			
			' With no message there is nothing to show, so the form is closed through ErrorClose
			' instead of being initialised.
			If Message Is Nothing Then
				ErrorClose(EditMode)
			Else
				_Message = Message
				Initialise(EditMode, "RT Message Data")
				tabProperty.SelectedIndex = Tab
				' Mode-code messages (Number 0) get the second icon, and all other messages get
				' the first.
				If _Message.Number = 0 Then
					ItemIcon = imlIcon.Images(1)
				Else
					ItemIcon = imlIcon.Images(0)
				End If
			End If

		End Sub

		Public Overrides ReadOnly Property Item() As Object
			Get
				Return _Message
			End Get
		End Property

		#End Region

		#Region " Private Events "

		Private Sub RTMessageData_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

			' The overlay is positioned in cell coordinates that a resize makes stale, so it is
			' hidden until the current cell changes again.
			lstDropDown.Visible = False
			btnDropDown.Visible = False
			If Not _Loading Then
				' The 22 pixels taken off are left out of the space shared between the columns;
				' the sizing is skipped while loading.
				Dim Size As Integer = grdTransmitValues.Width - 22
				For Each GridColumn As DataGridColumnStyle In grdTransmitValues.TableStyles(0).GridColumnStyles
					GridColumn.Width = Size * _ColumnSizeRatios(grdTransmitValues.TableStyles(0).GridColumnStyles.IndexOf(GridColumn))
				Next
				For Each GridColumn As DataGridColumnStyle In grdTransmitValues.TableStyles(1).GridColumnStyles
					GridColumn.Width = Size * _ColumnSizeRatios(grdTransmitValues.TableStyles(1).GridColumnStyles.IndexOf(GridColumn))
				Next
			End If

		End Sub

		''' <summary>
		''' Only tab 0 is handled, and selecting it puts the focus in the grid.
		''' </summary>
		Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged

			Select Case tabProperty.SelectedIndex
				Case 0 : grdTransmitValues.Focus()
			End Select

		End Sub

		Private Sub grdTransmitValues_EnterPressed() Handles grdTransmitValues.EnterPressed

			' Position to X, Y of next cell
			Dim RowCount As Integer
			' The row count comes from whichever view is bound, so that Enter on the last row
			' wraps to row 0 in the same column.
			If optDataItems.Checked Then
				RowCount = dvTransmitValues.Count
			Else
				RowCount = dvTransmitValuesRaw.Count
			End If
			ValidateTransmitValue(grdTransmitValues.CurrentCell.RowNumber)
			If (grdTransmitValues.CurrentCell.RowNumber = RowCount - 1) Then
				grdTransmitValues.CurrentCell = New DataGridCell(0, grdTransmitValues.CurrentCell.ColumnNumber)
			Else
				grdTransmitValues.CurrentCell = New DataGridCell(grdTransmitValues.CurrentCell.RowNumber + 1, grdTransmitValues.CurrentCell.ColumnNumber)
			End If

		End Sub

		Private Sub grdTransmitValues_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTransmitValues.Scroll

			RepositionDropDownButton()

		End Sub

		Private Sub grdTransmitValues_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grdTransmitValues.Validating

			' Returning True cancels validation and keeps the focus on the rejected cell; with no
			' visible rows there is no current cell to check.
			If grdTransmitValues.VisibleRowCount > 0 Then e.Cancel = ValidateTransmitValue(grdTransmitValues.CurrentCell.RowNumber)

		End Sub

		Private Sub grdTransmitValues_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTransmitValues.CurrentCellChanged

			' In both modes the cell is pushed onto the first editable column (raw column 2, data
			' item column 3), so the redirect fires this handler again with the allowed column.
			If optRawWords.Checked Then
				' Raw Mode
				If grdTransmitValues.CurrentCell.ColumnNumber < 2 Then
					'  Disallow positioning to columns before the value.
					grdTransmitValues.CurrentCell = New DataGridCell(grdTransmitValues.CurrentCell.RowNumber, 2)
				Else
					Dim rows() As DataRow
					' Select() with no filter returns the rows in table order, and grid row N maps
					' straight to table row N only because sorting is disabled and the views are
					' unsorted.
					rows = dsTransmitValuesRaw.Tables("TransmitValueRaw").Select()
					_CurTransmitRowRaw = rows(grdTransmitValues.CurrentCell.RowNumber)
					' Validate the previous value drop down.
					If Not (_OldTransmitValueRowRaw = grdTransmitValues.CurrentCell.RowNumber) And _OldTransmitValueRowRaw <> -1 Then
						ValidateTransmitValue(_OldTransmitValueRowRaw)
					End If
					_OldTransmitValueRowRaw = grdTransmitValues.CurrentCell.RowNumber
					' Enable the scroll button.
					RepositionDropDownButton()
				End If
			Else
				' Data Items Mode.
				If grdTransmitValues.CurrentCell.ColumnNumber < 3 Then
					'  Disallow positioning to columns before the value.
					grdTransmitValues.CurrentCell = New DataGridCell(grdTransmitValues.CurrentCell.RowNumber, 3)
				Else
					Dim rows() As DataRow
					rows = dsTransmitValues.Tables("TransmitValue").Select()
					_CurTransmitRow = rows(grdTransmitValues.CurrentCell.RowNumber)
					' Validate the previous value drop down.
					If Not (_OldTransmitValueRow = grdTransmitValues.CurrentCell.RowNumber) And _OldTransmitValueRow <> -1 Then
						ValidateTransmitValue(_OldTransmitValueRow)
					End If
					_OldTransmitValueRow = grdTransmitValues.CurrentCell.RowNumber
					' Enable the scroll button.
					RepositionDropDownButton()
				End If
			End If

		End Sub

		''' <summary>
		''' Wired to every column's WidthChanged in InitialiseGrid, so the button follows its cell
		''' when columns are resized.
		''' </summary>
		Private Sub grdTransmitValues_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.EventArgs)

			If btnDropDown.Visible Then
				RepositionDropDownButton()
			End If

		End Sub

		Private Sub btnDropDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDropDown.Click

			' Make a reference to the sender.
			Dim btnSender As Button
			btnSender = CType(sender, Button)
			' Fill the list with entries.
			lstDropDown.Items.Clear()
			Dim EnumEntries As String()
			' RepositionDropDownButton stores the choices in the list's Tag as a
			' semicolon-separated string.
			EnumEntries = lstDropDown.Tag.Split(";")
			For Counter As Integer = 0 To EnumEntries.Length - 1
				lstDropDown.Items.Add(EnumEntries(Counter))
			Next
			' Size the list.  The maximum height is 7 rows.
			Dim iHeight As Integer
			' The height is capped at 7 item heights; shorter lists get one spare row, e.g.
			' "Good;Bad" gives 3 item heights.
			If lstDropDown.Items.Count > 7 Then
				iHeight = lstDropDown.ItemHeight * 7
			Else
				iHeight = lstDropDown.ItemHeight * (lstDropDown.Items.Count + 1)
			End If
			' Set the currently selected item.
			If optDataItems.Checked Then
				lstDropDown.SelectedItem = _CurTransmitRow("Value")
			Else
				lstDropDown.SelectedItem = _CurTransmitRowRaw("Parity")
			End If
			' Position and display the list.
			Dim GridPoints As Point = grdTransmitValues.PointToScreen(New Point(sender.tag.x, sender.tag.y))
			Dim ListPoints As Point = PointToClient(GridPoints)
			lstDropDown.SetBounds(ListPoints.X, ListPoints.Y + sender.tag.Height, sender.tag.Width, iHeight)
			lstDropDown.Visible = True
			lstDropDown.Focus()

		End Sub

		Private Sub lstDropDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.Leave

			lstDropDown.Visible = False

		End Sub

		Private Sub lstDropDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.SelectedIndexChanged

			' Put the new value into the cell.
			grdTransmitValues.Focus()
			If optDataItems.Checked Then
				_CurTransmitRow.BeginEdit()
				_CurTransmitRow("Value") = lstDropDown.SelectedItem
				_CurTransmitRow.EndEdit()
				' Validating right away encodes the choice into the raw word, or rejects it,
				' without waiting for the cell to move.
				ValidateTransmitValue(_OldTransmitValueRow)
			Else
				_CurTransmitRowRaw.BeginEdit()
				_CurTransmitRowRaw("Parity") = lstDropDown.SelectedItem
				_CurTransmitRowRaw.EndEdit()
				ValidateTransmitValue(_OldTransmitValueRowRaw)
			End If
			lstDropDown.Visible = False

		End Sub

		''' <summary>
		''' Switching views hides the overlay and rebinds; the grid picks the matching table style
		''' because each style's MappingName is its table's name.
		''' </summary>
		Private Sub opt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDataItems.CheckedChanged, optRawWords.CheckedChanged

			lstDropDown.Visible = False
			btnDropDown.Visible = False
			If optDataItems.Checked Then
				grdTransmitValues.DataSource = dvTransmitValues
			Else
				grdTransmitValues.DataSource = dvTransmitValuesRaw
			End If

		End Sub

		Private Sub cboModeCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboModeCode.SelectedIndexChanged

			' A different mode code means a different data word and data item list, so both tables
			' are reloaded.
			PopulateGrid()

		End Sub

		#End Region

		#Region " Private Properties "

		''' <summary>
		''' Shows the drop-down button only over a visible, editable cell that has a fixed choice
		''' list, and hides it otherwise.
		''' </summary>
		Private Sub RepositionDropDownButton()

			' If in readonly don't enable the button.
			If grdTransmitValues.ReadOnly Or (grdTransmitValues.VisibleRowCount = 0) Then Exit Sub

			' GetCellBounds is relative to the grid, which is the button's parent, so these bounds
			' can place the button directly and are also kept in its Tag for btnDropDown_Click.
			Dim CellBounds As Rectangle = grdTransmitValues.GetCellBounds(grdTransmitValues.CurrentCell.RowNumber, grdTransmitValues.CurrentCell.ColumnNumber)

			If grdTransmitValues.ReadOnly = False Then

				' If data items mode enable button for enumerated and formatted conversion types.
				If optDataItems.Checked Then

					btnDropDown.Visible = False
					lstDropDown.Visible = False

					Dim DataItem As Zeus_Hardware.M1553.DataItem
					If _Message.Number = 0 Then
						' The first two characters of the combo text are the ModeCode prefix that
						' LoadProperties put in front of each entry.
						DataItem = _Message.RT.ModeMessages(Mid(cboModeCode.Text, 1, 2)).DataItems(grdTransmitValues.CurrentCell.RowNumber)
					Else
						DataItem = _Message.RT.TxMessages(_Message.Number).DataItems(grdTransmitValues.CurrentCell.RowNumber)
					End If

					' If row is visible then enable drop down button for enumerated and formatted conversion types.
					' The first row starts 19 pixels down under Mono, whose column header is lower.
					If CellBounds.Y > 15 Then
						If DataItem.ConversionType = Zeus_Hardware.CONVERSION_TYPE.ENUMERATED Or DataItem.ConversionType = Zeus_Hardware.CONVERSION_TYPE.FORMATTED Then
							btnDropDown.Visible = True
							btnDropDown.BringToFront()
							lstDropDown.Tag = DataItem.EnumText
							btnDropDown.Tag = CellBounds
							' The button is a square as tall as the row, flush with the cell's
							' right edge; e.g. a cell at X 200, 140 wide and 18 high gives an 18
							' by 18 button at X 322.
							btnDropDown.SetBounds(CellBounds.X + CellBounds.Width - CellBounds.Height, CellBounds.Y, CellBounds.Height, CellBounds.Height)
						End If
					End If

				Else

					btnDropDown.Visible = False
					lstDropDown.Visible = False

					' If row is visible then enable the drop down button for the status column.
					' The first row starts 19 pixels down under Mono, whose column header is lower.
					If CellBounds.Y > 15 Then
						' In raw mode only the parity column (3) offers a list, and it is always
						' Good or Bad.
						If grdTransmitValues.CurrentCell.ColumnNumber = 3 Then
							btnDropDown.Visible = True
							btnDropDown.BringToFront()
							lstDropDown.Tag = "Good;Bad"
							btnDropDown.Tag = CellBounds
							btnDropDown.SetBounds(CellBounds.X + CellBounds.Width - CellBounds.Height, CellBounds.Y, CellBounds.Height, CellBounds.Height)
						End If
					End If

				End If

			End If

		End Sub

		#End Region

		#Region " Private Methods "

		''' <summary>
		''' The raw style is added first and so becomes TableStyles(0), and the data item style
		''' becomes TableStyles(1); the resize and validation code index them in that order. Each
		''' style's column styles are indexed only after the style is added and the grid bound to
		''' its view.
		''' </summary>
		Private Sub InitialiseGrid()

			grdTransmitValues.AllowColumnHeaderMouseDown = False

			' Raw words grid.
			dsTransmitValuesRaw = New DataSet("RTMessageDataRaw")
			With dsTransmitValuesRaw.Tables.Add("TransmitValueRaw")
				.Columns.Add("Word No.", System.Type.GetType("System.String"))
				.Columns.Add("Name", System.Type.GetType("System.String"))
				.Columns.Add("Raw", System.Type.GetType("System.String"))
				.Columns.Add("Parity", System.Type.GetType("System.String"))
				dvTransmitValuesRaw = New DataView(.DefaultView.Table)
				dvTransmitValuesRaw.AllowDelete = False
				dvTransmitValuesRaw.AllowNew = False
				Dim Style As New DataGridTableStyle
				Style.PreferredColumnWidth = 25
				Style.RowHeadersVisible = False
				Style.MappingName = dvTransmitValuesRaw.Table.TableName
				grdTransmitValues.TableStyles.Add(Style)
				grdTransmitValues.DataSource = dvTransmitValuesRaw
				With Style
					' In the raw table only Raw (column 2) can be typed into; Parity is read-only
					' and changed through the drop-down list.
					.GridColumnStyles(0).Width = 20
					.GridColumnStyles(0).ReadOnly = True
					AddHandler .GridColumnStyles(0).WidthChanged, AddressOf Me.grdTransmitValues_ColumnWidthChanged
					.GridColumnStyles(1).Width = 90
					.GridColumnStyles(1).ReadOnly = True
					AddHandler .GridColumnStyles(1).WidthChanged, AddressOf Me.grdTransmitValues_ColumnWidthChanged
					.GridColumnStyles(2).Width = 70
					AddHandler .GridColumnStyles(2).WidthChanged, AddressOf Me.grdTransmitValues_ColumnWidthChanged
					.GridColumnStyles(3).Width = 70
					.GridColumnStyles(3).ReadOnly = True
					AddHandler .GridColumnStyles(3).WidthChanged, AddressOf Me.grdTransmitValues_ColumnWidthChanged
					' Both the editable Raw box and the Parity box are hidden whenever the
					' drop-down button is showing.
					AddHandler CType(.GridColumnStyles(2), DataGridTextBoxColumn).TextBox.VisibleChanged, AddressOf Me.HideGridTextBox
					AddHandler CType(.GridColumnStyles(3), DataGridTextBoxColumn).TextBox.VisibleChanged, AddressOf Me.HideGridTextBox
				End With
			End With

			' Parent Message data grid.
			dsTransmitValues = New DataSet("RTMessageData")
			With dsTransmitValues.Tables.Add("TransmitValue")
				.Columns.Add("Word No.", System.Type.GetType("System.String"))
				.Columns.Add("Name", System.Type.GetType("System.String"))
				.Columns.Add("Conversion", System.Type.GetType("System.String"))
				.Columns.Add("Value", System.Type.GetType("System.String"))
				dvTransmitValues = New DataView(.DefaultView.Table)
				dvTransmitValues.AllowDelete = False
				dvTransmitValues.AllowNew = False
				Dim Style As New DataGridTableStyle
				Style.PreferredColumnWidth = 25
				Style.RowHeadersVisible = False
				Style.MappingName = dvTransmitValues.Table.TableName
				grdTransmitValues.TableStyles.Add(Style)
				grdTransmitValues.DataSource = dvTransmitValues
				With Style
					' In the data item table only Value (column 3) is editable.
					.GridColumnStyles(0).Width = 20
					.GridColumnStyles(0).ReadOnly = True
					AddHandler .GridColumnStyles(0).WidthChanged, AddressOf Me.grdTransmitValues_ColumnWidthChanged
					.GridColumnStyles(1).Width = 90
					.GridColumnStyles(1).ReadOnly = True
					AddHandler .GridColumnStyles(1).WidthChanged, AddressOf Me.grdTransmitValues_ColumnWidthChanged
					.GridColumnStyles(2).Width = 70
					.GridColumnStyles(2).ReadOnly = True
					AddHandler .GridColumnStyles(2).WidthChanged, AddressOf Me.grdTransmitValues_ColumnWidthChanged
					.GridColumnStyles(3).Width = 70
					AddHandler .GridColumnStyles(3).WidthChanged, AddressOf Me.grdTransmitValues_ColumnWidthChanged
					AddHandler CType(.GridColumnStyles(3), DataGridTextBoxColumn).TextBox.VisibleChanged, AddressOf Me.HideGridTextBox
				End With
			End With

			' Initialise the transmit values drop buttons on the grids.
			btnDropDown.BackColor = grdTransmitValues.HeaderBackColor
			' Making the button a child of the grid lets it use the grid-relative cell bounds as
			' its own coordinates.
			grdTransmitValues.Controls.Add(btnDropDown)

			' Disable sorting, clicking the header was causing odd behaviour.
			grdTransmitValues.AllowSorting = False

		End Sub

		Private Sub HideGridTextBox(ByVal sender As Object, ByVal e As EventArgs)

			' While the drop-down button covers the cell, the cell's edit box is hidden again as
			' soon as it appears, so the value changes only through the list.
			If btnDropDown.Visible Then sender.visible = False

		End Sub

		''' <summary>
		''' Raw rows must be loaded before RebuildDataItemGrid, because each data item is decoded
		''' from the Raw text of its word's row.
		''' </summary>
		Private Sub PopulateGrid()

			' Mono's grid fails (and then ignores every current cell) when rows come into its empty
			' list while bound, and keeps the rows it had: it is unbound while its table is refilled.
			grdTransmitValues.DataSource = Nothing
			' Load raw data values.
			dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows.Clear()
			' A mode-code message contributes a single row, taken from the data word at the
			' combo's index and always labelled word 00; other messages get one row per data word
			' in DataWords order, which OnSave relies on.
			If _Message.Number = 0 Then
				Dim Word As Zeus_Hardware.M1553.RTEmulator.DataWord
				Word = _Message.DataWords(cboModeCode.SelectedIndex)
				' Raw is stored as four-character hex text that later code parses back with an
				' "&H" prefix, and parity is proper-cased, so GOOD becomes "Good".
				dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows.Add(New String() {"00", Word.Name, ToHex(Word.Raw.ToString, 4, False), StrConv(Word.Parity.ToString, vbProperCase)})
			Else
				For Each Word As Zeus_Hardware.M1553.RTEmulator.DataWord In _Message.DataWords
					dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows.Add(New String() {Format(Word.WordNumber, "00"), Word.Name, ToHex(Word.Raw.ToString, 4, False), StrConv(Word.Parity.ToString, vbProperCase)})
				Next
			End If

			' Load data item values.
			RebuildDataItemGrid(0)
			' When data items are shown, RebuildDataItemGrid has already rebound the grid to their
			' view.
			If optRawWords.Checked Then grdTransmitValues.DataSource = dvTransmitValuesRaw

		End Sub

		''' <summary>
		''' Rebuilds the data item table from the message's items, then puts the current cell on
		''' Row, column 2, which CurrentCellChanged moves to the Value column and records as the
		''' current row; Row must be below the new row count.
		''' </summary>
		Private Sub RebuildDataItemGrid(Optional ByVal Row As Integer = 0)

			' Load data item values.
			If optDataItems.Checked Then grdTransmitValues.DataSource = Nothing
			dsTransmitValues.Tables("TransmitValue").Rows.Clear()
			If _Message.Number = 0 Then
				For Each DataItem As Zeus_Hardware.M1553.DataItem In _Message.RT.ModeMessages(Mid(cboModeCode.Text, 1, 2)).DataItems
					AddDataItem(DataItem)
				Next
			Else
				For Each DataItem As Zeus_Hardware.M1553.DataItem In _Message.RT.TxMessages(_Message.Number).DataItems
					AddDataItem(DataItem)
				Next
			End If
			If optDataItems.Checked Then grdTransmitValues.DataSource = dvTransmitValues
			If optDataItems.Checked AndAlso dsTransmitValues.Tables("TransmitValue").Rows.Count > 0 Then grdTransmitValues.CurrentCell = New DataGridCell(Row, 2)

		End Sub

		''' <summary>
		''' Decodes one data item from the raw word it sits in and appends a row of word number,
		''' name, conversion name and decoded text.
		''' </summary>
		Private Sub AddDataItem(ByRef di As Zeus_Hardware.M1553.DataItem)

			Dim strParDesc As String
			Dim Convert As Zeus_Hardware.Data.Convert
			Convert.Enum_Text = di.EnumText
			Convert.Length = di.Length
			Convert.MSB_Pos = di.MSBPos
			Convert.MSB_Weight = di.MSBWeight
			Convert.Positive = di.PositivePrefix
			Convert.Negative = di.NegativePrefix
			Convert.Precision = di.Precision
			Convert.Sign_Pos = di.SignPos
			Convert = Nothing
			' The raw table is indexed by the item's WordNumber, so for a mode-code message, whose
			' raw table has one row, that number must be 0. As an example, "00FF" parses to 255.
			Dim lngValue As Long = "&H" & dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(di.WordNumber).Item("Raw")
			' Decode gives back the display text of the item in strParDesc.
			Zeus_Hardware.Data.Convert.Decode(di.ConversionType, strParDesc, lngValue)
			dsTransmitValues.Tables("TransmitValue").Rows.Add(New String() {Format(di.WordNumber, "00"), di.Name, Zeus_Hardware.Helper.GetConversionText(di.ConversionType), strParDesc})

		End Sub

		''' <summary>
		''' Returns True when the value is rejected, after showing a message and moving the cell
		''' back, and False when it is accepted; a read-only grid falls through to the default
		''' False. Callers pass the result straight to e.Cancel.
		''' </summary>
		Private Function ValidateTransmitValue(ByVal RowNumber As Integer) As Boolean

			' Only validate when the grid is editable.
			If Not grdTransmitValues.ReadOnly Then

				If optDataItems.Checked Then
					' Get the data item we need to validate.
					Dim DataItem As Zeus_Hardware.M1553.DataItem
					If _Message.Number = 0 Then
						DataItem = _Message.RT.ModeMessages(Mid(cboModeCode.Text, 1, 2)).DataItems(RowNumber)
					Else
						DataItem = _Message.RT.TxMessages(_Message.Number).DataItems(RowNumber)
					End If

					' Get the data table holding the data item values.
					Dim rows() As DataRow
					rows = dsTransmitValues.Tables("TransmitValue").Select()

					' Now get the value entered in the selected cell.
					grdTransmitValues.EndEdit(grdTransmitValues.TableStyles(1).GridColumnStyles(3), RowNumber, False)
					Dim strNewValue As String = rows(RowNumber).Item("Value")

					' Now work out if the value in the cell is out of range.
					Dim Convert As Zeus_Hardware.Data.Convert
					Convert.Enum_Text = DataItem.EnumText
					Convert.Length = DataItem.Length
					Convert.MSB_Pos = DataItem.MSBPos
					Convert.MSB_Weight = DataItem.MSBWeight
					Convert.Positive = DataItem.PositivePrefix
					Convert.Negative = DataItem.NegativePrefix
					Convert.Precision = DataItem.Precision
					Convert.Sign_Pos = DataItem.SignPos
					Convert = Nothing
					' The current raw word is the starting value, so Encode changes only this
					' item's bits and keeps the bits of other items in the same word.
					Dim lngValue As UInt32 = System.Convert.ToUInt32(CLng("&H" & dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(DataItem.WordNumber).Item("Raw")))

					Dim dw As Integer = Zeus_Hardware.Data.Convert.Encode(DataItem.ConversionType, strNewValue, lngValue)
					' A non-zero result from Encode means the text could not be encoded, and the
					' item's range limits are shown.
					If dw <> 0 Then

						Dim strHi, strLo As String
						Zeus_Hardware.Data.Convert.GetRange(DataItem.ConversionType, strLo, strHi)
						MsgBox("The specified value for this data item must be between " & strLo & " and " & strHi & ".", MsgBoxStyle.Exclamation, "Invalid Value")

						' Column 2 is read-only here, so CurrentCellChanged moves the cell on to
						' Value in the same row.
						grdTransmitValues.CurrentCell = New DataGridCell(RowNumber, 2)
						Return True

					Else

						' If everything is ok on our side then check the raw value.
						Dim strNewValueHex As String = ToHex(lngValue, 4, False)
						' When the word changes, the data item table is rebuilt, because other
						' items sharing that word may now decode differently; the cell is returned
						' to RowNumber.
						If strNewValueHex <> dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(DataItem.WordNumber).Item("Raw") Then

							' Save new raw value to raw data grid.
							dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(DataItem.WordNumber).Item("Raw") = strNewValueHex

							' Rebuild data item grid.
							RebuildDataItemGrid(RowNumber)

						Else

							' Save new raw value to data item grid.
							rows(RowNumber).Item("Value") = strNewValue

						End If

						Return False

					End If
				Else

					' Get the data table holding the data item hex values.
					Dim rows() As DataRow
					rows = dsTransmitValuesRaw.Tables("TransmitValueRaw").Select()

					' Now get the values entered in the selected cell.
					grdTransmitValues.EndEdit(grdTransmitValues.TableStyles(0).GridColumnStyles(2), RowNumber, False)
					grdTransmitValues.EndEdit(grdTransmitValues.TableStyles(0).GridColumnStyles(3), RowNumber, False)
					Dim strNewValueHex As String = rows(RowNumber).Item("Raw")
					Dim strStatus As String = rows(RowNumber).Item("Parity")

					' Parity is accepted in any case and saved as "Good" or "Bad", the exact text
					' that OnSave compares against.
					If UCase(strStatus) = "GOOD" Or UCase(strStatus) = "BAD" Then

						rows(RowNumber).Item("Parity") = StrConv(strStatus, VbStrConv.ProperCase)

					Else

						MsgBox("The specified value for the parity must be either Good or Bad.", MsgBoxStyle.Exclamation, "Invalid Parity")

						grdTransmitValues.CurrentCell = New DataGridCell(RowNumber, 3)
						Return True

					End If

					Dim iNewValue As UInt16
					Try
						' Anything that is not hex or does not fit in 16 bits throws and is
						' rejected; e.g. "1FFFF" is 131071, too large for UInt16.
						iNewValue = System.Convert.ToUInt16(CLng("&H" & strNewValueHex))
					Catch Ex As Exception
						MsgBox("Invalid raw hex value entered.", MsgBoxStyle.Exclamation, "Invalid Raw Value")
						grdTransmitValues.CurrentCell = New DataGridCell(RowNumber, 2)
						Return True
					End Try

					' The accepted value is written back through ToHex so it has the same form
					' that PopulateGrid produces.
					rows(RowNumber).Item("Raw") = ToHex(iNewValue, 4, False)

					' Rebuild the data item grid.
					RebuildDataItemGrid(0)

				End If

			End If

		End Function

		#End Region

		#Region " Public Methods "

		''' <summary>
		''' Sets up the name and number, builds the grid, fills it, and then picks the starting
		''' view.
		''' </summary>
		Protected Overrides Sub LoadProperties()

			' Set name and number.
			ItemName = _Message.ToString
			ItemNameEnabled = False
			lblNumber.Text = _Message.Number

			' Initialise the grid.
			InitialiseGrid()

			' Fill it with the current message values.
			If _Message.Number = 0 Then
				' The two combo entries, in this order, match DataWords index 0 and 1, which
				' PopulateGrid and OnSave read through SelectedIndex; each entry reads like
				' "<ModeCode> TRANSMIT VECTOR WORD".
				cboModeCode.Items.Add(_Message.RT.ModeMessages(Zeus_Hardware.M1553.MODE_CODES.TRANSMIT_VECTOR_WORD).ModeCode & " " & _
				 (Zeus_Hardware.M1553.MODE_CODES.TRANSMIT_VECTOR_WORD).ToString.Replace("_", " "))
				cboModeCode.Items.Add(_Message.RT.ModeMessages(Zeus_Hardware.M1553.MODE_CODES.TRANSMIT_BIT_WORD).ModeCode & " " & _
				 (Zeus_Hardware.M1553.MODE_CODES.TRANSMIT_BIT_WORD).ToString.Replace("_", " "))
				cboModeCode.Visible = True
				Label2.Visible = True
				' Setting the index raises SelectedIndexChanged, which fills the grid through
				' PopulateGrid.
				cboModeCode.SelectedIndex = 0
			Else
				PopulateGrid()
			End If

			' If we have no data items then set raw words as default.
			If _Message.Number = 0 Then
				' The data item view is the default if any mode message has items (or, for other
				' messages, if this one does); otherwise the raw view is used. Setting Checked
				' raises CheckedChanged, which binds the grid.
				For Each Mode As Zeus_Hardware.M1553.ModeMessage In _Message.RT.ModeMessages
					If Mode.DataItems.Count > 0 Then optDataItems.Checked = True : Exit Sub
				Next
			Else
				If _Message.RT.TxMessages(_Message.Number).DataItems.Count > 0 Then optDataItems.Checked = True : Exit Sub
			End If
			optRawWords.Checked = True

		End Sub

		''' <summary>
		''' Copies each raw row back into its data word: the single row of a mode-code message goes
		''' to the word at the combo's index, and otherwise row N goes to DataWords(N). Cancel is
		''' never set.
		''' </summary>
		Protected Overrides Sub OnSave(ByRef Cancel As Boolean)

			' Copy the emulator values to the message.
			Dim rowRaw As DataRow
			Dim Word As Zeus_Hardware.M1553.RTEmulator.DataWord
			Dim Counter As Integer = 0
			For Each rowRaw In dsTransmitValuesRaw.Tables("TransmitValueRaw").Select()
				If _Message.Number = 0 Then
					Word = _Message.DataWords(cboModeCode.SelectedIndex)
				Else
					Word = _Message.DataWords(Counter)
				End If
				' Raw text was already checked as 16-bit hex during validation; it is parsed back
				' to the word's UInt16 value.
				Word.Raw = System.Convert.ToUInt16(CLng("&H" & rowRaw("Raw")))
				' Only the exact text "Good" means good parity, and any other text is saved as
				' BAD.
				If rowRaw("Parity") = "Good" Then
					Word.Parity = Zeus_Hardware.PARITY.GOOD
				Else
					Word.Parity = Zeus_Hardware.PARITY.BAD
				End If
				Word.SaveValue()
				Counter += 1
			Next

		End Sub

		''' <summary>
		''' Left empty, so this form disables no controls.
		''' </summary>
		Protected Overrides Sub DisableRestrictedControls()
		End Sub

		#End Region

	End Class

End Namespace
