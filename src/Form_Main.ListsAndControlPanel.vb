' Runs the main form's online switch, parameter list, status monitor and drive control panel,
' which share the serial port and flags such as IsOffline and ControlCMD. SetOnline reconfigures
' and opens or closes SerialPort and shows the state in the menus and status bar. Parameter rows
' are edited through Dialog_SetValue, and each row's background color marks whether its value
' differs from the default; the show-different filter uses that color to hide unchanged rows.
' Control buttons only queue a command in ControlCMD, and Timer_ReadStatus_Tick sends it, polls
' the current drive's run and fault state, and calls ReadStatus at a rate set by StatusFlashSpeed.
Option Explicit On

Imports System
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.IO.Ports

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Online/Offline subs"
    ''' <summary>
    ''' Switches between online and offline, updating the menu checks, toolbar buttons, status label
    ''' and port together. Returns True on success; on any exception it shows and logs the error and
    ''' returns False, so a caller can fall back to SetOnline(False) to put the UI back into the
    ''' offline state.
    ''' </summary>
    Public Function SetOnline(ByVal bVal As Boolean) As Boolean
        Try
            IsOffline = Not bVal
            If bVal = True Then
                ToolStripMenuItem_Offline.Checked = False
                ToolStripMenuItem_Online.Checked = True
                ToolStripButton_Online.Visible = True
                ToolStripButton_Offline.Visible = False
                ToolStripStatusLabel_OnOffLineImage.BackColor = Color.Lime
                ToolStripStatusLabel_OnOffLineImage.Text = "【Online】"
                IsOffline = False

                ' The port is closed before its settings change because SerialPort refuses a new
                ' PortName while open; this also lets the same call reapply settings to a port
                ' that is already online.
                SerialPort.Close()

                With SerialPort
                    .PortName = CurrentCommsIdx
                    .BaudRate = CurrentBaud
                    .Parity = CurrentParity
                    .StopBits = CurrentStopBits
                End With
                SerialPort.Open()

                ' Maps the parity to its one-letter form for the status text. A parity other than
                ' None, Even or Odd keeps the starting value "N".
                Dim str_CurrentParity As String = "N"
                Select Case CurrentParity
                    Case Parity.None
                        str_CurrentParity = "N"
                    Case Parity.Even
                        str_CurrentParity = "E"
                    Case Parity.Odd
                        str_CurrentParity = "O"
                End Select

                ' With port COM3, 9600 baud and even parity, this gives "COM3,9600BPS,8-E-"
                ' followed by the stop bits; the data bits are always shown as 8.
                ToolStripStatusLabel_CommsSetting.Text = CurrentCommsIdx & "," & CurrentBaud & "BPS,8-" & str_CurrentParity & "-" & CurrentStopBits
            Else
                ToolStripMenuItem_Online.Checked = False
                ToolStripMenuItem_Offline.Checked = True
                ToolStripButton_Offline.Visible = True
                ToolStripButton_Online.Visible = False
                ToolStripStatusLabel_OnOffLineImage.BackColor = Color.Red
                ToolStripStatusLabel_OnOffLineImage.Text = "【Offline】"
                IsOffline = True
                SerialPort.Close()
                ' Offline mode shows no port settings, so the comms label is emptied.
                ToolStripStatusLabel_CommsSetting.Text = ""
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
            Return False
        End Try
    End Function
#End Region

#Region "Sub refresh parameter values"

    ''' <summary>
    ''' A right click sets which context-menu entries are enabled: edit, refresh and show-different
    ''' stay disabled while the parameter list is empty. Clicks are ignored while the progress
    ''' dialog is showing.
    ''' </summary>
    Private Sub ListView_Parameters_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView_Parameters.MouseClick
        Try
            If Dialog_Progress.Visible = True Then Exit Sub

            If e.Button = Windows.Forms.MouseButtons.Right Then
                If ListView_Parameters.Items.Count = 0 Then
                    ToolStripMenuItem_Edit.Enabled = False
                    ToolStripMenuItem_Refresh.Enabled = False
                    ToolStripMenuItem_ShowDifferent.Enabled = False
                Else
                    ToolStripMenuItem_Edit.Enabled = True
                    ToolStripMenuItem_Refresh.Enabled = True
                    ToolStripMenuItem_ShowDifferent.Enabled = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens Dialog_SetValue for the first selected parameter row. When offline, Yes lets the user
    ''' choose port settings and go online first; No, or cancelling the comms dialog, keeps the
    ''' program offline and still opens the dialog, so the parameter can be viewed without a
    ''' connection.
    ''' </summary>
    Private Sub ListView_Parameters_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_Parameters.DoubleClick
        If Dialog_Progress.Visible = True Then Exit Sub
        If ListView_Parameters.Items.Count <= 0 Then Exit Sub
        Dim iGrp As Short
        Dim iGrpIdx As Short
        Dim TimerEnabled As Boolean
        Try
            If IsOffline = True Then
                Dim result As DialogResult = MessageBox.Show("In order to perform this action, the program needs to switch to 【Online】." & vbCrLf & "OK to proceed?" & vbCrLf & vbCrLf & _
                                                             "Click on 【Yes】 to edit the parameter." & vbCrLf & _
                                                             "Click on 【No】 to view the detailed information of the parameter", _
                                                             "【Offline】", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = Windows.Forms.DialogResult.Yes Then
                    Dialog_CommsSetting.ShowDialog()
                    If Dialog_CommsSetting.DialogResult = Windows.Forms.DialogResult.OK Then
                        With SerialPort
                            .PortName = CurrentCommsIdx
                            .BaudRate = CurrentBaud
                            .Parity = CurrentParity
                            .StopBits = CurrentStopBits
                        End With
                        ' If going online fails, SetOnline(False) resets the menus, buttons and
                        ' labels to the offline state.
                        If SetOnline(True) = False Then
                            SetOnline(False)
                        End If
                    End If
                End If
            End If

            ' Splits the row's first-column text into a group and an index through ByRef
            ' arguments. These select the entry in CurrentDrive.Para that is read after the dialog
            ' closes.
            DropGroupIndex(ListView_Parameters.SelectedItems.Item(0).Text, iGrp, iGrpIdx)

            ' The polling timer is paused while the dialog is open and then set back to its
            ' earlier state, so a timer that was already off stays off.
            TimerEnabled = Timer_ReadStatus.Enabled

            Timer_ReadStatus.Enabled = False

            Dialog_SetValue.ShowDialog()

            If Dialog_SetValue.DialogResult = Windows.Forms.DialogResult.OK Then

                ' After OK, column 2 shows the new memory value. Unless CanWrite is 2, the row is
                ' shaded MistyRose when the value differs from its default and White when it
                ' matches; the show-different filter depends on this color. Rows with CanWrite 2
                ' keep their current color.
                ListView_Parameters.SelectedItems.Item(0).SubItems(2).Text = CurrentDrive.Para(iGrp, iGrpIdx).MemoryValue
                If CurrentDrive.Para(iGrp, iGrpIdx).CanWrite <> 2 Then
                    If CurrentDrive.Para(iGrp, iGrpIdx).MemoryValue <> CurrentDrive.Para(iGrp, iGrpIdx).DefaultValue Then
                        ListView_Parameters.SelectedItems.Item(0).BackColor = Color.MistyRose
                    Else
                        ListView_Parameters.SelectedItems.Item(0).BackColor = Color.White
                    End If
                End If

            End If

            Timer_ReadStatus.Enabled = TimerEnabled


        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enter acts like a double-click on the selected row. Handled is set for every key, so the
    ''' list view does no default key handling of its own, such as jumping to a row by typing.
    ''' </summary>
    Private Sub ListView_Parameters_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListView_Parameters.KeyPress
        If Dialog_Progress.Visible = True Then Exit Sub
        If e.KeyChar = ChrW(Keys.Return) Then
            ListView_Parameters_DoubleClick(ListView_Parameters, New System.EventArgs)
        End If
        e.Handled = True
    End Sub

    Private Sub ToolStripMenuItem_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Edit.Click
        Try
            ListView_Parameters_DoubleClick(ListView_Parameters, New System.EventArgs)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking show-different first fires its CheckStateChanged handler, which restores the full
    ''' list when the filter was on, so RefreshValues runs over every row and not just the filtered
    ''' ones.
    ''' </summary>
    Private Sub ToolStripMenuItem_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Refresh.Click
        Try
            ToolStripMenuItem_ShowDifferent.Checked = False
            RefreshValues(True)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Holds the full row list while the show-different filter is on. It has one slot more than the
    ''' row count; the last slot stays Nothing and marks the end for the restore loop.
    ''' </summary>
    Dim lvBackUpItem() As ListViewItem
    ''' <summary>
    ''' Checked saves every row, then removes the White rows, so only rows of another color stay,
    ''' such as MistyRose rows whose values differ from the default. Unchecked clears the list and
    ''' adds the saved rows back in their first order.
    ''' </summary>
    Private Sub ToolStripMenuItem_ShowDifferent_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_ShowDifferent.CheckStateChanged
        Try
            Select Case ToolStripMenuItem_ShowDifferent.CheckState
                Case CheckState.Checked
                    ReDim lvBackUpItem(ListView_Parameters.Items.Count)
                    For i As Short = 0 To CShort(ListView_Parameters.Items.Count - 1)
                        lvBackUpItem(i) = ListView_Parameters.Items(i)
                    Next

                    ListView_Parameters.BeginUpdate()
                    Dim myListViewItem As ListViewItem
                    ' Over a copy, so that removing a row does not skip the one after it
                    For Each myListViewItem In New ArrayList(ListView_Parameters.Items)
                        Select Case myListViewItem.BackColor
                            Case System.Drawing.Color.White
                                myListViewItem.Remove()

                            Case Else
                        End Select
                    Next
                    ListView_Parameters.EndUpdate()

                Case CheckState.Unchecked
                    ListView_Parameters.Items.Clear()
                    ListView_Parameters.BeginUpdate()
                    Dim i As Short = 0
                    ' Stops at the first empty slot. With 10 saved rows, slots 0 to 9 are added
                    ' and the empty slot 10 ends the loop.
                    While lvBackUpItem(i) IsNot Nothing
                        ListView_Parameters.Items.Add(lvBackUpItem(i))
                        i += 1
                    End While
                    ListView_Parameters.EndUpdate()
            End Select
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub


#End Region

#Region "Sub refresh status items"

    ''' <summary>
    ''' Index 0 of the monitor combo turns monitoring off. It blanks the value column and points
    ''' CurrentStatusFlashDrive at Drive(0). Any other choice sets the monitored address and sets
    ''' StatusFlashEnabled, so the next timer tick reads the status values at once.
    ''' </summary>
    Private Sub ComboBox_MonitorDrive1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_MonitorDrive1.TextChanged, ComboBox_MonitorDrive1.SelectedIndexChanged
        Dim iAdd, i As Short
        Dim lvItem As ListViewItem
        Try
            If ComboBox_MonitorDrive1.SelectedIndex = 0 Then
                Dim j As Integer
                For j = 0 To ListView_RunStatus.Items.Count - 1
                    ListView_RunStatus.Items(j).SubItems(2).Text = ""
                Next
                CurrentStatusFlashDrive = Drive(0)
                Exit Sub
            End If
            If StatusItemsSelectedChanged = False Then
                ' The address comes from characters 2 to 4 of the item text, and Val reads their
                ' leading digits. If those characters are "012" the address is 12, and if they are
                ' "5] " it is 5.
                iAdd = CShort(Val(Mid(CStr(ComboBox_MonitorDrive1.SelectedItem), 2, 3)))

                ListView_RunStatus.Items.Clear()

                i = 0
                ' Adds up to five status rows, for indexes 0 to 4, and stops at the first entry
                ' with an empty description. Each row's Tag keeps its index in the drive's Status
                ' array.
                Do Until i > 4 Or Drive(iAdd).Status(i).Desc = ""
                    lvItem = New ListViewItem(New String() {Drive(iAdd).Status(i).Addr, Drive(iAdd).Status(i).Desc, ""})
                    lvItem.Tag = i
                    lvItem.Name = "Status" & i
                    ListView_RunStatus.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvItem})
                    i += 1
                Loop
                ' Set after the rows are built, so later changes in this combo only switch the
                ' monitored address and keep the current row list.
                StatusItemsSelectedChanged = True
            End If

            MonitorAddress1 = CShort(Val(Mid(ComboBox_MonitorDrive1.Text, 2, 3)))
            CurrentStatusFlashDrive = Drive(MonitorAddress1)
            StatusFlashEnabled = True
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes only the first selected row; nothing happens if no row is selected.
    ''' </summary>
    Private Sub ToolStripMenuItem_DeleteStatusItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_DeleteStatusItem.Click
        Try
            If ListView_RunStatus.SelectedItems.Count = 0 Then Exit Sub

            ListView_RunStatus.Items.RemoveAt(ListView_RunStatus.SelectedItems.Item(0).Index)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub ToolStripMenuItem_AddStatusItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_AddStatusItem.Click
        Try
            ' Does nothing when monitoring is off (index 0) or no drive is named.
            If ComboBox_MonitorDrive1.SelectedIndex = 0 Or ComboBox_MonitorDrive1.Text = "" Then Exit Sub
            ' Polling stops while the dialog is open and then returns to its earlier state.
            Dim bResume As Boolean = Timer_ReadStatus.Enabled
            Timer_ReadStatus.Stop()
            Dialog_MonitorSet.ShowDialog()
            Timer_ReadStatus.Enabled = bResume
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub ToolStripMenuItem_SetFlashSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_SetFlashSpeed.Click
        Try
            ' Opens the same monitor dialog as the add handler, with the same guard and the same
            ' pausing of the timer.
            If ComboBox_MonitorDrive1.SelectedIndex = 0 Or ComboBox_MonitorDrive1.Text = "" Then Exit Sub
            Dim bResume As Boolean = Timer_ReadStatus.Enabled
            Timer_ReadStatus.Stop()
            Dialog_MonitorSet.ShowDialog()
            Timer_ReadStatus.Enabled = bResume
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Timer_ReadStatus_Count counts ticks since the last status read and decides when the next
    ''' read is due. Timer_ReadStatus_Counter toggles between 1 and 0 on each tick and makes the
    ''' link-failure alarm blink. StatusFlashSpeedLast lets a change in speed be detected.
    ''' </summary>
    Dim Timer_ReadStatus_Count As Short
    Dim Timer_ReadStatus_Counter As Short
    Dim StatusFlashSpeedLast As Short
    ''' <summary>
    ''' Runs one polling cycle. It sends any queued control command, reads the current drive's run
    ''' state and fault code, updates the alarm label, and reads the status values when the flash
    ''' rate says they are due. It does nothing while offline.
    ''' </summary>
    Private Sub Timer_ReadStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_ReadStatus.Tick
        Dim bTimer As Boolean
        Dim iFault As Integer
        Try
            If IsOffline = True Then Exit Sub
            bTimer = Timer_ReadStatus.Enabled 'close the timer
            ' The timer is off for the rest of the tick, so no further tick can run while this one
            ' does serial reads or shows an error box. It goes back to its earlier state after the
            ' Try block, including when an exception was caught.
            Timer_ReadStatus.Enabled = False

            ' A released jog button leaves its tag at 1. This tick then sends StopRamp and
            ' clears the tag, so a jog does not stay active after release.
            If Button_JogFWD.Tag = 1 Then
                ControlCMD = StopRamp
                Button_JogFWD.Tag = 0
            End If
            If Button_JogREV.Tag = 1 Then
                ControlCMD = StopRamp
                Button_JogREV.Tag = 0
            End If

            ' Buttons only queue a command when ControlCMD is IsIdl, so a queued command is kept
            ' until this tick sends it. The target address is read again from the control combo at
            ' send time.
            If ControlCMD <> IsIdl Then
                ControlDriveAddress = CShort(Val(Mid(CStr(ComboBox_ControlDriveAddress.SelectedItem), 2, 3)))
                CurrentControlDrive = Drive(ControlDriveAddress)
                WriteControlCMD(ControlDriveAddress, ControlCMD)
            End If

            ' Count is reset once it passes 50 and then incremented, so it runs from 1 to 51
            ' unless a status read clears it first.
            If Timer_ReadStatus_Count > 50 Then
                Timer_ReadStatus_Count = 0
            End If
            Timer_ReadStatus_Count += 1
            Timer_ReadStatus_Counter += 1

            ' Counter alternates between 1 and 0 from tick to tick, so the failure alarm below
            ' changes color on every other tick.
            If Timer_ReadStatus_Counter > 1 Then
                Timer_ReadStatus_Counter = 0
            End If

            iFault = ReadDriveFunc(CurrentDrive.Address, 48, 0)
            ' Results 1 and 2 mark the drive as running and 3 as stopped; any other result,
            ' including a failed read, leaves isRunning as it was.
            Select Case iFault
                Case 1
                    CurrentDrive.isRunning = True
                Case 2
                    CurrentDrive.isRunning = True
                Case 3
                    CurrentDrive.isRunning = False
            End Select

            ' Starts each tick with the alarm label in the comms label's color, so the yellow
            ' blink is cleared unless a failure sets it again.
            ToolStripStatusLabel_AlarmText.BackColor = ToolStripStatusLabel_CommsSetting.BackColor

            ' 0 means no fault and NoReply a failed link. Any other value is shown as a hex fault
            ' code of at least four digits, so 18 shows as 0012. A failed link leaves isActive
            ' unchanged.
            iFault = ReadDriveFunc(CurrentDrive.Address, &H80S, 0)
            Select Case iFault
                Case 0
                    CurrentDrive.isActive = True
                    ToolStripStatusLabel_AlarmText.Text = ""
                Case NoReply
                    ToolStripStatusLabel_AlarmText.Text = "The communication with <" & CurrentDrive.Desc & "> is failed!"
                    ' On ticks where Counter is 1 the label is yellow, and on the others it has
                    ' the normal background; the text stays red, so a failed link blinks.
                    If Timer_ReadStatus_Counter = 1 Then
                        ToolStripStatusLabel_AlarmText.ForeColor = Color.Red
                        ToolStripStatusLabel_AlarmText.BackColor = System.Drawing.Color.Yellow
                    Else
                        ToolStripStatusLabel_AlarmText.BackColor = ToolStripStatusLabel_CommsSetting.BackColor
                        ToolStripStatusLabel_AlarmText.ForeColor = Color.Red
                    End If
                Case Else
                    CurrentDrive.isActive = False
                    ToolStripStatusLabel_AlarmText.Text = "<" & CurrentDrive.Desc & "> is in fault state, Code: " & iFault.ToString("X4")
            End Select

            ' A change in flash speed allows a status read on this tick, so the new rate takes
            ' effect at once.
            If StatusFlashSpeed <> StatusFlashSpeedLast Then
                StatusFlashEnabled = True
            End If
            StatusFlashSpeedLast = StatusFlashSpeed
            ' A read is due when Count reaches the speed's threshold: 50, 25, 10, 5, 3, 2 or 1
            ' ticks for speeds 1 to 7. At speed 3, after a read clears Count, the next read comes
            ' 10 ticks later. Speed 0 turns reading off and keeps Count at 0. Other speeds do not
            ' schedule reads.
            Select Case StatusFlashSpeed
                Case 0
                    Timer_ReadStatus_Count = 0
                    StatusFlashEnabled = False
                Case 1
                    If Timer_ReadStatus_Count = 50 Then
                        StatusFlashEnabled = True
                    End If

                Case 2
                    If Timer_ReadStatus_Count = 25 Then
                        StatusFlashEnabled = True
                    End If
                Case 3
                    If Timer_ReadStatus_Count = 10 Then
                        StatusFlashEnabled = True
                    End If
                Case 4
                    If Timer_ReadStatus_Count = 5 Then
                        StatusFlashEnabled = True
                    End If
                Case 5
                    If Timer_ReadStatus_Count = 3 Then
                        StatusFlashEnabled = True
                    End If
                Case 6
                    If Timer_ReadStatus_Count = 2 Then
                        StatusFlashEnabled = True
                    End If
                Case 7
                    If Timer_ReadStatus_Count = 1 Then
                        StatusFlashEnabled = True
                    End If
            End Select

            ' Monitoring set to none turns off every status read, even one forced by a speed
            ' change or a new drive choice.
            If ComboBox_MonitorDrive1.Text = "【None】" Then
                StatusFlashEnabled = False
            End If


            ' iFault here holds the fault-register result, so the status values are not read on a
            ' tick where the drive did not reply. After a read, Count and the flag are cleared to
            ' start the next interval.
            If StatusFlashEnabled = True And iFault <> NoReply Then
                ReadStatus()
                Timer_ReadStatus_Count = 0
                StatusFlashEnabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
        Timer_ReadStatus.Enabled = bTimer 'recover the timer
    End Sub

#End Region

#Region "Control panel"

    ''' <summary>
    ''' Keeps ControlDriveAddress and CurrentControlDrive in step with typed text. The address is
    ''' taken from the selected item, not from the typed text, and uses the same character 2 to 4
    ''' rule as the monitor combo.
    ''' </summary>
    Private Sub ComboBox_ControlDriveAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_ControlDriveAddress.TextChanged
        Try
            ControlDriveAddress = CShort(Val(Mid(CStr(ComboBox_ControlDriveAddress.SelectedItem), 2, 3)))
            CurrentControlDrive = Drive(ControlDriveAddress)

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub ComboBox_ControlDriveAddress_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_ControlDriveAddress.SelectedIndexChanged
        Try
            ControlDriveAddress = CShort(Val(Mid(CStr(ComboBox_ControlDriveAddress.SelectedItem), 2, 3)))
            CurrentControlDrive = Drive(ControlDriveAddress)
            ' Address 0 sends commands to every drive at once, so the status bar shows a red
            ' broadcast warning; any other address clears it.
            If ControlDriveAddress = 0 Then
                ToolStripStatusLabel_RunStopStatus.Text = "The current operation mode is broadcast!"
                ToolStripStatusLabel_RunStopStatus.ForeColor = Color.Red
            Else
                ToolStripStatusLabel_RunStopStatus.Text = ""
                ToolStripStatusLabel_RunStopStatus.ForeColor = Color.Black
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Queues SetCommsValue for the next timer tick, unless another command is still waiting to be
    ''' sent.
    ''' </summary>
    Private Sub Button_SetValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetValue.Click
        Try
            If ControlCMD = IsIdl Then
                ControlCMD = SetCommsValue
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub NumericUpDown_SetValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_SetValue.KeyPress
        Try
            ' Enter in the value box queues the set command as if the button were clicked and
            ' moves focus to the button. Handled stops the key from being processed further.
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                Button_SetValue_Click(Button_SetValue, New EventArgs)
                Button_SetValue.Focus()
                e.Handled = True
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each run, stop and reset button only queues its command when ControlCMD is IsIdl; a click
    ''' while another command is waiting is dropped, not queued.
    ''' </summary>
    Private Sub Button_RunFWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RunFWD.Click
        If ControlCMD <> IsIdl Then Exit Sub
        ControlCMD = RunFWD
    End Sub

    Private Sub Button_StopFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_StopFree.Click
        If ControlCMD <> IsIdl Then Exit Sub
        ControlCMD = StopFree
    End Sub

    Private Sub Button_StopRamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_StopRamp.Click
        If ControlCMD <> IsIdl Then Exit Sub
        ControlCMD = StopRamp
    End Sub

    Private Sub Button_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reset.Click
        If ControlCMD <> IsIdl Then Exit Sub
        ControlCMD = Reset
    End Sub

    Private Sub Button_RunREV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RunREV.Click
        If ControlCMD <> IsIdl Then Exit Sub
        ControlCMD = RunREV
    End Sub

    ''' <summary>
    ''' Jog lasts while the mouse button is held: MouseDown queues the jog, and MouseUp replaces
    ''' whatever is queued with StopRamp and tags the button so the timer sends the stop.
    ''' </summary>
    Private Sub Button_JogFWD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_JogFWD.MouseDown
        If ControlCMD <> IsIdl Then Exit Sub
        ControlCMD = JogFWD
    End Sub

    ''' <summary>
    ''' Unlike the other buttons, this sets StopRamp whether or not a command is waiting, so a
    ''' release is never lost.
    ''' </summary>
    Private Sub Button_JogFWD_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_JogFWD.MouseUp
        ControlCMD = StopRamp
        Button_JogFWD.Tag = 1
    End Sub

    Private Sub Button_JogREV_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_JogREV.MouseDown
        If ControlCMD <> IsIdl Then Exit Sub
        ControlCMD = JogREV
    End Sub

    Private Sub Button_JogREV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_JogREV.MouseUp
        ControlCMD = StopRamp
        Button_JogREV.Tag = 1
    End Sub


    ''' <summary>
    ''' A left click on the logo or on the control panel background passes a fixed web address to
    ''' OpenDocument.
    ''' </summary>
    Private Sub Panel_Logo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Logo.MouseClick, Panel_Control.MouseClick

        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                OpenDocument("www.drivevendor.example")
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

#End Region

#Region "Resize"
    ''' <summary>
    ''' Keeps the control panel at least 800 pixels wide. When the tab page is narrower, the panel
    ''' stays 800 wide and extends past it; otherwise it fills the page. Errors are only logged,
    ''' with no message box, because this event fires on every resize.
    ''' </summary>
    Private Sub TabPage_ControlPanel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage_ControlPanel.SizeChanged
        Try
            If TabPage_ControlPanel.Width < 800 Then
                Panel_Control.Width = 800
            Else
                Panel_Control.Width = TabPage_ControlPanel.Width
            End If
        Catch ex As Exception
            ErrorLog.WriteLog(ex)
        End Try

    End Sub

#End Region

End Class
