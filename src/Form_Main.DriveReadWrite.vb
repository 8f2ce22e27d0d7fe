' Shows drive parameters and run status in list views and sends run/stop commands to drives over
' the drive link. ShowFuncCodeList fills the parameter grid for one group from the drive's Para
' table, and RefreshValues then walks that grid, calling FlushItem for each row to read the live
' value back into both the row and the Para entry. ReadStatus reads the status groups of drive
' MonitorAddress1 and copies them into the status grid. WriteControlCMD writes a command with
' retries, clears the caller's control word and reads the drive state back. Read and write results
' above &HFFFF are treated as failures, and retry counts come from nRetryCount.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Threading
Imports System.IO.Ports

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------------------------------------------------------------
    'Display parameters of the selected group
    '----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ShowFuncCodeList(ByVal SelectedDrive As DriveType, ByVal Group As Short, ByVal ForceRefresh As Boolean)

        Dim idx As Short
        Dim lstSubItem As ListViewItem

        ' The grid is rebuilt only when the group changes or ForceRefresh is set. The group is
        ' recorded before the rebuild, so a failed rebuild still counts as the displayed group.
        If Group = nFuncCurrentGroup And ForceRefresh = False Then Exit Sub 'not refresh if already displayed and not force refresh 
        nFuncCurrentGroup = Group

        Try
            ListView_Parameters.Items.Clear()
            idx = 0
            ' An entry with an empty description marks the end of the group, so the Para table
            ' needs such an entry after the group's last parameter. Otherwise indexing past the
            ' end throws and is caught below.
            Do Until SelectedDrive.Para(Group, idx).Desc = ""
                ' Column order matters elsewhere: FlushItem reads the name from the item's Text to
                ' find group and address, and writes the live value into SubItems(2).
                lstSubItem = New ListViewItem(New String() {SelectedDrive.Para(Group, idx).ParaName, SelectedDrive.Para(Group, idx).Desc, SelectedDrive.Para(Group, idx).MemoryValue,
                                                           SelectedDrive.Para(Group, idx).DefaultValue, SelectedDrive.Para(Group, idx).Common})

                ' CanWrite values 0, 1 and 2 pick state images 2, 3 and 4. Any other value leaves
                ' the item's default state image. Rows with CanWrite 2 are also never recoloured
                ' by FlushItem.
                Select Case SelectedDrive.Para(Group, idx).CanWrite
                    Case 0
                        lstSubItem.StateImageIndex = 2
                    Case 1
                        lstSubItem.StateImageIndex = 3
                    Case 2
                        lstSubItem.StateImageIndex = 4
                End Select

                ListView_Parameters.Items.AddRange(New ListViewItem() {lstSubItem})
                idx = idx + 1
            Loop
        Catch ex As Exception
            ' Rows added before the failure stay in the grid, and nFuncCurrentGroup already names
            ' this group, so a plain reselect will not retry the rebuild.
            System.Windows.Forms.MessageBox.Show(Me, ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------------
    '刷新当前功能组的所有参数
    '----------------------------------------------------------------------------------------------------------------------------------------------
    Sub RefreshValues(ByVal ForceRefresh As Boolean)

        Dim idx As Short
        Dim SavedStatus As Boolean

        Try
            ' An empty grid exits before the offline prompt, so no switch to online is offered.
            If ListView_Parameters.Items.Count <= 0 Then Exit Sub
            If IsOffline Then
                If MessageBox.Show("In order to perform this action, the program needs to switch to 【Online】." & vbNewLine & "OK to proceed?",
               "【Offline】", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    ' If going online fails, SetOnline(False) returns the program to offline
                    ' before giving up.
                    If SetOnline(True) = False Then
                        SetOnline(False)
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If


            ' Status polling is paused for the whole loop and restored to its previous state at
            ' the end, whether the loop completes or is cancelled.
            SavedStatus = Timer_ReadStatus.Enabled
            Timer_ReadStatus.Enabled = False
            'display progress dialog
            Dialog_Progress.ProgressBar.Minimum = 0
            Dialog_Progress.ProgressBar.Maximum = ListView_Parameters.Items.Count
            Dialog_Progress.Show(Me)
            Application.DoEvents() 'very important for progress to be drawn

            For idx = 0 To ListView_Parameters.Items.Count - 1
                Dialog_Progress.Text = "Refreshing the current function group ..."
                ' The bar's maximum is the row count, but the value only reaches count-1. With 40
                ' rows it stops at 39 of 40.
                Dialog_Progress.ProgressBar.Value = idx
                If Dialog_Progress.bCanceled Then  'operation cancelled
                    Dialog_Progress.Close()
                    MessageBox.Show("This action has been cancelled!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit For
                End If

                ' The row index is passed, not group and address; FlushItem derives those from the
                ' row's name text.
                FlushItem(CurrentDrive, idx, ForceRefresh)

                'take a rest
                Delayms(30)
            Next

            Dialog_Progress.Close()
            Timer_ReadStatus.Enabled = SavedStatus
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------------
    'Refresh a single item 
    '----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub FlushItem(ByVal SelectedDrive As DriveType, ByVal idx As Short, ByVal ForceRefresh As Boolean)

        Dim group, address As Short
        Dim tmp As Integer
        Dim PText As String
        Dim i As Short

        Try
            ' DropGroupIndex turns the row's name text into the group and address that index both
            ' the drive read and the Para table.
            If idx > ListView_Parameters.Items.Count Then Exit Sub

            PText = ListView_Parameters.Items(idx).Text
            DropGroupIndex(PText, group, address)

            'read from drive until success or predefined number of retries exceeded
            i = 0
            Do
                ' The group is offset by &HF0 for the read, so group 3 is read at F3h. The loop
                ' always makes at least one attempt and stops on the first result at or below
                ' &HFFFF, or after nRetryCount attempts.
                tmp = ReadDriveFunc(SelectedDrive.Address, group + &HF0S, address)
                i = i + 1
            Loop Until i >= nRetryCount Or tmp <= &HFFFF

            ' A final result of &H10000 leaves the row and its Tag untouched.
            If tmp = &H10000 Then Exit Sub

            ' Tag holds the last raw value read, and is empty until the first read. An unchanged
            ' value skips the update unless ForceRefresh is set.
            If ForceRefresh = False And Object.Equals(ListView_Parameters.Items(idx).Tag, tmp) Then Exit Sub 'value not change 

            ListView_Parameters.Items(idx).Tag = tmp
            ' GenValue converts the raw read into display text. It is stored in the Para table as
            ' well as the grid so both show the same value.
            SelectedDrive.Para(group, address).MemoryValue = GenValue(group, address, tmp)
            ListView_Parameters.Items(idx).SubItems(2).Text = SelectedDrive.Para(group, address).MemoryValue
            ' Rows with CanWrite 2 keep their current background colour. The other rows turn
            ' MistyRose when the live value differs from the default, and white when it matches.
            If SelectedDrive.Para(group, address).CanWrite = 2 Then Exit Sub

            If SelectedDrive.Para(group, address).MemoryValue <> SelectedDrive.Para(group, address).DefaultValue Then
                ListView_Parameters.Items(idx).BackColor = System.Drawing.Color.MistyRose
            Else
                ListView_Parameters.Items(idx).BackColor = System.Drawing.Color.White
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(Me, ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------------
    '读取当前实时状态参数
    '----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ReadStatus()

        Dim lvi As ListViewItem
        Dim PAddress As Short
        Dim group1, group2, group3, group4 As Boolean

        Try
            If ListView_RunStatus.Items.Count <= 0 Then Exit Sub

            ' Each status row's Tag holds its status index. Rows are bucketed into the ranges 0–7,
            ' 8–15, 16–23 and 24–32, so each group is read at most once per call however many rows
            ' fall in it. For example, Tag 10 sets only group2. A Tag above 32 sets no flag.
            For Each lvi In ListView_RunStatus.Items
                If lvi.Tag <= 7 Then
                    group1 = True
                Else
                    If lvi.Tag > 7 And lvi.Tag <= 15 Then
                        group2 = True
                    Else
                        If lvi.Tag > 15 And lvi.Tag <= 23 Then
                            group3 = True
                        Else
                            If lvi.Tag > 23 And lvi.Tag <= 32 Then
                                group4 = True
                            End If
                        End If
                    End If
                End If
            Next

            ' All four group reads go to drive MonitorAddress1, so the grid always shows that
            ' single drive.
            If group1 Then ReadStatusPara(Drive(MonitorAddress1), 1)
            If group2 Then ReadStatusPara(Drive(MonitorAddress1), 2)
            If group3 Then ReadStatusPara(Drive(MonitorAddress1), 3)
            If group4 Then ReadStatusPara(Drive(MonitorAddress1), 4)

            ' Redraw is suspended while rows change, and a cell's text is only replaced when it
            ' differs, which limits flicker on each poll.
            ListView_RunStatus.BeginUpdate()
            For Each lvi In ListView_RunStatus.Items
                ' A MonitorAddress1 of 0 blanks the value column instead of showing drive data.
                If MonitorAddress1 <> 0 Then
                    PAddress = lvi.Tag
                    If lvi.SubItems(2).Text <> Drive(MonitorAddress1).Status(PAddress).MemoryValue Then
                        lvi.SubItems(2).Text = Drive(MonitorAddress1).Status(PAddress).MemoryValue
                    End If
                Else
                    lvi.SubItems(2).Text = ""
                End If
            Next

            ListView_RunStatus.EndUpdate()

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(Me, ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------------
    '写控制命令
    '----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub WriteControlCMD(ByVal ControlDriveAddress As Short, ByRef ControlWord As Short)
        Dim nRetval As Integer
        Dim RetryCount As Byte

        Try

            ' RetryCount starts at 1, so the loop makes at most nRetryCount attempts. With
            ' nRetryCount 0 no write is sent at all.
            RetryCount = 1

            ' In offline mode the control word is left unchanged, so the command is still pending
            ' when the next call is made.
            If IsOffline Then Exit Sub 'under offline mode

            Do While RetryCount <= nRetryCount

                ' Each command writes its own code, "0001" to "0007", to register "2000".
                ' SetCommsValue writes a parameter instead. A control word matching no case sends
                ' nothing and retries with the previous nRetval.
                Select Case ControlWord

                    Case IsIdl
                        'No control command, quit immediately
                        Exit Sub
                    Case RunFWD
                        nRetval = WriteControlWord(ControlDriveAddress, "2000", "0001")
                    Case RunREV
                        nRetval = WriteControlWord(ControlDriveAddress, "2000", "0002")
                    Case JogFWD
                        nRetval = WriteControlWord(ControlDriveAddress, "2000", "0003")
                    Case JogREV
                        nRetval = WriteControlWord(ControlDriveAddress, "2000", "0004")
                    Case StopFree
                        nRetval = WriteControlWord(ControlDriveAddress, "2000", "0005")
                    Case StopRamp
                        nRetval = WriteControlWord(ControlDriveAddress, "2000", "0006")
                        ' A successful ramp stop returns straight away, skipping the state
                        ' read-back below. Its status text and reset of the control word are done
                        ' here instead.
                        If nRetval <= &HFFFF Then
                            ToolStripStatusLabel_RunStopStatus.Text = "Inverter " & ControlDriveAddress & ": Stopped"
                            ControlWord = IsIdl 'Reset control word
                            Exit Sub
                        End If
                    Case Reset
                        nRetval = WriteControlWord(ControlDriveAddress, "2000", "0007")
                    Case SetCommsValue
                        ' SetCommsValue sends the set-point box text to parameter (16, 0) of
                        ' CurrentControlDrive rather than ControlDriveAddress.
                        nRetval = WriteFuncToINV(CurrentControlDrive, 16, 0, Trim(NumericUpDown_SetValue.Text)) 'the value is written to parameter (010,0000)
                End Select

                ' A &H50000 result ends the command immediately, with no retry and no state
                ' read-back.
                If nRetval = &H50000 Then 'function disabled by constrains
                    ControlWord = IsIdl 'NO retry is necessary
                    Exit Sub
                End If

                RetryCount = RetryCount + 1
                ' The counter is bumped before the success test, so a first-try success leaves
                ' RetryCount at 2. The count is not used after the loop.
                If nRetval <= &HFFFF Then Exit Do
            Loop

            ControlWord = IsIdl 'Reset control word, no matter failed or not, the retried should restart from the control panel
            'verify if it is success by read the status of the drives
            nRetval = ReadDriveFunc(ControlDriveAddress, 48, 0) '0x30
            ' Register 48 (30h) reports the state: 1 is forward, 2 is reverse and 3 is stopped.
            ' Any other result, including a failed read, leaves isRunning and the status text as
            ' they were.
            Select Case nRetval
                Case 1
                    Drive(ControlDriveAddress).isRunning = True
                    ToolStripStatusLabel_RunStopStatus.Text = "Inverter " & ControlDriveAddress & ": Running Forward"
                Case 2
                    Drive(ControlDriveAddress).isRunning = True
                    ToolStripStatusLabel_RunStopStatus.Text = "Inverter " & ControlDriveAddress & ": Running Reverse"
                Case 3
                    Drive(ControlDriveAddress).isRunning = False
                    ToolStripStatusLabel_RunStopStatus.Text = "Inverter " & ControlDriveAddress & ": Stopped"
            End Select

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(Me, ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try

    End Sub


#Region "Form_Main Events"

    Private Sub ToolStripMenuItem_Help_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem_Help.Click
    End Sub

#End Region

End Class
