' Drives a USB device through the CyUSB library, exchanging 64-byte command packets on endpoint 1
' (out) and 0x81 (in) and larger blocks on bulk endpoints 2 and 0x86. The SendComm overloads pack
' an opcode and big-endian numeric fields into a packet, and the RecComm overloads unpack the same
' layout: byte 0, bytes 1-4, 5-8, 11-12, 13-14, 15 and 16-63. The higher-level calls follow a
' fixed order: send an opcode packet, optionally push a 64-byte payload or a bulk block, then read
' a reply whose byte 0 is a status. UsbDevice must be set before any call, and each transfer
' method reassigns and reconfigures the shared mEndPoint field.
Imports CyUSB
Imports System.Threading
Imports Up818.Report

Public Class ClassUsb
    'Bulk endpoint
    Dim mEndPoint As CyBulkEndPoint
    'Usb device
    Dim mUsbDevice As CyUSBDevice = Nothing
    Dim mDevOpt As gDeviceOptionStructure = Nothing
    Property UsbDevice()
        Get
            Return mUsbDevice
        End Get
        Set(ByVal value)
            mUsbDevice = value
        End Set
    End Property
    Property DevOpt()
        Get
            Return mDevOpt
        End Get
        Set(ByVal value)
            mDevOpt = value
        End Set
    End Property
    ''' <summary>
    ''' Sends l bytes of d in one direct-mode transfer on bulk OUT endpoint 2 with a fixed 5-second
    ''' timeout. On failure it resets the endpoint and sends a zero opcode packet before returning
    ''' False. Under On Error Resume Next an exception skips the failing statements and leaves the
    ''' result at its default False.
    ''' </summary>
    Function BulkWrite(ByVal d() As Byte, ByVal l As Long, ByVal t As Long) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        mEndPoint = mUsbDevice.EndPointOf(2)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.DIRECT
        mEndPoint.XferSize = l
        BulkWrite = mEndPoint.XferData(d, l)
        If (BulkWrite = True) Then
            Exit Function
        End If
        mEndPoint.Reset()
        SendComm(0)
        BulkWrite = False
    End Function
    ''' <summary>
    ''' Mirrors BulkWrite on bulk IN endpoint 0x86 (the high bit marks an IN endpoint in USB),
    ''' filling d; a failed read also resets the endpoint and sends SendComm(0).
    ''' </summary>
    Function BulkRead(ByRef d() As Byte, ByVal l As Long, ByVal t As Long) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        mEndPoint = mUsbDevice.EndPointOf(&H86)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.DIRECT
        mEndPoint.XferSize = l
        BulkRead = mEndPoint.XferData(d, l)
        If (BulkRead = True) Then
            Exit Function
        End If
        mEndPoint.Reset()
        SendComm(0)
        BulkRead = False
    End Function

    ''' <summary>
    ''' Writes 64 bytes of d to endpoint 1; SetVol, OutGnd, OutVcc and OutVpp use it for the payload
    ''' that follows their opcode packet.
    ''' </summary>
    Function ParWrite(ByVal d() As Byte) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        mEndPoint = mUsbDevice.EndPointOf(1)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        ParWrite = mEndPoint.XferData(d, 64)
    End Function
    ''' <summary>
    ''' Reads one raw 64-byte packet from endpoint 0x81 into d, as GetVol does right after its
    ''' opcode packet.
    ''' </summary>
    Function ParRead(ByRef d() As Byte) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        mEndPoint = mUsbDevice.EndPointOf(&H81)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        ParRead = mEndPoint.XferData(d, 64)
    End Function

    ''' <summary>
    ''' Byte 0 carries c and the other 63 bytes stay zero; BulkWrite and BulkRead send opcode 0 this
    ''' way after a failed transfer.
    ''' </summary>
    Function SendComm(ByVal c As Byte) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        m_TL_Buff(0) = c
        mEndPoint = mUsbDevice.EndPointOf(1)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        SendComm = mEndPoint.XferData(m_TL_Buff, 64)
    End Function

    ''' <summary>
    ''' Packs a and l big-endian into bytes 1-4 and 5-8. For a = &amp;H12345678: a \ &amp;H1000000 =
    ''' &amp;H12, &amp;H345678 \ &amp;H10000 = &amp;H34, &amp;H5678 \ &amp;H100 = &amp;H56, low byte
    ''' &amp;H78. A negative value or one of 2^32 or more overflows a byte, which then stays zero
    ''' while sending continues.
    ''' </summary>
    Function SendComm(ByVal c As Byte, ByVal a As Long, ByVal l As Long) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        m_TL_Buff(0) = c
        m_TL_Buff(1) = a \ &H1000000
        m_TL_Buff(2) = (a Mod &H1000000) \ &H10000
        m_TL_Buff(3) = (a Mod &H10000) \ &H100
        m_TL_Buff(4) = a Mod &H100

        m_TL_Buff(5) = l \ &H1000000
        m_TL_Buff(6) = (l Mod &H1000000) \ &H10000
        m_TL_Buff(7) = (l Mod &H10000) \ &H100
        m_TL_Buff(8) = l Mod &H100

        mEndPoint = mUsbDevice.EndPointOf(1)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        SendComm = mEndPoint.XferData(m_TL_Buff, 64)
    End Function

    ''' <summary>
    ''' Adds a 16-bit m in bytes 11-12, high byte first, so m = 1000 gives 3 and 232; no overload
    ''' writes bytes 9 and 10, so they stay zero.
    ''' </summary>
    Function SendComm(ByVal c As Byte, ByVal a As Long, ByVal l As Long, ByVal m As Long) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        m_TL_Buff(0) = c
        m_TL_Buff(1) = a \ &H1000000
        m_TL_Buff(2) = (a Mod &H1000000) \ &H10000
        m_TL_Buff(3) = (a Mod &H10000) \ &H100
        m_TL_Buff(4) = a Mod &H100

        m_TL_Buff(5) = l \ &H1000000
        m_TL_Buff(6) = (l Mod &H1000000) \ &H10000
        m_TL_Buff(7) = (l Mod &H10000) \ &H100
        m_TL_Buff(8) = l Mod &H100

        m_TL_Buff(11) = m \ &H100
        m_TL_Buff(12) = m Mod &H100

        mEndPoint = mUsbDevice.EndPointOf(1)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        SendComm = mEndPoint.XferData(m_TL_Buff, 64)
    End Function


    ''' <summary>
    ''' Adds p in bytes 13-14, with the same order and range as m.
    ''' </summary>
    Function SendComm(ByVal c As Byte, ByVal a As Long, ByVal l As Long, ByVal m As Long, ByVal p As Long) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        m_TL_Buff(0) = c
        m_TL_Buff(1) = a \ &H1000000
        m_TL_Buff(2) = (a Mod &H1000000) \ &H10000
        m_TL_Buff(3) = (a Mod &H10000) \ &H100
        m_TL_Buff(4) = a Mod &H100

        m_TL_Buff(5) = l \ &H1000000
        m_TL_Buff(6) = (l Mod &H1000000) \ &H10000
        m_TL_Buff(7) = (l Mod &H10000) \ &H100
        m_TL_Buff(8) = l Mod &H100

        m_TL_Buff(11) = m \ &H100
        m_TL_Buff(12) = m Mod &H100

        m_TL_Buff(13) = p \ &H100
        m_TL_Buff(14) = p Mod &H100

        mEndPoint = mUsbDevice.EndPointOf(1)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        SendComm = mEndPoint.XferData(m_TL_Buff, 64)
    End Function

    ''' <summary>
    ''' Only the low byte of t is kept, so t = 300 sends 44 in byte 15.
    ''' </summary>
    Function SendComm(ByVal c As Byte, ByVal a As Long, ByVal l As Long, ByVal m As Long, ByVal p As Long, ByVal t As Long) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        m_TL_Buff(0) = c
        m_TL_Buff(1) = a \ &H1000000
        m_TL_Buff(2) = (a Mod &H1000000) \ &H10000
        m_TL_Buff(3) = (a Mod &H10000) \ &H100
        m_TL_Buff(4) = a Mod &H100

        m_TL_Buff(5) = l \ &H1000000
        m_TL_Buff(6) = (l Mod &H1000000) \ &H10000
        m_TL_Buff(7) = (l Mod &H10000) \ &H100
        m_TL_Buff(8) = l Mod &H100

        m_TL_Buff(11) = m \ &H100
        m_TL_Buff(12) = m Mod &H100

        m_TL_Buff(13) = p \ &H100
        m_TL_Buff(14) = p Mod &H100

        m_TL_Buff(15) = t Mod &H100

        mEndPoint = mUsbDevice.EndPointOf(1)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        SendComm = mEndPoint.XferData(m_TL_Buff, 64)
    End Function

    ''' <summary>
    ''' Appends up to 48 bytes of d at offset 16, the space left after the 16 header bytes; a
    ''' shorter d leaves the tail zero. If d is Nothing, the failing statements are skipped and the
    ''' header-only packet is still sent.
    ''' </summary>
    Function SendComm(ByVal c As Byte, ByVal a As Long, ByVal l As Long, ByVal m As Long, ByVal p As Long, ByVal t As Long, ByVal d() As Byte) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        m_TL_Buff(0) = c
        m_TL_Buff(1) = a \ &H1000000
        m_TL_Buff(2) = (a Mod &H1000000) \ &H10000
        m_TL_Buff(3) = (a Mod &H10000) \ &H100
        m_TL_Buff(4) = a Mod &H100

        m_TL_Buff(5) = l \ &H1000000
        m_TL_Buff(6) = (l Mod &H1000000) \ &H10000
        m_TL_Buff(7) = (l Mod &H10000) \ &H100
        m_TL_Buff(8) = l Mod &H100

        m_TL_Buff(11) = m \ &H100
        m_TL_Buff(12) = m Mod &H100

        m_TL_Buff(13) = p \ &H100
        m_TL_Buff(14) = p Mod &H100

        m_TL_Buff(15) = t Mod &H100

        Dim le As Integer = d.Length
        If le > 48 Then le = 48
        Array.Copy(d, 0, m_TL_Buff, 16, le)

        mEndPoint = mUsbDevice.EndPointOf(1)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        SendComm = mEndPoint.XferData(m_TL_Buff, 64)
    End Function

    ''' <summary>
    ''' Opcode plus payload at 16-63, with bytes 1-15 left zero.
    ''' </summary>
    Function SendComm(ByVal c As Byte, ByVal d() As Byte) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        m_TL_Buff(0) = c
        Dim le As Integer = d.Length
        If le > 48 Then le = 48
        Array.Copy(d, 0, m_TL_Buff, 16, le)
        mEndPoint = mUsbDevice.EndPointOf(1)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        SendComm = mEndPoint.XferData(m_TL_Buff, 64)
    End Function

    ''' <summary>
    ''' Reads and discards one reply; the result only says whether a packet arrived, which PowerOff
    ''' and DownloadLib treat as an acknowledgement.
    ''' </summary>
    Function RecComm() As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        mEndPoint = mUsbDevice.EndPointOf(&H81)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        RecComm = mEndPoint.XferData(m_TL_Buff, 64)
    End Function
    ''' <summary>
    ''' c is assigned even when the read fails, so a caller must check the return value to tell a
    ''' zero status from no reply.
    ''' </summary>
    Function RecComm(ByRef c As Byte) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        mEndPoint = mUsbDevice.EndPointOf(&H81)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        RecComm = mEndPoint.XferData(m_TL_Buff, 64)
        c = m_TL_Buff(0)
    End Function
    ''' <summary>
    ''' Inverse of the SendComm packing: bytes &amp;H00, &amp;H01, &amp;H86, &amp;HA0 in 1-4 give a
    ''' = 65536 + 34304 + 160 = 100000. CLng widens each byte before multiplying so the products are
    ''' Long.
    ''' </summary>
    Function RecComm(ByRef c As Byte, ByRef a As Long, ByRef l As Long) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        mEndPoint = mUsbDevice.EndPointOf(&H81)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        RecComm = mEndPoint.XferData(m_TL_Buff, 64)
        c = m_TL_Buff(0)
        a = CLng(m_TL_Buff(1)) * &H1000000 + CLng(m_TL_Buff(2)) * &H10000 + CLng(m_TL_Buff(3)) * &H100 + CLng(m_TL_Buff(4))
        l = CLng(m_TL_Buff(5)) * &H1000000 + CLng(m_TL_Buff(6)) * &H10000 + CLng(m_TL_Buff(7)) * &H100 + CLng(m_TL_Buff(8))

    End Function

    ''' <summary>
    ''' Also returns m from bytes 11-12, high byte first.
    ''' </summary>
    Function RecComm(ByRef c As Byte, ByRef a As Long, ByRef l As Long, ByRef m As Long) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        mEndPoint = mUsbDevice.EndPointOf(&H81)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        RecComm = mEndPoint.XferData(m_TL_Buff, 64)
        c = m_TL_Buff(0)
        a = CLng(m_TL_Buff(1)) * &H1000000 + CLng(m_TL_Buff(2)) * &H10000 + CLng(m_TL_Buff(3)) * &H100 + CLng(m_TL_Buff(4))
        l = CLng(m_TL_Buff(5)) * &H1000000 + CLng(m_TL_Buff(6)) * &H10000 + CLng(m_TL_Buff(7)) * &H100 + CLng(m_TL_Buff(8))
        m = CLng(m_TL_Buff(11)) * &H100 + CLng(m_TL_Buff(12))
    End Function


    Function RecComm(ByRef c As Byte, ByRef a As Long, ByRef l As Long, ByRef m As Long, ByRef p As Long) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        mEndPoint = mUsbDevice.EndPointOf(&H81)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        RecComm = mEndPoint.XferData(m_TL_Buff, 64)
        c = m_TL_Buff(0)
        a = CLng(m_TL_Buff(1)) * &H1000000 + CLng(m_TL_Buff(2)) * &H10000 + CLng(m_TL_Buff(3)) * &H100 + CLng(m_TL_Buff(4))
        l = CLng(m_TL_Buff(5)) * &H1000000 + CLng(m_TL_Buff(6)) * &H10000 + CLng(m_TL_Buff(7)) * &H100 + CLng(m_TL_Buff(8))
        m = CLng(m_TL_Buff(11)) * &H100 + CLng(m_TL_Buff(12))
        p = CLng(m_TL_Buff(13)) * &H100 + CLng(m_TL_Buff(14))
    End Function

    ''' <summary>
    ''' t comes back as byte 15, a value from 0 to 255.
    ''' </summary>
    Function RecComm(ByRef c As Byte, ByRef a As Long, ByRef l As Long, ByRef m As Long, ByRef p As Long, ByRef t As Long) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        mEndPoint = mUsbDevice.EndPointOf(&H81)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        RecComm = mEndPoint.XferData(m_TL_Buff, 64)
        c = m_TL_Buff(0)
        a = CLng(m_TL_Buff(1)) * &H1000000 + CLng(m_TL_Buff(2)) * &H10000 + CLng(m_TL_Buff(3)) * &H100 + CLng(m_TL_Buff(4))
        l = CLng(m_TL_Buff(5)) * &H1000000 + CLng(m_TL_Buff(6)) * &H10000 + CLng(m_TL_Buff(7)) * &H100 + CLng(m_TL_Buff(8))
        m = CLng(m_TL_Buff(11)) * &H100 + CLng(m_TL_Buff(12))
        p = CLng(m_TL_Buff(13)) * &H100 + CLng(m_TL_Buff(14))
        t = m_TL_Buff(15)
    End Function

    ''' <summary>
    ''' Copies payload bytes from offset 16 into d, which the caller sizes beforehand; only the
    ''' smaller of d.Length and 48 is written.
    ''' </summary>
    Function RecComm(ByRef c As Byte, ByRef a As Long, ByRef l As Long, ByRef m As Long, ByRef p As Long, ByRef t As Long, ByRef d() As Byte) As Boolean
        On Error Resume Next
        If mUsbDevice Is Nothing Then Return (False)
        Dim m_TL_Buff(63) As Byte
        mEndPoint = mUsbDevice.EndPointOf(&H81)
        mEndPoint.TimeOut = 5000
        mEndPoint.XferMode = XMODE.BUFFERED
        mEndPoint.XferSize = 64
        RecComm = mEndPoint.XferData(m_TL_Buff, 64)
        c = m_TL_Buff(0)
        a = CLng(m_TL_Buff(1)) * &H1000000 + CLng(m_TL_Buff(2)) * &H10000 + CLng(m_TL_Buff(3)) * &H100 + CLng(m_TL_Buff(4))
        l = CLng(m_TL_Buff(5)) * &H1000000 + CLng(m_TL_Buff(6)) * &H10000 + CLng(m_TL_Buff(7)) * &H100 + CLng(m_TL_Buff(8))
        m = CLng(m_TL_Buff(11)) * &H100 + CLng(m_TL_Buff(12))
        p = CLng(m_TL_Buff(13)) * &H100 + CLng(m_TL_Buff(14))
        t = m_TL_Buff(15)
        Dim le As Integer = d.Length
        If le > 48 Then le = 48
        Array.Copy(m_TL_Buff, 16, d, 0, le)
    End Function
    ''' <summary>
    ''' Opcode 200 announces the length 97898 in bytes 5-8, RecComm() waits for a reply, BulkWrite
    ''' pushes the whole block, and a final status byte of 1 means OK; any other byte, including an
    ''' empty reply, gives rErr.
    ''' </summary>
    Function DownloadLib(ByVal d() As Byte) As gErr
        On Error Resume Next
        Dim c As Byte
        ' ReDim Preserve on the ByVal parameter builds a new array, so the caller's array is
        ' unchanged; a shorter image is zero-filled and a longer one is cut to 97898 bytes.
        ReDim Preserve d(97897)
        ' Overwrites the last 246 bytes: for i = 97652, (97652 - 97384) And &HFF = 12 and 12 Xor
        ' &HA5 = &HA9; each following index adds one before the Xor.
        For i As Integer = 97652 To 97897
            d(i) = 0 Xor ((i - 97384) And &HFF) Xor &HA5
        Next i
        SendComm(200, 0, 97898)
        RecComm()
        If (BulkWrite(d, 97898, 5000) = False) Then SendComm(0)
        RecComm(c)
        If c = 1 Then
            DownloadLib = gErr.OK
        Else
            DownloadLib = gErr.rErr
        End If
    End Function
    ''' <summary>
    ''' Opcode 20 with ms in bytes 1-4 and 12345 in bytes 5-8; the calls below use opcodes 21-27 in
    ''' the same layout, the two beeps with ms fixed at 0.
    ''' </summary>
    Function LedOff(ByVal ms As Long) As Boolean
        Return (SendComm(20, ms, 12345))
    End Function

    Function LedKey(ByVal ms As Long) As Boolean
        Return (SendComm(21, ms, 12345))
    End Function

    Function LedAdapter(ByVal ms As Long) As Boolean
        Return (SendComm(22, ms, 12345))
    End Function

    Function LedGood(ByVal ms As Long) As Boolean
        Return (SendComm(23, ms, 12345))
    End Function

    Function LedError(ByVal ms As Long) As Boolean
        Return (SendComm(24, ms, 12345))
    End Function

    Function LedAll(ByVal ms As Long) As Boolean
        Return (SendComm(25, ms, 12345))
    End Function
    Function BeepGood() As Boolean
        Return (SendComm(26, 0, 12345))
    End Function
    Function BeepError() As Boolean
        Return (SendComm(27, 0, 12345))
    End Function
    ''' <summary>
    ''' Has no On Error handler: byte 0 is ((pulse \ 20) And &amp;HFF) - 1, so pulse = 100 gives 4,
    ''' while pulse below 20 gives -1, which a Byte cannot hold, and throws. time and timeOut go
    ''' high byte first into bytes 1-2 and 3-4. Opcode 210 precedes the payload and no reply is
    ''' read.
    ''' </summary>
    Function SetTimeOut(ByVal pulse As Long, ByVal time As Long, ByVal timeOut As Long) As Boolean
        Dim m_TL_Buff(63) As Byte
        m_TL_Buff(0) = (((pulse \ 20) And &HFF) - 1)
        m_TL_Buff(1) = ((time \ &H100) And &HFF)
        m_TL_Buff(2) = (time And &HFF)
        m_TL_Buff(3) = ((timeOut \ &H100) And &HFF)
        m_TL_Buff(4) = (timeOut And &HFF)
        Call SendComm(210)
        Return (ParWrite(m_TL_Buff))
    End Function
    ''' <summary>
    ''' Chip picks the opcode: &amp;H28 for U15, U16 and U19, &amp;H50 for U17, &amp;H3C for U18,
    ''' else 0. Bytes 1-4 carry the single bit 2 ^ e, so e = 3 sends 8.
    ''' </summary>
    Function SelectChipCe(ByVal c As gChips, ByVal e As Long) As Boolean
        Dim ed As Byte
        Select Case c
            Case gChips.U15, gChips.U16, gChips.U19
                ed = &H28
            Case gChips.U17
                ed = &H50
            Case gChips.U18
                ed = &H3C
        End Select
        Return (SendComm(ed, CLng(2 ^ e), 0))
    End Function

    ''' <summary>
    ''' Any reply counts as OK; its content is not checked.
    ''' </summary>
    Function PowerOff() As gErr
        SendComm(201, 168, 0)
        If (RecComm()) Then
            Return (gErr.OK)
        Else
            Return (gErr.rErr)
        End If
    End Function

    ''' <summary>
    ''' v needs six elements, each split high byte first, so v(0) = 1200 gives 4 and 176; a value of
    ''' 65536 or more throws. Opcode 202, the payload and the status read must go in this order; 1
    ''' is OK, 0 rErr, anything else Other.
    ''' </summary>
    Function SetVol(ByVal v() As Long) As gErr
        Dim d0 As Byte
        Dim m_TL_Buff(63) As Byte
        m_TL_Buff(0) = (v(0) \ &H100)
        m_TL_Buff(1) = (v(0) And &HFF)
        m_TL_Buff(2) = (v(1) \ &H100)
        m_TL_Buff(3) = (v(1) And &HFF)
        m_TL_Buff(4) = (v(2) \ &H100)
        m_TL_Buff(5) = (v(2) And &HFF)
        m_TL_Buff(6) = (v(3) \ &H100)
        m_TL_Buff(7) = (v(3) And &HFF)
        m_TL_Buff(8) = (v(4) \ &H100)
        m_TL_Buff(9) = (v(4) And &HFF)
        m_TL_Buff(10) = (v(5) \ &H100)
        m_TL_Buff(11) = (v(5) And &HFF)
        For i As Integer = 12 To 63
            m_TL_Buff(i) = 0
        Next
        SendComm(202, 168, 0)
        ParWrite(m_TL_Buff)
        RecComm(d0)
        If d0 = 1 Then
            Return (gErr.OK)
        ElseIf d0 = 0 Then
            Return (gErr.rErr)
        Else
            Return (gErr.Other)
        End If
    End Function
    ''' <summary>
    ''' Each of vol(0)-vol(5) is first byte + second * 4, scaled by 660/1024, 1320/1024 for vol(3)
    ''' or 258/1024 for vol(5): bytes 128 and 2 give 136 * 660 / 1024 = 87.66, stored as 88. vol(6)
    ''' is byte 13 unscaled, so vol needs seven elements; True means byte 0 was 1.
    ''' </summary>
    Private Function GetVol(ByRef vol() As Long) As Boolean
        Dim m_TL_Buff(63) As Byte
        SendComm(&HD0, 168, 0)
        ParRead(m_TL_Buff)
        vol(0) = ((m_TL_Buff(1)) + m_TL_Buff(2) * 4) * 660 / 1024
        vol(1) = ((m_TL_Buff(3)) + m_TL_Buff(4) * 4) * 660 / 1024
        vol(2) = ((m_TL_Buff(5)) + m_TL_Buff(6) * 4) * 660 / 1024
        vol(3) = ((m_TL_Buff(7)) + m_TL_Buff(8) * 4) * 1320 / 1024
        vol(4) = ((m_TL_Buff(9)) + m_TL_Buff(10) * 4) * 660 / 1024
        vol(5) = ((m_TL_Buff(11)) + m_TL_Buff(12) * 4) * 258 / 1024
        vol(6) = m_TL_Buff(13)
        If m_TL_Buff(0) = 1 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' t fills bytes from 0 and g from 10, each element 0-255; where a t longer than ten overlaps
    ''' g, g's values win. Opcode 203, payload and status follow as in SetVol.
    ''' </summary>
    Function OutGnd(ByVal t() As Long, ByVal g() As Long) As gErr
        Dim d0 As Byte
        Dim m_TL_Buff(63) As Byte
        For i As Integer = 0 To 63
            m_TL_Buff(i) = &H0
        Next
        For i As Integer = 0 To t.Length - 1
            m_TL_Buff(i) = t(i)
        Next
        For i As Integer = 0 To g.Length - 1
            m_TL_Buff(i + 10) = g(i)
        Next
        SendComm(203, 168, 0)
        ParWrite(m_TL_Buff)
        RecComm(d0)
        If d0 = 1 Then
            Return (gErr.OK)
        ElseIf d0 = 0 Then
            Return (gErr.rErr)
        Else
            Return (gErr.Other)
        End If
    End Function
    ''' <summary>
    ''' Same exchange as OutGnd under opcode 204, with v from byte 0 and q from byte 10.
    ''' </summary>
    Function OutVcc(ByVal v() As Long, ByVal q() As Long) As gErr
        Dim d0 As Byte
        Dim m_TL_Buff(63) As Byte


        For i As Integer = 0 To 63
            m_TL_Buff(i) = &H0
        Next
        For i As Integer = 0 To v.Length - 1
            m_TL_Buff(i) = v(i)
        Next
        For i As Integer = 0 To q.Length - 1
            m_TL_Buff(i + 10) = q(i)
        Next
        SendComm(204, 168, 0)
        ParWrite(m_TL_Buff)
        RecComm(d0)
        If d0 = 1 Then
            Return (gErr.OK)
        ElseIf d0 = 0 Then
            Return (gErr.rErr)
        Else
            Return (gErr.Other)
        End If
    End Function

    ''' <summary>
    ''' One list v from byte 0 under opcode 205, then the same status read.
    ''' </summary>
    Function OutVpp(ByVal v() As Long) As gErr
        Dim d0 As Byte
        Dim m_TL_Buff(63) As Byte


        For i As Integer = 0 To 63
            m_TL_Buff(i) = &H0
        Next
        For i As Integer = 0 To v.Length - 1
            m_TL_Buff(i) = v(i)
        Next
        SendComm(205, 168, 0)
        ParWrite(m_TL_Buff)
        RecComm(d0)
        If d0 = 1 Then
            Return (gErr.OK)
        ElseIf d0 = 0 Then
            Return (gErr.rErr)
        Else
            Return (gErr.Other)
        End If
    End Function


End Class
