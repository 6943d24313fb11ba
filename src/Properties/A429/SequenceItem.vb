' Edits one A429 sequence item: the label it sends from the minor cycle's channel, its SDI, SSM
' and parity, and the raw 32-bit word it transmits. A grid shows each data item of the label,
' decoded from that word. Choosing a label or SDI looks up or creates a transmit item and loads
' its SDI, SSM and parity into the combos. A change to SSM, parity or the typed hex word goes
' through UpdateRawValue, which sets the word and refills the grid, while editing a grid value
' encodes it back into the word in ValidateTransmitValue. The text of txtRaw is the shared state:
' grid decoding, encoding and saving all read it as hex.
Imports System.Math

Imports Zeus_UI_Comp.Intf
Imports Zeus_Hardware.A429
Imports Zeus_Hardware.SettingsXML
Imports Zeus_Hardware.Data

Namespace Properties.A429

	Partial Public Class SequenceItem
		Inherits Zeus_UI_Comp.Properties.Base

		''' <summary>
		''' Values match the tab page indices; the constructor assigns the chosen one straight to
		''' SelectedIndex.
		''' </summary>
		Public Enum TAB_PAGES
			GENERAL = 0
			STATISTICS
		End Enum

#Region " Private Data "

		Private _SequenceItem As Zeus_Hardware.A429.SequenceItem
		Private _TransmitItem As Zeus_Hardware.A429.TransmitItem
		Private _Label As Zeus_Hardware.A429.Label
		''' <summary>
		''' Set while CheckTransmitItemExists loads the combos from a transmit item, so the SSM and
		''' parity change handlers do not each recompute the word halfway through.
		''' </summary>
		Private _DisableRawValueUpdate As Boolean = False

		''' <summary>
		''' Grid row that was last current, or -1 before the first; when the current cell moves to
		''' another row, the row that was left is validated.
		''' </summary>
		Private _OldTransmitValueRow As Integer = -1
		''' <summary>
		''' Table row behind the current cell; the drop-down list reads and writes its "Value"
		''' column.
		''' </summary>
		Private _CurTransmitRow As DataRow

		Private dsTransmitValues As DataSet
		Private dvTransmitValues As DataView

		''' <summary>
		''' Fractions of the grid width given to the Name, Conversion and Value columns on resize,
		''' one per column style, summing to 1.
		''' </summary>
		Private _ColumnSizeRatios As Double() = {0.36, 0.28, 0.36}

#End Region

#Region " Constructor "

		''' <summary>
		''' A missing sequence item closes the form through ErrorClose before any field is set, and
		''' the constructor returns at once.
		''' </summary>
		Public Sub New(ByVal EditMode As EDIT_MODE, ByVal SequenceItem As Zeus_Hardware.A429.SequenceItem, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)

			MyBase.New()

			InitializeComponent()

			If SequenceItem Is Nothing Then
				ErrorClose(EditMode)
				Return
			End If

			_SequenceItem = SequenceItem

			Me.Initialise(EditMode, "Sequence Item")
			Me.tabProperty.SelectedIndex = Tab
			Me.ItemIcon = imlIcon.Images(0)

		End Sub

#End Region

#Region " Properties "

		Public Overrides ReadOnly Property Item() As Object
			Get
				Return _SequenceItem
			End Get
		End Property

#End Region

#Region " Event Handlers "

		''' <summary>
		''' Any resize hides an open drop-down. After loading, each column is sized from
		''' _ColumnSizeRatios: a 322-pixel grid leaves 300 pixels, which gives columns of 108, 84
		''' and 108.
		''' </summary>
		Private Sub SequenceItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

			lstDropDown.Visible = False
			btnDropDown.Visible = False

			If _Loading = False Then

				Dim Width As Integer = grdTransmitValues.Width - 22
				Dim ColumnStyle As DataGridColumnStyle

				For Each ColumnStyle In grdTransmitValues.TableStyles(0).GridColumnStyles
					ColumnStyle.Width = Width * _ColumnSizeRatios(grdTransmitValues.TableStyles(0).GridColumnStyles.IndexOf(ColumnStyle))
				Next

			End If

		End Sub

		Private Sub SequenceItem_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

			' Mono's grid shows no rows that were added before it had a handle (while loading), so
			' it is bound again once the form is up, and given the current cell it refused then.
			grdTransmitValues.DataSource = Nothing
			grdTransmitValues.DataSource = dvTransmitValues
			' Column 2 (Value) is the only column the user may sit on.
			If dvTransmitValues.Count > 0 Then grdTransmitValues.CurrentCell = New DataGridCell(0, 2)

		End Sub

		Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged

			Select Case Me.tabProperty.SelectedIndex
				Case TAB_PAGES.GENERAL
					cboSource.Focus()
				Case TAB_PAGES.STATISTICS
					btnRefresh.Focus()
			End Select

		End Sub

		Private Sub cboSource_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSource.SelectedIndexChanged

			' The combo index is used as an index into the channel's Labels, because SetProperties
			' fills the combo from that collection in order.
			_Label = _SequenceItem.MinorCycle.Set.Channel.Labels(cboSource.SelectedIndex)

			' With SDI, entries 0 to 3 show the two-bit code and the label's SDI names. Without
			' it, the combo moves to entry 4, past the four codes, and is locked.
			If _Label.SDISpecified = True Then
				cboSDI.Items(0) = "00 " & _Label.SDILabels(0).Name
				cboSDI.Items(1) = "01 " & _Label.SDILabels(1).Name
				cboSDI.Items(2) = "10 " & _Label.SDILabels(2).Name
				cboSDI.Items(3) = "11 " & _Label.SDILabels(3).Name
				cboSDI.Enabled = True
			Else
				cboSDI.SelectedIndex = 4
				cboSDI.Enabled = False
			End If

			' SSM names are used if any of the four is non-empty; otherwise entry 4 is selected.
			' Unlike SDI, the SSM combo is enabled again below in both cases.
			If _Label.SSMName(0) <> "" Or _Label.SSMName(1) <> "" Or _Label.SSMName(2) <> "" Or _Label.SSMName(3) <> "" Then
				cboSSM.Items(0) = "00 " & _Label.SSMName(0)
				cboSSM.Items(1) = "01 " & _Label.SSMName(1)
				cboSSM.Items(2) = "10 " & _Label.SSMName(2)
				cboSSM.Items(3) = "11 " & _Label.SSMName(3)
			Else
				cboSSM.SelectedIndex = 4
			End If

			' Finds or builds the transmit item for the new label and the current SDI, which also
			' recomputes the word and refills the grid.
			CheckTransmitItemExists()

			If _Label.Name = "" Then
				Me.ItemName = _Label.ToString()
			Else
				Me.ItemName = _Label.Name
			End If

			txtRaw.Enabled = True
			cboParity.Enabled = True
			cboSSM.Enabled = True

			ctlRuntimeLabel.Label = _Label

		End Sub

		Private Sub cboSDI_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSDI.SelectedIndexChanged

			CheckTransmitItemExists()

		End Sub

		Private Sub cboSSM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSSM.SelectedIndexChanged

			UpdateRawValue()

		End Sub

		Private Sub txtRaw_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRaw.KeyPress

			' Only 0 to 9, A to F (the key is upper-cased first) and backspace (8) reach the box,
			' so the text stays a hex number.
			Select Case Asc(UCase(e.KeyChar))
				Case 48 To 57, 65 To 70, 8
					e.Handled = False
				Case Else
					e.Handled = True
			End Select

		End Sub

		Private Sub txtRaw_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRaw.Validating

			' The "&H0" prefix makes the conversion read the text as hex, so "1A" gives 26 and an
			' empty box gives 0.
			UpdateRawValue(CType("&H0" & txtRaw.Text, Long))

		End Sub

		Private Sub cboParity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboParity.SelectedIndexChanged

			UpdateRawValue()

		End Sub

		''' <summary>
		''' Enter validates the current row, then moves down one row in the same column, wrapping
		''' from the last row back to the first.
		''' </summary>
		Private Sub grdTransmitValues_EnterPressed() Handles grdTransmitValues.EnterPressed

			' A label with no data items leaves the grid empty: there is nothing to check.
			If dvTransmitValues.Count = 0 Then Return
			ValidateTransmitValue(grdTransmitValues.CurrentCell.RowNumber)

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
		''' A value the encoder rejects cancels leaving the grid, so focus stays on the bad cell.
		''' </summary>
		Private Sub grdTransmitValues_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grdTransmitValues.Validating

			If grdTransmitValues.VisibleRowCount > 0 Then
				e.Cancel = ValidateTransmitValue(grdTransmitValues.CurrentCell.RowNumber)
			End If

		End Sub

		''' <summary>
		''' A cell outside column 2 is redirected to column 2 of the same row. That assignment
		''' raises this event again, so the rest runs for the Value cell.
		''' </summary>
		Private Sub grdTransmitValues_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTransmitValues.CurrentCellChanged

			Dim r As DataRow()

			If grdTransmitValues.CurrentCell.ColumnNumber <> 2 Then
				grdTransmitValues.CurrentCell = New DataGridCell(grdTransmitValues.CurrentCell.RowNumber, 2)
				Return
			End If

			' Select() with no filter returns the rows in table order; sorting is turned off, so
			' the grid row number indexes them directly.
			r = dsTransmitValues.Tables("TransmitValue").Select()
			_CurTransmitRow = r(grdTransmitValues.CurrentCell.RowNumber)

			' Moving to another row validates the row that was left; at -1 there is no earlier row
			' to check.
			If _OldTransmitValueRow <> grdTransmitValues.CurrentCell.RowNumber And _OldTransmitValueRow <> -1 Then
				ValidateTransmitValue(_OldTransmitValueRow)
			End If
			_OldTransmitValueRow = grdTransmitValues.CurrentCell.RowNumber

			RepositionDropDownButton()

		End Sub

		''' <summary>
		''' Wired to each column style's WidthChanged in InitialiseGrid rather than through Handles.
		''' </summary>
		Private Sub grdTransmitValues_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.EventArgs)

			If btnDropDown.Visible = True Then RepositionDropDownButton()

		End Sub

		''' <summary>
		''' Fills the list from lstDropDown.Tag, the data item's enum text split on ";", and places
		''' it just below the cell whose bounds RepositionDropDownButton stored in the button's Tag.
		''' </summary>
		Private Sub btnDropDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDropDown.Click

			Dim btnDropDownClicked As Button
			Dim Enum_Values() As String
			Dim x As Integer
			Dim modelpos As Point
			Dim OptLen As Integer

			btnDropDownClicked = CType(sender, Button)
			lstDropDown.Items.Clear()
			Enum_Values = lstDropDown.Tag.Split(";")

			For x = 0 To Enum_Values.Length - 1
				lstDropDown.Items.Add(Enum_Values(x))
			Next x

			' The list shows at most 7 items; a shorter list gets one spare row, so 3 items take 4
			' item heights.
			If lstDropDown.Items.Count > 7 Then
				OptLen = lstDropDown.ItemHeight * 7
			Else
				OptLen = lstDropDown.ItemHeight * (lstDropDown.Items.Count + 1)
			End If

			' //===================================================================================
			' //	Set the selected item in the list to be the value of the item to edit.
			' //===================================================================================
			lstDropDown.SelectedItem = _CurTransmitRow("Value")

			' //===================================================================================
			' //  Arrange for the list box to display at the relevant screen position and
			' //	set focus to it
			' //===================================================================================
			modelpos = grdTransmitValues.PointToScreen(New Point(sender.tag.x, sender.tag.y))
			' Cell bounds are relative to the grid, so they go to screen coordinates and back to
			' form coordinates.
			modelpos = Me.PointToClient(modelpos)
			lstDropDown.SetBounds(modelpos.X, modelpos.Y + sender.tag.Height, sender.tag.Width, OptLen)
			lstDropDown.Visible = True
			lstDropDown.Focus()

		End Sub

		Private Sub lstDropDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.Leave

			lstDropDown.Visible = False

		End Sub

		''' <summary>
		''' Choosing an entry writes it into the current row, then validates the row last entered,
		''' which encodes the value into the word.
		''' </summary>
		Private Sub lstDropDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.SelectedIndexChanged

			grdTransmitValues.Focus()
			_CurTransmitRow.BeginEdit()
			_CurTransmitRow("Value") = lstDropDown.SelectedItem
			_CurTransmitRow.EndEdit()
			ValidateTransmitValue(_OldTransmitValueRow)
			lstDropDown.Visible = False

		End Sub

		Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

			ctlRuntimeLabel.RefreshDisplay()

		End Sub

		''' <summary>
		''' Places a square button, as tall as the cell, at the right edge of the current cell when
		''' its data item is enumerated or user-defined. A read-only or empty grid gets no button.
		''' </summary>
		Private Sub RepositionDropDownButton()

			If grdTransmitValues.ReadOnly = True Or grdTransmitValues.VisibleRowCount = 0 Then Return

			Dim inbounds As Rectangle = grdTransmitValues.GetCellBounds(grdTransmitValues.CurrentCell.RowNumber, grdTransmitValues.CurrentCell.ColumnNumber)
			Dim i As Zeus_Hardware.A429.DataItem

			btnDropDown.Visible = False
			lstDropDown.Visible = False

			' Grid rows follow the order of the label's DataItems, because PopulateGrid adds them
			' in that order.
			i = _Label.DataItems(grdTransmitValues.CurrentCell.RowNumber)

			' The button appears only for ENUMERATED or USER_DEFINED items whose cell top is below
			' the column header (the first row starts 19 pixels down under Mono).
			If inbounds.Y > 15 And (i.ConversionType = Zeus_Hardware.CONVERSION_TYPE.ENUMERATED Or i.ConversionType = Zeus_Hardware.CONVERSION_TYPE.USER_DEFINED) Then
				btnDropDown.Visible = True
				btnDropDown.BringToFront()
				lstDropDown.Tag = i.EnumText
				btnDropDown.Tag = inbounds
				btnDropDown.SetBounds(inbounds.X + inbounds.Width - inbounds.Height, inbounds.Y, inbounds.Height, inbounds.Height)
			End If

		End Sub

#End Region

#Region " Methods "

		''' <summary>
		''' Used by both InitialiseProperties and LoadProperties. Builds the grid, shows the item's
		''' number and minor cycle, and lists the channel's labels in order as octal code and name.
		''' </summary>
		Private Sub SetProperties()

			ItemNameEnabled = False

			cboSource.Focus()
			InitialiseGrid()

			lblNumber.Text = _SequenceItem.Number
			lblMinorCycle.Text = _SequenceItem.MinorCycle.Name

			' The runtime label control stays active only in runtime edit mode.
			If EditMode <> EDIT_MODE.EDIT_RUNTIME Then ctlRuntimeLabel.SetActive(False)

			' //===================================================================================
			' //  In case properties are being re-applied after having been applied at design time,
			' //	make sure that no old data is present
			' //===================================================================================
			cboSource.Items.Clear()

			Dim TempLabel As Zeus_Hardware.A429.Label

			For Each TempLabel In _SequenceItem.MinorCycle.Set.Channel.Labels
				cboSource.Items.Add(TempLabel.Octal & " " & TempLabel.Name)
			Next TempLabel

		End Sub

		''' <summary>
		''' Uses the set's transmit item for this label and SDI if one exists, otherwise a new one
		''' built from the current SDI and SSM. Its SDI, SSM and parity are loaded into the combos
		''' with updates held off, then the word is recomputed once.
		''' </summary>
		Private Sub CheckTransmitItemExists()

			If Not _Label Is Nothing Then

				' The combo index is passed as the SDI value.
				_TransmitItem = _SequenceItem.MinorCycle.Set.TransmitItems.Contains(_Label, cboSDI.SelectedIndex)

				If _TransmitItem Is Nothing Then _TransmitItem = New Zeus_Hardware.A429.TransmitItem(_SequenceItem.MinorCycle.Set, _Label, CType(cboSDI.SelectedIndex, Zeus_Hardware.A429.SDI_VALUES), CType(cboSSM.SelectedIndex, Zeus_Hardware.A429.SSM_VALUES))

				_DisableRawValueUpdate = True
				cboSDI.SelectedIndex = _TransmitItem.SDI
				cboSSM.SelectedIndex = _TransmitItem.SSM
				cboParity.SelectedIndex = _TransmitItem.Parity
				_DisableRawValueUpdate = False

				UpdateRawValue()

			End If

		End Sub

		''' <summary>
		''' Sets the word from Raw, or from the item's current word when Raw is -1, using the
		''' selected SSM and parity. It then shows the word as 8 hex digits and decodes the grid
		''' again. Nothing happens with no transmit item or while updates are held off.
		''' </summary>
		Private Sub UpdateRawValue(Optional ByVal Raw As Long = -1)

			If Not (_TransmitItem Is Nothing Or _DisableRawValueUpdate = True) Then

				If Raw = -1 Then Raw = _TransmitItem.Raw
				_TransmitItem.SetValue(Raw, CType(cboSSM.SelectedIndex, Zeus_Hardware.A429.SSM_VALUES), CType(cboParity.SelectedIndex, Zeus_Hardware.TX_PARITY))
				' The box is rewritten from the item, so any bits SetValue changes show up in it.
				txtRaw.Text = Main.ToHex(_TransmitItem.Raw, 8, False)
				PopulateGrid(0)

			End If

		End Sub

		''' <summary>
		''' Builds a three-column string table (Name, Conversion, Value) behind a view that blocks
		''' adding and deleting rows. The column styles are read only after binding, once the grid
		''' has generated them.
		''' </summary>
		Private Sub InitialiseGrid()

			grdTransmitValues.AllowColumnHeaderMouseDown = False

			dsTransmitValues = New DataSet("EnumList")

			Dim dtValues As DataTable = dsTransmitValues.Tables.Add("TransmitValue")
			dtValues.Columns.Add("Name", System.Type.GetType("System.String"))
			dtValues.Columns.Add("Conversion", System.Type.GetType("System.String"))
			dtValues.Columns.Add("Value", System.Type.GetType("System.String"))

			dvTransmitValues = New DataView(dtValues)
			dvTransmitValues.AllowDelete = False
			dvTransmitValues.AllowNew = False

			Dim tsData As New DataGridTableStyle()
			tsData.PreferredColumnWidth = 25
			tsData.RowHeadersVisible = False

			tsData.MappingName = dtValues.TableName
			grdTransmitValues.TableStyles.Add(tsData)

			grdTransmitValues.DataSource = dvTransmitValues

			tsData.GridColumnStyles(0).Width = 90
			tsData.GridColumnStyles(0).ReadOnly = True
			AddHandler tsData.GridColumnStyles(0).WidthChanged, AddressOf grdTransmitValues_ColumnWidthChanged

			tsData.GridColumnStyles(1).Width = 70
			tsData.GridColumnStyles(1).ReadOnly = True
			AddHandler tsData.GridColumnStyles(1).WidthChanged, AddressOf grdTransmitValues_ColumnWidthChanged

			tsData.GridColumnStyles(2).Width = 90
			tsData.GridColumnStyles(2).NullText = "(not set)"
			AddHandler tsData.GridColumnStyles(2).WidthChanged, AddressOf grdTransmitValues_ColumnWidthChanged
			' While the drop-down button is shown, the cell's text box is hidden each time it
			' becomes visible, so such cells change only through the list.
			AddHandler CType(tsData.GridColumnStyles(2), DataGridTextBoxColumn).TextBox.VisibleChanged, AddressOf HideGridTextBox

			btnDropDown.BackColor = grdTransmitValues.HeaderBackColor

			' The button is placed on the grid itself so GetCellBounds coordinates can position it
			' directly.
			grdTransmitValues.Controls.Add(btnDropDown)
			grdTransmitValues.AllowSorting = False

		End Sub

		Private Sub HideGridTextBox(ByVal sender As Object, ByVal e As System.EventArgs)

			If btnDropDown.Visible = True Then sender.visible = False

		End Sub

		''' <summary>
		''' Clears the table and adds one row per data item of the label, each decoded from the hex
		''' word in txtRaw with that item's bit layout. Row chooses which row becomes current
		''' afterwards.
		''' </summary>
		Private Sub PopulateGrid(Optional ByVal Row As Integer = 0)
			' Mono's grid fails (and then ignores every current cell) when rows come into its empty
			' list while bound, and keeps the rows it had: it is unbound while the table is refilled.
			grdTransmitValues.DataSource = Nothing
			dsTransmitValues.Tables("TransmitValue").Rows.Clear()

			Dim Decoder As Zeus_Hardware.Data.Convert
			Dim Output As String
			Dim i As Zeus_Hardware.A429.DataItem

			For Each i In _Label.DataItems
				With Decoder
					.Enum_Text = i.EnumText
					.Length = i.Length
					.MSB_Pos = i.MSBPos
					.MSB_Weight = i.MSBWeight
					.Positive = i.PositivePrefix
					.Negative = i.NegativePrefix
					.Precision = i.Precision
					.Sign_Pos = i.SignPos
				End With
				' Both callers write txtRaw from ToHex just before calling here, so the text is a
				' full 8-digit hex word when read.
				Decoder.Decode(i.ConversionType, Output, CType("&H" & txtRaw.Text, Long))
				dsTransmitValues.Tables("TransmitValue").Rows.Add(New String() {i.Name, Zeus_Hardware.Helper.GetConversionText(i.ConversionType), Output})
			Next i
			grdTransmitValues.DataSource = dvTransmitValues

			' Mono's grid refuses a current cell before its handle exists (while loading); it then
			' starts at the first row.
			If dsTransmitValues.Tables("TransmitValue").Rows.Count > 0 AndAlso grdTransmitValues.IsHandleCreated Then
				grdTransmitValues.CurrentCell = New DataGridCell(Row, 2)
			End If

		End Sub

		''' <summary>
		''' Encodes one row's edited text into a copy of the word. Returns True after showing the
		''' allowed range if the encoder rejects the value, and False after accepting it. On a
		''' read-only grid it does nothing and returns the default, False.
		''' </summary>
		Private Function ValidateTransmitValue(ByVal RowNumber As Integer) As Boolean

			Dim Decoder As Zeus_Hardware.Data.Convert
			Dim i As Zeus_Hardware.A429.DataItem = _Label.DataItems(RowNumber)
			Dim ExtremeMin As String
			Dim ExtremeMax As String
			Dim ReturnValue As Integer
			Dim Raw As UInt32
			Dim rv As DataRow()
			Dim Value As String
			Dim FormattedRaw As String

			Raw = System.Convert.ToUInt32(CType("&H" & txtRaw.Text, Long))

			If grdTransmitValues.ReadOnly = False Then

				rv = dsTransmitValues.Tables("TransmitValue").Select()
				' Commits the pending cell edit, so the row holds the typed text before it is
				' read.
				grdTransmitValues.EndEdit(grdTransmitValues.TableStyles(0).GridColumnStyles(2), RowNumber, False)
				Value = rv(RowNumber).Item("Value")

				With Decoder
					.Enum_Text = i.EnumText
					.Length = i.Length
					.MSB_Pos = i.MSBPos
					.MSB_Weight = i.MSBWeight
					.Positive = i.PositivePrefix
					.Negative = i.NegativePrefix
					.Precision = i.Precision
					.Sign_Pos = i.SignPos
					ReturnValue = .Encode(i.ConversionType, Value, Raw)
				End With

				' A nonzero result from Encode is treated as a value out of range; the cell is
				' made current again for correction.
				If ReturnValue <> 0 Then
					Decoder.GetRange(i.ConversionType, ExtremeMin, ExtremeMax)
					MsgBox("The specified value for this data item must be between " & ExtremeMin & " and " & ExtremeMax & ".", MsgBoxStyle.Exclamation, "Invalid Value")
					grdTransmitValues.CurrentCell = New DataGridCell(RowNumber, 2)
					Return True
				End If

				' The word gets the selected SSM and parity again, as a typed raw word does.
				_TransmitItem.SetValue(Raw, CType(cboSSM.SelectedIndex, Zeus_Hardware.A429.SSM_VALUES), CType(cboParity.SelectedIndex, Zeus_Hardware.TX_PARITY))
				FormattedRaw = Main.ToHex(_TransmitItem.Raw, 8, False)

				' If the word changed, the whole grid is decoded again with this row kept current;
				' otherwise the typed text is stored back in the row as it is.
				If FormattedRaw <> txtRaw.Text Then
					txtRaw.Text = FormattedRaw
					PopulateGrid(RowNumber)
				Else
					rv(RowNumber).Item("Value") = Value
				End If

				Return False

			End If

		End Function

#Region " Base Class Region "

		''' <summary>
		''' A new item starts with no label name and SDI and SSM at entry 4; selecting the first
		''' label then runs the label handler, which builds the transmit item.
		''' </summary>
		Protected Overloads Overrides Sub InitialiseProperties()

			Me.ItemName = "<No Label Selected>"
			SetProperties()
			cboSDI.SelectedIndex = 4
			cboSSM.SelectedIndex = 4
			cboSource.SelectedIndex = 0

		End Sub

		Protected Overloads Overrides Sub LoadProperties()

			SetProperties()

			If Not _SequenceItem.TransmitItem Is Nothing Then

				cboSDI.SelectedIndex = _SequenceItem.TransmitItem.SDI
				cboSSM.SelectedIndex = _SequenceItem.TransmitItem.SSM
				cboParity.SelectedIndex = _SequenceItem.TransmitItem.Parity
				' Label.Number is used as the combo index, matching the channel order. SDI, SSM
				' and parity are set first, so the label handler looks up the transmit item with
				' them.
				cboSource.SelectedIndex = _SequenceItem.TransmitItem.Label.Number

			End If

		End Sub

		''' <summary>
		''' Refuses to save without a label. Otherwise it asks the set for a transmit item for
		''' label, SDI and SSM, and a Nothing result is taken to mean the set is full. The word from
		''' the box, with SSM and parity, is written into the item before it is stored on the
		''' sequence item and saved.
		''' </summary>
		Protected Overloads Overrides Sub OnSave(ByRef Cancel As Boolean)

			' //===================================================================================
			' //	In the cases where the user chooses save settings on exit, we must ensure that
			' //	it is indeed possible to save the settings, and notify the user otherwise.
			' //===================================================================================
			If cboSource.SelectedIndex = -1 Then
				MsgBox("You must select a label for this sequence item to transmit.", MsgBoxStyle.Critical, "Cannot Save Sequence Item")
				cboSource.Focus()
				Cancel = True
				Return
			End If

			Dim SaveItem As Zeus_Hardware.A429.TransmitItem = _SequenceItem.MinorCycle.Set.TransmitItems.Add(_Label, CType(cboSDI.SelectedIndex, Zeus_Hardware.A429.SDI_VALUES), CType(cboSSM.SelectedIndex, Zeus_Hardware.A429.SSM_VALUES), 0)

			If Not SaveItem Is Nothing Then

				SaveItem.SetValue(System.Convert.ToUInt32(CType("&H" & txtRaw.Text, Long)), CType(cboSSM.SelectedIndex, Zeus_Hardware.A429.SSM_VALUES), CType(cboParity.SelectedIndex, Zeus_Hardware.TX_PARITY))
				_SequenceItem.TransmitItem = SaveItem
				SaveItem.SaveValue()

			Else

				MsgBox("You have exceeded the maximum number of unique transmit items for this set - sequence item cannot be saved.", MsgBoxStyle.Critical, "Cannot Save Sequence Item")
				btnCancel.Focus()
				Cancel = True
				Return

			End If

		End Sub

		''' <summary>
		''' Locks both the label settings group and the data item values group.
		''' </summary>
		Protected Overloads Overrides Sub DisableRestrictedControls()

			MakeReadOnly(grpLabelProperties)
			MakeReadOnly(grpDataItemValues)

		End Sub

#End Region

#End Region

	End Class

End Namespace
