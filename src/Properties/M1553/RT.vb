' Provides the properties form for an M1553 RT object, covering naming, notes and emulation
' settings. The constructor stores the object, initialises the base form with the edit mode and
' opens the requested tab, or calls ErrorClose if given Nothing. LoadProperties fills the controls
' from the object, and OnSave writes them back. Emulation settings are written only while the
' emulation box is checked, and checking it enables their group.
Imports Zeus_UI_Comp.Zeus_Constants
Imports Zeus_Hardware

Imports System.Resources
Imports System.ComponentModel
Imports System.Drawing


Namespace Properties.M1553

Public Class RT
   Inherits Zeus_UI_Comp.Properties.Base

   ' Variables
   Private _RT As Zeus_Hardware.M1553.RT

   ''' <summary>
   ''' Values follow tabProperty's page indices in order, because the constructor assigns Tab
   ''' directly to SelectedIndex and the change handler compares against them.
   ''' </summary>
   Public Enum TAB_PAGES As Integer
      GENERAL
      STATISTICS
      NOTES
   End Enum

   Public Sub New(ByVal EditMode As EDIT_MODE, ByVal RT As Zeus_Hardware.M1553.RT, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      If RT Is Nothing Then

         ' Error close and return
         ErrorClose(EditMode)

      Else

         ' Assign the RT to the local variable
         _RT = RT

         ' Initialise the base class
         Initialise(EditMode, "RT")

         ' Set the active tab page
         tabProperty.SelectedIndex = Tab

         ' Assign the icon for this node
         ItemIcon = imlIcon.Images(0)

      End If

   End Sub

#Region "Publics"

   Public Overrides ReadOnly Property Item() As Object
      Get
         Return _RT
      End Get
   End Property

#End Region

   Private Sub Channel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

   End Sub

   ''' <summary>
   ''' Moves focus to the main control of the newly shown tab; the general tab sets no focus.
   ''' </summary>
   Private Sub tabProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
      Select Case tabProperty.SelectedIndex

         Case TAB_PAGES.GENERAL

         Case TAB_PAGES.STATISTICS

            ' Set the focus to the refresh button
            btnRefresh.Focus()

         Case TAB_PAGES.NOTES

            ctlNotes.Focus()

      End Select

   End Sub

   Private Sub chkEmulated_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEmulated.CheckedChanged
      ' Because this follows the checkbox, setting Checked in LoadProperties also enables or
      ' disables the group.
      grpEmulationSettings.Enabled = chkEmulated.Checked
   End Sub

   Protected Overrides Sub LoadProperties()
      ' Assign the properties to the controls

      ItemName = _RT.Name
      ' A two-digit format, so number 5 is shown as "05".
      lblNumber.Text = Format(_RT.Number, "00")
      lblChannel.Text = _RT.Channel.Name
      ctlNotes.Comment = _RT.Comment

      chkEmulated.Checked = _RT.Emulated

      ' If the value matches none of these cases, no option button is checked here.
      Select Case _RT.EmulatedBusHalf
         Case Zeus_Hardware.M1553.EMULATED_BUS_HALF.BOTH : optAB.Checked = True
         Case Zeus_Hardware.M1553.EMULATED_BUS_HALF.A : optA.Checked = True
         Case Zeus_Hardware.M1553.EMULATED_BUS_HALF.B : optB.Checked = True
      End Select


      chkStatus2.Checked = _RT.EmulatedStatusWord.Instrumentation
      chkStatus3.Checked = _RT.EmulatedStatusWord.ServiceRequest
      chkStatus8.Checked = _RT.EmulatedStatusWord.Busy
      chkStatus9.Checked = _RT.EmulatedStatusWord.SubSystemFlag
      chkStatus11.Checked = _RT.EmulatedStatusWord.TerminalFlag

      ' The subaddress is kept as text and converted back with CInt in OnSave, which throws if the
      ' text is not numeric.
      cboWrapAroundSA.Text = CStr(_RT.EmulatedWrapAroundSA)
      chkAcceptDBC.Checked = _RT.EmulatedWillAcceptDBC

   End Sub

   Protected Overrides Sub OnSave(ByRef Cancel As Boolean)
      _RT.Name = ItemName
      _RT.Comment = ctlNotes.Comment

      _RT.Emulated = chkEmulated.Checked

      ' If emulated
      If _RT.Emulated Then
         ' These tests run in sequence, so if several options were checked, the last match, B,
         ' would win.
         If optAB.Checked Then _RT.EmulatedBusHalf = Zeus_Hardware.M1553.EMULATED_BUS_HALF.BOTH
         If optA.Checked Then _RT.EmulatedBusHalf = Zeus_Hardware.M1553.EMULATED_BUS_HALF.A
         If optB.Checked Then _RT.EmulatedBusHalf = Zeus_Hardware.M1553.EMULATED_BUS_HALF.B

         With _RT.EmulatedStatusWord
            .Instrumentation = chkStatus2.Checked
            .ServiceRequest = chkStatus3.Checked
            .Busy = chkStatus8.Checked
            .SubSystemFlag = chkStatus9.Checked
            .TerminalFlag = chkStatus11.Checked
         End With

         _RT.EmulatedWillAcceptDBC = chkAcceptDBC.Checked
         _RT.EmulatedWrapAroundSA = CInt(cboWrapAroundSA.Text)
      End If

   End Sub

   Protected Overrides Sub DisableRestrictedControls()
   End Sub

End Class

End Namespace
