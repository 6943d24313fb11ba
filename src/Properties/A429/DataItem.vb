' Property form that edits one ARINC 429 data item held by reference: its conversion type, bit
' position, length, sign bit, number formatting, enumerated names, comment and value triggers.
' LoadProperties (existing item) or InitialiseProperties (new item) fill the controls through
' SetProperties, and OnSave writes them back onto the same object. Choosing a conversion type
' drives the DataItemEntry bit layout, which panels are shown, and the enumerated-list grid.
' UpdateMinMaxValues recomputes the displayed range after each relevant change, using shared
' fields of Zeus_Hardware.Data.Convert. The trigger grid keeps 16 fixed rows in its own DataSet,
' and comparators are picked through a floating button and list that track the current cell.
Imports Zeus_Hardware

Namespace Properties.A429
Public Class DataItem

    ''' <summary>
    ''' The edited item itself, not a copy: OnSave assigns straight onto it, and its Label's
    ''' DataItems collection supplies the sibling items used for bit usage and defaults.
    ''' </summary>
    Private _DataItem As Zeus_Hardware.A429.DataItem

#Region " [Conversion Item Class] "
    'This class not only makes for more readable code, but allows the conversion items to be sorted alphabetically
    'in the conversion list, ensuring that future revisions can be inserted in the correct place, without having
    'to renumber existing enumuration values!
    Private Class ConversionItem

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

        ''' <summary>
        ''' Pairs the text shown in the combo with the CONVERSION_TYPE value stored on the item.
        ''' </summary>
        Public Sub New(ByVal Name As String, ByVal Type As Zeus_Hardware.CONVERSION_TYPE)
            _Name = Name
            _Type = Type
        End Sub

        ''' <summary>
        ''' The combo draws each entry from ToString, so it shows Name while SelectedItem stays the
        ''' whole ConversionItem; handlers read its Type through late binding.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _Name
        End Function

    End Class
#End Region

#Region " [Constructor] "
    ''' <summary>
    ''' Values 0 to 3 equal the tab indexes, so the constructor can assign one directly to
    ''' tabProperty.SelectedIndex.
    ''' </summary>
    Enum TAB_PAGES As Integer
        GENERAL
        STATISTICS
        TRIGGERS
        COMMENT
    End Enum
    Public Sub New(ByVal EditMode As EDIT_MODE, ByVal DataItem As Zeus_Hardware.A429.DataItem, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL) 'Added 24/07/2003

        'Standard Call
        MyBase.New()
        Me.InitializeComponent()

        'Check for errors prior to initialisation
        If DataItem Is Nothing Then
            ' When no item is given, the form is closed before _DataItem or Initialise are
            ' touched, so nothing below runs against a null item.
            Me.ErrorClose(EditMode)
            Exit Sub
        End If

        'Import Reference Copy and Initialise
        _DataItem = DataItem
        ' _DataItem is assigned just before this call so that the item is in place for the
        ' overridden members of this class, which all read it.
        Me.Initialise(EditMode, "Data Item")

        'Indicate Tab Control
        Me.tabProperty.SelectedIndex = Tab 'Added 24/07/2003

        'Set the Control Icon
        Me.ItemIcon = Me.imlIcon.Images(0)

    End Sub
    ''' <summary>
    ''' Hands the edited object to the base form as an untyped Object.
    ''' </summary>
    Public Overrides ReadOnly Property Item() As Object
        Get
            Return Me._DataItem
        End Get
    End Property
#End Region

    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
        ' Moves focus to the first useful control of the new tab; the Triggers tab (index 2) has
        ' no case and keeps the current focus.
        Select Case tabProperty.SelectedIndex
            Case 0
                cboConversionType.Focus()
            Case 1
                btnRefresh.Focus()
            Case 3
                Me.ctlNotes.Focus()
        End Select
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ctlRuntimeLabel.RefreshDisplay()
    End Sub
    ''' <summary>
    ''' Every type change re-lays the bit field from scratch. MSB and SIGN are placed relative to
    ''' bits already used by sibling items, the length is fixed or left editable, and the visible
    ''' panel is switched. Both SetProperties and InitialiseProperties trigger this handler when
    ''' they select a type, and only then write stored or inherited positions over these defaults.
    ''' </summary>
    Private Sub cboConversionType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboConversionType.SelectedIndexChanged

        'Ensure there is an Item Selected
        If cboConversionType.SelectedItem Is Nothing Then Exit Sub

        'Reset Data Length Properties
        DataItemEntry.FixedDataLength = False


        'Handle Change
        Select Case cboConversionType.SelectedItem.Type
            ' Numeric types: the number-formatting panel is shown, the enumerated grid is hidden,
            ' and the length stays editable because FixedDataLength was cleared above.
            Case CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT, CONVERSION_TYPE.BINARY_SIGNED, _
                CONVERSION_TYPE.BINARY_UNSIGNED, CONVERSION_TYPE.BCD_NOSIGN, CONVERSION_TYPE.BCD_SSM

                'Show Number formatting Properties
                cboUnits.Enabled = True
                pnlConversionValues.Visible = False
                pnlConversionProperties.Visible = True
                Select Case cboConversionType.SelectedItem.Type

                    Case CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT, CONVERSION_TYPE.BINARY_SIGNED
                        txtWeight.Enabled = True
                        cboPositive.Enabled = True
                        cboNegative.Enabled = True
                        ' Signed forms put the sign on the first unused bit with the MSB just
                        ' below it. For example, if GetFirstUnusedBit returns 28, then MSB = 27
                        ' and SIGN = 28.
                        DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit - 1
                        DataItemEntry.SIGN = DataItemEntry.MSB + 1
                    Case CONVERSION_TYPE.BINARY_UNSIGNED
                        txtWeight.Enabled = True
                        cboPositive.Enabled = False
                        cboNegative.Enabled = False
                        DataItemEntry.SIGN = 0
                        DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit()
                    Case CONVERSION_TYPE.BCD_NOSIGN
                        txtWeight.Enabled = False
                        cboPositive.Enabled = False
                        cboNegative.Enabled = False
                        DataItemEntry.SIGN = 0
                        DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit()
                    Case CONVERSION_TYPE.BCD_SSM
                        txtWeight.Enabled = False
                        cboPositive.Enabled = True
                        cboNegative.Enabled = True
                        DataItemEntry.SIGN = 0
                        DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit()

                End Select

            ' Discrete and enumerated items start at the first free bit after the highest used
            ' one, with a provisional fixed length of 1 that CalcEnumListDataLength then widens to
            ' fit the named rows.
            Case CONVERSION_TYPE.DISCRETE, CONVERSION_TYPE.ENUMERATED_LIST

                cboUnits.Enabled = False
                pnlConversionValues.Visible = True
                pnlConversionProperties.Visible = False
                DataItemEntry.SIGN = 0
                DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBitAfterLastUsedBit
                DataItemEntry.DataLength = 1
                DataItemEntry.FixedDataLength = True

                'Initialise the Enum List
                InitialiseEnumGrid()
                If cboConversionType.SelectedItem.Type = CONVERSION_TYPE.DISCRETE Then
                    ' A discrete item has two states, so two rows (IDs 0 and 1); an enumerated
                    ' list gets 32 rows.
                    Me.RefreshEnumGrid(2)
                Else
                    Me.RefreshEnumGrid(32)
                End If
                CalcEnumListDataLength()

            ' Raw display types have no scaling and no prefixes, so both panels are hidden and the
            ' length is taken from FillDataLengthFromMSB while staying editable.
            Case CONVERSION_TYPE.HEX, CONVERSION_TYPE.DECIMAL, CONVERSION_TYPE.RAW_BINARY

                cboUnits.Enabled = False
                pnlConversionValues.Visible = False
                pnlConversionProperties.Visible = False
                DataItemEntry.SIGN = 0
                DataItemEntry.MSB = DataItemEntry.GetFirstUnusedBit
                DataItemEntry.FillDataLengthFromMSB()

            ' Each remaining type has its MSB at bit 29 and a preset locked length. A type with no
            ' case below keeps whatever DataLength it already had, but that length is still
            ' locked.
            Case Else ' These are all 32 bit numbers so fill accordingly

                cboUnits.Enabled = False
                pnlConversionValues.Visible = False
                pnlConversionProperties.Visible = False
                DataItemEntry.SIGN = 0
                DataItemEntry.MSB = 29
                Select Case cboConversionType.SelectedItem.Type()
                    Case CONVERSION_TYPE.LAT_SIGN, CONVERSION_TYPE.LONG_SIGN
                        DataItemEntry.DataLength = 21
                    Case CONVERSION_TYPE.INCREMENT_18_BIT
                        DataItemEntry.DataLength = 12
                    Case CONVERSION_TYPE.INCREMENT_14_BIT
                        DataItemEntry.DataLength = 12
                    Case CONVERSION_TYPE.HEADING, CONVERSION_TYPE.DATE_LEG
                        DataItemEntry.DataLength = 15
                    Case CONVERSION_TYPE.BCD_TIME, CONVERSION_TYPE.BCD_DATE
                        DataItemEntry.DataLength = 19
                    Case CONVERSION_TYPE.BINARY_TIME
                        DataItemEntry.DataLength = 17
                End Select
                DataItemEntry.FixedDataLength = True

        End Select

        'Handle Length Properties
        Me.txtLength.Enabled = Not DataItemEntry.FixedDataLength
        Me.txtSign.Enabled = (DataItemEntry.SIGN <> 0)
        ' Min/max depend on the new type and layout, so they are refreshed even when no length
        ' event fired.
        UpdateMinMaxValues()

    End Sub
    ''' <summary>
    ''' One handler serves both MSB and LSB changes and reads both values from the control rather
    ''' than from Pos, so the two boxes always match the control.
    ''' </summary>
    Private Sub DataItemEntry_LSBChanged(ByVal Pos As Integer) Handles DataItemEntry.MSBChanged, DataItemEntry.LSBChanged
        txtMSBPos.Text = CStr(DataItemEntry.MSB)
        lblLSBPos.Text = CStr(DataItemEntry.LSB)
    End Sub
    Private Sub DataItemEntry_SIGNChanged(ByVal Pos As Integer) Handles DataItemEntry.SIGNChanged
        txtSign.Text = CStr(DataItemEntry.SIGN)
    End Sub
    ''' <summary>
    ''' A new length changes both the range and the LSB weight, so the labels are recomputed.
    ''' </summary>
    Private Sub DataItemEntry_DataLengthChanged(ByVal Length As Integer) Handles DataItemEntry.DataLengthChanged
        txtLength.Text = CStr(DataItemEntry.DataLength)
        UpdateMinMaxValues()
    End Sub

    ''' <summary>
    ''' Limits and fallbacks that the Validating handlers pass to NotWithinRange for MSB weight and
    ''' precision.
    ''' </summary>
    Private _WEIGHT_MAX As Double = 99999999.99
    Private _WEIGHT_MIN As Double = 0
    Private _WEIGHT_DEFAULT As Double = 2048
    Private _PRECISION_MAX As Byte = 9
    Private _PRECISION_MIN As Byte = 0
    Private _PRECISION_DEFAULT As Byte = 2

    ''' <summary>
    ''' Handles both boxes, so the range labels follow every keystroke, before validation has run.
    ''' </summary>
    Private Sub txtWeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWeight.TextChanged, txtPrecision.TextChanged
        UpdateMinMaxValues()
    End Sub
    Private Sub txtWeight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWeight.KeyPress
        e.Handled = LimitEntry(txtWeight.Text, e.KeyChar, False, True)
    End Sub
    Private Sub txtWeight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWeight.Validating
        e.Cancel = NotWithinRange(sender, "MSB Weight", _WEIGHT_MIN, _WEIGHT_MAX, _WEIGHT_DEFAULT)
        UpdateMinMaxValues()
    End Sub

    Private Sub txtPrecision_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrecision.KeyPress
        ' When the box already holds two or more characters, every key except backspace (code 8)
        ' is swallowed, so at most two characters can be typed. Otherwise LimitEntry decides.
        If (txtPrecision.Text.Length > 1) And (Asc(e.KeyChar) <> 8) Then e.Handled = True Else e.Handled = LimitEntry(txtPrecision.Text, e.KeyChar, True, True)
    End Sub
    Private Sub txtPrecision_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrecision.Validating
        e.Cancel = NotWithinRange(sender, "Precision", _PRECISION_MIN, _PRECISION_MAX, _PRECISION_DEFAULT)
        UpdateMinMaxValues()
    End Sub

    Private Sub grdEnumList_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEnumList.CurrentCellChanged
        ' Forces the current cell back to column 1 (ItemName) of the same row, so the read-only ID
        ' column never keeps the caret; the required length is recomputed on every move.
        Dim NewCell As New DataGridCell(grdEnumList.CurrentCell.RowNumber, 1)
        grdEnumList.CurrentCell = NewCell
        CalcEnumListDataLength()
    End Sub
    Private Sub grdEnumList_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdEnumList.MouseMove
        Dim Result As DataGrid.HitTestInfo = grdEnumList.HitTest(e.X, e.Y)
        If (Result.Row <> -1) And (Result.Column = 0) Then
            ' Shows the row's ID in binary as a tooltip over column 0. The hit-test row is used
            ' directly as a table row index.
            ttpProperties.SetToolTip(grdEnumList, Main.ToBinary(dsEnumList.Tables("ListItem").Rows(Result.Row).Item("ID"), 0, False))
        Else
            ttpProperties.SetToolTip(grdEnumList, "")
        End If
    End Sub
    Private Sub grdEnumList_EnterPressed() Handles grdEnumList.EnterPressed
        ' Enter moves down one row in the same column and wraps from the last row to the first.
        If grdEnumList.CurrentCell.RowNumber = dvEnumList.Count - 1 Then
            grdEnumList.CurrentCell = New DataGridCell(0, grdEnumList.CurrentCell.ColumnNumber)
        Else
            grdEnumList.CurrentCell = New DataGridCell(grdEnumList.CurrentCell.RowNumber + 1, grdEnumList.CurrentCell.ColumnNumber)
        End If
    End Sub
    Private Sub grdEnumList_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEnumList.Leave
        ' Catches edits to the last cell before focus leaves, since the length is otherwise
        ' recomputed only when the current cell changes.
        CalcEnumListDataLength()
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

    ''' <summary>
    ''' Holds the box text captured on GotFocus and passed to NotWithinRange as the fallback value;
    ''' assigning the text converts it implicitly to Byte.
    ''' </summary>
    Private _MSBPOS_DEFAULT As Byte
    Dim _LENGTH_DEFAULT As Byte
    Dim _SIGNPOS_DEFAULT As Byte
    ''' <summary>
    ''' The allowed range comes from DataItemEntry, which knows the bits in use and the word layout.
    ''' On success, the box is rewritten with the MSB the control holds after the assignment.
    ''' </summary>
    Private Sub txtMSBPos_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMSBPos.Validating

        'Validate Conditions
        e.Cancel = NotWithinRange(sender, "MSB Position", DataItemEntry.MinMSBPosition, DataItemEntry.MaxMSBPosition, _MSBPOS_DEFAULT)
        If Not e.Cancel Then

            'Change the value
            DataItemEntry.MSB = Val(txtMSBPos.Text)
            txtMSBPos.Text = CStr(DataItemEntry.MSB)

        End If

    End Sub
    Private Sub txtMSBPos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMSBPos.GotFocus
        _MSBPOS_DEFAULT = txtMSBPos.Text
    End Sub

    ''' <summary>
    ''' Length runs from 1 to the control's MaxLength; as with the MSB, the box then shows the
    ''' length the control actually accepted.
    ''' </summary>
    Private Sub txtLength_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLength.Validating

        'Validate Conditions
        e.Cancel = NotWithinRange(sender, "Data Length", 1, DataItemEntry.MaxLength, _LENGTH_DEFAULT)
        If Not e.Cancel Then

            'Change the value
            DataItemEntry.DataLength = Val(txtLength.Text)
            txtLength.Text = CStr(DataItemEntry.DataLength)

        End If

    End Sub
    Private Sub txtLength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLength.GotFocus
        _LENGTH_DEFAULT = txtLength.Text
    End Sub

    Private Sub txtSign_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSign.Validating

        ' A disabled box (no sign bit, 0) is not checked: Mono validates every child as the form
        ' closes, disabled ones too.
        If Not txtSign.Enabled Then Exit Sub

        'Validate Conditions
        e.Cancel = NotWithinRange(sender, "Sign Position", DataItemEntry.MinSIGNPosition, DataItemEntry.MaxSIGNPosition, _SIGNPOS_DEFAULT)
        ' Reached only for an enabled box, that is, when the current type has a sign bit.
        If Not e.Cancel Then

            'Change the Value
            DataItemEntry.SIGN = Val(txtSign.Text)
            txtSign.Text = CStr(DataItemEntry.SIGN)

        End If

    End Sub
    Private Sub txtSign_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSign.GotFocus
        _SIGNPOS_DEFAULT = txtSign.Text
    End Sub

    ''' <summary>
    ''' Keeps _CurTriggerRow and the drop-down button in step with the cell the user moved to.
    ''' </summary>
    Private Sub grdTriggers_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTriggers.CurrentCellChanged
        SetCurrentCell()
    End Sub
    ''' <summary>
    ''' The comparator list is a transient pop-up, so it disappears as soon as it loses focus.
    ''' </summary>
    Private Sub lstDropDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.Leave
        lstDropDown.Visible = False
    End Sub
    Private Sub btnDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDropDown.Click

        'determine height of drop down list
        Dim DropdownHeight As Integer
        ' At most seven item heights, otherwise one spare row over the count. With the six
        ' comparators that RepositionDropDownButton loads, both branches give 7 × ItemHeight.
        If lstDropDown.Items.Count > 7 Then
            DropdownHeight = lstDropDown.ItemHeight * 7
        Else
            DropdownHeight = lstDropDown.ItemHeight * (lstDropDown.Items.Count + 1)
        End If

        'determine position of drop down list and show it
        Dim Pos As Point = grdTriggers.PointToScreen(New Point(sender.tag.x, sender.tag.y))
        Pos = grpTriggers.PointToClient(Pos)
        lstDropDown.SetBounds(Pos.X, Pos.Y + sender.tag.Height, sender.tag.Width, DropdownHeight)
        lstDropDown.Visible = True
        lstDropDown.Focus()

    End Sub
    Private Sub lstDropDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.SelectedIndexChanged

        'Set focus to the Grid and set the value
        grdTriggers.Focus()
        ' The defaults below make sure a row given only a comparator has all three fields, which
        ' OnSave requires before it keeps a trigger.
        _CurTriggerRow.BeginEdit()

        'Set the Default Values
        If IsDBNull(_CurTriggerRow.Item("Comparitor")) Then _CurTriggerRow.Item("Comparitor") = "="
        If IsDBNull(_CurTriggerRow.Item("Value")) Then _CurTriggerRow.Item("Value") = 0.0
        If IsDBNull(_CurTriggerRow.Item("Text")) Then _CurTriggerRow.Item("Text") = "<enter event description>"

        'Set value and dismiss the control
        _CurTriggerRow.Item("Comparitor") = lstDropDown.SelectedItem
        _CurTriggerRow.EndEdit()
        lstDropDown.Visible = False

    End Sub
    Private Sub grdTriggers_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTriggers.Scroll
        RepositionDropDownButton()
    End Sub
    ''' <summary>
    ''' Delete on the comparator column nulls all three fields, so OnSave drops that trigger row.
    ''' </summary>
    Private Sub grdTriggers_DeletePressed() Handles grdTriggers.DeletePressed
        If grdTriggers.CurrentCell.ColumnNumber = 0 Then
            _CurTriggerRow.Item("Comparitor") = DBNull.Value
            _CurTriggerRow.Item("Value") = DBNull.Value
            _CurTriggerRow.Item("Text") = DBNull.Value
        End If
    End Sub
    Private Sub grdTriggers_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTriggers.GotFocus
        SetCurrentCell()
    End Sub

    ''' <summary>
    ''' Loads the combo, marks bits used by sibling items, selects the item's type and copies its
    ''' formatting into the boxes. Selecting the type runs the conversion handler, so callers set
    ''' any stored MSB/SIGN after this returns.
    ''' </summary>
    Private Sub SetProperties()

        Dim I As Integer

        'Add the conversion List - ALWAYS IN ALPHABETICAL ORDER!!!
        With cboConversionType
            ' Order affects only the display; selection and saving match on Type, never on index.
            .Items.Add(New ConversionItem("2's Complement", CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT))
            .Items.Add(New ConversionItem("Signed Binary", CONVERSION_TYPE.BINARY_SIGNED))
            .Items.Add(New ConversionItem("Unsigned Binary", CONVERSION_TYPE.BINARY_UNSIGNED))
            .Items.Add(New ConversionItem("BCD (No Sign)", CONVERSION_TYPE.BCD_NOSIGN))
            .Items.Add(New ConversionItem("BCD (SSM Sign)", CONVERSION_TYPE.BCD_SSM))
            .Items.Add(New ConversionItem("Discrete", CONVERSION_TYPE.DISCRETE))
            .Items.Add(New ConversionItem("Enumerated List", CONVERSION_TYPE.ENUMERATED_LIST))
            .Items.Add(New ConversionItem("Hex", CONVERSION_TYPE.HEX))
            .Items.Add(New ConversionItem("Decimal", CONVERSION_TYPE.DECIMAL))
            .Items.Add(New ConversionItem("Raw Binary", CONVERSION_TYPE.RAW_BINARY))
            .Items.Add(New ConversionItem("LAT Sign", CONVERSION_TYPE.LAT_SIGN))
            .Items.Add(New ConversionItem("LONG Sign", CONVERSION_TYPE.LONG_SIGN))
            .Items.Add(New ConversionItem("Bit 18 = 0.05", CONVERSION_TYPE.INCREMENT_18_BIT))
            .Items.Add(New ConversionItem("Bit 14 = 0.5", CONVERSION_TYPE.INCREMENT_14_BIT))
            .Items.Add(New ConversionItem("+100", CONVERSION_TYPE.HEADING))
            .Items.Add(New ConversionItem("Date/Flight Leg", CONVERSION_TYPE.DATE_LEG))
            .Items.Add(New ConversionItem("BCD Time", CONVERSION_TYPE.BCD_TIME))
            .Items.Add(New ConversionItem("BIN Time", CONVERSION_TYPE.BINARY_TIME))
            .Items.Add(New ConversionItem("Date", CONVERSION_TYPE.BCD_DATE))
        End With

        'Ensure the Data Item Entries First Unused Bit is correct
        With DataItemEntry
            .BitFieldLabel = "Label " & _DataItem.Label.Octal
            ' An SDI-specified label gives the bit control its SDI layout variant.
            If _DataItem.Label.SDISpecified Then .EntryType = BitEntry.BitEntryType.ARINC429_SDI _
            Else .EntryType = BitEntry.BitEntryType.ARINC429
            'Work out what bits are being used
            Dim BaseDataItem As Zeus_Hardware.A429.DataItem
            ' Marks the data bits and the sign bit of every other visible item in the same label
            ' as used; these are the bits that GetFirstUnusedBit and the MSB/SIGN ranges work
            ' around.
            For Each BaseDataItem In _DataItem.Label.DataItems
                If Not BaseDataItem Is _DataItem And BaseDataItem.Visible Then
                    .SetUsedBits(True, BaseDataItem.MSBPos, BaseDataItem.Length)
                    .SetUsedBits(True, BaseDataItem.SignPos, 1)
                End If
            Next
        End With

        'Deal with the Data Item Properties
        lblNumber.Text = CStr(_DataItem.Number())
        lblLabel.Text = _DataItem.Label.Octal + " " + _DataItem.Label.Name

        'The and pretty nasty hack to get around the fact that the SELECTED ITEM selects an object not an item type
        For I = 0 To cboConversionType.Items.Count - 1
            ' Matching by Type sets SelectedIndex, which fires the conversion handler. The
            ' formatting boxes are filled only after it, so its UpdateMinMaxValues call sees the
            ' old text until their TextChanged events refresh it.
            If _DataItem.ConversionType = cboConversionType.Items(I).Type _
            Then cboConversionType.SelectedIndex = I : Exit For
        Next

        cboUnits.Text = _DataItem.Units
        txtWeight.Text = _DataItem.MSBWeight
        txtPrecision.Text = _DataItem.Precision
        cboPositive.Text = _DataItem.PositivePrefix
        cboNegative.Text = _DataItem.NegativePrefix

        ' Restores the stored length over the default that the conversion handler just applied.
        DataItemEntry.DataLength = _DataItem.Length()

        ctlRuntimeLabel.DataItem = _DataItem
        ctlRuntimeLabel.RefreshDisplay()
        ' The live label display is active only when the form is opened in runtime edit mode.
        If EditMode <> EDIT_MODE.EDIT_RUNTIME Then
            ctlRuntimeLabel.SetActive(False)
        End If
        InitialiseTriggerGrid()

    End Sub
    ''' <summary>
    ''' Fills the static input fields of Zeus_Hardware.Data.Convert, asks it for the range as text,
    ''' and fits each value into its label. Since the fields are shared, they must be set
    ''' immediately before GetRange.
    ''' </summary>
    Private Sub UpdateMinMaxValues()

        Dim Min, Max As String

        'Ensure there is an Item Selected
        If cboConversionType.SelectedItem Is Nothing Then Exit Sub

        'Declare A Graphics Object
        Dim objGraphics As Graphics = Me.CreateGraphics()

        'Declare Required Input Variables
        Zeus_Hardware.Data.Convert.MSB_Pos = DataItemEntry.MSB
        Zeus_Hardware.Data.Convert.Length = DataItemEntry.DataLength
        Zeus_Hardware.Data.Convert.MSB_Weight = Val(txtWeight.Text)
        Zeus_Hardware.Data.Convert.Precision = Val(txtPrecision.Text)
        Zeus_Hardware.Data.Convert.Positive = cboPositive.Text
        Zeus_Hardware.Data.Convert.Negative = cboNegative.Text

        ' A return of 0 is treated as success; any other value shows !ERROR! on both labels.
        If Zeus_Hardware.Data.Convert.GetRange(cboConversionType.SelectedItem.Type, Min, Max) = 0 Then

            'Get the Minimum Value
            Dim ReqString As String = Min
            ' Cuts one character at a time until the text plus a 10-pixel margin fits the label,
            ' then adds "..." if anything was cut; the tooltip keeps the full value.
            Do While (objGraphics.MeasureString(ReqString, lblMinimum.Font).Width + 10) > lblMinimum.Width
                ReqString = Mid(ReqString, 1, ReqString.Length - 1)
            Loop
            If ReqString <> Min Then ReqString += "..."
            lblMinimum.Text = Trim(ReqString)
            ttpProperties.SetToolTip(lblMinimum, Min)

            'Get the Maximum Value
            ReqString = Max
            Do While (objGraphics.MeasureString(ReqString, lblMaximum.Font).Width + 10) > lblMaximum.Width
                ReqString = Mid(ReqString, 1, ReqString.Length - 1)
            Loop
            If ReqString <> Max Then ReqString += "..."
            lblMaximum.Text = Trim(ReqString)
            ttpProperties.SetToolTip(lblMaximum, Max)

        Else

            lblMinimum.Text = "!ERROR!"
            ttpProperties.SetToolTip(lblMinimum, "You current conversion properties are invalid...")
            lblMaximum.Text = "!ERROR!"
            ttpProperties.SetToolTip(lblMaximum, "You current conversion properties are invalid...")

        End If

        'Work In the LSB Value
        Dim DataLength As Long = Val(txtLength.Text) - 1
        Dim Weight As Double = Val(txtWeight.Text)
        ' LSB weight = MSB weight / 2^(length − 1). For example, a weight of 2048 and a length of
        ' 12 give 2048 / 2^11 = 1.
        Dim FullRange As Double = Weight / (2 ^ DataLength)
        Dim Value As String = CStr(FullRange)
        ' A zero weight shows an empty label instead of "0".
        If Value = "0" Then Value = ""
        Dim ReqData As String = Value
        Do While (objGraphics.MeasureString(ReqData, lblMinimum.Font).Width + 10) > lblLSBWeight.Width
            ReqData = Mid(ReqData, 1, ReqData.Length - 1)
        Loop
        If ReqData <> Value Then ReqData += "..."
        lblLSBWeight.Text = Trim(ReqData)
        ttpProperties.SetToolTip(lblLSBWeight, Value)
        ' The Graphics object from CreateGraphics is released here, once all three labels are
        ' measured.
        objGraphics.Dispose()

    End Sub

    ''' <summary>
    ''' Set once the enum table, view and style exist, so later type changes only refill rows.
    ''' </summary>
    Private _GridInitialised As Boolean = False
    Private dsEnumList As DataSet
    Private dvEnumList As DataView
    ''' <summary>
    ''' Builds the two-column table (ID, ItemName) and binds it through a view that forbids adding
    ''' and deleting rows, so the row count is set only by RefreshEnumGrid.
    ''' </summary>
    Private Sub InitialiseEnumGrid()

        If _GridInitialised Then Exit Sub

        dsEnumList = New DataSet("EnumList")

        'Create our main table. 
        Dim dstSections As DataTable = dsEnumList.Tables.Add("ListItem")
        dstSections.Columns.Add("ID", Type.GetType("System.Int16"))
        dstSections.Columns.Add("ItemName", Type.GetType("System.String"))

        dvEnumList = New DataView(dstSections)
        dvEnumList.AllowDelete = False
        dvEnumList.AllowNew = False

        'add columns to datagrid
        Dim CGStyle As New DataGridTableStyle
        CGStyle.PreferredColumnWidth = 25
        CGStyle.RowHeadersVisible = False
        CGStyle.MappingName = dstSections.TableName
        grdEnumList.TableStyles.Add(CGStyle)

        'insert DataSet into DataGrid. 
        grdEnumList.DataSource = dvEnumList

        ' Column styles follow the table order: 0 is the read-only ID and 1 is the editable name.
        CGStyle.GridColumnStyles(0).Width = 24
        CGStyle.GridColumnStyles(0).ReadOnly = True
        CGStyle.GridColumnStyles(1).Width = 160

        _GridInitialised = True

    End Sub
    ''' <summary>
    ''' Refills the table with IDs 0 to NoGridLines − 1, naming each row from the ';'-separated Tag.
    ''' For example, Tag "Off;On" with 32 rows names rows 0 and 1 and leaves the other 30 rows
    ''' blank.
    ''' </summary>
    Private Sub RefreshEnumGrid(ByVal NoGridLines As Long)

        Dim TempArray(1) As Object

        Dim dstSections As DataTable = dsEnumList.Tables("ListItem")
        ' Clearing first means the table always holds exactly NoGridLines rows, and the view
        ' blocks adding and deleting. Mono's grid ignores every click once rows come into its
        ' empty list while bound, so it is unbound while the table is refilled.
        grdEnumList.DataSource = Nothing
        dstSections.Clear()

        Dim ArList() As String

        ' In VB a Nothing Tag compares equal to "", so an unset Tag leaves ArList as Nothing and
        ' every name blank.
        If grdEnumList.Tag <> "" Then ArList = grdEnumList.Tag.Split(";")

        For I As Integer = 0 To NoGridLines - 1
            TempArray(0) = I
            If Not ArList Is Nothing AndAlso ArList.Length > I Then
                TempArray(1) = ArList(I)
            Else
                TempArray(1) = ""
            End If
            ' Rows are loaded with AcceptChanges, so they start unmodified.
            dstSections.LoadDataRow(TempArray, True)
        Next
        grdEnumList.DataSource = dvEnumList

    End Sub
    ''' <summary>
    ''' Returns the names joined with ';', first committing any edit still open in the name column
    ''' of the current row so that typed text is not lost.
    ''' </summary>
    Private Function GetEnumList() As String

        Dim Result As String = ""
        Dim currentRow As DataRow

        grdEnumList.EndEdit(grdEnumList.TableStyles(0).GridColumnStyles(1), grdEnumList.CurrentCell.RowNumber, False)

        If Not dsEnumList Is Nothing Then

            Dim selectedRows() As DataRow = dsEnumList.Tables("ListItem").Select()
            For Each currentRow In selectedRows
                ' Any ';' inside a name is removed because ';' is the separator that
                ' RefreshEnumGrid splits on.
                Result += Replace(currentRow("ItemName"), ";", "") + ";"
            Next

            If selectedRows.Length > 0 Then
                ' Trailing separators are stripped, so trailing blank rows are dropped while blank
                ' rows between names remain. For example, "A", "", "C", "", "" gives "A;;C".
                Do While Result.Substring(Result.Length - 1, 1) = ";"
                    Result = Result.Substring(0, Result.Length - 1)
                    If Result = "" Then Exit Do
                Loop
            End If

        End If

        Return Result

    End Function
    ''' <summary>
    ''' Sets the length to the fewest bits that can index the last named row. LastRow is the 1-based
    ''' position of the last non-blank name, and the loop finds the smallest n with 2^n ≥ LastRow.
    ''' </summary>
    Private Sub CalcEnumListDataLength()

        Dim CurRow As Integer, LastRow As Integer

        If Not dsEnumList Is Nothing Then

            CurRow = 1
            Dim currentRow As DataRow
            Dim selectedRows() As DataRow = dsEnumList.Tables("ListItem").Select()
            For Each currentRow In selectedRows
                If currentRow.Item("ItemName") <> "" Then LastRow = CurRow
                CurRow += 1
            Next

            CurRow = 0
            Dim I2 As Integer = 1
            ' For example, with the last name in row 5, I2 goes 1 → 2 → 4 → 8 and CurRow ends at
            ' 3. LastRow 0 or 1 leaves CurRow at 0, so the length is not changed.
            Do While LastRow > I2
                CurRow += 1
                I2 *= 2
            Loop

            If CurRow > 0 Then
                ' FixedDataLength is cleared around the assignment and set again afterwards, so
                ' the length stays locked for discrete and enumerated items.
                DataItemEntry.FixedDataLength = False
                DataItemEntry.DataLength = CurRow
                DataItemEntry.FixedDataLength = True
            End If

        End If

    End Sub

    Private dsFormats As DataSet
    Private dvFormats As DataView
    ''' <summary>
    ''' Builds 16 fixed trigger rows, filling as many as the item has triggers. Rows beyond that
    ''' stay all-null, and OnSave skips them.
    ''' </summary>
    Private Sub InitialiseTriggerGrid()

        'Prevent Column Sorting
        grdTriggers.AllowColumnHeaderMouseDown = False

        'Create the Dataset
        dsFormats = New DataSet("Triggers")

        'Add required columns
        Dim dstFormats As DataTable = dsFormats.Tables.Add("Trigger")
        dstFormats.Columns.Add("Comparitor", Type.GetType("System.String"))
        dstFormats.Columns.Add("Value", Type.GetType("System.Double"))
        dstFormats.Columns.Add("Text", Type.GetType("System.String"))

        'Add required number of new rows
        dvFormats = New DataView(dstFormats)
        For I As Integer = 0 To 15
            Dim drvNewRow As DataRowView = dvFormats.AddNew()
            If _DataItem.Triggers.Count > I Then 'just to be sure of what we're doing...
                ' The comparator is stored as its display string, the same form the drop-down
                ' writes; OnSave converts it back with GetComparitorValue.
                drvNewRow.Item("Comparitor") = GetComparitorString(CInt((_DataItem.Triggers.Item(I).Comparitor)))
                drvNewRow.Item("Value") = _DataItem.Triggers.Item(I).ComparitorValue
                drvNewRow.Item("Text") = _DataItem.Triggers.Item(I).Text
            End If
            drvNewRow.EndEdit()
        Next
        dvFormats.AllowDelete = False
        dvFormats.AllowNew = False

        'add columns to datagrid
        Dim CGStyle As New DataGridTableStyle
        CGStyle.PreferredColumnWidth = 25
        CGStyle.RowHeadersVisible = False
        CGStyle.MappingName = dstFormats.TableName
        grdTriggers.TableStyles.Add(CGStyle)

        'insert DataSet into DataGrid
        grdTriggers.DataSource = dvFormats
        CGStyle.GridColumnStyles(0).Width = 40
        ' Column 0 cannot be typed into; it changes only through the drop-down list or Delete.
        CGStyle.GridColumnStyles(0).ReadOnly = True
        CGStyle.GridColumnStyles(0).NullText = ""
        ' Each column width change moves the drop-down button so it stays on the edge of its cell.
        AddHandler CGStyle.GridColumnStyles(0).WidthChanged, New EventHandler(AddressOf grdTriggers_ColumnWidthChanged)
        CGStyle.GridColumnStyles(1).Width = 50
        CGStyle.GridColumnStyles(1).ReadOnly = False
        CGStyle.GridColumnStyles(1).NullText = ""
        AddHandler CGStyle.GridColumnStyles(1).WidthChanged, New EventHandler(AddressOf grdTriggers_ColumnWidthChanged)
        CGStyle.GridColumnStyles(2).Width = 160
        CGStyle.GridColumnStyles(2).ReadOnly = False
        CGStyle.GridColumnStyles(2).NullText = ""
        AddHandler CGStyle.GridColumnStyles(2).WidthChanged, New EventHandler(AddressOf grdTriggers_ColumnWidthChanged)

        'control dropdown box display
        Dim test As DataGridTextBoxColumn = CGStyle.GridColumnStyles(1)
        ' Whenever column 1's edit box becomes visible while the drop-down button is showing,
        ' HideGridTextBox hides it again.
        AddHandler test.TextBox.VisibleChanged, New EventHandler(AddressOf HideGridTextBox)
        btnDropDown.BackColor = grdTriggers.HeaderBackColor
        ' Making the button a child of the grid puts its bounds in the same coordinates as
        ' GetCellBounds.
        grdTriggers.Controls.Add(btnDropDown)

        grdTriggers.AllowSorting = False

    End Sub
    ''' <summary>
    ''' The trigger row that the drop-down and Delete act on, set only by SetCurrentCell.
    ''' </summary>
    Private _CurTriggerRow As DataRow
    ''' <summary>
    ''' Maps the grid row number straight onto the table's rows. That holds because sorting and
    ''' header clicks are disabled and the view allows no adds or deletes.
    ''' </summary>
    Private Sub SetCurrentCell()

        'set current row
        Dim selectedRows() As DataRow = dsFormats.Tables("Trigger").Select()

        'set object handles
        If selectedRows.Length > 0 Then _CurTriggerRow = selectedRows(grdTriggers.CurrentCell.RowNumber)

        'test to see if button needs to be displayed
        RepositionDropDownButton()

    End Sub
    Private Sub HideGridTextBox(ByVal sender As Object, ByVal e As System.EventArgs)
        'prevent the comparitor field textbox being displayed whilst the dropdown box is shown
        If btnDropDown.Visible Then sender.visible = False
    End Sub
    Private Sub grdTriggers_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If btnDropDown.Visible Then RepositionDropDownButton()

    End Sub
    Private Sub RepositionDropDownButton()

        ' No button is shown on a read-only grid or one with no visible rows.
        If grdTriggers.ReadOnly Or grdTriggers.VisibleRowCount = 0 Then Exit Sub

        'get the row rectangle from the datagrid
        Dim trect As Rectangle = grdTriggers.GetCellBounds(grdTriggers.CurrentCell.RowNumber, grdTriggers.CurrentCell.ColumnNumber)

        btnDropDown.Visible = False
        lstDropDown.Visible = False

        'display and set drop down box
        'The datagrid appears not to repaint so deleting a row may leave the box hanging around
        ' The first row starts 19 pixels down under Mono, whose column header is lower.
        If trect.Y > 15 And grdTriggers.CurrentCell.ColumnNumber = 0 Then
            btnDropDown.Visible = True
            btnDropDown.BringToFront()
            lstDropDown.Items.Clear()
            lstDropDown.Items.Add("=")
            lstDropDown.Items.Add("!=")
            lstDropDown.Items.Add(">=")
            lstDropDown.Items.Add("<=")
            lstDropDown.Items.Add(">")
            lstDropDown.Items.Add("<")
            btnDropDown.Tag = trect 'store it in the control tag for the dropdown event to access
            ' A square button, one cell high, set against the cell's right edge. For example, a
            ' cell at X 0 with width 40 and height 18 gives an 18×18 button at X 22.
            btnDropDown.SetBounds(trect.X + trect.Width - trect.Height, trect.Y, trect.Height, trect.Height)
        End If

    End Sub

    ''' <summary>
    ''' Defaults for a new item. Number 0 takes its name from the label. For a later number,
    ''' SetProperties runs first, and then the enum names, type and formatting are copied from the
    ''' item at index Number − 1 in the label.
    ''' </summary>
    Protected Overrides Sub InitialiseProperties()

        Dim I As Integer

        'Deal with the Name of New Items (i.e. just convert the "DEFAULT" label to an appropriate text string
        If _DataItem.Number = 0 Then
            If _DataItem.Label.Name = "" Then ItemName = "Label " + _DataItem.Label.ToString Else ItemName = _DataItem.Label.Name
        End If

        'Write the Item Properties to the User Interface
        SetProperties()

        'Now the conversion type has been selected and indicated, set up the remaining values
        If _DataItem.Number > 0 Then

            Dim PrevDataItem As Zeus_Hardware.A429.DataItem = _DataItem.Label.DataItems(_DataItem.Number - 1)

            'Get the value list for Enumerated Lists
            grdEnumList.Tag = PrevDataItem.EnumText

            'Select Item Type
            For I = 0 To cboConversionType.Items.Count - 1
                If PrevDataItem.ConversionType = cboConversionType.Items(I).Type Then cboConversionType.SelectedIndex = I : Exit For
            Next

            'Get Unit Properties from previous item (unlike other properties - default them!)
            txtWeight.Text = CStr(PrevDataItem.MSBWeight)
            cboUnits.Text = PrevDataItem.Units
            txtPrecision.Text = CStr(PrevDataItem.Precision)
            cboPositive.Text = PrevDataItem.PositivePrefix
            cboNegative.Text = PrevDataItem.NegativePrefix

        End If

    End Sub
    ''' <summary>
    ''' Comment and enum names are set before SetProperties, so its type selection builds the enum
    ''' grid from the stored names. After that, the stored positions overwrite the layout defaults
    ''' from the conversion handler.
    ''' </summary>
    Protected Overrides Sub LoadProperties()

        ItemName = _DataItem.Name

        'Get the value list for Enumerated Lists
        grdEnumList.Tag = _DataItem.EnumText
        ctlNotes.Comment = _DataItem.Comment

        SetProperties()

        'Now Set Up the Data Item Entry
        With DataItemEntry
            .SIGN = _DataItem.SignPos
            .MSB = _DataItem.MSBPos
            .SIGN = _DataItem.SignPos
            .DataLength() = _DataItem.Length()
        End With


        'Set the trigger properties
        chkEnableTriggers.Checked = _DataItem.TriggersEnabled

    End Sub
    ''' <summary>
    ''' In restricted mode, both the format group and the trigger group become read-only.
    ''' </summary>
    Protected Overrides Sub DisableRestrictedControls()

        Me.MakeReadOnly(grpDataItemFormat)
        Me.MakeReadOnly(grpTriggers)

    End Sub

    ''' <summary>
    ''' Writes every control back onto the item. Answering No to the overlap prompt sets Cancel and
    ''' returns before anything is written.
    ''' </summary>
    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)

        Dim Row As DataRowView
        Dim I As Integer

        'If required point out overlapped data items...
        If DataItemEntry.Overlapped Then
            If MsgBox("This data item has overlapped an existing data item, are you sure you want to do this?", _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Overlapped Data Item") = MsgBoxResult.No Then Cancel = True : Exit Sub
        End If

        'Handle Generic Item Properties Here - To be inherited where ever possible!!!
        _DataItem.Name = ItemName
        _DataItem.ConversionType = cboConversionType.SelectedItem.Type
        _DataItem.Units = cboUnits.Text
        _DataItem.MSBWeight = CDbl(txtWeight.Text)
        _DataItem.Precision = CInt(txtPrecision.Text)
        _DataItem.PositivePrefix = cboPositive.Text
        _DataItem.NegativePrefix = cboNegative.Text
        ' EnumText is written only for discrete and enumerated types; other types keep the value
        ' they already had.
        If _DataItem.ConversionType = CONVERSION_TYPE.DISCRETE Or _DataItem.ConversionType = CONVERSION_TYPE.ENUMERATED_LIST _
            Then _DataItem.EnumText = GetEnumList()

        'Now the Data Item Entry
        With DataItemEntry
            _DataItem.MSBPos = .MSB
            _DataItem.SignPos = .SIGN
            _DataItem.Length = .DataLength
        End With

        _DataItem.Comment = ctlNotes.Comment

        'If the nothing to recoqnise the sign status has been specified, fill them in appropriately
        If EditMode = EDIT_MODE.NEW _
        And _DataItem.Label.DataItems.Count = 1 _
        And _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_00) = "" _
        And _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_01) = "" _
        And _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_10) = "" _
        And _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_11) = "" _
        Then
            ' Default SSM meanings are filled only for the first item of a new label whose four
            ' SSM names are all empty, chosen by conversion type; other types leave them empty.
            Select Case _DataItem.ConversionType
                Case CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT, CONVERSION_TYPE.BINARY_SIGNED, CONVERSION_TYPE.BINARY_UNSIGNED, CONVERSION_TYPE.BINARY_TIME
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_00) = "Failure Warning"
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_01) = "No Computed Data"
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_10) = "Functional Test"
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_11) = "Normal Operation"
                Case CONVERSION_TYPE.BCD_NOSIGN, CONVERSION_TYPE.BCD_TIME
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_00) = "Plus"
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_01) = "No Computed Data"
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_10) = "Functional Test"
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_11) = "Minus"
                Case CONVERSION_TYPE.ENUMERATED_LIST, CONVERSION_TYPE.DISCRETE
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_00) = "Normal Operation"
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_01) = "No Computed Data"
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_10) = "Functional Test"
                    _DataItem.Label.SSMName(Zeus_Hardware.A429.SSM_VALUES.SSM_11) = "Failure Warning"
            End Select
        End If

        'Handle the Triggers
        _DataItem.TriggersEnabled = chkEnableTriggers.Checked
        ' The trigger list is rebuilt from the grid every time, so rows cleared with Delete
        ' disappear from the item.
        _DataItem.Triggers.Clear() 'Removes all Triggers - inefficient but it works...

        ' The bound matches the 16 rows created in InitialiseTriggerGrid; a row is saved only when
        ' comparator, value and text are all non-null.
        For I = 0 To 15
            Row = dvFormats.Item(I)
            If Not IsDBNull(Row.Item("Comparitor")) And Not IsDBNull(Row.Item("Value")) And Not IsDBNull(Row.Item("Text")) _
            Then _DataItem.Triggers.Add(New Zeus_Hardware.Data.Trigger(_DataItem, _
                               GetComparitorValue(CStr(Row.Item("Comparitor"))), _
                               CType(Row.Item("Value"), Double), _
                               CStr(Row.Item("Text"))))
        Next

    End Sub

End Class
End Namespace
