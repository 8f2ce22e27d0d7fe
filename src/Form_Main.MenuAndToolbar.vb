' Handles the main window's menu and toolbar commands for a serial inverter tool. Load fixes the
' thread culture and fills shared state: the parameter group names, the default serial settings
' and a broadcast drive at index 0. Closing stops polling, marks the link offline and closes the
' port. Each command that opens a modal dialog saves Timer_ReadStatus.Enabled, turns it off, shows
' the dialog and then puts the saved value back, so the status timer stays off while the dialog is
' up and returns to its earlier state afterwards. Online and Comms changes go through SetOnline
' and fall back to SetOnline(False) when going online fails.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Threading
Imports System.IO.Ports

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " Form Events "
    Private Sub Form_Main_Load( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' With the en-US culture, numbers format and parse with a "." decimal point whatever
            ' the system locale is. It is set before InitVars runs, so anything formatted there
            ' already uses it.
            Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            InitVars()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The error is logged only after the user closes the message box.
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub Form_Main_FormClosing( _
                ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' Polling is turned off and IsOffline is set before the port closes, so code that
            ' checks the flag from here on sees the link as down.
            Timer_ReadStatus.Enabled = False
            IsOffline = True
            If SerialPort.IsOpen Then
                Call SerialPort.Close()
            End If
            ' Holds the close for 1000 ms after the port is released.
            Call Delayms(1000)
        Catch ex As Exception
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the shared defaults once, from Load. If a step throws, every assignment after it is
    ''' skipped and the error is shown and logged.
    ''' </summary>
    Private Sub InitVars()

        Try
            'Init KE300GroupName to english
            KE300GroupName(0) = "P0 - Basic function group"
            ' The array is filled from index 0 to 14, one entry per parameter group, and the index
            ' matches the group's position in the list.
            KE300GroupName(1) = "P1 - Motor parameter group"
            KE300GroupName(2) = "P2 - Vector control parameter group"
            KE300GroupName(3) = "P3 - V/F control parameter group"
            KE300GroupName(4) = "P4 - Input terminal  group"
            KE300GroupName(5) = "P5 - Output terminal group"
            KE300GroupName(6) = "P6 - Start and stop control parameter group"
            KE300GroupName(7) = "P7 - HMI group"
            KE300GroupName(8) = "P8 - Enhanced Function group"
            KE300GroupName(9) = "P9 - Fault and protection group"
            KE300GroupName(10) = "PA - PID function group"
            KE300GroupName(11) = "Pb - Wobble frequency,fixed length,counting parameter group"
            KE300GroupName(12) = "PC - Multi-step command and smiple PLC group"
            KE300GroupName(13) = "Pd - Communication group"
            KE300GroupName(14) = "PE - Reserved parameter group"

            ' Mode and communication priority start at fixed values, with priority set to idle.
            ' The default link is COM1 at 9600 baud, with no parity and two stop bits.
            nCurrentMode = 2
            nCommPriority = nCommPriority_Idle
            bJustStartup = True
            bCOMMNeedInit = False
            CurrentCommsIdx = "COM1"
            CurrentBaud = 9600
            CurrentParity = Ports.Parity.None
            CurrentStopBits = Ports.StopBits.Two
            WriteToRAM = False

            ' Index 0 is the broadcast entry at address 0. It copies its serial settings from
            ' SerialPort's current properties, not from the Current* values set just above.
            Drive(0) = New DriveType
            With Drive(0)
                .Name = "All"
                .Type = "LANRALOR & KE600"
                .Address = 0
                .Desc = "【000】All"
                .CommsIdx = SerialPort.PortName
                .baud = SerialPort.BaudRate
                .Parity = SerialPort.Parity
                .StopBits = SerialPort.StopBits
            End With

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

#End Region

#Region " Main Menu - File "
    Private Sub ToolStripMenuItem_Open_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Open.Click

        Try
            Dim bResume As Boolean
            bResume = Me.Timer_ReadStatus.Enabled
            Me.Timer_ReadStatus.Enabled = False
            Dialog_Download.ListView_Parameters.Items.Clear()
            ' Unlike the toolbar Open button, this runs the download dialog's file-open handler
            ' as the dialog opens, once its Load has emptied the list, so the file is picked first.
            Me.BeginInvoke(New EventHandler(AddressOf Dialog_Download.Button_OpenFile_Click), Dialog_Download.Button_OpenFile, New EventArgs)
            Dialog_Download.Text = "Open Parameter File"
            Dialog_Download.ShowDialog()
            ' The saved flag is put back only after the modal dialog closes. If polling was off
            ' before, it stays off.
            Me.Timer_ReadStatus.Enabled = bResume

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub ToolStripMenuItem_Exit_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Exit.Click

        ' Close raises FormClosing, so the port shutdown and the delay run first. End then stops
        ' the process at once.
        Me.Close()
        End
    End Sub
#End Region

#Region " Main Menu - Edit "
    Private Sub ToolStripMenuItem_Online_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Online.Click
        Try

            ' The item acts only while it is unchecked, so clicking it when already online does
            ' nothing. The check is set before the dialog opens and is undone if the dialog is
            ' cancelled.
            If Me.ToolStripMenuItem_Online.CheckState = CheckState.Unchecked Then
                Me.ToolStripMenuItem_Online.Checked = True
                Dialog_CommsSetting.ShowDialog()

                ' The dialog's DialogResult property still holds the result that ShowDialog
                ' returned.
                If Dialog_CommsSetting.DialogResult = Windows.Forms.DialogResult.OK Then
                    Me.ToolStripMenuItem_Offline.Checked = False
                    Me.ToolStripButton_Online.Visible = True

                    Me.ToolStripButton_Offline.Visible = False
                    IsOffline = False
                    ' SetOnline(False) runs only when the attempt to go online returns False.
                    If SetOnline(True) = False Then SetOnline(False)
                Else
                    Me.ToolStripMenuItem_Online.Checked = False
                    Me.ToolStripMenuItem_Offline.Checked = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub ToolStripMenuItem_Offline_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Offline.Click

        Try
            ' Mirrors the Online handler. It acts only when Offline is unchecked, and it marks the
            ' link offline before SetOnline(False) runs.
            If Me.ToolStripMenuItem_Offline.CheckState = CheckState.Unchecked Then
                Me.ToolStripMenuItem_Offline.Checked = True
                Me.ToolStripMenuItem_Online.Checked = False
                Me.ToolStripButton_Offline.Visible = True
                Me.ToolStripButton_Online.Visible = False
                IsOffline = True
                Call SetOnline(False)
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub ToolStripMenuItem_Comms_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Comms.Click

        ' New settings are applied straight away only while online, by reconnecting through
        ' SetOnline. When offline, nothing more happens here.
        If Dialog_CommsSetting.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If IsOffline = False Then
                If SetOnline(True) = False Then SetOnline(False)
            End If
        End If
    End Sub

#End Region

#Region " Main Menu - Operate "
    Private Sub ToolStripMenuItem_AddDrive_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_AddDrive.Click

        ' The menu item and the toolbar button share one code path by simulating the button's
        ' click.
        ToolStripButton_AddDrive.PerformClick()
    End Sub

    Private Sub ToolStripMenuItem_RemoveDrive_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_RemoveDrive.Click

        Try
            Dim idx As Integer
            Dim Drv As DriveType

            ' Only level-1 nodes, the children of the root count node, are drives, and each one
            ' carries its DriveType in Tag. Selecting the root node does nothing.
            If TreeView_DriveList.SelectedNode.Level = 1 Then
                Drv = TreeView_DriveList.SelectedNode.Tag
                ' FindString returns the first item whose text starts with Desc, ignoring case. If
                ' that item is selected, the selection moves to index 0 before the item is
                ' removed.
                idx = Me.ComboBox_ControlDriveAddress.FindString(Drv.Desc)
                If Me.ComboBox_ControlDriveAddress.SelectedIndex = idx Then
                    Me.ComboBox_ControlDriveAddress.SelectedIndex = 0
                End If
                Me.ComboBox_ControlDriveAddress.Items.RemoveAt(idx)
                ' The monitor combo is handled the same way. Its run-status view is also cleared,
                ' because that view was showing the drive being removed.
                idx = Me.ComboBox_MonitorDrive1.FindString(Drv.Desc)
                If Me.ComboBox_MonitorDrive1.SelectedIndex = idx Then
                    Me.ComboBox_MonitorDrive1.SelectedIndex = 0
                    Me.ListView_RunStatus.Items.Clear()
                End If
                Me.ComboBox_MonitorDrive1.Items.RemoveAt(idx)

                ' When the removed drive is the current one, its parameters are cleared and both
                ' current-drive labels are reset to the disconnected text.
                If Drv.Address = Module_VarDeclaration.CurrentDrive.Address Then
                    Me.ListView_Parameters.Items.Clear()
                    Me.ListView_CurrentDrive.Items(0).Text = "【000】Inverter0:Disconnected"
                    Me.ToolStripStatusLabel_CurrentDrive.Text = "【000】Inverter0:Disconnected"
                End If
                TreeView_DriveList.SelectedNode.Remove()
                ' The root caption is rebuilt from the new count. For example, with 3 drives
                ' connected, removing one shows "Connected Inverter【2】".
                DriveCount -= 1
                Me.TreeView_DriveList.Nodes(0).Text = "Connected Inverter【" & DriveCount.ToString("D") & "】"

                ' When the last drive goes, both combos are emptied entirely and polling stops,
                ' because there is nothing left to read.
                If Module_VarDeclaration.DriveCount = 0 Then
                    Me.ListView_Parameters.Items.Clear()
                    Me.ComboBox_ControlDriveAddress.Items.Clear()
                    Me.ComboBox_MonitorDrive1.Items.Clear()
                    Me.Timer_ReadStatus.Enabled = False
                    Me.ListView_RunStatus.Items.Clear()
                    Me.ListView_CurrentDrive.Items(0).Text = "【000】Inverter0:Disconnected"
                    Me.ToolStripStatusLabel_CurrentDrive.Text = "【000】Inverter0:Disconnected"
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same timer save, disable and restore pattern around the upload dialog.
    ''' </summary>
    Private Sub ToolStripMenuItem_Upload_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Upload.Click

        Try
            Dim bResume As Boolean
            bResume = Me.Timer_ReadStatus.Enabled
            Me.Timer_ReadStatus.Enabled = False
            Dialog_Upload.ShowDialog()
            Me.Timer_ReadStatus.Enabled = bResume

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the dialog's list and sets its title before it opens, so the same dialog serves both
    ''' Open and Download.
    ''' </summary>
    Private Sub ToolStripMenuItem_Download_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Download.Click
        Try
            Dim bResume As Boolean
            bResume = Me.Timer_ReadStatus.Enabled
            Me.Timer_ReadStatus.Enabled = False
            Dialog_Download.ListView_Parameters.Items.Clear()
            Dialog_Download.Text = "Download Parameters To Inverter"
            Dialog_Download.ShowDialog()
            Me.Timer_ReadStatus.Enabled = bResume

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub ToolStripMenuItem_Option_Click( _
                ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Option.Click

    End Sub

    ''' <summary>
    ''' Does nothing when the monitor combo is at index 0 or shows empty text, so the dialog only
    ''' opens for a specific drive.
    ''' </summary>
    Private Sub ToolStripMenuItem_MonitorPara_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_MonitorPara.Click

        Try
            If ((ComboBox_MonitorDrive1.SelectedIndex = 0) Or
                (ComboBox_MonitorDrive1.Text = "")) Then
                Exit Sub
            End If
            ' Polling pauses while the dialog is open and returns to its earlier state, as in the
            ' upload and download handlers.
            Dim bResume As Boolean = Me.Timer_ReadStatus.Enabled
            ' Stop() has the same effect as setting Enabled to False.
            Me.Timer_ReadStatus.Stop()
            Dialog_MonitorSet.ShowDialog()

            Me.Timer_ReadStatus.Enabled = bResume

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub
#End Region

#Region " Main Menu - View "
    ''' <summary>
    ''' An Unchecked state hides the toolbar. Checked or Indeterminate shows it.
    ''' </summary>
    Private Sub ToolStripMenuItem_Toolbar_CheckedChanged( _
                ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem_Toolbar.CheckedChanged

        If ToolStripMenuItem_Toolbar.CheckState = CheckState.Unchecked Then
            Me.ToolStrip_Toolbar.Visible = False
        Else
            Me.ToolStrip_Toolbar.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same toggle pattern, applied to the status bar.
    ''' </summary>
    Private Sub ToolStripMenuItem_Statusbar_CheckedChanged( _
                ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem_Statusbar.CheckedChanged

        If ToolStripMenuItem_Statusbar.CheckState = CheckState.Unchecked Then
            Me.StatusStrip_Statusbar.Visible = False
        Else
            Me.StatusStrip_Statusbar.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The control bar is SplitContainer1's second panel. Collapsing it gives the space to the
    ''' first panel.
    ''' </summary>
    Private Sub ToolStripMenuItem_ControlBar_CheckedChanged(sender As Object, e As EventArgs) Handles ToolStripMenuItem_ControlBar.CheckedChanged
        If ToolStripMenuItem_ControlBar.CheckState = CheckState.Unchecked Then
            Me.SplitContainer1.Panel2Collapsed = True
        Else
            Me.SplitContainer1.Panel2Collapsed = False
        End If
    End Sub


    ''' <summary>
    ''' Run status is SplitContainer3's second panel, next to the parameter list.
    ''' </summary>
    Private Sub ToolStripMenuItem_RunStatus_CheckedChanged(sender As Object, e As EventArgs) Handles ToolStripMenuItem_RunStatus.CheckedChanged
        If ToolStripMenuItem_RunStatus.CheckState = CheckState.Unchecked Then
            Me.SplitContainer3.Panel2Collapsed = True
        Else
            Me.SplitContainer3.Panel2Collapsed = False
        End If
    End Sub

    ''' <summary>
    ''' The drive tree is SplitContainer2's first panel.
    ''' </summary>
    Private Sub ToolStripMenuItem_DriveList_CheckedChanged(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DriveList.CheckedChanged
        If ToolStripMenuItem_DriveList.CheckState = CheckState.Unchecked Then
            Me.SplitContainer2.Panel1Collapsed = True
        Else
            Me.SplitContainer2.Panel1Collapsed = False
        End If
    End Sub

    ''' <summary>
    ''' SplitContainer3 holds both the parameter list and run status. A SplitContainer cannot keep
    ''' both panels collapsed, so collapsing one re-expands the other. The list's width is kept
    ''' while it is hidden: Mono's SplitContainer does not keep its splitter then.
    ''' </summary>
    Dim ParaListWidth As Integer
    ''' <summary>
    ''' The width is saved before the panel collapses. On restore it is applied only if it is
    ''' greater than 0, so showing the panel before it was ever hidden leaves the splitter alone.
    ''' For example, a splitter at 420 when the panel is hidden comes back at 420.
    ''' </summary>
    Private Sub ToolStripMenuItem_ParaList_CheckedChanged(sender As Object, e As EventArgs) Handles ToolStripMenuItem_ParaList.CheckedChanged
        If ToolStripMenuItem_ParaList.CheckState = CheckState.Unchecked Then
            ParaListWidth = Me.SplitContainer3.SplitterDistance
            Me.SplitContainer3.Panel1Collapsed = True
        Else
            Me.SplitContainer3.Panel1Collapsed = False
            If ParaListWidth > 0 Then Me.SplitContainer3.SplitterDistance = ParaListWidth
        End If
    End Sub

#End Region

#Region " Main Menu - Help "
    ''' <summary>
    ''' Builds the path by joining sWorkPath and the file name directly, so sWorkPath must end with
    ''' a separator. Unlike the other help items, it calls Process.Start without OpenDocument.
    ''' </summary>
    Private Sub ToolStripMenuItem_SoftwareHelp_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Dim filespec As String = sWorkPath & "MIC V6.0 User Guide.pdf"
            Call Process.Start(filespec)

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Goes through OpenDocument so the manual also opens on Unix. On Windows a missing file throws
    ''' and is reported by the Catch. With xdg-open, the opener itself starts, so a missing file is
    ''' not reported here.
    ''' </summary>
    Private Sub ToolStripMenuItem_UserGuide_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_UserGuide.Click
        Try
            Dim filespec As String = sWorkPath & "LANRALOR User's Manual.pdf"
            Call OpenDocument(filespec)

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub ToolStripMenuItem_Web_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Web.Click

        Try
            ' OpenDocument passes the address to the desktop's opener, which opens it with the
            ' default handler. Only an opener that cannot be started reaches the Catch.
            Call OpenDocument("www.ixmeria.com")
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub ToolStripMenuItem_About_Click( _
                ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_About.Click

        ' Opens modally and leaves the status timer as it is.
        AboutBox.ShowDialog()

    End Sub

    ' Hands a document or a web address to the desktop's opener: the shell on Windows, xdg-open
    ' elsewhere, where Mono's shell execute does not reach it. xdg-open takes a path with "/"
    ' separators and an address with its scheme.
    Private Sub OpenDocument(ByVal target As String)
        ' On Unix, backslashes become slashes and the target is wrapped in double quotes so a path
        ' with spaces reaches xdg-open as one argument. For example, "docs\My Guide.pdf" is passed
        ' as "docs/My Guide.pdf".
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            If target.StartsWith("www.") Then target = "http://" & target
            Process.Start("xdg-open", Chr(34) & target.Replace("\", "/") & Chr(34))
        Else
            ' On Windows, Process.Start hands the path or address to the shell's default handler.
            Process.Start(target)
        End If
    End Sub
#End Region

#Region " Toolbar "
    ''' <summary>
    ''' Same setup as the menu's Open, but no file-open handler is queued, so the dialog opens
    ''' without the file picker appearing first.
    ''' </summary>
    Private Sub ToolStripButton_Open_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Open.Click
        Try
            Dim bResume As Boolean
            bResume = Me.Timer_ReadStatus.Enabled
            Me.Timer_ReadStatus.Enabled = False
            Dialog_Download.ListView_Parameters.Items.Clear()
            Dialog_Download.Text = "Open Parameter File"
            Call Dialog_Download.ShowDialog()
            Me.Timer_ReadStatus.Enabled = bResume

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Works the same as the Upload menu item, with the timer saved, disabled and restored around
    ''' the dialog.
    ''' </summary>
    Private Sub ToolStripButton_Upload_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Upload.Click
        Try
            Dim bResume As Boolean
            bResume = Me.Timer_ReadStatus.Enabled
            Me.Timer_ReadStatus.Enabled = False
            Call Dialog_Upload.ShowDialog()
            Me.Timer_ReadStatus.Enabled = bResume

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same as the Download menu item, with the same title and a cleared list.
    ''' </summary>
    Private Sub ToolStripButton_Download_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Download.Click
        Try
            Dim bResume As Boolean
            bResume = Me.Timer_ReadStatus.Enabled
            Me.Timer_ReadStatus.Enabled = False
            Dialog_Download.ListView_Parameters.Items.Clear()
            Dialog_Download.Text = "Download Parameters To Inverter"
            Dialog_Download.ShowDialog()
            Me.Timer_ReadStatus.Enabled = bResume

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same as the Comms menu item. The Try here means a failure in the dialog or in
    ''' SetOnline is shown and logged rather than escaping the handler.
    ''' </summary>
    Private Sub ToolStripButton_Comms_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Comms.Click
        Try

            If Dialog_CommsSetting.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If IsOffline = False Then
                    If SetOnline(True) = False Then SetOnline(False)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

#End Region

End Class
