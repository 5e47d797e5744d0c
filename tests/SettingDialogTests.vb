''' <summary>
''' Opens the modal settings dialog through UseDialog, acts on it as a user would, and then checks
''' the settings file and the returned gErr. In these cases boxes 0-7 show bits of the first byte
''' and boxes 8-15 show bits of the configuration byte, so box 9 is &amp;H02 and box 13 is &amp;H20
''' of that byte. Ok saves and Cancel saves nothing. Read and Write raise Report for the host to
''' answer.
''' </summary>
Public Class SettingDialogTests
    <Fact>
    Public Sub OkSavesTheTickedBoxesAndCancelSavesNothing()
        File.WriteAllBytes(BinPath, New Byte() {&H4, &H0})
        Dim cancelled = UseDialog(NewMain(New CyUSB.CyUSBDevice, 1),
            Sub(form)
                Box(form, 9).Checked = True
                Button(form, "Cancel").PerformClick()
            End Sub)
        Assert.Equal(gErr.DllAborted, cancelled)
        Assert.Equal(New Byte() {&H4, &H0}, File.ReadAllBytes(BinPath))

        Dim ticked As Boolean
        Dim saved = UseDialog(NewMain(New CyUSB.CyUSBDevice, 1),
            Sub(form)
                ' Box 2 starts ticked because the dialog loads the file, and &H04 in the first
                ' byte is bit 2.
                ticked = Box(form, 2).Checked
                Box(form, 9).Checked = True
                Button(form, "Ok").PerformClick()
            End Sub)
        Assert.True(ticked)
        Assert.Equal(gErr.DllOk, saved)
        ' Ticking box 9 adds bit 1 of the second byte, so 04 00 is saved as 04 02.
        Assert.Equal(New Byte() {&H4, &H2}, File.ReadAllBytes(BinPath))
    End Sub

    <Fact>
    Public Sub OkKeepsOnlyTheEditableBitsWithTheConfigurationByteAtMultiDevice()
        File.WriteAllBytes(BinPath, New Byte() {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF})
        UseDialog(NewMain(New CyUSB.CyUSBDevice, 3), Sub(form) Button(form, "Ok").PerformClick())
        ' With MultiDevice 3 the configuration byte is at index 3. Ok masks byte 0 to &H9C and
        ' byte 3 to &H2E, and leaves the other four bytes unchanged.
        Assert.Equal(New Byte() {&H9C, &HFF, &HFF, &H2E, &HFF, &HFF}, File.ReadAllBytes(BinPath))
    End Sub

    <Fact>
    Public Sub OkWithDllInitSavesTheDefaults()
        File.WriteAllBytes(BinPath, New Byte() {&H9C, &H2E})
        Dim main = NewMain(New CyUSB.CyUSBDevice, 1)
        main.DllInit = True
        Assert.Equal(gErr.DllOk, UseDialog(main, Sub(form) Button(form, "Ok").PerformClick()))
        ' With DllInit set, Ok replaces the loaded 9C 2E with zeros.
        Assert.Equal(New Byte() {0, 0}, File.ReadAllBytes(BinPath))
    End Sub

    <Fact>
    Public Sub DemoDisablesReadAndWriteAndLockAlsoOkWithTheTitleMark()
        Dim enabled As New List(Of Boolean)
        Dim title As String = Nothing
        For Each mode In {"demo", "lock"}
            Dim main = NewMain(New CyUSB.CyUSBDevice, 1)
            main.DllDemo = (mode = "demo")
            main.DllLock = (mode = "lock")
            UseDialog(main,
                Sub(form)
                    enabled.AddRange({Button(form, "Read").Enabled, Button(form, "Write").Enabled, Button(form, "Ok").Enabled})
                    title = form.Text
                    Button(form, "Cancel").PerformClick()
                End Sub)
        Next
        ' Each run adds Read, Write and Ok in that order. Demo disables only Read and Write, and
        ' lock disables all three.
        Assert.Equal({False, False, True, False, False, False}, enabled)
        Assert.EndsWith(" (工程锁定)", title)
    End Sub

    <Fact>
    Public Sub ReadAndWriteAskTheHostWhoAnswersAndRedisplays()
        File.WriteAllBytes(BinPath, New Byte() {0, 0})
        Dim main = NewMain(New CyUSB.CyUSBDevice, 1)
        Dim asked As New List(Of String)
        Dim hostAnswers As ClassDll.ClassMain.ReportEventHandler =
            Sub(Reports)
                Dim oper As gOper = Reports.Oper
                ' The file is sampled when the event arrives, so it shows what the dialog saved
                ' before asking.
                asked.Add(oper.ToString() & " " & ClassDll.modMain.HEXALL(File.ReadAllBytes(BinPath), 0, 2))
                If oper = gOper.uFlashWriteRegister Then main.WriteFlashConfig()
                If oper = gOper.uFlashReadRegister Then
                    main.ReadFlashConfig()
                    ' Setting Display after the read makes the dialog show the file again, which
                    ' is what ticks box 3 once more.
                    main.Display = True
                End If
            End Sub
        Dim readBack As Boolean
        AddHandler ClassDll.ClassMain.Report, hostAnswers
        Try
            UseDialog(main,
                Sub(form)
                    Box(form, 3).Checked = True
                    Button(form, "Write").PerformClick()
                    Box(form, 3).Checked = False
                    Button(form, "Read").PerformClick()
                    readBack = Box(form, 3).Checked
                    Button(form, "Cancel").PerformClick()
                End Sub)
        Finally
            RemoveHandler ClassDll.ClassMain.Report, hostAnswers
        End Try
        ' The write request sees 08 00 because the dialog first saved box 3 (bit 3, &H08). The
        ' read request still sees 08 00 because unticking box 3 was never saved.
        Assert.Equal({"uFlashWriteRegister 08 00 ", "uFlashReadRegister 08 00 "}, asked)
        Assert.True(readBack)
    End Sub

    <Fact>
    Public Sub DisplayFormTicksTheStoredBits()
        File.WriteAllBytes(BinPath, New Byte() {0, 0})
        Dim main = NewMain(New CyUSB.CyUSBDevice, 1)
        ' With no dialog open, DisplayForm returns uUser and leaves the file alone.
        Assert.Equal(gErr.uUser, main.DisplayForm())
        Assert.Equal(New Byte() {0, 0}, File.ReadAllBytes(BinPath))
        Dim ticked As Boolean
        UseDialog(main,
            Sub(form)
                File.WriteAllBytes(BinPath, New Byte() {0, &H20})
                main.DisplayForm()
                ' While the dialog is open, rewriting the file to 00 20 and calling DisplayForm
                ' ticks box 13, which is bit 5 of the second byte.
                ticked = Box(form, 13).Checked
                Button(form, "Cancel").PerformClick()
            End Sub)
        Assert.True(ticked)
    End Sub
End Class
