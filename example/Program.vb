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
            Case "new" : ShowPackage(Args(1), Properties.Base.EDIT_MODE.NEW)
            Case "package" : ShowPackage(Args(1), Properties.Base.EDIT_MODE.EDIT)
            Case "functions" : ManageFunctions(Args(1), If(Args.Length > 2, CInt(Args(2)), -1))
            Case Else : Console.Error.WriteLine("Unknown command: " & Cmd) : Environment.ExitCode = 2
        End Select
    End Sub

    Private Sub Start()
        If Reg.SplashScreen Then
            Call New Splash(Reg.Version, "Build " & GetType(Zeus).Assembly.GetName().Version.ToString(), Reg.LicenseKey, Reg.RegisteredUser, 3).ShowDialog()
        End If
        Dim Page As New StartPage(Reg.Version, Reg, Hardware)
        AddHandler Page.Shown, Sub() Page.RefreshPage()
        AddHandler Page.ActionClick, AddressOf StartAction
        Application.Run(Page)
    End Sub

    Private Sub StartAction(ByVal Action As StartPage.ACTION_TYPE, ByVal Param1 As String, ByVal Param2 As String)
        Select Case Action
            Case StartPage.ACTION_TYPE.CREATE_PACKAGE : ShowPackage("", Properties.Base.EDIT_MODE.NEW)
            Case StartPage.ACTION_TYPE.OPEN_PACKAGE
                If Param1 = "" Then Param1 = ChooseFile(New OpenFileDialog)
                If Param1 <> "" Then ShowPackage(Param1, Properties.Base.EDIT_MODE.EDIT)
        End Select
    End Sub

    ''' <summary>Shows the Package dialog on the package file (a new package when Mode is NEW) and
    ''' saves the package on OK; with no file name yet, the user picks one.</summary>
    Private Sub ShowPackage(ByVal FileName As String, ByVal Mode As Properties.Base.EDIT_MODE)
        If Mode <> Properties.Base.EDIT_MODE.NEW AndAlso Not OpenPackage(FileName) Then Exit Sub
        If New Properties.Package(Mode, Hardware.Package).ShowDialog() <> DialogResult.OK Then Exit Sub
        If FileName = "" Then FileName = ChooseFile(New SaveFileDialog With {.FileName = Hardware.Package.Name & ".zpa"})
        If FileName <> "" Then Hardware.Package.Save(FileName)
    End Sub

    ''' <summary>Shows the Function Manager on a function of the package file (a new one for
    ''' Index -1) and saves the package on OK.</summary>
    Private Sub ManageFunctions(ByVal FileName As String, ByVal Index As Integer)
        If OpenPackage(FileName) AndAlso New FunctionManager(Hardware, Index).ShowDialog() = DialogResult.OK Then Hardware.Package.Save()
    End Sub

    Private Function OpenPackage(ByVal FileName As String) As Boolean
        If Hardware.Package.Open(FileName, False) = 0 Then Return True
        MsgBox("Cannot open the package file " & FileName & ".", MsgBoxStyle.Critical, "Open Package")
        Return False
    End Function

    Private Function ChooseFile(ByVal Dialog As FileDialog) As String
        Dialog.Filter = "Packages (*.zpa)|*.zpa"
        Dialog.InitialDirectory = Reg.PackagePath
        Return If(Dialog.ShowDialog() = DialogResult.OK, Dialog.FileName, "")
    End Function

End Module
