' Stand-in for the CyUSB driver library and the programmer behind it: no real USB, a simulated
' programmer. It answers the 64-byte command packets that ClassUsb builds (byte 0 command,
' 1-4 address and 5-8 length big-endian, 11-12 m, 13-14 p, 15 t, 16-63 payload).
Namespace CyUSB

    Public Enum XMODE
        DIRECT
        BUFFERED
    End Enum

    Public Class CyUSBDevice
        ' The chips' status and configuration registers; one packet carries at most 24 of each.
        Public ReadOnly Status(23) As Byte
        Public ReadOnly Config(23) As Byte
        ' The last packet of each command kept as state, and the parameter blocks of 210 and 202-205.
        Public ReadOnly Settings As New Dictionary(Of Integer, Byte())
        ' The bulk bytes received since the last command 200.
        Public ReadOnly Bulk As New List(Of Byte)

        Private mReply() As Byte
        Private mParameterFor As Integer = -1
        Private mBulkLength As Long

        Public Function EndPointOf(ByVal address As Byte) As CyBulkEndPoint
            Return New CyBulkEndPoint(Me, address)
        End Function

        Friend Function Transfer(ByVal address As Byte, ByVal buf() As Byte, ByVal len As Integer) As Boolean
            Select Case address
                Case 1
                    Command(buf)
                Case 2
                    For i As Integer = 0 To len - 1
                        Bulk.Add(buf(i))
                    Next
                    mReply = Answer(If(Bulk.Count = mBulkLength, 1, 0))
                Case &H81
                    ' No waiting reply: the host's read times out.
                    If mReply Is Nothing Then Return False
                    Array.Copy(mReply, buf, Math.Min(len, 64))
                    mReply = Nothing
                Case Else
                    Return False
            End Select
            Return True
        End Function

        Private Shared Function Answer(ByVal code As Byte) As Byte()
            Dim reply(63) As Byte
            reply(0) = code
            Return reply
        End Function

        Private Sub Command(ByVal packet() As Byte)
            Dim m As Integer = Math.Min(packet(11) * 256 + packet(12), 24)
            If mParameterFor >= 0 Then
                Settings(mParameterFor) = packet.Clone()
                If mParameterFor <> 210 Then mReply = Answer(1)
                mParameterFor = -1
                Return
            End If
            Select Case packet(0)
                Case 52
                    mReply = Answer(1)
                    Array.Copy(Status, 0, mReply, 16, m)
                    Array.Copy(Config, 0, mReply, 16 + m, m)
                Case 51
                    Array.Copy(packet, 16, Status, 0, m)
                    Array.Copy(packet, 16 + m, Config, 0, m)
                    mReply = Answer(1)
                Case 50
                    For i As Integer = 0 To m - 1
                        Status(i) = packet(16)
                        Config(i) = packet(17)
                    Next
                    mReply = Answer(1)
                Case 210, 202, 203, 204, 205
                    mParameterFor = packet(0)
                Case 201
                    Settings.Remove(202)
                    mReply = Answer(1)
                Case 200
                    mBulkLength = ((CLng(packet(5)) * 256 + packet(6)) * 256 + packet(7)) * 256 + packet(8)
                    Bulk.Clear()
                    mReply = Answer(1)
                Case Else
                    ' LEDs, beeper, chip enable and abort; the abort also drops a waiting reply.
                    Settings(packet(0)) = packet.Clone()
                    If packet(0) = 0 Then mReply = Nothing
            End Select
        End Sub
    End Class

    Public Class CyBulkEndPoint
        Private ReadOnly mDevice As CyUSBDevice
        Private ReadOnly mAddress As Byte

        Public TimeOut As Integer
        Public XferMode As XMODE
        Public XferSize As Integer

        Friend Sub New(ByVal device As CyUSBDevice, ByVal address As Byte)
            mDevice = device
            mAddress = address
        End Sub

        Public Function XferData(ByVal buf() As Byte, ByVal len As Integer) As Boolean
            Return mDevice.Transfer(mAddress, buf, len)
        End Function

        Public Sub Reset()
        End Sub
    End Class

End Namespace
