''' <summary>
''' Checks that settings reset when another version is stored, that WindowPosition converts both
''' ways to text, and the number and size formatters.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub AnotherStoredVersionResetsTheSettings()
        Dim Reg = NewSettings()
        ' Storing version 2.0 makes the next Zeus, built for 3.0, see another version: the key is
        ' cleared and 3.0 is stored.
        Reg.LicenseKey = "KEY-1" : Reg.Version = "2.0" : Reg.Save()
        Dim Again = NewSettings()
        Assert.Equal("", Again.LicenseKey)
        Assert.Equal("3.0", Again.Version)
        Assert.NotNull(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Zeus\Addins"))
    End Sub

    <Fact>
    Public Sub WindowPositionValueBothWays()
        Dim W As New WindowPosition(FormWindowState.Maximized)
        ' The text is the FormWindowState number, then location x,y, then size width,height,
        ' separated by semicolons.
        Assert.Equal("2;0,0;0,0", W.Value)
        W.Value = "1;10,20;800,600"
        Assert.Equal(FormWindowState.Minimized, W.WindowState)
        Assert.Equal(New Drawing.Point(10, 20), W.Location)
        Assert.Equal(New Drawing.Size(800, 600), W.Size)
        Assert.Equal("1;10,20;800,600", W.Value)
    End Sub

    <Fact>
    Public Sub LibraryConversions()
        Assert.Equal("1A 2B", Library.ToHex(&H1A2B))
        Assert.Equal("2B", Library.ToHex(&H1A2B, 2))
        Assert.Equal("1A2B", Main.ToHex(&H1A2B, 0, False))
        Assert.Equal("0001 0010", Library.ToBinary(18, 8))
        Assert.Equal("10010", Library.ToBinary(18, 0, False))
        Assert.Equal(203, Library.OctalToDecimal("313"))
        Assert.Equal("999 bytes", FormatSize(999))
        ' 1999 gives 1 KB, so sizes are truncated, not rounded.
        Assert.Equal("1 KB", FormatSize(1999))
        Assert.Equal("2 MB", FormatSize(2500000))
    End Sub

End Class
