Imports System.IO
Imports CyUSB
Imports Up818.Report

''' <summary>
''' Reads, writes and unlocks a flash configuration block over USB by sending command codes through
''' a ClassUsb helper, and treats a reply code of 1 as success. The block is MultiDevice * 2 bytes
''' and is mirrored in gFile.FileBin: a read saves what the device returned, and a write sends what
''' the file holds. UsbDevice and DevOpt must be set before any operation, because their setters
''' also pass the values to the helper, and the commands read MultiDevice and timing from the
''' options. Each public operation stores its result in the report's Err field as well as returning
''' it.
''' </summary>
Public Class ClassFlash
    Private mUsbDevice As CyUSBDevice
    Private mDevOpt As gDeviceOptionStructure
    Private mClsId As Int64
    Private mCancel As Int64 '指向调用窗体是否cancel，=1 结束调用窗体
    ''' <summary>
    ''' The flash operations update its Err and Ce fields, and ReportInfo reads it.
    ''' </summary>
    Private mReport As gReportStructure  '报告
    ''' <summary>
    ''' Carries all USB command traffic; it gets the device and options only through the property
    ''' setters below.
    ''' </summary>
    Private clsUsb As New ClassUsb


    Public Event Report(ByVal Reports As Object)    '报告上载
    ''' <summary>
    ''' Typed as Object; CType throws if the value is not a CyUSBDevice.
    ''' </summary>
    Public Property UsbDevice() As Object
        Get
            Return mUsbDevice
        End Get
        Set(ByVal value As Object)
            mUsbDevice = CType(value, CyUSBDevice)
            clsUsb.UsbDevice = value
        End Set
    End Property

    Public Property DevOpt() As Object
        Get
            Return mDevOpt
        End Get
        Set(ByVal value As Object)
            mDevOpt = CType(value, gDeviceOptionStructure)
            clsUsb.DevOpt = value
        End Set
    End Property

    Public Property ClsId() As Object
        Get
            Return mClsId
        End Get
        Set(ByVal value As Object)
            mClsId = CType(value, Int64)
        End Set
    End Property


    Public Property Cancel() As Object
        Get
            Return mCancel
        End Get
        Set(ByVal value As Object)
            mCancel = CType(value, Int64)
        End Set
    End Property

    Public Property Reports() As Object
        Get
            Return mReport
        End Get
        Set(ByVal value As Object)
            mReport = CType(value, gReportStructure)

        End Set
    End Property


    ''' <summary>
    ''' Raises Report first. Then, outside mass mode, it waits 30 ms unless the stored report (not
    ''' rep) has Err = ssNotBegin.
    ''' </summary>
    Private Sub ReportInfo(ByVal rep As Object)
        RaiseEvent Report(rep)

        If mDevOpt.MassWorkMode = False Then '非批量操作
            If Reports.Err <> gErr.ssNotBegin Then
                Threading.Thread.Sleep(30)
            End If
        End If
    End Sub
    Private Sub ReportInfo(ByVal rep As Object, ByVal time As Integer)
        RaiseEvent Report(rep)
        Threading.Thread.Sleep(time)
    End Sub

    Private Function Sdk_Report(ByVal str As String) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Sizes SrByte to two bytes per device and zeroes it: MultiDevice = 4 gives indices 0 to 7,
    ''' and MultiDevice = 0 gives an empty array.
    ''' </summary>
    Public Sub DefaultOption(ByRef setting As gSettingStructure)
        Dim i As Int32

        ReDim setting.SrByte(mDevOpt.MultiDevice * 2 - 1)
        For i = 0 To setting.SrByte.Length - 1
            setting.SrByte(i) = 0
        Next

    End Sub
    ''' <summary>
    ''' Deletes any existing file, then writes the whole SrByte array. The result is assigned
    ''' through the function name, so True means the file was written and False means an exception
    ''' occurred.
    ''' </summary>
    Public Function SaveOption(ByVal setting As gSettingStructure) As Boolean
        Try
            SaveOption = File.Exists(gFile.FileBin)

            If SaveOption = True Then
                File.Delete(gFile.FileBin)
            End If
            My.Computer.FileSystem.WriteAllBytes(gFile.FileBin, setting.SrByte, False)
            SaveOption = True
        Catch ex As Exception
            Return (False)
        End Try

    End Function


    ''' <summary>
    ''' Returns False when the file is missing or its size is not MultiDevice * 2 (for example, a
    ''' 6-byte file with MultiDevice = 2). In the size case, SrByte still holds the bytes that were
    ''' read.
    ''' </summary>
    Public Function LoadOption(ByRef setting As gSettingStructure) As Boolean
        Try
            LoadOption = File.Exists(gFile.FileBin)
            If LoadOption = True Then
                setting.SrByte = My.Computer.FileSystem.ReadAllBytes(gFile.FileBin)
                If setting.SrByte.Length <> mDevOpt.MultiDevice * 2 Then
                    LoadOption = False
                End If
            End If
        Catch ex As Exception
            Return (False)
        End Try
    End Function

    Public Function ReadFlashConfig() As gErr
        Dim err As gErr = gErr.ssNormal
        Dim setting As New gSettingStructure

        DefaultOption(setting)
        ' The file is updated only when the device read succeeds, so a failed read keeps the
        ' previously saved configuration.
        err = ReadFlashConfig(setting.SrByte)
        If err = gErr.ssNormal Then
            SaveOption(setting)
        End If
        Me.mReport.Err = err
        Return err
    End Function
    Public Function WriteFlashConfig() As gErr
        Dim err As gErr = gErr.ssNormal
        Dim setting As New gSettingStructure
        Dim bResult As Boolean

        ' A missing or wrong-sized file sends nothing to the device. Instead, zeroed defaults are
        ' saved and ssErr is returned, so the next call loads those zeros and sends them.
        bResult = LoadOption(setting)
        If bResult = True Then
            err = WriteFlashConfig(setting.SrByte)
        Else
            DefaultOption(setting)
            SaveOption(setting)
            err = gErr.ssErr
        End If
        Me.mReport.Err = err
        Return err
    End Function
    Public Function UnlockSectorNor() As gErr
        Dim err As gErr = gErr.ssNormal
        Dim setting As New gSettingStructure

        DefaultOption(setting)
        ' The private overload replaces its ByVal copy with a two-byte array, so the zeroed buffer
        ' built here is not what gets sent.
        err = UnlockSectorNor(setting.SrByte)
        Me.mReport.Err = err
        Return err
    End Function

    'PulseNor周期=6/SpiSpeed  TimeOutNor=100000
    Private Function ReadFlashConfig(ByRef buf() As Byte) As gErr
        Dim Command As Byte
        Dim bo As Boolean
        Try
            ' Only RecComm's result and Command decide the outcome. The Booleans from SetTimeOut,
            ' SelectChipCe and SendComm are overwritten without being checked.
            bo = clsUsb.SetTimeOut(mDevOpt.PulseNor, mDevOpt.TimeOutNor, 0)
            Dim ce As Int64
            Dim nSector As Int64
            ce = 0
            nSector = 1
            Dim multiDevice As Int64
            multiDevice = mDevOpt.MultiDevice
            bo = clsUsb.SelectChipCe(gChips.sChipsNormalFlash, ce)
            mReport.Ce = ce
            bo = clsUsb.SendComm(52, 0, 0, multiDevice, 0, nSector)
            bo = clsUsb.RecComm(Command, 0, 0, 0, 0, 0, buf)
            ' Comparison binds tighter than And, so this reads as bo And (Command = 1).
            If bo And Command = 1 Then
                Return gErr.ssNormal
            Else
                Return gErr.ssErr
            End If

        Catch ex As Exception
            Return gErr.ssErr
        End Try
    End Function

    Private Function WriteFlashConfig(ByVal buf() As Byte) As gErr
        Dim Command As Byte
        Dim bo As Boolean

        Try
            bo = clsUsb.SetTimeOut(mDevOpt.PulseNor, mDevOpt.TimeOutNor, 0)
            Dim ce As Int64
            Dim nSector As Int64
            ce = 0
            nSector = 1
            Dim multiDevice As Int64
            multiDevice = mDevOpt.MultiDevice
            bo = clsUsb.SelectChipCe(gChips.sChipsNormalFlash, ce)
            mReport.Ce = ce
            ' Command 51 sends buf as its payload; the reply brings back only a status code.
            bo = clsUsb.SendComm(51, 0, 0, multiDevice, 0, nSector, buf)
            bo = clsUsb.RecComm(Command)
            If bo And Command = 1 Then
                Return gErr.ssNormal
            Else
                Return gErr.ssErr
            End If
        Catch ex As Exception
            Return gErr.ssErr
        End Try
    End Function

    Private Function UnlockSectorNor(ByVal buf() As Byte) As gErr
        Dim Command As Byte
        Dim bo As Boolean
        Dim ret As gErr

        Try
            ret = gErr.ssNormal
            Dim ce As Int64
            Dim nSector As Int64
            ce = 0
            nSector = 1
            Dim multiDevice As Int64
            multiDevice = mDevOpt.MultiDevice
            bo = clsUsb.SelectChipCe(gChips.sChipsNormalFlash, ce)
            mReport.Ce = ce

            ' ReDim on a ByVal array replaces only the local reference, so these two zero bytes
            ' are sent whatever the caller passed.
            ReDim buf(1)
            buf(0) = 0
            buf(1) = 0

            bo = clsUsb.SendComm(50, 0, 0, multiDevice, 0, nSector, buf)
            bo = clsUsb.RecComm(Command)

            If bo And (Command = 1) Then
                ret = gErr.ssNormal
            Else
                ret = gErr.ssErr
            End If

            mReport.Err = ret
            Return ret

        Catch ex As Exception
            ' This path returns without setting mReport.Err here; the public wrapper records the
            ' value instead.
            Return gErr.ssErr
        End Try
    End Function


End Class
