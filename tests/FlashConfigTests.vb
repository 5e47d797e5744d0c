Public Class FlashConfigTests
    <Fact>
    Public Sub ReadFlashConfigSavesTheChipsRegisters()
        Dim device As New CyUSB.CyUSBDevice
        Dim main = NewMain(device)
        File.WriteAllBytes(BinPath, New Byte() {&H9C, &H1C, &H2, &H24})
        Assert.Equal(gErr.ssNormal, main.WriteFlashConfig())
        File.Delete(BinPath)

        Assert.Equal(gErr.ssNormal, main.ReadFlashConfig())
        Assert.Equal(gErr.ssNormal, main.Reports.Err)
        Assert.Equal(New Byte() {&H9C, &H1C, &H2, &H24}, File.ReadAllBytes(BinPath))
    End Sub
End Class
