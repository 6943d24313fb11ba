' Property editor form for one data item inside a word, where the conversion type chosen in
' cboConversionType decides the bit layout in the DataItemEntry control. It also decides which
' value panels are shown and whether the item needs an enumerated name grid. DataItemEntry raises
' change events that copy its MSB, LSB, sign and length into the text boxes. Each change reruns
' UpdateMinMaxValues, which pushes the layout into the shared Convert settings and shows the
' resulting range and LSB weight. InitialiseProperties (new item) and LoadProperties (existing
' item) both run SetProperties first and then overwrite its defaults. OnSave copies the controls
' and the 16-row trigger grid back into the item.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing
Imports Zeus_Hardware

Namespace Properties.A717

    Partial Public Class DataItem

        Inherits Base

#Region " Windows Form Designer generated code "

        ''' <summary>
        ''' A null item closes the form through ErrorClose and returns before Initialise, so none of
        ''' the controls are filled. The Tab argument picks the page that is shown first.
        ''' </summary>
        Public Sub New(ByVal EditMode As EDIT_MODE, ByVal DataItem As Zeus_Hardware.A717.DataItem, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call

            If DataItem Is Nothing Then
                Me.ErrorClose(EditMode)
                Exit Sub
            Else
                ' Assigned before Initialise because the property overrides and the Item property
                ' all read _DataItem.
                _DataItem = DataItem
            End If

            Initialise(EditMode, "Data Item")

            ' The TAB_PAGES value is used directly as the tab index, so the enum order must match
            ' the order of the tab pages (GENERAL = 0 … COMMENT = 3).
            tabProperty.SelectedIndex = Tab

            Me.ItemIcon = imlIcon.Images(0)

        End Sub

#End Region

#Region " Variables "

        Private _DataItem As Zeus_Hardware.A717.DataItem

        ''' <summary>
        ''' Stays Nothing until a Discrete or Enumerated List type is first chosen and
        ''' InitialiseEnumGrid builds it; GetEnumList and CalcEnumListDataLength test for Nothing
        ''' before using it.
        ''' </summary>
        Private dsEnumList As DataSet
        Private dvEnumList As DataView

        ''' <summary>
        ''' Table row under the trigger grid's current cell, set by SetCurrentCell and edited by the
        ''' comparator drop-down and the Delete handler.
        ''' </summary>
        Private _CurTriggerRow As DataRow

        ''' <summary>
        ''' Holds the fixed 16-row trigger table that InitialiseTriggerGrid builds and that OnSave
        ''' reads back by row index.
        ''' </summary>
        Private dsFormats As System.Data.DataSet
        Private dvFormats As System.Data.DataView

        ''' <summary>
        ''' Stops InitialiseEnumGrid from building a second data set and table style when the
        ''' conversion type is changed to a list type more than once.
        ''' </summary>
        Private _GridInitialised As Boolean = False

        ''' <summary>
        ''' Each of these three holds the value its text box had when it got focus, and is passed as
        ''' the default to NotWithinRange when that box is validated.
        ''' </summary>
        Private _MSBPOS_DEFAULT As Byte
        Private _LENGTH_DEFAULT As Byte
        Private _SIGNPOS_DEFAULT As Byte
        ''' <summary>
        ''' Range and default for the MSB weight box, checked in txtWeight_Validating.
        ''' </summary>
        Private _WEIGHT_MAX As Double = 99999999.99
        Private _WEIGHT_MIN As Double = 0
        Private _WEIGHT_DEFAULT As Double = 2048
        ''' <summary>
        ''' Range and default for the precision box; its KeyPress handler also limits it to two
        ''' characters.
        ''' </summary>
        Private _PRECISION_MAX As Byte = 9
        Private _PRECISION_MIN As Byte = 0
        Private _PRECISION_DEFAULT As Byte = 2

#End Region

#Region " Classes "

        ''' <summary>
        ''' Combo-box entry that pairs a display name with a CONVERSION_TYPE; the handlers read it
        ''' back late-bound through SelectedItem.Type.
        ''' </summary>
        Private Class ConversionItem
            Private _Name As String
            Private _Type As CONVERSION_TYPE

            Public Property Name() As String
                Get
                    Return _Name
                End Get
                Set(ByVal Value As String)
                    _Name = Value
                End Set
            End Property

            Public Property Type() As CONVERSION_TYPE
                Get
                    Return _Type
                End Get
                Set(ByVal Value As CONVERSION_TYPE)
                    _Type = Value
                End Set
            End Property

            Public Sub New(ByVal Name As String, ByVal Type As CONVERSION_TYPE)
                _Name = Name
                _Type = Type
            End Sub

            ''' <summary>
            ''' The combo box calls ToString to get the text it shows, so only the name appears in
            ''' the list.
            ''' </summary>
            Public Overrides Function ToString() As String
                Return _Name
            End Function

        End Class

#End Region

#Region " Properties "

        ''' <summary>
        ''' Gives the base form the data item being edited.
        ''' </summary>
        Public Overrides ReadOnly Property Item() As Object
            Get
                Return _DataItem
            End Get
        End Property

#End Region

#Region " Enumerations "

        Public Enum TAB_PAGES
            GENERAL
            STATISTICS
            TRIGGERS
            COMMENT
        End Enum

#End Region

#Region " General Functions "

        ''' <summary>
        ''' Moves focus to the first useful control of the new page; the TRIGGERS page has no case,
        ''' so focus stays where the tab control put it.
        ''' </summary>
        Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
            Select Case tabProperty.SelectedIndex
                Case TAB_PAGES.GENERAL
                    cboConversionType.Focus()
                Case TAB_PAGES.STATISTICS
                    btnRefresh.Focus()
                Case TAB_PAGES.COMMENT
                    ctlNotes.Focus()
            End Select
        End Sub

        Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
            ctlRuntimeWord.RefreshDisplay()
        End Sub

        ''' <summary>
        ''' Applies the layout rules of the chosen type: which panels and boxes are enabled, where
        ''' the MSB and sign go, and whether the length is fixed. The two lines at the end then
        ''' enable the length box only for a non-fixed length and the sign box only for a non-zero
        ''' sign.
        ''' </summary>
        Private Sub cboConversionType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboConversionType.SelectedIndexChanged

            Dim Data As Object

            ' A combo box with no selection has no type to apply, so nothing changes.
            If cboConversionType.SelectedItem Is Nothing Then Exit Sub

            ' Cleared first; only the list types and the fixed formats set it back, so the numeric
            ' and raw types leave the length editable.
            DataItemEntry.FixedDataLength = False

            Select Case cboConversionType.SelectedItem.Type

                Case CONVERSION_TYPE.TWOS_COMPLIMENT, CONVERSION_TYPE.BINARY, CONVERSION_TYPE.USB, CONVERSION_TYPE.BCD_NO_SIGN, CONVERSION_TYPE.BCD_SSM_SIGN

                    cboUnits.Enabled = True
                    pnlConversionValues.Visible = False
                    pnlConversionProperties.Visible = True

                    Select Case cboConversionType.SelectedItem.Type
                        Case CONVERSION_TYPE.TWOS_COMPLIMENT, CONVERSION_TYPE.BINARY

                            txtWeight.Enabled = True
                            cboPositive.Enabled = True
                            cboNegative.Enabled = True
                            ' The sign takes the first unused bit and the MSB the bit just below
                            ' it; for example, a first unused bit of 10 gives MSB 9 and sign 10.
                            DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit - 1
                            DataItemEntry.SIGN = DataItemEntry.MSB + 1

                        Case CONVERSION_TYPE.USB

                            txtWeight.Enabled = True
                            cboPositive.Enabled = False
                            cboNegative.Enabled = False
                            DataItemEntry.SIGN = 0
                            DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit

                        Case CONVERSION_TYPE.BCD_NO_SIGN

                            txtWeight.Enabled = False
                            cboPositive.Enabled = False
                            cboNegative.Enabled = False
                            DataItemEntry.SIGN = 0
                            DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit

                        Case CONVERSION_TYPE.BCD_SSM_SIGN

                            txtWeight.Enabled = False
                            cboPositive.Enabled = True
                            cboNegative.Enabled = True
                            DataItemEntry.SIGN = 0
                            DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit

                    End Select

                Case CONVERSION_TYPE.DISCRETE, CONVERSION_TYPE.ENUMERATED_LIST

                    cboUnits.Enabled = False
                    pnlConversionValues.Visible = True
                    pnlConversionProperties.Visible = False

                    DataItemEntry.SIGN = 0
                    ' List types start one bit long with the length fixed; CalcEnumListDataLength
                    ' below widens the length from how many names are filled in.
                    DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBitAfterLastUsedBit
                    DataItemEntry.DataLength = 1
                    DataItemEntry.FixedDataLength = True

                    ' The grid is built only once; RefreshEnumGrid reloads its rows each time a
                    ' list type is picked.
                    InitialiseEnumGrid()

                    If cboConversionType.SelectedItem.Type = CONVERSION_TYPE.DISCRETE Then
                        ' Discrete gets two rows (IDs 0 and 1) and Enumerated List gets 32 rows
                        ' (IDs 0 to 31).
                        RefreshEnumGrid(2)
                    Else
                        RefreshEnumGrid(32)
                    End If

                    ' With every name blank the length stays at the 1 set above.
                    CalcEnumListDataLength()

                Case CONVERSION_TYPE.HEX, CONVERSION_TYPE.DECIMAL, CONVERSION_TYPE.RAW_BINARY

                    cboUnits.Enabled = False
                    pnlConversionValues.Visible = False
                    pnlConversionProperties.Visible = False

                    DataItemEntry.SIGN = 0
                    DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit
                    DataItemEntry.FillDataLengthFromMSB()

                Case Else

                    cboUnits.Enabled = False
                    pnlConversionValues.Visible = False
                    pnlConversionProperties.Visible = False

                    DataItemEntry.SIGN = 0
                    ' Fixed formats always start at bit 12 with a length set by the type. A type
                    ' not listed here keeps the previous length.
                    DataItemEntry.MSB = 12

                    Data = cboConversionType.SelectedItem.Type

                    Select Case Data

                        Case CONVERSION_TYPE.ARINC_717
                            DataItemEntry.DataLength = 21

                        Case CONVERSION_TYPE.ARINC_717_LONG
                            DataItemEntry.DataLength = 21

                        Case CONVERSION_TYPE.BIT_18
                            DataItemEntry.DataLength = 12

                        Case CONVERSION_TYPE.BIT_14
                            DataItemEntry.DataLength = 12

                        Case CONVERSION_TYPE.PLUS_100, CONVERSION_TYPE.DATE_YEAR_ARINC_717

                            DataItemEntry.DataLength = 15

                        Case CONVERSION_TYPE.BCD_TIME, CONVERSION_TYPE.DATE

                            DataItemEntry.DataLength = 19

                        Case CONVERSION_TYPE.TIME

                            DataItemEntry.DataLength = 17

                    End Select

                    DataItemEntry.FixedDataLength = True

            End Select

            txtLength.Enabled = Not (DataItemEntry.FixedDataLength)
            txtSign.Enabled = (DataItemEntry.SIGN <> 0)

            ' Recomputed last so the range labels reflect the new MSB, sign and length together.
            UpdateMinMaxValues()

        End Sub

        ''' <summary>
        ''' One handler for both events; it rereads both positions from the control instead of using
        ''' Pos.
        ''' </summary>
        Private Sub DataItemEntry_LSBChanged(ByVal Pos As Integer) Handles DataItemEntry.MSBChanged, DataItemEntry.LSBChanged
            txtMSBPos.Text = DataItemEntry.MSB
            lblLSBPos.Text = DataItemEntry.LSB
        End Sub

        Private Sub DataItemEntry_SIGNChanged(ByVal Pos As Integer) Handles DataItemEntry.SIGNChanged
            txtSign.Text = DataItemEntry.SIGN
        End Sub

        ''' <summary>
        ''' The range and the LSB weight depend on the length, so both are redrawn here too.
        ''' </summary>
        Private Sub DataItemEntry_DataLengthChanged(ByVal Length As Integer) Handles DataItemEntry.DataLengthChanged
            txtLength.Text = DataItemEntry.DataLength
            UpdateMinMaxValues()
        End Sub

        ''' <summary>
        ''' Shared by the weight and precision boxes, so the labels follow every keystroke in either
        ''' box.
        ''' </summary>
        Private Sub txtWeight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWeight.TextChanged, txtPrecision.TextChanged
            UpdateMinMaxValues()
        End Sub

        ''' <summary>
        ''' Setting Handled to True throws the key away; LimitEntry decides this from the current
        ''' text and the key.
        ''' </summary>
        Private Sub txtWeight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWeight.KeyPress
            e.Handled = LimitEntry(txtWeight.Text, e.KeyChar, False, True)
        End Sub

        ''' <summary>
        ''' A True Cancel keeps focus in the box; the labels are redrawn either way.
        ''' </summary>
        Private Sub txtWeight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWeight.Validating
            e.Cancel = NotWithinRange(sender, "MSB Weight", _WEIGHT_MIN, _WEIGHT_MAX, _WEIGHT_DEFAULT)
            UpdateMinMaxValues()
        End Sub

        Private Sub txtPrecision_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrecision.KeyPress

            ' Once two characters are present, every key except backspace (character code 8) is
            ' thrown away, so the box holds at most two characters.
            If txtPrecision.Text.Length > 1 And Not Asc(e.KeyChar) = 8 Then
                e.Handled = True
            Else : e.Handled = LimitEntry(txtPrecision.Text, e.KeyChar, True, True)
            End If

        End Sub

        Private Sub txtPrecision_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrecision.Validating
            e.Cancel = NotWithinRange(sender, "Precision", _PRECISION_MIN, _PRECISION_MAX, _PRECISION_DEFAULT)
            UpdateMinMaxValues()
        End Sub

        ''' <summary>
        ''' Column 0 holds the read-only ID, so the current cell is always moved to the name column
        ''' (1) of the same row before the length is recalculated.
        ''' </summary>
        Private Sub grdEnumList_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEnumList.CurrentCellChanged

            Dim Cell As DataGridCell = New DataGridCell(grdEnumList.CurrentCell.RowNumber, 1)

            grdEnumList.CurrentCell = Cell
            CalcEnumListDataLength()

        End Sub

        ''' <summary>
        ''' Hovering over an ID cell shows that row's ID after Main.ToBinary as the tooltip;
        ''' anywhere else the tooltip is cleared.
        ''' </summary>
        Private Sub grdEnumList_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdEnumList.MouseMove

            Dim hti As System.Windows.Forms.DataGrid.HitTestInfo

            hti = grdEnumList.HitTest(e.X, e.Y)

            If Not (hti.Row = -1) And hti.Column = 0 Then
                ttpProperties.SetToolTip(grdEnumList, Main.ToBinary(dsEnumList.Tables("ListItem").Rows(hti.Row).Item("ID"), 0, False))

            Else
                ttpProperties.SetToolTip(grdEnumList, "")
            End If

        End Sub

        Private Sub grdEnumList_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEnumList.Leave

            CalcEnumListDataLength()

        End Sub

        ''' <summary>
        ''' Key filtering for the MSB, length and sign boxes; their Validating handlers check the
        ''' range against limits that DataItemEntry reports.
        ''' </summary>
        Private Sub txtMSBPos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMSBPos.KeyPress

            e.Handled = LimitEntry("MSB Position", e.KeyChar, True, True)

        End Sub

        Private Sub txtLength_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLength.KeyPress

            e.Handled = LimitEntry("Data Length", e.KeyChar, True, True)

        End Sub

        Private Sub txtSign_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSign.KeyPress

            e.Handled = LimitEntry("Sign Position", e.KeyChar, True, True)

        End Sub

        ''' <summary>
        ''' A value in range is written to the control and then read back, so the box always shows
        ''' what the control holds after the write.
        ''' </summary>
        Private Sub txtMSBPos_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMSBPos.Validating

            e.Cancel = NotWithinRange(sender, "MSB Position", DataItemEntry.MinMSBPosition, DataItemEntry.MaxMSBPosition, _MSBPOS_DEFAULT)

            If e.Cancel = False Then

                DataItemEntry.MSB = Val(txtMSBPos.Text)
                txtMSBPos.Text = DataItemEntry.MSB

            End If

        End Sub

        Private Sub txtMSBPos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMSBPos.GotFocus

            ' CByte needs the box to hold a number from 0 to 255, or it raises an exception.
            _MSBPOS_DEFAULT = CByte(txtMSBPos.Text)

        End Sub

        Private Sub txtLength_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLength.Validating

            ' The length may run from 1 up to whatever DataItemEntry.MaxLength allows for the
            ' current layout.
            e.Cancel = NotWithinRange(sender, "Data Length", 1, DataItemEntry.MaxLength, _LENGTH_DEFAULT)

            If e.Cancel = False Then

                DataItemEntry.DataLength = Val(txtLength.Text)
                txtLength.Text = DataItemEntry.DataLength

            End If

        End Sub

        Private Sub txtLength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLength.GotFocus

            _LENGTH_DEFAULT = CByte(txtLength.Text)

        End Sub

        Private Sub txtSign_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSign.Validating

            ' Mono validates every box as the form closes, disabled ones too: a disabled box holds no sign.
            e.Cancel = txtSign.Enabled AndAlso NotWithinRange(sender, "Sign Position", DataItemEntry.MinSIGNPosition, DataItemEntry.MaxSIGNPosition, _SIGNPOS_DEFAULT)

            ' Also reached for a disabled box, whose text is written back to SIGN.
            If e.Cancel = False Then

                DataItemEntry.SIGN = Val(txtSign.Text)
                txtSign.Text = DataItemEntry.SIGN

            End If

        End Sub

        Private Sub txtSign_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSign.GotFocus

            _SIGNPOS_DEFAULT = CByte(txtSign.Text)

        End Sub

        ''' <summary>
        ''' Enter moves down one row in the same column and wraps from the last row to row 0; in a
        ''' 32-row list, Enter on row 31 goes to row 0.
        ''' </summary>
        Private Sub grdEnumList_EnterPressed() Handles grdEnumList.EnterPressed

            If (grdEnumList.CurrentCell.RowNumber = dvEnumList.Count - 1) Then
                grdEnumList.CurrentCell = New DataGridCell(0, grdEnumList.CurrentCell.ColumnNumber)
            Else
                grdEnumList.CurrentCell = New DataGridCell(grdEnumList.CurrentCell.RowNumber + 1, grdEnumList.CurrentCell.ColumnNumber)
            End If

        End Sub

#Region " Trigger Grid "

        Private Sub grdTriggers_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTriggers.CurrentCellChanged
            SetCurrentCell()
        End Sub

        Private Sub lstDropDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.Leave
            lstDropDown.Visible = False
        End Sub

        ''' <summary>
        ''' The list is as tall as its item count plus one, but never taller than seven items; with
        ''' the six comparators that is seven item heights. The button's Tag holds the cell bounds
        ''' in grid coordinates, which are converted through screen coordinates into grpTriggers
        ''' coordinates so the list opens just below the cell at the same width.
        ''' </summary>
        Private Sub btnDropDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDropDown.Click

            Dim iHeight As Integer
            Dim P As Point

            If lstDropDown.Items.Count > 7 Then iHeight = lstDropDown.ItemHeight * 7 Else iHeight = lstDropDown.ItemHeight * (lstDropDown.Items.Count + 1)
            P = grpTriggers.PointToClient(grdTriggers.PointToScreen(New Point(sender.tag.x, sender.tag.y)))
            lstDropDown.SetBounds(P.X, (P.Y + sender.tag.Height), sender.tag.Width, iHeight)
            lstDropDown.Visible = True
            lstDropDown.Focus()

        End Sub

        ''' <summary>
        ''' Blank fields get defaults before the comparator is written, so the row has all three
        ''' fields and OnSave keeps it; choosing "&gt;" on an empty row gives "&gt;", 0.0 and
        ''' "&lt;enter event description&gt;".
        ''' </summary>
        Private Sub lstDropDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.SelectedIndexChanged

            ' Set Focus to grid and set the comparitor item
            grdTriggers.Focus()
            _CurTriggerRow.BeginEdit()

            If IsDBNull(_CurTriggerRow.Item("Comparitor")) Then
                _CurTriggerRow.Item("Comparitor") = "="
            End If

            If IsDBNull(_CurTriggerRow.Item("Value")) Then
                _CurTriggerRow.Item("Value") = 0.0
            End If

            If IsDBNull(_CurTriggerRow.Item("Text")) Then
                _CurTriggerRow.Item("Text") = "<enter event description>"
            End If

            _CurTriggerRow.Item("Comparitor") = lstDropDown.SelectedItem

            _CurTriggerRow.EndEdit()

            lstDropDown.Visible = False

        End Sub

        Private Sub grdTriggers_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTriggers.Scroll
            RepositionDropDownButton()
        End Sub

        ''' <summary>
        ''' Clearing all three fields makes OnSave skip the row, which is how a trigger is removed.
        ''' </summary>
        Private Sub grdTriggers_DeletePressed() Handles grdTriggers.DeletePressed

            ' Set item to NULL if first column selected
            If grdTriggers.CurrentCell.ColumnNumber = 0 Then
                _CurTriggerRow.Item("Comparitor") = DBNull.Value
                _CurTriggerRow.Item("Value") = DBNull.Value
                _CurTriggerRow.Item("Text") = DBNull.Value
            End If

        End Sub

        Private Sub grdTriggers_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTriggers.GotFocus
            SetCurrentCell()
        End Sub

#End Region

#End Region

#Region " Private Functions "

        ''' <summary>
        ''' Fills the combo with 19 types in a fixed order, marks the bits used by the other visible
        ''' items of the same word, selects the item's type and loads its value fields. Selecting
        ''' the type fires cboConversionType_SelectedIndexChanged, which sets default positions;
        ''' LoadProperties then replaces them with the saved ones.
        ''' </summary>
        Private Sub SetProperties()

            Dim Item As Zeus_Hardware.A717.DataItem
            Dim Tmr As Integer

            With cboConversionType
                .Items.Add(New ConversionItem("2's Complement", CONVERSION_TYPE.TWOS_COMPLIMENT))
                .Items.Add(New ConversionItem("Signed Binary", CONVERSION_TYPE.BINARY))
                .Items.Add(New ConversionItem("Unsigned Binary", CONVERSION_TYPE.USB))
                .Items.Add(New ConversionItem("BCD (No Sign)", CONVERSION_TYPE.BCD_NO_SIGN))
                .Items.Add(New ConversionItem("BCD (SSM Sign)", CONVERSION_TYPE.BCD_SSM_SIGN))
                .Items.Add(New ConversionItem("Discrete", CONVERSION_TYPE.DISCRETE))
                .Items.Add(New ConversionItem("Enumerated List", CONVERSION_TYPE.ENUMERATED_LIST))
                .Items.Add(New ConversionItem("Hex", CONVERSION_TYPE.HEX))
                .Items.Add(New ConversionItem("Decimal", CONVERSION_TYPE.DECIMAL))
                .Items.Add(New ConversionItem("Raw Binary", CONVERSION_TYPE.RAW_BINARY))
                .Items.Add(New ConversionItem("LAT Sign", CONVERSION_TYPE.ARINC_717))
                .Items.Add(New ConversionItem("LONG Sign", CONVERSION_TYPE.ARINC_717_LONG))
                .Items.Add(New ConversionItem("Bit 18 = 0.05", CONVERSION_TYPE.BIT_18))
                .Items.Add(New ConversionItem("Bit 14 = 0.5", CONVERSION_TYPE.BIT_14))
                .Items.Add(New ConversionItem("+100", CONVERSION_TYPE.PLUS_100))
                .Items.Add(New ConversionItem("Date/Flight Leg", CONVERSION_TYPE.DATE_YEAR_ARINC_717))
                .Items.Add(New ConversionItem("BCD Time", CONVERSION_TYPE.BCD_TIME))
                .Items.Add(New ConversionItem("BIN Time", CONVERSION_TYPE.TIME))
                .Items.Add(New ConversionItem("Date", CONVERSION_TYPE.DATE))
            End With

            With DataItemEntry
                .BitFieldLabel = "Word " & _DataItem.Word.Number
                .EntryType = BitEntry.BitEntryType.ARINC717

                For Each Item In _DataItem.Word.DataItems
                    ' The item being edited and hidden items are left out, so only the other
                    ' visible items count as used bits.
                    If (Item IsNot _DataItem) And Item.Visible = True Then
                        DataItemEntry.SetUsedBits(True, Item.MSBPos, Item.Length)
                        ' Each other item's sign position is marked as one used bit too.
                        DataItemEntry.SetUsedBits(True, Item.SignPos, 1)
                    End If
                Next

            End With

            lblNumber.Text = _DataItem.Number()
            lblWord.Text = Format(_DataItem.Word.Number, "000") & " " & _DataItem.Word.Name

            ' If no entry matches, nothing is selected, the type handler never runs, and
            ' UpdateMinMaxValues returns early.
            For Tmr = 0 To cboConversionType.Items.Count - 1
                If _DataItem.ConversionType = cboConversionType.Items(Tmr).Type Then
                    cboConversionType.SelectedIndex = Tmr
                    Exit For
                End If
            Next

            ' These are set after the type is selected; each TextChanged on weight and precision
            ' redraws the range labels.
            cboUnits.Text = _DataItem.Units
            txtWeight.Text = _DataItem.MSBWeight
            txtPrecision.Text = _DataItem.Precision
            cboPositive.Text = _DataItem.PositivePrefix
            cboNegative.Text = _DataItem.NegativePrefix
            DataItemEntry.DataLength = _DataItem.Length

            ctlRuntimeWord.DataItem = _DataItem
            ctlRuntimeWord.RefreshDisplay()

            ' The runtime word display is active only in EDIT_RUNTIME mode.
            If EditMode <> EDIT_MODE.EDIT_RUNTIME Then
                ctlRuntimeWord.SetActive(False)
            End If

            InitialiseTriggerGrid()

        End Sub

        ''' <summary>
        ''' Copies the current layout and value fields into the shared Convert settings, then asks
        ''' GetRange for minimum and maximum strings, where a return of 0 means success. Each string
        ''' is cut one character at a time until it fits its label with a 10-pixel margin. A cut
        ''' string gets "...", and the full text goes into the tooltip.
        ''' </summary>
        Private Sub UpdateMinMaxValues()

            Dim LSBWeight As String
            Dim BitCount As Long
            Dim Min, Max As String
            Dim Text As String

            If cboConversionType.SelectedItem Is Nothing Then Exit Sub
            Dim G As Graphics = Me.CreateGraphics

            ' Convert is configured through shared fields, so all of them must be set before
            ' GetRange runs.
            Zeus_Hardware.Data.Convert.MSB_Pos = DataItemEntry.MSB
            Zeus_Hardware.Data.Convert.Length = DataItemEntry.DataLength
            Zeus_Hardware.Data.Convert.MSB_Weight = Val(txtWeight.Text)
            Zeus_Hardware.Data.Convert.Precision = Val(txtPrecision.Text)

            Zeus_Hardware.Data.Convert.Positive = cboPositive.Text
            Zeus_Hardware.Data.Convert.Negative = cboNegative.Text

            If Zeus_Hardware.Data.Convert.GetRange(cboConversionType.SelectedItem.Type, Min, Max) = 0 Then

                ' Check Min Not Truncated
                Text = Min

                While G.MeasureString(Text, lblMinimum.Font).Width + 10 > lblMinimum.Width
                    Text = Mid(Text, 1, Text.Length - 1)
                End While

                If Not Text = Min Then
                    Text &= "..."
                End If

                lblMinimum.Text = Trim(Text)
                ttpProperties.SetToolTip(lblMinimum, Min)

                ' Check Max Not Truncated
                Text = Max

                While G.MeasureString(Text, lblMaximum.Font).Width + 10 > lblMaximum.Width
                    Text = Mid(Text, 1, Text.Length - 1)
                End While

                If Not Text = Max Then
                    Text &= "..."
                End If

                lblMaximum.Text = Trim(Text)
                ttpProperties.SetToolTip(lblMaximum, Max)

            Else
                ' Any non-zero return from GetRange shows an error marker in both labels.
                lblMinimum.Text = "!ERROR!"
                ttpProperties.SetToolTip(lblMinimum, "You current conversion properties are invalid...")
                lblMaximum.Text = "!ERROR!"
                ttpProperties.SetToolTip(lblMaximum, "You current conversion properties are invalid...")

            End If

            ' Calculate LSB Weight
            BitCount = CInt(Val(txtLength.Text)) - 1
            ' LSB weight = MSB weight / 2^(length − 1); weight 2048 with length 12 gives 2048 /
            ' 2048 = 1, and length 1 gives 2048.
            LSBWeight = Val(txtWeight.Text) / (2 ^ BitCount)

            ' A zero result, such as from an empty or zero weight, leaves the LSB weight label
            ' blank.
            If LSBWeight = "0" Then LSBWeight = ""

            ' Check LSB Not Truncated
            Text = LSBWeight

            While G.MeasureString(Text, lblMinimum.Font).Width + 10 > lblMinimum.Width
                Text = Mid(Text, 1, Text.Length - 1)
            End While

            If Not Text = LSBWeight Then
                Text = Text & "..."
            End If

            lblLSBWeight.Text = Trim(Text)
            ttpProperties.SetToolTip(lblLSBWeight, LSBWeight)

            ' The Graphics object made at the start is used only to measure text, and is released
            ' here.
            G.Dispose()

        End Sub

#Region " Enumerated List Set Up "

        ''' <summary>
        ''' Builds a ListItem table with an Int16 ID and a string ItemName, bound through a view
        ''' that forbids adding and deleting rows, so only RefreshEnumGrid sets the number of rows.
        ''' The ID column is 24 pixels wide and read-only; the name column is 160.
        ''' </summary>
        Private Sub InitialiseEnumGrid()

            Dim dtListItem As DataTable
            Dim dgcID As DataColumn
            Dim dgcListItem As DataColumn
            Dim dgts As DataGridTableStyle

            If _GridInitialised Then Return
            dsEnumList = New System.Data.DataSet("EnumList")

            dtListItem = dsEnumList.Tables.Add("ListItem")

            dgcID = dtListItem.Columns.Add("ID", Type.GetType("System.Int16"))
            dgcListItem = dtListItem.Columns.Add("ItemName", Type.GetType("System.String"))

            dvEnumList = New DataView(dtListItem)
            dvEnumList.AllowDelete = False
            dvEnumList.AllowNew = False

            dgts = New DataGridTableStyle()
            dgts.PreferredColumnWidth = 25
            dgts.RowHeadersVisible = False
            dgts.MappingName = dtListItem.TableName

            grdEnumList.TableStyles.Add(dgts)
            grdEnumList.DataSource = dvEnumList

            dgts.GridColumnStyles(0).Width = 24
            dgts.GridColumnStyles(0).ReadOnly = True
            dgts.GridColumnStyles(1).Width = 160

            _GridInitialised = True

        End Sub

        ''' <summary>
        ''' Reloads NoGridLines rows, setting each ID to its row index and each name to the matching
        ''' entry of the semicolon-separated Tag, or blank where there is none. A tag of "Off;On"
        ''' with 32 rows fills rows 0 and 1, leaves 2 to 31 blank, and drops any tag entries past
        ''' the last row.
        ''' </summary>
        Private Sub RefreshEnumGrid(ByVal NoGridLines As Long)

            Dim Items(1) As Object
            Dim Tmr As Integer
            Dim dtListItem As DataTable = dsEnumList.Tables("ListItem")
            Dim Data() As String

            ' Mono's grid ignores every click once rows come into its empty list while bound.
            grdEnumList.DataSource = Nothing
            ' Rows are rebuilt from scratch, so names typed since the last save are replaced by
            ' the Tag's contents.
            dtListItem.Clear()

            If (grdEnumList.Tag <> "") Then
                ' Split tag
                Data = grdEnumList.Tag.Split(";")
            End If

            For Tmr = 0 To NoGridLines - 1
                Items(0) = Tmr
                If (Data) IsNot Nothing Then
                    If Data.Length > Tmr Then
                        Items(1) = Data(Tmr)
                    Else : Items(1) = ""
                    End If
                Else
                    Items(1) = ""
                End If
                ' The True argument accepts each loaded row at once, so the rows start unchanged.
                dtListItem.LoadDataRow(Items, True)
            Next
            ' Bound again only after every row is loaded.
            grdEnumList.DataSource = dvEnumList

        End Sub

        ''' <summary>
        ''' Commits any edit still open in the name column, then joins every name with ";".
        ''' Semicolons are removed from inside names so that splitting on load puts each name back
        ''' in its own row. Trailing separators are then trimmed, so "Off", "On" and 30 blanks
        ''' become "Off;On", while "A", "", "C" stays "A;;C".
        ''' </summary>
        Private Function GetEnumList() As String

            Dim strList As String = ""
            Dim dtListItem As DataTable
            Dim Rows() As DataRow
            Dim Row As DataRow

            grdEnumList.EndEdit(grdEnumList.TableStyles(0).GridColumnStyles(1), grdEnumList.CurrentCell.RowNumber, False)

            If dsEnumList IsNot Nothing Then

                dtListItem = dsEnumList.Tables("ListItem")
                Rows = dtListItem.Select

                For Each Row In Rows
                    strList &= Replace(Row.Item("ItemName"), ";", "") & ";"
                Next

                If Rows.Length > 0 Then
                    While strList.Substring(strList.Length - 1, 1) = ";"
                        strList = strList.Substring(0, strList.Length - 1)
                        ' Stops once everything is removed, because Substring on an empty string
                        ' would fail; an all-blank list saves as "".
                        If strList = "" Then Exit While
                    End While
                End If

            End If

            Return strList

        End Function

        ''' <summary>
        ''' Sets the length to the fewest bits whose count of codes covers the last named row.
        ''' LastUsedBit is that row's 1-based position, and the loop doubles Tmr until it reaches
        ''' it; a last name in the fifth row gives 1, 2, 4, 8 and so 3 bits, and a full 32-row list
        ''' gives 5.
        ''' </summary>
        Private Sub CalcEnumListDataLength()

            Dim Tmr As Integer
            Dim NoBits As Integer
            Dim LastUsedBit As Integer
            Dim Row As DataRow
            Dim Rows() As DataRow

            If dsEnumList IsNot Nothing Then

                NoBits = 1
                Rows = (dsEnumList.Tables("ListItem")).Select

                For Each Row In Rows
                    If Not (Row.Item("ItemName") = "") Then
                        LastUsedBit = NoBits
                    End If
                    NoBits += 1
                Next

                NoBits = 0
                Tmr = 1
                While LastUsedBit > Tmr
                    NoBits += 1
                    Tmr *= 2
                End While

                ' With no names, or only the first row named, NoBits is 0 and the length is left
                ' unchanged.
                If NoBits > 0 Then
                    ' The length is unlocked just long enough to write it, then fixed again.
                    DataItemEntry.FixedDataLength = False
                    DataItemEntry.DataLength = NoBits
                    DataItemEntry.FixedDataLength = True

                End If

            End If

        End Sub

#End Region

#Region " Trigger Grid Set Up "

        ''' <summary>
        ''' Builds a table with Comparitor, Value and Text columns and always exactly 16 rows,
        ''' filling them from the item's first 16 triggers and leaving the rest null. The comparator
        ''' column is read-only in the grid and is chosen through the drop-down button instead.
        ''' Width changes on any column move the button.
        ''' </summary>
        Private Sub InitialiseTriggerGrid()

            Dim dtFormat As System.Data.DataTable
            Dim dgcTrigger As System.Data.DataColumn
            Dim dgcTriggerValue As System.Data.DataColumn
            Dim dgcMessage As System.Data.DataColumn
            Dim drv As DataRowView
            Dim dataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
            Dim Tmr As Integer
            Dim tbCol As DataGridTextBoxColumn

            ' Create data set
            grdTriggers.AllowColumnHeaderMouseDown = False
            dsFormats = New System.Data.DataSet("Triggers")

            ' Add format table to data set
            dtFormat = dsFormats.Tables.Add("Trigger")

            dgcTrigger = dtFormat.Columns.Add("Comparitor", Type.GetType("System.String"))
            dgcTriggerValue = dtFormat.Columns.Add("Value", Type.GetType("System.Double"))
            dgcMessage = dtFormat.Columns.Add("Text", Type.GetType("System.String"))

            ' Create Data View & row
            dvFormats = New System.Data.DataView(dtFormat)

            ' Add all triggers
            For Tmr = 0 To 15

                ' Rows are added through the view before AllowNew is turned off below, which fixes
                ' the count at 16.
                drv = dvFormats.AddNew

                If _DataItem.Triggers.Count > Tmr Then

                    ' The stored comparator passes through GetComparitorString before being shown.
                    drv.Item("Comparitor") = GetComparitorString(_DataItem.Triggers(Tmr).Comparitor)
                    drv.Item("Value") = _DataItem.Triggers(Tmr).ComparitorValue
                    drv.Item("Text") = _DataItem.Triggers(Tmr).Text

                End If
                drv.EndEdit()

            Next

            ' Add cells for each format item and initialise
            dvFormats.AllowDelete = False
            dvFormats.AllowNew = False
            dataGridTableStyle1 = New DataGridTableStyle()
            dataGridTableStyle1.PreferredColumnWidth = 25
            dataGridTableStyle1.RowHeadersVisible = False
            dataGridTableStyle1.MappingName = dtFormat.TableName

            ' Set table style and data source for grid.
            grdTriggers.TableStyles.Add(dataGridTableStyle1)
            grdTriggers.DataSource = dvFormats

            dataGridTableStyle1.GridColumnStyles(0).Width = 40
            dataGridTableStyle1.GridColumnStyles(0).ReadOnly = True
            dataGridTableStyle1.GridColumnStyles(0).NullText = ""
            AddHandler dataGridTableStyle1.GridColumnStyles(0).WidthChanged, AddressOf grdTriggers_ColumnWidthChanged
            dataGridTableStyle1.GridColumnStyles(1).Width = 50
            dataGridTableStyle1.GridColumnStyles(1).ReadOnly = False
            dataGridTableStyle1.GridColumnStyles(1).NullText = ""
            AddHandler dataGridTableStyle1.GridColumnStyles(1).WidthChanged, AddressOf grdTriggers_ColumnWidthChanged
            dataGridTableStyle1.GridColumnStyles(2).Width = 160
            dataGridTableStyle1.GridColumnStyles(2).ReadOnly = False
            dataGridTableStyle1.GridColumnStyles(2).NullText = ""
            AddHandler dataGridTableStyle1.GridColumnStyles(2).WidthChanged, AddressOf grdTriggers_ColumnWidthChanged

            tbCol = CType(dataGridTableStyle1.GridColumnStyles(1), System.Windows.Forms.DataGridTextBoxColumn)
            ' The editor of column 1 is watched so HideGridTextBox can hide it while the drop-down
            ' button is showing.
            AddHandler tbCol.TextBox.VisibleChanged, AddressOf HideGridTextBox

            ' Setup lstbox/button
            btnDropDown.BackColor = grdTriggers.HeaderBackColor
            ' The button lives inside the grid so it can use cell bounds directly; sorting is
            ' turned off because table rows are found by grid row number.
            grdTriggers.Controls.Add(btnDropDown)
            grdTriggers.AllowSorting = False

        End Sub

        ''' <summary>
        ''' Maps the grid's current row number onto the table's rows in table order, which holds
        ''' only because sorting, adding and deleting are all turned off. It then moves the
        ''' drop-down button to the new cell.
        ''' </summary>
        Private Sub SetCurrentCell()

            Dim Rows() As DataRow

            Rows = dsFormats.Tables("Trigger").Select

            If Rows.Length > 0 Then
                _CurTriggerRow = Rows(grdTriggers.CurrentCell.RowNumber)
            End If

            RepositionDropDownButton()

        End Sub

        Private Sub HideGridTextBox(ByVal sender As Object, ByVal e As System.EventArgs)

            If btnDropDown.Visible Then
                '...this prevent a flicker when moving from the left column to the right column
                sender.visible = False
            End If

        End Sub

        Private Sub grdTriggers_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            ' Reposition button if necessary
            If btnDropDown.Visible Then
                RepositionDropDownButton()
            End If

        End Sub

        ''' <summary>
        ''' Hides the button and list, then shows the button again only on a comparator cell below
        ''' the header. The button is a square as tall as the cell, sitting at the cell's right
        ''' edge; a cell at X 0, 40 wide and 18 high gives an 18×18 button at X 22. The comparator
        ''' list is rebuilt with the six symbols each time.
        ''' </summary>
        Private Sub RepositionDropDownButton()

            Dim bounds As Drawing.Rectangle

            ' A read-only grid, or one with no visible rows, gets no button.
            If grdTriggers.ReadOnly Or grdTriggers.VisibleRowCount = 0 Then
                Exit Sub
            End If

            bounds = grdTriggers.GetCellBounds(grdTriggers.CurrentCell.RowNumber, grdTriggers.CurrentCell.ColumnNumber)

            btnDropDown.Visible = False
            lstDropDown.Visible = False

            ' The first row starts 19 pixels down under Mono, whose column header is lower.
            If bounds.Y > 15 And grdTriggers.CurrentCell.ColumnNumber = 0 Then

                btnDropDown.Visible = True
                btnDropDown.BringToFront()

                lstDropDown.Items.Clear()
                lstDropDown.Items.Add("=")
                lstDropDown.Items.Add("!=")
                lstDropDown.Items.Add(">=")
                lstDropDown.Items.Add("<=")
                lstDropDown.Items.Add(">")
                lstDropDown.Items.Add("<")

                ' Saved so btnDropDown_Click can place the list under this cell.
                btnDropDown.Tag = bounds
                btnDropDown.SetBounds(bounds.X + bounds.Width - bounds.Height, bounds.Y, bounds.Height, bounds.Height)

            End If

        End Sub

#End Region


#End Region

#Region " Abstract Functions Implementation "

        ''' <summary>
        ''' Set-up for a new item. Item 0 takes the word's name, or "Word " plus the word if that
        ''' name is empty. Any later item copies the enum names, conversion type and value fields of
        ''' the item just before it, so it needs DataItems(Number − 1) to exist.
        ''' </summary>
        Protected Overrides Sub InitialiseProperties()

            Dim Tmr As Integer

            If _DataItem.Number = 0 Then
                If _DataItem.Word.Name = "" Then
                    Me.ItemName = "Word " & _DataItem.Word.ToString()
                Else : Me.ItemName = _DataItem.Word.Name
                End If
            End If

            SetProperties()

            ' Populate values from previous data item
            If _DataItem.Number > 0 Then

                Dim Item As Zeus_Hardware.A717.DataItem
                Item = _DataItem.Word.DataItems(_DataItem.Number - 1)

                ' The Tag is set before the type is selected, so a list type loads the previous
                ' item's names into the grid.
                grdEnumList.Tag = Item.EnumText

                With cboConversionType

                    For Tmr = 0 To cboConversionType.Items.Count - 1
                        If Item.ConversionType = cboConversionType.Items(Tmr).Type Then
                            cboConversionType.SelectedIndex = Tmr
                            Exit For
                        End If
                    Next

                End With

                txtWeight.Text = Item.MSBWeight
                cboUnits.Text = Item.Units
                txtPrecision.Text = Item.Precision
                cboPositive.Text = Item.PositivePrefix
                cboNegative.Text = Item.NegativePrefix

            End If

        End Sub

        ''' <summary>
        ''' Set-up for an existing item. The enum Tag is set before SetProperties so that selecting
        ''' the saved type loads the saved names. The saved positions and length are written after
        ''' it, replacing the defaults chosen by the type handler.
        ''' </summary>
        Protected Overrides Sub LoadProperties()

            Me.ItemName = _DataItem.Name
            grdEnumList.Tag = _DataItem.EnumText
            ctlNotes.Comment = _DataItem.Comment

            SetProperties()

            With DataItemEntry
                .SIGN = _DataItem.SignPos
                .MSB = _DataItem.MSBPos
                .SIGN = _DataItem.SignPos
                .DataLength = _DataItem.Length
            End With

            chkEnableTriggers.Checked = _DataItem.TriggersEnabled

        End Sub

        ''' <summary>
        ''' Makes the format and trigger groups read-only through MakeReadOnly.
        ''' </summary>
        Protected Overrides Sub DisableRestrictedControls()

            MakeReadOnly(grpDataItemFormat)
            MakeReadOnly(grpTriggers)

        End Sub

        ''' <summary>
        ''' Asks before saving an overlapping item; answering No sets Cancel and returns before any
        ''' field is written. The enum text is written only for list types, so other types keep
        ''' their earlier EnumText. Triggers are rebuilt from the grid rows, in grid order, that
        ''' have all three fields.
        ''' </summary>
        Protected Overrides Sub OnSave(ByRef Cancel As Boolean)

            Dim Tmr As Integer
            Dim drv As DataRowView
            Dim Trigger As Zeus_Hardware.Data.Trigger

            If DataItemEntry.Overlapped Then

                If MsgBox("This data item has overlapped an existing data item, are you sure you want to do this?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Overlapped Data Item") = MsgBoxResult.No Then
                    Cancel = True
                    Exit Sub
                End If

            End If

            _DataItem.Name = Me.ItemName
            _DataItem.ConversionType = cboConversionType.SelectedItem.Type

            _DataItem.Units = cboUnits.Text
            ' CType on the text raises an exception if the box does not hold a number.
            _DataItem.MSBWeight = CType(txtWeight.Text, Double)
            _DataItem.Precision = CType(txtPrecision.Text, Integer)
            _DataItem.PositivePrefix = cboPositive.Text
            _DataItem.NegativePrefix = cboNegative.Text

            ' If Enumerated or Discrete save enumerations
            If _DataItem.ConversionType = CONVERSION_TYPE.ENUMERATED_LIST Or _DataItem.ConversionType = CONVERSION_TYPE.DISCRETE Then
                _DataItem.EnumText = GetEnumList()
            End If

            With DataItemEntry
                _DataItem.MSBPos = .MSB
                _DataItem.SignPos = .SIGN
                _DataItem.Length = .DataLength
            End With

            _DataItem.Comment = ctlNotes.Comment
            _DataItem.TriggersEnabled = chkEnableTriggers.Checked

            ' Update triggers
            _DataItem.Triggers.Clear()

            For Tmr = 0 To 15

                drv = dvFormats.Item(Tmr)

                ' A row with any null field is skipped; this covers untouched rows and rows
                ' cleared with Delete.
                If Not (IsDBNull(drv.Item("Comparitor"))) And Not (IsDBNull(drv.Item("Value"))) And Not (IsDBNull(drv.Item("Text"))) Then

                    ' Create & add trigger
                    Trigger = New Zeus_Hardware.Data.Trigger(_DataItem, GetComparitorValue(drv.Item("Comparitor")), drv.Item("Value"), drv.Item("Text"))
                    _DataItem.Triggers.Add(Trigger)

                End If

            Next

        End Sub

#End Region

    End Class

End Namespace
