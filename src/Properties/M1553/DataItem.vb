' Provides the property editor for one MIL-STD-1553 data item: which data word it sits in, which
' bits it uses, how its raw bits are converted to a value, an optional enumerated name list, up to
' 16 triggers and notes. The base class drives the form through InitialiseProperties for a new
' item or LoadProperties for an existing one, and OnSave writes the controls back to the item.
' DataItemEntry is the bit-field editor that all layout logic shares. Picking a word marks the
' bits other items already use, and picking a conversion type places the MSB, sign and length
' around those bits. Every bit or weight change recomputes the minimum, maximum and LSB weight
' shown on the form through the shared Zeus_Hardware.Data.Convert settings.
Namespace Properties.M1553
Public Class DataItem
    Inherits Zeus_UI_Comp.Properties.Base

    ''' <summary>
    ''' The item being edited; OnSave writes into it directly, so nothing changes on it until the
    ''' save succeeds.
    ''' </summary>
    Private _DataItem As Zeus_Hardware.M1553.DataItem
    ''' <summary>
    ''' Word index selected for a new item in InitialiseProperties, taken from the constructor's
    ''' WordIndex argument.
    ''' </summary>
    Private _DefaultWordIndex As Integer = 0

    ''' <summary>
    ''' Backing table for the enumerated-list grid, created on first use by InitialiseEnumGrid; it
    ''' stays Nothing until a discrete or enum type is chosen, and CalcEnumListDataLength and
    ''' GetEnumList check for that.
    ''' </summary>
    Private dsEnumList As DataSet
    Private dvEnumList As DataView
    ''' <summary>
    ''' Trigger row under the grid cursor, kept current by SetCurrentCell and written to by the
    ''' comparator drop-down and the delete key.
    ''' </summary>
    Private _CurTriggerRow As DataRow
    ''' <summary>
    ''' Backing table for the trigger grid; it always holds exactly 16 rows, which OnSave depends on
    ''' when it reads rows 0 to 15.
    ''' </summary>
    Private dsFormats As DataSet
    Private dvFormats As DataView
    ''' <summary>
    ''' Guards InitialiseEnumGrid so the table and grid style are built once, even though the
    ''' conversion type can be changed many times.
    ''' </summary>
    Private _GridInitialised As Boolean = False
    ''' <summary>
    ''' Bounds and fallback for the MSB weight box, checked in txtWeight_Validating.
    ''' </summary>
    Private _WEIGHT_MAX As Double = 99999999.99
    Private _WEIGHT_MIN As Double = 0.0
    Private _WEIGHT_DEFAULT As Double = 2048
    ''' <summary>
    ''' Bounds and fallback for the precision box (number of decimal places), checked in
    ''' txtPrecision_Validating.
    ''' </summary>
    Private _PRECISION_MAX As Byte = 9
    Private _PRECISION_MIN As Byte = 0
    Private _PRECISION_DEFAULT As Byte = 2
    ''' <summary>
    ''' These three hold the value a bit-layout box had when it gained focus, and they are passed to
    ''' NotWithinRange when that box is validated.
    ''' </summary>
    Private _MSBPOS_DEFAULT As Byte
    Private _LENGTH_DEFAULT As Byte
    Private _SIGNPOS_DEFAULT As Byte

    Public Enum TAB_PAGES
        GENERAL
        STATISTICS
        TRIGGERS
        NOTES
    End Enum

    ''' <summary>
    ''' Tab picks the page shown first. WordIndex is only used for a new item, because
    ''' InitialiseProperties applies it while LoadProperties does not.
    ''' </summary>
    Public Sub New(ByVal EditMode As EDIT_MODE, ByVal DataItem As Zeus_Hardware.M1553.DataItem, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL, Optional ByVal WordIndex As Integer = 0)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If DataItem Is Nothing Then
            ' Without an item there is nothing to edit, so the form is closed through the base
            ' class before Initialise runs.
            ErrorClose(EditMode)
            Exit Sub
        End If
        _DataItem = DataItem
        _DefaultWordIndex = WordIndex
        ' A mode-code message has at most one data word, so only index 0 is offered and
        ' double-word items, which need a second word, are hidden.
        If TypeOf (_DataItem.Message) Is Zeus_Hardware.M1553.ModeMessage Then
            'Cant have datawords added if no data words in mode code.
            If CType(DirectCast(_DataItem.Message, Zeus_Hardware.M1553.ModeMessage), Zeus_Hardware.M1553.BaseMessage).DataWords.WordNames.Length = 0 Then
                ' A mode code with no data words has nowhere to place a data item, so the form
                ' closes at once.
                ErrorClose(EditMode)
                Exit Sub
            End If
            cboWordIndex.Items.Add("0")
            chkDouble.Visible = False
            Label6.Visible = False
        Else
            ' Each normal message offers all 32 word slots, each shown as a two-digit index plus
            ' the word's name, e.g. "05 Altitude". The list position is used as the word number
            ' throughout.
            For i As Integer = 0 To 31
                cboWordIndex.Items.Add(Format(i, "00") & " " & _DataItem.Message.DataWords.WordNames(i))
            Next
        End If
        ' The selected tab is set after Initialise, once the base class has filled the controls.
        Initialise(EditMode, "Data Item")
        tabProperty.SelectedIndex = CType(Tab, Integer)
        ItemIcon = imlIcon.Images(0)
    End Sub

#Region " Properties"
	Public Overrides ReadOnly Property Item() As Object
		Get
			Return _DataItem
		End Get
	End Property

#End Region

#Region " Control Events"
    ''' <summary>
    ''' Moves focus to the main control of the page just shown. The triggers page has no case and
    ''' leaves focus where it was.
    ''' </summary>
    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
        Select Case tabProperty.SelectedIndex
            Case TAB_PAGES.GENERAL
                cboConversionType.Focus()

            Case TAB_PAGES.STATISTICS
                btnRefresh.Focus()

            Case TAB_PAGES.NOTES
                ctlNotes.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Redraws the live value display for this item.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim DataWord As Zeus_Hardware.M1553.DataWord = _DataItem.Message.DataWords(_DataItem.WordNumber)
        ctlRuntimeMessage.RefreshDisplay()
    End Sub

    ''' <summary>
    ''' Shows the controls that match the chosen conversion, then re-places the bit field and
    ''' refreshes the range labels. Numeric types use the weight and prefix panel, discrete and enum
    ''' use the name grid, and hex, decimal and raw use neither.
    ''' </summary>
    Private Sub cboConversionType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboConversionType.SelectedIndexChanged
        If cboConversionType.SelectedItem Is Nothing Then Exit Sub
        Select Case cboConversionType.SelectedItem.Type
            Case Zeus_Hardware.CONVERSION_TYPE.TWOS_COMPLEMENT, _
                 Zeus_Hardware.CONVERSION_TYPE.SIGNED_BINARY, _
                 Zeus_Hardware.CONVERSION_TYPE.UNSIGNED_BINARY, _
                 Zeus_Hardware.CONVERSION_TYPE.BCD, _
                 Zeus_Hardware.CONVERSION_TYPE.SIGNED_BCD
                cboUnits.Enabled = True
                pnlConversionValues.Visible = False
                pnlConversionProperties.Visible = True
                ' Weight only applies to binary encodings, and the positive and negative prefixes
                ' only to signed ones, so BCD disables the weight and unsigned types disable the
                ' prefixes.
                Select Case cboConversionType.SelectedItem.Type
                    Case Zeus_Hardware.CONVERSION_TYPE.TWOS_COMPLEMENT, _
                         Zeus_Hardware.CONVERSION_TYPE.SIGNED_BINARY
                        txtWeight.Enabled = True
                        cboPositive.Enabled = True
                        cboNegative.Enabled = True

                    Case Zeus_Hardware.CONVERSION_TYPE.UNSIGNED_BINARY
                        txtWeight.Enabled = True
                        cboPositive.Enabled = False
                        cboNegative.Enabled = False

                    Case Zeus_Hardware.CONVERSION_TYPE.BCD
                        txtWeight.Enabled = False
                        cboPositive.Enabled = False
                        cboNegative.Enabled = False

                    Case Zeus_Hardware.CONVERSION_TYPE.SIGNED_BCD
                        txtWeight.Enabled = False
                        cboPositive.Enabled = True
                        cboNegative.Enabled = True
                End Select
            ' Discrete gets 2 name rows (one per bit state) and an enumerated list gets 32.
            ' Existing names are reloaded from grdEnumList.Tag.
            Case Zeus_Hardware.CONVERSION_TYPE.DISCRETE, Zeus_Hardware.CONVERSION_TYPE.ENUM
                cboUnits.Enabled = False
                pnlConversionValues.Visible = True
                pnlConversionProperties.Visible = False
                InitialiseEnumGrid()
                If cboConversionType.SelectedItem.Type = Zeus_Hardware.CONVERSION_TYPE.DISCRETE Then
                    RefreshEnumGrid(2)
                Else
                    RefreshEnumGrid(32)
                End If
            Case Else
                cboUnits.Enabled = False
                pnlConversionValues.Visible = False
                pnlConversionProperties.Visible = False
        End Select
        ' Applied after the panels are set so that CalcEnumListDataLength, called inside it for
        ' list types, sees the freshly built grid.
        SetDefaultDataItemEntryProperties()
        ' The length box is locked whenever the length is derived from the enum list, and the sign
        ' box is locked when the chosen layout has no sign bit (SIGN of 0).
        txtLength.Enabled = Not DataItemEntry.FixedDataLength
        txtSign.Enabled = Not DataItemEntry.SIGN = 0
        UpdateMinMaxValues()
    End Sub

    ''' <summary>
    ''' One handler serves both LSB and MSB changes, because moving either end of the field changes
    ''' both displayed positions.
    ''' </summary>
    Private Sub DataItemEntry_LSBChanged(ByVal Pos As Integer) Handles DataItemEntry.LSBChanged, DataItemEntry.MSBChanged
        txtMSBPos.Text = CStr(DataItemEntry.MSB)
        lblLSBPos.Text = CStr(DataItemEntry.LSB)
    End Sub

    Private Sub DataItemEntry_SIGNChanged(ByVal Pos As Integer) Handles DataItemEntry.SIGNChanged
        txtSign.Text = CStr(DataItemEntry.SIGN)
    End Sub

    ''' <summary>
    ''' A length change alters the bit count and therefore the LSB weight and range, so the limits
    ''' are recalculated.
    ''' </summary>
    Private Sub DataItemEntry_DataLengthChanged(ByVal Length As Integer) Handles DataItemEntry.DataLengthChanged
        txtLength.Text = CStr(DataItemEntry.DataLength)
        UpdateMinMaxValues()
    End Sub

#Region " Conversion Properties"
    ''' <summary>
    ''' Weight and precision both feed the range text, so any keystroke in either refreshes it.
    ''' </summary>
    Private Sub txtWeight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWeight.TextChanged, txtPrecision.TextChanged
        UpdateMinMaxValues()
    End Sub

    Private Sub txtWeight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWeight.KeyPress
        e.Handled = LimitEntry(txtWeight.Text, e.KeyChar, False, True)
    End Sub

    Private Sub txtWeight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWeight.Validating
        ' A cancelled validation keeps focus in the box until the weight lies between 0 and
        ' 99999999.99.
        e.Cancel = NotWithinRange(sender, "MSB Weight", CDec(_WEIGHT_MIN), CDec(_WEIGHT_MAX), CDec(_WEIGHT_DEFAULT))
        Me.UpdateMinMaxValues()
    End Sub

    Private Sub txtPrecision_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrecision.KeyPress
        ' Once the box holds two characters only backspace (character 8) is accepted. That keeps
        ' precision to two digits before the 0 to 9 range check runs on validation.
        If txtPrecision.Text.Length > 1 And Asc(e.KeyChar) <> 8 Then e.Handled = True Else e.Handled = LimitEntry(txtPrecision.Text, e.KeyChar, True, True)
    End Sub

    Private Sub txtPrecision_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrecision.Validating
        e.Cancel = NotWithinRange(sender, "Precision", CDec(_PRECISION_MIN), CDec(_PRECISION_MAX), CDec(_PRECISION_DEFAULT))
        Me.UpdateMinMaxValues()
    End Sub

#End Region

#Region " Conversion List"
    ''' <summary>
    ''' Forces the cursor into the name column (column 1), since the ID column is read-only, and
    ''' recalculates the bit length as names are entered.
    ''' </summary>
    Private Sub grdEnumList_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEnumList.CurrentCellChanged
        Dim GridCell As New DataGridCell(grdEnumList.CurrentCell.RowNumber, 1)
        grdEnumList.CurrentCell = GridCell
        CalcEnumListDataLength()
    End Sub

    Private Sub grdEnumList_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdEnumList.MouseMove
        ' Hovering over the ID column shows that row's ID in binary as a tooltip, so the bit
        ' pattern for each name can be seen.
        Dim hti As DataGrid.HitTestInfo = grdEnumList.HitTest(e.X, e.Y)
        If hti.Row <> -1 And hti.Column = 0 Then
            ttpProperties.SetToolTip(grdEnumList, Main.ToBinary(dsEnumList.Tables("ListItem").Rows(hti.Row).Item("ID"), 0, True))
        Else
            ttpProperties.SetToolTip(grdEnumList, "")
        End If
    End Sub

    ''' <summary>
    ''' Leaving the grid commits the length implied by the last named row.
    ''' </summary>
    Private Sub grdEnumList_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEnumList.Leave
        CalcEnumListDataLength()
    End Sub
#End Region

#End Region

#Region " DataItem and Message Entry"

    Private Sub chkDouble_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDouble.CheckedChanged
        ' Index 31 is the last of the 32 words, so there is no following word to hold the second
        ' half of a double item.
        If chkDouble.Checked And cboWordIndex.SelectedIndex = 31 Then
            MsgBox("You cannot set this data item to double when it references the last word in the message!", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Cannot Set Double Data Item")
            chkDouble.Checked = False
            Exit Sub
        End If
        ' The current layout is saved first because re-running the word handler below resets MSB,
        ' sign and length to defaults. The saved values are then restored at the end.
        Dim msb As Integer = DataItemEntry.MSB
        Dim sign As Integer = DataItemEntry.SIGN
        Dim DataLength As Integer = DataItemEntry.DataLength
        If chkDouble.Checked Then
            'Scale to 32 bits.

            DataItemEntry.EntryType = BitEntry.BitEntryType.MILSTD1553_DOUBLE
            DataItemEntry.BitFieldLabel = "Sy"
            lblLeftText.Text = "32"
            lblLeftText.Left = 39
            lblRightText.Left = 242
        Else
            'Scale to 16 bits.

            If sign > 16 Then
                sign = 16
                msb = 15
            ElseIf msb > 16 Then
                msb = 16
            End If
            DataItemEntry.EntryType = BitEntry.BitEntryType.MILSTD1553
            lblLeftText.Text = "16"
            lblLeftText.Left = 59
            lblRightText.Left = 236
        End If
        ' Re-marks the bits other items use, under the new entry type, before the saved layout is
        ' put back.
        cboWordIndex_SelectedIndexChanged(sender, e)
        With DataItemEntry
            ' SIGN is written both before and after MSB, in the same order LoadProperties uses, so
            ' the sign value is the last thing applied after the MSB moves.
            .SIGN = sign
            .MSB = msb
            .SIGN = sign
            .DataLength = DataLength
        End With
    End Sub

    Private Sub cboWordIndex_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWordIndex.SelectedIndexChanged
        ' Clearing the double flag here keeps the rule from chkDouble_CheckedChanged when the last
        ' word is picked after the box was ticked.
        If cboWordIndex.SelectedIndex = 31 Then chkDouble.Checked = False
        ' Rebuilds the used-bit map for the chosen word. Each other visible item on the same word
        ' has its MSB span and its sign bit marked, so the defaults below start at a free bit and
        ' OnSave can detect overlap.
        DataItemEntry.ClearUsedBits()
        Dim DataItem As Zeus_Hardware.M1553.DataItem
        For Each DataItem In _DataItem.Message.DataItems
            If Not DataItem Is _DataItem And DataItem.WordNumber = cboWordIndex.SelectedIndex And DataItem.Visible Then
                DataItemEntry.SetUsedBits(True, DataItem.MSBPos, DataItem.Length)
                DataItemEntry.SetUsedBits(True, DataItem.SignPos, 1)
            End If
        Next
        SetDefaultDataItemEntryProperties()
        ' The item name follows the word's name only until the user has typed a name of their own.
        If Not UserItemNameChanged Then SetItemName()
    End Sub

    Private Sub txtMSBPos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMSBPos.KeyPress
        e.Handled = LimitEntry("MSB Position", e.KeyChar, True, True)
    End Sub

    Private Sub txtLength_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLength.KeyPress
        e.Handled = LimitEntry("Data Length", e.KeyChar, True, True)
    End Sub

    Private Sub txtSign_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSign.KeyPress
        e.Handled = LimitEntry("Sign Position", e.KeyChar, True, True)
    End Sub

    Private Sub txtMSBPos_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMSBPos.Validating
        ' Range limits come from DataItemEntry, and the value held on focus (_MSBPOS_DEFAULT) is
        ' passed as the fallback. The box is then rewritten from DataItemEntry.MSB, which shows
        ' the value the entry actually accepted.
        e.Cancel = NotWithinRange(sender, "MSB Position", DataItemEntry.MinMSBPosition, DataItemEntry.MaxMSBPosition, _MSBPOS_DEFAULT)
        If Not e.Cancel Then
            DataItemEntry.MSB = CInt(Val(txtMSBPos.Text))
            txtMSBPos.Text = CStr(DataItemEntry.MSB)
        End If
    End Sub

    Private Sub txtMSBPos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMSBPos.GotFocus
        ' Records the value held on entry so the validation handler has it as the fallback.
        _MSBPOS_DEFAULT = CByte(txtMSBPos.Text)
    End Sub

    Private Sub txtLength_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLength.Validating
        ' The length must lie between 1 and DataItemEntry.MaxLength.
        e.Cancel = NotWithinRange(sender, "Data Length", 1, DataItemEntry.MaxLength, _LENGTH_DEFAULT)
        If Not e.Cancel Then
            DataItemEntry.DataLength = CInt(Val(txtLength.Text))
            txtLength.Text = CStr(DataItemEntry.DataLength)
        End If
    End Sub

    Private Sub txtLength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLength.GotFocus
        _LENGTH_DEFAULT = CByte(txtLength.Text)
    End Sub

    Private Sub txtSign_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSign.Validating
        ' A disabled sign box (no sign bit) skips the range check.
        e.Cancel = txtSign.Enabled AndAlso NotWithinRange(sender, "Sign Position", DataItemEntry.MinSIGNPosition, DataItemEntry.MaxSIGNPosition, _SIGNPOS_DEFAULT)
        If Not e.Cancel Then
            DataItemEntry.SIGN = CInt(Val(txtSign.Text))
            txtSign.Text = CStr(DataItemEntry.SIGN)
        End If
    End Sub

    Private Sub txtSign_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSign.GotFocus
        _SIGNPOS_DEFAULT = CByte(txtSign.Text)
    End Sub

#End Region

#Region " Enumerated List"

    Private Sub grdEnumList_EnterPressed() Handles grdEnumList.EnterPressed
        ' Enter moves down one row and wraps from the last row back to the first, staying in the
        ' same column.
        If grdEnumList.CurrentCell.RowNumber = dvEnumList.Count - 1 Then
            Dim GridCell As New DataGridCell(0, grdEnumList.CurrentCell.ColumnNumber)
            grdEnumList.CurrentCell = GridCell
        Else
            Dim GridCell As New DataGridCell(grdEnumList.CurrentCell.RowNumber + 1, grdEnumList.CurrentCell.ColumnNumber)
            grdEnumList.CurrentCell = GridCell
        End If
    End Sub

#End Region

#Region " Triggers"

    Private Sub grdTriggers_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTriggers.CurrentCellChanged
        SetCurrentCell()
    End Sub

    Private Sub lstDropDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.Leave
        lstDropDown.Visible = False
    End Sub

    Private Sub btnDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDropDown.Click
        Dim ListHeight As Integer
        ' The list shows at most 7 items before scrolling. Otherwise it is one item taller than
        ' its content; for example, 6 comparators at 13 px each give 91 px.
        If lstDropDown.Items.Count > 7 Then
            ListHeight = lstDropDown.ItemHeight * 7
        Else
            ListHeight = lstDropDown.ItemHeight * (lstDropDown.Items.Count + 1)
        End If
        ' The button's Tag holds the cell rectangle in grid coordinates. It is converted to screen
        ' and then to grpTriggers coordinates, where the list is placed directly below the cell at
        ' the cell's width.
        Dim loc As Point = grdTriggers.PointToScreen(New Point(sender.tag.x, sender.tag.y))
        loc = grpTriggers.PointToClient(loc)
        lstDropDown.SetBounds(loc.X, loc.Y + sender.tag.Height, sender.tag.Width, ListHeight)
        lstDropDown.Visible = True
        lstDropDown.Focus()
    End Sub

    ''' <summary>
    ''' Picking a comparator fills any empty Value and Text with defaults first, so the row is
    ''' complete and OnSave keeps it.
    ''' </summary>
    Private Sub lstDropDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.SelectedIndexChanged
        grdTriggers.Focus()
        ' The edits are bracketed by BeginEdit and EndEdit so the row is committed as one change.
        _CurTriggerRow.BeginEdit()

        If IsDBNull(_CurTriggerRow.Item("Comparitor")) Then _CurTriggerRow.Item("Comparitor") = "="
        If IsDBNull(_CurTriggerRow.Item("Value")) Then _CurTriggerRow.Item("Value") = 0.0
        If IsDBNull(_CurTriggerRow.Item("Text")) Then _CurTriggerRow.Item("Text") = "<enter event description>"
        _CurTriggerRow.Item("Comparitor") = lstDropDown.SelectedItem

        _CurTriggerRow.EndEdit()
        lstDropDown.Visible = False
    End Sub

    Private Sub grdTriggers_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTriggers.Scroll
        RepositionDropDownButton()
    End Sub

    Private Sub grdTriggers_DeletePressed() Handles grdTriggers.DeletePressed
        ' Delete only acts on the comparator column. Clearing all three fields leaves the row
        ' incomplete, so OnSave drops that trigger.
        If grdTriggers.CurrentCell.ColumnNumber <> 0 Then Exit Sub
        _CurTriggerRow.Item("Comparitor") = System.DBNull.Value
        _CurTriggerRow.Item("Value") = System.DBNull.Value
        _CurTriggerRow.Item("Text") = System.DBNull.Value
    End Sub

    Private Sub grdTriggers_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTriggers.GotFocus
        SetCurrentCell()
    End Sub

#End Region

#Region " Private Methods "
#Region " Design Time Initialisation "

    ' Description: This method initialises all the controls on the form according to the properties of the
    '              device passed to it.

    Private Sub SetProperties()
        ' The combo order here is the order searched when matching a stored conversion type to a
        ' list index.
        With DataItemEntry
            cboConversionType.Items.Add(New ConversionItem("2's Complement", Zeus_Hardware.CONVERSION_TYPE.TWOS_COMPLEMENT))
            cboConversionType.Items.Add(New ConversionItem("Signed Binary", Zeus_Hardware.CONVERSION_TYPE.SIGNED_BINARY))
            cboConversionType.Items.Add(New ConversionItem("Unsigned Binary", Zeus_Hardware.CONVERSION_TYPE.UNSIGNED_BINARY))
            cboConversionType.Items.Add(New ConversionItem("BCD (No Sign)", Zeus_Hardware.CONVERSION_TYPE.BCD))
            cboConversionType.Items.Add(New ConversionItem("Discrete", Zeus_Hardware.CONVERSION_TYPE.DISCRETE))
            cboConversionType.Items.Add(New ConversionItem("Enumerated List", Zeus_Hardware.CONVERSION_TYPE.ENUM))
            cboConversionType.Items.Add(New ConversionItem("Hex", Zeus_Hardware.CONVERSION_TYPE.HEX))
            cboConversionType.Items.Add(New ConversionItem("Decimal", Zeus_Hardware.CONVERSION_TYPE.DECIMAL))
            cboConversionType.Items.Add(New ConversionItem("Raw Binary", Zeus_Hardware.CONVERSION_TYPE.RAW))
        End With

        lblNumber.Text = CType(_DataItem.Number, String)
        ' Setting the word index runs its handler, which marks used bits before the conversion
        ' type is chosen and the field is placed.
        cboWordIndex.SelectedIndex = _DataItem.WordNumber
        chkDouble.Checked = _DataItem.DoubleWord
        ' Selecting the stored type runs cboConversionType_SelectedIndexChanged, which resets the
        ' bit layout to defaults; LoadProperties reapplies the saved layout afterwards.
        For i As Integer = 0 To cboConversionType.Items.Count - 1
            If _DataItem.ConversionType = cboConversionType.Items(i).Type Then
                cboConversionType.SelectedIndex = i
                Exit For
            End If
        Next
        cboUnits.Text = CType(_DataItem.Units, String)
        txtWeight.Text = CType(_DataItem.MSBWeight, String)
        txtPrecision.Text = CType(_DataItem.Precision, String)
        cboPositive.Text = _DataItem.PositivePrefix
        cboNegative.Text = _DataItem.NegativePrefix

        DataItemEntry.DataLength = _DataItem.Length
        ctlRuntimeMessage.DataItem = _DataItem
        ctlRuntimeMessage.RefreshDisplay()
        ' The live display is only active when editing at run time.
        If EditMode <> EDIT_MODE.EDIT_RUNTIME Then ctlRuntimeMessage.SetActive(False)
        InitialiseTriggerGrid()
    End Sub

    Private Sub UpdateMinMaxValues()

        Dim MinText As String
        Dim MaxText As String
        Dim tmp As String
        If cboConversionType.SelectedItem Is Nothing Then Exit Sub
        Dim g As System.Drawing.Graphics = Me.CreateGraphics()

        ' The conversion settings are shared values on Zeus_Hardware.Data.Convert, so they are set
        ' from the current controls just before GetRange reads them.
        Zeus_Hardware.Data.Convert.MSB_Pos = DataItemEntry.MSB
        Zeus_Hardware.Data.Convert.Length = DataItemEntry.DataLength
        Zeus_Hardware.Data.Convert.MSB_Weight = Val(txtWeight.Text)
        Zeus_Hardware.Data.Convert.Precision = CInt(Val(txtPrecision.Text))

        If pnlConversionValues.Visible Then
        End If

        Zeus_Hardware.Data.Convert.Positive = cboPositive.Text
        Zeus_Hardware.Data.Convert.Negative = cboNegative.Text

        'Go for the maximum (Bit length - 1)...
        Dim Length As Long = CInt(Val(txtLength.Text)) - 1
        ' LSB weight is the MSB weight divided by 2 to the power of (length - 1). For example,
        ' weight 2048 and length 12 give 2048 / 2^11 = 1. A result of "0" is shown blank.
        Dim MaxValue As Double = Val(txtWeight.Text)
        Dim LSB As String = CType(MaxValue / (2 ^ Length), String)
        If LSB = "0" Then LSB = ""

        ' A return of 0 is treated as success. Any other result shows an error marker instead of
        ' the range.
        If Zeus_Hardware.Data.Convert.GetRange(cboConversionType.SelectedItem.Type, MinText, MaxText) = 0 Then

            tmp = MinText
            ' Characters are cut from the end until the text plus a 10 px margin fits the label.
            ' When text was cut, "..." is added and the full value goes in the tooltip.
            While g.MeasureString(tmp, lblMinimum.Font).Width + 10 > lblMinimum.Width
                tmp = Mid(tmp, 1, tmp.Length - 1)
            End While
            If tmp <> MinText Then tmp += "..."
            lblMinimum.Text = Trim(tmp)
            ttpProperties.SetToolTip(lblMinimum, MinText)

            tmp = MaxText
            While g.MeasureString(tmp, lblMaximum.Font).Width + 10 > lblMaximum.Width
                tmp = Mid(tmp, 1, tmp.Length - 1)
            End While
            If tmp <> MaxText Then tmp += "..."
            lblMaximum.Text = Trim(tmp)
            ttpProperties.SetToolTip(lblMaximum, MaxText)

        Else

            lblMinimum.Text = "!ERROR!"
            ttpProperties.SetToolTip(lblMinimum, "You current conversion properties are invalid...")
            lblMaximum.Text = "!ERROR!"
            ttpProperties.SetToolTip(lblMaximum, "You current conversion properties are invalid...")

        End If

        tmp = LSB
        While g.MeasureString(tmp, lblMinimum.Font).Width + 10 > lblMinimum.Width
            tmp = Mid(tmp, 1, tmp.Length - 1)
        End While
        If tmp <> LSB Then tmp += "..."
        lblLSBWeight.Text = Trim(tmp)
        ttpProperties.SetToolTip(lblLSBWeight, LSB)
        g.Dispose()
    End Sub
#End Region

#Region "Enumerated list"

    Private Sub InitialiseEnumGrid()
        ' Built once. Later type changes only refill the rows through RefreshEnumGrid.
        If _GridInitialised Then Exit Sub
        Dim Table As DataTable
        Dim TableStyle As DataGridTableStyle
        dsEnumList = New DataSet("EnumList")

        Table = dsEnumList.Tables.Add("ListItem")
        Table.Columns.Add("ID", System.Type.GetType("System.Int16"))
        Table.Columns.Add("ItemName", System.Type.GetType("System.String"))

        dvEnumList = New DataView(Table)
        ' New and deleted rows are blocked, so only RefreshEnumGrid sets the row count.
        dvEnumList.AllowDelete = False
        dvEnumList.AllowNew = False

        TableStyle = New DataGridTableStyle()
        TableStyle.PreferredColumnWidth = 25
        TableStyle.RowHeadersVisible = False
        TableStyle.MappingName = Table.TableName
        grdEnumList.TableStyles.Add(TableStyle)
        grdEnumList.DataSource = dvEnumList
        ' Column styles exist only after DataSource is set, so widths and the read-only ID column
        ' are configured here.
        TableStyle.GridColumnStyles(0).Width = 24
        TableStyle.GridColumnStyles(0).ReadOnly = True
        TableStyle.GridColumnStyles(1).Width = 160
        _GridInitialised = True
    End Sub

    Private Sub RefreshEnumGrid(ByVal NoGridLines As Long)
        'Will add the empty grid lines at the moment. Should be improved at a later date.
        Dim KeyValue(1) As Object
        Dim TokenArray() As String
        Dim Counter As Integer

        Dim Table As DataTable = dsEnumList.Tables("ListItem")
        ' The table is rebuilt from scratch. Names come from grdEnumList.Tag as a ";"-separated
        ' list, and rows past the end of that list get blank names. For example, Tag "Off;On" with
        ' 32 lines gives two named rows and 30 blank ones.
        Table.Clear()

        If grdEnumList.Tag <> "" Then TokenArray = CType(grdEnumList.Tag.Split(";"), String())
        For Counter = 0 To NoGridLines - 1
            KeyValue(0) = Counter
            If Not TokenArray Is Nothing AndAlso TokenArray.Length > Counter Then KeyValue(1) = TokenArray(Counter) Else KeyValue(1) = ""
            Table.LoadDataRow(KeyValue, True)
        Next
    End Sub

    Private Function GetEnumList() As String

        Dim EnumString As String = ""
        Dim Row As DataRow
        Dim DataRow() As DataRow
        'Do this so that if the cell is dirty it is saved.
        grdEnumList.EndEdit(grdEnumList.TableStyles(0).GridColumnStyles(1), grdEnumList.CurrentCell.RowNumber, False)
        If Not dsEnumList Is Nothing Then
            DataRow = dsEnumList.Tables("ListItem").Select()
            For Each Row In DataRow
                ' Any ";" inside a name is removed because ";" separates the names in the stored
                ' text.
                EnumString &= Replace(CType(Row("ItemName"), String), ";", "") & ";"
            Next
            'Strip off last ";"...
            If DataRow.Length > 0 Then
                ' Trailing separators are stripped, so unnamed rows at the end are not stored. For
                ' example, "Off;On;;;" becomes "Off;On", and a list with no names at all becomes
                ' "".
                If EnumString.Substring(EnumString.Length - 1, 1) = ";" Then
                    While EnumString.Substring(EnumString.Length - 1, 1) = ";"
                        EnumString = EnumString.Substring(0, EnumString.Length - 1)
                        If EnumString = "" Then Exit While
                    End While
                End If
            End If
        End If
        Return EnumString
    End Function

    ''' <summary>
    ''' Sets the bit length to the fewest bits able to index the last named row. MaxIndex is the
    ''' 1-based position of that row, and Counter doubles i until it reaches MaxIndex. For example,
    ''' 5 named rows give i = 1, 2, 4, 8 and so 3 bits, while 2 named rows give 1 bit.
    ''' </summary>
    Private Sub CalcEnumListDataLength()
        Dim Counter As Integer
        Dim MaxIndex As Integer
        If dsEnumList Is Nothing Then Exit Sub
        Counter = 1
        For Each Row As DataRow In dsEnumList.Tables("ListItem").Select
            If Row.Item("ItemName") <> "" Then MaxIndex = Counter
            Counter += 1
        Next
        Counter = 0
        Dim i As Integer = 1
        Do While MaxIndex > i
            Counter += 1
            i *= 2
        Loop
        ' With one or no named rows the result is 0, so the length set earlier is left alone.
        If Counter > 0 Then
            With DataItemEntry
                ' The length is unlocked just long enough to write it and then locked again, so
                ' the user cannot edit a length that comes from the list.
                .FixedDataLength = False
                .DataLength = Counter
                .FixedDataLength = True
            End With
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Places the bit field for the chosen conversion type, starting from the free bits marked by
    ''' cboWordIndex_SelectedIndexChanged.
    ''' </summary>
    Private Sub SetDefaultDataItemEntryProperties()

        If cboConversionType.SelectedItem Is Nothing Then Exit Sub
        DataItemEntry.FixedDataLength = False
        Select Case cboConversionType.SelectedItem.Type
            Case Zeus_Hardware.CONVERSION_TYPE.TWOS_COMPLEMENT, _
                 Zeus_Hardware.CONVERSION_TYPE.SIGNED_BINARY, _
                 Zeus_Hardware.CONVERSION_TYPE.UNSIGNED_BINARY, _
                 Zeus_Hardware.CONVERSION_TYPE.BCD, _
                 Zeus_Hardware.CONVERSION_TYPE.SIGNED_BCD
                Select Case cboConversionType.SelectedItem.Type
                    Case Zeus_Hardware.CONVERSION_TYPE.TWOS_COMPLEMENT, _
                         Zeus_Hardware.CONVERSION_TYPE.SIGNED_BINARY
                        ' SIGN is cleared before the MSB is moved. For signed types the MSB then
                        ' goes one below the first unused bit and the sign takes the bit above it,
                        ' which is that first unused bit.
                        DataItemEntry.SIGN = 0
                        DataItemEntry.MSB = (DataItemEntry.GetFirstUnusedBit() - 1)
                        DataItemEntry.SIGN = DataItemEntry.MSB + 1

                    Case Zeus_Hardware.CONVERSION_TYPE.UNSIGNED_BINARY
                        DataItemEntry.SIGN = 0
                        DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit()

                    Case Zeus_Hardware.CONVERSION_TYPE.BCD
                        DataItemEntry.SIGN = 0
                        DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit()
                End Select

                ' Numeric types keep the item's stored length.
                DataItemEntry.DataLength = _DataItem.Length

            Case Zeus_Hardware.CONVERSION_TYPE.DISCRETE, _
                 Zeus_Hardware.CONVERSION_TYPE.ENUM
                DataItemEntry.SIGN = 0
                ' List types start at a length of 1 bit after the last used bit, and the length is
                ' then recalculated from the names already in the grid.
                DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBitAfterLastUsedBit()
                DataItemEntry.DataLength = 1
                DataItemEntry.FixedDataLength = True
                Me.CalcEnumListDataLength()
            Case Else
                DataItemEntry.SIGN = 0
                DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit()
                ' Hex, decimal and raw have no sign bit and take the length implied by the MSB
                ' position.
                DataItemEntry.FillDataLengthFromMSB()
        End Select

    End Sub

    'Sets the DataItem name based on the Dataword selected in the boxes along the top.
    Private Sub SetItemName()
        'Must look at the control box values, not the values in the data item lengths...
        Select Case True
            ' For Rx and Tx messages an unnamed word falls back to "Word n", for example "Word 3".
            ' A mode message always uses its word name.
            Case TypeOf _DataItem.Message Is Zeus_Hardware.M1553.RxMessage
                Dim Rx As Zeus_Hardware.M1553.RxMessage = CType(_DataItem.Message, Zeus_Hardware.M1553.RxMessage)
                If Rx.DataWords.WordName(cboWordIndex.SelectedIndex) = "" Then
                    ItemName = "Word " & CType(cboWordIndex.SelectedIndex, String)
                Else
                    ItemName = Rx.DataWords.WordName(cboWordIndex.SelectedIndex)
                End If
            Case TypeOf _DataItem.Message Is Zeus_Hardware.M1553.TxMessage
                Dim Tx As Zeus_Hardware.M1553.TxMessage = CType(_DataItem.Message, Zeus_Hardware.M1553.TxMessage)
                If Tx.DataWords.WordName(cboWordIndex.SelectedIndex) = "" Then
                    ItemName = "Word " & CType(cboWordIndex.SelectedIndex, String)
                Else
                    ItemName = Tx.DataWords.WordName(cboWordIndex.SelectedIndex)
                End If
            Case TypeOf _DataItem.Message Is Zeus_Hardware.M1553.ModeMessage
                Dim MCMsg As Zeus_Hardware.M1553.ModeMessage = CType(_DataItem.Message, Zeus_Hardware.M1553.ModeMessage)
                ItemName = MCMsg.DataWords.WordName(cboWordIndex.SelectedIndex)
        End Select
    End Sub
#End Region

#Region " Triggers Table "
    Private Sub InitialiseTriggerGrid()
        Dim Trgr As DataRowView
        Dim TableStyle As DataGridTableStyle
        Dim TextboxColumn As DataGridTextBoxColumn

        ' Sorting and header clicks are disabled so grid row positions keep matching table row
        ' order, which SetCurrentCell and OnSave both rely on.
        grdTriggers.AllowColumnHeaderMouseDown = False

        dsFormats = New DataSet("Triggers")

        Dim Table As DataTable = dsFormats.Tables.Add("Trigger")
        Table.Columns.Add("Comparitor", System.Type.GetType("System.String"))
        Table.Columns.Add("Value", System.Type.GetType("System.Double"))
        Table.Columns.Add("Text", System.Type.GetType("System.String"))

        dvFormats = New DataView(Table)
        'Create 16 triggers - NOT ALLOCATABLE DUE TO UNSAVED DATAGRID ROW 
        '                     IF USER CLICKS OUTSIDE FORM BEFORE ALL ROWS ARE POPULATED
        For i As Integer = 0 To 15
            ' All 16 rows are created up front. Slots beyond the item's existing triggers are left
            ' null and count as unused.
            Trgr = dvFormats.AddNew()
            If _DataItem.Triggers.Count > i Then
                Trgr.Item("Comparitor") = GetComparitorString(CInt(_DataItem.Triggers.Item(i).Comparitor))
                Trgr.Item("Value") = _DataItem.Triggers.Item(i).ComparitorValue
                Trgr.Item("Text") = _DataItem.Triggers.Item(i).Text
            End If
            Trgr.EndEdit()
        Next
        ' Adding and deleting rows are turned off after the fill, fixing the table at 16 rows.
        dvFormats.AllowDelete = False
        dvFormats.AllowNew = False

        'New style means we create the initial row
        TableStyle = New DataGridTableStyle()
        TableStyle.PreferredColumnWidth = 25
        TableStyle.RowHeadersVisible = False
        TableStyle.MappingName = Table.TableName
        grdTriggers.TableStyles.Add(TableStyle)
        grdTriggers.DataSource = dvFormats

        TableStyle.GridColumnStyles(0).Width = 40
        ' The comparator column is read-only because comparators come only from the drop-down
        ' list.
        TableStyle.GridColumnStyles(0).ReadOnly = True
        TableStyle.GridColumnStyles(0).NullText = ""
        AddHandler TableStyle.GridColumnStyles(0).WidthChanged, New System.EventHandler(AddressOf grdTriggers_ColumnWidthChanged)

        TableStyle.GridColumnStyles(1).Width = 50
        TableStyle.GridColumnStyles(1).ReadOnly = False
        TableStyle.GridColumnStyles(1).NullText = ""
        TextboxColumn = CType(TableStyle.GridColumnStyles(1), DataGridTextBoxColumn)
        ' The Value column's edit box is hidden whenever it appears while the comparator drop-down
        ' button is showing.
        AddHandler TextboxColumn.TextBox.VisibleChanged, New System.EventHandler(AddressOf HideGridTextBox)
        AddHandler TableStyle.GridColumnStyles(1).WidthChanged, New System.EventHandler(AddressOf grdTriggers_ColumnWidthChanged)

        TableStyle.GridColumnStyles(2).Width = 160
        TableStyle.GridColumnStyles(2).ReadOnly = False
        TableStyle.GridColumnStyles(2).NullText = ""
        AddHandler TableStyle.GridColumnStyles(2).WidthChanged, New System.EventHandler(AddressOf grdTriggers_ColumnWidthChanged)

        btnDropDown.BackColor = grdTriggers.HeaderBackColor
        ' The button is hosted inside the grid so its bounds can use grid cell coordinates.
        grdTriggers.Controls.Add(btnDropDown)
        grdTriggers.AllowSorting = False
    End Sub

    Private Sub SetCurrentCell()
        Dim rows() As DataRow

        rows = dsFormats.Tables("Trigger").Select()
        ' Select() with no filter returns rows in table order, so the grid row number indexes it
        ' directly.
        If rows.Length > 0 Then _CurTriggerRow = rows(grdTriggers.CurrentCell.RowNumber)

        RepositionDropDownButton()
    End Sub

    Private Sub HideGridTextBox(ByVal sender As Object, ByVal e As System.EventArgs)
        If btnDropDown.Visible Then
            sender.visible = False
        End If
    End Sub

    Private Sub grdTriggers_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If btnDropDown.Visible Then RepositionDropDownButton()
    End Sub

    Private Sub RepositionDropDownButton()
        Dim r As Rectangle

        If grdTriggers.ReadOnly Or grdTriggers.VisibleRowCount = 0 Then Exit Sub

        ' Every move hides the button and list first, so they only reappear for a comparator cell.
        r = grdTriggers.GetCellBounds(grdTriggers.CurrentCell.RowNumber, grdTriggers.CurrentCell.ColumnNumber)
        btnDropDown.Visible = False
        lstDropDown.Visible = False

        ' The button appears only for the comparator column. That column is read-only, so a
        ' comparator can only come from the list. Cells with Y of 15 or less get no button (the
        ' first row starts 19 pixels down under Mono, whose column header is lower).
        If r.Y > 15 And grdTriggers.CurrentCell.ColumnNumber = 0 Then
            btnDropDown.Visible = True
            btnDropDown.BringToFront()

            lstDropDown.Items.Clear()
            lstDropDown.Items.Add("=")
            lstDropDown.Items.Add("!=")
            lstDropDown.Items.Add(">=")
            lstDropDown.Items.Add("<=")
            lstDropDown.Items.Add(">")
            lstDropDown.Items.Add("<")

            btnDropDown.Tag = r
            ' The button is a square the size of the row height, at the right edge of the cell.
            ' For example, a cell at X 0 with width 40 and height 18 gives an 18 by 18 button at X
            ' 22.
            btnDropDown.SetBounds(r.X + r.Width - r.Height, r.Y, r.Height, r.Height)
        End If
    End Sub

    ''' <summary>
    ''' Combo entry pairing a display name with its conversion type. ToString returns the name, so
    ''' the combo shows the name while callers read Type from SelectedItem.
    ''' </summary>
    Private Class ConversionItem

        Public Sub New(ByVal Name As String, ByVal Type As Zeus_Hardware.CONVERSION_TYPE)
            _Name = Name
            _Type = Type
        End Sub

#Region " Properties "
        Private _Name As String
        Private _Type As Zeus_Hardware.CONVERSION_TYPE
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal Value As String)
                _Name = Value
            End Set
        End Property
        Public Property Type() As Zeus_Hardware.CONVERSION_TYPE
            Get
                Return _Type
            End Get
            Set(ByVal Value As Zeus_Hardware.CONVERSION_TYPE)
                _Type = Value
            End Set
        End Property
#End Region

        Public Overrides Function ToString() As String
            Return _Name
        End Function
    End Class
#End Region

#Region " Base class overrides "
    ''' <summary>
    ''' Sets up a new item. The word index is applied after SetProperties so the requested word
    ''' replaces the item's stored one.
    ''' </summary>
    Protected Overrides Sub InitialiseProperties()
        Me.SetProperties()
        'Set a default word index 
        cboWordIndex.SelectedIndex = _DefaultWordIndex
        SetItemName()
        ' Items after the first copy their conversion settings and enum names from the item before
        ' them, using Number - 1 as the index into the message's items.
        If _DataItem.Number > 0 Then
            Dim PrevDataItem As Zeus_Hardware.M1553.DataItem = _DataItem.Message.DataItems(_DataItem.Number - 1)

            'Set some default values
            grdEnumList.Tag = PrevDataItem.EnumText
            Dim i As Integer
            For i = 0 To cboConversionType.Items.Count - 1
                If PrevDataItem.ConversionType = cboConversionType.Items(i).Type Then
                    cboConversionType.SelectedIndex = i
                    Exit For
                End If
            Next
            txtWeight.Text = CType(PrevDataItem.MSBWeight, String)
            cboUnits.Text = CType(PrevDataItem.Units, String)
            txtPrecision.Text = CType(PrevDataItem.Precision, String)
            cboPositive.Text = PrevDataItem.PositivePrefix
            cboNegative.Text = PrevDataItem.NegativePrefix

        End If

    End Sub

    Protected Overrides Sub LoadProperties()
        ItemName = _DataItem.Name
        ' The enum names go into the Tag before SetProperties selects the conversion type, so the
        ' grid is built from the stored names.
        grdEnumList.Tag = _DataItem.EnumText
        ctlNotes.Comment = _DataItem.Comment
        SetProperties()
        ' SetProperties leaves default positions, so the saved layout is applied afterwards. SIGN
        ' is written around MSB, as in chkDouble_CheckedChanged.
        With DataItemEntry
            .SIGN = _DataItem.SignPos
            .MSB = _DataItem.MSBPos
            .SIGN = _DataItem.SignPos
            .DataLength = _DataItem.Length
        End With
        chkEnableTriggers.Checked = _DataItem.TriggersEnabled
    End Sub

    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)

        ' Overlap with another item's bits is allowed, but only after the user confirms. Answering
        ' No cancels the save.
        If DataItemEntry.Overlapped Then
            If MsgBox("This data item has overlapped an existing data item, are you sure you want to do this?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "Overlapped Data Item") = vbNo Then
                Cancel = True
                Exit Sub
            End If
        End If

        _DataItem.Name = Me.ItemName
        If Not cboConversionType.SelectedItem Is Nothing Then _DataItem.ConversionType = cboConversionType.SelectedItem.Type
        _DataItem.Units = cboUnits.Text
        _DataItem.MSBWeight = CType(txtWeight.Text, Double)
        _DataItem.Precision = CType(txtPrecision.Text, Integer)
        _DataItem.PositivePrefix = cboPositive.Text
        _DataItem.NegativePrefix = cboNegative.Text
        ' Enum text is only rewritten for list types, so a stored list is kept if the item is
        ' switched to another type.
        If _DataItem.ConversionType = Zeus_Hardware.CONVERSION_TYPE.DISCRETE Or _
           _DataItem.ConversionType = Zeus_Hardware.CONVERSION_TYPE.ENUM Then
            _DataItem.EnumText = GetEnumList()
        End If
        With DataItemEntry
            _DataItem.MSBPos = .MSB
            _DataItem.SignPos = .SIGN
            _DataItem.Length = .DataLength
        End With
        _DataItem.WordNumber = cboWordIndex.SelectedIndex
        _DataItem.DoubleWord = chkDouble.Checked
        _DataItem.Comment = ctlNotes.Comment
        _DataItem.TriggersEnabled = chkEnableTriggers.Checked
        ' The triggers are rebuilt from the grid. Only rows with a comparator, a value and text
        ' all set are saved.
        _DataItem.Triggers.Clear()
        For i As Integer = 0 To 15
            Dim rv As DataRowView = dvFormats.Item(i)
            If Not IsDBNull(rv.Item("Comparitor")) And _
               Not IsDBNull(rv.Item("Value")) And _
               Not IsDBNull(rv.Item("Text")) Then
                _DataItem.Triggers.Add(New Zeus_Hardware.Data.Trigger(_DataItem, CType(GetComparitorValue(CStr(rv.Item("Comparitor"))), Zeus_Hardware.Data.Trigger.FORMAT_COMPARITOR), CDbl(rv.Item("Value")), CStr(rv.Item("Text"))))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Locks the controls that define the item's format, word position and triggers.
    ''' </summary>
    Protected Overrides Sub DisableRestrictedControls()
        MakeReadOnly(grpDataItemFormat)
        MakeReadOnly(cboWordIndex)
        MakeReadOnly(chkDouble)
        MakeReadOnly(grpTriggers)
    End Sub

#End Region
End Class
End Namespace
