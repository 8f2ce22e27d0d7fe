<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_EditParaFile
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox_SetValue = New System.Windows.Forms.GroupBox()
        Me.Label_Desc = New System.Windows.Forms.Label()
        Me.TextBox_DefaultValue = New System.Windows.Forms.TextBox()
        Me.CheckBox_EEPROM = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label_Common = New System.Windows.Forms.Label()
        Me.TextBox_Max = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_Min = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_CurrentValue = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox_SetValue.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(221, 253)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 26)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 2)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 22)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 2)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 22)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'GroupBox_SetValue
        '
        Me.GroupBox_SetValue.Controls.Add(Me.Label_Desc)
        Me.GroupBox_SetValue.Controls.Add(Me.TextBox_DefaultValue)
        Me.GroupBox_SetValue.Controls.Add(Me.CheckBox_EEPROM)
        Me.GroupBox_SetValue.Controls.Add(Me.Panel1)
        Me.GroupBox_SetValue.Controls.Add(Me.TextBox_Max)
        Me.GroupBox_SetValue.Controls.Add(Me.Label4)
        Me.GroupBox_SetValue.Controls.Add(Me.TextBox_Min)
        Me.GroupBox_SetValue.Controls.Add(Me.Label3)
        Me.GroupBox_SetValue.Controls.Add(Me.Label2)
        Me.GroupBox_SetValue.Controls.Add(Me.TextBox_CurrentValue)
        Me.GroupBox_SetValue.Controls.Add(Me.Label1)
        Me.GroupBox_SetValue.Controls.Add(Me.TextBox1)
        Me.GroupBox_SetValue.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_SetValue.Font = New System.Drawing.Font("Arial", 17.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_SetValue.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox_SetValue.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox_SetValue.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox_SetValue.Name = "GroupBox_SetValue"
        Me.GroupBox_SetValue.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox_SetValue.Size = New System.Drawing.Size(358, 236)
        Me.GroupBox_SetValue.TabIndex = 2
        Me.GroupBox_SetValue.TabStop = False
        Me.GroupBox_SetValue.Text = "P0-00"
        '
        'Label_Desc
        '
        Me.Label_Desc.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Desc.ForeColor = System.Drawing.Color.DimGray
        Me.Label_Desc.Location = New System.Drawing.Point(11, 29)
        Me.Label_Desc.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Desc.Name = "Label_Desc"
        Me.Label_Desc.Size = New System.Drawing.Size(334, 40)
        Me.Label_Desc.TabIndex = 19
        Me.Label_Desc.Text = "Parameter Description"
        Me.Label_Desc.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox_DefaultValue
        '
        Me.TextBox_DefaultValue.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_DefaultValue.Location = New System.Drawing.Point(68, 102)
        Me.TextBox_DefaultValue.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_DefaultValue.Multiline = True
        Me.TextBox_DefaultValue.Name = "TextBox_DefaultValue"
        Me.TextBox_DefaultValue.ReadOnly = True
        Me.TextBox_DefaultValue.Size = New System.Drawing.Size(70, 33)
        Me.TextBox_DefaultValue.TabIndex = 18
        '
        'CheckBox_EEPROM
        '
        Me.CheckBox_EEPROM.AutoSize = True
        Me.CheckBox_EEPROM.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_EEPROM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_EEPROM.Location = New System.Drawing.Point(30, 208)
        Me.CheckBox_EEPROM.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_EEPROM.Name = "CheckBox_EEPROM"
        Me.CheckBox_EEPROM.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox_EEPROM.TabIndex = 3
        Me.CheckBox_EEPROM.Text = "Save To EEPROM"
        Me.CheckBox_EEPROM.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.LightYellow
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label_Common)
        Me.Panel1.Font = New System.Drawing.Font("微软雅黑", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(145, 77)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.Panel1.Size = New System.Drawing.Size(200, 142)
        Me.Panel1.TabIndex = 17
        '
        'Label_Common
        '
        Me.Label_Common.AutoSize = True
        Me.Label_Common.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Common.Location = New System.Drawing.Point(3, 3)
        Me.Label_Common.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_Common.MaximumSize = New System.Drawing.Size(178, 0)
        Me.Label_Common.Name = "Label_Common"
        Me.Label_Common.Size = New System.Drawing.Size(83, 12)
        Me.Label_Common.TabIndex = 0
        Me.Label_Common.Text = "Setting Range"
        '
        'TextBox_Max
        '
        Me.TextBox_Max.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Max.Location = New System.Drawing.Point(68, 173)
        Me.TextBox_Max.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_Max.Name = "TextBox_Max"
        Me.TextBox_Max.ReadOnly = True
        Me.TextBox_Max.Size = New System.Drawing.Size(70, 21)
        Me.TextBox_Max.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(35, 176)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Max."
        '
        'TextBox_Min
        '
        Me.TextBox_Min.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Min.Location = New System.Drawing.Point(68, 141)
        Me.TextBox_Min.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_Min.Name = "TextBox_Min"
        Me.TextBox_Min.ReadOnly = True
        Me.TextBox_Min.Size = New System.Drawing.Size(70, 21)
        Me.TextBox_Min.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(35, 144)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Min."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(17, 114)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Default"
        '
        'TextBox_CurrentValue
        '
        Me.TextBox_CurrentValue.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_CurrentValue.Location = New System.Drawing.Point(68, 77)
        Me.TextBox_CurrentValue.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_CurrentValue.Name = "TextBox_CurrentValue"
        Me.TextBox_CurrentValue.Size = New System.Drawing.Size(70, 21)
        Me.TextBox_CurrentValue.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(17, 80)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Current"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Black
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("微软雅黑", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(150, 82)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(200, 142)
        Me.TextBox1.TabIndex = 16
        '
        'Dialog_EditParaFile
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(374, 289)
        Me.Controls.Add(Me.GroupBox_SetValue)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_EditParaFile"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Parameter【Offline】"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox_SetValue.ResumeLayout(False)
        Me.GroupBox_SetValue.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox_SetValue As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_Common As System.Windows.Forms.Label
    Friend WithEvents TextBox_Max As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Min As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CurrentValue As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_EEPROM As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_DefaultValue As System.Windows.Forms.TextBox
    Friend WithEvents Label_Desc As System.Windows.Forms.Label

End Class
