''' <summary>
''' Checks ClassFile's string encryption round trip, its XML settings store and modMain.HEXALL
''' against fixed inputs.
''' </summary>
Public Class FileTests
    Private ReadOnly files As New ClassDll.ClassFile

    <Fact>
    Public Sub EncryptedStringsComeBackAsHexThenText()
        Dim hex As String = Nothing, text As String = Nothing
        Assert.True(files.EncryptString("SFS25FL064P", hex))
        ' An 11-character name comes back as exactly 32 upper-case hex digits.
        Assert.Matches("^[0-9A-F]{32}$", hex)
        Assert.True(files.DecryptString(hex, text))
        Assert.Equal("SFS25FL064P", text)
    End Sub

    <Fact>
    Public Sub SettingsXmlReadsBackUpperCase()
        Dim xml = Path.Combine(Path.GetTempPath(), "ClassDll.Tests.xml")
        Assert.True(files.WriteXml(xml, {"Speed", "Vcc"}, {"fast", "3v3"}))
        Dim values(1) As String
        ' Names are matched without regard to case, and values come back upper-cased whatever case
        ' they were written in.
        Assert.True(files.ReadXml(xml, {"speed", "VCC"}, values))
        Assert.Equal({"FAST", "3V3"}, values)
        Dim one As String = Nothing
        Assert.True(files.ReadXmlOne(xml, "vcc", one))
        Assert.Equal("3V3", one)
        ' A name not in the file still returns True, with the value set to the empty string.
        Assert.True(files.ReadXmlOne(xml, "Missing", one))
        Assert.Equal("", one)

        ' Names asked in another order than the file's, and text that XML escapes.
        Assert.True(files.WriteXml(xml, {"Speed", "Vcc"}, {"fast", "3v3 & <5v>"}))
        Dim reversed(1) As String
        Assert.True(files.ReadXml(xml, {"vcc", "speed"}, reversed))
        Assert.Equal({"3V3 & <5V>", "FAST"}, reversed)
    End Sub

    <Fact>
    Public Sub HexallWritesEachByteAsTwoDigitsAndASpace()
        ' Starting at index 1 for 2 bytes skips the leading &HA and gives "FF 01 ", trailing space
        ' included.
        Assert.Equal("FF 01 ", ClassDll.modMain.HEXALL(New Byte() {&HA, &HFF, 1}, 1, 2))
    End Sub
End Class
