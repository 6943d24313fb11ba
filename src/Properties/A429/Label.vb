' Edits an ARINC 429 label in a properties dialog. The constructor stores the label, picks the
' starting tab and chooses an icon from the flow direction. LoadProperties copies label values
' into the controls and OnSave writes them back. Comment, SDI and SSM editing happens only when
' the object is the Zeus_Hardware.A429.Label subtype; for other labels those controls are hidden
' and the name is locked. The SSM combo handlers keep the 00 and 11 selections mirrored.
Imports Zeus_Hardware.A429
Imports Zeus_Hardware

Namespace Properties.A429
	Public Class Label
		Inherits Properties.Base

#Region " Declarations "
		''' <summary>
		''' The label under edit, set once in the constructor. Its runtime type decides which
		''' controls LoadProperties shows and which fields OnSave writes.
		''' </summary>
		Dim _Label As BaseLabel
#End Region

#Region " Constructors "

		Public Sub New(ByVal EditMode As EDIT_MODE, ByVal Label As BaseLabel, Optional ByVal Tab As TAB_PAGES = Zeus_UI_Comp.Properties.A429.Label.TAB_PAGES.GENERAL)

			' This call is required by the Windows Form Designer.
			InitializeComponent()

			' With no label, ErrorClose runs and the constructor returns before _Label is set, so
			' nothing after this point runs.
			If Label Is Nothing Then
				ErrorClose(EditMode)
				Return
			End If

			_Label = Label

			Me.Initialise(EditMode, "Label")
			' The TAB_PAGES value is used directly as the tab index, so GENERAL selects index 0,
			' STATISTICS index 1 and NOTES index 2.
			tabProperty.SelectedIndex = Tab
			'Set the icon
			If _Label.Flow = FLOW_TYPE.RX Then
				ItemIcon = imlIcon.Images.Item(0)
			Else
				ItemIcon = imlIcon.Images.Item(1)
			End If

		End Sub

#End Region

#Region "Designer generated code"

		'Required by the Windows Form Designer
		Private components As System.ComponentModel.IContainer

#End Region

#Region " OVERRIDES "

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' Bypass the back-end memory copy, to directly trap changes to _Label.
		''' </summary>
		''' <value></value>
		''' <remarks>
		''' </remarks>
		''' -----------------------------------------------------------------------------
		Public Overrides ReadOnly Property Item() As Object
			Get
				Return Me._Label
			End Get
		End Property

#End Region

#Region " EVENT HANDLERS "
		''' <summary>
		''' Values are tab indices and must stay in the same order as the tab pages.
		''' </summary>
		Enum TAB_PAGES
			GENERAL
			STATISTICS
			NOTES
		End Enum

		Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
			' Moves focus to the first useful control on the newly shown tab.
			Select Case tabProperty.SelectedIndex
				Case TAB_PAGES.GENERAL
					chkSDISpecified.Focus()
				Case TAB_PAGES.STATISTICS
					btnRefresh.Focus()
				Case TAB_PAGES.NOTES
					ctlNotes.Focus()
			End Select
		End Sub

		Private Sub chkSSMSpecified_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSSMSpecified.CheckedChanged
			grpSSM.Enabled = chkSSMSpecified.Checked
		End Sub

		Private Sub chkSDISpecified_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSDISpecified.CheckedChanged
			grpSDI.Enabled = chkSDISpecified.Checked
		End Sub

		'Added to fix problem with linking items to the same COMBO
		Private Sub cboSSM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSSM11.SelectedIndexChanged, cboSSM10.SelectedIndexChanged, cboSSM01.SelectedIndexChanged, cboSSM00.SelectedIndexChanged
			' Entries starting with "--" mean no value, so the combo is reset to no selection.
			If Mid(sender.text, 1, 2) = "--" Then
				sender.selectedindex = -1
			Else
				' Only the 00 and 11 combos drive the others. Picking index 3 in cboSSM00 sets
				' cboSSM11 to 3 and cboSSM01 and cboSSM10 to index 0. The mirrored set re-raises
				' this handler, but it assigns the same index, so no further change event fires.
				Select Case sender.name
					Case "cboSSM00"
						Me.cboSSM11.SelectedIndex = Me.cboSSM00.SelectedIndex
						If cboSSM00.SelectedIndex = -1 Then
							cboSSM01.SelectedIndex = -1
							cboSSM10.SelectedIndex = -1
						Else
							cboSSM01.SelectedIndex = 0
							cboSSM10.SelectedIndex = 0
						End If
					Case "cboSSM11"
						Me.cboSSM00.SelectedIndex = Me.cboSSM11.SelectedIndex
						If cboSSM11.SelectedIndex = -1 Then
							cboSSM01.SelectedIndex = -1
							cboSSM10.SelectedIndex = -1
						Else
							cboSSM01.SelectedIndex = 0
							cboSSM10.SelectedIndex = 0
						End If
				End Select
			End If
		End Sub

		Private Sub cboSSM_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSSM11.TextChanged, cboSSM10.TextChanged, cboSSM01.TextChanged, cboSSM00.TextChanged
			' Any non-empty SSM text ticks the checkbox, which enables grpSSM. Loading a non-empty
			' SSM name therefore marks SSM as specified.
			If sender.text <> "" Then
				chkSSMSpecified.Checked = True
			End If
		End Sub

		Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
			ctlRuntimeLabel.RefreshDisplay()
		End Sub

#End Region

#Region " LOAD and SAVE PROPERTIES "

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' Load the properties to display on the dialog.
		''' </summary>
		''' <remarks>
		''' </remarks>
		''' -----------------------------------------------------------------------------
		Protected Overrides Sub LoadProperties()

			Me.ItemName = _Label.Name
			lblNumber.Text = _Label.Number
			lblChannel.Text = _Label.Channel.Name
			lblOctal.Text = _Label.Octal

			' Only this subtype carries a comment, SDI names and SSM names.
			If TypeOf _Label Is Zeus_Hardware.A429.Label Then
				With DirectCast(_Label, Zeus_Hardware.A429.Label)
					'Load the contents of the editable controls
					ctlNotes.Comment = .Comment
					If .SDISpecified = True Then
						Me.chkSDISpecified.Checked = True
						' SDILabels indexes 0 to 3 map to the 00, 01, 10 and 11 combos in binary
						' order.
						Me.cboSDI00.Text = .SDILabels(0).Name
						Me.cboSDI01.Text = .SDILabels(1).Name
						Me.cboSDI10.Text = .SDILabels(2).Name
						Me.cboSDI11.Text = .SDILabels(3).Name
					End If

					Me.cboSSM00.Text = .SSMName(SSM_VALUES.SSM_00)
					Me.cboSSM01.Text = .SSMName(SSM_VALUES.SSM_01)
					Me.cboSSM10.Text = .SSMName(SSM_VALUES.SSM_10)
					Me.cboSSM11.Text = .SSMName(SSM_VALUES.SSM_11)

				End With
			Else
				' For other label types, the name is locked, the SDI and SSM controls are hidden
				' and the notes tab is removed.
				Me.ItemNameEnabled = False
				Me.grpSDI.Visible = False
				Me.chkSDISpecified.Visible = False
				Me.grpSSM.Visible = False
				Me.chkSSMSpecified.Visible = False
				Me.tabProperty.TabPages.Remove(tabNotes)
			End If

			chkLogged.Checked = _Label.Logged

			' Assign the label
			ctlRuntimeLabel.Label = _Label
			' Fetch the DataItem because it will be in X-REF
			ctlRuntimeLabel.RefreshDisplay()
			' if NOT in runtime mode, disable the data item control
			If EditMode <> EDIT_MODE.EDIT_RUNTIME Then
				' Outside runtime mode, the runtime display still shows values but is made
				' inactive.
				ctlRuntimeLabel.SetActive(False)
			End If

		End Sub

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' Save the data entered on the dialog.
		''' </summary>
		''' <remarks>
		''' </remarks>
		''' -----------------------------------------------------------------------------
		Protected Overrides Sub OnSave(ByRef Cancel As Boolean)

			_Label.Name = Me.ItemName

			If TypeOf _Label Is Zeus_Hardware.A429.Label Then
				With DirectCast(_Label, Zeus_Hardware.A429.Label)
					.Comment = Me.ctlNotes.Comment
					'Do SDI Labels
					If Me.chkSDISpecified.Checked = True Then
						.SDISpecified = True
						.SDILabels(0).Name = Me.cboSDI00.Text
						.SDILabels(1).Name = Me.cboSDI01.Text
						.SDILabels(2).Name = Me.cboSDI10.Text
						.SDILabels(3).Name = Me.cboSDI11.Text
					Else
						.SDISpecified = False
					End If

					'Do SSMLabels
					If Me.chkSSMSpecified.Checked Then
						.SSMName(SSM_VALUES.SSM_00) = Me.cboSSM00.Text
						.SSMName(SSM_VALUES.SSM_01) = Me.cboSSM01.Text
						.SSMName(SSM_VALUES.SSM_10) = Me.cboSSM10.Text
						.SSMName(SSM_VALUES.SSM_11) = Me.cboSSM11.Text
					Else
						.SSMName(SSM_VALUES.SSM_00) = ""
						.SSMName(SSM_VALUES.SSM_01) = ""
						.SSMName(SSM_VALUES.SSM_10) = ""
						.SSMName(SSM_VALUES.SSM_11) = ""
					End If
				End With
			End If

			' Logged is saved for every label type, not only the subtype.
			_Label.Logged = chkLogged.Checked
		End Sub

		''' <summary>
		''' Locks the SDI and SSM groups and their checkboxes; Logged and notes stay editable.
		''' </summary>
		Protected Overrides Sub DisableRestrictedControls()
			MakeReadOnly(grpSDI)
			chkSDISpecified.Enabled = False
			MakeReadOnly(grpSSM)
			chkSSMSpecified.Enabled = False
		End Sub

#End Region

	End Class
End Namespace
