<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_AddDrive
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
        Me.Label_From = New System.Windows.Forms.Label()
        Me.Label_To = New System.Windows.Forms.Label()
        Me.NumericUpDown_From = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_To = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NumericUpDown_From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_To, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(98, 76)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 4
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
        'Label_From
        '
        Me.Label_From.AutoSize = True
        Me.Label_From.Location = New System.Drawing.Point(12, 15)
        Me.Label_From.Name = "Label_From"
        Me.Label_From.TabIndex = 0
        Me.Label_From.Text = "From Address"
        '
        'Label_To
        '
        Me.Label_To.AutoSize = True
        Me.Label_To.Location = New System.Drawing.Point(12, 45)
        Me.Label_To.Name = "Label_To"
        Me.Label_To.TabIndex = 2
        Me.Label_To.Text = "To Address"
        '
        'NumericUpDown_From
        '
        Me.NumericUpDown_From.Location = New System.Drawing.Point(110, 12)
        Me.NumericUpDown_From.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NumericUpDown_From.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_From.Name = "NumericUpDown_From"
        Me.NumericUpDown_From.Size = New System.Drawing.Size(134, 21)
        Me.NumericUpDown_From.TabIndex = 1
        Me.NumericUpDown_From.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_To
        '
        Me.NumericUpDown_To.Location = New System.Drawing.Point(110, 42)
        Me.NumericUpDown_To.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NumericUpDown_To.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_To.Name = "NumericUpDown_To"
        Me.NumericUpDown_To.Size = New System.Drawing.Size(134, 21)
        Me.NumericUpDown_To.TabIndex = 3
        Me.NumericUpDown_To.Value = New Decimal(New Integer() {247, 0, 0, 0})
        '
        'Dialog_AddDrive
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(256, 115)
        Me.Controls.Add(Me.Label_From)
        Me.Controls.Add(Me.NumericUpDown_From)
        Me.Controls.Add(Me.Label_To)
        Me.Controls.Add(Me.NumericUpDown_To)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_AddDrive"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search Connected Inverter"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.NumericUpDown_From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_To, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label_From As System.Windows.Forms.Label
    Friend WithEvents Label_To As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_From As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_To As System.Windows.Forms.NumericUpDown

End Class
