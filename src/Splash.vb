' Shows a startup splash window that fills its labels from shared fields on Main and from the
' version, build, license key and user passed to the constructor. The constructor stores those
' values and arms two timers before Load copies them into the labels. One timer raises the opacity
' in growing steps until the form is opaque, and the other closes the form once after a delay. A
' click on the form or most of its child controls, or pressing Escape, also closes it.
#Region " Imports "

Imports DevComponents.DotNetBar

#End Region

Public Class Splash
    Inherits System.Windows.Forms.Form

#Region "Constants "

#End Region

#Region " Member Variables "

    Private _Version As String
    Private _BuildNo As String

    Private _LicenseKey As String = ""
    Private _RegisteredUser As String = ""

#End Region

#Region " Constructor "

    Public Sub New(ByVal Version As String, ByVal BuildNo As String, ByVal LicenseKey As String, ByVal RegisteredUser As String, ByVal AutoCloseTime As Integer, Optional ByVal FadeIn As Boolean = True)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitialiseSplash(Version, BuildNo, LicenseKey, RegisteredUser, AutoCloseTime, FadeIn)

    End Sub

#End Region

#Region " Properties "

#End Region

#Region " Methods "

#Region " Load Methods "

    Private WithEvents timFade As New System.Timers.Timer
    Private WithEvents timAutoClose As New System.Timers.Timer

    Private Sub InitialiseSplash(ByVal Version As String, ByVal BuildNo As String, ByVal LicenseKey As String, ByVal RegisteredUser As String, ByVal AutoCloseTime As Integer, Optional ByVal FadeIn As Boolean = True)

        _Version = Version
        _BuildNo = BuildNo
        _LicenseKey = LicenseKey
        _RegisteredUser = RegisteredUser
        ' Raising Elapsed on the form's thread lets the handlers set Opacity and call Close
        ' without cross-thread access.
        timFade.SynchronizingObject = Me
        timAutoClose.SynchronizingObject = Me

        If AutoCloseTime > 0 Then

            ' Seconds become milliseconds: 5 gives 5000. Zero or less leaves the timer off, so
            ' only a click or Escape closes the splash. The timer elapses once.
            timAutoClose.Interval = 1000 * AutoCloseTime
            timAutoClose.AutoReset = False
            timAutoClose.Enabled = True
        End If

        If FadeIn Then

            ' Starts nearly transparent, and timFade_Elapsed then brightens it every 300 ms.
            Me.Opacity = 0.1

            timFade.Interval = 300
            timFade.Enabled = True
        Else

            Me.Opacity = 1

        End If

    End Sub

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The busy cursor lasts until Splash_Closed restores the default.
        Me.Cursor = Cursors.AppStarting

        Me.lblCompanyName.Text = Main._CompanyName
        Me.lblProductRangeName.Text = Main._ProductRangeName

        Me.lblProductName.Text = Main._ProductName
        Me.lblProductStrapLine.Text = Main._ProductStrapLine

        Me.lblCopyright.Text = Main._Copyright

        Me.lblVersion.Text = _Version
        ' Places the version just after the product name, overlapping it by 5 pixels, so it
        ' follows the name however wide that label is.
        Me.lblVersion.Left = Me.lblProductName.Left + Me.lblProductName.Width - 5
        Me.lblBuild.Text = _BuildNo

        Me.lblLicenseKey.Text = _LicenseKey
        Me.lblRegisteredUser.Text = _RegisteredUser

    End Sub

    ''' <summary>
    ''' Wired to the form and its panels and labels so that a click almost anywhere dismisses the
    ''' splash.
    ''' </summary>
    Private Sub Splash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, pnlPanel3.Click, pnlPanel4.Click, pnlPanel5.Click, pnlPanel6.Click, lblCompanyName.Click, lblProductRangeName.Click, lblProductName.Click, lblProductStrapLine.Click, lblCopyright.Click, lblVersion.Click, picAppIcon.Click, lblLicenseKey.Click, lblRegisteredUser.Click, lblRegisteredTo.Click, pnlPanel7.Click

        Me.Close()

    End Sub

    Private Sub Splash_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    Private Sub Splash_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Grows by one each tick, so each step adds 0.01 more opacity than the last.
    ''' </summary>
    Private _FadeStep As Object = 1
    Private Sub timFade_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles timFade.Elapsed

        ' From 0.1 the opacity goes 0.11, 0.13, 0.16, 0.20 and so on, reaching at least 1 after 13
        ' ticks, about four seconds.
        If Me.Opacity < 1 Then

            Me.Opacity = Me.Opacity + _FadeStep / 100
            _FadeStep = _FadeStep + 1

        Else

            ' Stops the ticks once the form is opaque, so the opacity is raised no further.
            timFade.Enabled = False

        End If

    End Sub

    Private Sub timAutoClose_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles timAutoClose.Elapsed

        ' Closes whether or not the fade has finished.
        Me.Close()

    End Sub

#End Region

#End Region

End Class
