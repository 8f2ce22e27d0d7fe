<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_MonitorSet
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
        Me.ListView_Status = New System.Windows.Forms.ListView()
        Me.ColumnHeader_Addr = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_Desc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label_Speed = New System.Windows.Forms.Label()
        Me.NumericUpDown_Speed = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NumericUpDown_Speed, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(226, 306)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 3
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
        'ListView_Status
        '
        Me.ListView_Status.CheckBoxes = True
        Me.ListView_Status.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_Addr, Me.ColumnHeader_Desc})
        Me.ListView_Status.FullRowSelect = True
        Me.ListView_Status.GridLines = True
        Me.ListView_Status.Location = New System.Drawing.Point(12, 12)
        Me.ListView_Status.Name = "ListView_Status"
        Me.ListView_Status.Size = New System.Drawing.Size(360, 250)
        Me.ListView_Status.TabIndex = 0
        Me.ListView_Status.UseCompatibleStateImageBehavior = False
        Me.ListView_Status.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_Addr
        '
        Me.ColumnHeader_Addr.Text = "Address"
        Me.ColumnHeader_Addr.Width = 80
        '
        'ColumnHeader_Desc
        '
        Me.ColumnHeader_Desc.Text = "Description"
        Me.ColumnHeader_Desc.Width = 250
        '
        'Label_Speed
        '
        Me.Label_Speed.AutoSize = True
        Me.Label_Speed.Location = New System.Drawing.Point(12, 277)
        Me.Label_Speed.Name = "Label_Speed"
        Me.Label_Speed.TabIndex = 1
        Me.Label_Speed.Text = "Refresh rate (0 off, 1 slowest, 7 fastest)"
        '
        'NumericUpDown_Speed
        '
        Me.NumericUpDown_Speed.Location = New System.Drawing.Point(300, 274)
        Me.NumericUpDown_Speed.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericUpDown_Speed.Name = "NumericUpDown_Speed"
        Me.NumericUpDown_Speed.Size = New System.Drawing.Size(72, 21)
        Me.NumericUpDown_Speed.TabIndex = 2
        '
        'Dialog_MonitorSet
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(384, 345)
        Me.Controls.Add(Me.ListView_Status)
        Me.Controls.Add(Me.Label_Speed)
        Me.Controls.Add(Me.NumericUpDown_Speed)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_MonitorSet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Custom Monitoring Parameter List"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.NumericUpDown_Speed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ListView_Status As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader_Addr As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_Desc As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_Speed As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Speed As System.Windows.Forms.NumericUpDown

End Class
