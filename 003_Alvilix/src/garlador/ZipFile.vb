' Wraps a SharpZipLib archive for reading. Open closes any previous archive, opens the file,
' checks its headers and counts the entries; the indexers and ReadEntry overloads then work on
' that open archive. These, like ValidateData, check IsOpen and return Nothing or False when
' nothing is open. The ReadEntry overloads are layered: the name-based ones look the entry up
' through the name indexer, and the string and stream forms reuse the byte-array overload.
Namespace garlador
    Public Class ZipFile
        Private ZipFile_ As ICSharpCode.SharpZipLib.Zip.ZipFile = Nothing
        Private EntryCount_ As Integer

        ''' <summary>
        ''' With an empty name the object stays closed; a failed open shows only through IsOpen.
        ''' </summary>
        Public Sub New(Optional ByVal Filename_in As String = "")
            If Filename_in <> "" Then
                Me.Open(Filename_in)
            End If
        End Sub

        Public Function Open(ByVal Filename_in As String) As Boolean
            Me.Close()
            Try
                ZipFile_ = New ICSharpCode.SharpZipLib.Zip.ZipFile(Filename_in)
            Catch Exception As Exception
                Tracing.TraceError(Me, Exception)
                Open = False
                Exit Function
            End Try

            ' TestArchive(False) checks headers without decompressing. A failing archive is
            ' closed, so IsOpen stays False.
            If ZipFile_.TestArchive(False) = False Then
                Tracing.TraceWarning(Me, ResourceMessages.Zip_Opn_TrcWarn())
                Me.Close()
                Open = False
                Exit Function
            End If

            Dim CurrentEntry As ICSharpCode.SharpZipLib.Zip.ZipEntry
            EntryCount_ = 0
            ' Entries are counted by probing indices until EntryByIndex throws. With 3 entries,
            ' indices 0 to 2 succeed, index 3 throws, and EntryCount_ ends at 3.
            Do While True
                Try
                    CurrentEntry = ZipFile_.EntryByIndex(EntryCount_)
                Catch Exception As Exception
                    Exit Do
                End Try
                EntryCount_ += 1
            Loop

            Open = True
        End Function

        ''' <summary>
        ''' Open calls this first so a previous archive is released; it can also be called with
        ''' nothing open.
        ''' </summary>
        Public Sub Close()
            If Not IsNothing(ZipFile_) Then
                ZipFile_.Close()
                ZipFile_ = Nothing
            End If
            EntryCount_ = 0
        End Sub

        Public ReadOnly Property IsOpen() As Boolean
            Get
                If IsNothing(ZipFile_) Then
                    Return False
                End If
                Return True
            End Get
        End Property

        ''' <summary>
        ''' TestArchive(True) also decompresses and checks each entry's data, so it is slower than
        ''' the header test in Open.
        ''' </summary>
        Public Function ValidateData() As Boolean
            If Not IsOpen() Then
                ValidateData = False
            Else
                ValidateData = ZipFile_.TestArchive(True)
            End If
        End Function

        ''' <summary>
        ''' Copies the name, comment, compression method, time stamps and external attributes; sizes
        ''' and CRC are not copied. DosTime is set after DateTime, so its value is the one kept.
        ''' </summary>
        Public Function CloneZipEntry(ByVal Entry_in As ICSharpCode.SharpZipLib.Zip.ZipEntry) As ICSharpCode.SharpZipLib.Zip.ZipEntry
            Dim E As New ICSharpCode.SharpZipLib.Zip.ZipEntry(Entry_in.Name)
            E.Comment = Entry_in.Comment
            E.CompressionMethod = Entry_in.CompressionMethod
            E.DateTime = Entry_in.DateTime
            E.DosTime = Entry_in.DosTime
            E.ExternalFileAttributes = Entry_in.ExternalFileAttributes

            CloneZipEntry = E
        End Function

        Public ReadOnly Property ZipEntryCount() As Integer
            Get
                Return EntryCount_
            End Get
        End Property

        Default Public ReadOnly Property ZipEntry(ByVal EntryIndex_in As Integer) As ICSharpCode.SharpZipLib.Zip.ZipEntry
            Get
                If Not IsOpen() Then
                    Return Nothing
                End If

                Dim E As ICSharpCode.SharpZipLib.Zip.ZipEntry
                ' An index outside 0..ZipEntryCount-1 makes EntryByIndex throw, and this property
                ' does not catch it.
                E = ZipFile_.EntryByIndex(EntryIndex_in)
                Return E
            End Get
        End Property

        Default Public ReadOnly Property ZipEntry(ByVal EntryName_in As String) As ICSharpCode.SharpZipLib.Zip.ZipEntry
            Get
                If Not IsOpen() Then
                    Return Nothing
                End If

                Dim EntryIndex_out As Integer
                ' With ignoreCase True, names match case-insensitively; -1 means absent and maps
                ' to Nothing.
                EntryIndex_out = ZipFile_.FindEntry(EntryName_in, True)
                If EntryIndex_out < 0 Then
                    Return Nothing
                End If
                Dim E As ICSharpCode.SharpZipLib.Zip.ZipEntry
                E = ZipFile_.EntryByIndex(EntryIndex_out)
                Return E
            End Get
        End Property

        ''' <summary>
        ''' Fills Bytes_out with Entry_in.Size decompressed bytes, looping because one Read may
        ''' return fewer bytes than asked. A read error is traced, the stream closed and False
        ''' returned.
        ''' </summary>
        Public Function ReadEntry(ByVal Entry_in As ICSharpCode.SharpZipLib.Zip.ZipEntry, ByRef Bytes_out() As Byte) As Boolean
            If Not IsOpen() Then
                Return False
            End If

            Dim S As IO.Stream
            Try
                S = ZipFile_.GetInputStream(Entry_in)
            Catch Exception As Exception
                Tracing.TraceError(Me, Exception)
                Return False
            End Try

            Dim Read, Offset, BytesNeeded As Integer
            Offset = 0
            BytesNeeded = Entry_in.Size
            ReDim Bytes_out(Entry_in.Size - 1)
            Do While BytesNeeded > 0
                Try
                    Read = S.Read(Bytes_out, Offset, BytesNeeded)
                Catch Exception As Exception
                    Tracing.TraceError(Me, Exception)
                    S.Close()
                    Return False
                End Try
                Offset += Read
                BytesNeeded -= Read
            Loop
            S.Close()
            S = Nothing

            Return True
        End Function

        Public Function ReadEntry(ByVal EntryName_in As String, ByRef Bytes_out() As Byte) As Boolean
            If Not IsOpen() Then
                Return False
            End If

            ' An unknown name returns False and leaves Bytes_out untouched.
            Dim zipEntry_in As ICSharpCode.SharpZipLib.Zip.ZipEntry = Me.ZipEntry(EntryName_in)
            If IsNothing(zipEntry_in) Then
                Return False
            Else
                Return ReadEntry(zipEntry_in, Bytes_out)
            End If
        End Function

        Public Function ReadEntry(ByVal Entry_in As ICSharpCode.SharpZipLib.Zip.ZipEntry, ByRef String_out As String) As Boolean
            If Not IsOpen() Then
                Return False
            End If

            Dim Bytes() As Byte
            If ReadEntry(Entry_in, Bytes) = False Then
                Return False
            End If

            Try
                ' ASCII decoding turns each byte above 127 into a question mark.
                Dim Encoder As New System.Text.ASCIIEncoding
                String_out = Encoder.GetString(Bytes, 0, Bytes.Length)
            Catch Exception As Exception
                Tracing.TraceError(Me, Exception)
                Return False
            End Try

            Return True
        End Function

        Public Function ReadEntry(ByVal EntryName_in As String, ByRef String_out As String) As Boolean
            If Not IsOpen() Then
                Return False
            End If

            Dim zipEntry_in As ICSharpCode.SharpZipLib.Zip.ZipEntry = Me.ZipEntry(EntryName_in)
            If IsNothing(zipEntry_in) Then
                Return False
            Else
                Return ReadEntry(zipEntry_in, String_out)
            End If
        End Function

        ''' <summary>
        ''' Writes the whole entry at Stream_out's current position; the stream is neither rewound
        ''' nor closed here.
        ''' </summary>
        Public Function ReadEntry(ByVal Entry_in As ICSharpCode.SharpZipLib.Zip.ZipEntry, ByRef Stream_out As System.IO.Stream) As Boolean
            If Not IsOpen() Then
                Return False
            End If

            Dim Bytes() As Byte
            If ReadEntry(Entry_in, Bytes) = False Then
                Return False
            End If

            Try
                Stream_out.Write(Bytes, 0, Bytes.Length)
            Catch Exception As Exception
                Tracing.TraceError(Me, Exception)
                Return False
            End Try

            Return True
        End Function

        Public Function ReadEntry(ByVal EntryName_in As String, ByRef Stream_out As System.IO.Stream) As Boolean
            If Not IsOpen() Then
                Return False
            End If

            Dim zipEntry_in As ICSharpCode.SharpZipLib.Zip.ZipEntry = Me.ZipEntry(EntryName_in)
            If IsNothing(zipEntry_in) Then
                Return False
            Else
                Return ReadEntry(zipEntry_in, Stream_out)
            End If
        End Function
    End Class
End Namespace
