<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_CommsSetting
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
        Me.Label_Port = New System.Windows.Forms.Label()
        Me.Label_Baud = New System.Windows.Forms.Label()
        Me.Label_Parity = New System.Windows.Forms.Label()
        Me.Label_StopBits = New System.Windows.Forms.Label()
        Me.ComboBox_Port = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Baud = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Parity = New System.Windows.Forms.ComboBox()
        Me.ComboBox_StopBits = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(98, 136)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label_Port
        '
        Me.Label_Port.AutoSize = True
        Me.Label_Port.Location = New System.Drawing.Point(12, 15)
        Me.Label_Port.Name = "Label_Port"
        Me.Label_Port.TabIndex = 0
        Me.Label_Port.Text = "Serial Port"
        '
        'Label_Baud
        '
        Me.Label_Baud.AutoSize = True
        Me.Label_Baud.Location = New System.Drawing.Point(12, 45)
        Me.Label_Baud.Name = "Label_Baud"
        Me.Label_Baud.TabIndex = 2
        Me.Label_Baud.Text = "Baud Rate"
        '
        'Label_Parity
        '
        Me.Label_Parity.AutoSize = True
        Me.Label_Parity.Location = New System.Drawing.Point(12, 75)
        Me.Label_Parity.Name = "Label_Parity"
        Me.Label_Parity.TabIndex = 4
        Me.Label_Parity.Text = "Parity"
        '
        'Label_StopBits
        '
        Me.Label_StopBits.AutoSize = True
        Me.Label_StopBits.Location = New System.Drawing.Point(12, 105)
        Me.Label_StopBits.Name = "Label_StopBits"
        Me.Label_StopBits.TabIndex = 6
        Me.Label_StopBits.Text = "Stop Bits"
        '
        'ComboBox_Port
        '
        Me.ComboBox_Port.Location = New System.Drawing.Point(110, 12)
        Me.ComboBox_Port.Name = "ComboBox_Port"
        Me.ComboBox_Port.Size = New System.Drawing.Size(134, 20)
        Me.ComboBox_Port.TabIndex = 1
        '
        'ComboBox_Baud
        '
        Me.ComboBox_Baud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Baud.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.ComboBox_Baud.Location = New System.Drawing.Point(110, 42)
        Me.ComboBox_Baud.Name = "ComboBox_Baud"
        Me.ComboBox_Baud.Size = New System.Drawing.Size(134, 20)
        Me.ComboBox_Baud.TabIndex = 3
        '
        'ComboBox_Parity
        '
        Me.ComboBox_Parity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Parity.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.ComboBox_Parity.Location = New System.Drawing.Point(110, 72)
        Me.ComboBox_Parity.Name = "ComboBox_Parity"
        Me.ComboBox_Parity.Size = New System.Drawing.Size(134, 20)
        Me.ComboBox_Parity.TabIndex = 5
        '
        'ComboBox_StopBits
        '
        Me.ComboBox_StopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_StopBits.Items.AddRange(New Object() {"1", "2"})
        Me.ComboBox_StopBits.Location = New System.Drawing.Point(110, 102)
        Me.ComboBox_StopBits.Name = "ComboBox_StopBits"
        Me.ComboBox_StopBits.Size = New System.Drawing.Size(134, 20)
        Me.ComboBox_StopBits.TabIndex = 7
        '
        'Dialog_CommsSetting
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(256, 175)
        Me.Controls.Add(Me.Label_Port)
        Me.Controls.Add(Me.ComboBox_Port)
        Me.Controls.Add(Me.Label_Baud)
        Me.Controls.Add(Me.ComboBox_Baud)
        Me.Controls.Add(Me.Label_Parity)
        Me.Controls.Add(Me.ComboBox_Parity)
        Me.Controls.Add(Me.Label_StopBits)
        Me.Controls.Add(Me.ComboBox_StopBits)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_CommsSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Communication Settings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label_Port As System.Windows.Forms.Label
    Friend WithEvents Label_Baud As System.Windows.Forms.Label
    Friend WithEvents Label_Parity As System.Windows.Forms.Label
    Friend WithEvents Label_StopBits As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Port As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Baud As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Parity As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_StopBits As System.Windows.Forms.ComboBox

End Class
