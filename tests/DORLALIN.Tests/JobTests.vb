Imports System.IO

' One test a job of the program (see the jobs list), through Form_Main's own handlers and the
' inverter stand-in's drives 1 (LANRALOR) and 3 (KE600A)
<Collection("UI")>
Public Class JobTests

    ''' <summary>
    ''' Finds a drive's node under the root by the name "Drive" plus its address; First throws if
    ''' that drive is not listed. The default group of -1 returns the drive node itself, and any
    ''' other value returns that child group node.
    ''' </summary>
    Private Shared Function Node(ByVal main As Form_Main, ByVal drive As Integer, Optional ByVal group As Integer = -1) As TreeNode
        Dim d = main.TreeView_DriveList.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Name = "Drive" & drive)
        Return If(group < 0, d, d.Nodes(group))
    End Function

    ' A double-click on a function group in the inverter list
    Private Shared Sub ShowGroup(ByVal main As Form_Main, ByVal drive As Integer, ByVal group As Integer)
        ' Calls the form's double-click handler directly, with a left-button, two-click event on
        ' the group node, as the tree would raise it.
        UI.Handler(main, "TreeView_DriveList_NodeMouseDoubleClick", main.TreeView_DriveList, New TreeNodeMouseClickEventArgs(Node(main, drive, group), MouseButtons.Left, 2, 0, 0))
    End Sub

    Private Shared Function Row(ByVal list As ListView, ByVal name As String) As ListViewItem
        ' First throws if no row has that text.
        Dim item = list.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = name)
        ' The row is both selected and focused because the Edit commands act on the chosen row. It
        ' is returned so its cells can be read.
        item.Selected = True
        item.Focused = True
        Return item
    End Function

    Private Shared Function Texts(ByVal items As IEnumerable) As String()
        ' Turns any list, such as combo box items, into strings so it can be compared with an
        ' array of expected texts.
        Return items.Cast(Of Object)().Select(Function(x) x.ToString()).ToArray()
    End Function

    ' Looks at the program's windows inside the application domain that runs it
    Public Class Probe
        Inherits MarshalByRefObject

        ''' <summary>
        ''' The probe inherits MarshalByRefObject, so it runs in the program's domain behind a
        ''' proxy, and Application.OpenForms there lists the program's own windows. Once the main
        ''' window is visible, it returns the first group name, the online label and whether the
        ''' splash is gone. Otherwise it returns the splash's three labels, or one empty string if
        ''' neither window exists.
        ''' </summary>
        Public Function Look() As String()
            Dim splash = Application.OpenForms.OfType(Of SplashScreen)().FirstOrDefault()
            Dim main = Application.OpenForms.OfType(Of Form_Main)().FirstOrDefault()
            If main IsNot Nothing AndAlso main.Visible Then
                Return {"main", KE300GroupName(0), main.ToolStripStatusLabel_OnOffLineImage.Text, CStr(splash Is Nothing)}
            End If
            If splash IsNot Nothing Then Return {"splash", splash.ApplicationTitle.Text, splash.Version.Text, splash.Copyright.Text}
            Return {""}
        End Function

        ' Help > About, as the program shows it: its version and title
        Public Function About() As String
            Dim main = Application.OpenForms.OfType(Of Form_Main)().First()
            ' BeginInvoke, not Invoke, because About opens a modal box that would hold the call.
            ' The loop then checks every 100 ms, at most 100 times, for the box to be visible.
            main.BeginInvoke(New Action(AddressOf main.ToolStripMenuItem_About.PerformClick))
            Dim box As AboutBox = Nothing
            For i = 1 To 100
                Threading.Thread.Sleep(100)
                box = Application.OpenForms.OfType(Of AboutBox)().FirstOrDefault()
                If box IsNot Nothing AndAlso box.Visible Then Exit For
            Next
            Threading.Thread.Sleep(200)
            ' UseMnemonic reads False, so an ampersand in the product label shows as itself, not
            ' as an access key.
            Dim shown = box.LabelVersion.Text & "|" & box.Text & "|" & box.LabelProductName.UseMnemonic
            ' OK is pressed on the box's own thread through Invoke, because the probe runs on the
            ' test's thread.
            box.Invoke(New Action(AddressOf box.OKButton.PerformClick))
            Return shown
        End Function

        Public Function Names() As String
            ' Joins the names of all open forms; the result is empty once the program has closed
            ' all of its windows.
            Return String.Join(",", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name))
        End Function

        Public Sub CloseMain()
            Dim main = Application.OpenForms.OfType(Of Form_Main)().First()
            ' Close runs on the window's own thread through Invoke, since the caller is on the
            ' test's thread.
            main.Invoke(New Action(AddressOf main.Close))
        End Sub
    End Class

    <Fact>
    Public Sub StartsWithTheSplashThenTheMainWindowOffline()
        ' The program runs as its own entry point, in a domain of its own, as mono would start it
        Dim folder = Path.GetDirectoryName(GetType(Form_Main).Assembly.Location)
        ' ApplicationBase is the folder of the program's assembly, so the new domain resolves its
        ' assemblies from there.
        Dim domain = AppDomain.CreateDomain("DORLALIN", Nothing, New AppDomainSetup With {.ApplicationBase = folder})
        ' The probe is created inside the new domain and handed back here as a proxy.
        Dim probe = CType(domain.CreateInstanceAndUnwrap(GetType(Probe).Assembly.FullName, GetType(Probe).FullName), Probe)
        ' ExecuteAssembly does not return while the program runs, so it gets a thread of its own.
        ' IsBackground keeps that thread from holding the test process open.
        Dim app As New Threading.Thread(Sub() domain.ExecuteAssembly(Path.Combine(folder, "DORLALIN.exe")))
        app.IsBackground = True
        app.Start()
        Dim seen As New List(Of String())
        ' Looks every 100 ms for up to 20 seconds and stops once the newest look is the main
        ' window.
        Dim until = Now.AddSeconds(20)
        Do While Now < until AndAlso (seen.Count = 0 OrElse seen.Last()(0) <> "main")
            Dim look = probe.Look()
            ' The last look at each window, once its Load has run
            If look(0) <> "" AndAlso seen.Count > 0 AndAlso seen.Last()(0) = look(0) Then seen.RemoveAt(seen.Count - 1)
            ' Empty looks, taken before any window exists, are not kept.
            If look(0) <> "" Then seen.Add(look)
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal({"splash", "DORLALIN V6.0" & vbCrLf & "Inverter Monitor & Control System", "Version 6.00", "Copyright © 2026 DORLALIN"}, seen(0))
        ' The splash's timer opened the main window and closed itself
        Threading.Thread.Sleep(300)
        ' True in the last field means no splash form is open any more.
        Assert.Equal({"main", "P0 - Basic function group", "【Offline】", "True"}, probe.Look())
        ' The version label, the box's title and the mnemonic flag, joined by bars as About
        ' returns them.
        Assert.Equal("Version 6.0|About DORLALIN V6.0|False", probe.About())
        ' Closing the main window closes the program's last window
        probe.CloseMain()
        ' Waits up to 5 seconds for the program's thread to end.
        Dim ended = app.Join(5000)
        Assert.Equal("", probe.Names())
        ' The domain is unloaded only if the program's thread ended within that wait.
        If ended Then AppDomain.Unload(domain)
    End Sub

    <Fact>
    Public Sub SearchListsTheConnectedInverters()
        UI.Run(Sub()
                   ' Two ranges typed one after the other: each is the range searched
                   FormsTests.Search(3, 4)
                   Dim main = UI.Main()
                   Assert.Equal({"【003】Inverter3-KE600A:Fault"}, Texts(main.TreeView_DriveList.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text)))
                   UI.Captions.Clear()
                   ' Reset before the second search. The five run-status rows asserted below are
                   ' expected with it False.
                   StatusItemsSelectedChanged = False
                   FormsTests.Search(1, 3)
                   ' Both stored bounds are Shorts and hold the range typed last.
                   Assert.Equal({1S, 3S}, {SearchAddressFrom, SearchAddressTo})
                   ' One result box, whose caption names the two drives found.
                   Assert.Equal({"Connected Inverter【2】"}, UI.Captions)
                   Assert.Equal({"【001】Inverter1-LANRALOR:Healthy", "【003】Inverter3-KE600A:Fault"}, Texts(main.TreeView_DriveList.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text)))
                   ' Drive 3's node has 15 function-group children.
                   Assert.Equal(15, Node(main, 3).Nodes.Count)
                   ' The header above the tree shows the first drive's whole text beside its icon
                   Assert.Equal("【001】Inverter1-LANRALOR:Healthy", main.ListView_CurrentDrive.Items(0).Text)
                   ' The text's width in the list's font plus the icon's width must fit within the
                   ' column, so the header shows the whole text.
                   Assert.InRange(TextRenderer.MeasureText(main.ListView_CurrentDrive.Items(0).Text, main.ListView_CurrentDrive.Font).Width + main.ImageList_Drive.ImageSize.Width, 0, main.ColumnHeader9.Width)
                   ' The monitor combo begins with a None entry and the control combo with All at
                   ' 000. Each drive found follows, drive 1 before drive 3.
                   Assert.Equal({"【None】", "【001】Inverter1-LANRALOR", "【003】Inverter3-KE600A"}, Texts(main.ComboBox_MonitorDrive1.Items))
                   Assert.Equal({"【000】All", "【001】Inverter1-LANRALOR", "【003】Inverter3-KE600A"}, Texts(main.ComboBox_ControlDriveAddress.Items))
                   ' The first group of the first drive, with the values the drive holds
                   Assert.Equal(13, main.ListView_Parameters.Items.Count)
                   Assert.Equal("50.00", Row(main.ListView_Parameters, "P0-10").SubItems(2).Text)
                   Assert.Equal(5, main.ListView_RunStatus.Items.Count)
                   ' The status timer runs while drives are listed; removing all of them stops it,
                   ' as the next test checks.
                   Assert.True(main.Timer_ReadStatus.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub RemovesOneInverterThenAll()
        UI.Run(Sub()
                   Dim main = FormsTests.Searched()
                   ' A single click on drive 3's node makes it the drive that the Remove button
                   ' acts on.
                   UI.Handler(main, "TreeView_DriveList_NodeMouseClick", main.TreeView_DriveList, New TreeNodeMouseClickEventArgs(Node(main, 3), MouseButtons.Left, 1, 0, 0))
                   main.ToolStripButton_RemoveDrive.PerformClick()
                   ' The root text carries the count that is left, and both combo boxes drop drive
                   ' 3.
                   Assert.Equal("Connected Inverter【1】", main.TreeView_DriveList.Nodes(0).Text)
                   Assert.Equal({"【000】All", "【001】Inverter1-LANRALOR"}, Texts(main.ComboBox_ControlDriveAddress.Items))
                   Assert.Equal({"【None】", "【001】Inverter1-LANRALOR"}, Texts(main.ComboBox_MonitorDrive1.Items))
                   ' A right click on the root node, then the context menu's item handler called
                   ' directly with the Remove All item.
                   UI.Handler(main, "TreeView_DriveList_NodeMouseClick", main.TreeView_DriveList, New TreeNodeMouseClickEventArgs(main.TreeView_DriveList.Nodes(0), MouseButtons.Right, 1, 0, 0))
                   Dim removeAll = main.ContextMenuStrip_DriveList.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Remove All Inverters")
                   UI.Handler(main, "ContextMenuStrip_DriveList_ItemClicked", main.ContextMenuStrip_DriveList, New ToolStripItemClickedEventArgs(removeAll))
                   Assert.Equal(0, main.TreeView_DriveList.Nodes(0).Nodes.Count)
                   Assert.Equal("Connected Inverter【0】", main.TreeView_DriveList.Nodes(0).Text)
                   Assert.Equal(0, main.ListView_Parameters.Items.Count + main.ListView_RunStatus.Items.Count)
                   Assert.Equal({"【None】"}, Texts(main.ComboBox_MonitorDrive1.Items))
                   ' With no drive left, the list header and the status bar both show address 000
                   ' as disconnected.
                   Assert.Equal({"【000】Inverter0:Disconnected", "【000】Inverter0:Disconnected"}, {main.ListView_CurrentDrive.Items(0).Text, main.ToolStripStatusLabel_CurrentDrive.Text})
                   Assert.False(main.Timer_ReadStatus.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowsRefreshesAndFiltersAGroup()
        UI.Run(Sub()
                   Dim main = FormsTests.Searched()
                   ' The same group of another drive shows that drive's rows
                   ShowGroup(main, 1, 0)
                   ' Showing drive 3's group 0 right after drive 1's gives drive 3's rows, where
                   ' column 3 of P0-07 reads 20.0.
                   ShowGroup(main, 3, 0)
                   Assert.Equal("20.0", Row(main.ListView_Parameters, "P0-07").SubItems(3).Text)
                   ShowGroup(main, 3, 7)
                   Assert.Equal(11, main.ListView_Parameters.Items.Count)
                   ' Group 7 of drive 3 has 11 rows, and P7-10's value column reads 60000.
                   Assert.Equal("60000", Row(main.ListView_Parameters, "P7-10").SubItems(2).Text)
                   ' The write goes to drive 1 directly, outside the form. Showing the group again
                   ' reads it back, so the row shows 12.0.
                   WriteFuncToINV(Drive(1), 0, 7, "12.0")
                   ShowGroup(main, 1, 0)
                   Assert.Equal("12.0", Row(main.ListView_Parameters, "P0-07").SubItems(2).Text)
                   WriteFuncToINV(Drive(1), 0, 7, "15.0")
                   ' Refresh reads the group again. The row shows 15.0 in MistyRose, as on the
                   ' other rows these tests change.
                   main.ToolStripMenuItem_Refresh.PerformClick()
                   Dim changed = Row(main.ListView_Parameters, "P0-07")
                   Assert.Equal("15.0", changed.SubItems(2).Text)
                   Assert.Equal(Drawing.Color.MistyRose, changed.BackColor)
                   ' Show Different toggles: the first click leaves only P0-07, and the second
                   ' brings back all 13 rows.
                   main.ToolStripMenuItem_ShowDifferent.PerformClick()
                   Assert.Equal({"P0-07"}, main.ListView_Parameters.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text))
                   main.ToolStripMenuItem_ShowDifferent.PerformClick()
                   Assert.Equal(13, main.ListView_Parameters.Items.Count)
                   ' P0-07 goes back to 10.0, the value the later tests start from.
                   WriteFuncToINV(Drive(1), 0, 7, "10.0")
               End Sub)
    End Sub

    <Fact>
    Public Sub EditsOneParameterOnTheDrive()
        UI.Run(Sub()
                   Dim main = FormsTests.Searched()
                   ShowGroup(main, 1, 0)
                   UI.Captions.Clear()
                   Dim item = Row(main.ListView_Parameters, "P0-05")
                   ' Three answers to the same dialog, in turn: an invalid character, then 50.4
                   ' above the 50.00 maximum, then 45. Each refused value is followed by an OK on
                   ' its message box.
                   UI.Answer(UI.On(Of Dialog_SetValue)(Sub(d)
                                                          Assert.Equal("50.00", d.TextBox_Max.Text)   ' P0-10, read from the drive
                                                          d.TextBox_CurrentValue.Text = "4x"
                                                          d.OK_Button.PerformClick()
                                                      End Sub), UI.Click("OK"),
                             UI.On(Of Dialog_SetValue)(Sub(d)
                                                          d.TextBox_CurrentValue.Text = "50.4"
                                                          d.OK_Button.PerformClick()
                                                      End Sub), UI.Click("OK"),
                             UI.On(Of Dialog_SetValue)(Sub(d)
                                                          d.TextBox_CurrentValue.Text = "45"
                                                          d.OK_Button.PerformClick()
                                                      End Sub))
                   main.ToolStripMenuItem_Edit.PerformClick()
                   Assert.Equal({"Invalid Character", "Value Outside Range"}, UI.Captions)
                   ' 45 is written to register &HF005 as 4500, two decimals, and the row shows it
                   ' formatted as 45.00.
                   Assert.Equal(4500, ReadDriveFunc(1, &HF0, 5))
                   Assert.Equal("45.00", item.SubItems(2).Text)
                   Assert.Equal(Drawing.Color.MistyRose, item.BackColor)
                   ' Puts P0-05 back to 50.00.
                   WriteFuncToINV(Drive(1), 0, 5, "50.00")

                   ' After a write the running drive refuses, the next edit writes the row chosen
                   WriteControlWord(1, "2000", "0001")
                   Row(main.ListView_Parameters, "P0-00")
                   ' OK is pressed as a pointer would press it, and the failure box that follows
                   ' is answered with OK.
                   UI.Answer(UI.On(Of Dialog_SetValue)(Sub(d) UI.PointerClick(d.OK_Button)), UI.Click("OK", True))
                   main.ToolStripMenuItem_Edit.PerformClick()
                   WriteControlWord(1, "2000", "0006")
                   Row(main.ListView_Parameters, "P0-03")
                   UI.Answer(UI.On(Of Dialog_SetValue)(Sub(d) d.OK_Button.PerformClick()))
                   main.ToolStripMenuItem_Edit.PerformClick()
                   ' The last frame sent is address 01, function 06 (write single register),
                   ' register F003: the P0-03 row chosen now, not the P0-00 that failed.
                   Assert.StartsWith("01-06-F0-03", SendCommandText)

                   ' A read-only parameter is shown, not written
                   ShowGroup(main, 1, 7)
                   Row(main.ListView_Parameters, "P7-06")
                   UI.Answer(UI.On(Of Dialog_SetValue)(Sub(d)
                                                          Assert.Equal("Read-Only", d.Text)
                                                          d.TextBox_CurrentValue.Text = "3"
                                                          d.OK_Button.PerformClick()
                                                      End Sub))
                   main.ToolStripMenuItem_Edit.PerformClick()
                   ' The 3 typed is not written, so the register still holds 100.
                   Assert.Equal(100, ReadDriveFunc(1, &HF7, 6))
                   ' A hex value is read as hex against its bounds (0 to 9999)
                   Row(main.ListView_Parameters, "P7-01")
                   UI.Captions.Clear()
                   UI.Answer(UI.On(Of Dialog_SetValue)(Sub(d)
                                                          ' FFFF read as hex is 65535, above 9999, so it is
                                                          ' refused. After the OK the dialog opens again and
                                                          ' is cancelled, and P7-01 keeps &H1F.
                                                          d.TextBox_CurrentValue.Text = "FFFF"
                                                          d.OK_Button.PerformClick()
                                                      End Sub), UI.Click("OK"), UI.On(Of Dialog_SetValue)(Sub(d) d.Cancel_Button.PerformClick()))
                   main.ToolStripMenuItem_Edit.PerformClick()
                   Assert.Equal({"Value Outside Range"}, UI.Captions)
                   Assert.Equal(&H1F, ReadDriveFunc(1, &HF7, 1))

                   ' Offline, the dialog only shows the parameter
                   main.SetOnline(False)
                   ' Offline, Edit first asks a question, answered No. It then opens the dialog
                   ' with OK disabled and the value read-only.
                   UI.Answer(UI.Click("No"), UI.On(Of Dialog_SetValue)(Sub(d)
                                                                          Assert.False(d.OK_Button.Enabled)
                                                                          Assert.True(d.TextBox_CurrentValue.ReadOnly)
                                                                          d.Cancel_Button.PerformClick()
                                                                      End Sub))
                   main.ToolStripMenuItem_Edit.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub UploadsADriveAndSavesItsParameters()
        ' The upload saves to this file, and the download dialog reads it back at the end.
        Dim file = Path.Combine(Path.GetTempPath(), "upload.KE300")
        UI.Run(Sub()
                   Dim main = FormsTests.Searched()
                   ' With P0-07 at 12.0, the upload has one row that differs.
                   WriteFuncToINV(Drive(1), 0, 7, "12.0")
                   UI.Answer(UI.On(Of Dialog_Upload)(Sub(d)
                                                        d.ComboBox_DriveList.SelectedIndex = 0
                                                        ' The list holds all 119 parameters of the chosen
                                                        ' drive before Upload is pressed, and OK becomes
                                                        ' usable only after it.
                                                        Assert.Equal(119, d.ListView_Parameters.Items.Count)
                                                        d.Button_Upload.PerformClick()
                                                        Assert.True(d.OK_Button.Enabled)
                                                        ' Row 7 holds P0-07, since group 0 starts at row 0.
                                                        Dim changed = d.ListView_Parameters.Items(7)
                                                        Assert.Equal({"P0-07", "12.0"}, {changed.Text, changed.SubItems(2).Text})
                                                        Assert.Equal(Drawing.Color.MistyRose, changed.BackColor)
                                                        ' The save dialog is completed with the temp path
                                                        ' before the upload dialog is cancelled.
                                                        UI.FileOk(d.SaveFileDialog, file)
                                                        d.Cancel_Button.PerformClick()
                                                    End Sub))
                   main.ToolStripButton_Upload.PerformClick()
                   ' The drive goes back to 10.0 before the file is read, so the 12.0 seen below
                   ' comes from the file, not the drive.
                   WriteFuncToINV(Drive(1), 0, 7, "10.0")
                   Dim download = ParameterTests.Dialog_DownloadInstance()
                   UI.FileOk(download.OpenFileDialog, file)
                   Assert.Equal(119, download.ListView_Parameters.Items.Count)
                   Assert.Equal("12.0", download.ListView_Parameters.Items("P0-07").SubItems(2).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpensEditsAndSavesAParameterFile()
        Dim file = Path.Combine(Path.GetTempPath(), "edited.KE300")
        UI.Run(Sub()
                   Dim main = UI.Main()
                   Dim download = ParameterTests.Dialog_DownloadInstance()
                   ' File > Open asks for the file as the dialog opens
                   Dim chooser As New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
                       Function(f) f.Text = download.OpenFileDialog.Title,
                       Sub(f)
                           ' The open-file window is matched by the OpenFileDialog's title. This
                           ' answer fills in the program's parameter file and closes that window.
                           UI.FileOk(download.OpenFileDialog, sWorkPath & KE300ParaFile)
                           f.Close()
                       End Sub)
                   ' Answers in the order the windows appear. The Download dialog chooses P0-05
                   ' and Edit, and the edit dialog refuses 50.4, then takes 45. The Download
                   ' dialog then edits P7-01, where FFFF is refused and the edit is cancelled. A
                   ' last Download answer checks the rows, filters them and saves.
                   UI.Answer(chooser, UI.On(Of Dialog_Download)(Sub(d)
                                                          Assert.True(d.Button_SaveAs.Enabled)
                                                          Row(d.ListView_Parameters, "P0-05")
                                                          d.ToolStripMenuItem_Edit.PerformClick()
                                                      End Sub),
                             UI.On(Of Dialog_EditParaFile)(Sub(d)
                                                              ' P0-05's maximum reads 50.00 in the file editor as
                                                              ' well.
                                                              Assert.Equal("50.00", d.TextBox_Max.Text)
                                                              d.TextBox_CurrentValue.Text = "50.4"
                                                              d.OK_Button.PerformClick()
                                                          End Sub), UI.Click("OK"),
                             UI.On(Of Dialog_EditParaFile)(Sub(d)
                                                              d.TextBox_CurrentValue.Text = "45"
                                                              d.OK_Button.PerformClick()
                                                          End Sub),
                             UI.On(Of Dialog_Download)(Sub(d)
                                                          Row(d.ListView_Parameters, "P7-01")
                                                          d.ToolStripMenuItem_Edit.PerformClick()
                                                      End Sub),
                             UI.On(Of Dialog_EditParaFile)(Sub(d)
                                                              d.TextBox_CurrentValue.Text = "FFFF"
                                                              d.OK_Button.PerformClick()
                                                          End Sub), UI.Click("OK"), UI.On(Of Dialog_EditParaFile)(Sub(d) d.Cancel_Button.PerformClick()),
                             UI.On(Of Dialog_Download)(Sub(d)
                                                          Assert.Equal("45.00", d.ListView_Parameters.Items("P0-05").SubItems(2).Text)
                                                          d.ToolStripMenuItem_ShowDifferent.PerformClick()
                                                          ' Only P0-05 is left under Show Different, the one
                                                          ' value changed since the file was opened.
                                                          Assert.Equal({"P0-05"}, d.ListView_Parameters.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text))
                                                          UI.FileOk(d.SaveFileDialog, file)
                                                          d.Cancel_Button.PerformClick()
                                                      End Sub))
                   ' File > Open starts the whole chain of answers.
                   main.ToolStripMenuItem_Open.PerformClick()
                   ' One refusal for 50.4 and one for FFFF.
                   Assert.Equal({"Value Outside Range", "Value Outside Range"}, UI.Captions)
                   ' The saved file is comma separated, and P0-05's line carries 45.00 followed by
                   ' 50.00.
                   Assert.Contains(IO.File.ReadAllLines(file), Function(l) l.StartsWith("F005,P0-05,Digital setting frequency,45.00,50.00,"))
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadsAFileToADrive()
        Dim file = Path.Combine(Path.GetTempPath(), "download.KE300")
        UI.Run(Sub()
                   Dim main = FormsTests.Searched()
                   ' A copy of the parameter file with P0-05 changed from 50.00 to 42.00, so the
                   ' download has one value to check on the drive.
                   IO.File.WriteAllLines(file, IO.File.ReadAllLines(sWorkPath & KE300ParaFile).Select(Function(l) l.Replace("P0-05,Digital setting frequency,50.00", "P0-05,Digital setting frequency,42.00")))
                   ' After an Open, the dialog shown for a download has its own title
                   UI.Answer(UI.On(Of Dialog_Download)(Sub(d) d.Cancel_Button.PerformClick()))
                   main.ToolStripButton_Open.PerformClick()
                   ' Reused for each download below: it checks the title, loads the file, picks
                   ' the first drive and presses OK. The Yes that follows confirms the download.
                   Dim choose = UI.On(Of Dialog_Download)(Sub(d)
                                                              Assert.Equal("Download Parameters To Inverter", d.Text)
                                                              UI.FileOk(d.OpenFileDialog, file)
                                                              d.ComboBox_DriveList.SelectedIndex = 0
                                                              d.OK_Button.PerformClick()
                                                          End Sub)
                   UI.Answer(choose, UI.Click("Yes"))
                   main.ToolStripButton_Download.PerformClick()
                   ' 42.00 reached register &HF005 as 4200.
                   Assert.Equal(4200, ReadDriveFunc(1, &HF0, 5))

                   ' A running drive refuses its stop-write parameters: each failure is named, and
                   ' the first one of the general pass asks whether to go on
                   WriteControlWord(1, "2000", "0001")
                   UI.Answer(choose, UI.Click("Yes"))
                   ' Eight OKs for the eight failures named, then No to the question whether to go
                   ' on, then the dialog is cancelled.
                   UI.Answer(Enumerable.Repeat(UI.Click("OK"), 8).ToArray())
                   UI.Answer(UI.Click("No"), UI.On(Of Dialog_Download)(Sub(d) d.Cancel_Button.PerformClick()))
                   main.ToolStripButton_Download.PerformClick()
                   WriteControlWord(1, "2000", "0006")
                   Assert.Equal("Writting failure", UI.Captions.Last())
                   Assert.Equal(8, UI.Captions.Where(Function(c) c = "Communication Failure").Count())

                   ' Cancel part way stops the download with its message
                   UI.Captions.Clear()
                   ' Cancelling the progress dialog ends the download with a Warning box. The
                   ' first caption recorded is that of the Yes question.
                   UI.Answer(choose, UI.Click("Yes"), UI.On(Of Dialog_Progress)(Sub(p) p.Cancel_Button.PerformClick()), UI.Click("OK"),
                             UI.On(Of Dialog_Download)(Sub(d) d.Cancel_Button.PerformClick()))
                   main.ToolStripButton_Download.PerformClick()
                   Assert.Equal({"Download parameters to inverter", "Warning"}, UI.Captions)
                   ' Puts P0-05 back to 50.00.
                   WriteFuncToINV(Drive(1), 0, 5, "50.00")
               End Sub)
    End Sub

    <Fact>
    Public Sub MonitorsRunStatusAndFaults()
        UI.Run(Sub()
                   ' Reset so the search fills the run-status list with its five items, Status0
                   ' and Status2 among them.
                   StatusItemsSelectedChanged = False
                   FormsTests.Search(1, 3)
                   Dim main = UI.Main()
                   ' Leaves the status timer time to poll before the bus voltage is read.
                   UI.Wait(600)
                   Assert.Equal("540.0", main.ListView_RunStatus.Items("Status2").SubItems(2).Text)   ' bus voltage
                   Assert.Equal("", main.ToolStripStatusLabel_AlarmText.Text)
                   ' Code 0012 written at 8000 puts drive 3 in a fault. Showing its group 0 makes
                   ' the next poll read drive 3's state.
                   WriteControlWord(3, "8000", "0012")
                   ShowGroup(main, 3, 0)
                   UI.Wait(400)
                   ' Drive 1 is monitored; the state read is that of drive 3, whose group is shown
                   Assert.Equal("<【003】Inverter3-KE600A> is in fault state, Code: 0012", main.ToolStripStatusLabel_AlarmText.Text)
                   ' Deleting the selected first row, Status0, leaves four rows.
                   main.ListView_RunStatus.Items(0).Selected = True
                   main.ToolStripMenuItem_DeleteStatusItem.PerformClick()
                   Assert.Equal(4, main.ListView_RunStatus.Items.Count)
                   Assert.False(main.ListView_RunStatus.Items.ContainsKey("Status0"))
               End Sub)
    End Sub

    <Fact>
    Public Sub RunsJogsStopsAndResetsADrive()
        UI.Run(Sub()
                   Dim main = FormsTests.Searched()
                   ' Register &H30, low byte 0, holds the run state. The test expects 1 running
                   ' forward, 2 in reverse jog and 3 stopped.
                   Dim state = Function(address As Short) ReadDriveFunc(address, 48, 0)
                   ' Index 0 is All, so index 1 is drive 1 and index 2 is drive 3.
                   main.ComboBox_ControlDriveAddress.SelectedIndex = 1
                   main.Button_RunFWD.PerformClick()
                   ' A 400 ms wait follows each command, before the state is read.
                   UI.Wait(400)
                   Assert.Equal(1, state(1))
                   Assert.Equal("Inverter 1: Running Forward", main.ToolStripStatusLabel_RunStopStatus.Text)
                   main.Button_StopFree.PerformClick()
                   UI.Wait(400)
                   Assert.Equal(3, state(1))
                   Dim mouse = New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
                   ' Jog lasts while the mouse button is held. The protected OnMouseDown and
                   ' OnMouseUp are called directly on the button to press and release it.
                   UI.Handler(main.Button_JogREV, "OnMouseDown", mouse)
                   UI.Wait(400)
                   Assert.Equal(2, state(1))
                   UI.Handler(main.Button_JogREV, "OnMouseUp", mouse)
                   UI.Wait(400)
                   Assert.Equal(3, state(1))
                   Assert.Equal("Inverter 1: Stopped", main.ToolStripStatusLabel_RunStopStatus.Text)
                   ' Puts drive 3 in a fault with code 0012, which Reset then clears, leaving 0 in
                   ' register &H8000.
                   WriteControlWord(3, "8000", "0012")
                   main.ComboBox_ControlDriveAddress.SelectedIndex = 2
                   main.Button_Reset.PerformClick()
                   UI.Wait(400)
                   Assert.Equal(0, ReadDriveFunc(3, &H80, 0))

                   ' "All" broadcasts: the communication setting value reaches both drives
                   main.ComboBox_ControlDriveAddress.SelectedIndex = 0
                   Assert.Equal("The current operation mode is broadcast!", main.ToolStripStatusLabel_RunStopStatus.Text)
                   ' -2500 is sent as its 16-bit two's complement, 65536 - 2500 = 63036 = &HF63C,
                   ' and it is read back from register &H1000 of both drives.
                   main.NumericUpDown_SetValue.Value = -2500
                   main.Button_SetValue.PerformClick()
                   UI.Wait(400)
                   Assert.Equal({&HF63C, &HF63C}, {ReadDriveFunc(1, &H10, 0), ReadDriveFunc(3, &H10, 0)})
                   ' The drive goes on answering: its setting frequency follows the set-point's magnitude
                   Assert.Equal(1250, ReadDriveFunc(3, &H10, 2))
                   main.NumericUpDown_SetValue.Value = 0
                   main.Button_SetValue.PerformClick()
                   UI.Wait(400)
                   ' Drive 3 is left faulted again, the state the searched tree shows for it.
                   WriteControlWord(3, "8000", "0012")
               End Sub)
    End Sub

    <Fact>
    Public Sub ViewMenuTogglesEachPanel()
        UI.Run(Sub()
                   Dim main = UI.Main()
                   Dim panels As New Dictionary(Of ToolStripMenuItem, Func(Of Boolean)) From {
                       {main.ToolStripMenuItem_Toolbar, Function() main.ToolStrip_Toolbar.Visible},
                       {main.ToolStripMenuItem_Statusbar, Function() main.StatusStrip_Statusbar.Visible},
                       {main.ToolStripMenuItem_ControlBar, Function() Not main.SplitContainer1.Panel2Collapsed},
                       {main.ToolStripMenuItem_RunStatus, Function() Not main.SplitContainer3.Panel2Collapsed},
                       {main.ToolStripMenuItem_DriveList, Function() Not main.SplitContainer2.Panel1Collapsed},
                       {main.ToolStripMenuItem_ParaList, Function() Not main.SplitContainer3.Panel1Collapsed}}
                   ' The parameter panel's width is kept, so the test can check that hiding and
                   ' showing the panels around it leaves that width unchanged.
                   Dim width = main.SplitContainer3.Panel1.Width
                   For Each p In panels
                       ' Each item hides its panel on the first click and shows it on the second.
                       ' The item's text names the failing panel in the assert message.
                       p.Key.PerformClick()
                       Assert.False(p.Value.Invoke(), p.Key.Text)
                       p.Key.PerformClick()
                       Assert.True(p.Value.Invoke(), p.Key.Text)
                   Next
                   Assert.Equal(width, main.SplitContainer3.Panel1.Width)
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensTheManualsFromTheProgramFolder()
        ' A recording opener stands in for the desktop's xdg-open
        Dim folder = Path.Combine(Path.GetTempPath(), "opener")
        Dim record = Path.Combine(folder, "opened")
        Directory.CreateDirectory(folder)
        IO.File.Delete(record)
        ' The script appends its first argument, one path or address per line, to the record file.
        ' The record is deleted first, so only this test's calls are in it.
        IO.File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & record & "'" & vbLf)
        ' chmod makes the script executable, so it can be run when found through PATH.
        Process.Start("chmod", "+x """ & Path.Combine(folder, "xdg-open") & """").WaitForExit()
        Dim path_ = Environment.GetEnvironmentVariable("PATH")
        ' Putting the folder first in PATH finds this script before any other xdg-open. The
        ' Finally puts PATH back even if the UI run fails.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & path_)
        Try
            UI.Run(Sub()
                       Dim main = UI.Main()
                       ' sWorkPath ends in a backslash, yet the asserts below require every opened
                       ' path to contain none and to exist.
                       sWorkPath = Path.GetDirectoryName(GetType(Form_Main).Assembly.Location) & "\"
                       main.ToolStripMenuItem_UserGuide.PerformClick()
                       main.ToolStripButton_Help.PerformClick()
                       main.ToolStripMenuItem_Web.PerformClick()
                       UI.Handler(main, "Panel_Logo_MouseClick", main.Panel_Logo, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                       ' Leaves the openers time to write their lines before the record is read.
                       UI.Wait(500)
                   End Sub)
        Finally
            Environment.SetEnvironmentVariable("PATH", path_)
        End Try
        ' Sorting puts the two file paths, which begin with /, before the two http addresses.
        Dim opened = IO.File.ReadAllLines(record).OrderBy(Function(f) f).ToArray()
        Assert.Equal({"LANRALOR User's Manual.pdf", "MIC V6.0 User Guide.pdf"}, opened.Take(2).Select(Function(f) Path.GetFileName(f)))
        Assert.All(opened.Take(2), Sub(f) Assert.True(Not f.Contains("\") AndAlso IO.File.Exists(f), f))
        Assert.Equal({"http://www.drivevendor.example", "http://www.ixmeria.com"}, opened.Skip(2))
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowClosesThePort()
        UI.Run(Sub()
                   Dim main = FormsTests.Searched()
                   ' The port is kept in a local, so it can still be checked once the form is
                   ' disposed.
                   Dim port = main.SerialPort
                   Assert.True(port.IsOpen)
                   ' The window's close comes while a poll waits for its reply
                   main.BeginInvoke(New Action(AddressOf main.Close))
                   UI.Handler(main, "Timer_ReadStatus_Tick", main.Timer_ReadStatus, EventArgs.Empty)
                   UI.Wait(100)
                   Assert.True(main.IsDisposed)
                   Assert.False(port.IsOpen)
                   Assert.True(IsOffline)
               End Sub)
    End Sub

    <Fact>
    Public Sub AFailureShownIsWrittenToTheLog()
        ' The log is named after today's date and sits in an ErrorLog folder beside the program's
        ' assembly.
        Dim log = Path.Combine(Path.GetDirectoryName(GetType(Form_Main).Assembly.Location), "ErrorLog", "ErrLog_" & Now.ToString("yyyyMMdd") & ".log")
        UI.Run(Sub()
                   Dim main = UI.Main()
                   ' With no node selected, Remove Drive fails with a NullReferenceException. It
                   ' shows as an Error box, which is answered with OK.
                   main.TreeView_DriveList.SelectedNode = Nothing
                   UI.Answer(UI.Click("OK"))
                   main.ToolStripMenuItem_RemoveDrive.PerformClick()
                   Assert.Equal({"Error"}, UI.Captions)
                   UI.Captions.Clear()
               End Sub)
        ' The last log line containing Type names the exception that was shown.
        Assert.Contains("【   Type   】System.NullReferenceException", IO.File.ReadAllLines(log).Last(Function(l) l.Contains("Type")))
    End Sub

End Class
