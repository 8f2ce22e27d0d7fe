Imports System.IO.Ports

' The forms that the first commit opened but lacked, each through its caller's code
<Collection("UI")>
Public Class FormsTests

    ' Search Connected Inverter over an address range, as the toolbar's Add button runs it
    Friend Shared Sub Search(ByVal first As Integer, ByVal last As Integer, ParamArray more() As KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        ' The answers are set up before the toolbar click, because the Add dialog and every box
        ' after it open from inside that click. The first answer types the range into both fields
        ' and presses OK.
        CommsTests.Online()
        UI.Answer(UI.On(Of Dialog_AddDrive)(Sub(d)
                                               UI.Type(d.NumericUpDown_From, first)
                                               UI.Type(d.NumericUpDown_To, last)
                                               d.OK_Button.PerformClick()
                                           End Sub))
        ' With no extra answers, one OK closes the box that reports the search result. Callers
        ' pass their own answers for other paths, such as a refused range or a cancelled search.
        UI.Answer(If(more.Length > 0, more, {UI.Click("OK")}))
        UI.Main().ToolStripButton_AddDrive.PerformClick()
    End Sub

    ' The stand-in's two drives in the tree, searched once
    Friend Shared Function Searched() As Form_Main
        Dim main = UI.Main()
        ' A new search runs only when the tree does not hold exactly two drives, or when the
        ' program is offline. Otherwise tests share one search of addresses 1 to 3, which finds
        ' drives 1 and 3.
        If main.TreeView_DriveList.Nodes(0).Nodes.Count <> 2 OrElse IsOffline Then Search(1, 3)
        Return main
    End Function

    <Fact>
    Public Sub CommsSettingsChooseThePortThatGoesOnline()
        UI.Run(Sub()
                   Dim main = UI.Main()
                   ' Starting offline makes the Online menu item open the settings dialog instead
                   ' of going offline.
                   main.SetOnline(False)
                   ' A port that does not open leaves the program offline
                   UI.Answer(UI.On(Of Dialog_CommsSetting)(Sub(d)
                                                              d.ComboBox_Port.Text = "/dev/ttyNONE"
                                                              d.OK_Button.PerformClick()
                                                          End Sub), UI.Click("OK"))
                   ' The Online click opens the settings dialog answered above. A port that fails
                   ' to open is reported in one Error box, which is answered with OK.
                   main.ToolStripMenuItem_Online.PerformClick()
                   Assert.Equal({"Error"}, UI.Captions)
                   Assert.Equal("【Offline】", main.ToolStripStatusLabel_OnOffLineImage.Text)
                   Assert.False(main.ToolStripMenuItem_Online.Checked)
                   UI.Captions.Clear()
                   ' An empty port name is refused with its own message box. The dialog then comes
                   ' back for the second answer, which lists /dev/ttyUSB0 among its ports.
                   UI.Answer(UI.On(Of Dialog_CommsSetting)(Sub(d)
                                                              d.ComboBox_Port.Text = ""
                                                              d.OK_Button.PerformClick()
                                                          End Sub),
                             UI.Click("OK"),
                             UI.On(Of Dialog_CommsSetting)(Sub(d)
                                                              Assert.Contains("/dev/ttyUSB0", d.ComboBox_Port.Items.Cast(Of String)())
                                                              d.ComboBox_Port.Text = "/dev/ttyUSB0"
                                                              d.ComboBox_Baud.Text = "19200"
                                                              ' The parities and stop bits that Modbus RTU uses
                                                              Assert.Equal({"None", "Odd", "Even", "1", "2"}, d.ComboBox_Parity.Items.Cast(Of String)().Concat(d.ComboBox_StopBits.Items.Cast(Of String)()))
                                                              ' Index 2 of the parity list is Even and index 1 of
                                                              ' the stop bits is 2. With 19200 baud, the status
                                                              ' bar reads 8-E-2.
                                                              d.ComboBox_Parity.SelectedIndex = 2
                                                              d.ComboBox_StopBits.SelectedIndex = 1
                                                              d.OK_Button.PerformClick()
                                                          End Sub))
                   main.ToolStripMenuItem_Online.PerformClick()
                   ' Only the empty-port message appears; opening /dev/ttyUSB0 shows no box.
                   Assert.Equal({"None Serial Port"}, UI.Captions)
                   Assert.True(main.SerialPort.IsOpen)
                   Assert.Equal({"/dev/ttyUSB0", "19200", "Even", "Two"}, {main.SerialPort.PortName, CStr(main.SerialPort.BaudRate), main.SerialPort.Parity.ToString(), main.SerialPort.StopBits.ToString()})
                   Assert.Equal("/dev/ttyUSB0,19200BPS,8-E-2", main.ToolStripStatusLabel_CommsSetting.Text)
                   Assert.Equal("【Online】", main.ToolStripStatusLabel_OnOffLineImage.Text)
                   ' The toolbar's Online button goes offline, and the port closes
                   main.ToolStripButton_Online.PerformClick()
                   Assert.False(main.SerialPort.IsOpen)
                   Assert.Equal("【Offline】", main.ToolStripStatusLabel_OnOffLineImage.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AStartAddressAboveTheEndIsRefused()
        UI.Run(Sub()
                   ' A start of 5 above an end of 3 is refused with an Address Range box. After
                   ' its OK the dialog opens again and is cancelled, so no search runs.
                   Search(5, 3, UI.Click("OK"), UI.On(Of Dialog_AddDrive)(Sub(d) d.Cancel_Button.PerformClick()))
                   Assert.Equal({"Address Range"}, UI.Captions)
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsASearch()
        UI.Run(Sub()
                   ' The whole range 1 to 247 gives the progress dialog time to be cancelled. The
                   ' Warning that follows is closed with OK, and the tree and the control combo
                   ' stay empty.
                   Search(1, 247, UI.On(Of Dialog_Progress)(Sub(p) p.Cancel_Button.PerformClick()), UI.Click("OK"))
                   Dim main = UI.Main()
                   Assert.Equal({"Warning"}, UI.Captions)
                   Assert.Equal(0, main.TreeView_DriveList.Nodes(0).Nodes.Count)
                   Assert.Equal(0, main.ComboBox_ControlDriveAddress.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub MonitoringSetupKeepsTheCheckedItems()
        UI.Run(Sub()
                   Dim main = Searched()
                   ' A rate typed as one digit, twice, as a person sets it
                   UI.Answer(UI.On(Of Dialog_MonitorSet)(Sub(d)
                                                            UI.Type(d.NumericUpDown_Speed, 2)
                                                            d.OK_Button.PerformClick()
                                                        End Sub))
                   main.ToolStripMenuItem_MonitorPara.PerformClick()
                   ' StatusFlashSpeed is a Short, hence 2S.
                   Assert.Equal(2S, StatusFlashSpeed)
                   UI.Answer(UI.On(Of Dialog_MonitorSet)(Sub(d)
                                                            ' Ten status items can be monitored, and five of
                                                            ' them are checked before this edit.
                                                            Assert.Equal(10, d.ListView_Status.Items.Count)
                                                            Assert.Equal(5, d.ListView_Status.CheckedItems.Count)
                                                            For Each item As ListViewItem In d.ListView_Status.Items
                                                                ' Only items 1 and 9 are left checked. The
                                                                ' run-status list then holds Status1 and Status9, in
                                                                ' that order.
                                                                item.Checked = item.Index = 1 Or item.Index = 9
                                                            Next
                                                            UI.Type(d.NumericUpDown_Speed, 9)
                                                            d.OK_Button.PerformClick()
                                                            ' The 9 typed reads 7 once OK is pressed, and
                                                            ' StatusFlashSpeed takes that 7.
                                                            Assert.Equal("7", d.NumericUpDown_Speed.Text)
                                                        End Sub))
                   main.ToolStripMenuItem_MonitorPara.PerformClick()
                   Assert.Equal(7S, StatusFlashSpeed)
                   Assert.Equal({"Status1", "Status9"}, main.ListView_RunStatus.Items.Cast(Of ListViewItem)().Select(Function(x) x.Name))
                   ' Leaves the status timer time to poll before the value cells are read.
                   UI.Wait(500)
                   ' Setting frequency of drive 1, and its DO output state
                   Assert.Equal({"0.00", "0"}, main.ListView_RunStatus.Items.Cast(Of ListViewItem)().Select(Function(x) x.SubItems(2).Text))
               End Sub)
    End Sub

End Class
