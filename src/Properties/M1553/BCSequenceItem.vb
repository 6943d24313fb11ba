Imports Zeus_Hardware.M1553.BusController
Imports Zeus_Hardware.M1553
Imports Zeus_Hardware.Data
Imports System.Windows.Forms

Namespace Properties.M1553
''' <summary>
''' Property form for one bus controller sequence item. The user picks a source (the bus controller
''' at index 0, or an RT), a source message or mode code, a destination and a word count. Each
''' choice rebuilds the matching TransmitItem through SetTransmitItem. The grid shows that item's
''' data words either as raw hex and parity rows or as decoded data item values.
''' ValidateTransmitValue keeps the raw table and the decoded table in step.
''' </summary>
Public Class BCSequenceItem
    Inherits Base

    ''' <summary>
    ''' Values match tabProperty page indexes, so the constructor's Tab argument is assigned
    ''' straight to SelectedIndex.
    ''' </summary>
    Public Enum TAB_PAGES As Integer
        GENERAL = 0
    End Enum

    Private _SequenceItem As SequenceItem        'The sequence item being edited
    Private _TransmitItem As TransmitItem        'The transmit item being edited
    Private _DisableRawValueUpdate As Boolean = False
    ''' <summary>
    ''' Grid row that was last current in data item view. -1 means no row yet, so
    ''' grdTransmitValues_CurrentCellChanged skips validating a previous row.
    ''' </summary>
    Private _OldTransmitValueRow As Integer = -1
    ''' <summary>
    ''' Data item row under the current cell. lstDropDown_SelectedIndexChanged writes into it, and
    ''' btnDropDown_Click reads it to preselect a value.
    ''' </summary>
    Private _CurTransmitRow As DataRow
    ''' <summary>
    ''' Raw view counterpart of _OldTransmitValueRow. It is reset to -1 by PopulateGrid whenever the
    ''' raw rows are refilled.
    ''' </summary>
    Private _OldTransmitValueRowRaw As Integer = -1
    ''' <summary>
    ''' Raw word row under the current cell, the target of parity values picked from the drop-down.
    ''' </summary>
    Private _CurTransmitRowRaw As DataRow
    ''' <summary>
    ''' True when SetTransmitItem found a matching item already in the set. GetExistingDataWord then
    ''' reads data words from that item instead of the sequence item's saved one.
    ''' </summary>
    Private _TransmitItemNotNew As Boolean = False

    ''' <summary>
    ''' The raw table holds one row per data word (word number, name, four-digit hex, parity). The
    ''' data item table is decoded from it, so the raw table is what OnSave stores.
    ''' </summary>
    Private dsTransmitValues As DataSet
    Private dvTransmitValues As DataView
    ''' <summary>
    ''' Its DataView is bound to the grid when optRawWords is checked. The data item view is bound
    ''' when optDataItems is checked.
    ''' </summary>
    Private dsTransmitValuesRaw As DataSet
    Private dvTransmitValuesRaw As DataView

    ''' <summary>
    ''' Width share for each visible column, summing to 1. For example, a grid 322 pixels wide gives
    ''' W = 300 in the Resize handler and column widths of 24, 108, 84 and 84.
    ''' </summary>
    Private _ColumnSizeRatios() As Double = {0.08, 0.36, 0.28, 0.28}

    ''' <summary>
    ''' Setting the tab after Initialise lets the chosen page receive focus through
    ''' tabProperty_SelectedIndexChanged once the controls are filled.
    ''' </summary>
    Public Sub New(ByVal EditMode As EDIT_MODE, ByVal SequenceItem As Zeus_Hardware.M1553.BusController.SequenceItem, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' With no sequence item there is nothing to edit, so the form closes itself and leaves
        ' _SequenceItem unset.
        If SequenceItem Is Nothing Then
            ErrorClose(EditMode)
            Exit Sub
        End If

        _SequenceItem = SequenceItem

        Initialise(EditMode, "Sequence Item")
        tabProperty.SelectedIndex = Tab

    End Sub

    Public Overrides ReadOnly Property Item() As Object
        Get
            Return _SequenceItem
        End Get
    End Property

#Region "Designer Event Handlers"

    ''' <summary>
    ''' Hides the drop-down, whose bounds were worked out in the old grid layout. Column widths are
    ''' then recalculated from _ColumnSizeRatios unless the form is still loading.
    ''' </summary>
    Private Sub SequenceItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim W As Integer, i As Integer
        Dim TS As DataGridTableStyle, CS As DataGridColumnStyle

        lstDropDown.Visible = False
        btnDropDown.Visible = False

        If Not _Loading Then
            W = grdTransmitValues.Width - 22
            ' TableStyles(0) is the raw style because InitialiseGrid adds it first. Its four
            ' columns map one-to-one onto the four ratios.
            For Each CS In grdTransmitValues.TableStyles(0).GridColumnStyles
                CS.Width = W * _ColumnSizeRatios(grdTransmitValues.TableStyles(0).GridColumnStyles.IndexOf(CS))
            Next
            ' TableStyles(1) has a zero-width ID column first. That column keeps width 0, and the
            ' others use ratio index minus one, so Value gets the last ratio.
            For Each CS In grdTransmitValues.TableStyles(1).GridColumnStyles
                If CS.Width <> 0 Then _
                    CS.Width = W * _ColumnSizeRatios(grdTransmitValues.TableStyles(1).GridColumnStyles.IndexOf(CS) - 1)
            Next
        End If
    End Sub

    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
        Dim Index As Integer

        Index = tabProperty.SelectedIndex

        If Index = TAB_PAGES.GENERAL Then
            cboSourceRT.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Validates the current row, then moves down in the same column, wrapping to row 0 after the
    ''' last row. For example, with 3 rows, Enter on row 2 goes to row 0. The row count comes from
    ''' whichever view is bound.
    ''' </summary>
    Private Sub grdTransmitValues_EnterPressed() Handles grdTransmitValues.EnterPressed
        Dim Cell As DataGridCell, Rows As Integer
        'When the enter key is pressed in the grid cell
        If optDataItems.Checked Then Rows = dvTransmitValues.Count Else Rows = dvTransmitValuesRaw.Count
        ValidateTransmitValue(grdTransmitValues.CurrentCell.RowNumber)
        If grdTransmitValues.CurrentCell.RowNumber = (Rows - 1) Then
            grdTransmitValues.CurrentCell = New DataGridCell(0, grdTransmitValues.CurrentCell.ColumnNumber)
        Else
            grdTransmitValues.CurrentCell = New DataGridCell(grdTransmitValues.CurrentCell.RowNumber + 1, grdTransmitValues.CurrentCell.ColumnNumber)
        End If
    End Sub

    Private Sub grdTransmitValues_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTransmitValues.Scroll
        'When the grid scrolls, ensure that the dropdown button is placed correctly
        RepositionDropDownButton()
    End Sub

    ''' <summary>
    ''' A True result from ValidateTransmitValue means the value was rejected, so focus stays in the
    ''' grid. With no visible rows there is no meaningful current cell, so nothing is checked.
    ''' </summary>
    Private Sub grdTransmitValues_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grdTransmitValues.Validating
        'If at least one row of data is being edited
        If grdTransmitValues.VisibleRowCount > 0 Then e.Cancel = ValidateTransmitValue(grdTransmitValues.CurrentCell.RowNumber)
    End Sub

    ''' <summary>
    ''' Forces the current cell onto the first editable column: Raw (2) in raw view, Value (4) in
    ''' data item view. Setting CurrentCell raises this event again, so the early exit leaves the
    ''' rest of the work to that second call.
    ''' </summary>
    Private Sub grdTransmitValues_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTransmitValues.CurrentCellChanged
        Dim DR() As DataRow

        If optRawWords.Checked Then
            If grdTransmitValues.CurrentCell.ColumnNumber < 2 Then
                grdTransmitValues.CurrentCell = New DataGridCell(grdTransmitValues.CurrentCell.RowNumber, 2)
                Exit Sub
            End If
            ' Select with no filter returns the rows in table order. Grid rows map to it by
            ' position because sorting is turned off and new or deleted rows are not allowed.
            DR = dsTransmitValuesRaw.Tables("TransmitValueRaw").Select
            _CurTransmitRowRaw = DR(grdTransmitValues.CurrentCell.RowNumber)

            ' Leaving a row for a different one validates the row left behind. -1 marks a freshly
            ' filled table with no previous row.
            If Not _OldTransmitValueRowRaw = grdTransmitValues.CurrentCell.RowNumber And Not _OldTransmitValueRowRaw = -1 Then
                ValidateTransmitValue(_OldTransmitValueRowRaw)
            End If
            _OldTransmitValueRowRaw = grdTransmitValues.CurrentCell.RowNumber
            RepositionDropDownButton()
        Else
            ' Data item view: columns 0 to 3 (ID, word number, name, conversion) are read-only, so
            ' the cell is pushed to Value.
            If grdTransmitValues.CurrentCell.ColumnNumber < 4 Then
                grdTransmitValues.CurrentCell = New DataGridCell(grdTransmitValues.CurrentCell.RowNumber, 4)
                Exit Sub
            End If
            DR = dsTransmitValues.Tables("TransmitValue").Select
            _CurTransmitRow = DR(grdTransmitValues.CurrentCell.RowNumber)

            If Not _OldTransmitValueRow = grdTransmitValues.CurrentCell.RowNumber And Not _OldTransmitValueRow = -1 Then
                ValidateTransmitValue(_OldTransmitValueRow)
            End If
            _OldTransmitValueRow = grdTransmitValues.CurrentCell.RowNumber
            RepositionDropDownButton()
        End If
    End Sub

    ''' <summary>
    ''' Attached with AddHandler in InitialiseGrid rather than Handles, because the column styles
    ''' only exist after the grid is bound.
    ''' </summary>
    Private Sub grdTransmitValues_ColumnWidthChanged(ByVal sender As Object, ByVal e As EventArgs)
        'If a column is resized, and the dropdown button is visible
        If btnDropDown.Visible Then RepositionDropDownButton()
    End Sub

    ''' <summary>
    ''' Fills lstDropDown from the semicolon-separated Tag text that RepositionDropDownButton
    ''' stored, and preselects the current cell's value. The list then opens under the cell whose
    ''' Rectangle is held in the button's Tag.
    ''' </summary>
    Private Sub btnDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDropDown.Click
        Dim Button As System.Windows.Forms.Button
        Dim EnumText() As String, i As Integer, P As Point, H As Integer

        'Initialise variable
        Button = CType(sender, System.Windows.Forms.Button)
        lstDropDown.Items.Clear()

        'Get the values contained in the dropdown
        EnumText = lstDropDown.Tag.Split(";")

        ' Load the values into the list.
        For i = 0 To EnumText.Length - 1
            lstDropDown.Items.Add(EnumText(i))
        Next

        'Set the size of the dropdown window
        If lstDropDown.Items.Count > 7 Then
            H = lstDropDown.ItemHeight * 7
        Else
            H = lstDropDown.ItemHeight * (lstDropDown.Items.Count + 1)
        End If

        'Make sure the dropdown shows the highlighted entry correctly
        If optDataItems.Checked Then
            lstDropDown.Text = CStr(_CurTransmitRow("Value"))
        Else
            lstDropDown.Text = CStr(_CurTransmitRowRaw("Parity"))
        End If

        'Position the dropdown, autosize it and display it
        P = PointToClient(grdTransmitValues.PointToScreen(New Point(CType(sender.tag.x, Integer), CType(sender.tag.y, Integer))))
        lstDropDown.SetBounds(P.X, P.Y + sender.tag.Height, sender.tag.Width, H)
        lstDropDown.Visible = True
        lstDropDown.Focus()
    End Sub

    Private Sub lstDropDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.Leave
        'If the dropdown window loses focus, hide it
        lstDropDown.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the picked text into the current row's Value or Parity, then validates it. The stored
    ''' old row index is used because grdTransmitValues_CurrentCellChanged set it to the current row
    ''' when the cell was entered.
    ''' </summary>
    Private Sub lstDropDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDropDown.SelectedIndexChanged
        'When an item  is selected from the dropdown list, load the value into the grid
        grdTransmitValues.Focus()
        If optDataItems.Checked Then
            _CurTransmitRow.BeginEdit()
            _CurTransmitRow("Value") = lstDropDown.SelectedItem
            _CurTransmitRow.EndEdit()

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
    ''' Handles both option buttons. Rebinding the DataSource makes the grid pick the table style
    ''' whose MappingName matches the new view's table.
    ''' </summary>
    Private Sub opt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDataItems.CheckedChanged, optRawWords.CheckedChanged
        lstDropDown.Visible = False
        btnDropDown.Visible = False
        If optDataItems.Checked Then
            grdTransmitValues.DataSource = dvTransmitValues
        Else
            grdTransmitValues.DataSource = dvTransmitValuesRaw
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the controls that depend on the source. The bus controller source shows the value
    ''' grid and lists every RT as a destination. An RT source hides the grid and lists "Mode Codes"
    ''' followed by that RT's transmit messages. Previous selections are kept when still in range.
    ''' </summary>
    Private Sub cboSourceRT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSourceRT.SelectedIndexChanged
        Dim CurDest As Integer, CurMsg As Integer, RT As Zeus_Hardware.M1553.RT, TxMessage As TxMessage

        'When the source RT is changed, reload the list of valid send messages
        CurDest = cboDestinationRT.SelectedIndex
        CurMsg = cboSourceMsg.SelectedIndex

        cboWordCount.Visible = True
        Label4.Visible = True
        cboDestinationRT.Enabled = True

        ' Entry 0 of cboSourceRT is always "Bus Controller", added first in SetProperties.
        If cboSourceRT.SelectedIndex = 0 Then
            grpDataItemValues.Visible = True

            cboSourceMsg.Visible = False
            Label5.Visible = False

            'If the bus controller NOT being the destination
            'Then the ITEM ICON is a WRITE
            ItemIcon = imlIcon.Images(0)

            cboDestinationRT.Items.Clear()
            For Each RT In _SequenceItem.MinorCycle.Set.Channel.RTs
                cboDestinationRT.Items.Add(Format(RT.Number, "00") & " " & RT.Name)
            Next

            ' A previous destination is restored only if it is above 0 and still in the rebuilt
            ' list; otherwise the first RT is chosen.
            If CurDest < cboDestinationRT.Items.Count And CurDest > 0 Then
                cboDestinationRT.SelectedIndex = CurDest
            Else
                cboDestinationRT.SelectedIndex = 0
            End If

        Else
            grpDataItemValues.Visible = False

            cboSourceMsg.Visible = True
            Label5.Visible = True

            cboSourceMsg.Items.Clear()
            cboSourceMsg.Items.Add("Mode Codes")

            ' SelectedIndex - 1 skips the "Bus Controller" entry at the top of the source list.
            For Each TxMessage In _SequenceItem.MinorCycle.Set.Channel.RTs(cboSourceRT.SelectedIndex - 1).TxMessages
                cboSourceMsg.Items.Add(Format(TxMessage.SubAddress, "00") & " " & TxMessage.Name)
            Next

            ' Restores the previous message when still valid, otherwise falls back to index 1, the
            ' first entry after "Mode Codes".
            If CurMsg < cboSourceMsg.Items.Count And CurMsg > -1 Then
                cboSourceMsg.SelectedIndex = CurMsg
            Else
                cboSourceMsg.SelectedIndex = 1
            End If
        End If

        SetTransmitItem()
    End Sub

    ''' <summary>
    ''' A "Bus Controller" destination needs no receive message, so that combo is hidden. Otherwise
    ''' the destination's receive messages are listed, preceded by "Mode Codes" only when the bus
    ''' controller is the source.
    ''' </summary>
    Private Sub cboDestinationRT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDestinationRT.SelectedIndexChanged
        Dim CurMsg As Integer
        Dim RT As Zeus_Hardware.M1553.RT, RxMessage As RxMessage

        CurMsg = cboDestinationMsg.SelectedIndex
        If cboDestinationRT.Text = "Bus Controller" Then
            cboDestinationMsg.Visible = False
            Label7.Visible = False

            'If the bus controller NOT being the source
            'Then the ITEM ICON is a READ
            ItemIcon = imlIcon.Images(1)
        Else
            cboDestinationMsg.Visible = True
            Label7.Visible = True

            If cboSourceRT.SelectedIndex <> 0 Then
                'Unless the source is the BC, then the ITEM ICON is a WRITE	
                ItemIcon = imlIcon.Images(2)
            End If

            ' The destination list starts with "Bus Controller" only when it was built by
            ' cboSourceMsg_SelectedIndexChanged for an RT source. In that case the RT index is
            ' shifted down by one.
            If cboDestinationRT.Items(0) = "Bus Controller" Then
                RT = _SequenceItem.MinorCycle.Set.Channel.RTs(cboDestinationRT.SelectedIndex - 1)
            Else
                RT = _SequenceItem.MinorCycle.Set.Channel.RTs(cboDestinationRT.SelectedIndex)
            End If

            cboDestinationMsg.Items.Clear()
            If cboSourceRT.SelectedIndex = 0 Then cboDestinationMsg.Items.Add("Mode Codes")

            For Each RxMessage In RT.RxMessages
                cboDestinationMsg.Items.Add(Format(RxMessage.SubAddress, "00") & " " & RxMessage.Name)
            Next
            ' Keeps the old message index if it still fits, otherwise selects index 1.
            If CurMsg < cboDestinationMsg.Items.Count And CurMsg > -1 Then
                cboDestinationMsg.SelectedIndex = CurMsg
            Else
                cboDestinationMsg.SelectedIndex = 1
            End If
        End If
        SetTransmitItem()
    End Sub

    ''' <summary>
    ''' Index 0 ("Mode Codes") limits the destination to the bus controller and turns cboWordCount
    ''' into a list of mode codes. Any other message offers the bus controller and every RT as
    ''' destinations, with word counts 1 to 32.
    ''' </summary>
    Private Sub cboSourceMsg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSourceMsg.SelectedIndexChanged
        Dim CurDest, CurWord As Integer
        Dim TxMessage As BaseMessage, RT As Zeus_Hardware.M1553.RT
        Dim I As Integer
        CurDest = cboDestinationRT.SelectedIndex
        CurWord = cboWordCount.SelectedIndex
        If cboSourceMsg.SelectedIndex = 0 Then
            cboDestinationRT.Items.Clear()
            cboDestinationRT.Items.Add("Bus Controller")

            cboWordCount.DropDownWidth = 240
            Label4.Text = "Mode Code:"
            cboWordCount.Items.Clear()
            cboWordCount.Items.Add("00 DYNAMIC BUS CONTROL")
            cboWordCount.Items.Add("01 SYNCHRONISE")
            cboWordCount.Items.Add("02 TRANSMIT STATUS WORD")
            cboWordCount.Items.Add("03 INITIATE SELF-TEST")
            cboWordCount.Items.Add("04 TRANSMITTER SHUTDOWN")
            cboWordCount.Items.Add("05 OVERRIDE TRANSMITTER SHUTDOWN")
            cboWordCount.Items.Add("06 INHIBIT TERMINAL FLAG BIT")
            cboWordCount.Items.Add("07 OVERRIDE INHIBIT TERMINAL FLAG BIT")
            cboWordCount.Items.Add("08 RESET REMOTE TERMINAL")
            cboWordCount.Items.Add("16 TRANSMIT VECTOR WORD")
            cboWordCount.Items.Add("18 TRANSMIT LAST COMMAND")
            cboWordCount.Items.Add("19 TRANSMIT BIT WORD")

        Else


            cboDestinationRT.Items.Clear()
            cboDestinationRT.Items.Add("Bus Controller")
            For Each RT In _SequenceItem.MinorCycle.Set.Channel.RTs
                cboDestinationRT.Items.Add(Format(RT.Number, "00") & " " & RT.Name)
            Next

            ' SelectedIndex - 1 skips "Bus Controller" in the source list. The message index is
            ' passed to TxMessages unchanged.
            TxMessage = _SequenceItem.MinorCycle.Set.Channel.RTs(cboSourceRT.SelectedIndex - 1).TxMessages(cboSourceMsg.SelectedIndex)

            cboWordCount.DropDownWidth = cboWordCount.Width
            Label4.Text = "Word Count:"
            cboWordCount.Items.Clear()
            For I = 1 To 32
                If Not TxMessage Is Nothing Then
                    If TxMessage.DataWords.WordName(I - 1) <> "" Then
                        ' Named words show the count padded to four characters followed by the
                        ' name. For example, word 3 named ALT reads "3   (ALT)", and Val still
                        ' reads 3 from it.
                        cboWordCount.Items.Add(I.ToString.PadRight(4, " ") & "(" + TxMessage.DataWords.WordName(I - 1) + ")")
                        cboWordCount.DropDownWidth = 150
                    Else
                        cboWordCount.Items.Add(I)
                    End If
                Else
                    cboWordCount.Items.Add(I)
                End If
            Next I
        End If

        ' Setting SelectedIndex here can raise the destination and word count handlers, which call
        ' SetTransmitItem themselves.
        If CurDest < cboDestinationRT.Items.Count And CurDest > 0 Then
            cboDestinationRT.SelectedIndex = CurDest
        Else
            cboDestinationRT.SelectedIndex = 0
        End If

        If CurWord < cboWordCount.Items.Count And CurWord > 0 Then
            cboWordCount.SelectedIndex = CurWord
        Else
            cboWordCount.SelectedIndex = 0
        End If

        SetTransmitItem()
    End Sub

    ''' <summary>
    ''' Switches cboWordCount between the receive mode codes and word counts 1 to 32 labelled with
    ''' the receive message's data word names.
    ''' </summary>
    Private Sub cboDestinationMsg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDestinationMsg.SelectedIndexChanged
        Dim CurWord As Integer
        Dim RxMessage As RxMessage
        Dim I As Integer

        'Adjust the word count dropdown to be appropriate for either mode code or message selection
        CurWord = cboWordCount.SelectedIndex

        If cboDestinationMsg.Text = "Mode Codes" Then
            cboWordCount.DropDownWidth = 200
            Label4.Text = "Mode Code:"
            cboWordCount.Items.Clear()

            ' When index 31 is chosen in the destination list, the fuller set of receive mode
            ' codes is offered. Any other RT gets mode code 17 only.
            If cboDestinationRT.SelectedIndex = 31 Then
                cboWordCount.Items.Add("01 SYNCHRONISE")
                cboWordCount.Items.Add("03 INITIATE SELF-TEST")
                cboWordCount.Items.Add("04 TRANSMITTER SHUTDOWN")
                cboWordCount.Items.Add("05 OVERRIDE TRANSMITTER SHUTDOWN")
                cboWordCount.Items.Add("06 INHIBIT TERMINAL FLAG BIT")
                cboWordCount.Items.Add("07 OVERRIDE INHIBIT TERMINAL FLAG BIT")
                cboWordCount.Items.Add("08 RESET REMOTE TERMINAL")
                cboWordCount.Items.Add("17 SYNCHRONISE WITH DATA")
                cboWordCount.Items.Add("20 SELECTED TRANSMITTER SHUTDOWN")
                cboWordCount.Items.Add("21 OVERRIDE SELECTED TRANSMITTER SHUTDOWN")

            Else
                cboWordCount.Items.Add("17 SYNCHRONISE WITH DATA")
            End If

        Else
            ' A VB Boolean converts to -1 when True. With an RT source, the RT index becomes
            ' SelectedIndex - 1 (skipping "Bus Controller") and the message index becomes
            ' SelectedIndex + 1 (no "Mode Codes" entry). For example, destination 3 and message 0
            ' give RTs(2).RxMessages(1). With a bus controller source, both indexes are used as
            ' they stand.
            RxMessage = _SequenceItem.MinorCycle.Set.Channel.RTs(cboDestinationRT.SelectedIndex + (cboSourceRT.SelectedIndex > 0)).RxMessages(cboDestinationMsg.SelectedIndex - (cboSourceRT.SelectedIndex > 0))

            cboWordCount.DropDownWidth = cboWordCount.Width
            Label4.Text = "Word Count:"
            cboWordCount.Items.Clear()
            For I = 1 To 32
                If Not RxMessage Is Nothing Then
                    If RxMessage.DataWords.WordName(I - 1) <> "" Then
                        cboWordCount.Items.Add(I.ToString.PadRight(4, " ") & "(" + RxMessage.DataWords.WordName(I - 1) + ")")
                        cboWordCount.DropDownWidth = 150
                    Else
                        cboWordCount.Items.Add(I)
                    End If
                Else
                    cboWordCount.Items.Add(I)
                End If
            Next I
        End If

        If CurWord < cboWordCount.Items.Count And CurWord > 0 Then
            cboWordCount.SelectedIndex = CurWord
        Else
            cboWordCount.SelectedIndex = 0
        End If

        SetTransmitItem()
    End Sub

    ''' <summary>
    ''' The transmit item must be rebuilt before PopulateGrid, because the grid reads
    ''' _TransmitItem.Destination and its data words.
    ''' </summary>
    Private Sub cboWordCount_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWordCount.SelectedIndexChanged
        SetTransmitItem()
        PopulateGrid()
        RepositionDropDownButton()
    End Sub

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Shows a square drop-down button at the right edge of the current cell when that cell takes a
    ''' value from a list. Enumeration and bit graph data items use their EnumText; the raw Parity
    ''' column uses "Good;Bad".
    ''' </summary>
    Private Sub RepositionDropDownButton()
        Dim DB As Rectangle
        Dim DI As Zeus_Hardware.M1553.DataItem

        If grdTransmitValues.ReadOnly Or grdTransmitValues.VisibleRowCount = 0 Then Exit Sub

        ' For example, a cell at X 100, width 70 and height 18 puts an 18 by 18 button at X 152,
        ' level with the cell.
        DB = grdTransmitValues.GetCellBounds(grdTransmitValues.CurrentCell.RowNumber, grdTransmitValues.CurrentCell.ColumnNumber)
        If Not grdTransmitValues.ReadOnly Then
            'If the current item is editing
            'Then Make the drop down list invisible
            'And check if the dropdown should be visible
            If optDataItems.Checked = True Then
                btnDropDown.Visible = False
                lstDropDown.Visible = False


                ' The data item is found by grid row number, which matches the order in which
                ' RebuildDataItemGrid added the rows.
                DI = _TransmitItem.Destination.DataItems(grdTransmitValues.CurrentCell.RowNumber)
                ' The button is only placed when the cell's top lies more than 15 pixels down the
                ' grid.
                If DB.Y > 15 Then
                    If DI.ConversionType = Zeus_Hardware.CONVERSION_TYPE.ENUMERATION Or DI.ConversionType = Zeus_Hardware.CONVERSION_TYPE.BIT_GRAPH Then
                        btnDropDown.Visible = True
                        btnDropDown.BringToFront()

                        lstDropDown.Tag = DI.EnumText
                        ' The cell rectangle travels in the button's Tag so btnDropDown_Click can
                        ' place the list under the cell.
                        btnDropDown.Tag = DB
                        btnDropDown.SetBounds(DB.X + DB.Width - DB.Height, DB.Y, DB.Height, DB.Height)
                    End If
                End If
            Else
                'If the column is Parity then show the drop down arrow
                btnDropDown.Visible = False
                lstDropDown.Visible = False

                If DB.Y > 15 Then
                    If grdTransmitValues.CurrentCell.ColumnNumber = 3 Then
                        btnDropDown.Visible = True
                        btnDropDown.BringToFront()

                        lstDropDown.Tag = "Good;Bad"
                        btnDropDown.Tag = DB
                        btnDropDown.SetBounds(DB.X + DB.Width - DB.Height, DB.Y, DB.Height, DB.Height)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds both tables and their grid styles. The raw style is added first and becomes
    ''' TableStyles(0); the data item style becomes TableStyles(1). The column indexes used across
    ''' this form depend on that order.
    ''' </summary>
    Private Sub InitialiseGrid()
        Dim TS As DataGridTableStyle
        Dim DC As DataTable
        Dim TBCS As DataGridTextBoxColumn

        grdTransmitValues.AllowColumnHeaderMouseDown = False

        dsTransmitValuesRaw = New DataSet("TransmitItemDataRaw")
        DC = dsTransmitValuesRaw.Tables.Add("TransmitValueRaw")
        DC.Columns.Add("Word No.", System.Type.GetType("System.String"))
        DC.Columns.Add("Name", System.Type.GetType("System.String"))
        DC.Columns.Add("Raw", System.Type.GetType("System.String"))
        DC.Columns.Add("Parity", System.Type.GetType("System.String"))

        dvTransmitValuesRaw = New DataView(DC)
        dvTransmitValuesRaw.AllowDelete = False
        dvTransmitValuesRaw.AllowNew = False

        TS = New DataGridTableStyle
        With TS
            .PreferredColumnWidth = 25
            .RowHeadersVisible = False
            .MappingName = DC.TableName
        End With

        grdTransmitValues.TableStyles.Add(TS)
        ' Binding after the style is added makes the grid create one column style per table
        ' column, which is why GridColumnStyles(i) can be read straight afterwards.
        grdTransmitValues.DataSource = dvTransmitValuesRaw

        TS.GridColumnStyles(0).Width = 20
        TS.GridColumnStyles(0).ReadOnly = True
        AddHandler TS.GridColumnStyles(0).WidthChanged, AddressOf grdTransmitValues_ColumnWidthChanged

        TS.GridColumnStyles(1).Width = 90
        TS.GridColumnStyles(1).ReadOnly = True
        AddHandler TS.GridColumnStyles(1).WidthChanged, AddressOf grdTransmitValues_ColumnWidthChanged

        TS.GridColumnStyles(2).Width = 70
        AddHandler TS.GridColumnStyles(2).WidthChanged, AddressOf grdTransmitValues_ColumnWidthChanged

        TS.GridColumnStyles(3).Width = 70
        ' Parity is read-only for typing, so it changes only through the Good/Bad drop-down.
        TS.GridColumnStyles(3).ReadOnly = True
        AddHandler TS.GridColumnStyles(3).WidthChanged, AddressOf grdTransmitValues_ColumnWidthChanged

        TBCS = CType(TS.GridColumnStyles(2), DataGridTextBoxColumn)
        ' The text boxes of the editable columns are kept hidden while the drop-down button is
        ' showing, via HideGridTextBox.
        AddHandler TBCS.TextBox.VisibleChanged, AddressOf HideGridTextBox

        TBCS = CType(TS.GridColumnStyles(3), DataGridTextBoxColumn)
        AddHandler TBCS.TextBox.VisibleChanged, AddressOf HideGridTextBox

        dsTransmitValues = New DataSet("TransmitItemData")
        DC = dsTransmitValues.Tables.Add("TransmitValue")
        DC.Columns.Add("ID", System.Type.GetType("System.String"))
        DC.Columns.Add("Word No.", System.Type.GetType("System.String"))
        DC.Columns.Add("Name", System.Type.GetType("System.String"))
        DC.Columns.Add("Conversion", System.Type.GetType("System.String"))
        DC.Columns.Add("Value", System.Type.GetType("System.String"))
        dvTransmitValues = New DataView(DC)
        dvTransmitValues.AllowDelete = False
        dvTransmitValues.AllowNew = False

        TS = New DataGridTableStyle
        With TS
            .PreferredColumnWidth = 25
            .RowHeadersVisible = False
            .MappingName = DC.TableName
        End With

        grdTransmitValues.TableStyles.Add(TS)
        grdTransmitValues.DataSource = dvTransmitValues

        ' Width 0 hides the ID column. Its value is still read by ValidateTransmitValue to find
        ' the data item.
        TS.GridColumnStyles(0).Width = 0
        TS.GridColumnStyles(0).ReadOnly = True
        TS.GridColumnStyles(1).Width = 20
        TS.GridColumnStyles(1).ReadOnly = True
        AddHandler TS.GridColumnStyles(0).WidthChanged, AddressOf grdTransmitValues_ColumnWidthChanged

        TS.GridColumnStyles(2).Width = 90
        TS.GridColumnStyles(2).ReadOnly = True
        AddHandler TS.GridColumnStyles(1).WidthChanged, AddressOf grdTransmitValues_ColumnWidthChanged

        TS.GridColumnStyles(3).Width = 70
        TS.GridColumnStyles(3).ReadOnly = True
        AddHandler TS.GridColumnStyles(2).WidthChanged, AddressOf grdTransmitValues_ColumnWidthChanged

        TS.GridColumnStyles(4).Width = 70
        AddHandler TS.GridColumnStyles(3).WidthChanged, AddressOf grdTransmitValues_ColumnWidthChanged

        TBCS = CType(TS.GridColumnStyles(4), DataGridTextBoxColumn)
        AddHandler TBCS.TextBox.VisibleChanged, AddressOf HideGridTextBox

        btnDropDown.BackColor = grdTransmitValues.HeaderBackColor
        ' Placing the button inside the grid lets it use the grid-relative bounds from
        ' GetCellBounds directly.
        grdTransmitValues.Controls.Add(btnDropDown)
        grdTransmitValues.AllowSorting = False
    End Sub

    ''' <summary>
    ''' Runs whenever a grid editing text box changes visibility. It hides the box again while the
    ''' drop-down button is shown, so that cell is changed only through the list.
    ''' </summary>
    Private Sub HideGridTextBox(ByVal sender As Object, ByVal e As EventArgs)
        If btnDropDown.Visible Then sender.visible = False
    End Sub

    ''' <summary>
    ''' Refills the raw table from the current transmit item's data words, defaulting to "0000" and
    ''' "Good" for words it lacks. It then re-decodes the data item table from those rows. Only a
    ''' bus controller source has values to edit.
    ''' </summary>
    Private Sub PopulateGrid()
        Dim Index As Integer, N As String, WC As Integer, W As BusController.DataWord, V As String
        Dim MM As ModeMessage, RxM As RxMessage

        dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows.Clear()

        ' Exiting here leaves the raw table empty and the grid binding and data item rows as they
        ' were.
        If cboSourceRT.SelectedIndex <> 0 Then Exit Sub
        ' Mono's grid fails (and then ignores every current cell) when rows come into its empty
        ' list while bound, and keeps the rows it had: it is unbound while its table is refilled.
        grdTransmitValues.DataSource = Nothing

        ' A mode code gets at most one data word row, and only when its data words have names.
        If Label4.Text = "Mode Code:" Then
            MM = CType(_TransmitItem.Destination, ModeMessage)
            If MM.DataWords.WordNames.Length > 0 Then

                W = GetExistingDataWord(0)
                If W Is Nothing Then
                    V = "0000"
                    N = "Good"
                Else
                    ' Parity is turned into proper case, for example GOOD to "Good", which is the
                    ' text that ValidateTransmitValue and OnSave compare against.
                    V = Main.ToHex(W.Raw.ToString, 4, False)
                    N = StrConv(W.Parity.ToString, vbProperCase)
                End If

                dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows.Add(New String() {"00", MM.DataWords.WordNames(0), V, N})
            End If
        Else
            RxM = CType(_TransmitItem.Destination, RxMessage)
            ' Val reads the leading number of the word count text, so "3   (ALT)" yields 3 rows,
            ' numbered 00 to 02.
            For Index = 0 To Val(cboWordCount.Text) - 1
                W = GetExistingDataWord(Index)
                If W Is Nothing Then
                    V = "0000"
                    N = "Good"
                Else
                    V = Main.ToHex(W.Raw.ToString, 4, False)
                    N = StrConv(W.Parity.ToString, vbProperCase)
                End If

                dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows.Add(New String() {Format(Index, "00"), RxM.DataWords.WordNames(Index), V, N})
            Next
        End If

        ' The table contents were replaced, so no earlier row should be validated on the next cell
        ' change.
        _OldTransmitValueRowRaw = -1
        If dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows.Count > 0 Then
            _CurTransmitRowRaw = dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(0)
        Else
            _CurTransmitRowRaw = Nothing
        End If
        ' Data items are decoded from the raw rows just added, so this must come after the refill.
        RebuildDataItemGrid()
        If optRawWords.Checked Then grdTransmitValues.DataSource = dvTransmitValuesRaw
    End Sub

    ''' <summary>
    ''' Re-decodes every data item from the raw rows, keeping only items whose word number is below
    ''' the current word count. Row chooses which row becomes current; its column is then moved to
    ''' Value by grdTransmitValues_CurrentCellChanged.
    ''' </summary>
    Private Sub RebuildDataItemGrid(Optional ByVal Row As Integer = 0)
        Dim DataItem As Zeus_Hardware.M1553.DataItem
        If cboSourceRT.SelectedIndex <> 0 Then Exit Sub

        If optDataItems.Checked Then grdTransmitValues.DataSource = Nothing
        dsTransmitValues.Tables("TransmitValue").Rows.Clear()

        If Not _TransmitItem Is Nothing Then
            If Not _TransmitItem.Destination Is Nothing Then

                For Each DataItem In _TransmitItem.Destination.DataItems
                    ' For example, a word count of 4 keeps items on words 0 to 3.
                    If CDbl(DataItem.WordNumber) < Val(cboWordCount.Text) Then
                        AddDataItem(DataItem)
                    End If
                Next

            End If
        End If

        If optDataItems.Checked = True Then
            grdTransmitValues.DataSource = dvTransmitValues
            If dsTransmitValues.Tables("TransmitValue").Rows.Count > 0 Then
                grdTransmitValues.CurrentCell = New DataGridCell(Row, 2)
            End If
        End If

        ' Rows were replaced, so the remembered row index no longer refers to anything.
        _OldTransmitValueRow = -1

        If dsTransmitValues.Tables("TransmitValue").Rows.Count > 0 Then
            _CurTransmitRow = dsTransmitValues.Tables("TransmitValue").Rows(0)
        Else
            _CurTransmitRow = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Decodes one data item's value from the raw hex rows using the item's bit layout, and appends
    ''' a display row for it.
    ''' </summary>
    Private Sub AddDataItem(ByRef di As Zeus_Hardware.M1553.DataItem)
        Dim Convert As Zeus_Hardware.Data.Convert
        Dim PhysicalValue As String
        Dim Words() As String

        Dim L As Int64

        With Convert
            .Enum_Text = di.EnumText
            .Length = di.Length
            .MSB_Pos = di.MSBPos
            .MSB_Weight = di.MSBWeight
            .Positive = di.PositivePrefix
            .Negative = di.NegativePrefix
            .Precision = di.Precision
            .Sign_Pos = di.SignPos
        End With

        ' For a double-word item, the next word's hex is placed before this word's, making the
        ' next word the high half. For example, word 2 "1234" and word 3 "ABCD" give &HABCD1234.
        ' When the next row is missing, only this word is decoded.
        If di.DoubleWord And dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows.Count > di.WordNumber + 1 Then
            L = CType("&H" & dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(di.WordNumber + 1)("Raw") & dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(di.WordNumber)("Raw"), Int64)
            Convert.Decode(di.ConversionType, PhysicalValue, L)
        Else
            L = CType("&H" & dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(di.WordNumber)("Raw"), Int64)
            Convert.Decode(di.ConversionType, PhysicalValue, L)
        End If

        dsTransmitValues.Tables("TransmitValue").Rows.Add(New String() {di.ID, Format(di.WordNumber, "00"), di.Name, Zeus_Hardware.Helper.GetConversionText(di.ConversionType), PhysicalValue})
    End Sub

    ''' <summary>
    ''' Checks one row of the active view and returns True when the input is rejected, after a
    ''' message and a move back to the bad cell. In data item view, the typed value is encoded into
    ''' the raw word(s). In raw view, parity and hex are checked and the data items are re-decoded.
    ''' </summary>
    Private Function ValidateTransmitValue(ByVal RowNumber As Integer) As Boolean
        Dim PhysicalValue, RawValue, RawParity, MinValueStr, MaxValueStr As String
        Dim DR() As DataRow
        Dim DI As Zeus_Hardware.M1553.DataItem
        Dim RawValueUInt32 As UInt32
        Dim RawValueUInt16 As UInt16
        Dim Convert As Zeus_Hardware.Data.Convert

        If grdTransmitValues.ReadOnly Then Exit Function

        If optDataItems.Checked Then
            DR = dsTransmitValues.Tables("TransmitValue").Select

            ' Commits any pending text in the Value column so the DataRow holds what the user
            ' typed.
            grdTransmitValues.EndEdit(grdTransmitValues.TableStyles(1).GridColumnStyles(4), RowNumber, False)

            PhysicalValue = CStr(DR(RowNumber)("Value"))
            ' The hidden ID column is the key into DataItems, because grid rows are a filtered
            ' subset of them.
            DI = _TransmitItem.Destination.DataItems(DR(RowNumber)("ID"))

            With Convert
                .Enum_Text = DI.EnumText
                .Length = DI.Length
                .MSB_Pos = DI.MSBPos
                .MSB_Weight = DI.MSBWeight
                .Positive = DI.PositivePrefix
                .Negative = DI.NegativePrefix
                .Precision = DI.Precision
                .Sign_Pos = DI.SignPos
            End With
            ' The item's current raw word is passed as the starting value for Encode.
            RawValueUInt32 = System.Convert.ToUInt32(CType("&H" & dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(DI.WordNumber)("Raw"), Int64))

            ' A non-zero result from Encode means the value cannot be encoded. GetRange supplies
            ' the bounds shown in the message.
            If Convert.Encode(DI.ConversionType, PhysicalValue, RawValueUInt32) <> 0 Then
                'Display an error message and exit
                Convert.GetRange(DI.ConversionType, MinValueStr, MaxValueStr)
                MsgBox("The specified value for this data item must be between " & MinValueStr & " and " & MaxValueStr & ".", MsgBoxStyle.Exclamation, "Invalid Value")
                grdTransmitValues.CurrentCell = New DataGridCell(RowNumber, 4)
                Return True
            End If

            RawValue = Main.ToHex(RawValueUInt32, 4, False)
            ' Only the last four hex characters, the low 16 bits, go back into the item's own
            ' word.
            RawValue = Mid(RawValue, RawValue.Length - 3, 4)
            If RawValue <> dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(DI.WordNumber)("Raw") Then
                dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(DI.WordNumber)("Raw") = RawValue
                ' Changing a raw word can change other items in the same word, so all items are
                ' re-decoded with RowNumber kept current.
                RebuildDataItemGrid(RowNumber)
            Else
                DR(RowNumber)("Value") = PhysicalValue
            End If

            'If 16 bit and not last word AND next word contains DATA from previous
            'Then Rebuild previous word and refresh screen
            If DI.DoubleWord And dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows.Count > DI.WordNumber + 1 Then
                ' The first four of eight hex digits are the high 16 bits, which belong to the
                ' next word. For example, &HABCD1234 stores "ABCD" there and "1234" in the item's
                ' own word.
                RawValue = Mid(Main.ToHex(RawValueUInt32, 8, False), 1, 4)
                If RawValue <> dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(DI.WordNumber + 1)("Raw") Then
                    dsTransmitValuesRaw.Tables("TransmitValueRaw").Rows(DI.WordNumber + 1)("Raw") = RawValue
                    RebuildDataItemGrid(RowNumber)
                Else
                    DR(RowNumber)("Value") = PhysicalValue
                End If
            End If

            Return False
        Else
            DR = dsTransmitValuesRaw.Tables("TransmitValueRaw").Select

            grdTransmitValues.EndEdit(grdTransmitValues.TableStyles(0).GridColumnStyles(2), RowNumber, False)
            grdTransmitValues.EndEdit(grdTransmitValues.TableStyles(0).GridColumnStyles(3), RowNumber, False)

            RawValue = CStr(DR(RowNumber)("Raw"))
            RawParity = CStr(DR(RowNumber)("Parity"))

            ' Parity is accepted in any case and stored as "Good" or "Bad".
            If UCase(RawParity) = "GOOD" Or UCase(RawParity) = "BAD" Then
                DR(RowNumber)("Parity") = StrConv(RawParity, VbStrConv.ProperCase)
            Else
                MsgBox("The specified value for the parity must be either Good or Bad.", MsgBoxStyle.Exclamation, "Invalid Parity")
                grdTransmitValues.CurrentCell = New DataGridCell(RowNumber, 3)
                Return True
            End If

            Try
                ' Non-hex text, an empty cell or a value above FFFF makes this conversion throw.
                ' For example, "1FFFF" is rejected.
                RawValueUInt16 = System.Convert.ToUInt16(CType("&H" & RawValue, Int64))
            Catch ex As Exception
                MsgBox("Invalid raw hex value entered.", MsgBoxStyle.Exclamation, "Invalid Raw Value")
                grdTransmitValues.CurrentCell = New DataGridCell(RowNumber, 2)
                Return True
            End Try

            ' The value is written back through Main.ToHex at four digits, then the data items are
            ' re-decoded to follow the new word.
            DR(RowNumber)("Raw") = Main.ToHex(RawValueUInt16, 4, False)
            RebuildDataItemGrid()
        End If
    End Function

    ''' <summary>
    ''' Fills the fixed parts of the form: the bus option, the source list (bus controller first,
    ''' then each RT except number 31), the grid and the labels. Raw view is then selected.
    ''' </summary>
    Private Sub SetProperties()
        ItemNameEnabled = False

        cboSourceRT.Focus()
        If _SequenceItem.Bus = Zeus_Hardware.M1553.BUS_HALF.A Then
            optBusA.Checked = True
        Else
            optBusB.Checked = True
        End If

        cboSourceRT.Items.Add("Bus Controller")
        For Each RT As Zeus_Hardware.M1553.RT In _SequenceItem.MinorCycle.Set.Channel.RTs
            If RT.Number <> 31 Then cboSourceRT.Items.Add(Format(RT.Number, "00") & " " & RT.Name)
        Next

        InitialiseGrid()

        lblNumber.Text = CStr(_SequenceItem.Number)

        lblMinorCycle.Text = _SequenceItem.MinorCycle.Name

        ' Comes after InitialiseGrid so the option button handler has a raw view to bind.
        optRawWords.Checked = True
    End Sub

    ''' <summary>
    ''' Builds Source (Nothing for a bus controller source) and Destination (Nothing for a bus
    ''' controller destination) from the combos, plus the word count. It then reuses a matching item
    ''' already in the set, or creates a new one with good parity, and shows its name.
    ''' </summary>
    Private Function SetTransmitItem() As TransmitItem
        Dim Source, Destination As BaseMessage, WC As String, i As TransmitItem(), WordCount As Integer

        If cboSourceRT.SelectedIndex <> 0 Then
            If cboSourceMsg.SelectedIndex = 0 Then
                ' The mode code number is the first two characters of the word count text. For
                ' example, "08 RESET REMOTE TERMINAL" gives 8.
                Source = _SequenceItem.MinorCycle.Set.Channel.RTs(cboSourceRT.SelectedIndex - 1).ModeMessages(CType(Val(Mid(cboWordCount.Text, 1, 2)), MODE_CODES))
            Else
                Source = _SequenceItem.MinorCycle.Set.Channel.RTs(cboSourceRT.SelectedIndex - 1).TxMessages(cboSourceMsg.SelectedIndex)
            End If
        End If

        If cboDestinationRT.Text <> "Bus Controller" Then
            Dim RT As Zeus_Hardware.M1553.RT

            If cboDestinationRT.Items(0) = "Bus Controller" Then
                RT = _SequenceItem.MinorCycle.Set.Channel.RTs(cboDestinationRT.SelectedIndex - 1)
            Else
                RT = _SequenceItem.MinorCycle.Set.Channel.RTs(cboDestinationRT.SelectedIndex)
            End If

            If cboDestinationMsg.Text = "Mode Codes" Then
                Destination = RT.ModeMessages(CType(Val(Mid(cboWordCount.Text, 1, 2)), MODE_CODES))
            ElseIf cboDestinationMsg.Items(0) = "Mode Codes" Then
                Destination = RT.RxMessages(cboDestinationMsg.SelectedIndex)
            Else
                Destination = RT.RxMessages(cboDestinationMsg.SelectedIndex + 1)
            End If
        End If

        If Label4.Text = "Mode Code:" Then
            ' For example, "17 SYNCHRONISE WITH DATA" gives a word count of 1, and "08 RESET
            ' REMOTE TERMINAL" gives 0.
            WC = Mid(cboWordCount.Text, 1, 2)
            ' The mode codes from 16 up carry one data word; all others are sent with none.
            If Val(WC) >= 16 Then
                WordCount = 1
            Else
                WordCount = 0
            End If
        Else
            WordCount = Val(cboWordCount.Text)
        End If

        ' Contains returns every matching item in the set. The first one is reused, so data words
        ' already stored for it show in the grid.
        i = _SequenceItem.MinorCycle.Set.TransmitItems.Contains(Source, Destination, WordCount)
        If Not i Is Nothing AndAlso i.Length > 0 Then
            _TransmitItem = i(0)
            _TransmitItemNotNew = True
        Else
            _TransmitItem = New TransmitItem(_SequenceItem.MinorCycle.Set, Source, Destination, Zeus_Hardware.PARITY.GOOD, WordCount)
            _TransmitItemNotNew = False
        End If

        ItemName = _TransmitItem.Name
    End Function

    ''' <summary>
    ''' Returns the data word at Index from the item found in the set when SetTransmitItem matched
    ''' one, otherwise from the sequence item's saved transmit item. It returns Nothing when Index
    ''' is past the end or neither item exists.
    ''' </summary>
    Public Function GetExistingDataWord(ByVal Index As Integer) As BusController.DataWord
        Dim TI As TransmitItem
        If Not _SequenceItem.TransmitItem Is Nothing Then TI = _SequenceItem.TransmitItem
        If _TransmitItemNotNew Then TI = _TransmitItem
        If Not TI Is Nothing Then
            If Index < TI.DataWords.Count Then
                Return TI.DataWords(Index)
            Else
                Return Nothing
            End If
        End If
    End Function
#End Region

#Region "Properties overrides"

    ''' <summary>
    ''' For a new item, selecting index 0 runs cboSourceRT_SelectedIndexChanged and starts with the
    ''' bus controller as the source.
    ''' </summary>
    Protected Overrides Sub InitialiseProperties()
        ItemName = "<No Message Selected>"
        SetProperties()
        cboSourceRT.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Restores the combos from the saved transmit item: source RT, source message, word count,
    ''' then destination. Each assignment runs handlers that rebuild the next list, so this order
    ''' has to be kept.
    ''' </summary>
    Protected Overrides Sub LoadProperties()
        ItemName = "<No Message Selected>"
        ItemNameEnabled = False

        SetProperties()

        If Not _SequenceItem.TransmitItem Is Nothing Then
            If _SequenceItem.TransmitItem.Source Is Nothing Then
                'It's a NOOP item

                cboSourceRT.SelectedIndex = 0
            ElseIf TypeOf _SequenceItem.TransmitItem.Source Is ModeMessage Then
                'It's a mode code command
                Dim MM As ModeMessage = CType(_SequenceItem.TransmitItem.Source, ModeMessage)

                ' The +1 skips the "Bus Controller" entry at the top of the source list.
                cboSourceRT.SelectedIndex = MM.RT.Number + 1

                cboSourceMsg.SelectedIndex = 0

                ' The mode code is shown as two digits plus its name with underscores turned into
                ' spaces. For example, code 8 named RESET_REMOTE_TERMINAL becomes "08 RESET REMOTE
                ' TERMINAL".
                cboWordCount.Text = Format(Val(MM.ModeCode), "00") & " " & MM.ModeCode.ToString.Replace("_", " ")
            Else
                'It's a data transfer command
                Dim TM As TxMessage = CType(_SequenceItem.TransmitItem.Source, TxMessage)

                cboSourceRT.SelectedIndex = TM.RT.Number + 1
                cboSourceMsg.SelectedIndex = TM.SubAddress

                ' Word counts are listed from 1, so count n is at index n - 1.
                cboWordCount.SelectedIndex = _SequenceItem.TransmitItem.WordCount - 1
            End If

            If _SequenceItem.TransmitItem.Destination Is Nothing Then
                cboDestinationRT.SelectedIndex = 0
            ElseIf TypeOf _SequenceItem.TransmitItem.Destination Is ModeMessage Then
                'It's a mode code command
                Dim MM As ModeMessage = CType(_SequenceItem.TransmitItem.Destination, ModeMessage)

                cboDestinationRT.SelectedIndex = MM.RT.Number

                cboDestinationMsg.SelectedIndex = 0

                cboWordCount.Text = Format(Val(MM.ModeCode), "00") & " " & MM.ModeCode.ToString.Replace("_", " ")
            Else
                'It's a data transfer command
                Dim RM As RxMessage = CType(_SequenceItem.TransmitItem.Destination, RxMessage)


                ' With a bus controller source, the destination list has no "Bus Controller" entry
                ' and the message list starts with "Mode Codes", so both numbers are used
                ' directly. With an RT source, the RT index moves up one and the message index
                ' down one.
                If cboSourceRT.Text = "Bus Controller" Then
                    cboDestinationRT.SelectedIndex = RM.RT.Number
                    cboDestinationMsg.SelectedIndex = RM.SubAddress
                Else
                    cboDestinationRT.SelectedIndex = RM.RT.Number + 1
                    cboDestinationMsg.SelectedIndex = RM.SubAddress - 1
                End If
                cboWordCount.SelectedIndex = _SequenceItem.TransmitItem.WordCount - 1
            End If

        End If

        ' A bus controller to RT item with data items opens in data item view instead of raw view.
        If Not _TransmitItem Is Nothing Then
            If _TransmitItem.Source Is Nothing And Not _TransmitItem.Destination Is Nothing Then
                If _TransmitItem.Destination.DataItems.Count > 0 Then
                    optDataItems.Checked = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the chosen transmit item to the set, copies the raw grid rows into its data words by
    ''' position, and stores it and the bus half on the sequence item. Saving is cancelled with a
    ''' message when there is no source or the set refuses the item.
    ''' </summary>
    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)
        Dim Index As Integer, TI As TransmitItem, W As BusController.DataWord, DR As DataRow

        Index = cboSourceRT.SelectedIndex

        If Index = -1 Then
            MsgBox("You must select a source and destination for this sequence item to transmit.", MsgBoxStyle.Critical, "Cannot Save Sequence Item")
            cboSourceRT.Focus()
            Cancel = True
            Exit Sub
        End If

        ' Add returns Nothing when the set rejects the item; the message points to a source and
        ' destination on the same RT.
        TI = _SequenceItem.MinorCycle.Set.TransmitItems.Add(_TransmitItem)

        If TI Is Nothing Then
            MsgBox("You have entered an invalid Bus Controller message. Please check your source and destination and ensure they are not the same RT.", MsgBoxStyle.Critical, "Cannot Save Sequence Item")

            cboSourceRT.Focus()
            Cancel = True
            Exit Sub
        End If

        Index = 0
        If TI.DataWords.Count > 0 Then
            For Each DR In dsTransmitValuesRaw.Tables("TransmitValueRaw").Select
                'Save the Raw and Parity data into the data words
                'Need to make sure that only one data word is created per data item
                'as there can be more than one data item stored in a data word

                W = TI.DataWords(Index)

                ' Each row's hex text becomes the word's raw value. Parity "Good" maps to GOOD,
                ' and any other text to BAD.
                W.Raw = System.Convert.ToUInt16(CType("&H" & DR("Raw"), Int64))
                If DR("Parity") = "Good" Then
                    W.Parity = Zeus_Hardware.PARITY.GOOD
                Else
                    W.Parity = Zeus_Hardware.PARITY.BAD
                End If
                Index += 1
            Next
        End If

        _SequenceItem.TransmitItem = TI

        If optBusA.Checked Then
            _SequenceItem.Bus = Zeus_Hardware.M1553.BUS_HALF.A
        Else
            _SequenceItem.Bus = Zeus_Hardware.M1553.BUS_HALF.B
        End If

        TI.SaveValue()
    End Sub

    ''' <summary>
    ''' Makes both the message selection group and the data value group read-only through
    ''' MakeReadOnly.
    ''' </summary>
    Protected Overrides Sub DisableRestrictedControls()
        MakeReadOnly(grpMessageProperties)
        MakeReadOnly(grpDataItemValues)
    End Sub

#End Region

End Class
End Namespace
