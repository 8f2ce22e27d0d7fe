''' <summary>
''' Chooses which status items of the monitored drive, Drive(MonitorAddress1), the Running
''' Status list shows, and how often they are read (StatusFlashSpeed: 0 off, 1 slowest to 7).
''' </summary>
Public Class Dialog_MonitorSet

    Private Sub Dialog_MonitorSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim item As ListViewItem
        Try
            ListView_Status.Items.Clear()
            With Drive(MonitorAddress1)
                For i As Short = 0 To CShort(.Status.GetUpperBound(0))
                    If .Status(i).Desc = "" Then Exit For
                    item = New ListViewItem(New String() {.Status(i).Addr, .Status(i).Desc})
                    item.Tag = i
                    item.Checked = Form_Main.ListView_RunStatus.Items.ContainsKey("Status" & i)
                    ListView_Status.Items.Add(item)
                Next
            End With
            NumericUpDown_Speed.Value = StatusFlashSpeed
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim lvItem As ListViewItem
        Dim i As Short
        Try
            ' The rows are built the way ComboBox_MonitorDrive1_TextChanged builds them: Tag is
            ' the status index, which ReadStatus uses to pick the block to read.
            Form_Main.ListView_RunStatus.Items.Clear()
            For Each item As ListViewItem In ListView_Status.CheckedItems
                i = CShort(item.Tag)
                lvItem = New ListViewItem(New String() {Drive(MonitorAddress1).Status(i).Addr, Drive(MonitorAddress1).Status(i).Desc, ""})
                lvItem.Tag = i
                lvItem.Name = "Status" & i
                Form_Main.ListView_RunStatus.Items.Add(lvItem)
            Next
            ' The number shown, as in Dialog_AddDrive: Mono may not have taken it into Value yet
            NumericUpDown_Speed.Value = Math.Min(Math.Max(CDec(Val(NumericUpDown_Speed.Text)), NumericUpDown_Speed.Minimum), NumericUpDown_Speed.Maximum)
            StatusFlashSpeed = CShort(NumericUpDown_Speed.Value)
            StatusItemsSelectedChanged = True
            StatusFlashEnabled = True
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
