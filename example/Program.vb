''' <summary>
''' Plays the host's part: hands ClassMain the simulated programmer from stubs/ and the chip
''' options, answers the dialog's read and write requests, and runs the operations named on the
''' command line. Usage: Example.exe MultiDevice [init] [lock] [demo] read|write|unlock|setting|display ...
''' </summary>
Module Program
    Private ReadOnly dll As New ClassDll.ClassMain
    Private ReadOnly folder As String = Path.Combine(My.Application.Info.DirectoryPath, "INI", "CONFIG", "SFS25FL064P")

    <STAThread>
    Sub Main(ByVal args() As String)
        dll.UsbDevice = New CyUSB.CyUSBDevice
        dll.MultiDevice = CLng(args(0))
        dll.PulseNor = 100
        dll.TimeOutNor = 100000
        dll.DllInit = args.Contains("init")
        dll.DllLock = args.Contains("lock")
        dll.DllDemo = args.Contains("demo")
        ' The host's install holds this chip's settings folder.
        Directory.CreateDirectory(folder)
        AddHandler ClassDll.ClassMain.Report, AddressOf OnReport

        For Each operation In args.Skip(1)
            Dim result As gErr
            Select Case operation
                Case "read" : result = dll.ReadFlashConfig()
                Case "write" : result = dll.WriteFlashConfig()
                Case "unlock" : result = dll.UnlockSectorNor()
                Case "setting" : result = dll.SettingDll()
                Case "display" : result = dll.DisplayForm()
                Case Else : Continue For
            End Select
            Console.WriteLine(operation & ": " & result.ToString() & "  settings file: " & SettingsBytes())
        Next
    End Sub

    Private Sub OnReport(ByVal Reports As Object)
        Select Case CType(Reports, gReportStructure).Oper
            Case gOper.uFlashReadRegister
                Dim result = dll.ReadFlashConfig()
                dll.Display = True
                Console.WriteLine("dialog asks to read: " & result.ToString() & "  settings file: " & SettingsBytes())
            Case gOper.uFlashWriteRegister
                Dim result = dll.WriteFlashConfig()
                Console.WriteLine("dialog asks to write: " & result.ToString() & "  settings file: " & SettingsBytes())
        End Select
    End Sub

    Private Function SettingsBytes() As String
        Dim bin = Path.Combine(folder, "SFS25FL064P.bin")
        If Not File.Exists(bin) Then Return "(none)"
        Dim bytes = File.ReadAllBytes(bin)
        Return ClassDll.modMain.HEXALL(bytes, 0, bytes.Length)
    End Function
End Module
