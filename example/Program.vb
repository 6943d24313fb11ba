' The host's part: makes the settings and the hardware, then shows the library's forms.
' With no argument: the splash, then the start page. Otherwise one command a line below.

Module Program

    Public Reg As Zeus
    Public Hardware As HW

    <STAThread>
    Sub Main(ByVal Args() As String)
        Application.EnableVisualStyles()
        ' Mono's registry starts empty; on Windows the system makes HKCU\SOFTWARE.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE").Close()
        Reg = New Zeus("3.0", Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Zeus", Application.StartupPath)
        Hardware = New HW()
        Dim Cmd As String = If(Args.Length > 0, Args(0).ToLower(), "")
        Select Case Cmd
            Case "" : Start()
            Case "options" : Call New Options(Reg, [Enum].Parse(GetType(Options.OPTION_TAB), If(Args.Length > 1, Args(1), "general"), True), Hardware).ShowDialog()
            Case Else : Console.Error.WriteLine("Unknown command: " & Cmd) : Environment.ExitCode = 2
        End Select
    End Sub

    Private Sub Start()
        If Reg.SplashScreen Then
            Call New Splash(Reg.Version, "Build " & GetType(Zeus).Assembly.GetName().Version.ToString(), Reg.LicenseKey, Reg.RegisteredUser, 3).ShowDialog()
        End If
        Dim Page As New StartPage(Reg.Version, Reg, Hardware)
        AddHandler Page.Shown, Sub() Page.RefreshPage()
        Application.Run(Page)
    End Sub

End Module
