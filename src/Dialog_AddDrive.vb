''' <summary>
''' Chooses the bus address range that Search Connected Inverter scans. OK stores it in
''' SearchAddressFrom and SearchAddressTo.
''' </summary>
Public Class Dialog_AddDrive

    Private Sub Dialog_AddDrive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            NumericUpDown_From.Value = If(SearchAddressFrom = 0, 1, SearchAddressFrom)
            NumericUpDown_To.Value = If(SearchAddressTo = 0, 247, SearchAddressTo)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' Mono takes a typed number into Value only when the box is left, so the number shown
            ' is used, kept within the box's range
            NumericUpDown_From.Value = Math.Min(Math.Max(CDec(Val(NumericUpDown_From.Text)), NumericUpDown_From.Minimum), NumericUpDown_From.Maximum)
            NumericUpDown_To.Value = Math.Min(Math.Max(CDec(Val(NumericUpDown_To.Text)), NumericUpDown_To.Minimum), NumericUpDown_To.Maximum)
            If NumericUpDown_From.Value > NumericUpDown_To.Value Then
                MessageBox.Show("The start address must not be above the end address.", "Address Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                NumericUpDown_From.Focus()
                Exit Sub
            End If
            SearchAddressFrom = CShort(NumericUpDown_From.Value)
            SearchAddressTo = CShort(NumericUpDown_To.Value)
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
