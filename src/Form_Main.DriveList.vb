' Runs the drive-list tab of the main form: it searches a range of serial addresses for inverters,
' builds a tree of drives and their parameter groups, removes drives, and shows a group's
' parameters. The search handler reads each address and builds a DriveType record for each model
' it recognises. It keeps that record in three places: Drive(), the tag of a tree node, and the
' description text in the monitor and control combo boxes. These must stay in step, because
' removal finds the combo entries again by that description. Group nodes sit under drive nodes and
' carry their group number as a string tag, which the double-click handler passes to
' ShowFuncCodeList and RefreshValues. The status timer is paused during the scan and modal
' dialogs, and stopped when no drives remain.
Imports System.IO.Ports
Imports System.IO
Imports System.Threading


Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private ListViewItemCache() As System.Windows.Forms.ListViewItem

#Region "Tab - Drive List"
    ''' <summary>
    ''' Searches the addresses from SearchAddressFrom to SearchAddressTo and rebuilds the whole
    ''' drive list from what answers. Earlier tree nodes and combo entries are cleared first, so a
    ''' search replaces the list rather than adding to it. If the program is offline, the user must
    ''' agree to go online and confirm the comms dialog, or nothing changes.
    ''' </summary>
    Private Sub ToolStripButton_AddDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_AddDrive.Click
        ' The default name is replaced for every accepted model code, because each code in the
        ' outer Case list also has a branch in the inner Select.
        Dim ModelName As String = "LANRALOR"
        Dim NewDrive As New DriveType

        Dim ModelCode As Integer
        Dim ParaArray(,) As Parameter
        Dim StatusArray() As Parameter
        Dim CurDriveAdd As Short
        Dim LastNodeIdx As Short
        Dim StatusInfo As String
        Dim DrivePower As Single
        Dim Readout As Integer
        Dim response As DialogResult
        ' The timer state from before the search is what the cancel and error paths put back.
        Dim TimerState As Boolean = Timer_ReadStatus.Enabled
        Dim NewNode, NewGroup As TreeNode
        ' The group names as the program set them before any search
        Static StandardGroupName() As String = CType(KE300GroupName.Clone(), String())

        Try
            ' Going online needs two yeses: the question box, then OK in the comms settings
            ' dialog; any other answer leaves before the list is touched.
            If IsOffline Then
                response = MessageBox.Show("In order to perform this action, the program needs to switch to 【Online】." _
                             & vbCrLf & "OK to proceed?" _
                             , "【Offline】", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If response = DialogResult.Yes Then

                    Dialog_CommsSetting.ShowDialog()
                    If Dialog_CommsSetting.DialogResult = Windows.Forms.DialogResult.OK Then

                        'Set to Online
                        If SetOnline(True) = False Then
                            ' When SetOnline(True) reports failure, SetOnline(False) returns the
                            ' program to offline before the handler leaves.
                            SetOnline(False)
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If

            Dialog_AddDrive.ShowDialog()

            If Dialog_AddDrive.DialogResult <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            ' Status polling is paused during the scan so it does not use the serial port at the
            ' same time; the state saved as the handler began is put back after the loop, a cancel
            ' or a failure.
            Timer_ReadStatus.Enabled = False
            ' The bar's range is the search range, so each address can be used directly as the
            ' bar's value.
            Dialog_Progress.ProgressBar.Minimum = SearchAddressFrom
            Dialog_Progress.ProgressBar.Maximum = SearchAddressTo
            Dialog_Progress.Show(Me)
            Application.DoEvents()

            ' The monitor combo always starts with 【None】 at index 0 and the control combo with
            ' 【000】All at index 0, so drive entries begin at index 1 in both.
            DriveCount = 0
            ComboBox_MonitorDrive1.Items.Clear()
            ComboBox_MonitorDrive1.Items.Add("【None】")
            ComboBox_ControlDriveAddress.Items.Clear()
            ComboBox_ControlDriveAddress.Items.Add("【000】All")
            TreeView_DriveList.Nodes(0).Nodes.Clear()
            For CurDriveAdd = SearchAddressFrom To SearchAddressTo
                Dialog_Progress.ProgressBar.Value = CurDriveAdd
                Dialog_Progress.Text = "Searching address【" & CStr(CurDriveAdd) & "】, 【" & CStr(DriveCount) & "】inverter(s) have been detected"
                ' Cancel is checked once per address before the read, so a click takes effect only
                ' between addresses. It empties the tree and both combos, leaving the control
                ' combo without its "All" entry.
                If Dialog_Progress.bCanceled = True Then
                    DriveCount = 0
                    ComboBox_MonitorDrive1.Items.Clear()
                    ComboBox_MonitorDrive1.Items.Add("【None】")
                    ComboBox_ControlDriveAddress.Items.Clear()
                    TreeView_DriveList.Nodes(0).Nodes.Clear()
                    TreeView_DriveList.Nodes(0).Text = "Connected Inverter【0】"
                    Dialog_Progress.Close()
                    Timer_ReadStatus.Enabled = TimerState
                    MessageBox.Show("This action has been cancelled." & vbCrLf _
                            & "The inverter list will be clear!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Exit Sub
                End If

                ' The returned code chooses everything that follows: whether the address holds a
                ' drive, which model name it gets, and how its groups are named.
                ModelCode = ReadDriveFunc(CurDriveAdd, 247, 10)

                ' A code of 65536 or more skips straight to the delay, so the address adds no
                ' drive and is not counted.
                If ModelCode >= 65536 Then
                    GoTo nextinv
                End If

                ' Only the codes listed here add a drive; any other code below 65536 is passed
                ' over with no message.
                Select Case ModelCode

                    'Online drive, add it!
                    Case 30000, 30001, 40960, 40976, 50, 41024, 60000 _
                        , 41136, 40977, 40978, 40985, 40993

                        ' Each drive starts from the standard names; the solar pump models rename six.
                        StandardGroupName.CopyTo(KE300GroupName, 0)
                        ' Several codes share one model name. The name picks the parameter file
                        ' read by ReadParameterInfoFromFile and the layout from
                        ' InitialStatusArray, so codes with the same name get identical tables.
                        Select Case ModelCode
                            Case 30000
                                ModelName = "LANRALOR"
                            Case 30001
                                ModelName = "LANRALOR"
                            Case 50
                                ModelName = "GESI"
                            Case 40960
                                ModelName = "LANRALOR"
                            Case 41136
                                ModelName = "LANRALOR"
                            Case 40976
                                ModelName = "SPIN"
                                'Modify the "P2", "P8", "PA", "PB", "PC", "PD" Group's name
                                KE300GroupName(2) = "P2 - Reserved group"
                                KE300GroupName(8) = "P8 - Reserved group"
                                KE300GroupName(10) = "PA - Reserved group"
                                KE300GroupName(11) = "PB - Reserved group"
                                KE300GroupName(12) = "PC - Special parameters group for solar pump inverter"
                                KE300GroupName(13) = "PD - Reserved group"
                            Case 40977
                                ModelName = "SPIN"
                                'Modify the "P2", "P8", "PA", "PB", "PC", "PD" Group's name
                                KE300GroupName(2) = "P2 - Reserved group"
                                KE300GroupName(8) = "P8 - Reserved group"
                                KE300GroupName(10) = "PA - Reserved group"
                                KE300GroupName(11) = "PB - Reserved group"
                                KE300GroupName(12) = "PC - Special parameters group for solar pump inverter"
                                KE300GroupName(13) = "PD - Reserved group"
                            Case 40985
                                ModelName = "SPIN"
                                'Modify the "P2", "P8", "PA", "PB", "PC", "PD" Group's name
                                KE300GroupName(2) = "P2 - Reserved group"
                                KE300GroupName(8) = "P8 - Reserved group"
                                KE300GroupName(10) = "PA - Reserved group"
                                KE300GroupName(11) = "PB - Reserved group"
                                KE300GroupName(12) = "PC - Special parameters group for solar pump inverter"
                                KE300GroupName(13) = "PD - Reserved group"
                            Case 40993
                                ModelName = "SPIN"
                                'Modify the "P2", "P8", "PA", "PB", "PC", "PD" Group's name
                                KE300GroupName(2) = "P2 - Reserved group"
                                KE300GroupName(8) = "P8 - Reserved group"
                                KE300GroupName(10) = "PA - Reserved group"
                                KE300GroupName(11) = "PB - Reserved group"
                                KE300GroupName(12) = "PC - Special parameters group for solar pump inverter"
                                KE300GroupName(13) = "PD - Reserved group"
                            Case 40978
                                ModelName = "SPIN-P"
                                'Modify the "P2", "P8", "PA", "PB", "PC", "PD" Group's name
                                KE300GroupName(2) = "P2 - Reserved group"
                                KE300GroupName(8) = "P8 - Reserved group"
                                KE300GroupName(10) = "PA - Reserved group"
                                KE300GroupName(11) = "PB - Reserved group"
                                KE300GroupName(12) = "PC - Special parameters group for solar pump inverter"
                                KE300GroupName(13) = "PD - Reserved group"
                            Case 41024
                                ModelName = "KE300A-04"
                            Case 60000
                                ModelName = "KE600A"
                        End Select

                        'Read the Rated power value
                        DrivePower = ReadDriveFunc(CurDriveAdd, 247, 0) / 10
                        Readout = ReadDriveFunc(CurDriveAdd, 128, 0)

                        ' A readout of 0 labels the drive Healthy; any other value labels it
                        ' Fault. The label is fixed into the node text at search time.
                        If Readout = 0 Then
                            StatusInfo = "Healthy"
                        Else
                            StatusInfo = "Fault"
                        End If

                        ParaArray = ReadParameterInfoFromFile(ModelName)
                        ' Rated power is the register value divided by 10, so a reading of 750
                        ' gives 75.0. That is above 55, so six exponents in group 1 of this
                        ' drive's freshly read table are overridden; a reading of 550 gives 55.0,
                        ' and the file's values stay.
                        If DrivePower > 55 Then
                            ParaArray(1, 3).Exponent = 10
                            ParaArray(1, 6).Exponent = 10000
                            ParaArray(1, 7).Exponent = 10000
                            ParaArray(1, 8).Exponent = 1000
                            ParaArray(1, 9).Exponent = 100
                            ParaArray(1, 10).Exponent = 10
                        End If

                        StatusArray = InitialStatusArray(ModelName)

                        NewDrive.Name = "Inverter" & CStr(CurDriveAdd)
                        NewDrive.Type = ModelName
                        NewDrive.Address = CurDriveAdd
                        ' Description example: address 5 and type LANRALOR give
                        ' "【005】Inverter5-LANRALOR". The removal handlers find combo entries by
                        ' this text, so it must stay unique per address.
                        NewDrive.Desc = "【" & CurDriveAdd.ToString("D3") & "】" & "Inverter" & CStr(CurDriveAdd) & "-" & ModelName
                        NewDrive.Power = DrivePower
                        ' The port settings in use during the search are copied into each drive
                        ' record, so every drive found in one search carries the same comms
                        ' settings.
                        NewDrive.CommsIdx = SerialPort.PortName
                        NewDrive.baud = SerialPort.BaudRate
                        NewDrive.Parity = SerialPort.Parity
                        NewDrive.StopBits = SerialPort.StopBits
                        NewDrive.Para = ParaArray
                        NewDrive.Status = StatusArray

                        DriveCount = DriveCount + 1

                        ' Drive() is indexed by the bus address, so a later search that finds the
                        ' same address overwrites the earlier record.
                        Drive(CurDriveAdd) = NewDrive

                        'Add the node to the current tree
                        NewNode = New TreeNode(NewDrive.Desc & ":" & StatusInfo)
                        ' Example: address 5 gives the drive node name "Drive5", and its group 3
                        ' becomes "Drive5M3". The group's Tag holds "3" as a string, which the
                        ' double-click handler converts with CShort.
                        NewNode.Name = "Drive" & CStr(CurDriveAdd)
                        NewNode.Tag = NewDrive
                        TreeView_DriveList.Nodes(0).Nodes.Add(NewNode)
                        ComboBox_MonitorDrive1.Items.Add(NewDrive.Desc)
                        ComboBox_ControlDriveAddress.Items.Add(NewDrive.Desc)

                        ' One group node is added for each name up to the first empty entry in
                        ' KE300GroupName. The names must therefore end with an empty string inside
                        ' the array's bounds; otherwise the index runs past the end and the search
                        ' stops in the catch.
                        Do While KE300GroupName(LastNodeIdx) <> ""
                            NewGroup = New TreeNode(KE300GroupName(LastNodeIdx))
                            NewGroup.Name = NewNode.Name & "M" & LastNodeIdx
                            NewGroup.Tag = CStr(LastNodeIdx)
                            NewGroup.SelectedImageIndex = 0
                            NewGroup.ImageIndex = 0
                            ' LastNode is the drive node added just above, so the groups go under
                            ' the drive they belong to.
                            TreeView_DriveList.Nodes(0).LastNode.Nodes.Add(NewGroup)
                            LastNodeIdx = LastNodeIdx + 1

                        Loop
                        ' The counter goes back to 0 so the next drive's groups are built from the
                        ' first name again.
                        LastNodeIdx = 0

                End Select

nextinv:
                ' Every address, including those skipped by GoTo, waits 30 ms before the next
                ' read.
                Delayms(30)
            Next

            Dialog_Progress.Close()
            ' The earlier timer state is restored here; when drives are found it is switched on
            ' anyway once the first group has been loaded.
            Timer_ReadStatus.Enabled = TimerState

            If DriveCount = 0 Then
                MessageBox.Show("Failed to detect the inverter! " & vbCrLf _
                            & "Please check the communication cable or make sure the communication setting is correct." _
                            , "Connected Inverter【0】", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' With no drives found, the control combo loses its "All" entry too, and the
                ' list and labels of the drives searched before are cleared; monitoring is set
                ' to 【None】, which blanks the status values and stops reading them.
                ComboBox_ControlDriveAddress.Items.Clear()
                ComboBox_MonitorDrive1.SelectedIndex = 0
                TreeView_DriveList.Nodes(0).Text = "Connected Inverter【0】"
                ListView_Parameters.Items.Clear()
                ListView_CurrentDrive.Items(0).Text = "【000】Inverter0:Disconnected"
                ToolStripStatusLabel_CurrentDrive.Text = "【000】Inverter0:Disconnected"
                ToolStripButton_SelectStatusItem.Enabled = False
                Exit Sub
            Else
                MessageBox.Show(CStr(DriveCount) & " inverter(s) have been detected." & _
                                 vbCrLf & "P0 Group parameters of the first inverter will be automatically displayed in the parameters list." & vbCrLf _
                                 & "You can click on the inverter or function group icon on the left side to display the other parameters." _
                            , "Connected Inverter【" & CStr(DriveCount) & "】", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ToolStripButton_SelectStatusItem.Enabled = True
                ' The root text shows the number of drives found, for example "Connected
                ' Inverter【3】".
                TreeView_DriveList.Nodes(0).Text = "Connected Inverter【" & DriveCount.ToString("D") & "】"

                'Expand the node and load the first node
                TreeView_DriveList.CollapseAll()
                If TreeView_DriveList.Nodes(0).Nodes.Count > 0 Then

                    ' The first group of the first drive is selected and shown; the success
                    ' message calls it P0. The drive node's text, which is the description plus
                    ' ":Healthy" or ":Fault", becomes the current-drive label.
                    TreeView_DriveList.SelectedNode = TreeView_DriveList.Nodes(0).FirstNode.FirstNode
                    CurrentDrive = CType(TreeView_DriveList.Nodes(0).FirstNode.Tag, DriveType)
                    ListView_CurrentDrive.Items(0).Text = TreeView_DriveList.SelectedNode.Parent.Text
                    ToolStripStatusLabel_CurrentDrive.Text = ListView_CurrentDrive.Items(0).Text
                    TreeView_DriveList.Nodes(0).FirstNode.FirstNode.ImageIndex = 1
                    TreeView_DriveList.Nodes(0).FirstNode.FirstNode.SelectedImageIndex = 1

                    ' Index 1 in the monitor combo is the first drive found, because index 0 is
                    ' 【None】. Index 0 in the control combo is 【000】All.
                    ComboBox_MonitorDrive1.SelectedIndex = 1
                    ComboBox_ControlDriveAddress.SelectedIndex = 0


                    ListView_Parameters.BeginUpdate()

                    ' Forced: a search before this one may have left the same group shown, or the
                    ' list emptied by a removal.
                    ShowFuncCodeList(CType(TreeView_DriveList.Nodes(0).FirstNode.Tag, DriveType), _
                                     CType(TreeView_DriveList.Nodes(0).FirstNode.FirstNode.Tag, Short), True)

                    RefreshValues(True)

                    ListView_Parameters.EndUpdate()
                    ' Polling is switched on once the first drive's group is shown, even if it was
                    ' off before the search.
                    Timer_ReadStatus.Enabled = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ErrorLog.WriteLog(ex)
            Timer_ReadStatus.Enabled = TimerState
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected drive node and its entries in both combos. The selected node must be a
    ''' drive node, whose Tag is a DriveType; this button is enabled only after a level-1 node is
    ''' clicked. The context menu's "Remove this inverter" branch repeats these steps, so a change
    ''' to one must be made in the other.
    ''' </summary>
    Private Sub ToolStripButton_RemoveDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_RemoveDrive.Click
        Dim TheDrive As DriveType
        Dim FoundPos As Integer
        Try

            TheDrive = CType(TreeView_DriveList.SelectedNode.Tag, DriveType)

            FoundPos = ComboBox_ControlDriveAddress.FindString(TheDrive.Desc)

            ' Before an entry is removed, a combo that has it selected is moved to index 0, so
            ' neither combo is left selecting a drive that is gone.
            If ComboBox_ControlDriveAddress.SelectedIndex = FoundPos Then
                ComboBox_ControlDriveAddress.SelectedIndex = 0
            End If

            ComboBox_ControlDriveAddress.Items.RemoveAt(FoundPos)

            FoundPos = ComboBox_MonitorDrive1.FindString(TheDrive.Desc)
            If ComboBox_MonitorDrive1.SelectedIndex = FoundPos Then
                ComboBox_MonitorDrive1.SelectedIndex = 0
                ListView_RunStatus.Items.Clear()
            End If
            ComboBox_MonitorDrive1.Items.RemoveAt(FoundPos)

            ' The parameter list and labels are cleared only when the removed drive is the one
            ' whose parameters are shown, matched by bus address.
            If TheDrive.Address = CurrentDrive.Address Then

                ListView_Parameters.Items.Clear()
                ListView_CurrentDrive.Items(0).Text = "【000】Inverter0:Disconnected"
                ToolStripStatusLabel_CurrentDrive.Text = "【000】Inverter0:Disconnected"
            End If

            TreeView_DriveList.SelectedNode.Remove()

            DriveCount = DriveCount - 1
            TreeView_DriveList.Nodes(0).Text = "Connected Inverter【" & DriveCount.ToString("D") & "】"

            ' When the last drive goes, both combos are emptied completely, 【None】 and 【000】All
            ' included, and status polling stops.
            If DriveCount = 0 Then
                ListView_Parameters.Items.Clear()
                ComboBox_ControlDriveAddress.Items.Clear()
                ComboBox_MonitorDrive1.Items.Clear()
                Timer_ReadStatus.Enabled = False
                ListView_RunStatus.Items.Clear()

                ListView_CurrentDrive.Items(0).Text = "【000】Inverter0:Disconnected"
                ToolStripStatusLabel_CurrentDrive.Text = "【000】Inverter0:Disconnected"
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ErrorLog.WriteLog(ex)

        End Try

    End Sub

    Private Sub ToolStripButton_SelectStatusItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_SelectStatusItem.Click
        Try
            ' The status timer is stopped while the modal dialog is open and then returns to its
            ' earlier state.
            Dim bResume As Boolean = Timer_ReadStatus.Enabled
            Timer_ReadStatus.Stop()
            Dialog_MonitorSet.ShowDialog()
            Timer_ReadStatus.Enabled = bResume
        Catch ex As Exception

            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ErrorLog.WriteLog(ex)

        End Try

    End Sub

    ' Shown while online: switches to offline
    Private Sub ToolStripButton_Online_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Online.Click
        ToolStripMenuItem_Offline.PerformClick()
    End Sub

    ' Shown while offline: switches to online
    Private Sub ToolStripButton_Offline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Offline.Click
        ToolStripMenuItem_Online.PerformClick()
    End Sub

    Private Sub ToolStripButton_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Help.Click
        Try
            ' sWorkPath is joined directly to the file name, so it must end with a path separator.
            ' OpenDocument hands the file to the desktop's opener; only an opener that cannot be
            ' started is reported by the catch below.
            OpenDocument(sWorkPath & "MIC V6.0 User Guide.pdf")

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ErrorLog.WriteLog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Icon 0 marks a collapsed node and icon 1 an expanded one; the double-click handler uses the
    ''' same two icons to mark which group is shown.
    ''' </summary>
    Private Sub TreeView_DriveList_AfterCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_DriveList.AfterCollapse
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    Private Sub TreeView_DriveList_AfterExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_DriveList.AfterExpand
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub
    ''' <summary>
    ''' Shows the parameters of a double-clicked group node and, when the program is online or
    ''' agrees to go online, reads their current values from the drive. The context menu's "Refresh
    ''' This Function Group" also enters here with the selected node.
    ''' </summary>
    Private Sub TreeView_DriveList_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView_DriveList.NodeMouseDoubleClick
        Dim ConfirmResponse As DialogResult
        Try

            ' Levels are 0 for the root, 1 for a drive and 2 for a group, so only group nodes go
            ' further.
            If e.Node.Level < 2 Then Exit Sub

            ' While the search's progress dialog is open, double-clicks are ignored so the tree is
            ' not used while it is being rebuilt.
            If Dialog_Progress.Visible = True Then Exit Sub

            TreeView_DriveList.CollapseAll()

            TreeView_DriveList.SelectedNode = e.Node

            e.Node.ImageIndex = 1
            e.Node.SelectedImageIndex = 1
            ' LastNodeIdx here is the form-level index of the group shown last, not the local of
            ' the search handler. The sibling at that index under the clicked group's drive is set
            ' back to icon 0 before the index is updated; for example, going from group 2 to group
            ' 5 resets node 2 and stores 5.
            e.Node.Parent.Nodes(LastNodeIdx).ImageIndex = 0
            e.Node.Parent.Nodes(LastNodeIdx).SelectedImageIndex = 0

            LastNodeIdx = CShort(e.Node.Index)

            ' The drive record comes from the parent node's Tag, and the group number from the
            ' clicked node's string Tag.
            CurrentDrive = CType(e.Node.Parent.Tag, DriveType)
            ListView_CurrentDrive.Items(0).Text = e.Node.Parent.Text
            ToolStripStatusLabel_CurrentDrive.Text = ListView_CurrentDrive.Items(0).Text

            ' The list is rebuilt with the "show different" filter switched off.
            ToolStripMenuItem_ShowDifferent.Checked = False
            ListView_Parameters.BeginUpdate()

            ' Forced: the same group number of another drive, or a list emptied by a removal,
            ' must be rebuilt too.
            ShowFuncCodeList(CType(e.Node.Parent.Tag, DriveType), CShort(e.Node.Tag), True)

            ' Values are read only when the drive belongs to the first top-level node. Otherwise
            ' only the group's list from the parameter table is shown.
            If e.Node.Parent.Parent.Index = 0 Then
                If IsOffline Then
                    ConfirmResponse = MessageBox.Show("In order to perform this action, the program needs to switch to 【Online】." _
                                 & vbCrLf & "OK to proceed?" & vbCrLf _
                                 & vbCrLf & "Click on 【Yes】 to refresh the current value of this function group." _
                                 & vbCrLf & "Click on 【No】 to view the detailed information of the parameters" _
                                 , "【Offline】", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    ' Answering No leaves the program offline with just the parameter list shown;
                    ' Yes reads values only after the comms dialog returns OK and SetOnline
                    ' succeeds.
                    If ConfirmResponse = DialogResult.Yes Then

                        Dialog_CommsSetting.ShowDialog()

                        If Dialog_CommsSetting.DialogResult = Windows.Forms.DialogResult.OK Then

                            'Set to Online
                            If SetOnline(True) = False Then
                                SetOnline(False)
                            Else

                                RefreshValues(True)
                            End If
                        End If
                    End If
                Else

                    RefreshValues(True)
                End If
            End If

            ListView_Parameters.EndUpdate()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A click of either button selects the node first, so the remove actions and the context menu
    ''' act on the node under the mouse.
    ''' </summary>
    Private Sub TreeView_DriveList_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView_DriveList.NodeMouseClick
        Try
            If Dialog_Progress.Visible = True Then Exit Sub

            TreeView_DriveList.SelectedNode = e.Node
            ' Removal is offered only for drive nodes (level 1). The count check means at least
            ' one drive is listed.
            If e.Node.Level = 1 And TreeView_DriveList.Nodes(0).Nodes.Count > 0 Then
                ToolStripButton_RemoveDrive.Enabled = True
                ToolStripMenuItem_RemoveDrive.Enabled = True
            Else
                ToolStripButton_RemoveDrive.Enabled = False
                ToolStripMenuItem_RemoveDrive.Enabled = False
            End If

            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                ' The context menu is rebuilt on every right-click to suit the node's level. A "-"
                ' entry is added as a separator. The item texts are matched exactly in
                ' ContextMenuStrip_DriveList_ItemClicked, so any rename must be made in both
                ' places.
                ContextMenuStrip_DriveList.Items.Clear()
                If e.Node.Level = 0 Then
                    ContextMenuStrip_DriveList.Items.Add("Search Connected Inverter")
                    ContextMenuStrip_DriveList.Items.Add("-")
                    ContextMenuStrip_DriveList.Items.Add("Remove All Inverters")
                ElseIf e.Node.Level = 1 Then
                    ContextMenuStrip_DriveList.Items.Add("Remove this inverter")
                    ContextMenuStrip_DriveList.Items.Add("-")
                    ContextMenuStrip_DriveList.Items.Add("Upload Parameters From Inverter")
                    ContextMenuStrip_DriveList.Items.Add("Download Parameters To Inverter")
                ElseIf e.Node.Level = 2 Then
                    ContextMenuStrip_DriveList.Items.Add("Refresh This Function Group")
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ErrorLog.WriteLog(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Carries out a context-menu choice by comparing the clicked item's text with the texts added
    ''' in TreeView_DriveList_NodeMouseClick.
    ''' </summary>
    Private Sub ContextMenuStrip_DriveList_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip_DriveList.ItemClicked
        Dim TheDrive As DriveType
        Dim FoundPos As Integer
        Dim SubitemText As String

        Try
            SubitemText = e.ClickedItem.Text

            ' Removing all drives clears the tree and the parameter list and stops polling. Unlike
            ' the last single removal, it puts 【None】 back into the monitor combo, but it leaves
            ' the control combo empty.
            If SubitemText = "Remove All Inverters" Then
                TreeView_DriveList.Nodes(0).Nodes.Clear()
                DriveCount = 0
                TreeView_DriveList.Nodes(0).Text = "Connected Inverter【" & DriveCount.ToString("D") & "】"

                ListView_Parameters.Items.Clear()
                ComboBox_ControlDriveAddress.Items.Clear()
                ComboBox_MonitorDrive1.Items.Clear()
                ComboBox_MonitorDrive1.Items.Add("【None】")
                Timer_ReadStatus.Enabled = False
                ListView_RunStatus.Items.Clear()
                ListView_CurrentDrive.Items(0).Text = "【000】Inverter0:Disconnected"
                ToolStripStatusLabel_CurrentDrive.Text = "【000】Inverter0:Disconnected"
                Exit Sub

            ElseIf SubitemText = "Search Connected Inverter" Then
                ' The search is run by calling the toolbar handler directly, so it follows the
                ' same online prompt and list rebuild.
                ToolStripButton_AddDrive_Click(ToolStripButton_AddDrive, New System.EventArgs)

            ElseIf SubitemText = "Remove this inverter" Then


                ' The same steps as ToolStripButton_RemoveDrive_Click. The selected node is the
                ' drive that was right-clicked, because the click handler selected it before the
                ' menu appeared.
                TheDrive = CType(TreeView_DriveList.SelectedNode.Tag, DriveType)

                FoundPos = ComboBox_ControlDriveAddress.FindString(TheDrive.Desc)

                If ComboBox_ControlDriveAddress.SelectedIndex = FoundPos Then
                    ComboBox_ControlDriveAddress.SelectedIndex = 0
                End If

                ComboBox_ControlDriveAddress.Items.RemoveAt(FoundPos)

                FoundPos = ComboBox_MonitorDrive1.FindString(TheDrive.Desc)
                If ComboBox_MonitorDrive1.SelectedIndex = FoundPos Then
                    ComboBox_MonitorDrive1.SelectedIndex = 0
                    ListView_RunStatus.Items.Clear()
                End If
                ComboBox_MonitorDrive1.Items.RemoveAt(FoundPos)

                If TheDrive.Address = CurrentDrive.Address Then

                    ListView_Parameters.Items.Clear()
                    ListView_CurrentDrive.Items(0).Text = "【000】Inverter0:Disconnected"
                    ToolStripStatusLabel_CurrentDrive.Text = "【000】Inverter0:Disconnected"
                End If

                TreeView_DriveList.SelectedNode.Remove()

                DriveCount = DriveCount - 1
                TreeView_DriveList.Nodes(0).Text = "Connected Inverter【" & DriveCount.ToString("D") & "】"

                If DriveCount = 0 Then
                    ListView_Parameters.Items.Clear()
                    ComboBox_ControlDriveAddress.Items.Clear()
                    ComboBox_MonitorDrive1.Items.Clear()
                    Timer_ReadStatus.Enabled = False
                    ListView_RunStatus.Items.Clear()

                    ListView_CurrentDrive.Items(0).Text = "【000】Inverter0:Disconnected"
                    ToolStripStatusLabel_CurrentDrive.Text = "【000】Inverter0:Disconnected"
                End If

            ElseIf SubitemText = "Upload Parameters From Inverter" Then
                Exit Sub

            ElseIf SubitemText = "Download Parameters To Inverter" Then

                Exit Sub

            ElseIf SubitemText = "Refresh This Function Group" Then
                ' This item is offered only on group nodes, so the selected node passed here is a
                ' level-2 node. A left-button double-click event is built for it so the refresh
                ' follows the same path as a real double-click.
                TreeView_DriveList_NodeMouseDoubleClick(TreeView_DriveList, New TreeNodeMouseClickEventArgs(TreeView_DriveList.SelectedNode, MouseButtons.Left, 2, 1, 1))
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ErrorLog.WriteLog(ex)
        End Try

    End Sub
#End Region

End Class
