Imports System.Windows.Forms

''' <summary>
''' Plays the host's part for the tests: a ClassMain with a simulated programmer and the chip
''' options a host sets, the settings folder that the host's install holds, and a user who acts
''' on the modal settings dialog.
''' </summary>
Public Module Host
    Public ReadOnly BinPath As String = Path.Combine(
        Directory.CreateDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "INI/CONFIG/SFS25FL064P")).FullName, "SFS25FL064P.bin")

    Public Function NewMain(ByVal device As CyUSB.CyUSBDevice, Optional ByVal multiDevice As Integer = 2) As ClassDll.ClassMain
        Dim main As New ClassDll.ClassMain
        main.UsbDevice = device
        main.MultiDevice = multiDevice
        main.PulseNor = 100
        main.TimeOutNor = 100000
        Return main
    End Function

    ''' <summary>
    ''' Calls SettingDll and, once the dialog shows, hands it to act, which must close it.
    ''' </summary>
    Public Function UseDialog(ByVal main As ClassDll.ClassMain, ByVal act As Action(Of Form)) As gErr
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim shown = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible)
                If shown Is Nothing Then Return
                timer.Stop()
                act(shown)
            End Sub
        timer.Start()
        Try
            Return main.SettingDll()
        Finally
            timer.Dispose()
        End Try
    End Function

    Public Function Box(ByVal form As Form, ByVal bit As Integer) As CheckBox
        Return form.Controls.Find("CheckBoxSrBit" & bit, True)(0)
    End Function

    Public Function Button(ByVal form As Form, ByVal name As String) As Button
        Return form.Controls.Find("Button" & name, True)(0)
    End Function
End Module
