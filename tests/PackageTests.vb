Imports Zeus_UI_Comp.Properties

Public Class PackageTests

    Private ReadOnly Dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "ZeusTests")).FullName

    ''' <summary>Fills the NEW Package dialog as a user would and presses OK.</summary>
    Private Function NewPackage(ByVal Hardware As HW, ByVal Counts As String, ByVal Defaults As Boolean) As Package
        Dim D As New Package(Base.EDIT_MODE.NEW, Hardware.Package)
        D.Show()
        D.ItemName = "Rig A" : D.txtAuthor.Text = "Jo" : D.txtCompany.Text = "Acme"
        Dim Boxes = {D.txtARINC429Rx, D.txtARINC429Tx, D.txtARINC717Rx, D.txtARINC717Tx, D.txtMILSTD1553}
        For i = 0 To 4 : Boxes(i).Text = Counts.Split(","c)(i) : Next
        D.chkCreateSet.Checked = Defaults : D.chkCreatePage.Checked = Defaults
        D.btnOK.PerformClick()
        Return D
    End Function

    ''' <summary>Opens the package file into a new HW, as the host does.</summary>
    Private Function Reopen(ByVal File As String) As Zeus_Hardware.Package
        Dim Hardware As New HW()
        Assert.Equal(0, Hardware.Package.Open(File, False))
        Return Hardware.Package
    End Function

    <Fact>
    Public Sub NewPackageIsSavedAndOpenedWithItsChannelsSetsAndPage()
        Dim Hardware As New HW()
        Using D = NewPackage(Hardware, "2,2,1,1,1", True)
            Assert.False(D.Visible)
        End Using
        Hardware.Package.Save(IO.Path.Combine(Dir, "new.zpa"))
        Dim P = Reopen(IO.Path.Combine(Dir, "new.zpa"))
        Assert.Equal({"Rig A", "Jo", "Acme"}, {P.Name, P.Author, P.Company})
        Assert.Equal({2, 2, 1, 1, 1}, {P.HW.A429_RxChannels.Count, P.HW.A429_TxChannels.Count, P.HW.A717_RxChannels.Count, P.HW.A717_TxChannels.Count, P.HW.M1553_Channels.Count})
        Assert.All(P.HW.A429_TxChannels, Sub(C) Assert.Equal("Set 1", C.Sets.Single().Name))
        Assert.Equal("Set 1", P.HW.A717_TxChannels(0).Sets.Single().Name)
        Dim Page = P.PageGroups.Single().Pages.Single()
        Assert.Equal({"Page Group 1", "Page 1"}, {P.PageGroups(0).Name, Page.Name})
        Dim Title As Zeus_Hardware.Display.PageItem.Label = Page.PageItems.Single()
        Assert.Equal({"Page Title", "Page 1"}, {Title.Name, Title.Text})
        Assert.Equal(New Drawing.Point(10, 10), Title.Location)
    End Sub

    <Fact>
    Public Sub NewPackageRulesForChannelsSetsAndPages()
        Dim Hardware As New HW()
        Hardware.Package.Functions.Add("Old", -1, True)
        ' Shown modally as the host does: OK is refused with a message, and Cancel then closes.
        Using D As New Package(Base.EDIT_MODE.NEW, Hardware.Package)
            For Each Box In {D.txtARINC429Rx, D.txtARINC429Tx, D.txtARINC717Rx, D.txtARINC717Tx, D.txtMILSTD1553} : Box.Text = "0" : Next
            Dim Seen As List(Of String) = Nothing
            AddHandler D.Shown, Sub()
                                    Seen = Answering(Sub() D.btnOK.PerformClick())
                                    D.btnCancel.PerformClick()
                                End Sub
            Assert.Equal(DialogResult.Cancel, D.ShowDialog())
            Assert.Equal("No Channels Selected: OK", Seen.Single())
        End Using
        Assert.Equal(1, Hardware.Package.Functions.Count)
        Using D = NewPackage(Hardware, "0,3,0,1,1", False)
            Assert.False(D.Visible)
        End Using
        Dim P = Hardware.Package
        Assert.Equal(0, P.Functions.Count)
        Assert.Equal({"ARINC 429 Tx 1", "ARINC 429 Tx 2", "ARINC 429 Tx 3"}, P.HW.A429_TxChannels.Select(Function(C) C.Name))
        Assert.All(P.HW.A429_TxChannels, Sub(C) Assert.Equal(0, C.Sets.Count))
        Assert.Equal(0, P.HW.A717_TxChannels(0).Sets.Count)
        Assert.Equal(0, P.PageGroups.Count)
        ' With no target device listed, a 1553 channel gets no bus-control rights and no BC set.
        Assert.False(P.HW.M1553_Channels(0).AllowBusControl)
        Assert.Equal(0, P.HW.M1553_Channels(0).BusController.Sets.Count)
    End Sub

    <Fact>
    Public Sub EditedDescriptionStandsAndCountsAreReadOnly()
        Dim File = IO.Path.Combine(Dir, "edit.zpa")
        Dim Hardware As New HW()
        NewPackage(Hardware, "1,1,0,0,0", True).Dispose()
        Hardware.Package.Save(File)
        Dim P = Reopen(File)
        Using D As New Package(Base.EDIT_MODE.EDIT, P)
            D.Show()
            Assert.Equal("Rig A", D.ItemName)
            Assert.Equal("1", D.txtARINC429Tx.Text)
            Assert.True(D.txtARINC429Tx.ReadOnly)
            Assert.False(D.grpMiscSettings.Visible)
            D.txtDescription.Text = "Bench rig"
            D.btnOK.PerformClick()
        End Using
        P.Save()
        Dim Again = Reopen(File)
        Assert.Equal("Bench rig", Again.Description)
        Assert.Equal(1, Again.HW.A429_TxChannels.Count)
        Assert.NotEqual(Nothing, Again.Modified)
    End Sub

    <Fact>
    Public Sub FunctionManagerLoadsDataThatSurvivesSaveAndOpen()
        Dim File = IO.Path.Combine(Dir, "functions.zpa")
        Dim Hardware As New HW()
        NewPackage(Hardware, "1,0,0,0,0", False).Dispose()
        IO.File.WriteAllText(IO.Path.Combine(Dir, "ramp.csv"), "1,2" & vbCrLf & "3,4" & vbLf)
        IO.File.WriteAllText(IO.Path.Combine(Dir, "bad.csv"), "1,99999999999")
        Using F As New FunctionManager(Hardware)
            F.Show()
            F.txtName.Text = "Ramp"
            Assert.Empty(Answering(Sub() F.btnLoadData.PerformClick(), IO.Path.Combine(Dir, "ramp.csv")))
            Dim Seen = Answering(Sub() F.btnLoadData.PerformClick(), IO.Path.Combine(Dir, "bad.csv"))
            Assert.Equal("Error Loading Function Data File: OK", Seen.Single())
            F.btnOK.PerformClick()
        End Using
        Hardware.Package.Save(File)
        Dim Ramp = Reopen(File).Functions.Function(0)
        Assert.Equal("Ramp", Ramp.Name)
        Assert.Equal({1, 2, 3, 4}, Ramp.Data)
    End Sub

End Class
