' STAND-IN: not the inverters' firmware. It plays one or more drives on one serial line, so that
' the program's online jobs can run where no inverter and no serial port exist. It answers Modbus
' RTU functions 03 and 06 from the defaults of the program's .par files and its own small state.
' A write to &H8000 trips a drive with that fault code.
'
' Usage: InverterStub <line> <address>:<model code>:<rated kW>:<fault code>:<par file> [...]
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' Plays the drives named on the command line on one serial line: LoadDrive fills each drive's
''' parameter defaults and modify levels from a .par file, Main passes each request with a good CRC
''' to Answer, and Answer goes through Read and Write. Read and Write return -N for exception N,
''' which Answer sends back as an exception reply. Registers below &amp;H1000 are raised by
''' &amp;HF000, so a parameter's RAM and EEPROM addresses reach the same value.
''' </summary>
Module Program

    Class Drive
        Public Address As Integer
        Public Model As Integer
        Public Power As Double
        Public Fault As Integer
        Public RunState As Integer = 3
        Public SetValue As Integer
        Public Values As New Dictionary(Of Integer, Integer)   'parameters by (&HF0 + group) * 256 + index
        Public Levels As New Dictionary(Of Integer, Integer)   'modify level: 0 run-write, 1 stop-write, 2 read-only
    End Class

    ReadOnly Drives As New Dictionary(Of Integer, Drive)

    Function Crc(ByVal data() As Byte, ByVal count As Integer) As Integer
        Dim value As Integer = &HFFFF
        For i As Integer = 0 To count - 1
            value = value Xor data(i)
            For b As Integer = 1 To 8
                value = If((value And 1) = 1, (value >> 1) Xor &HA001, value >> 1)
            Next
        Next
        Return value
    End Function

    Sub LoadDrive(ByVal spec As String)
        Dim f() As String = spec.Split(":"c)
        Dim d As New Drive With {.Address = CInt(f(0)), .Model = CInt(f(1)), .Power = Val(f(2)), .Fault = CInt(f(3))}
        Using reader As New TextFieldParser(f(4))
            reader.SetDelimiters(",")
            Do While Not reader.EndOfData
                Dim row() As String = reader.ReadFields()
                If row(0) = "Address code" Then Continue Do
                Dim register As Integer = CInt("&H" & row(0))
                Dim raw As Integer
                Select Case CInt(row(8))
                    Case 1 : raw = CInt("&H" & row(4))
                    Case 2 : raw = CInt(Val(row(4)))
                    Case Else : raw = CInt(Math.Round(Val(row(4)) * CInt(row(5))))
                End Select
                d.Values(register) = raw And &HFFFF
                d.Levels(register) = CInt(row(6))
            Loop
        End Using
        d.Values(&HF700) = CInt(d.Power * 10)
        d.Values(&HF70A) = d.Model
        Drives(d.Address) = d
    End Sub

    'The running status items, registers &H1001 to &H100A, computed from the drive's state
    Function Status(ByVal d As Drive, ByVal register As Integer) As Integer
        Dim running As Boolean = d.RunState <> 3
        Dim maxFreq As Integer = d.Values(&HF00A)
        'The set-point is a signed 16-bit value; the frequencies follow its magnitude
        Dim setPoint As Integer = If(d.SetValue > &H7FFF, d.SetValue - &H10000, d.SetValue)
        Dim setFreq As Integer = CInt(Math.Abs(setPoint) * CLng(maxFreq) \ 10000)
        Dim runFreq As Integer = If(running, setFreq, 0)
        Select Case register
            Case &H1001 : Return runFreq
            Case &H1002 : Return setFreq
            Case &H1003 : Return 5400
            Case &H1004 : Return If(maxFreq = 0, 0, 380 * runFreq \ maxFreq)
            Case &H1005 : Return If(running, 150, 0)
            Case &H1006 : Return If(maxFreq = 0, 0, CInt(d.Power * 10 * runFreq / maxFreq))
            Case &H1007 : Return If(running, 500, 0)
            Case &H1008 : Return runFreq * 30 \ 100
            Case &H1009 : Return 0
            Case Else : Return If(running, 1, 0)
        End Select
    End Function

    'A register's value, or -N for exception N
    Function Read(ByVal d As Drive, ByVal register As Integer) As Integer
        If register < &H1000 Then register += &HF000
        If d.Values.ContainsKey(register) Then Return d.Values(register)
        Select Case register
            Case &H1000 : Return d.SetValue
            Case &H1001 To &H100A : Return Status(d, register)
            Case &H3000 : Return d.RunState
            Case &H8000 : Return d.Fault
        End Select
        Return -1
    End Function

    Function Write(ByVal d As Drive, ByVal register As Integer, ByVal value As Integer) As Integer
        If register < &H1000 Then register += &HF000
        If d.Levels.ContainsKey(register) Then
            If d.Levels(register) = 2 OrElse (d.Levels(register) = 1 And d.RunState <> 3) Then Return -5
            d.Values(register) = value
        ElseIf register = &H1000 Then
            d.SetValue = value
        ElseIf register = &H8000 Then
            d.Fault = value     'a trip, for a test that needs a faulted drive
        ElseIf register = &H2000 Then
            Select Case value
                Case 1, 3 : d.RunState = 1
                Case 2, 4 : d.RunState = 2
                Case 5, 6 : d.RunState = 3
                Case 7 : d.Fault = 0
            End Select
        Else
            Return -1
        End If
        Return value
    End Function

    Function Frame(ParamArray bytes() As Integer) As Byte()
        Dim f(bytes.Length + 1) As Byte
        For i As Integer = 0 To bytes.Length - 1
            f(i) = CByte(bytes(i) And &HFF)
        Next
        Dim c As Integer = Crc(f, bytes.Length)
        f(bytes.Length) = CByte(c And &HFF)
        f(bytes.Length + 1) = CByte(c >> 8)
        Return f
    End Function

    'The answer to one request, Nothing where none is due
    Function Answer(ByVal q() As Byte) As Byte()
        Dim address As Integer = q(0), func As Integer = q(1)
        Dim register As Integer = q(2) * 256 + q(3), value As Integer = q(4) * 256 + q(5)
        Dim text As String = String.Format("addr {0} func {1:X2} reg {2:X4} value {3:X4}: ", address, func, register, value)
        Dim reply() As Byte = Nothing
        If address = 0 And func = 6 Then
            For Each d As Drive In Drives.Values
                Write(d, register, value)
            Next
            Console.WriteLine(text & "broadcast")
            Return Nothing
        End If
        If Not Drives.ContainsKey(address) Then
            Console.WriteLine(text & "no such drive")
            Return Nothing
        End If
        Dim drive As Drive = Drives(address)
        Dim result As Integer = -1
        If func = 3 Then
            Dim data As New List(Of Integer) From {address, 3, value * 2}
            For r As Integer = register To register + value - 1
                result = Read(drive, r)
                If result < 0 Then Exit For
                data.Add(result >> 8)
                data.Add(result)
            Next
            If result >= 0 Then reply = Frame(data.ToArray())
        ElseIf func = 6 Then
            result = Write(drive, register, value)
            If result >= 0 Then reply = Frame(address, 6, q(2), q(3), q(4), q(5))
        End If
        If reply Is Nothing Then reply = Frame(address, func Or &H80, -result)
        Console.WriteLine(text & BitConverter.ToString(reply))
        Return reply
    End Function

    Sub Main(ByVal args() As String)
        For Each spec As String In args.Skip(1)
            LoadDrive(spec)
        Next
        ' Separate streams for the two directions: a buffered read-write stream on a terminal
        ' writes back what it has read.
        Using line As New IO.FileStream(args(0), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite, 1),
              output As New IO.FileStream(args(0), IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite, 1)
            Dim pending As New List(Of Byte), chunk(255) As Byte
            Console.WriteLine("Inverter stand-in on {0}, drives {1}", args(0), String.Join(", ", Drives.Keys))
            Do
                Dim n As Integer = line.Read(chunk, 0, chunk.Length)
                If n <= 0 Then Exit Do
                pending.AddRange(chunk.Take(n))
                ' Requests are cut into fixed 8-byte blocks rather than at the silent gap that
                ' ends a Modbus RTU frame. After a bad CRC, everything buffered is dropped,
                ' including bytes of any following request that arrived in the same chunk.
                Do While pending.Count >= 8
                    Dim q() As Byte = pending.Take(8).ToArray()
                    Dim c As Integer = Crc(q, 6)
                    If q(6) <> (c And &HFF) OrElse q(7) <> (c >> 8) Then
                        Console.WriteLine("bad CRC: " & BitConverter.ToString(pending.ToArray()))
                        pending.Clear()
                        Exit Do
                    End If
                    pending.RemoveRange(0, 8)
                    Dim reply() As Byte = Answer(q)
                    If reply IsNot Nothing Then
                        output.Write(reply, 0, reply.Length)
                        output.Flush()
                    End If
                Loop
            Loop
        End Using
    End Sub

End Module
