<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_Download
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog_Download))
        Me.ListView_Parameters = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_ShowDifferent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList_MenuAndParaList = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_DriveList = New System.Windows.Forms.ComboBox()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Button_OpenFile = New System.Windows.Forms.Button()
        Me.Button_SaveAs = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ListView_Parameters.Size = New System.Drawing.Size(558, 527)
        Me.ListView_Parameters.StateImageList = Me.ImageList_MenuAndParaList
        Me.ListView_Parameters.TabIndex = 10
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
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Edit, Me.ToolStripSeparator1, Me.ToolStripMenuItem_ShowDifferent})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(207, 54)
        '
        'ToolStripMenuItem_Edit
        '
        Me.ToolStripMenuItem_Edit.Image = My.Resources.Resources.ram
        Me.ToolStripMenuItem_Edit.Name = "ToolStripMenuItem_Edit"
        Me.ToolStripMenuItem_Edit.Size = New System.Drawing.Size(206, 22)
        Me.ToolStripMenuItem_Edit.Text = "Edit Parameter"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(203, 6)
        '
        'ToolStripMenuItem_ShowDifferent
        '
        Me.ToolStripMenuItem_ShowDifferent.CheckOnClick = True
        Me.ToolStripMenuItem_ShowDifferent.Name = "ToolStripMenuItem_ShowDifferent"
        Me.ToolStripMenuItem_ShowDifferent.Size = New System.Drawing.Size(206, 22)
        Me.ToolStripMenuItem_ShowDifferent.Text = "Show Differences Only"
        '
        'ImageList_MenuAndParaList
        '
        Me.ImageList_MenuAndParaList.ImageStream = CType(resources.GetObject("ImageList_MenuAndParaList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_MenuAndParaList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_MenuAndParaList.Images.SetKeyName(0, "RunWrite.png")
        Me.ImageList_MenuAndParaList.Images.SetKeyName(1, "StopWrite.png")
        Me.ImageList_MenuAndParaList.Images.SetKeyName(2, "ReadOnly.png")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(568, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(230, 527)
        Me.Panel2.TabIndex = 9
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_OpenFile, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_SaveAs, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 10)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(210, 387)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox_DriveList)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 196)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(204, 71)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Inverter"
        '
        'ComboBox_DriveList
        '
        Me.ComboBox_DriveList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox_DriveList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DriveList.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_DriveList.FormattingEnabled = True
        Me.ComboBox_DriveList.Location = New System.Drawing.Point(3, 17)
        Me.ComboBox_DriveList.Name = "ComboBox_DriveList"
        Me.ComboBox_DriveList.Size = New System.Drawing.Size(198, 20)
        Me.ComboBox_DriveList.TabIndex = 1
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cancel_Button.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(3, 331)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(204, 53)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OK_Button.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.OK_Button.Image = My.Resources.Resources.DownArrowShortOrange
        Me.OK_Button.Location = New System.Drawing.Point(3, 273)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(204, 52)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Download To Inverter"
        Me.OK_Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OK_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'Button_OpenFile
        '
        Me.Button_OpenFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_OpenFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_OpenFile.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_OpenFile.Image = My.Resources.Resources.Open
        Me.Button_OpenFile.Location = New System.Drawing.Point(3, 3)
        Me.Button_OpenFile.Name = "Button_OpenFile"
        Me.Button_OpenFile.Size = New System.Drawing.Size(204, 52)
        Me.Button_OpenFile.TabIndex = 2
        Me.Button_OpenFile.Text = "Select Parameter File"
        Me.Button_OpenFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_OpenFile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_OpenFile.UseVisualStyleBackColor = True
        '
        'Button_SaveAs
        '
        Me.Button_SaveAs.BackgroundImage = My.Resources.Resources.Disk_Drive
        Me.Button_SaveAs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_SaveAs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_SaveAs.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_SaveAs.Location = New System.Drawing.Point(3, 61)
        Me.Button_SaveAs.Name = "Button_SaveAs"
        Me.Button_SaveAs.Size = New System.Drawing.Size(204, 52)
        Me.Button_SaveAs.TabIndex = 3
        Me.Button_SaveAs.Text = "Save As"
        Me.Button_SaveAs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SaveAs.UseVisualStyleBackColor = True
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "KE300"
        Me.OpenFileDialog.Filter = "KE300 Parameter File(*.KE300)|*.KE300"
        Me.OpenFileDialog.Title = "Open a parameter file"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "KE300"
        Me.SaveFileDialog.FileName = "*.KE300"
        Me.SaveFileDialog.Filter = "KE300 Parameter File(*.KE300)|*.KE300"
        Me.SaveFileDialog.Title = "Save the parameter file"
        '
        'Dialog_Download
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 547)
        Me.Controls.Add(Me.ListView_Parameters)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Dialog_Download"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Download Parameters To Inverter"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView_Parameters As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Button_OpenFile As System.Windows.Forms.Button
    Friend WithEvents ImageList_MenuAndParaList As System.Windows.Forms.ImageList
    Friend WithEvents Button_SaveAs As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_DriveList As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_ShowDifferent As System.Windows.Forms.ToolStripMenuItem
End Class
