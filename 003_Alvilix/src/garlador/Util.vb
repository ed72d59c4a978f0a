' Shared helpers for temporary files and folders, filename and SQL LIKE escaping, DBNull-tolerant
' conversions, collection clearing and hex formatting. MakeTempFolder and Stream2TempFile both go
' through MakeTempFile, which creates the empty file on disk to reserve its unique name.
Namespace garlador
    Public Module Util
        ''' <summary>
        ''' The ANSI calls write into fixed-length strings. Callers pre-fill 1024 spaces, pass 1023
        ''' as the size and cut the result at the first null character; without a null the padded
        ''' buffer is kept.
        ''' </summary>
        Private Declare Function GetTempPath_ Lib "kernel32" Alias "GetTempPathA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
        Private Declare Function GetTempFileName_ Lib "kernel32" Alias "GetTempFileNameA" (ByVal lpszPath As String, ByVal lpPrefixString As String, ByVal wUnique As Integer, ByVal lpTempFileName As String) As Integer

        Public Function GetTempPath() As String
            Dim TempPath As String
            TempPath = Strings.Space(1024)
            Dim Result As Long
            Result = GetTempPath_(1023, TempPath)
            Dim index As Integer
            index = InStr(TempPath, Chr(0))
            If index > 0 Then
                TempPath = Strings.Left(TempPath, index - 1)
            End If

            GetTempPath = TempPath
        End Function

        ''' <summary>
        ''' Returns the full path of a new, empty, uniquely named file, or an empty string if the
        ''' API fails. An empty TempPath_in selects the system temp folder. With wUnique 0 the API
        ''' picks the name and creates the file, using at most three characters of sFilePrefix.
        ''' </summary>
        Public Function MakeTempFile(ByVal TempPath_in As String, ByVal sFilePrefix As String) As String
            MakeTempFile = ""

            Dim Result As Long
            If TempPath_in = "" Then
                TempPath_in = Strings.Space(1024)
                Result = GetTempPath_(1023, TempPath_in)
            End If
            Dim index As Integer
            index = InStr(TempPath_in, Chr(0))
            If index > 0 Then
                TempPath_in = Strings.Left(TempPath_in, index - 1)
            End If

            Dim TempFilename As String
            TempFilename = Strings.Space(1024)

            Result = GetTempFileName_(TempPath_in, sFilePrefix, 0, TempFilename)
            If Result <= 0 Then
                Exit Function
            End If

            index = InStr(TempFilename, Chr(0))
            If index <= 0 Then
                Exit Function
            End If
            TempFilename = Strings.Left(TempFilename, index - 1)
            MakeTempFile = TempFilename
            Exit Function
        End Function

        ''' <summary>
        ''' The unique temp file is deleted and a directory created at the same path, so the folder
        ''' name keeps that uniqueness.
        ''' </summary>
        Public Function MakeTempFolder(ByVal TempPath_in As String, ByVal FolderPrefix_in As String) As String
            MakeTempFolder = ""
            Dim sTemp As String
            sTemp = MakeTempFile(TempPath_in, FolderPrefix_in)
            If sTemp = "" Then
                Exit Function
            End If
            IO.File.Delete(sTemp)
            IO.Directory.CreateDirectory(sTemp)
            MakeTempFolder = sTemp
        End Function

        Public Function MakeSafeFilename(ByVal Filename_in As String) As String
            ' Each of the nine characters Windows rejects in file names becomes an underscore, and
            ' other characters are kept: "a/b:c?.txt" gives "a_b_c_.txt".
            Filename_in = Filename_in.Replace("\", "_")
            Filename_in = Filename_in.Replace("/", "_")
            Filename_in = Filename_in.Replace(":", "_")
            Filename_in = Filename_in.Replace("*", "_")
            Filename_in = Filename_in.Replace("?", "_")
            Filename_in = Filename_in.Replace("""", "_")
            Filename_in = Filename_in.Replace("<", "_")
            Filename_in = Filename_in.Replace(">", "_")
            Filename_in = Filename_in.Replace("|", "_")

            MakeSafeFilename = Filename_in
        End Function

        Public Sub ClearCollection(ByVal Collection_in As Collection)
            If IsNothing(Collection_in) Then
                Exit Sub
            End If

            ' Collection indices start at 1, so removing item 1 until Count is 0 empties it.
            Do While Collection_in.Count() > 0
                Collection_in.Remove(1)
            Loop
        End Sub

        ''' <summary>
        ''' Hex digits are padded on the left to 8, optionally split after 4, then lowercased: 255
        ''' gives "000000ff" or "0000-00ff", and -1 gives "ffffffff".
        ''' </summary>
        Public Function MakeHexString(ByVal Value_in As Integer, Optional ByVal Split_in As Boolean = False) As String
            Dim s As String
            s = Hex(Value_in)
            s = s.PadLeft(8, "0")
            If Split_in Then
                s = s.Insert(4, "-")
            End If

            s = s.ToLower
            MakeHexString = s
        End Function

        ''' <summary>
        ''' Only DBNull maps to 0. Any other value goes through VB's implicit conversion, so Nothing
        ''' also gives 0 and a non-numeric string raises a conversion error.
        ''' </summary>
        Public Function Object2Integer(ByVal Object_in As Object) As Integer
            Object2Integer = 0
            If TypeOf Object_in Is System.DBNull Then
                Exit Function
            End If
            Object2Integer = Object_in
        End Function

        ''' <summary>
        ''' Only DBNull maps to an empty string; Nothing passes through as Nothing.
        ''' </summary>
        Public Function Object2String(ByVal Object_in As Object) As String
            Object2String = ""
            If TypeOf Object_in Is System.DBNull Then
                Exit Function
            End If
            Object2String = Object_in
        End Function

        Public Function SQL_SafeStringLiteral(ByVal Literal_in As String) As String
            SQL_SafeStringLiteral = ""

            ' Brackets are escaped first, so the brackets added for % and _ are not escaped again:
            ' 50%_o'k becomes 50[%][_]o''k, ready for a quoted LIKE pattern.
            Literal_in = Literal_in.Replace("[", "[[]")
            Literal_in = Literal_in.Replace("%", "[%]")
            Literal_in = Literal_in.Replace("_", "[_]")
            Literal_in = Literal_in.Replace("'", "''")

            SQL_SafeStringLiteral = Literal_in
        End Function

        ''' <summary>
        ''' Returns the path of a new temp file holding the stream's bytes, or an empty string if
        ''' reading or writing fails. Stream_in must support Length. Reading starts at its current
        ''' position and stops after Length bytes or at the first read returning nothing.
        ''' </summary>
        Public Function Stream2TempFile(ByVal Stream_in As System.IO.Stream) As String
            Stream2TempFile = ""

            Dim OutFile As String

            OutFile = Util.MakeTempFile("", "garlador")
            Dim StreamOut As System.IO.Stream = Nothing

            ' Get our data from the input stream.
            '
            Dim Bytes() As Byte
            Dim Length, Offset, Read As Integer
            Try
                Offset = 0
                Length = Stream_in.Length
                ReDim Bytes(Length - 1)
                Do While Length > 0
                    Read = Stream_in.Read(Bytes, Offset, Length)
                    If Read <= 0 Then
                        Exit Do
                    End If
                    Offset += Read
                    Length -= Read
                Loop
                ' With nothing read, Offset is 0 and the array becomes empty.
                ReDim Preserve Bytes(Offset - 1)
            Catch Exception As Exception
                Tracing.TraceError("Util.Stream2TempFile", Exception)
                Exit Function
            End Try


            ' Write it to a temp file.
            '
            Try
                ' File.Create overwrites the file MakeTempFile already made, and the path is
                ' returned only after the write and flush succeed.
                StreamOut = IO.File.Create(OutFile)
                StreamOut.Write(Bytes, 0, Bytes.Length)
                StreamOut.Flush()
                Stream2TempFile = OutFile
            Catch Exception As Exception
                Tracing.TraceError("Util.Stream2TempFile", Exception)
            End Try

            If Not IsNothing(StreamOut) Then
                StreamOut.Close()
                StreamOut = Nothing
            End If
        End Function
    End Module
End Namespace
