''' <summary>
''' Lets the user view and edit two register bytes of a flash device as sixteen labelled check
''' boxes, and forwards read, write and accept requests to the host. The host sets UsbDevice, DevOpt
''' and the Dll flags before the form loads. Load then runs InitConst, InitForm and LoadOption in
''' that order. LoadOption fills mSetting through clsFlash and maps SrByte(0) and
''' SrByte(MultiDevice) onto the boxes, and GetSrBits packs the boxes back into those same two bytes
''' for SaveOption. Read and Write raise the Report event with an operation code for the subscriber
''' to act on. Ok saves, sets mDllOper to uUserWork and hides the form, while Cancel only hides it.
''' </summary>
Public Class FormSetting

    ''' <summary>
    ''' Held here and also handed to clsFlash by the UsbDevice setter, so both refer to the same
    ''' device object.
    ''' </summary>
    Private mUsbDevice As CyUSB.CyUSBDevice
    Private mDllInit As Boolean
    Private mDllLock As Boolean
    Private mDllDemo As Boolean
    Private mCancel As Boolean

    ''' <summary>
    ''' MultiDevice is used in two ways: as the length of mReport.MdErr, and as the index of the
    ''' second register byte inside SrByte.
    ''' </summary>
    Private mDevOpt As modMain.gDeviceOptionStructure
    Private mReport As Up818.Report.gReportStructure
    Private mDllOper As Up818.Report.gOper
    ''' <summary>
    ''' Performs the actual load, default and save of mSetting on behalf of this form.
    ''' </summary>
    Private WithEvents clsFlash As New ClassFlash

    ''' <summary>
    ''' Any value that converts to True reloads the stored settings and refreshes the check boxes;
    ''' False does nothing, and a value CBool cannot convert throws.
    ''' </summary>
    Public WriteOnly Property Display() As Object
        Set(ByVal value As Object)
            If CBool(value) Then LoadOption()
        End Set
    End Property

    ''' <summary>
    ''' The setter passes the same object on to clsFlash, so the form and the flash helper always
    ''' work with one device.
    ''' </summary>
    Public Property UsbDevice() As Object
        Set(ByVal value As Object)
            mUsbDevice = value
            clsFlash.UsbDevice() = value
        End Set
        Get
            Return mUsbDevice
        End Get
    End Property

    ''' <summary>
    ''' Set this before the form loads, because InitReports and the bit mapping read MultiDevice
    ''' from the copy held here.
    ''' </summary>
    Public Property DevOpt() As Object
        Set(ByVal value As Object)
            mDevOpt = value
            clsFlash.DevOpt() = value
        End Set
        Get
            Return mDevOpt
        End Get
    End Property

    ''' <summary>
    ''' When True, SaveOption writes clsFlash defaults instead of the check box state.
    ''' </summary>
    Public Property DllInit() As Object
        Set(ByVal value As Object)
            mDllInit = CBool(value)
        End Set
        Get
            Return mDllInit
        End Get
    End Property

    Public Property DllLock() As Object
        Set(ByVal value As Object)
            mDllLock = CBool(value)
        End Set
        Get
            Return mDllLock
        End Get
    End Property

    Public Property DllDemo() As Object
        Set(ByVal value As Object)
            mDllDemo = CBool(value)
        End Set
        Get
            Return mDllDemo
        End Get
    End Property

    Public Property Reports() As Object
        Set(ByVal value As Object)
            mReport = value
        End Set
        Get
            Return mReport
        End Get
    End Property

    ''' <summary>
    ''' The set value goes through CInt before it is stored as the operation enum. Load resets it to
    ''' uNone, and only ButtonOk sets it to uUserWork, so the caller can tell an accept from a
    ''' cancel.
    ''' </summary>
    Public Property DllOper() As Object
        Set(ByVal value As Object)
            mDllOper = CInt(value)
        End Set
        Get
            Return mDllOper
        End Get
    End Property


    ''' <summary>
    ''' Raised with the current mReport after its Oper field is set to the requested read or write
    ''' operation.
    ''' </summary>
    Public Event Report(ByVal Reports As Object)

    Private Sub FormSetting_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' InitConst must run first so the title and icon exist before InitForm applies them;
    ''' LoadOption comes last, after the check boxes have been set up.
    ''' </summary>
    Private Sub FormSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitConst()
        InitForm()
        LoadOption()
    End Sub

    Private Sub InitConst()
        mMeText = "器件配置 "
        mMeIcon = My.Resources.DeviceConfig
        mDllOper = Up818.Report.gOper.uNone
        InitReports()
    End Sub

    ''' <summary>
    ''' Resets the report to a device-config operation with no error, and sizes the pin arrays at
    ''' 128 entries each (0 to 127).
    ''' </summary>
    Private Sub InitReports()
        mReport.Oper = Up818.Report.gOper.uDeviceConfig
        mReport.Err = Up818.Report.gErr.uNone
        mReport.Persent = 0
        mReport.ClsId = 0
        mReport.Ce = 0
        mReport.StatCountable = False
        mReport.StatCountTime = 0
        mReport.FlashDoWorkAgain = False
        ReDim mReport.PinColor(127)
        ReDim mReport.PinLogic(127)
        ReDim mReport.PinTouch(127)
        ReDim mReport.Str(0)
        mReport.Str(0) = ""
        ' With MultiDevice = 0 this ReDim gives an empty array and the loop below is skipped; with
        ' 4 it gives four entries, each set to uNone.
        ReDim mReport.MdErr(mDevOpt.MultiDevice - 1)
        For i As Integer = 0 To mDevOpt.MultiDevice - 1
            mReport.MdErr(i) = Up818.Report.gErr.uNone
        Next
    End Sub

    ''' <summary>
    ''' The lock check comes after the demo check, so a locked project also disables Ok and adds a
    ''' suffix to the title, whatever the demo setting.
    ''' </summary>
    Private Sub InitForm()
        Me.Text = mMeText
        Me.Icon = mMeIcon
        If mDllDemo Then
            Me.ButtonRead.Enabled = False
            Me.ButtonWrite.Enabled = False
        Else
            Me.ButtonRead.Enabled = True
            Me.ButtonWrite.Enabled = True
        End If
        If mDllLock Then
            Me.Text = Me.Text & " (工程锁定)"
            Me.ButtonRead.Enabled = False
            Me.ButtonWrite.Enabled = False
            Me.ButtonOk.Enabled = False
        End If
        InitSrBits()
    End Sub

    ''' <summary>
    ''' Starts True and becomes False only once the Shown event fires.
    ''' </summary>
    Private mBusy As Boolean = True

    Private Sub FormSetting_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        mBusy = False
    End Sub

    Private Sub FormSetting_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    Private mMeText As String
    Private mMeIcon As System.Drawing.Icon


    ''' <summary>
    ''' Shared buffer: LoadOption fills it, DisplaySrBits reads its SrByte, and GetSrBits and
    ''' SaveOption write it back.
    ''' </summary>
    Private mSetting As New modMain.gSettingStructure

    ''' <summary>
    ''' Reloads the settings but always returns uUser, whatever LoadOption reported.
    ''' </summary>
    Public Function DisplayForm() As Up818.Report.gErr
        LoadOption()
        Return Up818.Report.gErr.uUser
    End Function

    ''' <summary>
    ''' Only changes the operation code and notifies the subscriber; the read itself happens in
    ''' whatever handles Report.
    ''' </summary>
    Private Sub ButtonRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRead.Click
        mReport.Oper = Up818.Report.gOper.uFlashReadRegister
        RaiseEvent Report(mReport)
    End Sub

    ''' <summary>
    ''' Saves first, so the stored settings hold the current check box state before the subscriber
    ''' is asked to write the register.
    ''' </summary>
    Private Sub ButtonWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWrite.Click
        SaveOption()
        mReport.Oper = Up818.Report.gOper.uFlashWriteRegister
        RaiseEvent Report(mReport)
    End Sub

    ''' <summary>
    ''' Hides only when the save succeeds, so a failed save leaves the form open and mDllOper
    ''' unchanged. Hide keeps the instance alive so the caller can still read DllOper afterwards.
    ''' </summary>
    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        If SaveOption() Then
            mDllOper = Up818.Report.gOper.uUserWork
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Hides without saving and leaves mDllOper as it was, normally uNone.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' If clsFlash cannot load the settings, defaults are filled in and stored at once, so the
    ''' boxes always show some value. The result returned is that of DisplaySrBits only.
    ''' </summary>
    Private Function LoadOption() As Boolean
        Dim ok As Boolean
        ok = clsFlash.LoadOption(mSetting)
        If Not ok Then
            clsFlash.DefaultOption(mSetting)
            clsFlash.SaveOption(mSetting)
        End If
        ok = DisplaySrBits(mSetting.SrByte)
        Return ok
    End Function

    ''' <summary>
    ''' The value returned comes only from clsFlash.SaveOption, because the GetSrBits result is
    ''' overwritten on the next step.
    ''' </summary>
    Public Function SaveOption() As Boolean
        Dim ok As Boolean
        If mDllInit Then
            ' In init mode the check boxes are ignored and the whole setting is reset to defaults
            ' before saving.
            clsFlash.DefaultOption(mSetting)
        Else
            ok = GetSrBits(mSetting.SrByte)
        End If
        ok = clsFlash.SaveOption(mSetting)
        Return ok
    End Function

#Region ""

    ''' <summary>
    ''' Only bits 2, 3, 4, 7, 9, 10, 11 and 13 are enabled. DisplaySrBits, GetSrBits and the label
    ''' and hover handlers touch exactly this set. Any exception returns False, which InitForm does
    ''' not check.
    ''' </summary>
    Private Function InitSrBits() As Boolean
        Try
            Me.CheckBoxSrBit0.Enabled = False
            Me.CheckBoxSrBit1.Enabled = False
            Me.CheckBoxSrBit2.Enabled = True
            Me.CheckBoxSrBit3.Enabled = True
            Me.CheckBoxSrBit4.Enabled = True
            Me.CheckBoxSrBit5.Enabled = False
            Me.CheckBoxSrBit6.Enabled = False
            Me.CheckBoxSrBit7.Enabled = True
            Me.CheckBoxSrBit8.Enabled = False
            Me.CheckBoxSrBit9.Enabled = True
            Me.CheckBoxSrBit10.Enabled = True
            Me.CheckBoxSrBit11.Enabled = True
            Me.CheckBoxSrBit12.Enabled = False
            Me.CheckBoxSrBit13.Enabled = True
            Me.CheckBoxSrBit14.Enabled = False
            Me.CheckBoxSrBit15.Enabled = False
            Me.CheckBoxSrBit0.Text = "b0"
            Me.CheckBoxSrBit1.Text = "b1"
            Me.CheckBoxSrBit2.Text = "b2"
            Me.CheckBoxSrBit3.Text = "b3"
            Me.CheckBoxSrBit4.Text = "b4"
            Me.CheckBoxSrBit5.Text = "b5"
            Me.CheckBoxSrBit6.Text = "b6"
            Me.CheckBoxSrBit7.Text = "b7"
            ' Boxes 8 to 15 hold the second byte, so box n is bit n - 8 of that byte, and their
            ' captions restart at b0.
            Me.CheckBoxSrBit8.Text = "b0"
            Me.CheckBoxSrBit9.Text = "b1"
            Me.CheckBoxSrBit10.Text = "b2"
            Me.CheckBoxSrBit11.Text = "b3"
            Me.CheckBoxSrBit12.Text = "b4"
            Me.CheckBoxSrBit13.Text = "b5"
            Me.CheckBoxSrBit14.Text = "b6"
            Me.CheckBoxSrBit15.Text = "b7"

            Me.LabelSr0.Text = "WIP"
            Me.LabelSr1.Text = "WEL"
            Me.LabelSr2.Text = "BP0"
            Me.LabelSr3.Text = "BP1"
            Me.LabelSr4.Text = "BP2"
            Me.LabelSr5.Text = "E_ERR"
            Me.LabelSr6.Text = "P_ERR"
            Me.LabelSr7.Text = "SRWD"

            Me.LabelSr8.Text = "FREEZE"
            Me.LabelSr9.Text = "QUAD"
            Me.LabelSr10.Text = "TBPARM"
            Me.LabelSr11.Text = "BPNV"
            Me.LabelSr12.Text = "(NA)"
            Me.LabelSr13.Text = "TBPROT"
            Me.LabelSr14.Text = "(NA)"
            Me.LabelSr15.Text = "(NA)"

            ' One tooltip text per bit position, indexed the same way as the check boxes and
            ' labels.
            Dim tips(15) As String
            tips(0) = "WIP: The Write In Progress bit is a Read bit " & vbCrLf & _
            "that indicates whether the memory is busy in " & vbCrLf & _
            "Program/Erase/Write Status Register progress. "
            tips(1) = "WEL: The Write Enable Latch bit is a Read bit " & vbCrLf & _
            "that indicates the status of the internal Write Enable Latch. "
            tips(2) = "BP0: The Block Protect bit 0 is a non-volatile Read/Write bit " & vbCrLf & _
            "that define the size of the memory area to be software protected. "
            tips(3) = "BP1: The Block Protect bit 1 is a non-volatile Read/Write bit " & vbCrLf & _
            "that define the size of the memory area to be software protected. "
            tips(4) = "BP2: The Block Protect bit 2 is a non-volatile Read/Write bit " & vbCrLf & _
            "that define the size of the memory area to be software protected. "
            tips(5) = "Erase Error (E_ERR): The Erase Error Bit is used as " & vbCrLf & _
            "an Erase operation success and failure check. "
            tips(6) = "Program Error (P_ERR): The Program Error Bit is used as " & vbCrLf & _
            "an program operation success and failure check. "
            tips(7) = "Status Register Write Disable (SRWD): Places the device " & vbCrLf & _
            "in the Hardware Protected mode when this bit is set to 1 " & vbCrLf & _
            "and the W#/ACC input is driven low. In this mode, the non-volatile " & vbCrLf & _
            "bits of the Status Register (SRWD, BP2, BP1, BP0) become read-only bits."
            tips(8) = "FREEZE: The FREEZE bit locks the BP2-0 bits in Status Register " & vbCrLf & _
            "and the TBPROT and TBPARM bits in the Configuration Register. "
            tips(9) = "QUAD: The Quad Enable bit is a non-volatile Read/Write bit " & vbCrLf & _
            "that sets the pin out of the device to Quad mode."
            tips(10) = "TBPARM: The TBPARM bit defines the logical location of " & vbCrLf & _
            "the 4 KB parameter sectors. "
            tips(11) = "BPNV: The BPNV bit defines whether or not the BP2-0 bits " & vbCrLf & _
            "in the Status Register are volatile or non-volatile. "
            tips(12) = "(NA): Reserved for future use. "
            tips(13) = "TBPROT: The TBPROT bit defines the operation of the block " & vbCrLf & _
            "protection bits BP2, BP1, and BP0 in the Status Register. "
            tips(14) = "(NA): Reserved for future use. "
            tips(15) = "(NA): Reserved for future use. "
            ' Tooltips go on the name labels, not on the check boxes.
            Me.ToolTip1.SetToolTip(Me.LabelSr0, tips(0))
            Me.ToolTip1.SetToolTip(Me.LabelSr1, tips(1))
            Me.ToolTip1.SetToolTip(Me.LabelSr2, tips(2))
            Me.ToolTip1.SetToolTip(Me.LabelSr3, tips(3))
            Me.ToolTip1.SetToolTip(Me.LabelSr4, tips(4))
            Me.ToolTip1.SetToolTip(Me.LabelSr5, tips(5))
            Me.ToolTip1.SetToolTip(Me.LabelSr6, tips(6))
            Me.ToolTip1.SetToolTip(Me.LabelSr7, tips(7))
            Me.ToolTip1.SetToolTip(Me.LabelSr8, tips(8))
            Me.ToolTip1.SetToolTip(Me.LabelSr9, tips(9))
            Me.ToolTip1.SetToolTip(Me.LabelSr10, tips(10))
            Me.ToolTip1.SetToolTip(Me.LabelSr11, tips(11))
            Me.ToolTip1.SetToolTip(Me.LabelSr12, tips(12))
            Me.ToolTip1.SetToolTip(Me.LabelSr13, tips(13))
            Me.ToolTip1.SetToolTip(Me.LabelSr14, tips(14))
            Me.ToolTip1.SetToolTip(Me.LabelSr15, tips(15))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a two-byte buffer from SrByte(0) and SrByte(MultiDevice) and checks the editable
    ''' boxes from it. A null or too-short array makes Array.Copy throw, which is caught and returns
    ''' False with the boxes unchanged.
    ''' </summary>
    Private Function DisplaySrBits(ByVal srbyte() As Byte) As Boolean
        Try
            Dim srcpy(1) As Byte
            Array.Copy(srbyte, 0, srcpy, 0, 1)
            ' If MultiDevice is 0, both buffer bytes come from SrByte(0).
            Array.Copy(srbyte, mDevOpt.MultiDevice, srcpy, 1, 1)
            ' BitArray numbers bits least significant first, byte by byte, so index 9 is bit 1 of
            ' the second byte. For example, a first byte of &H1C sets indexes 2, 3 and 4.
            Dim bitarr As New System.Collections.BitArray(srcpy)
            ' Disabled boxes are never assigned here, so they keep whatever state they already
            ' had.
            Me.CheckBoxSrBit2.Checked = bitarr(2)
            Me.CheckBoxSrBit3.Checked = bitarr(3)
            Me.CheckBoxSrBit4.Checked = bitarr(4)
            Me.CheckBoxSrBit7.Checked = bitarr(7)

            Me.CheckBoxSrBit9.Checked = bitarr(9)
            Me.CheckBoxSrBit10.Checked = bitarr(10)
            Me.CheckBoxSrBit11.Checked = bitarr(11)
            Me.CheckBoxSrBit13.Checked = bitarr(13)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds both register bytes from the editable boxes and writes them into srbyte at indexes
    ''' 0 and MultiDevice; other elements of srbyte are left as they were.
    ''' </summary>
    Private Function GetSrBits(ByRef srbyte() As Byte) As Boolean
        Try
            Dim srcpy(1) As Byte
            srcpy(0) = 0
            srcpy(1) = 0
            ' Starting from zero means every bit without an editable box (0, 1, 5, 6, 8, 12, 14,
            ' 15) is saved as 0.
            Dim bitarr As New System.Collections.BitArray(srcpy)
            bitarr(2) = Me.CheckBoxSrBit2.Checked
            bitarr(3) = Me.CheckBoxSrBit3.Checked
            bitarr(4) = Me.CheckBoxSrBit4.Checked
            bitarr(7) = Me.CheckBoxSrBit7.Checked
            bitarr(9) = Me.CheckBoxSrBit9.Checked
            bitarr(10) = Me.CheckBoxSrBit10.Checked
            bitarr(11) = Me.CheckBoxSrBit11.Checked
            bitarr(13) = Me.CheckBoxSrBit13.Checked
            ' Packs the bits back into the two bytes. For example, boxes 9 and 13 checked give a
            ' second byte of &H22 (bit 1 plus bit 5).
            bitarr.CopyTo(srcpy, 0)
            Array.Copy(srcpy, 0, srbyte, 0, 1)
            ' If MultiDevice is 0, this copy lands on index 0 and replaces the first byte written
            ' just above.
            Array.Copy(srcpy, 1, srbyte, mDevOpt.MultiDevice, 1)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows each editable box's state as "1" or "0" in its value label. It also fires when
    ''' DisplaySrBits changes a box, but only when the checked state actually changes. Boxes outside
    ''' the editable set match no branch, so nothing happens for them.
    ''' </summary>
    Private Sub CheckBoxSrBit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        CheckBoxSrBit2.CheckedChanged, _
        CheckBoxSrBit3.CheckedChanged, _
        CheckBoxSrBit4.CheckedChanged, _
        CheckBoxSrBit5.CheckedChanged, _
    CheckBoxSrBit6.CheckedChanged, _
    CheckBoxSrBit7.CheckedChanged, _
    CheckBoxSrBit15.CheckedChanged, _
    CheckBoxSrBit14.CheckedChanged, _
    CheckBoxSrBit13.CheckedChanged, _
    CheckBoxSrBit12.CheckedChanged, _
    CheckBoxSrBit11.CheckedChanged, _
    CheckBoxSrBit10.CheckedChanged, _
    CheckBoxSrBit9.CheckedChanged, _
    CheckBoxSrBit8.CheckedChanged
        Dim s As String
        ' sender is typed Object, so Checked is resolved late-bound at run time.
        If CBool(sender.Checked) Then s = "1" Else s = "0"
        If sender.Equals(Me.CheckBoxSrBit2) Then
            Me.LabelSrBit2.Text = s
        ElseIf sender.Equals(Me.CheckBoxSrBit3) Then
            Me.LabelSrBit3.Text = s
        ElseIf sender.Equals(Me.CheckBoxSrBit4) Then
            Me.LabelSrBit4.Text = s

        ElseIf sender.Equals(Me.CheckBoxSrBit7) Then
            Me.LabelSrBit7.Text = s

        ElseIf sender.Equals(Me.CheckBoxSrBit9) Then
            Me.LabelSrBit9.Text = s
        ElseIf sender.Equals(Me.CheckBoxSrBit10) Then
            Me.LabelSrBit10.Text = s
        ElseIf sender.Equals(Me.CheckBoxSrBit11) Then
            Me.LabelSrBit11.Text = s
        ElseIf sender.Equals(Me.CheckBoxSrBit13) Then
            Me.LabelSrBit13.Text = s
        End If
    End Sub

    ''' <summary>
    ''' Hovering any of the three controls in a bit's row (name label, check box, value label)
    ''' highlights the whole row.
    ''' </summary>
    Private Sub SrBit2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr2.MouseHover, CheckBoxSrBit2.MouseHover, LabelSrBit2.MouseHover
        Me.CheckBoxSrBit2.BackColor = Color.LightGray
        Me.LabelSr2.BackColor = Color.LightGray
        Me.LabelSrBit2.BackColor = Color.LightGray

    End Sub

    ''' <summary>
    ''' Leaving any control in the row resets all three back colours to Transparent, undoing the
    ''' hover highlight.
    ''' </summary>
    Private Sub SrBit2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr2.MouseLeave, CheckBoxSrBit2.MouseLeave, LabelSrBit2.MouseLeave
        Me.CheckBoxSrBit2.BackColor = Color.Transparent
        Me.LabelSr2.BackColor = Color.Transparent
        Me.LabelSrBit2.BackColor = Color.Transparent
    End Sub

    Private Sub SrBit3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr3.MouseHover, CheckBoxSrBit3.MouseHover, LabelSrBit3.MouseHover
        Me.CheckBoxSrBit3.BackColor = Color.LightGray
        Me.LabelSr3.BackColor = Color.LightGray
        Me.LabelSrBit3.BackColor = Color.LightGray

    End Sub

    Private Sub SrBit3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr3.MouseLeave, CheckBoxSrBit3.MouseLeave, LabelSrBit3.MouseLeave
        Me.CheckBoxSrBit3.BackColor = Color.Transparent
        Me.LabelSr3.BackColor = Color.Transparent
        Me.LabelSrBit3.BackColor = Color.Transparent
    End Sub

    Private Sub SrBit4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr4.MouseHover, CheckBoxSrBit4.MouseHover, LabelSrBit4.MouseHover
        Me.CheckBoxSrBit4.BackColor = Color.LightGray
        Me.LabelSr4.BackColor = Color.LightGray
        Me.LabelSrBit4.BackColor = Color.LightGray

    End Sub

    Private Sub SrBit4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr4.MouseLeave, CheckBoxSrBit4.MouseLeave, LabelSrBit4.MouseLeave

        Me.CheckBoxSrBit4.BackColor = Color.Transparent
        Me.LabelSr4.BackColor = Color.Transparent
        Me.LabelSrBit4.BackColor = Color.Transparent
    End Sub

    Private Sub SrBit7_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr7.MouseHover, CheckBoxSrBit7.MouseHover, LabelSrBit7.MouseHover
        Me.CheckBoxSrBit7.BackColor = Color.LightGray
        Me.LabelSr7.BackColor = Color.LightGray
        Me.LabelSrBit7.BackColor = Color.LightGray

    End Sub

    Private Sub SrBit7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr7.MouseLeave, CheckBoxSrBit7.MouseLeave, LabelSrBit7.MouseLeave
        Me.CheckBoxSrBit7.BackColor = Color.Transparent
        Me.LabelSr7.BackColor = Color.Transparent
        Me.LabelSrBit7.BackColor = Color.Transparent
    End Sub

    Private Sub SrBit9_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr9.MouseHover, CheckBoxSrBit9.MouseHover, LabelSrBit9.MouseHover
        Me.CheckBoxSrBit9.BackColor = Color.LightGray
        Me.LabelSr9.BackColor = Color.LightGray
        Me.LabelSrBit9.BackColor = Color.LightGray

    End Sub

    Private Sub SrBit9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr9.MouseLeave, CheckBoxSrBit9.MouseLeave, LabelSrBit9.MouseLeave
        Me.CheckBoxSrBit9.BackColor = Color.Transparent
        Me.LabelSr9.BackColor = Color.Transparent
        Me.LabelSrBit9.BackColor = Color.Transparent
    End Sub

    Private Sub SrBit10_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr10.MouseHover, CheckBoxSrBit10.MouseHover, LabelSrBit10.MouseHover
        Me.CheckBoxSrBit10.BackColor = Color.LightGray
        Me.LabelSr10.BackColor = Color.LightGray
        Me.LabelSrBit10.BackColor = Color.LightGray

    End Sub

    Private Sub SrBit10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr10.MouseLeave, CheckBoxSrBit10.MouseLeave, LabelSrBit10.MouseLeave
        Me.CheckBoxSrBit10.BackColor = Color.Transparent
        Me.LabelSr10.BackColor = Color.Transparent
        Me.LabelSrBit10.BackColor = Color.Transparent
    End Sub

    Private Sub SrBit11_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr11.MouseHover, CheckBoxSrBit11.MouseHover, LabelSrBit11.MouseHover
        Me.CheckBoxSrBit11.BackColor = Color.LightGray
        Me.LabelSr11.BackColor = Color.LightGray
        Me.LabelSrBit11.BackColor = Color.LightGray

    End Sub

    Private Sub SrBit11_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr11.MouseLeave, CheckBoxSrBit11.MouseLeave, LabelSrBit11.MouseLeave
        Me.CheckBoxSrBit11.BackColor = Color.Transparent
        Me.LabelSr11.BackColor = Color.Transparent
        Me.LabelSrBit11.BackColor = Color.Transparent
    End Sub


    ''' <summary>
    ''' Same row highlight for bit 13 (shown as b5 of the second byte), the last editable bit.
    ''' </summary>
    Private Sub SrBit13_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr13.MouseHover, CheckBoxSrBit13.MouseHover, LabelSrBit13.MouseHover
        Me.CheckBoxSrBit13.BackColor = Color.LightGray
        Me.LabelSr13.BackColor = Color.LightGray
        Me.LabelSrBit13.BackColor = Color.LightGray

    End Sub

    Private Sub SrBit13_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSr13.MouseLeave, CheckBoxSrBit13.MouseLeave, LabelSrBit13.MouseLeave
        Me.CheckBoxSrBit13.BackColor = Color.Transparent
        Me.LabelSr13.BackColor = Color.Transparent
        Me.LabelSrBit13.BackColor = Color.Transparent
    End Sub


#End Region


End Class
