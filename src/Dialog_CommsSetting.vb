Imports System.IO.Ports

''' <summary>
''' Chooses the serial port, baud rate, parity and stop bits. OK stores them in CurrentCommsIdx,
''' CurrentBaud, CurrentParity and CurrentStopBits, which SetOnline applies to the port.
''' </summary>
Public Class Dialog_CommsSetting

    'Stop bits in the order of ComboBox_StopBits' items
    Private ReadOnly StopBitsList() As StopBits = {StopBits.One, StopBits.Two}

    Private Sub Dialog_CommsSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ComboBox_Port.Items.Clear()
            ' Rebuilt on every load from the ports the system reports at that moment.
            ComboBox_Port.Items.AddRange(SerialPort.GetPortNames())
            ' Text is set rather than a selection, so a stored port missing from the list still
            ' shows.
            ComboBox_Port.Text = CurrentCommsIdx
            ComboBox_Baud.Text = CStr(CurrentBaud)
            ' The items must follow the Parity enum order (None, Odd, Even, Mark, Space), because
            ' OK casts the index straight back.
            ComboBox_Parity.SelectedIndex = CurrentParity
            ' IndexOf gives -1, meaning no selection, when the stored value is neither One nor
            ' Two.
            ComboBox_StopBits.SelectedIndex = Array.IndexOf(StopBitsList, CurrentStopBits)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' A blank port keeps the dialog open, since DialogResult is not set.
            If Trim(ComboBox_Port.Text) = "" Then
                MessageBox.Show("Please select or enter a serial port.", "None Serial Port", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ComboBox_Port.Focus()
                Exit Sub
            End If
            CurrentCommsIdx = Trim(ComboBox_Port.Text)
            ' A baud that is not a number throws here; the catch reports it and the dialog stays
            ' open.
            CurrentBaud = CInt(ComboBox_Baud.Text)
            CurrentParity = CType(ComboBox_Parity.SelectedIndex, Parity)
            CurrentStopBits = StopBitsList(ComboBox_StopBits.SelectedIndex)
            ' Callers check this result after ShowDialog before going online.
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
