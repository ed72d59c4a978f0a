' Rewrites a zip archive entry by entry into a new archive next to the source, compressing again
' at the highest level. RegisterProcessor adds an instance under the key "zip". InitializeFromFile
' has to run before Process, because it sets both the source name and the target name; the target
' is built by inserting TargetNameSuffix_ before the extension. Cleanup clears both names.
Namespace garlador
Public Class ZipProcessor
    Inherits DocumentProcessor
    ' ****** Sub RegisterProcessor ******
    Public Shared Sub RegisterProcessor(ByVal Hashtable_in As Hashtable)
        ' Hashtable.Add throws if the key "zip" is already registered, so this can be called only
        ' once per table.
        Hashtable_in.Add("zip", New ZipProcessor)
    End Sub

    Private SourceFilename_ As String
    Private TargetFilename_ As String

    Public Sub New()
    End Sub

    ' ****** Function InitializeFromFile ******
    Public Overrides Function InitializeFromFile(ByVal Filename_in As String) As Boolean
        SourceFilename_ = Filename_in
        Dim ext As String = (New System.IO.FileInfo(SourceFilename_)).Extension
        ' Example: with a suffix of "_x", "C:\in\a.zip" becomes "C:\in\a_x.zip"; a name with no
        ' extension simply gets the suffix appended.
        Dim n As String = Filename_in.Substring(0, SourceFilename_.Length - ext.Length)
        TargetFilename_ = n & TargetNameSuffix_ & ext
        Return True
    End Function

    Public Overrides Function Process() As Boolean
        Tracing.TraceInformation(Me, ResourceMessages.Zipp_Pros_Open() & ":  " & SourceFilename_)

        ' The source archive is opened outside the Try block, so if opening fails nothing needs to
        ' be closed; once it is open, Finally always closes it.
        Dim ZipFile_ As New ZipFile(SourceFilename_)
        Dim TargetStream_ As System.IO.FileStream = Nothing
        Try
            TargetStream_ = System.IO.File.Create(TargetFilename_)

            Dim ZipFileWriteStream_ As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(TargetStream_)

            ' Level 9 is the highest deflate setting in SharpZipLib.
            ZipFileWriteStream_.SetLevel(9)   '0 - 9

            Dim ZipEntry_ As ICSharpCode.SharpZipLib.Zip.ZipEntry
            Dim ZipEntryOutput_ As ICSharpCode.SharpZipLib.Zip.ZipEntry
            Dim lngZipEntry As Integer

            For lngZipEntry = 0 To ZipFile_.ZipEntryCount - 1
                ZipEntry_ = ZipFile_.ZipEntry(lngZipEntry)
                If ZipEntry_.IsFile Then
                    Tracing.TraceInformation(Me, ResourceMessages.Zipp_Pros_File() & ":  " & ZipEntry_.Name & " (" & Format(ZipEntry_.Size, "#,##0") & " bytes)")
                ElseIf ZipEntry_.IsDirectory Then
                    Tracing.TraceInformation(Me, ResourceMessages.Zipp_Pros_Folder() & ":  " & ZipEntry_.Name)
                End If
                ' Every entry, directories included, is copied with its cloned header; entry data
                ' is copied only when the recorded size is greater than zero.
                ZipEntryOutput_ = ZipFile_.CloneZipEntry(ZipEntry_)
                ZipFileWriteStream_.PutNextEntry(ZipEntryOutput_)
                If ZipEntry_.Size > 0 Then
                    If Not ZipFile_.ReadEntry(ZipEntry_, ZipFileWriteStream_) Then
                        Tracing.TraceError(Me, ResourceMessages.Zipp_Pros_UnRead())
                        ' Returning here still runs Finally, which closes both files, but the
                        ' partly written target file is left on disk.
                        Return False
                    End If
                End If
                ZipFileWriteStream_.Flush()
                ' Each entry is closed before the next one starts, because ZipOutputStream writes
                ' entries one after another.
                ZipFileWriteStream_.CloseEntry()
            Next
            ' Finish writes the archive's central directory; the target archive is not valid
            ' without it.
            ZipFileWriteStream_.Finish()
            ZipFileWriteStream_.Close()
            ZipFileWriteStream_ = Nothing
        Finally
            If TargetStream_ IsNot Nothing Then TargetStream_.Close()
            ZipFile_.Close()
            ZipFile_ = Nothing
        End Try

        Tracing.TraceInformation(Me, ResourceMessages.Zipp_Pros_Fnshd())
        Return True
    End Function

    Public Overrides Sub Cleanup()
        SourceFilename_ = ""
        TargetFilename_ = ""
    End Sub

End Class
End Namespace
