''' <summary>
''' Sends commands through ClassUsb to the simulated programmer, then inspects what it kept.
''' Settings holds the last packet of each plain command code. For 202-205 and 210 it holds the
''' packet that followed the command. The stub's replies are what RecComm and the gErr results
''' depend on.
''' </summary>
Public Class UsbTests
    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test starts with a fresh device and
    ''' ClassUsb.
    ''' </summary>
    Private ReadOnly device As New CyUSB.CyUSBDevice
    Private ReadOnly usb As New ClassDll.ClassUsb With {.UsbDevice = device}

    <Fact>
    Public Sub LedsAndBeeperSendCommands20To27()
        usb.LedOff(1) : usb.LedKey(2) : usb.LedAdapter(3) : usb.LedGood(4) : usb.LedError(5)
        usb.LedAll(&H10203) : usb.BeepGood() : usb.BeepError()
        For code = 20 To 24
            ' Commands 20-24 carry their argument in packet byte 4, the low byte of the big-endian
            ' address field, so LedOff(1) leaves 1 and LedError(5) leaves 5.
            Assert.Equal(code - 19, device.Settings(code)(4))
        Next
        Assert.Equal(New Byte() {25, 0, 1, 2, 3, 0, 0, &H30, &H39}, device.Settings(25).Take(9))
        Assert.True(device.Settings.ContainsKey(26) And device.Settings.ContainsKey(27))
    End Sub

    <Fact>
    Public Sub PowerAndPinsSendTheirParameterBlocks()
        Assert.Equal(gErr.OK, usb.SetVol(New Long() {1, 2, 3, 4, 5, &H1234}))
        ' SetVol packs each of the six values as two big-endian bytes, so &H1234 becomes 12 34 at
        ' bytes 10-11.
        Assert.Equal(New Byte() {0, 1, 0, 2, 0, 3, 0, 4, 0, 5, &H12, &H34, 0}, device.Settings(202).Take(13))
        Assert.Equal(gErr.OK, usb.OutGnd(New Long() {7}, New Long() {8}))
        Assert.Equal(gErr.OK, usb.OutVcc(New Long() {9}, New Long() {10}))
        Assert.Equal(gErr.OK, usb.OutVpp(New Long() {11, 12}))
        Assert.Equal({7, 8, 9, 10, 11, 12}, {device.Settings(203)(0), device.Settings(203)(10), device.Settings(204)(0),
                                              device.Settings(204)(10), device.Settings(205)(0), device.Settings(205)(1)})
        Assert.Equal(gErr.OK, usb.PowerOff())
        ' PowerOff sends command 201, which makes the stub drop the voltage block 202.
        Assert.False(device.Settings.ContainsKey(202))
    End Sub

    <Fact>
    Public Sub PowerAndPinsWithoutAReplyGiveRErr()
        Dim unplugged As New ClassDll.ClassUsb
        Assert.Equal(gErr.rErr, unplugged.PowerOff())
        Assert.Equal(gErr.rErr, unplugged.SetVol(New Long(5) {}))
        Assert.Equal(gErr.rErr, unplugged.OutVpp(New Long(0) {}))
    End Sub

    <Fact>
    Public Sub DownloadLibPadsTheLibraryAndStampsTheTrailer()
        Assert.Equal(gErr.OK, usb.DownloadLib(New Byte() {1, 2, 3}))
        ' A 3-byte library arrives as 97898 bulk bytes. The library comes first, followed by zero
        ' padding.
        Assert.Equal(97898, device.Bulk.Count)
        Assert.Equal(New Byte() {1, 2, 3, 0}, device.Bulk.Take(4))
        Assert.Equal(New Byte() {0, &HA9, &HA8}, device.Bulk.Skip(97651).Take(3))
        Assert.Equal(&HA4, device.Bulk(97897))
    End Sub

    <Fact>
    Public Sub CommandPacketsCarryTheirFieldsBigEndianAndAtMost48PayloadBytes()
        Dim payload = Enumerable.Range(1, 60).Select(Function(i) CByte(i)).ToArray()
        Assert.True(usb.SendComm(99, &H12345678, &H9ABCDEF0L, &H1122, &H3344, &H155, payload))
        Dim packet = device.Settings(99)
        ' The t value &H155 keeps only its low byte &H55 in byte 15, and bytes 9-10 stay zero.
        Assert.Equal(New Byte() {99, &H12, &H34, &H56, &H78, &H9A, &HBC, &HDE, &HF0, 0, 0, &H11, &H22, &H33, &H44, &H55}, packet.Take(16))
        ' Only the first 48 of the 60 payload bytes fit after the 16-byte header of a 64-byte
        ' packet.
        Assert.Equal(payload.Take(48), packet.Skip(16))

        device.Status(0) = &H9C
        ' With m = 1 the stub answers code 1 with one status byte at 16 and one configuration byte
        ' at 17, which RecComm returns as data 9C 00.
        usb.SendComm(52, 0, 0, 1, 0, 1)
        Dim c As Byte, a, l, m, p, t As Long
        Dim data(1) As Byte
        Assert.True(usb.RecComm(c, a, l, m, p, t, data))
        Assert.Equal(New Byte() {1, &H9C, 0}, {c, data(0), data(1)})
        ' The first read consumed the reply, so a second RecComm finds none and returns False.
        Assert.False(usb.RecComm())

        usb.SetTimeOut(100, 100000, &H102)
        ' The stub sends no reply to command 210, so only the parameter block stored after it is
        ' checked.
        Assert.Equal(New Byte() {4, &H86, &HA0, 1, 2}, device.Settings(210).Take(5))
        usb.SelectChipCe(gChips.U17, 3)
        Assert.Equal(8, device.Settings(&H50)(4))

        ' A transfer that raises (here a buffer shorter than the length asked) fails.
        Assert.False(usb.ParWrite(New Byte(9) {}))
        Assert.False(usb.BulkWrite(New Byte(9) {}, 20, 0))
    End Sub
End Class
