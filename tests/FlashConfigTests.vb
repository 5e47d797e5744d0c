''' <summary>
''' Runs ReadFlashConfig, WriteFlashConfig and UnlockSectorNor against the simulated programmer with
''' MultiDevice 2, so the settings file holds two status bytes followed by two configuration bytes.
''' Writing copies the file into the device's registers, and reading rebuilds the file from them. A
''' wrongly sized or missing file, a missing device or a short pulse gives ssErr.
''' </summary>
Public Class FlashConfigTests
    <Fact>
    Public Sub ReadFlashConfigSavesTheChipsRegisters()
        Dim device As New CyUSB.CyUSBDevice
        Dim main = NewMain(device)
        File.WriteAllBytes(BinPath, New Byte() {&H9C, &H1C, &H2, &H24})
        Assert.Equal(gErr.ssNormal, main.WriteFlashConfig())
        ' Deleting the file leaves the device's registers as the only source for the read that
        ' follows.
        File.Delete(BinPath)

        Assert.Equal(gErr.ssNormal, main.ReadFlashConfig())
        Assert.Equal(gErr.ssNormal, main.Reports.Err)
        Assert.Equal(New Byte() {&H9C, &H1C, &H2, &H24}, File.ReadAllBytes(BinPath))
    End Sub

    <Fact>
    Public Sub WriteFlashConfigSendsTheSettingsFile()
        Dim device As New CyUSB.CyUSBDevice
        File.WriteAllBytes(BinPath, New Byte() {&H9C, &H1C, &H2, &H24})
        Assert.Equal(gErr.ssNormal, NewMain(device).WriteFlashConfig())
        Assert.Equal(New Byte() {&H9C, &H1C}, device.Status.Take(2))
        Assert.Equal(New Byte() {&H2, &H24}, device.Config.Take(2))
    End Sub

    <Fact>
    Public Sub UnlockSectorNorClearsEveryChipsRegisters()
        Dim device As New CyUSB.CyUSBDevice
        Dim main = NewMain(device)
        File.WriteAllBytes(BinPath, New Byte() {&H9C, &H1C, &H2, &H24})
        main.WriteFlashConfig()
        Assert.Equal(gErr.ssNormal, main.UnlockSectorNor())
        Assert.Equal(New Byte(3) {}, device.Status.Take(2).Concat(device.Config.Take(2)))
    End Sub

    <Fact>
    Public Sub WriteWithAMissingOrWrongLengthSettingsFileSavesDefaults()
        Dim main = NewMain(New CyUSB.CyUSBDevice)
        File.Delete(BinPath)
        ' With MultiDevice 2 the expected file is 4 bytes, so a missing file is recreated as 4
        ' zero bytes while the write still reports ssErr.
        Assert.Equal(gErr.ssErr, main.WriteFlashConfig())
        Assert.Equal(New Byte(3) {}, File.ReadAllBytes(BinPath))

        ' Two bytes is the wrong length for MultiDevice 2, so this file is overwritten with the
        ' same zero defaults.
        File.WriteAllBytes(BinPath, New Byte() {1, 2})
        Assert.Equal(gErr.ssErr, main.WriteFlashConfig())
        Assert.Equal(gErr.ssErr, main.Reports.Err)
        Assert.Equal(New Byte(3) {}, File.ReadAllBytes(BinPath))
    End Sub

    <Fact>
    Public Sub NoDeviceOrAPulseBelow20GivesSsErrAndKeepsTheFile()
        File.WriteAllBytes(BinPath, New Byte() {1, 2, 3, 4})
        Dim noDevice = NewMain(Nothing)
        Assert.Equal(gErr.ssErr, noDevice.ReadFlashConfig())
        Assert.Equal(gErr.ssErr, noDevice.WriteFlashConfig())
        Assert.Equal(gErr.ssErr, noDevice.UnlockSectorNor())

        Dim shortPulse = NewMain(New CyUSB.CyUSBDevice)
        ' A PulseNor of 19 is one below the smallest accepted value; the read fails and the file
        ' keeps its four bytes.
        shortPulse.PulseNor = 19
        Assert.Equal(gErr.ssErr, shortPulse.ReadFlashConfig())
        Assert.Equal(New Byte() {1, 2, 3, 4}, File.ReadAllBytes(BinPath))
    End Sub
End Class
