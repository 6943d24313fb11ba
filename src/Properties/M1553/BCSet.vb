' Edits one bus controller set in a property dialog. The constructor keeps the set, the base
' class's initialise and override hooks fill the controls from it, and OnSave writes the control
' values back. Text boxes are filtered as keys are typed and range-checked when focus leaves. A
' new period is also compared with the time each existing minor cycle uses. The minor cycle count
' can only be typed for a new set, where OnSave creates that many cycles; an existing set shows
' its count in a label.
Imports Zeus_Hardware.M1553

Namespace Properties.M1553

    Public Class BCSet

        ''' <summary>
        ''' Values double as tab indices: GENERAL is 0 and NOTES is 1. They are assigned to and
        ''' compared with tabProperty.SelectedIndex, so the order must match the tab order.
        ''' </summary>
        Public Enum TAB_PAGES
            GENERAL
            NOTES
        End Enum


#Region " Overrides "

        ''' <summary>
        ''' The set being edited. Every handler and hook below reads it, and it stays Nothing when
        ''' the constructor is given none.
        ''' </summary>
        Private _Set As Zeus_Hardware.M1553.BusController.Set

        Public Sub New(ByVal EditMode As EDIT_MODE, ByVal [Set] As BusController.Set, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)

            MyBase.New()

            Call InitializeComponent()

            'Check if required input parameter quoted correctly
            If [Set] Is Nothing Then
                ' With no set there is nothing to edit, so the form is closed through ErrorClose
                ' and none of the setup below runs.
                ErrorClose(EditMode)
            Else
                ' Assigned before Initialise, so anything Initialise triggers in this class
                ' already finds the set.
                _Set = [Set]

                'Throw base initialise
                Call Initialise(EditMode, "Bus Controller Set")

                'Tab to presented
                tabProperty.SelectedIndex = Tab

                'Load in icon
                ItemIcon = imlIcon.Images(0)
            End If

        End Sub

        Public Overrides ReadOnly Property Item() As Object
            Get
                Return _Set
            End Get
        End Property

#End Region

#Region " User Interface "

        Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged

            'Set the initial focus as the property is now selected.
            Select Case tabProperty.SelectedIndex

                Case TAB_PAGES.GENERAL
                    'Force focus
                    txtPeriod.Focus()

                Case TAB_PAGES.NOTES
                    'Force focus
                    ctlNotes.Focus()

            End Select

        End Sub

        Private Sub txtNoMinorCycles_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNoMinorCycles.Validating

            ' Setting Cancel keeps focus in the box until NotWithinRange accepts a count from 0 to
            ' 20.
            e.Cancel = CBool(NotWithinRange(sender, "Number of Minor Cycles", 0, 20, 1))

        End Sub

        Private Sub txtIntermessagegap_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtIntermessageGap.Validating

            ' Same pattern for the gap, with bounds 2 to 254.
            e.Cancel = CBool(NotWithinRange(sender, "Interword Gap", 2, 254, 8))

        End Sub

        Private Sub txtPeriod_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPeriod.Validating

            Dim MinorCycle As BusController.MinorCycle

            'Check whether value in range
            e.Cancel = CBool(NotWithinRange(sender, "Minor Cycle Period", 1, 60000, 50))

            'Provide warning to user that messages within cycles may not fit cycle time
            If Not e.Cancel Then
                ' Only reached once the range check passed, so CDbl works on an accepted number.
                ' The check only warns and never cancels. Exit For gives one message even when
                ' several cycles are too long; for example, period 50 with a cycle whose
                ' UsedPeriod is 60 warns.
                For Each MinorCycle In _Set.MinorCycles
                    If MinorCycle.UsedPeriod > CDbl(txtPeriod.Text) Then
                        MsgBox("The minor cyle period specified (" & txtPeriod.Text & "ms) is unable to fit the messages defined in one or more minor cycles. It is advisable to increase the minor cycle period in order to avoid unexpected results...", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Micor Cycle Period Warning")
                        Exit For
                    End If
                Next
            End If

        End Sub

        Private Sub txtPeriod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriod.KeyPress

            'Validate text box input
            e.Handled = LimitEntry(txtPeriod.Text, e.KeyChar, False, True)

        End Sub

        ''' <summary>
        ''' Shared by the count and gap boxes. It differs from the txtPeriod filter only in passing
        ''' True as the third LimitEntry argument.
        ''' </summary>
        Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoMinorCycles.KeyPress, txtIntermessageGap.KeyPress

            'Validate text box input
            e.Handled = LimitEntry(sender.Text, e.KeyChar, True, True)

        End Sub

        Private Sub txtNoMinorCycles_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoMinorCycles.TextChanged, txtPeriod.TextChanged

            ' Both boxes must be non-empty because CDbl("") throws. For example, period 50 and 4
            ' cycles shows "200ms". Clearing a box leaves the last value shown.
            If txtPeriod.Text <> "" And txtNoMinorCycles.Text <> "" Then
                lblMajorCycleLength.Text = CStr(CDbl(txtPeriod.Text) * CDbl(txtNoMinorCycles.Text)) & "ms"
            End If

        End Sub

        Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click

            If MsgBox("Do you wish to reset all Tx values for this set to their original state?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Reset Set") = MsgBoxResult.Yes Then
                ' Acts on the set immediately after confirmation, not through OnSave.
                _Set.RevertToSaveValues()
            End If

        End Sub

        Private Sub chkActive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActive.CheckedChanged

            'Only allow active status to be on by default
            If chkActive.Checked = False AndAlso _Set.Active Then
                chkActive.Checked = True
                MsgBox("You cannot change the active status of this set as it would mean that this transmitter has no active set. To change the active status of this set, select the set you wish to make active and check the 'Active Set' box.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Cannot change Active Set")
            End If

        End Sub

#End Region

#Region "Process"

        Private Sub SetProperties()

            lblNumber.Text = CStr(_Set.Number)
            txtPeriod.Text = CStr(_Set.MinorCyclePeriod)
            txtIntermessageGap.Text = CStr(_Set.IntermessageGap)
            chkActive.Checked = _Set.Active

        End Sub

        Protected Overrides Sub InitialiseProperties()

            ' An unnamed set is shown under its ToString text.
            If _Set.Name = "" Then
                ItemName = _Set.ToString
            End If

            'Timing
            txtNoMinorCycles.Text = "1"

            ' The count defaults to 1, so saving a new set unchanged creates one minor cycle.
            SetProperties()

        End Sub

        Protected Overrides Sub LoadProperties()

            ItemName = _Set.Name

            'Timing
            lblNoMinorCycles.Text = CStr(_Set.MinorCycles.Count)
            ' The hidden box still gets the count, so the TextChanged handler can work out the
            ' major cycle length from it.
            txtNoMinorCycles.Text = CStr(_Set.MinorCycles.Count)
            txtNoMinorCycles.Visible = False

            SetProperties()

            'Notes
            ctlNotes.Comment = _Set.Comment

        End Sub

        Protected Overrides Sub OnSave(ByRef Cancel As Boolean)

            Dim intCount As Integer

            _Set.Name = ItemName
            ' CInt relies on the Validating handlers having accepted the text; non-numeric text
            ' would throw here.
            _Set.MinorCyclePeriod = CInt(txtPeriod.Text)
            _Set.IntermessageGap = CInt(txtIntermessageGap.Text)
            _Set.Comment = ctlNotes.Comment

            If EditMode = EDIT_MODE.NEW Then
                'Add minor cycle
                For intCount = 1 To CInt(txtNoMinorCycles.Text)
                    ' Cycles are numbered from 1, so a count of 3 adds "Minor Cycle 1" to "Minor
                    ' Cycle 3". A count of 0 adds none.
                    _Set.MinorCycles.Add("Minor Cycle " & CStr(intCount))
                Next
            End If

            'If the make active box is checked then set as active state.
            If chkActive.Checked Then
                ' Unchecking the box does nothing here; activation is only ever handed to the
                ' owning bus controller by set number.
                _Set.Channel.BusController.MakeActiveSet(_Set.Number)
            End If

        End Sub

        ''' <summary>
        ''' Locks the whole timing group, so period, gap and count cannot be changed.
        ''' </summary>
        Protected Overrides Sub DisableRestrictedControls()

            'Stops overwrite of restricted property
            MakeReadOnly(grpTimingSetup)

        End Sub

#End Region

    End Class

End Namespace
