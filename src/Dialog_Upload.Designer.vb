<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_Upload
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog_Upload))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Button_Upload = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_DriveList = New System.Windows.Forms.ComboBox()
        Me.ImageList_MenuAndParaList = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ListView_Parameters = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_ShowDifferent = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(649, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(230, 529)
        Me.Panel2.TabIndex = 7
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Upload, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 68)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(210, 238)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cancel_Button.Location = New System.Drawing.Point(3, 180)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(204, 55)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OK_Button.Image = My.Resources.Resources.Disk_Drive
        Me.OK_Button.Location = New System.Drawing.Point(3, 121)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(204, 53)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Save Parameter File"
        Me.OK_Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OK_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'Button_Upload
        '
        Me.Button_Upload.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Upload.Image = My.Resources.Resources.UpArrowShortGreen
        Me.Button_Upload.Location = New System.Drawing.Point(3, 3)
        Me.Button_Upload.Name = "Button_Upload"
        Me.Button_Upload.Size = New System.Drawing.Size(204, 53)
        Me.Button_Upload.TabIndex = 2
        Me.Button_Upload.Text = "Upload All Parameters"
        Me.Button_Upload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Upload.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Upload.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox_DriveList)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(210, 58)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Upload Inverter "
        '
        'ComboBox_DriveList
        '
        Me.ComboBox_DriveList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DriveList.FormattingEnabled = True
        Me.ComboBox_DriveList.Location = New System.Drawing.Point(3, 20)
        Me.ComboBox_DriveList.Name = "ComboBox_DriveList"
        Me.ComboBox_DriveList.Size = New System.Drawing.Size(204, 20)
        Me.ComboBox_DriveList.TabIndex = 1
        '
        'ImageList_MenuAndParaList
        '
        Me.ImageList_MenuAndParaList.ImageStream = CType(resources.GetObject("ImageList_MenuAndParaList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_MenuAndParaList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_MenuAndParaList.Images.SetKeyName(0, "RunWrite.png")
        Me.ImageList_MenuAndParaList.Images.SetKeyName(1, "StopWrite.png")
        Me.ImageList_MenuAndParaList.Images.SetKeyName(2, "ReadOnly.png")
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "KE300"
        Me.SaveFileDialog.FileName = "*.KE300"
        Me.SaveFileDialog.Filter = "KE300 Parameter File(*.KE300)|*.KE300"
        Me.SaveFileDialog.Title = "Save the parameter file"
        '
        'ListView_Parameters
        '
        Me.ListView_Parameters.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.ListView_Parameters.BackColor = System.Drawing.Color.White
        Me.ListView_Parameters.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView_Parameters.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView_Parameters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_Parameters.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView_Parameters.FullRowSelect = True
        Me.ListView_Parameters.GridLines = True
        Me.ListView_Parameters.LabelWrap = False
        Me.ListView_Parameters.Location = New System.Drawing.Point(10, 10)
        Me.ListView_Parameters.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView_Parameters.MultiSelect = False
        Me.ListView_Parameters.Name = "ListView_Parameters"
        Me.ListView_Parameters.Size = New System.Drawing.Size(639, 529)
        Me.ListView_Parameters.StateImageList = Me.ImageList_MenuAndParaList
        Me.ListView_Parameters.TabIndex = 11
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_ShowDifferent})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(207, 26)
        '
        'ToolStripMenuItem_ShowDifferent
        '
        Me.ToolStripMenuItem_ShowDifferent.CheckOnClick = True
        Me.ToolStripMenuItem_ShowDifferent.Name = "ToolStripMenuItem_ShowDifferent"
        Me.ToolStripMenuItem_ShowDifferent.Size = New System.Drawing.Size(206, 22)
        Me.ToolStripMenuItem_ShowDifferent.Text = "Show Differences Only"
        '
        'Dialog_Upload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(889, 549)
        Me.Controls.Add(Me.ListView_Parameters)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Dialog_Upload"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Upload Parameters From Inverter"
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox_DriveList As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList_MenuAndParaList As System.Windows.Forms.ImageList
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Button_Upload As System.Windows.Forms.Button
    Friend WithEvents ListView_Parameters As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_ShowDifferent As System.Windows.Forms.ToolStripMenuItem
End Class
