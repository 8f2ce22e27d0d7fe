Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Connected Inverter【0】", -2, -2)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("[000]Inverter0:Disconnected", 0)
        Me.MenuStrip_Main = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Online = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Offline = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Comms = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_AddDrive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_RemoveDrive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Upload = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Download = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Option = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Monitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_MonitorPara = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_View = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Toolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Statusbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_DriveList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ParaList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_ControlBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_RunStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_UserGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Web = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Toolbar = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Open = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Upload = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Download = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Comms = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_AddDrive = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_RemoveDrive = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_SelectStatusItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Online = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Offline = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Help = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TreeView_DriveList = New System.Windows.Forms.TreeView()
        Me.ContextMenuStrip_DriveList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ImageList_MenuAndParaList = New System.Windows.Forms.ImageList(Me.components)
        Me.ListView_CurrentDrive = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList_Drive = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.ListView_Parameters = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip_ParaList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_ShowDifferent = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TabControl_RunStatus = New System.Windows.Forms.TabControl()
        Me.TabPage_RunStatus = New System.Windows.Forms.TabPage()
        Me.ListView_RunStatus = New System.Windows.Forms.ListView()
        Me.ColumnHeader_StatusIndex = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_StatusName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_StatusValue1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip_RunStatus = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_DeleteStatusItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_AddStatusItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_SetFlashSpeed = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ComboBox_MonitorDrive1 = New System.Windows.Forms.ComboBox()
        Me.Label_SelectMonitorDrive = New System.Windows.Forms.Label()
        Me.TabControl_CtrlPanel = New System.Windows.Forms.TabControl()
        Me.TabPage_ControlPanel = New System.Windows.Forms.TabPage()
        Me.Panel_Control = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox_RunStopControl = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_RunREV = New System.Windows.Forms.Button()
        Me.Button_StopFree = New System.Windows.Forms.Button()
        Me.Button_Reset = New System.Windows.Forms.Button()
        Me.Button_StopRamp = New System.Windows.Forms.Button()
        Me.Button_JogFWD = New System.Windows.Forms.Button()
        Me.Button_JogREV = New System.Windows.Forms.Button()
        Me.Button_RunFWD = New System.Windows.Forms.Button()
        Me.GroupBox_SetCommsValue = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox_CommsValueDesc = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_SetValue = New System.Windows.Forms.Button()
        Me.NumericUpDown_SetValue = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_CommsValueName = New System.Windows.Forms.ComboBox()
        Me.GroupBox_ControlDrive = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBox_ControlDriveAddress = New System.Windows.Forms.ComboBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Panel_Logo = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip_Statusbar = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_CurrentDrive = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_RunStopStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_AlarmText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_OnOffLineImage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_CommsSetting = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer_ReadStatus = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip_Main.SuspendLayout()
        Me.ToolStrip_Toolbar.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.ContextMenuStrip_DriveList.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.ContextMenuStrip_ParaList.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabControl_RunStatus.SuspendLayout()
        Me.TabPage_RunStatus.SuspendLayout()
        Me.ContextMenuStrip_RunStatus.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl_CtrlPanel.SuspendLayout()
        Me.TabPage_ControlPanel.SuspendLayout()
        Me.Panel_Control.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox_RunStopControl.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox_SetCommsValue.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.NumericUpDown_SetValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_ControlDrive.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.StatusStrip_Statusbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip_Main
        '
        Me.MenuStrip_Main.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_File, Me.ToolStripMenuItem_Tools, Me.ToolStripMenuItem_Monitor, Me.ToolStripMenuItem_View, Me.ToolStripMenuItem_Help})
        Me.MenuStrip_Main.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip_Main.Name = "MenuStrip_Main"
        Me.MenuStrip_Main.Size = New System.Drawing.Size(1008, 32)
        Me.MenuStrip_Main.TabIndex = 6
        Me.MenuStrip_Main.Text = "MenuStrip_Main"
        '
        'ToolStripMenuItem_File
        '
        Me.ToolStripMenuItem_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Open, Me.toolStripSeparator2, Me.ToolStripMenuItem_Exit})
        Me.ToolStripMenuItem_File.Name = "ToolStripMenuItem_File"
        Me.ToolStripMenuItem_File.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_File.Size = New System.Drawing.Size(106, 28)
        Me.ToolStripMenuItem_File.Text = "File(&F)"
        '
        'ToolStripMenuItem_Open
        '
        Me.ToolStripMenuItem_Open.Image = CType(resources.GetObject("ToolStripMenuItem_Open.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem_Open.Name = "ToolStripMenuItem_Open"
        Me.ToolStripMenuItem_Open.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_Open.Size = New System.Drawing.Size(462, 28)
        Me.ToolStripMenuItem_Open.Text = "Open Parameter File...(&O)"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(459, 6)
        '
        'ToolStripMenuItem_Exit
        '
        Me.ToolStripMenuItem_Exit.Name = "ToolStripMenuItem_Exit"
        Me.ToolStripMenuItem_Exit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_Exit.Size = New System.Drawing.Size(462, 28)
        Me.ToolStripMenuItem_Exit.Text = "Exit(&X)"
        '
        'ToolStripMenuItem_Tools
        '
        Me.ToolStripMenuItem_Tools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Online, Me.ToolStripMenuItem_Offline, Me.ToolStripSeparator13, Me.ToolStripMenuItem_Comms, Me.ToolStripSeparator12, Me.ToolStripMenuItem_AddDrive, Me.ToolStripMenuItem_RemoveDrive, Me.ToolStripSeparator10, Me.ToolStripMenuItem_Upload, Me.ToolStripMenuItem_Download, Me.ToolStripSeparator11, Me.ToolStripMenuItem_Option})
        Me.ToolStripMenuItem_Tools.Name = "ToolStripMenuItem_Tools"
        Me.ToolStripMenuItem_Tools.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_Tools.Size = New System.Drawing.Size(154, 28)
        Me.ToolStripMenuItem_Tools.Text = "Inverter(&I)"
        '
        'ToolStripMenuItem_Online
        '
        Me.ToolStripMenuItem_Online.Name = "ToolStripMenuItem_Online"
        Me.ToolStripMenuItem_Online.Size = New System.Drawing.Size(570, 28)
        Me.ToolStripMenuItem_Online.Text = "Online"
        '
        'ToolStripMenuItem_Offline
        '
        Me.ToolStripMenuItem_Offline.Checked = True
        Me.ToolStripMenuItem_Offline.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_Offline.Name = "ToolStripMenuItem_Offline"
        Me.ToolStripMenuItem_Offline.Size = New System.Drawing.Size(570, 28)
        Me.ToolStripMenuItem_Offline.Text = "Offline"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(567, 6)
        '
        'ToolStripMenuItem_Comms
        '
        Me.ToolStripMenuItem_Comms.Image = My.Resources.Resources.Setting
        Me.ToolStripMenuItem_Comms.Name = "ToolStripMenuItem_Comms"
        Me.ToolStripMenuItem_Comms.Size = New System.Drawing.Size(570, 28)
        Me.ToolStripMenuItem_Comms.Text = "Communication Settings"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(567, 6)
        '
        'ToolStripMenuItem_AddDrive
        '
        Me.ToolStripMenuItem_AddDrive.Image = My.Resources.Resources.SearchDrive
        Me.ToolStripMenuItem_AddDrive.Name = "ToolStripMenuItem_AddDrive"
        Me.ToolStripMenuItem_AddDrive.Size = New System.Drawing.Size(570, 28)
        Me.ToolStripMenuItem_AddDrive.Text = "Search Connected Inverter"
        '
        'ToolStripMenuItem_RemoveDrive
        '
        Me.ToolStripMenuItem_RemoveDrive.Image = My.Resources.Resources.delete
        Me.ToolStripMenuItem_RemoveDrive.Name = "ToolStripMenuItem_RemoveDrive"
        Me.ToolStripMenuItem_RemoveDrive.Size = New System.Drawing.Size(570, 28)
        Me.ToolStripMenuItem_RemoveDrive.Text = "Remove Inverter"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(567, 6)
        '
        'ToolStripMenuItem_Upload
        '
        Me.ToolStripMenuItem_Upload.Image = My.Resources.Resources.UpArrowShortGreen
        Me.ToolStripMenuItem_Upload.Name = "ToolStripMenuItem_Upload"
        Me.ToolStripMenuItem_Upload.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_Upload.Size = New System.Drawing.Size(570, 28)
        Me.ToolStripMenuItem_Upload.Text = "Upload Parameters From Inverter(&U)"
        Me.ToolStripMenuItem_Upload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripMenuItem_Download
        '
        Me.ToolStripMenuItem_Download.Image = My.Resources.Resources.DownArrowShortOrange
        Me.ToolStripMenuItem_Download.Name = "ToolStripMenuItem_Download"
        Me.ToolStripMenuItem_Download.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_Download.Size = New System.Drawing.Size(570, 28)
        Me.ToolStripMenuItem_Download.Text = "Download Parameters To Inverter(&D)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(567, 6)
        Me.ToolStripSeparator11.Visible = False
        '
        'ToolStripMenuItem_Option
        '
        Me.ToolStripMenuItem_Option.Name = "ToolStripMenuItem_Option"
        Me.ToolStripMenuItem_Option.Size = New System.Drawing.Size(570, 28)
        Me.ToolStripMenuItem_Option.Text = "Options(&O)"
        Me.ToolStripMenuItem_Option.Visible = False
        '
        'ToolStripMenuItem_Monitor
        '
        Me.ToolStripMenuItem_Monitor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_MonitorPara})
        Me.ToolStripMenuItem_Monitor.Name = "ToolStripMenuItem_Monitor"
        Me.ToolStripMenuItem_Monitor.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_Monitor.Size = New System.Drawing.Size(178, 28)
        Me.ToolStripMenuItem_Monitor.Text = "Monitoring(&M)"
        '
        'ToolStripMenuItem_MonitorPara
        '
        Me.ToolStripMenuItem_MonitorPara.Image = My.Resources.Resources.WatchWindow
        Me.ToolStripMenuItem_MonitorPara.Name = "ToolStripMenuItem_MonitorPara"
        Me.ToolStripMenuItem_MonitorPara.Size = New System.Drawing.Size(464, 28)
        Me.ToolStripMenuItem_MonitorPara.Text = "Custom monitoring parameter list"
        '
        'ToolStripMenuItem_View
        '
        Me.ToolStripMenuItem_View.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Toolbar, Me.ToolStripMenuItem_Statusbar, Me.toolStripSeparator3, Me.ToolStripMenuItem_DriveList, Me.ToolStripMenuItem_ParaList, Me.ToolStripSeparator21, Me.ToolStripMenuItem_ControlBar, Me.ToolStripMenuItem_RunStatus, Me.toolStripSeparator4})
        Me.ToolStripMenuItem_View.Name = "ToolStripMenuItem_View"
        Me.ToolStripMenuItem_View.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_View.Size = New System.Drawing.Size(106, 28)
        Me.ToolStripMenuItem_View.Text = "View(&V)"
        '
        'ToolStripMenuItem_Toolbar
        '
        Me.ToolStripMenuItem_Toolbar.Checked = True
        Me.ToolStripMenuItem_Toolbar.CheckOnClick = True
        Me.ToolStripMenuItem_Toolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_Toolbar.Name = "ToolStripMenuItem_Toolbar"
        Me.ToolStripMenuItem_Toolbar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_Toolbar.Size = New System.Drawing.Size(332, 28)
        Me.ToolStripMenuItem_Toolbar.Text = "Toolbar(&T)"
        '
        'ToolStripMenuItem_Statusbar
        '
        Me.ToolStripMenuItem_Statusbar.Checked = True
        Me.ToolStripMenuItem_Statusbar.CheckOnClick = True
        Me.ToolStripMenuItem_Statusbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_Statusbar.Name = "ToolStripMenuItem_Statusbar"
        Me.ToolStripMenuItem_Statusbar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_Statusbar.Size = New System.Drawing.Size(332, 28)
        Me.ToolStripMenuItem_Statusbar.Text = "Status Bar(&S)"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(329, 6)
        '
        'ToolStripMenuItem_DriveList
        '
        Me.ToolStripMenuItem_DriveList.Checked = True
        Me.ToolStripMenuItem_DriveList.CheckOnClick = True
        Me.ToolStripMenuItem_DriveList.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_DriveList.Name = "ToolStripMenuItem_DriveList"
        Me.ToolStripMenuItem_DriveList.Size = New System.Drawing.Size(332, 28)
        Me.ToolStripMenuItem_DriveList.Text = "Inverters List"
        '
        'ToolStripMenuItem_ParaList
        '
        Me.ToolStripMenuItem_ParaList.Checked = True
        Me.ToolStripMenuItem_ParaList.CheckOnClick = True
        Me.ToolStripMenuItem_ParaList.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_ParaList.Name = "ToolStripMenuItem_ParaList"
        Me.ToolStripMenuItem_ParaList.Size = New System.Drawing.Size(332, 28)
        Me.ToolStripMenuItem_ParaList.Text = "Parameters List"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(329, 6)
        '
        'ToolStripMenuItem_ControlBar
        '
        Me.ToolStripMenuItem_ControlBar.Checked = True
        Me.ToolStripMenuItem_ControlBar.CheckOnClick = True
        Me.ToolStripMenuItem_ControlBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_ControlBar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem_ControlBar.Name = "ToolStripMenuItem_ControlBar"
        Me.ToolStripMenuItem_ControlBar.Size = New System.Drawing.Size(332, 28)
        Me.ToolStripMenuItem_ControlBar.Text = "Running Control Panel"
        '
        'ToolStripMenuItem_RunStatus
        '
        Me.ToolStripMenuItem_RunStatus.Checked = True
        Me.ToolStripMenuItem_RunStatus.CheckOnClick = True
        Me.ToolStripMenuItem_RunStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_RunStatus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem_RunStatus.Name = "ToolStripMenuItem_RunStatus"
        Me.ToolStripMenuItem_RunStatus.Size = New System.Drawing.Size(332, 28)
        Me.ToolStripMenuItem_RunStatus.Text = "Running Status Panel"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(329, 6)
        '
        'ToolStripMenuItem_Help
        '
        Me.ToolStripMenuItem_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator22, Me.ToolStripMenuItem_UserGuide, Me.ToolStripMenuItem_Web, Me.toolStripSeparator5, Me.ToolStripMenuItem_About})
        Me.ToolStripMenuItem_Help.Name = "ToolStripMenuItem_Help"
        Me.ToolStripMenuItem_Help.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_Help.Size = New System.Drawing.Size(106, 28)
        Me.ToolStripMenuItem_Help.Text = "Help(&H)"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(341, 6)
        '
        'ToolStripMenuItem_UserGuide
        '
        Me.ToolStripMenuItem_UserGuide.Name = "ToolStripMenuItem_UserGuide"
        Me.ToolStripMenuItem_UserGuide.Size = New System.Drawing.Size(344, 28)
        Me.ToolStripMenuItem_UserGuide.Text = "Inverter User's Manual"
        '
        'ToolStripMenuItem_Web
        '
        Me.ToolStripMenuItem_Web.CheckOnClick = True
        Me.ToolStripMenuItem_Web.Name = "ToolStripMenuItem_Web"
        Me.ToolStripMenuItem_Web.Size = New System.Drawing.Size(344, 28)
        Me.ToolStripMenuItem_Web.Text = "Web Site"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(341, 6)
        '
        'ToolStripMenuItem_About
        '
        Me.ToolStripMenuItem_About.Name = "ToolStripMenuItem_About"
        Me.ToolStripMenuItem_About.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_About.Size = New System.Drawing.Size(344, 28)
        Me.ToolStripMenuItem_About.Text = "About(&A)"
        '
        'ToolStrip_Toolbar
        '
        Me.ToolStrip_Toolbar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip_Toolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip_Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Open, Me.ToolStripSeparator8, Me.ToolStripButton_Upload, Me.ToolStripButton_Download, Me.toolStripSeparator6, Me.ToolStripButton_Comms, Me.ToolStripSeparator16, Me.ToolStripButton_AddDrive, Me.ToolStripButton_RemoveDrive, Me.ToolStripSeparator9, Me.ToolStripButton_SelectStatusItem, Me.ToolStripSeparator17, Me.ToolStripButton_Online, Me.ToolStripButton_Offline, Me.toolStripSeparator7, Me.ToolStripButton_Help})
        Me.ToolStrip_Toolbar.Location = New System.Drawing.Point(0, 32)
        Me.ToolStrip_Toolbar.Name = "ToolStrip_Toolbar"
        Me.ToolStrip_Toolbar.Size = New System.Drawing.Size(1008, 39)
        Me.ToolStrip_Toolbar.TabIndex = 7
        Me.ToolStrip_Toolbar.Text = "工具栏"
        '
        'ToolStripButton_Open
        '
        Me.ToolStripButton_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Open.Image = My.Resources.Resources.OpenFromFolder_32x32
        Me.ToolStripButton_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Open.Name = "ToolStripButton_Open"
        Me.ToolStripButton_Open.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton_Open.Text = "Open(&O)"
        Me.ToolStripButton_Open.ToolTipText = "Open a parameter file"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_Upload
        '
        Me.ToolStripButton_Upload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Upload.Image = My.Resources.Resources.UpArrowShortGreen
        Me.ToolStripButton_Upload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Upload.Name = "ToolStripButton_Upload"
        Me.ToolStripButton_Upload.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton_Upload.Text = "Upload(&U)"
        Me.ToolStripButton_Upload.ToolTipText = "Upload parameters from inverter to PC"
        '
        'ToolStripButton_Download
        '
        Me.ToolStripButton_Download.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Download.Image = My.Resources.Resources.DownArrowShortOrange
        Me.ToolStripButton_Download.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Download.Name = "ToolStripButton_Download"
        Me.ToolStripButton_Download.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton_Download.Text = "Download(&D)"
        Me.ToolStripButton_Download.ToolTipText = "Download parameters to selected inverter"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_Comms
        '
        Me.ToolStripButton_Comms.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Comms.Image = My.Resources.Resources.Setting
        Me.ToolStripButton_Comms.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Comms.Name = "ToolStripButton_Comms"
        Me.ToolStripButton_Comms.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton_Comms.Text = "Setting(&C)"
        Me.ToolStripButton_Comms.ToolTipText = "Serial port and system work mode setting"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_AddDrive
        '
        Me.ToolStripButton_AddDrive.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_AddDrive.Image = My.Resources.Resources.SearchDrive
        Me.ToolStripButton_AddDrive.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_AddDrive.Name = "ToolStripButton_AddDrive"
        Me.ToolStripButton_AddDrive.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton_AddDrive.Text = "Add"
        Me.ToolStripButton_AddDrive.ToolTipText = "Add one or more inverter to list"
        '
        'ToolStripButton_RemoveDrive
        '
        Me.ToolStripButton_RemoveDrive.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_RemoveDrive.Enabled = False
        Me.ToolStripButton_RemoveDrive.Image = My.Resources.Resources.delete
        Me.ToolStripButton_RemoveDrive.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_RemoveDrive.Name = "ToolStripButton_RemoveDrive"
        Me.ToolStripButton_RemoveDrive.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton_RemoveDrive.Text = "Remove"
        Me.ToolStripButton_RemoveDrive.ToolTipText = "Remove an inverter from list"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_SelectStatusItem
        '
        Me.ToolStripButton_SelectStatusItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_SelectStatusItem.Enabled = False
        Me.ToolStripButton_SelectStatusItem.Image = My.Resources.Resources.WatchWindow
        Me.ToolStripButton_SelectStatusItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_SelectStatusItem.Name = "ToolStripButton_SelectStatusItem"
        Me.ToolStripButton_SelectStatusItem.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton_SelectStatusItem.Text = "Monitor"
        Me.ToolStripButton_SelectStatusItem.ToolTipText = "Select the Stop/Run parameters of inverter to monitoring"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_Online
        '
        Me.ToolStripButton_Online.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Online.Image = My.Resources.Resources.Online
        Me.ToolStripButton_Online.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Online.Name = "ToolStripButton_Online"
        Me.ToolStripButton_Online.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton_Online.Text = "Online"
        Me.ToolStripButton_Online.ToolTipText = "Online,click on to switch to Offline"
        Me.ToolStripButton_Online.Visible = False
        '
        'ToolStripButton_Offline
        '
        Me.ToolStripButton_Offline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Offline.Image = My.Resources.Resources.Offline
        Me.ToolStripButton_Offline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Offline.Name = "ToolStripButton_Offline"
        Me.ToolStripButton_Offline.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton_Offline.Text = "Offline"
        Me.ToolStripButton_Offline.ToolTipText = "Offline,click on to switch to Online"
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_Help
        '
        Me.ToolStripButton_Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Help.Image = My.Resources.Resources.Help
        Me.ToolStripButton_Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Help.Name = "ToolStripButton_Help"
        Me.ToolStripButton_Help.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton_Help.Text = "Help(&L)"
        Me.ToolStripButton_Help.ToolTipText = "Help"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 71)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl_CtrlPanel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel_Logo)
        Me.SplitContainer1.Panel2MinSize = 125
        Me.SplitContainer1.Size = New System.Drawing.Size(1008, 455)
        Me.SplitContainer1.SplitterDistance = 230
        Me.SplitContainer1.TabIndex = 8
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer2.Panel1.Controls.Add(Me.TreeView_DriveList)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ListView_CurrentDrive)
        Me.SplitContainer2.Panel1.Padding = New System.Windows.Forms.Padding(5, 5, 5, 0)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(1008, 304)
        Me.SplitContainer2.SplitterDistance = 274
        Me.SplitContainer2.TabIndex = 0
        '
        'TreeView_DriveList
        '
        Me.TreeView_DriveList.ContextMenuStrip = Me.ContextMenuStrip_DriveList
        Me.TreeView_DriveList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_DriveList.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TreeView_DriveList.ImageIndex = 0
        Me.TreeView_DriveList.ImageList = Me.ImageList_MenuAndParaList
        Me.TreeView_DriveList.ItemHeight = 25
        Me.TreeView_DriveList.Location = New System.Drawing.Point(5, 42)
        Me.TreeView_DriveList.Margin = New System.Windows.Forms.Padding(0)
        Me.TreeView_DriveList.Name = "TreeView_DriveList"
        TreeNode1.ImageIndex = -2
        TreeNode1.Name = "Node_Drive"
        TreeNode1.SelectedImageIndex = -2
        TreeNode1.Text = "Connected Inverter【0】"
        Me.TreeView_DriveList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.TreeView_DriveList.SelectedImageIndex = 0
        Me.TreeView_DriveList.Size = New System.Drawing.Size(260, 258)
        Me.TreeView_DriveList.StateImageList = Me.ImageList_MenuAndParaList
        Me.TreeView_DriveList.TabIndex = 7
        '
        'ContextMenuStrip_DriveList
        '
        Me.ContextMenuStrip_DriveList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox1})
        Me.ContextMenuStrip_DriveList.Name = "ContextMenuStrip_DriveList"
        Me.ContextMenuStrip_DriveList.Size = New System.Drawing.Size(161, 44)
        Me.ContextMenuStrip_DriveList.Text = "驱动器1"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(100, 38)
        '
        'ImageList_MenuAndParaList
        '
        Me.ImageList_MenuAndParaList.ImageStream = CType(resources.GetObject("ImageList_MenuAndParaList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_MenuAndParaList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_MenuAndParaList.Images.SetKeyName(0, "FolderClosed_32x32.png")
        Me.ImageList_MenuAndParaList.Images.SetKeyName(1, "FolderOpen_32x32.png")
        Me.ImageList_MenuAndParaList.Images.SetKeyName(2, "RunWrite.png")
        Me.ImageList_MenuAndParaList.Images.SetKeyName(3, "StopWrite.png")
        Me.ImageList_MenuAndParaList.Images.SetKeyName(4, "ReadOnly.png")
        '
        'ListView_CurrentDrive
        '
        Me.ListView_CurrentDrive.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.ListView_CurrentDrive.AutoArrange = False
        Me.ListView_CurrentDrive.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9})
        Me.ListView_CurrentDrive.Dock = System.Windows.Forms.DockStyle.Top
        Me.ListView_CurrentDrive.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_CurrentDrive.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_CurrentDrive.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListView_CurrentDrive.LabelWrap = False
        Me.ListView_CurrentDrive.Location = New System.Drawing.Point(5, 5)
        Me.ListView_CurrentDrive.Margin = New System.Windows.Forms.Padding(2)
        Me.ListView_CurrentDrive.MultiSelect = False
        Me.ListView_CurrentDrive.Name = "ListView_CurrentDrive"
        Me.ListView_CurrentDrive.Scrollable = False
        Me.ListView_CurrentDrive.ShowGroups = False
        Me.ListView_CurrentDrive.Size = New System.Drawing.Size(260, 37)
        Me.ListView_CurrentDrive.SmallImageList = Me.ImageList_Drive
        Me.ListView_CurrentDrive.TabIndex = 2
        Me.ListView_CurrentDrive.TabStop = False
        Me.ListView_CurrentDrive.UseCompatibleStateImageBehavior = False
        Me.ListView_CurrentDrive.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Width = 400
        '
        'ImageList_Drive
        '
        Me.ImageList_Drive.ImageStream = CType(resources.GetObject("ImageList_Drive.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Drive.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Drive.Images.SetKeyName(0, "KE300_Drive.png")
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.ListView_Parameters)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer3.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer3.Size = New System.Drawing.Size(730, 304)
        Me.SplitContainer3.SplitterDistance = 412
        Me.SplitContainer3.TabIndex = 0
        '
        'ListView_Parameters
        '
        Me.ListView_Parameters.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.ListView_Parameters.BackColor = System.Drawing.Color.White
        Me.ListView_Parameters.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_Parameters.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView_Parameters.ContextMenuStrip = Me.ContextMenuStrip_ParaList
        Me.ListView_Parameters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_Parameters.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView_Parameters.FullRowSelect = True
        Me.ListView_Parameters.GridLines = True
        Me.ListView_Parameters.LabelWrap = False
        Me.ListView_Parameters.Location = New System.Drawing.Point(0, 0)
        Me.ListView_Parameters.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView_Parameters.MultiSelect = False
        Me.ListView_Parameters.Name = "ListView_Parameters"
        Me.ListView_Parameters.ShowGroups = False
        Me.ListView_Parameters.Size = New System.Drawing.Size(408, 300)
        Me.ListView_Parameters.StateImageList = Me.ImageList_MenuAndParaList
        Me.ListView_Parameters.TabIndex = 5
        Me.ListView_Parameters.UseCompatibleStateImageBehavior = False
        Me.ListView_Parameters.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Parameter"
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Description"
        Me.ColumnHeader2.Width = 230
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Current Value"
        Me.ColumnHeader3.Width = 95
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Default Value"
        Me.ColumnHeader4.Width = 95
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Parameter Setting Range"
        Me.ColumnHeader5.Width = 600
        '
        'ContextMenuStrip_ParaList
        '
        Me.ContextMenuStrip_ParaList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Edit, Me.ToolStripSeparator24, Me.ToolStripMenuItem_Refresh, Me.ToolStripSeparator25, Me.ToolStripMenuItem_ShowDifferent})
        Me.ContextMenuStrip_ParaList.Name = "ContextMenuStrip_ParaList"
        Me.ContextMenuStrip_ParaList.Size = New System.Drawing.Size(497, 124)
        '
        'ToolStripMenuItem_Edit
        '
        Me.ToolStripMenuItem_Edit.Image = CType(resources.GetObject("ToolStripMenuItem_Edit.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem_Edit.Name = "ToolStripMenuItem_Edit"
        Me.ToolStripMenuItem_Edit.Size = New System.Drawing.Size(496, 36)
        Me.ToolStripMenuItem_Edit.Text = "Edit Parameter Value..."
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(493, 6)
        '
        'ToolStripMenuItem_Refresh
        '
        Me.ToolStripMenuItem_Refresh.Image = My.Resources.Resources.Refresh
        Me.ToolStripMenuItem_Refresh.Name = "ToolStripMenuItem_Refresh"
        Me.ToolStripMenuItem_Refresh.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ToolStripMenuItem_Refresh.Size = New System.Drawing.Size(496, 36)
        Me.ToolStripMenuItem_Refresh.Text = "Refresh Current Function Group"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(493, 6)
        '
        'ToolStripMenuItem_ShowDifferent
        '
        Me.ToolStripMenuItem_ShowDifferent.CheckOnClick = True
        Me.ToolStripMenuItem_ShowDifferent.Name = "ToolStripMenuItem_ShowDifferent"
        Me.ToolStripMenuItem_ShowDifferent.Size = New System.Drawing.Size(496, 36)
        Me.ToolStripMenuItem_ShowDifferent.Text = "Show Differences Only"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TabControl_RunStatus)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(310, 300)
        Me.Panel4.TabIndex = 0
        '
        'TabControl_RunStatus
        '
        Me.TabControl_RunStatus.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl_RunStatus.Controls.Add(Me.TabPage_RunStatus)
        Me.TabControl_RunStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_RunStatus.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_RunStatus.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl_RunStatus.Name = "TabControl_RunStatus"
        Me.TabControl_RunStatus.SelectedIndex = 0
        Me.TabControl_RunStatus.Size = New System.Drawing.Size(310, 300)
        Me.TabControl_RunStatus.TabIndex = 9
        '
        'TabPage_RunStatus
        '
        Me.TabPage_RunStatus.Controls.Add(Me.ListView_RunStatus)
        Me.TabPage_RunStatus.Controls.Add(Me.Panel1)
        Me.TabPage_RunStatus.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabPage_RunStatus.Location = New System.Drawing.Point(8, 8)
        Me.TabPage_RunStatus.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage_RunStatus.Name = "TabPage_RunStatus"
        Me.TabPage_RunStatus.Size = New System.Drawing.Size(294, 253)
        Me.TabPage_RunStatus.TabIndex = 0
        Me.TabPage_RunStatus.Text = "Running Status"
        Me.TabPage_RunStatus.UseVisualStyleBackColor = True
        '
        'ListView_RunStatus
        '
        Me.ListView_RunStatus.BackColor = System.Drawing.Color.White
        Me.ListView_RunStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_RunStatus.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_StatusIndex, Me.ColumnHeader_StatusName, Me.ColumnHeader_StatusValue1})
        Me.ListView_RunStatus.ContextMenuStrip = Me.ContextMenuStrip_RunStatus
        Me.ListView_RunStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_RunStatus.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView_RunStatus.FullRowSelect = True
        Me.ListView_RunStatus.GridLines = True
        Me.ListView_RunStatus.Location = New System.Drawing.Point(0, 58)
        Me.ListView_RunStatus.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView_RunStatus.MultiSelect = False
        Me.ListView_RunStatus.Name = "ListView_RunStatus"
        Me.ListView_RunStatus.Size = New System.Drawing.Size(294, 195)
        Me.ListView_RunStatus.TabIndex = 3
        Me.ListView_RunStatus.UseCompatibleStateImageBehavior = False
        Me.ListView_RunStatus.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_StatusIndex
        '
        Me.ColumnHeader_StatusIndex.Text = "Address"
        '
        'ColumnHeader_StatusName
        '
        Me.ColumnHeader_StatusName.Text = "Description"
        Me.ColumnHeader_StatusName.Width = 142
        '
        'ColumnHeader_StatusValue1
        '
        Me.ColumnHeader_StatusValue1.Text = "Current Value"
        Me.ColumnHeader_StatusValue1.Width = 100
        '
        'ContextMenuStrip_RunStatus
        '
        Me.ContextMenuStrip_RunStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_DeleteStatusItem, Me.ToolStripSeparator23, Me.ToolStripMenuItem_AddStatusItem, Me.ToolStripMenuItem_SetFlashSpeed})
        Me.ContextMenuStrip_RunStatus.Name = "ContextMenuStrip_RunStatus"
        Me.ContextMenuStrip_RunStatus.Size = New System.Drawing.Size(429, 118)
        '
        'ToolStripMenuItem_DeleteStatusItem
        '
        Me.ToolStripMenuItem_DeleteStatusItem.Image = My.Resources.Resources.delete
        Me.ToolStripMenuItem_DeleteStatusItem.Name = "ToolStripMenuItem_DeleteStatusItem"
        Me.ToolStripMenuItem_DeleteStatusItem.Size = New System.Drawing.Size(428, 36)
        Me.ToolStripMenuItem_DeleteStatusItem.Text = "Remove From Monitoring List"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(425, 6)
        '
        'ToolStripMenuItem_AddStatusItem
        '
        Me.ToolStripMenuItem_AddStatusItem.Image = My.Resources.Resources.WatchWindow
        Me.ToolStripMenuItem_AddStatusItem.Name = "ToolStripMenuItem_AddStatusItem"
        Me.ToolStripMenuItem_AddStatusItem.Size = New System.Drawing.Size(428, 36)
        Me.ToolStripMenuItem_AddStatusItem.Text = "Select Monitoring Parameters"
        '
        'ToolStripMenuItem_SetFlashSpeed
        '
        Me.ToolStripMenuItem_SetFlashSpeed.Image = My.Resources.Resources.history
        Me.ToolStripMenuItem_SetFlashSpeed.Name = "ToolStripMenuItem_SetFlashSpeed"
        Me.ToolStripMenuItem_SetFlashSpeed.Size = New System.Drawing.Size(428, 36)
        Me.ToolStripMenuItem_SetFlashSpeed.Text = "Refresh Rate Setting"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ComboBox_MonitorDrive1)
        Me.Panel1.Controls.Add(Me.Label_SelectMonitorDrive)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(10, 5, 20, 7)
        Me.Panel1.Size = New System.Drawing.Size(294, 58)
        Me.Panel1.TabIndex = 2
        '
        'ComboBox_MonitorDrive1
        '
        Me.ComboBox_MonitorDrive1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboBox_MonitorDrive1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_MonitorDrive1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_MonitorDrive1.FormattingEnabled = True
        Me.ComboBox_MonitorDrive1.Location = New System.Drawing.Point(10, 25)
        Me.ComboBox_MonitorDrive1.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBox_MonitorDrive1.Name = "ComboBox_MonitorDrive1"
        Me.ComboBox_MonitorDrive1.Size = New System.Drawing.Size(262, 32)
        Me.ComboBox_MonitorDrive1.TabIndex = 2
        '
        'Label_SelectMonitorDrive
        '
        Me.Label_SelectMonitorDrive.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_SelectMonitorDrive.Location = New System.Drawing.Point(10, 5)
        Me.Label_SelectMonitorDrive.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_SelectMonitorDrive.Name = "Label_SelectMonitorDrive"
        Me.Label_SelectMonitorDrive.Size = New System.Drawing.Size(262, 20)
        Me.Label_SelectMonitorDrive.TabIndex = 1
        Me.Label_SelectMonitorDrive.Text = "Select Monitoring Inverter:"
        Me.Label_SelectMonitorDrive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl_CtrlPanel
        '
        Me.TabControl_CtrlPanel.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl_CtrlPanel.Controls.Add(Me.TabPage_ControlPanel)
        Me.TabControl_CtrlPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_CtrlPanel.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_CtrlPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl_CtrlPanel.Name = "TabControl_CtrlPanel"
        Me.TabControl_CtrlPanel.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl_CtrlPanel.SelectedIndex = 0
        Me.TabControl_CtrlPanel.ShowToolTips = True
        Me.TabControl_CtrlPanel.Size = New System.Drawing.Size(847, 143)
        Me.TabControl_CtrlPanel.TabIndex = 22
        '
        'TabPage_ControlPanel
        '
        Me.TabPage_ControlPanel.AutoScroll = True
        Me.TabPage_ControlPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage_ControlPanel.Controls.Add(Me.Panel_Control)
        Me.TabPage_ControlPanel.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabPage_ControlPanel.Location = New System.Drawing.Point(8, 8)
        Me.TabPage_ControlPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage_ControlPanel.Name = "TabPage_ControlPanel"
        Me.TabPage_ControlPanel.Size = New System.Drawing.Size(831, 92)
        Me.TabPage_ControlPanel.TabIndex = 0
        Me.TabPage_ControlPanel.Text = "Running Control"
        '
        'Panel_Control
        '
        Me.Panel_Control.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel_Control.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_Control.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Panel_Control.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Control.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Control.MinimumSize = New System.Drawing.Size(880, 110)
        Me.Panel_Control.Name = "Panel_Control"
        Me.Panel_Control.Size = New System.Drawing.Size(880, 110)
        Me.Panel_Control.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 193.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 330.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox_RunStopControl, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox_SetCommsValue, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox_ControlDrive, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(10, 5, 5, 5)
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(880, 110)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'GroupBox_RunStopControl
        '
        Me.GroupBox_RunStopControl.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox_RunStopControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_RunStopControl.Location = New System.Drawing.Point(476, 7)
        Me.GroupBox_RunStopControl.Margin = New System.Windows.Forms.Padding(10, 2, 2, 5)
        Me.GroupBox_RunStopControl.Name = "GroupBox_RunStopControl"
        Me.GroupBox_RunStopControl.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox_RunStopControl.Size = New System.Drawing.Size(397, 93)
        Me.GroupBox_RunStopControl.TabIndex = 30
        Me.GroupBox_RunStopControl.TabStop = False
        Me.GroupBox_RunStopControl.Text = "Running Control"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Button_RunREV, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Button_StopFree, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button_Reset, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button_StopRamp, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Button_JogFWD, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button_JogREV, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Button_RunFWD, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(2, 30)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(393, 61)
        Me.TableLayoutPanel3.TabIndex = 15
        '
        'Button_RunREV
        '
        Me.Button_RunREV.AutoSize = True
        Me.Button_RunREV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_RunREV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_RunREV.Location = New System.Drawing.Point(101, 33)
        Me.Button_RunREV.Name = "Button_RunREV"
        Me.Button_RunREV.Size = New System.Drawing.Size(92, 25)
        Me.Button_RunREV.TabIndex = 14
        Me.Button_RunREV.Text = "Run Reverse"
        Me.Button_RunREV.UseVisualStyleBackColor = True
        '
        'Button_StopFree
        '
        Me.Button_StopFree.AutoSize = True
        Me.Button_StopFree.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_StopFree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_StopFree.Location = New System.Drawing.Point(199, 3)
        Me.Button_StopFree.Name = "Button_StopFree"
        Me.Button_StopFree.Size = New System.Drawing.Size(92, 24)
        Me.Button_StopFree.TabIndex = 12
        Me.Button_StopFree.Text = "Coast To Stop"
        Me.Button_StopFree.UseVisualStyleBackColor = True
        '
        'Button_Reset
        '
        Me.Button_Reset.AutoSize = True
        Me.Button_Reset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Reset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Reset.Location = New System.Drawing.Point(297, 3)
        Me.Button_Reset.Name = "Button_Reset"
        Me.Button_Reset.Size = New System.Drawing.Size(93, 24)
        Me.Button_Reset.TabIndex = 13
        Me.Button_Reset.Text = "Reset"
        Me.Button_Reset.UseVisualStyleBackColor = True
        '
        'Button_StopRamp
        '
        Me.Button_StopRamp.AutoSize = True
        Me.Button_StopRamp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_StopRamp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_StopRamp.Location = New System.Drawing.Point(199, 33)
        Me.Button_StopRamp.Name = "Button_StopRamp"
        Me.Button_StopRamp.Size = New System.Drawing.Size(92, 25)
        Me.Button_StopRamp.TabIndex = 12
        Me.Button_StopRamp.Text = "Deceleration To Stop"
        Me.Button_StopRamp.UseVisualStyleBackColor = True
        '
        'Button_JogFWD
        '
        Me.Button_JogFWD.AutoSize = True
        Me.Button_JogFWD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_JogFWD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_JogFWD.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button_JogFWD.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Button_JogFWD.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Button_JogFWD.Location = New System.Drawing.Point(3, 3)
        Me.Button_JogFWD.Name = "Button_JogFWD"
        Me.Button_JogFWD.Size = New System.Drawing.Size(92, 24)
        Me.Button_JogFWD.TabIndex = 8
        Me.Button_JogFWD.Tag = "0"
        Me.Button_JogFWD.Text = "Jog Forward"
        Me.Button_JogFWD.UseVisualStyleBackColor = True
        '
        'Button_JogREV
        '
        Me.Button_JogREV.AutoSize = True
        Me.Button_JogREV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_JogREV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_JogREV.Location = New System.Drawing.Point(3, 33)
        Me.Button_JogREV.Name = "Button_JogREV"
        Me.Button_JogREV.Size = New System.Drawing.Size(92, 25)
        Me.Button_JogREV.TabIndex = 9
        Me.Button_JogREV.Tag = "0"
        Me.Button_JogREV.Text = "Jog Reverse"
        Me.Button_JogREV.UseVisualStyleBackColor = True
        '
        'Button_RunFWD
        '
        Me.Button_RunFWD.AutoSize = True
        Me.Button_RunFWD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_RunFWD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_RunFWD.Location = New System.Drawing.Point(101, 3)
        Me.Button_RunFWD.Name = "Button_RunFWD"
        Me.Button_RunFWD.Size = New System.Drawing.Size(92, 24)
        Me.Button_RunFWD.TabIndex = 10
        Me.Button_RunFWD.Text = "Run Forward"
        Me.Button_RunFWD.UseVisualStyleBackColor = True
        '
        'GroupBox_SetCommsValue
        '
        Me.GroupBox_SetCommsValue.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox_SetCommsValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_SetCommsValue.Location = New System.Drawing.Point(213, 7)
        Me.GroupBox_SetCommsValue.Margin = New System.Windows.Forms.Padding(10, 2, 10, 5)
        Me.GroupBox_SetCommsValue.Name = "GroupBox_SetCommsValue"
        Me.GroupBox_SetCommsValue.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox_SetCommsValue.Size = New System.Drawing.Size(243, 93)
        Me.GroupBox_SetCommsValue.TabIndex = 28
        Me.GroupBox_SetCommsValue.TabStop = False
        Me.GroupBox_SetCommsValue.Text = "Communication Setting Value"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TextBox_CommsValueDesc, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(2, 30)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(239, 61)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'TextBox_CommsValueDesc
        '
        Me.TextBox_CommsValueDesc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_CommsValueDesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox_CommsValueDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_CommsValueDesc.Location = New System.Drawing.Point(10, 35)
        Me.TextBox_CommsValueDesc.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.TextBox_CommsValueDesc.Multiline = True
        Me.TextBox_CommsValueDesc.Name = "TextBox_CommsValueDesc"
        Me.TextBox_CommsValueDesc.ReadOnly = True
        Me.TextBox_CommsValueDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_CommsValueDesc.Size = New System.Drawing.Size(219, 21)
        Me.TextBox_CommsValueDesc.TabIndex = 9
        Me.TextBox_CommsValueDesc.Text = "Communication setting frequency," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "setting range: -10000～10000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-10" & _
            "000 corresponds to -100.00%*P0-10(Maximum frequency);" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10000 corresponds to 100.00%*P0-10(Maximum frequency)."
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.27559!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.74016!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.59055!))
        Me.TableLayoutPanel5.Controls.Add(Me.Button_SetValue, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.NumericUpDown_SetValue, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ComboBox_CommsValueName, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(239, 30)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Button_SetValue
        '
        Me.Button_SetValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_SetValue.Location = New System.Drawing.Point(181, 2)
        Me.Button_SetValue.Margin = New System.Windows.Forms.Padding(5, 2, 10, 2)
        Me.Button_SetValue.Name = "Button_SetValue"
        Me.Button_SetValue.Size = New System.Drawing.Size(48, 26)
        Me.Button_SetValue.TabIndex = 9
        Me.Button_SetValue.Text = "Apply"
        Me.Button_SetValue.UseVisualStyleBackColor = True
        '
        'NumericUpDown_SetValue
        '
        Me.NumericUpDown_SetValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumericUpDown_SetValue.Location = New System.Drawing.Point(113, 5)
        Me.NumericUpDown_SetValue.Margin = New System.Windows.Forms.Padding(5)
        Me.NumericUpDown_SetValue.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_SetValue.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_SetValue.Name = "NumericUpDown_SetValue"
        Me.NumericUpDown_SetValue.Size = New System.Drawing.Size(58, 35)
        Me.NumericUpDown_SetValue.TabIndex = 8
        '
        'ComboBox_CommsValueName
        '
        Me.ComboBox_CommsValueName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox_CommsValueName.FormattingEnabled = True
        Me.ComboBox_CommsValueName.Items.AddRange(New Object() {"Frequency"})
        Me.ComboBox_CommsValueName.Location = New System.Drawing.Point(10, 5)
        Me.ComboBox_CommsValueName.Margin = New System.Windows.Forms.Padding(10, 5, 5, 5)
        Me.ComboBox_CommsValueName.Name = "ComboBox_CommsValueName"
        Me.ComboBox_CommsValueName.Size = New System.Drawing.Size(93, 32)
        Me.ComboBox_CommsValueName.TabIndex = 6
        Me.ComboBox_CommsValueName.Text = "Frequency"
        '
        'GroupBox_ControlDrive
        '
        Me.GroupBox_ControlDrive.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox_ControlDrive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_ControlDrive.Location = New System.Drawing.Point(10, 7)
        Me.GroupBox_ControlDrive.Margin = New System.Windows.Forms.Padding(0, 2, 2, 5)
        Me.GroupBox_ControlDrive.Name = "GroupBox_ControlDrive"
        Me.GroupBox_ControlDrive.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox_ControlDrive.Size = New System.Drawing.Size(191, 93)
        Me.GroupBox_ControlDrive.TabIndex = 26
        Me.GroupBox_ControlDrive.TabStop = False
        Me.GroupBox_ControlDrive.Text = "Controlled Inverter"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.ComboBox_ControlDriveAddress, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.CheckBox2, 0, 2)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(2, 30)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(187, 61)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'ComboBox_ControlDriveAddress
        '
        Me.ComboBox_ControlDriveAddress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ComboBox_ControlDriveAddress.DropDownHeight = 80
        Me.ComboBox_ControlDriveAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ControlDriveAddress.IntegralHeight = False
        Me.ComboBox_ControlDriveAddress.Items.AddRange(New Object() {"【000】All"})
        Me.ComboBox_ControlDriveAddress.Location = New System.Drawing.Point(10, 2)
        Me.ComboBox_ControlDriveAddress.Margin = New System.Windows.Forms.Padding(10, 2, 10, 2)
        Me.ComboBox_ControlDriveAddress.MaxLength = 3
        Me.ComboBox_ControlDriveAddress.Name = "ComboBox_ControlDriveAddress"
        Me.ComboBox_ControlDriveAddress.Size = New System.Drawing.Size(167, 32)
        Me.ComboBox_ControlDriveAddress.TabIndex = 22
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(20, 37)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(20, 2, 10, 2)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(157, 22)
        Me.CheckBox2.TabIndex = 23
        Me.CheckBox2.Text = "Parameter Locked"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'Panel_Logo
        '
        Me.Panel_Logo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Logo.BackgroundImage = My.Resources.Resources.Lanralor
        Me.Panel_Logo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_Logo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel_Logo.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_Logo.Location = New System.Drawing.Point(847, 0)
        Me.Panel_Logo.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Logo.Name = "Panel_Logo"
        Me.Panel_Logo.Padding = New System.Windows.Forms.Padding(10, 10, 20, 20)
        Me.Panel_Logo.Size = New System.Drawing.Size(157, 143)
        Me.Panel_Logo.TabIndex = 21
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.CreatePrompt = True
        Me.SaveFileDialog.DefaultExt = "KE300"
        Me.SaveFileDialog.FileName = "KE300 Parameter File.KE300"
        Me.SaveFileDialog.Filter = "KE300 Parameter File(*.KE300)|*.KE300"
        Me.SaveFileDialog.Title = "Save the parameter file"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "KE300"
        Me.OpenFileDialog.Filter = "KE300 Parameter File(*.KE300)|*.KE300"
        Me.OpenFileDialog.Title = "Open a parameter file"
        '
        'StatusStrip_Statusbar
        '
        Me.StatusStrip_Statusbar.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Statusbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_CurrentDrive, Me.ToolStripStatusLabel_RunStopStatus, Me.ToolStripStatusLabel_AlarmText, Me.ToolStripStatusLabel_OnOffLineImage, Me.ToolStripStatusLabel_CommsSetting})
        Me.StatusStrip_Statusbar.Location = New System.Drawing.Point(0, 526)
        Me.StatusStrip_Statusbar.Name = "StatusStrip_Statusbar"
        Me.StatusStrip_Statusbar.Size = New System.Drawing.Size(1008, 26)
        Me.StatusStrip_Statusbar.TabIndex = 9
        Me.StatusStrip_Statusbar.Text = "状态栏"
        '
        'ToolStripStatusLabel_CurrentDrive
        '
        Me.ToolStripStatusLabel_CurrentDrive.AutoSize = True
        Me.ToolStripStatusLabel_CurrentDrive.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel_CurrentDrive.Name = "ToolStripStatusLabel_CurrentDrive"
        Me.ToolStripStatusLabel_CurrentDrive.Size = New System.Drawing.Size(210, 21)
        Me.ToolStripStatusLabel_CurrentDrive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel_RunStopStatus
        '
        Me.ToolStripStatusLabel_RunStopStatus.AutoSize = True
        Me.ToolStripStatusLabel_RunStopStatus.Name = "ToolStripStatusLabel_RunStopStatus"
        Me.ToolStripStatusLabel_RunStopStatus.Size = New System.Drawing.Size(280, 21)
        '
        'ToolStripStatusLabel_AlarmText
        '
        Me.ToolStripStatusLabel_AlarmText.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel_AlarmText.Name = "ToolStripStatusLabel_AlarmText"
        Me.ToolStripStatusLabel_AlarmText.Size = New System.Drawing.Size(271, 21)
        Me.ToolStripStatusLabel_AlarmText.Spring = True
        '
        'ToolStripStatusLabel_OnOffLineImage
        '
        Me.ToolStripStatusLabel_OnOffLineImage.ActiveLinkColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel_OnOffLineImage.AutoSize = True
        Me.ToolStripStatusLabel_OnOffLineImage.BackColor = System.Drawing.Color.Red
        Me.ToolStripStatusLabel_OnOffLineImage.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusLabel_OnOffLineImage.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.ToolStripStatusLabel_OnOffLineImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel_OnOffLineImage.Image = My.Resources.Resources.Offline
        Me.ToolStripStatusLabel_OnOffLineImage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel_OnOffLineImage.Margin = New System.Windows.Forms.Padding(6, 3, 6, 2)
        Me.ToolStripStatusLabel_OnOffLineImage.Name = "ToolStripStatusLabel_OnOffLineImage"
        Me.ToolStripStatusLabel_OnOffLineImage.Size = New System.Drawing.Size(70, 21)
        Me.ToolStripStatusLabel_OnOffLineImage.Text = "【Offline】"
        '
        'ToolStripStatusLabel_CommsSetting
        '
        Me.ToolStripStatusLabel_CommsSetting.AutoSize = True
        Me.ToolStripStatusLabel_CommsSetting.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel_CommsSetting.Name = "ToolStripStatusLabel_CommsSetting"
        Me.ToolStripStatusLabel_CommsSetting.Size = New System.Drawing.Size(150, 21)
        '
        'SerialPort
        '
        Me.SerialPort.StopBits = System.IO.Ports.StopBits.Two
        '
        'Form_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 552)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip_Toolbar)
        Me.Controls.Add(Me.MenuStrip_Main)
        Me.Controls.Add(Me.StatusStrip_Statusbar)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Form_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DORLALIN V6.0 - Inverter Monitor & Control System"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip_Main.ResumeLayout(False)
        Me.MenuStrip_Main.PerformLayout()
        Me.ToolStrip_Toolbar.ResumeLayout(False)
        Me.ToolStrip_Toolbar.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ContextMenuStrip_DriveList.ResumeLayout(False)
        Me.ContextMenuStrip_DriveList.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.ContextMenuStrip_ParaList.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TabControl_RunStatus.ResumeLayout(False)
        Me.TabPage_RunStatus.ResumeLayout(False)
        Me.ContextMenuStrip_RunStatus.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabControl_CtrlPanel.ResumeLayout(False)
        Me.TabPage_ControlPanel.ResumeLayout(False)
        Me.Panel_Control.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBox_RunStopControl.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox_SetCommsValue.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.NumericUpDown_SetValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_ControlDrive.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.StatusStrip_Statusbar.ResumeLayout(False)
        Me.StatusStrip_Statusbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
