' Module_Parameter and the shipped .par files
<Collection("UI")>
Public Class ParameterTests

    <Fact>
    Public Sub SplitsParameterNames()
        Dim g, i As Short
        ' Per the asserts, the letter after P picks the group (b 11, C 12, d 13) in either case,
        ' with a dash or dot before the index, and surrounding spaces ignored.
        DropGroupIndex("Pb-03", g, i)
        Assert.Equal({11S, 3S}, {g, i})
        DropGroupIndex("PC.12", g, i)
        Assert.Equal({12S, 12S}, {g, i})
        DropGroupIndex(" pd-2 ", g, i)
        Assert.Equal({13S, 2S}, {g, i})
    End Sub

    <Fact>
    Public Sub ShowsRawValuesByStyle()
        UI.Run(Sub()
                   UI.Main()
                   ' GenValue reads the formatting rules from a drive whose parameter table is
                   ' loaded from the LANRALOR file.
                   CurrentDrive = New DriveType With {.Address = 1, .Para = ReadParameterInfoFromFile("LANRALOR")}
                   Assert.Equal("50.00", GenValue(0, 10, 5000))       ' decimal, magnification 100
                   Assert.Equal("0.010", GenValue(4, 5, 10))          ' magnification 1000
                   ' &HFF83 is 65411 unsigned, or -125 as a signed 16-bit value; divided by 10
                   ' that gives -12.5.
                   Assert.Equal("-12.5", GenValue(4, 9, &HFF83))      ' signed
                   Assert.Equal("65535", GenValue(1, 5, 65535))       ' unsigned keeps its value
                   ' 31 is 1F in hex.
                   Assert.Equal("001F", GenValue(7, 1, 31))           ' hex, padded to the default's length
                   Assert.Equal("00101", GenValue(5, 2, 101))         ' digits, the default's zero pattern
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadsAModelsDefinitions()
        UI.Run(Sub()
                   UI.Main()
                   Dim ke600 = ReadParameterInfoFromFile("KE600A")
                   ' Groups 0 to 14 are each defined, and group 15 is left empty, which matches
                   ' the 15 list groups the download dialog shows.
                   For g = 0 To 14
                       Assert.False(ke600(g, 0).Desc = "")
                   Next
                   Assert.True(ke600(15, 0).Desc = "")
                   Assert.Equal("60000", ke600(7, 10).DefaultValue)
                   Assert.Equal("P0-12", ke600(0, 11).Min)
                   Assert.Equal(2S, ke600(7, 6).CanWrite)
                   Assert.Equal(100S, ke600(0, 10).Exponent)
                   Assert.Equal("30000", ReadParameterInfoFromFile("SPIN")(7, 10).DefaultValue)
                   Dim status = InitialStatusArray("LANRALOR")
                   ' Entry n has address 1001 + n, so entry 8 is 1009.
                   Assert.Equal({"1001", "1009"}, {status(0).Addr, status(8).Addr})
                   Assert.True(status(10).Desc = "")
               End Sub)
    End Sub

    <Fact>
    Public Sub ShippedFileOpensInDownloadDialog()
        UI.Run(Sub()
                   Dim main = UI.Main()
                   Dim d = Dialog_DownloadInstance()
                   ' The file name is set and OnFileOk is raised by reflection, as if a person
                   ' picked the file in the dialog.
                   UI.FileOk(d.OpenFileDialog, sWorkPath & KE300ParaFile)
                   Assert.Equal(119, d.ListView_Parameters.Items.Count)
                   Assert.Equal(15, d.ListView_Parameters.Items.Cast(Of ListViewItem)().Select(Function(x) x.Group.Name).Distinct().Count())
                   Assert.Equal("50.00", d.ListView_Parameters.Items("P0-10").SubItems(2).Text)
                   Assert.True(d.OK_Button.Enabled)
               End Sub)
    End Sub

    Friend Shared Function Dialog_DownloadInstance() As Dialog_Download
        ' This is the My.Forms default instance, the same dialog object the program itself opens.
        Return Global.DORLALIN.My.MyProject.Forms.Dialog_Download
    End Function

End Class
