''' <summary>
''' Holds the full paths of a source presentation and its compressed target, and derives directory,
''' name, extension and byte size from those paths on each read. Sizes come from System.IO.FileInfo,
''' so they reflect the files at the moment of reading, and reading one for a file that does not
''' exist raises an error. TargetFileIsCompressed compares the two sizes, while IsActive and
''' IsProcessed are plain flags kept for callers.
''' </summary>
Public Class clsPresentationFile

#Region "Member variables"

    'Source is the original file; target the compress file
    Private gsSourceFileFullName As String
    Private gsTargetFileFullName As String
    Private gbTargetFileIsCompressed As Boolean = False
    Private bIsActive As Boolean = False
    Private bProcessed As Boolean = False

#End Region

#Region "Public properties"

    Public Property SourceFileFullName() As String
        Get
            Return gsSourceFileFullName
        End Get
        Set(ByVal Value As String)
            gsSourceFileFullName = Value
        End Set
    End Property

    Public ReadOnly Property SourceFilePath() As String
        Get
            Return System.IO.Path.GetDirectoryName(gsSourceFileFullName)
        End Get
    End Property

    Public ReadOnly Property SourceFileName() As String
        Get
            Dim objFileInfo As New System.IO.FileInfo(gsSourceFileFullName)
            Return objFileInfo.Name
        End Get
    End Property

    Public ReadOnly Property SourceFileExtension() As String
        Get
            Dim objFileInfo As New System.IO.FileInfo(gsSourceFileFullName)
            Return objFileInfo.Extension
        End Get
    End Property

    ''' <summary>
    ''' Byte count returned as text, for example "5242880"; TargetFileIsCompressed converts it back
    ''' with CLng.
    ''' </summary>
    Public ReadOnly Property SourceFileSize() As String
        Get
            Dim objFileInfo As New System.IO.FileInfo(gsSourceFileFullName)
            Return CType(objFileInfo.Length, String)
        End Get
    End Property

    Public Property TargetFileFullName() As String
        Get
            Return gsTargetFileFullName
        End Get
        Set(ByVal Value As String)
            gsTargetFileFullName = Value
        End Set
    End Property

    Public ReadOnly Property TargetFilePath() As String
        Get
            Return System.IO.Path.GetDirectoryName(gsTargetFileFullName)
        End Get
    End Property

    Public ReadOnly Property TargetFileName() As String
        Get
            Dim objFileInfo As New System.IO.FileInfo(gsTargetFileFullName)
            Return objFileInfo.Name
        End Get
    End Property

    Public ReadOnly Property TargetFileExtension() As String
        Get
            Dim objFileInfo As New System.IO.FileInfo(gsTargetFileFullName)
            Return objFileInfo.Extension
        End Get
    End Property

    Public Property TargetFileIsCompressed() As Boolean
        Get
            ' An unset target name gives a Nothing or empty directory, and Nothing compares equal
            ' to String.Empty in Visual Basic, so no file size is read. A bare file name with no
            ' folder also lands here.
            If Me.TargetFilePath = String.Empty Then
                Return False
            End If
            'See if it was compressed. If so advise user.
            'if not compressed - skip!
            If CLng(Me.SourceFileSize) > CLng(Me.TargetFileSize) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            ' The value is stored in gbTargetFileIsCompressed, but the getter does not read it;
            ' the result always comes from the size comparison above.
            gbTargetFileIsCompressed = Value
        End Set
    End Property

    Public Property IsActive() As Boolean
        Get
            Return bIsActive
        End Get
        Set(ByVal Value As Boolean)
            bIsActive = Value
        End Set
    End Property

    Public Property IsProcessed() As Boolean
        Get
            Return bProcessed
        End Get
        Set(ByVal Value As Boolean)
            bProcessed = Value
        End Set
    End Property

    ''' <summary>
    ''' Read fresh from disk on each call, so it changes if the target file is rewritten between
    ''' reads.
    ''' </summary>
    Public ReadOnly Property TargetFileSize() As String
        Get
            Dim objFileInfo As New System.IO.FileInfo(gsTargetFileFullName)
            Return CType(objFileInfo.Length, String)
        End Get
    End Property

#End Region

End Class
