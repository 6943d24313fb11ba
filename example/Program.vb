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
            Case "a429-channel" : ShowA429(New Properties.A429.Channel(A429Mode(Args, 3), A429Channel(Args)))
            Case "a429-label" : ShowA429(New Properties.A429.Label(A429Mode(Args, 4), A429Channel(Args).Labels(Library.OctalToDecimal(Args(4))), If(Args.Length > 5, 1, 0)))
            Case "a429-dataitem" : ShowA429(New Properties.A429.DataItem(A429Mode(Args, 5), If(Args(5) = "new", A429Channel(Args).Labels(Library.OctalToDecimal(Args(4))).DataItems.Add(), A429Channel(Args).Labels(Library.OctalToDecimal(Args(4))).DataItems(CInt(Args(5))))))
            Case "a429-txset" : ShowA429(New Properties.A429.TxSet(A429Mode(Args, 3), If(Args(3) = "new", A429Tx(Args).Sets.Add("", 0), A429Tx(Args).Sets(CInt(Args(3)) - 1))))
            Case "a429-sequence" : ShowA429(New Properties.A429.SequenceItem(A429Mode(Args, 5), If(Args(5) = "new", A429Tx(Args).Sets(CInt(Args(3)) - 1).MinorCycles(CInt(Args(4)) - 1).SequenceItems.Add(), A429Tx(Args).Sets(CInt(Args(3)) - 1).MinorCycles(CInt(Args(4)) - 1).SequenceItems(CInt(Args(5)) - 1))))
            Case "a717-channel" : A717Channel(Args) : ShowA429(New Properties.A717.Channel(A429Mode(Args, 3), A717Channel(Args)))
            Case "a717-item" : A717Channel(Args) : ShowA429(New Properties.A717.DataItem(A429Mode(Args, 6), If(Args(6) = "new", A717Word(Args).DataItems.Add(), A717Word(Args).DataItems(CInt(Args(6)))), If(Args.Length > 7, 1, 0)))
            Case "a717-txset" : A717Tx(Args) : ShowA429(New Properties.A717.TxSet(A429Mode(Args, 3), If(Args(3) = "new", A717Tx(Args).Sets.Add(""), A717Tx(Args).Sets(CInt(Args(3)) - 1))))
            Case "a717-sequence" : A717Tx(Args) : ShowA429(New Properties.A717.SequenceItem(A429Mode(Args, 5), If(Args(5) = "new", A717Tx(Args).Sets(CInt(Args(3)) - 1).SubFrames(CInt(Args(4)) - 1).SequenceItems.Add(), A717Tx(Args).Sets(CInt(Args(3)) - 1).SubFrames(CInt(Args(4)) - 1).SequenceItems(CInt(Args(5)) - 1))))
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

    ' ARINC 429 commands: a429-<dialog> <package> [rx|tx] <channel> ... opens the package (a missing
    ' one is made with two ARINC 429 channels each way, each Tx channel with "Set 1" of one minor
    ' cycle) and shows the dialog for the item named by its numbers; OK saves the package.
    Private Function A429Channel(ByVal Args() As String) As Zeus_Hardware.A429.BaseChannel
        If Not IO.File.Exists(Args(1)) Then
            Hardware.Package.[New]("Example")
            For I As Integer = 1 To 2
                Hardware.A429_RxChannels.Add("", False)
                Hardware.A429_TxChannels.Add("", False).Sets.Add("Set 1", 1)
            Next
            Hardware.Package.Save(Args(1))
        ElseIf Hardware.Package.FileName <> Args(1) AndAlso Hardware.Package.Open(Args(1), False) <> 0 Then
            Throw New IO.InvalidDataException("Not a package: " & Args(1))
        End If
        If Args(2) = "rx" Then Return Hardware.A429_RxChannels(CInt(Args(3)) - 1)
        Return Hardware.A429_TxChannels(CInt(Args(3)) - 1)
    End Function

    ''' <summary>The Tx channel of a429-txset and a429-sequence: package channel ...</summary>
    Private Function A429Tx(ByVal Args() As String) As Zeus_Hardware.A429.TxChannel
        Return A429Channel(New String() {Args(0), Args(1), "tx", Args(2)})
    End Function

    ''' <summary>NEW when the item argument is "new"; "run" after it runs the simulated device and
    ''' edits at run time, with live statistics.</summary>
    Private Function A429Mode(ByVal Args() As String, ByVal Item As Integer) As Properties.Base.EDIT_MODE
        If Args.Length > Item + 1 AndAlso Args(Item + 1) = "run" Then
            Hardware.ActiveDevice.Open()
            Return Properties.Base.EDIT_MODE.EDIT_RUNTIME
        End If
        Return If(Args.Length > Item AndAlso Args(Item) = "new", Properties.Base.EDIT_MODE.NEW, Properties.Base.EDIT_MODE.EDIT)
    End Function

    ' ARINC 717 commands, in the same way: a717-<dialog> <package> [rx|tx] <channel> ...; a missing
    ' package is made with two ARINC 717 channels each way, each Tx channel with "Set 1". The
    ' package is opened first, before "run" starts the simulated device.
    Private Function A717Channel(ByVal Args() As String) As Zeus_Hardware.A717.BaseChannel
        If Not IO.File.Exists(Args(1)) Then
            Hardware.Package.[New]("Example")
            For I As Integer = 1 To 2
                Hardware.A717_RxChannels.Add("", False)
                Hardware.A717_TxChannels.Add("", False).Sets.Add("Set 1")
            Next
            Hardware.Package.Save(Args(1))
        ElseIf Hardware.Package.FileName <> Args(1) AndAlso Hardware.Package.Open(Args(1), False) <> 0 Then
            Throw New IO.InvalidDataException("Not a package: " & Args(1))
        End If
        If Args(2) = "rx" Then Return Hardware.A717_RxChannels(CInt(Args(3)) - 1)
        Return Hardware.A717_TxChannels(CInt(Args(3)) - 1)
    End Function

    ''' <summary>The Tx channel of a717-txset and a717-sequence: package channel ...</summary>
    Private Function A717Tx(ByVal Args() As String) As Zeus_Hardware.A717.TxChannel
        Return A717Channel(New String() {Args(0), Args(1), "tx", Args(2)})
    End Function

    ''' <summary>The word of a717-item: package rx|tx channel sub-frame word ...</summary>
    Private Function A717Word(ByVal Args() As String) As Zeus_Hardware.A717.Word
        Return A717Channel(Args).SubFrames(CInt(Args(4)) - 1).Words(CInt(Args(5)) - 1)
    End Function

    Private Sub ShowA429(ByVal Dialog As Properties.Base)
        If Dialog.ShowDialog() = DialogResult.OK Then Hardware.Package.Save()
    End Sub

End Module
