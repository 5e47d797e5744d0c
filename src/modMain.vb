''' <summary>
''' Holds a byte-to-hex formatting helper plus shared structures for file paths, device options and
''' settings. HEXALL turns a slice of a byte array into a space-separated hex string. gFile is a
''' module-level instance of the path structure, so any code in the project can read and write the
''' same paths.
''' </summary>
Public Module modMain

    ''' <summary>
    ''' Reads dat(S) through dat(S+L-1); for example, bytes &amp;H0A,&amp;HFF with S=0 and L=2 give
    ''' "0A FF ". If L is 0 or negative the loop never runs and an empty string is returned, and a
    ''' slice past the array end throws.
    ''' </summary>
    Public Function HEXALL(ByVal dat() As Byte, ByVal S As Long, ByVal L As Long) As String
        Dim I As Long
        Dim tmp As String
        Dim j As String

        ' Turns the count into the inclusive upper bound the For loop needs.
        L = L - 1
        tmp = ""
        For I = 0 To L
            j = Hex$(dat((S + I)))
            ' Hex$ drops leading zeros, so values below 16 are padded: 5 becomes "5", then "05".
            If Len(j) = 1 Then
                j = "0" & j
            End If
            ' Every pair gets a trailing space, including the last one.
            tmp = tmp & j & " "
        Next I

        HEXALL = tmp

    End Function
    Public gFile As gFilePathStructure
    Public Structure gFilePathStructure
        Public PathApp As String
        Public PathIni As String

        Public FileBuffer As String
        Public DllName As String
        Public DllPath As String      'dll path to cy command
 
        Public FileXml As String
        Public FileBin As String
        Public FileLck As String

        Public FileCheck As String
        Public FileCheckA As String
    End Structure

    Public Structure gDeviceOptionStructure
        Public Device As String
        Public Adapter As String
        Public MultiDevice As Long

        Public BlockFormat As String
        Public BlockNor As String
        Public BlockHiRom As String
        Public BlockNand As String

        Public IdDevNor As String
        Public IdMaucNor As String
        Public IdDevNand As String
        Public IdMaucNand As String


        Public SizeAllNor As Long
        ''' <summary>
        ''' Array fields start as Nothing in a new structure value and must be ReDim'd before they
        ''' are indexed.
        ''' </summary>
        Public SizeNor() As Long

        Public BwNor() As Long

        Public SizeAllLockbit As Long
        Public SizeLockbit() As Long
        Public BwLockbit() As Long


        Public SizeAllHiRom As Long
        Public SizeHiRom() As Long

        Public BwHiRom() As Long

        Public SizeAllNand As Long
        Public SizeNand() As Long

        Public BwNand() As Long

        Public SizeNandMain() As Long
        Public SizeNandSpare() As Long
        Public SizeNandBlock() As Long
        Public SizeNandBlockSum() As Long


        Public SizeAllSram As Long
        Public SizeSram() As Long
        Public BwSram() As Long

        Public PulseNor As Long
        Public TimeOutNor As Long
        Public TimeEraseNorChip As Long
        Public TimeEraseNorBlock As Long
        Public TimeEraseNorSector As Long
        Public PulseNand As Long
        Public TimeOutNand As Long
        Public TimeEraseNand As Long
        Public PulseSram As Long


        Public Vcc As Long
        Public Vccq As Long
        Public Vccio As Long
        Public Vpp As Long

        Public OverCurrent As Long

        Public PinTgnd() As Long
        Public PinGnd() As Long
        Public PinVcc() As Long
        Public PinVccq() As Long
        Public PinVpp() As Long

        Public DataEncryp As Boolean
        Public PowerVal As String
        Public MassWorkMode As Boolean
    End Structure

    Public Structure gSettingStructure
        ''' <summary>
        ''' Like the arrays above, SrByte is Nothing until it is assigned or ReDim'd.
        ''' </summary>
        Public SrByte() As Byte
    End Structure


End Module
