''' <summary>
''' Plays the host's part for the tests: a ClassMain with a simulated programmer and the chip
''' options a host sets, and the settings folder that the host's install holds.
''' </summary>
Public Module Host
    Public ReadOnly BinPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "INI/CONFIG/SFS25FL064P/SFS25FL064P.bin")

    Public Function NewMain(ByVal device As CyUSB.CyUSBDevice, Optional ByVal multiDevice As Integer = 2) As ClassDll.ClassMain
        Directory.CreateDirectory(Path.GetDirectoryName(BinPath))
        Dim main As New ClassDll.ClassMain
        main.UsbDevice = device
        main.MultiDevice = multiDevice
        main.PulseNor = 100
        main.TimeOutNor = 100000
        Return main
    End Function
End Module
