' Acts as the front object a caller drives. It holds one set of device options, a USB device
' handle, an id and a report record, and hands them to a flash worker and a settings form before
' each operation. Callers first set UsbDevice, ClsId and the option properties, then call
' SettingDll, DisplayForm, ReadFlashConfig, WriteFlashConfig or UnlockSectorNor. Each of these
' rebuilds the path constants first, and all but DisplayForm also reset the report before handing
' off. The flash operations copy the worker's report back, so Reports shows the outcome. Report
' events from the worker and the form are re-raised as this class's own shared Report event.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Up818.Report


Public Class ClassMain

    ''' <summary>
    ''' Shared, so a handler attached once hears reports raised by every instance; the untyped
    ''' parameter is passed as Object.
    ''' </summary>
    Public Shared Event Report(ByVal Reports)

    ''' <summary>
    ''' Kept here and also pushed into the helpers by the UsbDevice setter; operations push it again
    ''' to the form or worker before they run.
    ''' </summary>
    Private mUsbDevice As CyUSB.CyUSBDevice
    Private mClsId As Long

    ''' <summary>
    ''' These init, lock and demo flags are only stored here and handed to the form by SettingDll.
    ''' </summary>
    Private mDllInit As Boolean
    Private mDllLock As Boolean
    Private mDllDemo As Boolean
    Private mCancel As Boolean = False

    ''' <summary>
    ''' Holds every device option set through the pass-through properties below; none of it reaches
    ''' the form or worker until an operation or Display hands it over.
    ''' </summary>
    Private mDevOpt As gDeviceOptionStructure
    ''' <summary>
    ''' Report record rebuilt by InitReports and, after a flash operation, replaced by the worker's
    ''' copy.
    ''' </summary>
    Private mReport As gReportStructure

    ''' <summary>
    ''' Only this flag starts True; the other eight default to False.
    ''' </summary>
    Private mEnDllSetting As Boolean = True
    Private mEnDllStatusLog As Boolean = False
    Private mEnDllCheckId As Boolean = False
    Private mEnDllAutoProgram As Boolean = False
    Private mEnDllRead As Boolean = False
    Private mEnDllBlank As Boolean = False
    Private mEnDllErase As Boolean = False
    Private mEnDllProgram As Boolean = False
    Private mEnDllVerify As Boolean = False

    ''' <summary>
    ''' This class only ever gives it the USB handle.
    ''' </summary>
    Private clsUsb As New ClassUsb

    ''' <summary>
    ''' WithEvents lets the Handles clauses below forward this object's Report events.
    ''' </summary>
    Private WithEvents clsFlash As New ClassFlash
    Private WithEvents frmSetting As New FormSetting


    ''' <summary>
    ''' Forwarding both sources through one shared event means a listener does not need to know
    ''' which helper produced the report.
    ''' </summary>
    Private Sub clsFlash_Report(ByVal Reports) Handles clsFlash.Report
        RaiseEvent Report(Reports)
    End Sub
    Private Sub frmSetting_Report(ByVal Reports) Handles frmSetting.Report
        RaiseEvent Report(Reports)
    End Sub

    ''' <summary>
    ''' Puts the report into a known starting state: main-init operation, ok error code, zero
    ''' progress, 128-entry pin arrays (indexes 0 to 127), one empty string and one error slot per
    ''' device. MdErr is sized from MultiDevice, so that option must be set first. With MultiDevice
    ''' = 4 it gets indexes 0 to 3. With 0, the ReDim to -1 gives an empty array and the loop body
    ''' never runs.
    ''' </summary>
    Private Sub InitReports()
        With mReport
            .Oper = gOper.MainInit
            .Err = gErr.MainOk
            .Persent = 0
            .ClsId = 0
            .Ce = 0
            .StatCountable = False
            .StatCountTime = 0
            .FlashDoWorkAgain = False

            ReDim .PinColor(127)
            ReDim .PinLogic(127)
            ReDim .PinTouch(127)

            ' SettingDll later writes Str(0), which depends on this one-element array existing.
            ReDim .Str(0)
            .Str(0) = ""

            ReDim .MdErr(mDevOpt.MultiDevice - 1)
            For k As Int32 = 0 To mDevOpt.MultiDevice - 1
                .MdErr(k) = gErr.MainOk
            Next k
        End With
    End Sub


    ''' <summary>
    ''' Builds the file paths shared through gFile; every operation calls it first, so the paths
    ''' follow the current application folder.
    ''' </summary>
    Private Sub InitConst()
        ' Any error in the assignments below is skipped and execution goes on with the next
        ' statement, so a failing step leaves its field unchanged instead of raising.
        On Error Resume Next
        gFile.PathApp = My.Application.Info.DirectoryPath

        Dim lIdx As Int32
        ' InStr is 1-based and Text comparison ignores case. For an application folder
        ' C:\Tools\UP818V\Up818\bin the match starts at 9. Left then keeps the first 9 characters,
        ' C:\Tools\, cutting the path back to the folder that contains UP818V. With no match the
        ' path stays whole.
        lIdx = InStr(gFile.PathApp, "\UP818V\Up818", CompareMethod.Text)
        If lIdx > 0 Then
            gFile.PathApp = Left(gFile.PathApp, lIdx)
        End If
        gFile.PathIni = gFile.PathApp & "\INI"

        ' The five file names below all derive from this one name, each placed under INI\CONFIG\
        ' and a folder of the same name.
        gFile.DllName = "SFS25FL064P"
        gFile.DllPath = "\INI\CONFIG\" & gFile.DllName
        gFile.FileXml = gFile.PathApp & gFile.DllPath & "\" & gFile.DllName & ".xml"
        gFile.FileBin = gFile.PathApp & gFile.DllPath & "\" & gFile.DllName & ".bin"
        gFile.FileLck = gFile.PathApp & gFile.DllPath & "\" & gFile.DllName & ".seu"
        ' These two are built from DllPath alone, so unlike the three above they do not include
        ' the application folder.
        gFile.FileCheck = gFile.DllPath & "\" & gFile.DllName & ".dat"
        gFile.FileCheckA = gFile.DllPath & "\" & gFile.DllName & "A.dat"

    End Sub


    ''' <summary>
    ''' Write-only pass-through to the settings form. Paths and device options are set before the
    ''' value, so the form already has the current options when its Display setter runs.
    ''' </summary>
    Public WriteOnly Property Display()
        Set(ByVal Value)
            InitConst()
            frmSetting.DevOpt = mDevOpt
            frmSetting.Display = Value
        End Set
    End Property


    ''' <summary>
    ''' Setting it fans the same handle out to the USB helper, flash worker and form, so all of them
    ''' address the same device.
    ''' </summary>
    Public Property UsbDevice
        Get
            Return mUsbDevice
        End Get
        Set(ByVal Value)
            mUsbDevice = Value
            clsUsb.UsbDevice = Value
            clsFlash.UsbDevice = Value
            frmSetting.UsbDevice = Value
        End Set
    End Property
    ''' <summary>
    ''' The Object value is converted to Long on assignment and also forwarded to the flash worker.
    ''' </summary>
    Public Property ClsId
        Get
            Return mClsId
        End Get
        Set(ByVal Value)
            mClsId = Value
            clsFlash.ClsId = Value
        End Set
    End Property
    Public Property DllInit
        Get
            Return mDllInit
        End Get
        Set(ByVal Value)
            mDllInit = Value
        End Set
    End Property
    Public Property DllLock
        Get
            Return mDllLock
        End Get
        Set(ByVal Value)
            mDllLock = Value
        End Set
    End Property
    Public Property DllDemo
        Get
            Return mDllDemo
        End Get
        Set(ByVal Value)
            mDllDemo = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the flash worker receives the flag; the form and USB helper do not.
    ''' </summary>
    Public Property Cancel
        Get
            Return mCancel
        End Get
        Set(ByVal Value)
            mCancel = Value
            clsFlash.Cancel = Value
        End Set
    End Property

    ''' <summary>
    ''' This and each following option property reads and writes one field of mDevOpt. A change
    ''' takes effect only when the next operation or Display copies mDevOpt to the form or worker.
    ''' </summary>
    Public Property Adapter
        Get
            Return mDevOpt.Adapter
        End Get
        Set(ByVal Value)
            mDevOpt.Adapter = Value
        End Set
    End Property
    Public Property Device
        Get
            Return mDevOpt.Device
        End Get
        Set(ByVal Value)
            mDevOpt.Device = Value
        End Set
    End Property
    Public Property MultiDevice
        Get
            Return mDevOpt.MultiDevice
        End Get
        Set(ByVal Value)
            mDevOpt.MultiDevice = Value
        End Set
    End Property
    Public Property BlockFormat
        Get
            Return mDevOpt.BlockFormat
        End Get
        Set(ByVal Value)
            mDevOpt.BlockFormat = Value
        End Set
    End Property
    Public Property BlockNor
        Get
            Return mDevOpt.BlockNor
        End Get
        Set(ByVal Value)
            mDevOpt.BlockNor = Value
        End Set
    End Property
    Public Property BlockHiRom
        Get
            Return mDevOpt.BlockHiRom
        End Get
        Set(ByVal Value)
            mDevOpt.BlockHiRom = Value
        End Set
    End Property
    Public Property BlockNand
        Get
            Return mDevOpt.BlockNand
        End Get
        Set(ByVal Value)
            mDevOpt.BlockNand = Value
        End Set
    End Property
    Public Property IdMaucNor
        Get
            Return mDevOpt.IdMaucNor
        End Get
        Set(ByVal Value)
            mDevOpt.IdMaucNor = Value
        End Set
    End Property
    Public Property IdDevNor
        Get
            Return mDevOpt.IdDevNor
        End Get
        Set(ByVal Value)
            mDevOpt.IdDevNor = Value
        End Set
    End Property
    Public Property IdMaucNand
        Get
            Return mDevOpt.IdMaucNand
        End Get
        Set(ByVal Value)
            mDevOpt.IdMaucNand = Value
        End Set
    End Property
    Public Property IdDevNand
        Get
            Return mDevOpt.IdDevNand
        End Get
        Set(ByVal Value)
            mDevOpt.IdDevNand = Value
        End Set
    End Property
    Public Property SizeAllNor
        Get
            Return mDevOpt.SizeAllNor
        End Get
        Set(ByVal Value)
            mDevOpt.SizeAllNor = Value
        End Set
    End Property
    Public Property SizeNor
        Get
            Return mDevOpt.SizeNor
        End Get
        Set(ByVal Value)
            mDevOpt.SizeNor = Value
        End Set
    End Property
    Public Property BwNor
        Get
            Return mDevOpt.BwNor
        End Get
        Set(ByVal Value)
            mDevOpt.BwNor = Value
        End Set
    End Property
    Public Property SizeAllLockbit
        Get
            Return mDevOpt.SizeAllLockbit
        End Get
        Set(ByVal Value)
            mDevOpt.SizeAllLockbit = Value
        End Set
    End Property
    Public Property SizeLockbit
        Get
            Return mDevOpt.SizeLockbit
        End Get
        Set(ByVal Value)
            mDevOpt.SizeLockbit = Value
        End Set
    End Property
    Public Property BwLockbit
        Get
            Return mDevOpt.BwLockbit
        End Get
        Set(ByVal Value)
            mDevOpt.BwLockbit = Value
        End Set
    End Property
    Public Property SizeAllHiRom
        Get
            Return mDevOpt.SizeAllHiRom
        End Get
        Set(ByVal Value)
            mDevOpt.SizeAllHiRom = Value
        End Set
    End Property
    Public Property SizeHiRom
        Get
            Return mDevOpt.SizeHiRom
        End Get
        Set(ByVal Value)
            mDevOpt.SizeHiRom = Value
        End Set
    End Property
    Public Property BwHiRom
        Get
            Return mDevOpt.BwHiRom
        End Get
        Set(ByVal Value)
            mDevOpt.BwHiRom = Value
        End Set
    End Property
    Public Property SizeAllNand
        Get
            Return mDevOpt.SizeAllNand
        End Get
        Set(ByVal Value)
            mDevOpt.SizeAllNand = Value
        End Set
    End Property
    Public Property SizeNand
        Get
            Return mDevOpt.SizeNand
        End Get
        Set(ByVal Value)
            mDevOpt.SizeNand = Value
        End Set
    End Property
    Public Property BwNand
        Get
            Return mDevOpt.BwNand
        End Get
        Set(ByVal Value)
            mDevOpt.BwNand = Value
        End Set
    End Property
    Public Property SizeNandMain
        Get
            Return mDevOpt.SizeNandMain
        End Get
        Set(ByVal Value)
            mDevOpt.SizeNandMain = Value
        End Set
    End Property
    Public Property SizeNandSpare
        Get
            Return mDevOpt.SizeNandSpare
        End Get
        Set(ByVal Value)
            mDevOpt.SizeNandSpare = Value
        End Set
    End Property
    Public Property SizeNandBlock
        Get
            Return mDevOpt.SizeNandBlock
        End Get
        Set(ByVal Value)
            mDevOpt.SizeNandBlock = Value
        End Set
    End Property
    Public Property SizeNandBlockSum
        Get
            Return mDevOpt.SizeNandBlockSum
        End Get
        Set(ByVal Value)
            mDevOpt.SizeNandBlockSum = Value
        End Set
    End Property
    Public Property PulseNor
        Get
            Return mDevOpt.PulseNor
        End Get
        Set(ByVal Value)
            mDevOpt.PulseNor = Value
        End Set
    End Property
    Public Property TimeOutNor
        Get
            Return mDevOpt.TimeOutNor
        End Get
        Set(ByVal Value)
            mDevOpt.TimeOutNor = Value
        End Set
    End Property
    Public Property TimeEraseNorChip
        Get
            Return mDevOpt.TimeEraseNorChip
        End Get
        Set(ByVal Value)
            mDevOpt.TimeEraseNorChip = Value
        End Set
    End Property
    Public Property TimeEraseNorBlock
        Get
            Return mDevOpt.TimeEraseNorBlock
        End Get
        Set(ByVal Value)
            mDevOpt.TimeEraseNorBlock = Value
        End Set
    End Property
    Public Property TimeEraseNorSector
        Get
            Return mDevOpt.TimeEraseNorSector
        End Get
        Set(ByVal Value)
            mDevOpt.TimeEraseNorSector = Value
        End Set
    End Property
    Public Property PulseNand
        Get
            Return mDevOpt.PulseNand
        End Get
        Set(ByVal Value)
            mDevOpt.PulseNand = Value
        End Set
    End Property
    Public Property TimeOutNand
        Get
            Return mDevOpt.TimeOutNand
        End Get
        Set(ByVal Value)
            mDevOpt.TimeOutNand = Value
        End Set
    End Property
    Public Property TimeEraseNand
        Get
            Return mDevOpt.TimeEraseNand
        End Get
        Set(ByVal Value)
            mDevOpt.TimeEraseNand = Value
        End Set
    End Property
    Public Property PulseSram
        Get
            Return mDevOpt.PulseSram
        End Get
        Set(ByVal Value)
            mDevOpt.PulseSram = Value
        End Set
    End Property
    Public Property Vcc
        Get
            Return mDevOpt.Vcc
        End Get
        Set(ByVal Value)
            mDevOpt.Vcc = Value
        End Set
    End Property
    Public Property Vccq
        Get
            Return mDevOpt.Vccq
        End Get
        Set(ByVal Value)
            mDevOpt.Vccq = Value
        End Set
    End Property
    Public Property Vccio
        Get
            Return mDevOpt.Vccio
        End Get
        Set(ByVal Value)
            mDevOpt.Vccio = Value
        End Set
    End Property
    Public Property Vpp
        Get
            Return mDevOpt.Vpp
        End Get
        Set(ByVal Value)
            mDevOpt.Vpp = Value
        End Set
    End Property
    Public Property OverCurrent
        Get
            Return mDevOpt.OverCurrent
        End Get
        Set(ByVal Value)
            mDevOpt.OverCurrent = Value
        End Set
    End Property
    Public Property PinTgnd
        Get
            Return mDevOpt.PinTgnd
        End Get
        Set(ByVal Value)
            mDevOpt.PinTgnd = Value
        End Set
    End Property
    Public Property PinGnd
        Get
            Return mDevOpt.PinGnd
        End Get
        Set(ByVal Value)
            mDevOpt.PinGnd = Value
        End Set
    End Property
    Public Property PinVcc
        Get
            Return mDevOpt.PinVcc
        End Get
        Set(ByVal Value)
            mDevOpt.PinVcc = Value
        End Set
    End Property
    Public Property PinVccq
        Get
            Return mDevOpt.PinVccq
        End Get
        Set(ByVal Value)
            mDevOpt.PinVccq = Value
        End Set
    End Property
    Public Property PinVpp
        Get
            Return mDevOpt.PinVpp
        End Get
        Set(ByVal Value)
            mDevOpt.PinVpp = Value
        End Set
    End Property
    Public Property DataEncryp
        Get
            Return mDevOpt.DataEncryp
        End Get
        Set(ByVal Value)
            mDevOpt.DataEncryp = Value
        End Set
    End Property
    Public Property PowerVal
        Get
            Return mDevOpt.PowerVal
        End Get
        Set(ByVal Value)
            mDevOpt.PowerVal = Value
        End Set
    End Property
    Public Property MassWorkMode
        Get
            Return mDevOpt.MassWorkMode
        End Get
        Set(ByVal Value)
            mDevOpt.MassWorkMode = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns the record the last operation left; after a flash operation this is the worker's
    ''' copy.
    ''' </summary>
    Public Property Reports
        Get
            Return mReport
        End Get
        Set(ByVal Value)
            mReport = Value
        End Set
    End Property


    ''' <summary>
    ''' Object-typed front for a Boolean field. The assigned value is converted to Boolean, so
    ''' "True" or a nonzero number gives True, and a value that cannot convert throws
    ''' InvalidCastException. The same holds for each EnDll property below.
    ''' </summary>
    Public Property EnDllSetting As Object
        Get
            Return mEnDllSetting
        End Get
        Set(ByVal Value As Object)
            mEnDllSetting = Value
        End Set
    End Property

    Public Property EnDllStatusLog As Object
        Get
            Return mEnDllStatusLog
        End Get
        Set(ByVal Value As Object)
            mEnDllStatusLog = Value
        End Set
    End Property

    Public Property EnDllCheckId As Object
        Get
            Return mEnDllCheckId
        End Get
        Set(ByVal Value As Object)
            mEnDllCheckId = Value
        End Set
    End Property

    Public Property EnDllAutoProgram As Object
        Get
            Return mEnDllAutoProgram
        End Get
        Set(ByVal Value As Object)
            mEnDllAutoProgram = Value
        End Set
    End Property

    Public Property EnDllRead As Object
        Get
            Return mEnDllRead
        End Get
        Set(ByVal Value As Object)
            mEnDllRead = Value
        End Set
    End Property

    Public Property EnDllBlank As Object
        Get
            Return mEnDllBlank
        End Get
        Set(ByVal Value As Object)
            mEnDllBlank = Value
        End Set
    End Property

    Public Property EnDllErase As Object
        Get
            Return mEnDllErase
        End Get
        Set(ByVal Value As Object)
            mEnDllErase = Value
        End Set
    End Property

    Public Property EnDllProgram As Object
        Get
            Return mEnDllProgram
        End Get
        Set(ByVal Value As Object)
            mEnDllProgram = Value
        End Set
    End Property

    Public Property EnDllVerify As Object
        Get
            Return mEnDllVerify
        End Get
        Set(ByVal Value As Object)
            mEnDllVerify = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns the form's own result.
    ''' </summary>
    Public Function DisplayForm() As gErr
        ' Unlike SettingDll, this neither resets the report nor passes the USB handle or flags, so
        ' apart from the options the form works with what it already holds.
        InitConst()
        frmSetting.DevOpt = mDevOpt
        Return frmSetting.DisplayForm()
    End Function

    ''' <summary>
    ''' Shows the settings form modally, turns the operation the form chose into an error code,
    ''' stores that code in the report and returns it.
    ''' </summary>
    Public Function SettingDll() As gErr

        InitConst()
        InitReports()

        frmSetting.UsbDevice = mUsbDevice
        frmSetting.DevOpt = mDevOpt
        frmSetting.DllInit = mDllInit
        frmSetting.DllLock = mDllLock
        frmSetting.DllDemo = mDllDemo

        ' ShowDialog blocks until the form closes, so DllOper below is read only after the user
        ' finishes.
        frmSetting.ShowDialog()


        ' Oper is set to the clear-status value whatever the form chose. The Select then sets Err:
        ' an id check maps to MainCheckId, clear-status to DllPleaseSelect, preset or user work to
        ' DllOk, and any other operation to DllAborted.
        With mReport
            .Oper = gOper.ClrStatusOfExtrang
            .Err = gErr.DllPleaseSelect
            .Str(0) = ""

            Select Case frmSetting.DllOper
                Case gOper.CheckIdNor, gOper.CheckIdNand
                    .Err = gErr.MainCheckId
                Case gOper.ClrStatusOfExtrang
                    .Err = gErr.DllPleaseSelect
                Case gOper.PresetDll, gOper.uUserWork
                    .Err = gErr.DllOk
                Case Else
                    .Err = gErr.DllAborted
            End Select
        End With
        Return mReport.Err
    End Function

    ''' <summary>
    ''' Resets paths and report, then hands the worker the handle, options, report and id and runs
    ''' its read. The report must be assigned before the call and read back after it, or Reports
    ''' would show stale data.
    ''' </summary>
    Public Function ReadFlashConfig() As gErr

        Dim result As gErr

        InitConst()
        InitReports()

        With clsFlash
            .UsbDevice = mUsbDevice
            .DevOpt = mDevOpt
            .Reports = mReport
            .ClsId = mClsId

            ' The worker's result is returned unchanged; mReport changes only through the
            ' copy-back below.
            result = .ReadFlashConfig()

            mReport = .Reports
        End With


        Return result
    End Function

    ''' <summary>
    ''' Same hand-off and copy-back pattern as ReadFlashConfig, running the worker's write instead.
    ''' </summary>
    Public Function WriteFlashConfig() As gErr

        Dim result As gErr

        InitConst()
        InitReports()

        With clsFlash
            .UsbDevice = mUsbDevice
            .DevOpt = mDevOpt
            .Reports = mReport
            .ClsId = mClsId
            result = .WriteFlashConfig()

            mReport = .Reports
        End With

        Return result
    End Function

    ''' <summary>
    ''' Same pattern again for the worker's sector unlock. Options and handle are pushed on every
    ''' call, so changes made since the last call are used.
    ''' </summary>
    Public Function UnlockSectorNor() As gErr

        Dim result As gErr

        InitConst()
        InitReports()

        With clsFlash
            .UsbDevice = mUsbDevice
            .DevOpt = mDevOpt
            .Reports = mReport
            .ClsId = mClsId
            result = .UnlockSectorNor()

            ' Copying the report back is what lets the caller read the unlock's status through
            ' Reports.
            mReport = .Reports
        End With

        Return result
    End Function

End Class
