Imports System.IO.Ports

''' <summary>
''' Modbus RTU exchanges with the inverters over Form_Main's SerialPort. A frame is the bus
''' address, the function, the data and a CRC-16 sent low byte first. Results from 0 to &amp;HFFFF
''' are values; a failure is N * &amp;H10000 for a drive's exception code N, or &amp;H30000 when no
''' valid reply came.
''' </summary>
Module Module_Comms

    Public Const NoReply As Integer = &H30000

    'CRC-16 of Modbus RTU: polynomial &HA001, initial value &HFFFF
    Public Function CRC16(ByVal data() As Byte, ByVal count As Integer) As Integer
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To count - 1
            crc = crc Xor data(i)
            For b As Integer = 1 To 8
                If (crc And 1) = 1 Then
                    crc = (crc >> 1) Xor &HA001
                Else
                    crc = crc >> 1
                End If
            Next
        Next
        Return crc
    End Function

    ''' <summary>
    ''' Sends one request of function 03 (read one register) or 06 (write one register) and
    ''' returns the register's value, the drive's exception code times &amp;H10000, or NoReply.
    ''' Address 0 is broadcast: a write is sent and not answered, a read is not sent.
    ''' </summary>
    Private Function Exchange(ByVal address As Short, ByVal func As Byte, ByVal register As Integer, ByVal value As Integer) As Integer
        Dim port As SerialPort = Form_Main.SerialPort
        If IsOffline OrElse Not port.IsOpen Then Return NoReply
        If address = 0 And func = 3 Then Return NoReply

        SendCommand = New Byte() {CByte(address), func, CByte((register >> 8) And &HFF), CByte(register And &HFF),
                                  CByte((value >> 8) And &HFF), CByte(value And &HFF), 0, 0}
        Dim crc As Integer = CRC16(SendCommand, 6)
        SendCommand(6) = CByte(crc And &HFF)
        SendCommand(7) = CByte(crc >> 8)
        SendCommandText = BitConverter.ToString(SendCommand)

        port.DiscardInBuffer()
        port.Write(SendCommand, 0, 8)
        If address = 0 Then Return value

        'A read answers address, 03, byte count, two data bytes and the CRC; a write echoes the
        'request; an exception answers address, function + &H80, code and the CRC.
        Dim expected As Integer = If(func = 3, 7, 8)
        Dim reply(7) As Byte, got As Integer = 0
        'Only the progress window's Cancel is handled during the delay; a handler run meanwhile may
        'close the port. The time allowed for the reply starts after the delay.
        If Dialog_Progress.Visible Then Delayms(nCommReadDelay) Else Threading.Thread.Sleep(nCommReadDelay)
        If Not port.IsOpen Then Return NoReply
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do While got < expected And watch.ElapsedMilliseconds < nCommTimeOut
            If port.BytesToRead > 0 Then
                got += port.Read(reply, got, Math.Min(port.BytesToRead, expected - got))
                If got >= 2 AndAlso reply(1) = (func Or &H80) Then expected = 5
            Else
                Threading.Thread.Sleep(1)
            End If
        Loop
        ReDim Preserve reply(got - 1)
        ReadMessage = reply

        If got < expected OrElse reply(0) <> address OrElse (reply(1) And &H7F) <> func Then Return NoReply
        crc = CRC16(reply, expected - 2)
        If reply(expected - 2) <> (crc And &HFF) OrElse reply(expected - 1) <> (crc >> 8) Then Return NoReply
        If expected = 5 Then
            nNRC = reply(2)
            Return nNRC * &H10000
        End If
        If func = 3 Then Return reply(3) * 256 + reply(4)
        Return reply(4) * 256 + reply(5)
    End Function

    ''' <summary>
    ''' Reads register funcGroup * 256 + index: &amp;HF0 + group for a parameter, 48 for the run
    ''' state (&amp;H3000) and &amp;H80 for the fault code (&amp;H8000).
    ''' </summary>
    Public Function ReadDriveFunc(ByVal address As Short, ByVal funcGroup As Integer, ByVal index As Integer) As Integer
        nCommPriority = nCommPriority_ReadDriveFunc
        Return Exchange(address, 3, funcGroup * 256 + index, 1)
    End Function

    ''' <summary>
    ''' Writes a control register; register and value come as hex text such as "2000", "0006".
    ''' </summary>
    Public Function WriteControlWord(ByVal address As Short, ByVal register As String, ByVal value As String) As Integer
        nCommPriority = nCommPriority_WriteControlWord
        Return Exchange(address, 6, CInt(Val("&H" & register & "&")), CInt(Val("&H" & value & "&")))
    End Function

    ''' <summary>
    ''' Writes a parameter from the text the lists show, converted by the drive's definition of
    ''' it. Groups 0 to 15 go to the EEPROM copy at (&amp;HF0 + group) * 256 + index unless
    ''' WriteToRAM is set; group 16 (&amp;H1000, the communication setting value) exists in RAM only.
    ''' </summary>
    Public Function WriteFuncToINV(ByVal drive As DriveType, ByVal group As Short, ByVal index As Short, ByVal value As String) As Integer
        Dim raw As Integer
        Dim known As Boolean = drive.Para IsNot Nothing AndAlso group <= drive.Para.GetUpperBound(0) AndAlso index <= drive.Para.GetUpperBound(1) AndAlso drive.Para(group, index).Desc <> ""
        nCommPriority = nCommPriority_WriteFuncToINV
        If Not known Then
            raw = CInt(Val(value))
        Else
            Select Case drive.Para(group, index).Style
                Case 1
                    raw = CInt(Val("&H" & Trim(value) & "&"))
                Case 2
                    raw = CInt(Val(value))
                Case Else
                    raw = CInt(Math.Round(Val(value) * Math.Max(1, drive.Para(group, index).Exponent)))
            End Select
        End If
        raw = raw And &HFFFF

        Dim register As Integer = If(WriteToRAM Or group > 15, group * 256 + index, (&HF0 + group) * 256 + index)
        Dim result As Integer = Exchange(drive.Address, 6, register, raw)
        If result <= &HFFFF And known Then drive.Para(group, index).MemoryValue = value
        Return result
    End Function

    ''' <summary>
    ''' Reads the status items of one block (1: indexes 0-7, 2: 8-15, 3: 16-23, 4: 24-32) into
    ''' drive.Status(i).MemoryValue, scaled by each item's Exponent. Returns the last result.
    ''' </summary>
    Public Function ReadStatusPara(ByVal drive As DriveType, ByVal block As Short) As Integer
        Dim result As Integer = NoReply
        Dim last As Integer = If(block = 4, 32, block * 8 - 1)
        For i As Integer = (block - 1) * 8 To Math.Min(last, drive.Status.GetUpperBound(0))
            If drive.Status(i).Desc <> "" Then
                Dim register As Integer = CInt(Val("&H" & drive.Status(i).Addr & "&"))
                result = ReadDriveFunc(drive.Address, register >> 8, register And &HFF)
                If result <= &HFFFF Then drive.Status(i).MemoryValue = ScaleValue(result, drive.Status(i).Exponent)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Waits while the windows keep processing their messages, so a Cancel button still works.
    ''' </summary>
    Public Sub Delayms(ByVal ms As Integer)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do While watch.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    ''' <summary>
    ''' Names the failure behind a result above &amp;HFFFF, shows it and writes it to the log.
    ''' </summary>
    Public Sub InfoTip(ByVal code As Integer)
        Dim text As String
        Select Case code
            Case &H10000
                text = "The inverter has no such parameter."
            Case NoReply
                text = "The inverter does not answer. Please check the communication cable and settings."
            Case &H50000
                text = "The inverter refuses this value: the parameter is read-only, or cannot be changed while running."
            Case Else
                text = "Communication failure, code " & Hex(code) & "."
        End Select
        ErrorLog.WriteLog(New Exception(text))
        MessageBox.Show(text, "Communication Failure", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

End Module
