' Lets the user choose one channel of the bus type given at construction and tick which of its
' labels, subframe words or RTs are refreshable. Loading fills the channel combo from the HW
' object, and selecting a channel refills the checked list with that channel's items, each ticked
' from its current Refreshable value. Ticking an item writes the new state straight back to that
' object. The Check All box both sets all items and mirrors their combined state.
Option Explicit On 

Imports Zeus_Hardware

Public Class Filter
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal ChannelType As Zeus_Hardware.BUS_TYPE, ByRef HW As Zeus_Hardware.HW)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        _ChannelType = ChannelType
        _HW = HW

    End Sub

    ''' <summary>
    ''' Fixed at construction, this picks the branch every handler takes; a value outside the three
    ''' handled cases leaves the combo and list empty.
    ''' </summary>
    Private _ChannelType As Zeus_Hardware.BUS_TYPE
    Private _HW As Zeus_Hardware.HW

    Private Sub Filter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case _ChannelType
            Case BUS_TYPE.A429
                Me.Text = "ARINC 429 Filter"
                Dim RxChannel As A429.RxChannel
                For Each RxChannel In _HW.A429_RxChannels
                    Me.cboChannel.Items.Add(RxChannel)
                Next
                Dim TxChannel As A429.TxChannel
                For Each TxChannel In _HW.A429_TxChannels
                    Me.cboChannel.Items.Add(TxChannel)
                Next
            Case BUS_TYPE.A717
                Me.Text = "ARINC 717 Filter"
                Dim RxChannel As A717.RxChannel
                For Each RxChannel In _HW.A717_RxChannels
                    Me.cboChannel.Items.Add(RxChannel)
                Next
                Dim TxChannel As A717.TxChannel
                For Each TxChannel In _HW.A717_TxChannels
                    Me.cboChannel.Items.Add(TxChannel)
                Next
            Case BUS_TYPE.M1553
                Me.Text = "MIL-STD 1553 Filter"
                Dim Channel As M1553.Channel
                For Each Channel In _HW.M1553_Channels
                    Me.cboChannel.Items.Add(Channel)
                Next
        End Select

        ' Setting index 0 raises SelectedIndexChanged, which fills lstFilter for the first
        ' channel; with no channels the list stays empty.
        If Me.cboChannel.Items.Count > 0 Then Me.cboChannel.SelectedIndex = 0

    End Sub

    Private Sub cboChannel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboChannel.SelectedIndexChanged

        Me.lstFilter.Items.Clear()

        Select Case _ChannelType
            Case BUS_TYPE.A429
                ' Both Rx and Tx channels were put in the combo at load, so the selection is taken
                ' as BaseChannel to fit either kind.
                Dim Channel As A429.BaseChannel = Me.cboChannel.SelectedItem
                Dim A429_Label As A429.Label
                For Each A429_Label In Channel.Labels
                    Me.lstFilter.Items.Add(A429_Label, A429_Label.Refreshable)
                Next
            Case BUS_TYPE.A717
                Dim Channel As A717.BaseChannel = Me.cboChannel.SelectedItem
                Dim SF As A717.SubFrame
                Dim SF_Word As A717.Word
                ' Words of all subframes go into one flat list in subframe order, so a list index
                ' does not restart per subframe.
                For Each SF In Channel.SubFrames
                    For Each SF_Word In SF.Words
                        Me.lstFilter.Items.Add(SF_Word, SF_Word.Refreshable)
                    Next
                Next
            Case BUS_TYPE.M1553
                Dim Channel As M1553.Channel = Me.cboChannel.SelectedItem
                Dim M1553_RT As M1553.RT
                For Each M1553_RT In Channel.RTs
                    Me.lstFilter.Items.Add(M1553_RT, M1553_RT.Refreshable)
                Next
        End Select

        ' Unchecked items raise no ItemCheck when added, so the box is set from the whole list.
        If Me.lstFilter.CheckedItems.Count = 0 Then
            Me.chkCheckAll.CheckState = CheckState.Unchecked
        ElseIf Me.lstFilter.CheckedItems.Count = Me.lstFilter.Items.Count Then
            Me.chkCheckAll.CheckState = CheckState.Checked
        Else
            Me.chkCheckAll.CheckState = CheckState.Indeterminate
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only closes the form, because each tick was already stored on its object in
        ' lstFilter_ItemCheck and there is nothing left to commit.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Click runs after the box has already moved to its new state, so the case reflects the state
    ''' just reached. Indeterminate is treated like Unchecked and clears every item. Each
    ''' SetItemChecked raises ItemCheck, which updates that item's Refreshable value.
    ''' </summary>
    Private Sub chkCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheckAll.Click
        Select Case Me.chkCheckAll.CheckState
            Case CheckState.Checked
                Me.chkCheckAll.CheckState = CheckState.Checked
                For idx As Integer = 0 To Me.lstFilter.Items.Count - 1
                    Me.lstFilter.SetItemChecked(idx, True)
                Next
            Case CheckState.Indeterminate
                Me.chkCheckAll.CheckState = CheckState.Unchecked
                For idx As Integer = 0 To Me.lstFilter.Items.Count - 1
                    Me.lstFilter.SetItemChecked(idx, False)
                Next
            Case CheckState.Unchecked
                Me.chkCheckAll.CheckState = CheckState.Unchecked
                For idx As Integer = 0 To Me.lstFilter.Items.Count - 1
                    Me.lstFilter.SetItemChecked(idx, False)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the item changes, so GetItemChecked(e.Index) still returns the old
    ''' value. That is why e.Index is skipped and e.NewValue is used for it. For example, with three
    ''' items of which two are ticked, unticking one first sets the box Unchecked, then the other
    ''' ticked item differs and the box becomes Indeterminate.
    ''' </summary>
    Private Sub lstFilter_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstFilter.ItemCheck
        Me.chkCheckAll.CheckState = e.NewValue
        For idx As Integer = 0 To Me.lstFilter.Items.Count - 1
            If (Me.chkCheckAll.Checked <> Me.lstFilter.GetItemChecked(idx)) And idx <> e.Index Then
                Me.chkCheckAll.CheckState = CheckState.Indeterminate
                Exit For
            End If
        Next
        ' The item's object gets the new state at once, so closing the form does not undo it.
        Select Case _ChannelType
            Case BUS_TYPE.A429
                CType(Me.lstFilter.Items(e.Index), A429.Label).Refreshable = e.NewValue
            Case BUS_TYPE.A717
                CType(Me.lstFilter.Items(e.Index), A717.Word).Refreshable = e.NewValue
            Case BUS_TYPE.M1553
                CType(Me.lstFilter.Items(e.Index), M1553.RT).Refreshable = e.NewValue
        End Select
    End Sub
End Class
