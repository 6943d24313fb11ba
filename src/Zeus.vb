' Zeus holds the application's settings and keeps them as named values under
' HKEY_CURRENT_USER\SOFTWARE\Zeus. The constructor sets default folders below a supplied base path
' and then calls Load. Load opens or creates the key and wipes it when the stored version differs
' from the Version field. It then reads each value, falling back to the field's current default.
' Save writes every field back through the key that Load left open in rootkey. WindowPosition
' packs window state, location and size into one delimited string that is stored as a single
' value.
Imports Microsoft.Win32
Imports System.Drawing.Design
Imports System.ComponentModel

Public Class Zeus

    '****************************************
    '**** NAMING CONVENTION - Upper Camel ***
    '****************************************
    Private rootkey As RegistryKey

    ''' <summary>
    ''' Load compares this with the stored "Version"; a mismatch, including no stored value (read as
    ''' ""), deletes the whole key tree so every setting reverts to these defaults.
    ''' </summary>
    Public Version As String = "3.0"
    Public LicenseKey As String = ""
    Public RegisteredUser As String = ""
    Public PackagePath As String = ""
    Public LogPath As String = ""
    Public CapturePath As String = ""
    Public MRUPackages As String = ""
    Public MRULogFiles As String = ""
    Public PB_Hardware As Boolean = False
    Public PB_StartImmediate As Boolean = False
    Public PB_IntermessageGap As Integer = 8
    Public CV_Sample As Boolean = False
    Public CV_SampleRate As Double = 0
    Public PageBackgroundColour As System.Drawing.Color = Color.Gray
    Public PageForegroundColour As System.Drawing.Color = Color.Gray
    Public PageFont As Font = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
    Public AutoSave As Boolean = False
    Public PersistSetValueChangesOnSave As Boolean = True
    Public LoggingEnabledOnStartup As Boolean = False
    Public UpdateRate As Integer = 3
    Public UpdateInterval As Integer = 250
    Public FreshThreshold As Integer = 4000
    Public RunTestPrompt As Integer = 0
    Public PackageExplorerWidth As Integer = 300
    Public PackageExplorerVisible As Boolean = True
    Public ExePath As String = ""

    Public SplashScreen As Boolean = True
    Public WindowPosition As WindowPosition

    Public Sub New(ByVal Version As String, ByVal DefaultPath As String, ByVal DefaultExePath As String)

        ' Must exist before Load, which passes WindowPosition.Value as the fallback for "Window
        ' Position"; Maximized with empty Location and Size gives the default "2;0,0;0,0".
        WindowPosition = New WindowPosition(FormWindowState.Maximized)

        ' Defaults only, replaced by Load when stored paths exist; a DefaultPath of "C:\Data"
        ' gives "C:\Data\Packages" unless the registry holds another path.
        PackagePath = DefaultPath & "\Packages"
        LogPath = DefaultPath & "\Log"
        CapturePath = DefaultPath & "\Captures"

        ' The base folder is made before Load creates the subfolders beneath it.
        If Not IO.Directory.Exists(DefaultPath) Then
            MkDir(DefaultPath)
        End If

        Load(Version, DefaultPath, DefaultExePath)

    End Sub

    ''' <summary>
    ''' Each field is written under the same name Load reads back. Integers go in as numbers.
    ''' Booleans and the Double are stored as their ToString text, which CBool and CDbl in Load turn
    ''' back into values.
    ''' </summary>
    Public Sub Save()

        Dim FontConverter As New FontConverter()
        Dim ColorConverter As New ColorConverter

        With rootkey
            .SetValue("Version", Version)
            .SetValue("License Key", LicenseKey)
            .SetValue("Registered User", RegisteredUser)
            .SetValue("Package Path", PackagePath)
            .SetValue("Log Path", LogPath)
            .SetValue("Capture Path", CapturePath)
            .SetValue("MRU Packages", MRUPackages)
            .SetValue("MRU LogFiles", MRULogFiles)
            .SetValue("PB Hardware", PB_Hardware)
            .SetValue("PB Start Immediate", PB_StartImmediate)
            .SetValue("PB IntermessageGap", PB_IntermessageGap)
            .SetValue("CV Sample", CV_Sample)
            .SetValue("CV Sample Rate", CV_SampleRate)
            ' Colours and the font are stored as converter strings so Load can rebuild them with
            ' ConvertFromString.
            .SetValue("Page Background Colour", ColorConverter.ConvertToString(PageBackgroundColour))
            .SetValue("Page Foreground Colour", ColorConverter.ConvertToString(PageForegroundColour))
            .SetValue("Page Font", FontConverter.ConvertToString(PageFont))
            .SetValue("Auto Save", AutoSave)
            .SetValue("Persist Set Value Changes on Save", PersistSetValueChangesOnSave)
            .SetValue("Logging Enabled on Startup", LoggingEnabledOnStartup)
            .SetValue("Update Rate", UpdateRate)
            .SetValue("Update Interval", UpdateInterval)
            .SetValue("Fresh Threshold", FreshThreshold)
            .SetValue("Run Test Prompt", RunTestPrompt)
            .SetValue("Package Explorer Width", PackageExplorerWidth)
            .SetValue("Package Explorer Visible", PackageExplorerVisible)
            .SetValue("Exe Path", ExePath)
            .SetValue("Splash Screen", SplashScreen)
            .SetValue("Window Position", WindowPosition.Value)
            .Flush()
        End With

    End Sub

    Private Sub Load(ByVal Version As String, ByVal DefaultPath As String, ByVal DefaultExePath As String)

        Dim FontConverter As New FontConverter()
        Dim ColorConverter As New ColorConverter

        ' Opened writable because the Zeus subkey may be created or deleted beneath it.
        Dim BaseKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)

        rootkey = BaseKey.OpenSubKey("Zeus", True)

        ' First run: the key is absent, so it is created empty.
        If rootkey Is Nothing Then 'It doesn't exist

            rootkey = BaseKey.CreateSubKey("Zeus") 'create it

        End If

        Dim NewVersion As String
        NewVersion = CStr(rootkey.GetValue("Version", ""))

        ' A freshly created key reads "" here, which always differs from Me.Version, so a new key
        ' is also recreated, together with an empty Addins subkey.
        If NewVersion <> Me.Version Then ' Delete existing version
            BaseKey.DeleteSubKeyTree("Zeus")

            rootkey = BaseKey.CreateSubKey("Zeus")
            rootkey.CreateSubKey("Addins")
        Else
            Me.Version = NewVersion
        End If
        ' Only the parent key is closed; rootkey stays open for later Save calls.
        BaseKey.Close()


        ' Each read falls back to the field's present value, so missing names keep the defaults;
        ' after a wipe every read returns its default.
        LicenseKey = CStr(rootkey.GetValue("License Key", LicenseKey))
        RegisteredUser = CStr(rootkey.GetValue("Registered User", RegisteredUser))

        PackagePath = CStr(rootkey.GetValue("Package Path", PackagePath))
        LogPath = CStr(rootkey.GetValue("Log Path", LogPath))
        CapturePath = CStr(rootkey.GetValue("Capture Path", CapturePath))

        MRUPackages = CStr(rootkey.GetValue("MRU Packages", MRUPackages))
        MRULogFiles = CStr(rootkey.GetValue("MRU LogFiles", MRULogFiles))

        PB_Hardware = CBool(rootkey.GetValue("PB Hardware", PB_Hardware))
        PB_StartImmediate = CBool(rootkey.GetValue("PB Start Immediate", PB_StartImmediate))
        PB_IntermessageGap = CInt(rootkey.GetValue("PB IntermessageGap", PB_IntermessageGap))
        CV_Sample = CBool(rootkey.GetValue("CV Sample", CV_Sample))
        CV_SampleRate = CDbl(rootkey.GetValue("CV Sample Rate", CV_SampleRate))

        ' The default colour is turned into a string and back so a missing value takes the same
        ' conversion path as a stored one.
        PageBackgroundColour = DirectCast(ColorConverter.ConvertFromString(CStr(rootkey.GetValue("Page Background Colour", ColorConverter.ConvertToString(PageBackgroundColour)))), System.Drawing.Color)
        PageForegroundColour = DirectCast(ColorConverter.ConvertFromString(CStr(rootkey.GetValue("Page Foreground Colour", ColorConverter.ConvertToString(PageForegroundColour)))), System.Drawing.Color)
        PageFont = DirectCast(FontConverter.ConvertFromString(CStr(rootkey.GetValue("Page Font", FontConverter.ConvertToString(PageFont)))), System.Drawing.Font)

        AutoSave = CBool(rootkey.GetValue("Auto Save", AutoSave))
        PersistSetValueChangesOnSave = CBool(rootkey.GetValue("Persist Set Value Changes on Save", PersistSetValueChangesOnSave))
        LoggingEnabledOnStartup = CBool(rootkey.GetValue("Logging Enabled on Startup", LoggingEnabledOnStartup))
        UpdateRate = CInt(rootkey.GetValue("Update Rate", UpdateRate))
        UpdateInterval = CInt(rootkey.GetValue("Update Interval", UpdateInterval))
        FreshThreshold = CInt(rootkey.GetValue("Fresh Threshold", FreshThreshold))
        RunTestPrompt = CInt(rootkey.GetValue("Run Test Prompt", RunTestPrompt))
        PackageExplorerWidth = CInt(rootkey.GetValue("Package Explorer Width", PackageExplorerWidth))
        PackageExplorerVisible = CBool(rootkey.GetValue("Package Explorer Visible", PackageExplorerVisible))

        ExePath = CStr(rootkey.GetValue("Exe Path", ExePath))

        SplashScreen = CBool(rootkey.GetValue("Splash Screen", SplashScreen))

        WindowPosition.Value = CStr(rootkey.GetValue("Window Position", WindowPosition.Value))

        ' Run after the paths are read, so a stored folder that no longer exists on disk is
        ' recreated.
        If Not IO.Directory.Exists(PackagePath) Then MkDir(PackagePath)
        If Not IO.Directory.Exists(LogPath) Then MkDir(LogPath)
        If Not IO.Directory.Exists(CapturePath) Then MkDir(CapturePath)

        ' Applied only when nothing was stored, for example after a wipe; DefaultExePath "C:\App"
        ' gives "C:\App\Zeus.exe".
        If ExePath = "" Then ExePath = DefaultExePath & "\Zeus.exe"

    End Sub

End Class

Partial Public Class WindowPosition
    Public WindowState As System.Windows.Forms.FormWindowState
    Public Location As Point
    Public Size As Size

    Public Sub New(ByVal State As System.Windows.Forms.FormWindowState)
        WindowState = State
    End Sub

    ''' <summary>
    ''' Format is state;x,y;width,height, so Normal (0) at (10,20) sized 800 by 600 gives
    ''' "0;10,20;800,600". Load passes the current Value as the fallback, so a missing registry
    ''' value feeds the same string back in.
    ''' </summary>
    Public Property Value() As String
        Get
            'We are building "1;1,2;3,4" 2 semicolons and 3 commas
            Return CInt(WindowState) & ";" & Location.X & "," & Location.Y & ";" & Size.Width & "," & Size.Height
        End Get
        Set(ByVal Value As String)

            ' An empty string leaves state, location and size as they are.
            If Value <> "" Then

                Dim Parts() As String
                ' Splits into three parts. Each coordinate pair is then cut at its first comma
                ' with 1-based InStr and Mid. For "10,20", InStr returns 3, so Mid(…,1,2) gives
                ' "10" and Mid(…,4) gives "20".
                Parts = Value.Split(CType(";", Char))

                'WindowState
                WindowState = CType(CInt(Parts(0)), FormWindowState)

                'Location
                Location.X = CInt(Mid(Parts(1), 1, InStr(Parts(1), ",") - 1))
                Location.Y = CInt(Mid(Parts(1), InStr(Parts(1), ",") + 1))

                'Size
                Size.Width = CInt(Mid(Parts(2), 1, InStr(Parts(2), ",") - 1))
                Size.Height = CInt(Mid(Parts(2), InStr(Parts(2), ",") + 1))

            End If

        End Set
    End Property

End Class
