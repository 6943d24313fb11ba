' Edits a shared collection of bound sources, each pairing a hardware data source with a format
' byte, through a chain of dependent dropdowns. The constructor fills the channel list, then
' RefreshDisplay lists the bound sources. Selecting one pushes its settings back down the chain,
' and each dropdown's change handler rebuilds the lists below it. GetDataSource reads the chain
' back into a source and format, and the Add, Update and Delete buttons write straight into the
' collection and refresh. Every restore step relies on the handler of the step before it having
' already filled the next list.
Imports Zeus_Hardware
Namespace Properties.Display
Public Class DataSource

#Region " Member Variables "
    ''' <summary>
    ''' Hardware model whose channel collections feed cboChannel; it is read only in the
    ''' constructor.
    ''' </summary>
    Private _HW As HW
    ''' <summary>
    ''' Held by reference, so Add, Remove and the property writes in the button handlers change the
    ''' caller's collection directly.
    ''' </summary>
    Private _BoundSources As Zeus_Hardware.Display.BoundSourceCollection
#End Region

#Region " Contructors / Destructors "
    ''' <summary>
    ''' Neither argument is reassigned, so ByRef has no effect on the caller's variables.
    ''' </summary>
    Public Sub New(ByRef HW As HW, ByRef BoundSources As Zeus_Hardware.Display.BoundSourceCollection)
        MyBase.New()
        InitializeComponent()

        ' Assign the local variables
        _HW = HW
        _BoundSources = BoundSources


        ' Populate the channel dropdown with channel objects for each type
        Dim C429Rx As Zeus_Hardware.A429.RxChannel, C429Tx As Zeus_Hardware.A429.TxChannel
        Dim C717Rx As Zeus_Hardware.A717.RxChannel, C717Tx As Zeus_Hardware.A717.TxChannel
        Dim C1553 As Zeus_Hardware.M1553.Channel
        For Each C429Rx In _HW.A429_RxChannels
            cboChannel.Items.Add(C429Rx)
        Next
        For Each C429Tx In _HW.A429_TxChannels
            cboChannel.Items.Add(C429Tx)
        Next
        For Each C717Rx In _HW.A717_RxChannels
            cboChannel.Items.Add(C717Rx)
        Next
        For Each C717Tx In _HW.A717_TxChannels
            cboChannel.Items.Add(C717Tx)
        Next
        For Each C1553 In _HW.M1553_Channels
            cboChannel.Items.Add(C1553)
        Next

        ' Runs last because selecting the first bound source sets cboChannel.SelectedItem, which
        ' only works once the channel list is filled; with no bound sources nothing is selected.
        Me.RefreshDisplay()
    End Sub

#End Region

#Region " ToolStrip Events "
    Public Sub Save()

        ' Writes the current picks into the selected bound source through the update handler,
        ' called straight (PerformClick does nothing while the tab is hidden). The button is
        ' disabled when no sources exist.
        If btnUpdate.Enabled Then btnUpdate_Click(btnUpdate, EventArgs.Empty)

    End Sub
#End Region

#Region " Data Source Retrieval "
    Public Sub GetDataSource(ByRef ds As Zeus_Hardware.Data.BaseDataSource, ByRef df As Byte)
        ' The boxes' own tests stand for their Visible, which is False while the tab is hidden.
        ' The first matching TypeOf wins. If no channel is selected or no text matches, ds and df
        ' keep what was passed in. The button handlers treat a Nothing ds as nothing to save.
        Select Case True
            Case TypeOf cboChannel.SelectedItem Is Zeus_Hardware.A429.BaseChannel
                If TypeOf cboA429DataItem.SelectedItem Is String Then
                    ' Index 4 is the "Any" entry that cboA429Label_SelectedIndexChanged adds after
                    ' the four SDI codes; a specific code reads from that SDI's own label, e.g.
                    ' "10" is index 2 and gives SDILabels(2).Value.
                    If cboA429Label.SelectedItem.SDISpecified AndAlso cboA429SDI.SelectedIndex <> 4 Then
                        Select Case cboA429DataItem.Text
                            ' Raw Word and SSM share the same Value; only df tells them apart, and
                            ' 0 and 1 match their positions in cboA429DataItem, which the SDI_A429
                            ' restore uses as the index.
                            Case "Raw Word"
                                ds = CType(cboA429Label.SelectedItem, Zeus_Hardware.A429.Label).SDILabels(cboA429SDI.SelectedIndex).Value
                                df = 0
                            Case "SSM"
                                ds = CType(cboA429Label.SelectedItem, Zeus_Hardware.A429.Label).SDILabels(cboA429SDI.SelectedIndex).Value
                                df = 1
                        End Select
                    Else
                        Select Case cboA429DataItem.Text
                            Case "Raw Word"
                                ds = CType(cboA429Label.SelectedItem, Zeus_Hardware.A429.Label).Value
                                df = 0
                            Case "SSM"
                                ds = CType(cboA429Label.SelectedItem, Zeus_Hardware.A429.Label).Value
                                df = 1
                        End Select
                    End If
                Else
                    If cboA429Label.SelectedItem.SDISpecified Then
                        ' The SDI dropdown index is passed as the SDI byte, so with "Any" selected
                        ' the value passed is 4.
                        ds = CType(cboA429DataItem.SelectedItem, Zeus_Hardware.A429.DataItem).Value(CByte(cboA429SDI.SelectedIndex))
                    Else
                        ds = CType(cboA429DataItem.SelectedItem, Zeus_Hardware.A429.DataItem).Value(Zeus_Hardware.A429.SDI_VALUES.NONE)
                    End If
                    df = 0
                End If

            Case TypeOf cboChannel.SelectedItem Is Zeus_Hardware.A717.BaseChannel
                If TypeOf cboA717DataItem.SelectedItem Is String Then
                    ' df 0 and 1 match the positions of "Raw Word" and "FOM" in cboA717DataItem,
                    ' which the SDI_Word717 restore uses as the index.
                    Select Case cboA717DataItem.Text
                        Case "Raw Word"
                            ds = CType(cboA717Word.SelectedItem, Zeus_Hardware.A717.Word).Value
                            df = 0
                        Case "FOM"
                            ds = CType(cboA717Word.SelectedItem, Zeus_Hardware.A717.Word).Value
                            df = 1
                    End Select
                Else
                    ds = CType(cboA717DataItem.SelectedItem, Zeus_Hardware.A717.DataItem).Value
                    df = 0
                End If

            Case TypeOf cboChannel.SelectedItem Is Zeus_Hardware.M1553.Channel
                ' Entries 0 to 2 are Command Word, Status Word and Bus, so data words start at
                ' index 3; index 5, for example, is data word 2.
                If cboM1553Word.SelectedIndex > 2 Then
                    If TypeOf cboM1553DataItem.SelectedItem Is String Then
                        Select Case cboM1553DataItem.Text
                            Case "Raw Word"
                                ds = CType(cboM1553Message.SelectedItem, Zeus_Hardware.M1553.BaseMessage).DataWords.WordValue(cboM1553Word.SelectedIndex - 3)
                                df = 0
                        End Select
                    Else
                        ' The data item list can be empty after ReloadMessages clears it, which
                        ' leaves SelectedItem as Nothing.
                        If cboM1553DataItem.SelectedItem Is Nothing Then
                            ds = Nothing
                        Else
                            ds = CType(cboM1553DataItem.SelectedItem, Zeus_Hardware.M1553.DataItem).Value
                        End If
                        df = 0
                    End If
                Else
                    ' All three read the message Value; df 0, 1 or 2 equals the entry's position,
                    ' which the M1553_Message restore uses as cboM1553Word's index.
                    Select Case cboM1553Word.Text
                        Case "Command Word"
                            ds = CType(cboM1553Message.SelectedItem, Zeus_Hardware.M1553.BaseMessage).Value
                            df = 0
                        Case "Status Word"
                            ds = CType(cboM1553Message.SelectedItem, Zeus_Hardware.M1553.BaseMessage).Value
                            df = 1
                        Case "Bus"
                            ds = CType(cboM1553Message.SelectedItem, Zeus_Hardware.M1553.BaseMessage).Value
                            df = 2
                    End Select
                End If
        End Select
    End Sub
#End Region

#Region " Combo Box Events "
    Private Sub cboChannel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboChannel.SelectedIndexChanged
        Dim C429 As Zeus_Hardware.A429.BaseChannel
        Dim Label As Zeus_Hardware.A429.Label
        Dim C717 As Zeus_Hardware.A717.BaseChannel
        Dim SF717 As Zeus_Hardware.A717.SubFrame, Word As Zeus_Hardware.A717.Word
        Dim C1553 As Zeus_Hardware.M1553.Channel, RT As Zeus_Hardware.M1553.RT
        Dim Idx As Integer

        ' Only the panel for the chosen bus type is shown; an unmatched item leaves the panels
        ' unchanged.
        Select Case True
            Case TypeOf cboChannel.SelectedItem Is Zeus_Hardware.A429.BaseChannel
                ' This is a 429 source, now set the data items
                C429 = CType(cboChannel.SelectedItem, Zeus_Hardware.A429.BaseChannel)
                Me.pnlA429.Visible = True
                Me.pnlA717.Visible = False
                Me.pnlM1553.Visible = False

                ' Reload the label boxes
                Idx = cboA429Label.SelectedIndex
                cboA429Label.Items.Clear()
                For Each Label In C429.Labels
                    cboA429Label.Items.Add(Label)
                Next
                If Idx >= 0 AndAlso Idx < cboA429Label.Items.Count Then
                    cboA429Label.SelectedIndex = Idx
                ElseIf cboA429Label.Items.Count > 0 Then
                    cboA429Label.SelectedIndex = 0
                End If

            Case TypeOf cboChannel.SelectedItem Is Zeus_Hardware.A717.BaseChannel
                ' This is a 717 source, now set the data items
                C717 = CType(cboChannel.SelectedItem, Zeus_Hardware.A717.BaseChannel)
                Me.pnlA429.Visible = False
                Me.pnlA717.Visible = True
                Me.pnlM1553.Visible = False

                ' Reload the label boxes
                Idx = cboA717Word.SelectedIndex
                cboA717Word.Items.Clear()
                ' Words from every subframe are flattened into one list in subframe order.
                For Each SF717 In C717.SubFrames
                    For Each Word In SF717.Words
                        cboA717Word.Items.Add(Word)
                    Next
                Next
                If Idx >= 0 AndAlso Idx < cboA717Word.Items.Count Then
                    cboA717Word.SelectedIndex = Idx
                ElseIf cboA717Word.Items.Count > 0 Then
                    cboA717Word.SelectedIndex = 0
                End If

            Case TypeOf cboChannel.SelectedItem Is Zeus_Hardware.M1553.Channel
                ' This is a 1553 source, now set the data items
                C1553 = CType(cboChannel.SelectedItem, Zeus_Hardware.M1553.Channel)
                Me.pnlA429.Visible = False
                Me.pnlA717.Visible = False
                Me.pnlM1553.Visible = True

                ' Reload the Remote Terminals
                Idx = cboM1553RT.SelectedIndex
                cboM1553RT.Items.Clear()
                For Each RT In C1553.RTs
                    cboM1553RT.Items.Add(RT)
                Next
                If Idx >= 0 AndAlso Idx < cboM1553RT.Items.Count Then
                    cboM1553RT.SelectedIndex = Idx
                ElseIf cboM1553RT.Items.Count > 0 Then
                    cboM1553RT.SelectedIndex = 0
                End If

        End Select
    End Sub

    Private Sub cboDataSources_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDataSources.SelectedIndexChanged
        ' The bound source whose settings are copied back into the dropdowns.
        Dim BoundsoSource As Zeus_Hardware.Display.BoundSource = CType(cboDataSources.SelectedItem, Zeus_Hardware.Display.BoundSource)

        ' Any runtime error in the steps below, such as a failed cast or an item not found, jumps
        ' to the message box; assignments already made stay in place.
        On Error GoTo Error_Handler

        ' An unbound source just resets the channel to the first entry.
        If BoundsoSource.DataSource Is Nothing Then
            If cboChannel.Items.Count > 0 Then cboChannel.SelectedIndex = 0
            Exit Sub
        End If
        ' Assignments run top-down: channel, then label or word, then data item, then SDI, because
        ' each one's change handler fills the list the next assignment selects from. SDI has to
        ' come after the label, whose handler resets it to "Any".
        Select Case BoundsoSource.DataSource.DataSourceType
            Case Zeus_Hardware.Data.DATASOURCE_TYPE.A429
                ' Assign the complex item settings
                cboChannel.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.A429.BaseLabel).Channel
                ' The label dropdown holds parent Labels, so an SDILabel message is mapped to its
                ' Label.
                If TypeOf BoundsoSource.DataSource.Message Is Zeus_Hardware.A429.SDILabel Then
                    cboA429Label.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.A429.SDILabel).Label
                Else
                    cboA429Label.SelectedItem = BoundsoSource.DataSource.Message
                End If

                ' Assign the dataitem and if needed the SDI values
                cboA429DataItem.SelectedItem = BoundsoSource.DataSource.DataItem
                If cboA429Label.SelectedItem.SDISpecified Then
                    Dim Src429 As Zeus_Hardware.A429.DataSource = CType(BoundsoSource.DataSource, Zeus_Hardware.A429.DataSource)
                    ' Set the SDI value
                    cboA429SDI.SelectedIndex = Src429.SDI
                End If

            Case Zeus_Hardware.Data.DATASOURCE_TYPE.SDI_A429
                ' Assign the complex item settings
                cboChannel.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.A429.BaseLabel).Channel
                If TypeOf BoundsoSource.DataSource.Message Is Zeus_Hardware.A429.SDILabel Then
                    cboA429Label.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.A429.SDILabel).Label
                Else
                    cboA429Label.SelectedItem = BoundsoSource.DataSource.Message
                End If
                ' Assign the Dataitem and if needed the SDI values
                cboA429DataItem.SelectedIndex = BoundsoSource.DataSourceFormat
                If cboA429Label.SelectedItem.SDISpecified Then
                    Dim Src429 As Zeus_Hardware.A429.DataSource = CType(BoundsoSource.DataSource, Zeus_Hardware.A429.DataSource)
                    ' Set the SDI value
                    cboA429SDI.SelectedIndex = Src429.SDI
                End If

            Case Zeus_Hardware.Data.DATASOURCE_TYPE.Word717
                ' Assign the complex item settings
                cboChannel.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.A717.Word).Channel
                cboA717Word.SelectedItem = BoundsoSource.DataSource.Message
                ' Assign the Dataitem and if needed the SDI values
                cboA717DataItem.SelectedItem = BoundsoSource.DataSource.DataItem

            Case Zeus_Hardware.Data.DATASOURCE_TYPE.SDI_Word717
                ' Assign the complex item settings
                cboChannel.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.A717.Word).Channel
                cboA717Word.SelectedItem = BoundsoSource.DataSource.Message
                ' Assign the Dataitem and if needed the SDI values
                cboA717DataItem.SelectedIndex = BoundsoSource.DataSourceFormat

            Case Zeus_Hardware.Data.DATASOURCE_TYPE.M1553_Word
                ' Assign the complex item settings
                cboChannel.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.M1553.BaseMessage).RT.Channel
                cboM1553RT.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.M1553.BaseMessage).RT
                Select Case True
                    Case TypeOf BoundsoSource.DataSource.Message Is Zeus_Hardware.M1553.RxMessage
                        optM1553Rx.Checked = True
                    Case TypeOf BoundsoSource.DataSource.Message Is Zeus_Hardware.M1553.TxMessage
                        optM1553Tx.Checked = True
                    Case TypeOf BoundsoSource.DataSource.Message Is Zeus_Hardware.M1553.ModeMessage
                        optM1553ModeCode.Checked = True
                End Select
                cboM1553Message.SelectedItem = BoundsoSource.DataSource.Message
                ' Adding 3 skips the three fixed entries, so WordNumber 0 becomes index 3; that
                ' handler then lists that word's data items before the item is selected.
                cboM1553Word.SelectedIndex = CType(BoundsoSource.DataSource.DataItem, Zeus_Hardware.M1553.DataItem).WordNumber + 3
                cboM1553DataItem.SelectedItem = BoundsoSource.DataSource.DataItem

            Case Zeus_Hardware.Data.DATASOURCE_TYPE.SDI_M1553_Word
                ' Assign the complex item settings
                cboChannel.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.M1553.BaseMessage).RT.Channel
                cboM1553RT.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.M1553.BaseMessage).RT
                Select Case True
                    Case TypeOf BoundsoSource.DataSource.Message Is Zeus_Hardware.M1553.RxMessage
                        optM1553Rx.Checked = True
                    Case TypeOf BoundsoSource.DataSource.Message Is Zeus_Hardware.M1553.TxMessage
                        optM1553Tx.Checked = True
                    Case TypeOf BoundsoSource.DataSource.Message Is Zeus_Hardware.M1553.ModeMessage
                        optM1553ModeCode.Checked = True
                End Select
                cboM1553Message.SelectedItem = BoundsoSource.DataSource.Message
                ' The word number comes from the data source itself, and format 0 selects "Raw
                ' Word", the only string entry.
                cboM1553Word.SelectedIndex = CType(BoundsoSource.DataSource, Zeus_Hardware.M1553.DataSource).WordNumber + 3
                cboM1553DataItem.SelectedIndex = BoundsoSource.DataSourceFormat

            Case Zeus_Hardware.Data.DATASOURCE_TYPE.M1553_Message
                ' Assign the complex item settings
                cboChannel.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.M1553.BaseMessage).RT.Channel
                cboM1553RT.SelectedItem = CType(BoundsoSource.DataSource.Message, Zeus_Hardware.M1553.BaseMessage).RT

                Select Case True
                    Case TypeOf BoundsoSource.DataSource.Message Is Zeus_Hardware.M1553.RxMessage
                        optM1553Rx.Checked = True
                    Case TypeOf BoundsoSource.DataSource.Message Is Zeus_Hardware.M1553.TxMessage
                        optM1553Tx.Checked = True
                    Case TypeOf BoundsoSource.DataSource.Message Is Zeus_Hardware.M1553.ModeMessage
                        optM1553ModeCode.Checked = True
                End Select

                cboM1553Message.SelectedItem = BoundsoSource.DataSource.Message
                ' The format is used directly as index 0, 1 or 2, matching df from GetDataSource.
                cboM1553Word.SelectedIndex = BoundsoSource.DataSourceFormat

        End Select

        ' Keeps the success path from running into the error message.
        Exit Sub
Error_Handler:
        MsgBox("An error occured finding this page item's datasource object. This is probably due to the fact that the object has moved or has been deleted, please re-specify.", MsgBoxStyle.Critical, "Data Source Error")
    End Sub
#End Region

#Region " Button Events "
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' After removal the refresh selects the first remaining source.
        Me._BoundSources.Remove(cboDataSources.SelectedItem)

        Me.RefreshDisplay()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim DS As Zeus_Hardware.Data.BaseDataSource, DF As Byte

        ' DS starts as Nothing and stays so when GetDataSource finds no complete selection, so the
        ' next line skips the add.
        Me.GetDataSource(DS, DF)

        If DS Is Nothing Then Exit Sub

        Me._BoundSources.Add(DS, DF)

        ' cboDataSources still holds the old list here, so its Count is the index of the last
        ' entry after the refresh.
        Me.RefreshDisplay(cboDataSources.Items.Count)
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim DS As Zeus_Hardware.Data.BaseDataSource, DF As Byte

        Me.GetDataSource(DS, DF)

        If DS Is Nothing Then Exit Sub

        ' Relies on cboDataSources listing the sources in the collection's own order, as
        ' RefreshDisplay fills it by enumerating the collection.
        Me._BoundSources.BoundSource(Me.cboDataSources.SelectedIndex).DataSource = DS
        Me._BoundSources.BoundSource(Me.cboDataSources.SelectedIndex).DataSourceFormat = DF

        ' Reselecting the same index re-fires the data source handler, so the dropdowns reload
        ' from the values just stored.
        Me.RefreshDisplay(Me.cboDataSources.SelectedIndex)
    End Sub
#End Region

#Region " Refresh lower selection boxes "
    Private Sub cboA429Label_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboA429Label.SelectedIndexChanged
        ' Nothing when no label is selected, which the SDI branch checks.
        Dim Label As Zeus_Hardware.A429.Label = CType(Me.cboA429Label.SelectedItem, Zeus_Hardware.A429.Label)
        Dim DataItem As Zeus_Hardware.A429.DataItem

        ' Reload Data Item Dropdown
        cboA429DataItem.Items.Clear()
        ' The two fixed strings take positions 0 and 1 ahead of the real data items; GetDataSource
        ' tells them apart by testing for String.
        cboA429DataItem.Items.Add("Raw Word")
        cboA429DataItem.Items.Add("SSM")
        For Each DataItem In cboA429Label.SelectedItem.DataItems
            cboA429DataItem.Items.Add(DataItem)
        Next
        cboA429DataItem.SelectedIndex = 0

        ' Reload the SDI Dropdown - IF Required
        If Label IsNot Nothing AndAlso Label.SDISpecified Then
            ' Entries 0 to 3 are the two-bit SDI codes 00, 01, 10 and 11, each followed by its SDI
            ' label's name when it has one.
            Me.cboA429SDI.Items.Clear()

            If Label.SDILabels(0).Name = "" Then
                cboA429SDI.Items.Add("00")
            Else
                cboA429SDI.Items.Add("00 " & Label.SDILabels(0).Name)
            End If

            If Label.SDILabels(1).Name = "" Then
                cboA429SDI.Items.Add("01")
            Else
                cboA429SDI.Items.Add("01 " & Label.SDILabels(1).Name)
            End If

            If Label.SDILabels(2).Name = "" Then
                cboA429SDI.Items.Add("10")
            Else
                cboA429SDI.Items.Add("10 " & Label.SDILabels(2).Name)
            End If

            If Label.SDILabels(3).Name = "" Then
                cboA429SDI.Items.Add("11")
            Else
                cboA429SDI.Items.Add("11 " & Label.SDILabels(3).Name)
            End If
            cboA429SDI.Items.Add("Any")

            ' Defaults to "Any"; the restore code overrides it with the stored SDI afterwards.
            cboA429SDI.SelectedIndex = 4
            Me.cboA429SDI.Visible = True
            ' Label4 is shown and hidden together with cboA429SDI.
            Me.Label4.Visible = True
        Else
            Me.cboA429SDI.Visible = False
            Me.Label4.Visible = False
        End If
    End Sub

    Private Sub cboA717Word_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboA717Word.SelectedIndexChanged
        Dim DataItem As Zeus_Hardware.A717.DataItem

        ' Reload Data Item Dropdown
        cboA717DataItem.Items.Clear()
        ' "Raw Word" and "FOM" take positions 0 and 1 ahead of the word's data items.
        cboA717DataItem.Items.Add("Raw Word")
        cboA717DataItem.Items.Add("FOM")
        For Each DataItem In cboA717Word.SelectedItem.DataItems
            cboA717DataItem.Items.Add(DataItem)
        Next
        cboA717DataItem.SelectedIndex = 0

    End Sub

    Private Sub cboM1553RT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboM1553RT.SelectedIndexChanged

        ReloadMessages()
    End Sub

    ''' <summary>
    ''' Changing a radio option can raise CheckedChanged on both the cleared and the newly checked
    ''' button, so the reload may run twice.
    ''' </summary>
    Private Sub optM1553_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optM1553Rx.CheckedChanged, optM1553Tx.CheckedChanged, optM1553ModeCode.CheckedChanged
        ReloadMessages()
    End Sub
    ''' <summary>
    ''' Rebuilds the message list for the selected RT from the kind chosen by the option buttons;
    ''' with no RT selected the old list is kept.
    ''' </summary>
    Private Sub ReloadMessages()
        Dim RT As Zeus_Hardware.M1553.RT, RxMessage As Zeus_Hardware.M1553.RxMessage, TxMessage As Zeus_Hardware.M1553.TxMessage, ModeMessage As Zeus_Hardware.M1553.ModeMessage

        RT = CType(cboM1553RT.SelectedItem, Zeus_Hardware.M1553.RT)
        If RT Is Nothing Then Exit Sub

        cboM1553Message.Items.Clear()

        If optM1553Rx.Checked Then
            For Each RxMessage In RT.RxMessages
                cboM1553Message.Items.Add(RxMessage)
            Next
        End If
        If optM1553Tx.Checked Then
            For Each TxMessage In RT.TxMessages
                cboM1553Message.Items.Add(TxMessage)
            Next
        End If
        If optM1553ModeCode.Checked Then
            For Each ModeMessage In RT.ModeMessages
                cboM1553Message.Items.Add(ModeMessage)
            Next
        End If

        ' Selecting the first message fires its handler, which rebuilds the word list; with no
        ' messages the lower lists are cleared here, because no selection event will rebuild them.
        If cboM1553Message.Items.Count > 0 Then
            cboM1553Message.SelectedIndex = 0
        Else
            cboM1553Word.Items.Clear()
            cboM1553DataItem.Items.Clear()
        End If
    End Sub

    Private Sub cboM1553Message_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboM1553Message.SelectedIndexChanged
        Dim Msg As Zeus_Hardware.M1553.BaseMessage
        Dim i As Byte

        Msg = CType(cboM1553Message.SelectedItem, Zeus_Hardware.M1553.BaseMessage)

        cboM1553Word.Items.Clear()
        ' Three fixed entries come first, then one entry per data word with a two-digit prefix,
        ' e.g. word 0 becomes "00 " followed by its name.
        cboM1553Word.Items.Add("Command Word")
        cboM1553Word.Items.Add("Status Word")
        cboM1553Word.Items.Add("Bus")
        If Msg.DataWords.WordNames.Length > 0 Then
            For i = 0 To Msg.DataWords.WordNames.Length - 1
                cboM1553Word.Items.Add(Format(i, "00") & " " & Msg.DataWords.WordName(i))
            Next
        End If

        ' Command Word is selected, so the word handler hides the data item box.
        cboM1553Word.SelectedIndex = 0
    End Sub

    Private Sub cboM1553Word_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboM1553Word.SelectedIndexChanged
        Dim Msg As Zeus_Hardware.M1553.BaseMessage, DataItem As Zeus_Hardware.M1553.DataItem

        Msg = CType(cboM1553Message.SelectedItem, Zeus_Hardware.M1553.BaseMessage)

        ' If a data word has been selected then populate the dataitem dropdown
        cboM1553DataItem.Items.Clear()
        ' Only data words (index 3 and up) have data items, filtered by WordNumber = index - 3;
        ' "Raw Word" is kept at index 0 for GetDataSource and the restore code.
        If cboM1553Word.SelectedIndex > 2 Then
            Me.cboM1553DataItem.Visible = True
            Me.Label10.Visible = True
            cboM1553DataItem.Items.Add("Raw Word")
            For Each DataItem In Msg.DataItems
                ' Is it a word we want
                If DataItem.WordNumber = cboM1553Word.SelectedIndex - 3 Then
                    cboM1553DataItem.Items.Add(DataItem)
                End If
            Next
            cboM1553DataItem.SelectedIndex = 0
        Else
            Me.cboM1553DataItem.Visible = False
            Me.Label10.Visible = False
        End If

    End Sub

#End Region

#Region " Private function to list all data sources currently available for this page "
    ''' <summary>
    ''' Reloads the bound source list in collection order and selects Index, or the first entry when
    ''' Index is past the end; selecting fires the restore handler.
    ''' </summary>
    Private Sub RefreshDisplay(Optional ByVal Index As Integer = 0)
        Dim Src As Zeus_Hardware.Display.BoundSource

        cboDataSources.Items.Clear()
        For Each Src In _BoundSources
            cboDataSources.Items.Add(Src)
        Next
        If Index < cboDataSources.Items.Count Then
            cboDataSources.SelectedIndex = Index
        ElseIf cboDataSources.Items.Count > 0 Then
            cboDataSources.SelectedIndex = 0
        End If
        ' Add is disabled once the list reaches the collection's MaxCount.
        If cboDataSources.Items.Count = _BoundSources.MaxCount Then
            btnAdd.Enabled = False
        Else
            btnAdd.Enabled = True
        End If

        ' Delete and Update need a selected source, and Save checks Update's Enabled state before
        ' it writes.
        If cboDataSources.Items.Count = 0 Then
            btnDelete.Enabled = False
            btnUpdate.Enabled = False
        Else
            btnDelete.Enabled = True
            btnUpdate.Enabled = True
        End If
    End Sub

#End Region
End Class
End Namespace
