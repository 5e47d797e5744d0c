Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml

''' <summary>
''' Encrypts byte arrays and strings with AES and stores name/value settings in a flat XML file.
''' EncryptString turns ASCII text into ciphertext through EncryptAES and writes it as uppercase
''' two-digit hex. DecryptString parses that hex back into bytes, runs DecryptAES and rebuilds text
''' up to the first zero byte, so the two string methods undo only each other. WriteXml saves
''' parallel Name/Value arrays as Setting elements under configuration/userSettings, and ReadXml and
''' ReadXmlOne look them up by name, ignoring case. Every method signals failure by returning False
''' instead of throwing.
''' </summary>
Public Class ClassFile
    ''' <summary>
    ''' Uses the RijndaelManaged defaults (128-bit block, CBC, PKCS7 padding). Key16B also serves as
    ''' the IV, so it must be 16 bytes. The output is the input length rounded up to the next
    ''' multiple of 16: 5 bytes give 16 and 16 bytes give 32. Any exception, including a wrong key
    ''' size, returns False and leaves OutData unassigned.
    ''' </summary>
    Public Function EncryptAES(ByRef InData() As Byte, ByVal Key16B() As Byte, ByRef OutData() As Byte) As Boolean
        Try
            Dim rijndael As New RijndaelManaged()
            Dim cryptStream As CryptoStream
            Dim memStream As New MemoryStream()
            rijndael.Key = Key16B
            rijndael.IV = Key16B
            cryptStream = New CryptoStream(memStream, rijndael.CreateEncryptor(), CryptoStreamMode.Write)
            cryptStream.Write(InData, 0, InData.Length)
            ' FlushFinalBlock writes the padded last block; reading memStream before this call
            ' would miss up to 16 bytes.
            cryptStream.FlushFinalBlock()
            OutData = memStream.ToArray
            cryptStream.Close()
            memStream.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works like EncryptAES in reverse, with the same key and IV rule. Padding is checked and
    ''' removed in FlushFinalBlock, so input that is not a whole number of 16-byte blocks throws and
    ''' returns False.
    ''' </summary>
    Public Function DecryptAES(ByRef InData() As Byte, ByVal Key16B() As Byte, ByRef OutData() As Byte) As Boolean
        Dim cryptStream As CryptoStream
        Dim memStream As IO.MemoryStream
        Try
            Dim rijndael As New RijndaelManaged()
            rijndael.Key = Key16B
            rijndael.IV = Key16B
            memStream = New IO.MemoryStream()
            cryptStream = New CryptoStream(memStream, rijndael.CreateDecryptor(), CryptoStreamMode.Write)
            cryptStream.Write(InData, 0, InData.Length)
            cryptStream.FlushFinalBlock()
            OutData = memStream.ToArray
            cryptStream.Close()
            memStream.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function EncryptString(ByRef inStr As String, ByRef outStr As String) As Boolean
        Dim i As Int32
        Dim keyBytes() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        Dim InputData() As Byte = New Byte(0) {}
        Dim OutputData() As Byte = New Byte(0) {}
        Dim stringGroup As String = ""
        Try
            ' Encoding.ASCII replaces any character above 127 with '?', so such text does not come
            ' back unchanged.
            InputData = System.Text.Encoding.ASCII.GetBytes(inStr)
            EncryptAES(InputData, keyBytes, OutputData)
            outStr = ""
            stringGroup = ""
            For i = 0 To OutputData.Length - 1
                ' Hex drops the leading zero, so byte 10 gives "A", which is padded to "0A". Every
                ' byte therefore takes exactly two characters, and DecryptString relies on that.
                stringGroup = Hex(OutputData(i))
                If stringGroup.Length = 1 Then
                    stringGroup = "0" & stringGroup
                End If
                outStr = outStr + stringGroup

            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function DecryptString(ByRef inStr As String, ByRef outStr As String) As Boolean
        Dim i As Int32
        Dim keyBytes() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        Dim InputData() As Byte
        Dim OutputData() As Byte
        Try

            ' Allots one byte for every two hex characters, so a 32-character string gives indices
            ' 0 to 15. With an odd length, the last pass (for example i = 5 on a 5-character
            ' string) writes index 2 of a 2-element array, which throws and returns False.
            ReDim InputData(inStr.Length \ 2 - 1)

            For i = 1 To inStr.Length Step 2

                ' Mid is 1-based, so i runs 1, 3, 5, and i \ 2 maps these to 0, 1, 2. The "&h"
                ' prefix makes CByte parse the pair as hex, and a pair that is not hex throws.
                InputData(i \ 2) = CByte("&h" + Mid(inStr, i, 2))

            Next

            ReDim OutputData(0)
            If DecryptAES(InputData, keyBytes, OutputData) = False Then Return False


            outStr = ""

            For i = 0 To OutputData.Length - 1
                ' Text stops at the first zero byte, so a string that contained Chr(0) comes back
                ' cut off there.
                If OutputData(i) = 0 Then
                    Exit For
                End If
                outStr = outStr + Chr(OutputData(i))
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Value needs at least as many entries as Name, or indexing throws and False is returned. An
    ''' existing file is overwritten. Name = {"Port"} with Value = {"3"} produces
    ''' &lt;configuration&gt;&lt;userSettings&gt;&lt;Setting name="Port" value="3"
    ''' /&gt;&lt;/userSettings&gt;&lt;/configuration&gt;.
    ''' </summary>
    Public Function WriteXml(ByVal FileName As String, ByVal Name() As String, ByVal Value() As String) As Boolean
        Dim i As Int64
        Try
            ' 设置格式(数据缩进)
            Dim settings As New Xml.XmlWriterSettings()
            settings.Indent = True
            settings.IndentChars = ("    ")
            ' 创建XmlWriter   
            Using writer As Xml.XmlWriter = Xml.XmlWriter.Create(FileName, settings)
                writer.WriteStartDocument()
                writer.WriteStartElement("configuration")
                writer.WriteStartElement("userSettings")
                For i = 0 To Name.Length - 1
                    writer.WriteStartElement("Setting")
                    writer.WriteStartAttribute("name", String.Empty)
                    writer.WriteString(Name(i))
                    writer.WriteEndAttribute()
                    writer.WriteStartAttribute("value", String.Empty)
                    writer.WriteString(Value(i))
                    writer.WriteEndAttribute()
                    writer.WriteEndElement()
                Next
                writer.WriteEndElement()
                writer.WriteEndElement()
                writer.Flush()
                writer.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Opens a new reader for each name and scans the file from the start, so the work is one pass
    ''' per name. The first Setting whose name matches, ignoring case, wins, and its value is stored
    ''' uppercased. An entry in Value stays unchanged when its name is not found.
    ''' </summary>
    Public Function ReadXml(ByVal FileName As String, ByRef Name() As String, ByRef Value() As String) As Boolean
        Dim xtrForRead As XmlTextReader = Nothing
        Dim i As Int64
        Try
            For i = 0 To Name.Length - 1
                xtrForRead = New Xml.XmlTextReader(FileName)
                ' With no resolver, external DTDs or entities referenced by the file are not
                ' fetched.
                xtrForRead.XmlResolver = Nothing
                xtrForRead.WhitespaceHandling = Xml.WhitespaceHandling.None
                While xtrForRead.Read()
                    If xtrForRead.Name = "Setting" Then
                        xtrForRead.MoveToAttribute("name")
                        If UCase(xtrForRead.Value) = UCase(Name(i)) Then
                            xtrForRead.MoveToAttribute("value")
                            Value(i) = UCase(xtrForRead.Value)
                            Exit While
                        End If
                    End If
                End While
                xtrForRead.Close()
            Next
            Return True
        Catch ex As Exception
            If xtrForRead IsNot Nothing Then xtrForRead.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works like one pass of ReadXml, except that each non-matching Setting before the match
    ''' resets Value to "". A missing name therefore gives "" when the file has any Setting element,
    ''' and leaves Value untouched when the file has none.
    ''' </summary>
    Public Function ReadXmlOne(ByVal FileName As String, ByVal Name As String, ByRef Value As String) As Boolean
        Dim xtrForRead As XmlTextReader = Nothing

        Try
            xtrForRead = New Xml.XmlTextReader(FileName)
            xtrForRead.XmlResolver = Nothing
            xtrForRead.WhitespaceHandling = Xml.WhitespaceHandling.None
            While xtrForRead.Read()
                If xtrForRead.Name = "Setting" Then
                    xtrForRead.MoveToAttribute("name")
                    If UCase(xtrForRead.Value) = UCase(Name) Then
                        xtrForRead.MoveToAttribute("value")
                        ' An empty String compares equal to Nothing, so an empty value attribute
                        ' also gives "".
                        If xtrForRead.Value = Nothing Then
                            Value = ""
                        Else
                            Value = UCase(xtrForRead.Value)
                        End If
                        Exit While
                    Else
                        Value = ""
                    End If
                End If
            End While

            xtrForRead.Close()
            Return True
        Catch ex As Exception
            If xtrForRead IsNot Nothing Then xtrForRead.Close()
            Return False
        End Try
    End Function

End Class
