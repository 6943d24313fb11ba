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
        If Hardware Is Nothing Then Hardware = New HW()
        Hardware.LogPath = Reg.LogPath : Hardware.Logging = Hardware.Logging Or Reg.LoggingEnabledOnStartup
        Dim Cmd As String = If(Args.Length > 0, Args(0).ToLower(), "")
        Select Case Cmd
            Case ""
                Start()
            Case "options"
                Call New Options(Reg, _
                    [Enum].Parse(GetType(Options.OPTION_TAB), If(Args.Length > 1, Args(1), "general"), True), _
                    Hardware).ShowDialog()
            Case "new"
                ShowPackage(Args(1), Properties.Base.EDIT_MODE.NEW)
            Case "package"
                ShowPackage(Args(1), Properties.Base.EDIT_MODE.EDIT)
            Case "functions"
                ManageFunctions(Args(1), If(Args.Length > 2, CInt(Args(2)), -1))
            Case "a429-channel"
                ShowProperties(New Properties.A429.Channel(ItemMode(Args, 3), A429Channel(Args)))
            Case "a429-label"
                ShowProperties(New Properties.A429.Label(ItemMode(Args, 4), _
                    A429Channel(Args).Labels(Library.OctalToDecimal(Args(4))), _
                    If(Args.Length > 5, 1, 0)))
            Case "a429-dataitem"
                ShowProperties(New Properties.A429.DataItem(ItemMode(Args, 5), _
                    If(Args(5) = "new", _
                       A429Channel(Args).Labels(Library.OctalToDecimal(Args(4))).DataItems.Add(), _
                       A429Channel(Args).Labels(Library.OctalToDecimal(Args(4))).DataItems(CInt(Args(5))))))
            Case "a429-txset"
                ShowProperties(New Properties.A429.TxSet(ItemMode(Args, 3), _
                    If(Args(3) = "new", A429Tx(Args).Sets.Add("", 0), A429Tx(Args).Sets(CInt(Args(3)) - 1))))
            Case "a429-sequence"
                ShowProperties(New Properties.A429.SequenceItem(ItemMode(Args, 5), _
                    If(Args(5) = "new", _
                       A429Tx(Args).Sets(CInt(Args(3)) - 1).MinorCycles(CInt(Args(4)) - 1).SequenceItems.Add(), _
                       A429Tx(Args).Sets(CInt(Args(3)) - 1).MinorCycles(CInt(Args(4)) - 1).SequenceItems(CInt(Args(5)) - 1))))
            Case "a717-channel"
                ShowProperties(New Properties.A717.Channel(ItemMode(Args, 3), A717Channel(Args)))
            Case "a717-item"
                ShowProperties(New Properties.A717.DataItem(ItemMode(Args, 6), _
                    If(Args(6) = "new", A717Word(Args).DataItems.Add(), A717Word(Args).DataItems(CInt(Args(6)))), _
                    If(Args.Length > 7, 1, 0)))
            Case "a717-txset"
                ShowProperties(New Properties.A717.TxSet(ItemMode(Args, 3), _
                    If(Args(3) = "new", A717Tx(Args).Sets.Add(""), A717Tx(Args).Sets(CInt(Args(3)) - 1))))
            Case "a717-sequence"
                ShowProperties(New Properties.A717.SequenceItem(ItemMode(Args, 5), _
                    If(Args(5) = "new", _
                       A717Tx(Args).Sets(CInt(Args(3)) - 1).SubFrames(CInt(Args(4)) - 1).SequenceItems.Add(), _
                       A717Tx(Args).Sets(CInt(Args(3)) - 1).SubFrames(CInt(Args(4)) - 1).SequenceItems(CInt(Args(5)) - 1))))
            Case "m1553-channel"
                ShowProperties(New Properties.M1553.Channel(ItemMode(Args, 2), M1553Channel(Args)))
            Case "m1553-rt"
                ShowProperties(New Properties.M1553.RT(ItemMode(Args, 3), M1553Channel(Args).RTs(CInt(Args(3)))))
            Case "m1553-rtset"
                ShowProperties(New Properties.M1553.RTSet(ItemMode(Args, 4), _
                    If(Args(4) = "new", _
                       M1553Channel(Args).RTs(CInt(Args(3))).Sets.Add(""), _
                       M1553Channel(Args).RTs(CInt(Args(3))).Sets(CInt(Args(4)) - 1))))
            Case "m1553-message"
                ShowProperties(New Properties.M1553.RTMessageData(ItemMode(Args, 5), _
                    M1553Channel(Args).RTs(CInt(Args(3))).Sets(CInt(Args(4)) - 1).Messages(CInt(Args(5)))))
            Case "m1553-dataitem"
                ShowProperties(New Properties.M1553.DataItem(ItemMode(Args, 6), _
                    If(Args(6) = "new", M1553Message(Args).DataItems.Add(), M1553Message(Args).DataItems(CInt(Args(6)))), _
                    If(Args.Length > 7 AndAlso Args(7) = "run", Properties.M1553.DataItem.TAB_PAGES.STATISTICS, 0)))
            Case "m1553-bcset"
                ShowProperties(New Properties.M1553.BCSet(ItemMode(Args, 3), _
                    If(Args(3) = "new", _
                       M1553Channel(Args).BusController.Sets.Add("", 0), _
                       M1553Channel(Args).BusController.Sets(CInt(Args(3)) - 1))))
            Case "m1553-sequence"
                ShowProperties(New Properties.M1553.BCSequenceItem(ItemMode(Args, 5), _
                    If(Args(5) = "new", _
                       M1553Channel(Args).BusController.Sets(CInt(Args(3)) - 1).MinorCycles(CInt(Args(4)) - 1).SequenceItems.Add(), _
                       M1553Channel(Args).BusController.Sets(CInt(Args(3)) - 1).MinorCycles(CInt(Args(4)) - 1).SequenceItems(CInt(Args(5)) - 1))))
            Case "page-group"
                ShowProperties(New Properties.Display.PageGroup(ItemMode(Args, 2), PageGroup(Args)))
            Case "page"
                ShowProperties(New Properties.Display.Page(ItemMode(Args, 3), _
                    If(Args(3) = "new", PageGroup(Args).Pages.Add("", ""), PageGroup(Args).Pages(CInt(Args(3)) - 1)), , Reg))
            Case "page-item"
                ShowProperties(New Properties.Display.PageItem(ItemMode(Args, 4), _
                    If(Args(4) = "new", _
                       Page(Args).PageItems.Add([Enum].Parse(GetType(Zeus_Hardware.Display.CONTROL_TYPE), Args(5), True), ""), _
                       Page(Args).PageItems(CInt(Args(4)) - 1))))
            Case "action"
                If New Properties.Display.Action(If(Args(5) = "new", Properties.EDIT_MODE.NEW, Properties.EDIT_MODE.EDIT), _
                    Page(Args).PageItems(CInt(Args(4)) - 1), _
                    If(Args(5) = "new", _
                       Nothing, _
                       CType(Page(Args).PageItems(CInt(Args(4)) - 1), Zeus_Hardware.Display.PageItem.Button).Actions(CInt(Args(5)) - 1))).ShowDialog() = DialogResult.OK Then
                    Hardware.Package.Save()
                End If
            Case "show-page"
                Call New PageWindow(Page(Args), Args.Length > 4 AndAlso Args(4) = "design", Reg).ShowDialog()
            Case "playback"
                PlayLog(Args)
            Case "analysis"
                Call New LogAnalysis(Reg, If(Args.Length > 1, Args(1), ""), If(Args.Length > 2, Args(2), "")).ShowDialog()
                Reg.Save()
            Case Else
                Console.Error.WriteLine("Unknown command: " & Cmd)
                Environment.ExitCode = 2
        End Select
        Hardware.Logging = False
    End Sub

    ''' <summary>Shows Playback on the log file and keeps its settings. After OK, the arguments after
    ''' the log file, if any, are a command run on the same hardware, whose statistics then show the
    ''' values played back (e.g. playback my.log a429-label my.zpa tx 1 203 run); its package is
    ''' opened first, so that the words played from the start find its channels.</summary>
    Private Sub PlayLog(ByVal Args() As String)
        If Args.Length > 3 Then OpenOrMake(Args(3))
        Dim P As New Playback(Hardware, Reg, If(Args.Length > 1, Args(1), ""))
        Dim OK As Boolean = P.ShowDialog() = DialogResult.OK AndAlso P.LogFile.Active
        Reg.Save()
        If OK AndAlso Args.Length > 2 Then Main(Args.Skip(2).ToArray())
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
    ''' saves the package on OK, and on leaving an edit that Apply may have changed; with no file
    ''' name yet, the user picks one.</summary>
    Private Sub ShowPackage(ByVal FileName As String, ByVal Mode As Properties.Base.EDIT_MODE)
        If Mode <> Properties.Base.EDIT_MODE.NEW AndAlso Not OpenPackage(FileName) Then Exit Sub
        If New Properties.Package(Mode, Hardware.Package).ShowDialog() <> DialogResult.OK AndAlso Mode = Properties.Base.EDIT_MODE.NEW Then Exit Sub
        If FileName = "" Then FileName = ChooseFile(New SaveFileDialog With {.FileName = Hardware.Package.Name & ".zpa"})
        If FileName <> "" Then Hardware.Package.Save(FileName) : RememberPackage(FileName)
    End Sub

    ''' <summary>Puts the package file first in the start page's recent packages ("name;path"
    ''' entries joined by "|", at most four, none twice) and saves the settings.</summary>
    Private Sub RememberPackage(ByVal FileName As String)
        FileName = IO.Path.GetFullPath(FileName)
        Dim Others As IEnumerable(Of String) = Reg.MRUPackages.Split("|"c).Where(Function(E) E <> "" AndAlso Mid(E, InStr(E, ";") + 1) <> FileName)
        Reg.MRUPackages = String.Join("|", {Hardware.Package.Name & ";" & FileName}.Concat(Others).Take(4))
        Reg.Save()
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

    ' The item commands name a package file and the item by its numbers. A file that does not exist
    ' yet is made as an example package: two ARINC 429 and two ARINC 717 channels each way, each Tx
    ' channel with "Set 1"; on each ARINC 429 channel label 203 "ALT" with the BNR data item "Alt"
    ' and label 270 with the discrete "Gear Down"; one MIL-STD-1553 channel that may control the bus
    ' and emulate RTs, with an active bus-controller "Set 1" and an active emulator "Set 1" for every
    ' RT; and "Group 1" of two pages. The package is opened before "run" starts the device.
    Private Sub OpenOrMake(ByVal FileName As String)
        If IO.File.Exists(FileName) Then
            If Hardware.Package.FileName <> FileName AndAlso Hardware.Package.Open(FileName, False) <> 0 Then Throw New IO.InvalidDataException("Not a package: " & FileName)
            Exit Sub
        End If
        Hardware.Package.[New]("Example")
        For I As Integer = 1 To 2
            Hardware.A429_RxChannels.Add("", False)
            Hardware.A429_TxChannels.Add("", False).Sets.Add("Set 1", 1)
            Hardware.A717_RxChannels.Add("", False)
            Hardware.A717_TxChannels.Add("", False).Sets.Add("Set 1")
        Next
        For Each C As Zeus_Hardware.A429.BaseChannel In Hardware.A429_RxChannels.Cast(Of Zeus_Hardware.A429.BaseChannel).Concat(Hardware.A429_TxChannels)
            C.Labels(&O203).Name = "ALT" : C.Labels(&O203).SDISpecified = True
            With C.Labels(&O203).DataItems.Add()
                .Name = "Alt" : .MSBPos = 28 : .Length = 17 : .SignPos = 29 : .MSBWeight = 65536 : .Units = "ft"
            End With
            With C.Labels(&O270).DataItems.Add()
                .Name = "Gear Down" : .ConversionType = CONVERSION_TYPE.DISCRETE : .MSBPos = 11 : .Length = 1 : .EnumText = "Up;Down"
            End With
        Next
        With Hardware.M1553_Channels.Add("", False)
            .AllowBusControl = True : .AllowRTEmulation = True
            .BusController.Sets.Add("Set 1", 1)
            .BusController.MakeActiveSet(1)
            For Each R As Zeus_Hardware.M1553.RT In .RTs
                R.Sets.Add("Set 1")
                R.MakeActiveSet(1)
            Next
        End With
        With Hardware.Package.PageGroups.Add("Group 1")
            .Pages.Add("Page 1", "") : .Pages.Add("Page 2", "")
        End With
        Hardware.Package.Save(FileName)
    End Sub

    ''' <summary>The channel of an a429-* command: package rx|tx channel ...</summary>
    Private Function A429Channel(ByVal Args() As String) As Zeus_Hardware.A429.BaseChannel
        OpenOrMake(Args(1))
        If Args(2) = "rx" Then Return Hardware.A429_RxChannels(CInt(Args(3)) - 1)
        Return Hardware.A429_TxChannels(CInt(Args(3)) - 1)
    End Function

    ''' <summary>The Tx channel of a429-txset and a429-sequence: package channel ...</summary>
    Private Function A429Tx(ByVal Args() As String) As Zeus_Hardware.A429.TxChannel
        Return A429Channel(New String() {Args(0), Args(1), "tx", Args(2)})
    End Function

    ''' <summary>The channel of an m1553-* command: package channel ...</summary>
    Private Function M1553Channel(ByVal Args() As String) As Zeus_Hardware.M1553.Channel
        OpenOrMake(Args(1))
        Return Hardware.M1553_Channels(CInt(Args(2)) - 1)
    End Function

    ''' <summary>The message of m1553-dataitem: package channel rt rx|tx|mode sub-address (or code).</summary>
    Private Function M1553Message(ByVal Args() As String) As Zeus_Hardware.M1553.BaseMessage
        Dim R As Zeus_Hardware.M1553.RT = M1553Channel(Args).RTs(CInt(Args(3)))
        If Args(4) = "rx" Then Return R.RxMessages(CInt(Args(5)))
        If Args(4) = "tx" Then Return R.TxMessages(CInt(Args(5)))
        Return R.ModeMessages(CInt(Args(5)))
    End Function

    ''' <summary>NEW when the item argument is "new"; "run" after it runs the simulated device and
    ''' edits at run time, with live statistics (the package is opened first).</summary>
    Private Function ItemMode(ByVal Args() As String, ByVal Item As Integer) As Properties.Base.EDIT_MODE
        OpenOrMake(Args(1))
        Dim IsNew As Boolean = Args.Length > Item AndAlso Args(Item) = "new"
        If Args.Length > Item + 1 AndAlso Args(Item + 1) = "run" Then
            Hardware.ActiveDevice.Open()
            If Not IsNew Then Return Properties.Base.EDIT_MODE.EDIT_RUNTIME
        End If
        Return If(IsNew, Properties.Base.EDIT_MODE.NEW, Properties.Base.EDIT_MODE.EDIT)
    End Function

    ''' <summary>The channel of an a717-* command: package rx|tx channel ...</summary>
    Private Function A717Channel(ByVal Args() As String) As Zeus_Hardware.A717.BaseChannel
        OpenOrMake(Args(1))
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

    ''' <summary>The page group of a display command: package group|new ...</summary>
    Private Function PageGroup(ByVal Args() As String) As Zeus_Hardware.Display.PageGroup
        OpenOrMake(Args(1))
        If Args(2) = "new" Then Return Hardware.Package.PageGroups.Add("")
        Return Hardware.Package.PageGroups(CInt(Args(2)) - 1)
    End Function

    Private Function Page(ByVal Args() As String) As Zeus_Hardware.Display.Page
        Return PageGroup(Args).Pages(CInt(Args(3)) - 1)
    End Function

    ''' <summary>Saves the package on OK, and on leaving an edit that Apply may have changed.</summary>
    Private Sub ShowProperties(ByVal Dialog As Properties.Base)
        If Dialog.ShowDialog() = DialogResult.OK OrElse Dialog.EditMode <> Properties.Base.EDIT_MODE.NEW Then Hardware.Package.Save()
    End Sub

End Module
