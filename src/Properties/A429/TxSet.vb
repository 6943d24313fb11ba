Imports Zeus_Hardware.A429

Namespace Properties.A429
Public Class TxSet
	Inherits Base

	Private _Set As [Set]

	''' <summary>
	''' These values are used as tab indexes, so their order must match the order the tab pages are
	''' added.
	''' </summary>
	Public Enum TAB_PAGES
		GENERAL
		NOTES
	End Enum

	Public Overrides ReadOnly Property Item() As Object
		Get
			Return _Set
		End Get
	End Property

	Public Sub New(ByVal EditMode As EDIT_MODE, ByVal [Set] As [Set], Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call

		If [Set] Is Nothing Then
			' With no set, nothing else is initialised and _Set stays Nothing.
			ErrorClose(EditMode)
		Else
			_Set = [Set]

			Initialise(EditMode, "Set")

			tabProperty.SelectedIndex = Tab

			ItemIcon = imlIcon.Images(0)
		End If
	End Sub
#Region "Event Handlers"
	Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
		Select Case tabProperty.SelectedIndex
			Case TAB_PAGES.GENERAL
				txtPeriod.Focus()
			Case TAB_PAGES.NOTES
				ctlNotes.Focus()
		End Select
	End Sub


	Private Sub txtNoMinorCycles_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNoMinorCycles.Validating
		e.Cancel = NotWithinRange(sender, "Number of Minor Cycles", 0, 20, 1)
	End Sub

	Private Sub txtInterwordgap_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInterwordGap.Validating
		e.Cancel = NotWithinRange(sender, "Interword Gap", 2, 254, 8)
	End Sub

	'Validates input given by the user to the txtMinorCyclePeriod textbox on the form.
	'Ensures that the value entered into the textbox is within the valid range of	
	'allowable minorcycle periods... This is limited by the specification, rather than 
	'the hardware.
	Private Sub txtPeriod_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPeriod.Validating
		'Check the specified minorcycle period is within an acceptable range.
		e.Cancel = NotWithinRange(sender, "Minor Cycle Period", 1, 60000, 50)

		'If the period given is still deemed to be acceptable, check that it is
		'capable of holding the labels defined in the minor cycle.
		If e.Cancel = False Then
			Dim Minor As MinorCycle

			For Each Minor In _Set.MinorCycles
				' This is only a warning. e.Cancel stays False, so a period too short for the
				' labels is still accepted.
				If Minor.UsedPeriod > CDbl(txtPeriod.Text) Then
					MsgBox("The minor cyle period specified (" & txtPeriod.Text & _
						"ms) is unable to fit the labels defined in one or more minor cycles. It is advisable to increase the minor cycle period in order to avoid unexpected results...", _
						MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Micor Cycle Period Warning")
					Exit For				'No point in continuing to check after a warning is given once
				End If
			Next

			'Round the minor cycle period given to the nearest resolveable point
			If _Set.Channel.ExtendedProperties = 1 Then
				' Snaps the period to a multiple of 0.05ms. For example, 12.34 / 0.05 = 246.8,
				' CInt gives 247, and 247 * 0.05 = 12.35. CInt rounds an exact half to the even
				' integer.
				txtPeriod.Text = CInt(CDbl(txtPeriod.Text) / 0.05) * 0.05
			End If
		End If
	End Sub

	Private Sub txtPeriod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriod.KeyPress
		'Restricts input by the user to strings which are capable of being interpreted
		'as floating point numbers...

		'See LimitEntry function for more information.
		e.Handled = LimitEntry(txtPeriod.Text, e.KeyChar, False, True)
	End Sub

	Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterwordGap.KeyPress, _
			txtNoMinorCycles.KeyPress
		'Restricts input by the user to strings which are capable of being interpreted
		'as integer numbers...

		'See LimitEntry function for more information.
		e.Handled = LimitEntry(sender.Text, e.KeyChar, True, True)
	End Sub

	Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoMinorCycles.TextChanged, txtPeriod.TextChanged
		'If an entry has been made in both the txtNoMinorCycles and txtMinorCyclePeriod
		'textboxes, then calculate the MajorCycleLength.
		'This is given by the formula:
		'MajorCycleLength = NoMinorCycles * MinorCyclePeriod.
		If txtNoMinorCycles.Text <> "" And txtPeriod.Text <> "" Then
			' For example, a period of 2.5 and 4 cycles shows "10ms". If either box is empty, the
			' last value shown is kept.
			lblMajorCycleLength.Text = (Val(txtPeriod.Text) * Val(txtNoMinorCycles.Text)) & "ms"
		End If
	End Sub

	Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
		If MsgBox("Do you wish to reset all Tx values for this set to their original state?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Reset Set") = MsgBoxResult.Yes Then
			_Set.RevertToSaveValues()
		End If
	End Sub

	Private Sub chkActive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActive.CheckedChanged
		If chkActive.Checked = False AndAlso _Set.Active Then
			' Unchecking the channel's active set is undone at once. Setting Checked back to True raises this event again,
			' but that pass does nothing because the box is checked. A set can be made active here
			' but the active set can never be made inactive.
			chkActive.Checked = True

			MsgBox("You cannot change the active status of this set as it would mean that this transmitter has no active set. To change the active status of this set, select the set you wish to make active and check the 'Active Set' box.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Cannot change Active Set")
		End If
	End Sub


#End Region
#Region "Custom Message Handlers"
#Region "Initialisation / Validation (Called Once) Message Handlers"
	'Updates the layout of the form if the form is being edited... Otherwise, the
	'default values for the form are left.
	Private Sub SetProperties()
		'Sets up the layout of the dialog box according to the values of
		'the Set which is being edited (if one is being edited)

		'Set Properties
		lblNumber.Text = _Set.Number
		txtPeriod.Text = _Set.MinorCyclePeriod
		txtInterwordGap.Text = _Set.InterwordGap
		' The combo index is used as the PARITY value here and again in OnSave. Its items must
		' stay in the enum's order.
		cboParity.SelectedIndex = _Set.Parity
		chkHardwareControlledParity.Checked = _Set.HardwareControlledParity
		chkActive.Checked = _Set.Active
	End Sub

	'Initialises the properties and controls of the form. Sets the default values
	'into each control... Called when creating a new set.
	Protected Overrides Sub InitialiseProperties()
		If _Set.Name = "" Then ItemName = _Set.ToString()
		' A new set defaults to one minor cycle. This is set before SetProperties fills in the
		' other fields.
		txtNoMinorCycles.Text = "1"

		SetProperties()
	End Sub

	'Layout the form and display the properties of the item currently being 
	'edited. Called when editing an existing set.
	Protected Overrides Sub LoadProperties()
		'Sets up the layout of the dialog box according to the values of
		'the Set which is being edited (if one is being edited)

		'Set Name
		ItemName = _Set.Name

		'Number of Minor Cycles
		lblNoMinorCycles.Text = _Set.MinorCycles.Count
		txtNoMinorCycles.Text = _Set.MinorCycles.Count
		' The count is still written to the hidden box so the major cycle length is worked out
		' from the real count.
		txtNoMinorCycles.Visible = False

		SetProperties()

		'Notes 
		ctlNotes.Comment = _Set.Comment
	End Sub
#End Region

#Region "Save/Validation (Called for each save) Message Handlers"
	Protected Overrides Sub OnSave(ByRef Cancel As Boolean)
		'Assign values to properties of the Set object.
		_Set.Name = ItemName
		_Set.MinorCyclePeriod = CDbl(txtPeriod.Text)
		_Set.InterwordGap = CInt(txtInterwordGap.Text)
		_Set.Parity = CType(cboParity.SelectedIndex, Zeus_Hardware.PARITY)
		_Set.HardwareControlledParity = chkHardwareControlledParity.Checked
		_Set.Comment = ctlNotes.Comment

		If EditMode = EDIT_MODE.NEW Then
			' Minor cycles are created only for a new set. In edit mode the count box is hidden,
			' so the count cannot change. A count of 0 is within the allowed range and creates no
			' cycles.
			For i As Integer = 1 To txtNoMinorCycles.Text
				_Set.MinorCycles.Add("Minor Cycle " & i)
			Next
		End If

		' An unchecked box leaves the channel's active set unchanged. The active set is only ever
		' moved to this set, never away from it.
		If chkActive.Checked = True Then _Set.Channel.MakeActiveSet(_Set.Number)
	End Sub
#End Region
#Region "Custom Specific Message Handlers"

	Protected Overrides Sub DisableRestrictedControls()
		MakeReadOnly(grpTimingSetup)
	End Sub

#End Region
#End Region

End Class
End Namespace
