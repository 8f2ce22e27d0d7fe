Imports System.IO.Ports

' Module_Comms against the inverter stand-in: drive 1 (LANRALOR) and drive 3 (KE600A).
<Collection("UI")>
Public Class CommsTests

    ''' <summary>
    ''' Other test classes call this too. It points the port globals at /dev/ttyUSB0 with 9600 baud,
    ''' no parity and two stop bits. It opens the port only when the program is offline or the port
    ''' is closed, so one open connection carries over from test to test, and it fails the test if
    ''' SetOnline returns False.
    ''' </summary>
    Friend Shared Sub Online()
        Dim main = UI.Main()
        CurrentCommsIdx = "/dev/ttyUSB0"
        CurrentBaud = 9600
        CurrentParity = Parity.None
        CurrentStopBits = StopBits.Two
        If IsOffline OrElse Not main.SerialPort.IsOpen Then Assert.True(main.SetOnline(True))
    End Sub

    ''' <summary>
    ''' CRC16 takes the byte count as its second argument. The expected &amp;HA84 has low byte 84
    ''' and high byte 0A, which is the order the frame sends them in.
    ''' </summary>
    <Fact>
    Public Sub CrcOfAKnownFrame()
        ' The well-known request 01 03 00 00 00 01 ends with the CRC bytes 84 0A
        Assert.Equal(&HA84, CRC16(New Byte() {1, 3, 0, 0, 0, 1}, 6))
    End Sub

    ' Drive 1 as the program knows it after a search
    Private Shared Function Drive1() As DriveType
        Return New DriveType With {.Address = 1, .Para = ReadParameterInfoFromFile("LANRALOR")}
    End Function

    <Fact>
    Public Sub WritesToEepromAndToRam()
        UI.Run(Sub()
                   Online()
                   Dim d = Drive1()
                   WriteToRAM = False
                   ' With WriteToRAM False, "45.50" on P0-05 goes out as 4550 (two decimals, so
                   ' 45.50 × 100) and byte 2 of the command sent is &HF0. With WriteToRAM True
                   ' that byte is 0, as the asserts after the switch check.
                   Assert.Equal(4550, WriteFuncToINV(d, 0, 5, "45.50"))
                   Assert.Equal(&HF0, CInt(SendCommand(2)))
                   Assert.Equal("45.50", d.Para(0, 5).MemoryValue)
                   Assert.Equal(4550, ReadDriveFunc(1, &HF0, 5))
                   WriteToRAM = True
                   Assert.Equal(4000, WriteFuncToINV(d, 0, 5, "40.00"))
                   Assert.Equal(0, CInt(SendCommand(2)))
                   Assert.Equal(4000, ReadDriveFunc(1, 0, 5))
                   WriteToRAM = False
                   ' Sets WriteToRAM back to False and puts P0-05 back to 50.00, the value the
                   ' later tests read as its bound.
                   WriteFuncToINV(d, 0, 5, "50.00")
               End Sub)
    End Sub

    <Fact>
    Public Sub WritesAScaledSignedValue()
        UI.Run(Sub()
                   Online()
                   Dim d = Drive1()
                   ' P4-09, magnification 10, signed: -12.5 goes as the two's complement of -125
                   Assert.Equal(&HFF83, WriteFuncToINV(d, 4, 9, "-12.5"))
                   ' The high byte is &HF0 plus the group, so P4-09 is register &HF409. It holds
                   ' the raw 16-bit pattern of -125: 65536 - 125 = 65411 = &HFF83.
                   Assert.Equal(&HFF83, ReadDriveFunc(1, &HF4, 9))
                   WriteFuncToINV(d, 4, 9, "0.0")
               End Sub)
    End Sub

    <Fact>
    Public Sub DriveExceptionsAndSilence()
        UI.Run(Sub()
                   Online()
                   ' P7-06 is read-only; register &HF063 does not exist
                   Assert.Equal(&H50000, WriteFuncToINV(Drive1(), 7, 6, "2.00"))
                   ' The failure results are all above &HFFFF, so none of them can be mistaken for
                   ' a 16-bit register value.
                   Assert.Equal(&H10000, ReadDriveFunc(1, &HF0, 99))
                   Dim watch = Diagnostics.Stopwatch.StartNew()
                   ' No drive answers at address 2, so the read takes at least nCommTimeOut, and
                   ' at most the read delay plus that timeout with 100 ms of slack.
                   Assert.Equal(&H30000, ReadDriveFunc(2, &HF0, 0))
                   Assert.InRange(watch.ElapsedMilliseconds, nCommTimeOut, nCommReadDelay + nCommTimeOut + 100)
                   Main().SetOnline(False)
                   ' Offline, a read of a register that exists gives the same &H30000 as a drive
                   ' that stays silent.
                   Assert.Equal(&H30000, ReadDriveFunc(1, &HF0, 10))
               End Sub)
    End Sub

End Class
