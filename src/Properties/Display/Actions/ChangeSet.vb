' Edits a button action that either activates or resets a set on an A429, A717 or 1553 channel.
' The constructor takes the page item and an optional existing action; without an action it starts
' at the first source, and with one LoadAction replays the stored set into the combo boxes.
' Choosing a source fills the channel list. Choosing a channel fills the set list, or the RT list
' for RT emulation, and choosing an RT fills the set list. Each handler first clears the boxes
' below it and then selects the first entry, which raises the next handler in the cascade; Save
' writes the chosen set and change type back.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports Zeus_Hardware
Imports Zeus_Hardware.A429
Imports Zeus_Hardware.A717
Imports Zeus_Hardware.M1553
Imports Zeus_Hardware.Display
Imports Zeus_Hardware.Display.PageItem
Imports Zeus_Hardware.Display.Action

Namespace Properties.Display.Actions
Partial Public Class ChangeSet
	Implements IAction

    Public Sub New(ByRef PageItem As Zeus_Hardware.Display.PageItem.Base, Optional ByRef Action As Zeus_Hardware.Display.Action.ChangeSet = Nothing)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        _PageItem = PageItem
        _Action = Action

        ' The handlers list channels from this hardware object, so the page item, its Page and its
        ' PageGroup must all be non-null here.
        _HW = _PageItem.Page.PageGroup.HW

        ' Setting SelectedIndex to 0 raises cboSource_SelectedIndexChanged, so a new action opens
        ' with the first A429 transmit channel and its first set already picked, if any exist.
        If _Action Is Nothing Then
            cboSource.SelectedIndex = 0
            optMakeActive.Checked = True
        Else
            LoadAction()
        End If

    End Sub

#Region " Data Members "


    Private _PageItem As Zeus_Hardware.Display.PageItem.Base
    ''' <summary>
    ''' Stays Nothing for a new action until Save assigns it.
    ''' </summary>
    Private _Action As Zeus_Hardware.Display.Action.ChangeSet
    Private _HW As HW


#End Region

#Region " Properties "

    Public ReadOnly Property Control() As Control Implements IAction.Control
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Returns False and changes nothing when no set is selected, which happens when the chosen
    ''' channel or RT has no sets. Otherwise it creates the action if needed, with a cast that
    ''' assumes the page item is a Button, and then stores the set and change type. If neither
    ''' option is checked, ChangeType keeps its earlier value.
    ''' </summary>
    Public Function Save() As Boolean Implements IAction.Save
        If cboSet.SelectedItem Is Nothing Then
            MsgBox("Incorrect parameters, cannot save action.", MsgBoxStyle.Exclamation, "Cannot Save Action")
            Return False
        End If

        If _Action Is Nothing Then _Action = CType(_PageItem, Zeus_Hardware.Display.PageItem.Button).Actions.Add(ACTION_TYPE.ChangeSet)

        _Action.Set = CType(cboSet.SelectedItem, ISet)
        If optMakeActive.Checked Then _Action.ChangeType = Zeus_Hardware.Display.Action.ChangeSet.CHANGE_TYPE.Activate
        If optReset.Checked Then _Action.ChangeType = Zeus_Hardware.Display.Action.ChangeSet.CHANGE_TYPE.Reset

        Return True
    End Function

#End Region

#Region " Form Methods "

    ''' <summary>
    ''' The source indexes are 0 for A429 transmit, 1 for A717 transmit, 2 for 1553 channels
    ''' allowing bus control and 3 for 1553 channels allowing RT emulation.
    ''' cboChannel_SelectedIndexChanged and LoadAction use the same numbering, so all three must
    ''' stay in step.
    ''' </summary>
    Private Sub cboSource_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSource.SelectedIndexChanged

        ClearChannel()
        ClearRT()
        ClearSet()

        Select Case cboSource.SelectedIndex
            Case 0
                For Each Channel As Zeus_Hardware.A429.TxChannel In _HW.A429_TxChannels
                    cboChannel.Items.Add(Channel)
                Next
            Case 1
                For Each Channel As Zeus_Hardware.A717.TxChannel In _HW.A717_TxChannels
                    cboChannel.Items.Add(Channel)
                Next
            Case 2
                For Each Channel As Zeus_Hardware.M1553.Channel In _HW.M1553_Channels
                    If Channel.AllowBusControl Then
                        cboChannel.Items.Add(Channel)
                    End If
                Next
            Case 3
                For Each Channel As Zeus_Hardware.M1553.Channel In _HW.M1553_Channels
                    If Channel.AllowRTEmulation Then
                        cboChannel.Items.Add(Channel)
                    End If
                Next
        End Select

        ' Select first item in channel box
        If cboChannel.Items.Count > 0 Then
            cboChannel.Visible = True
            Label2.Visible = True
            cboChannel.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' SelectedItem is typed Object, so Sets, BusController and RTs are late-bound and resolved at
    ''' run time against whatever type the source case put in the list.
    ''' </summary>
    Private Sub cboChannel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboChannel.SelectedIndexChanged

        ClearRT()
        ClearSet()

        Select Case cboSource.SelectedIndex
            Case 0
                For Each [Set] As Zeus_Hardware.A429.Set In cboChannel.SelectedItem.Sets
                    cboSet.Items.Add([Set])
                Next
            Case 1
                For Each [Set] As Zeus_Hardware.A717.Set In cboChannel.SelectedItem.Sets
                    cboSet.Items.Add([Set])
                Next
            Case 2
                For Each [Set] As Zeus_Hardware.M1553.BusController.Set In cboChannel.SelectedItem.BusController.Sets
                    cboSet.Items.Add([Set])
                Next
            Case 3
                For Each RT As Zeus_Hardware.M1553.RT In cboChannel.SelectedItem.RTs
                    cboRT.Items.Add(RT)
                Next
        End Select

        ' Select first item in RT box
        If cboSource.SelectedIndex = 3 Then
            If cboRT.Items.Count > 0 Then
                cboRT.Visible = True
                Label4.Visible = True
                cboRT.SelectedIndex = 0
            End If
        Else ' Select first item in Set box
            If cboSet.Items.Count > 0 Then
                cboSet.Visible = True
                Label3.Visible = True
                cboSet.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the emulation sets of the selected RT, replacing any sets shown for a previous RT.
    ''' </summary>
    Private Sub cboRT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRT.SelectedIndexChanged
        ClearSet()

        ' Populate available sets
        For Each [Set] As Zeus_Hardware.M1553.RTEmulator.Set In cboRT.SelectedItem.EmulationSets
            cboSet.Items.Add([Set])
        Next

        ' Select first item in Set box
        If cboSet.Items.Count > 0 Then
            cboSet.Visible = True
            Label3.Visible = True
            cboSet.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Each Clear helper hides one box with its label and empties it. The source handler clears all
    ''' three boxes, the channel handler the two below it, and the RT handler only the set box.
    ''' </summary>
    Private Sub ClearChannel()
        cboChannel.Visible = False
        Label2.Visible = False
        cboChannel.Items.Clear()
    End Sub

    Private Sub ClearRT()
        cboRT.Visible = False
        Label4.Visible = False
        cboRT.Items.Clear()
    End Sub

    Private Sub ClearSet()
        cboSet.Visible = False
        Label3.Visible = False
        cboSet.Items.Clear()
    End Sub

    ''' <summary>
    ''' With On Error Resume Next, any failing step, such as a stored channel not found in the list,
    ''' is skipped and loading goes on. The boxes are left as far as the cascade got.
    ''' </summary>
    Private Sub LoadAction()
        On Error Resume Next

        If _Action.Set Is Nothing Then
            cboSource.SelectedIndex = 0
            Exit Sub
        End If

        ' Each case selects the source first, which refills the channels, and then the channel,
        ' which refills the RTs or sets, so the stored set can be found among the new items.
        ' Selecting the set before its channel would be undone when the channel change clears the
        ' set box. For example, an RT emulation set is loaded as source 3, then its RT's channel,
        ' then the RT, then the set.
        Select Case True
            Case TypeOf _Action.Set Is Zeus_Hardware.A429.Set
                Dim tmpSet As Zeus_Hardware.A429.Set = CType(_Action.Set, Zeus_Hardware.A429.Set)

                cboSource.SelectedIndex = 0
                cboChannel.SelectedItem = tmpSet.Channel
                cboSet.SelectedItem = tmpSet
            Case TypeOf _Action.Set Is Zeus_Hardware.A717.Set
                Dim tmpSet As Zeus_Hardware.A717.Set = CType(_Action.Set, Zeus_Hardware.A717.Set)

                cboSource.SelectedIndex = 1
                cboChannel.SelectedItem = tmpSet.Channel
                cboSet.SelectedItem = tmpSet
            Case TypeOf _Action.Set Is Zeus_Hardware.M1553.BusController.Set
                Dim tmpSet As Zeus_Hardware.M1553.BusController.Set = CType(_Action.Set, Zeus_Hardware.M1553.BusController.Set)

                cboSource.SelectedIndex = 2
                cboChannel.SelectedItem = tmpSet.Channel
                cboSet.SelectedItem = tmpSet
            Case TypeOf _Action.Set Is Zeus_Hardware.M1553.RTEmulator.Set
                Dim tmpSet As Zeus_Hardware.M1553.RTEmulator.Set = CType(_Action.Set, Zeus_Hardware.M1553.RTEmulator.Set)

                cboSource.SelectedIndex = 3
                cboChannel.SelectedItem = tmpSet.RT.Channel
                cboRT.SelectedItem = tmpSet.RT
                cboSet.SelectedItem = tmpSet
        End Select

        ' Any other ChangeType value sets neither option here.
        Select Case _Action.ChangeType
            Case Zeus_Hardware.Display.Action.ChangeSet.CHANGE_TYPE.Activate
                optMakeActive.Checked = True
            Case Zeus_Hardware.Display.Action.ChangeSet.CHANGE_TYPE.Reset
                optReset.Checked = True
        End Select
    End Sub

#End Region


End Class
End Namespace
