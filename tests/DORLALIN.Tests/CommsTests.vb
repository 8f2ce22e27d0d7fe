Imports System.IO.Ports

' Module_Comms against the inverter stand-in: drive 1 (LANRALOR) and drive 3 (KE600A).
<Collection("UI")>
Public Class CommsTests

    Friend Shared Sub Online()
        Dim main = UI.Main()
        CurrentCommsIdx = "/dev/ttyUSB0"
        CurrentBaud = 9600
        CurrentParity = Parity.None
        CurrentStopBits = StopBits.Two
        If IsOffline OrElse Not main.SerialPort.IsOpen Then Assert.True(main.SetOnline(True))
    End Sub

    <Fact>
    Public Sub CrcOfAKnownFrame()
        ' The well-known request 01 03 00 00 00 01 ends with the CRC bytes 84 0A
        Assert.Equal(&HA84, CRC16(New Byte() {1, 3, 0, 0, 0, 1}, 6))
    End Sub

    <Fact>
    Public Sub ReadsParametersAndModelCode()
        UI.Run(Sub()
                   Online()
                   Assert.Equal(5000, ReadDriveFunc(1, &HF0, 10))
                   Assert.Equal(30000, ReadDriveFunc(1, 247, 10))
                   Assert.Equal(60000, ReadDriveFunc(3, 247, 10))
                   Assert.Equal(75, ReadDriveFunc(3, 247, 0))
               End Sub)
    End Sub

End Class
