Namespace garlador
    ''' <summary>
    ''' Reads one settings file (INI) through GetPrivateProfileString, so sections and keys match
    ''' without regard to case and a missing file, section or key gives the default. A key that is
    ''' there with an empty value gives "".
    ''' </summary>
    Public Class INIConfig
        Private Filename_ As String

        Public Sub New(ByVal Filename_in As String)
            Filename_ = Filename_in
        End Sub

        Default Public ReadOnly Property Item(ByVal Section_in As String, ByVal Key_in As String, ByVal Default_in As String) As String
            Get
                Dim Value As String
                Dim Length As Integer
                ' Values longer than 1023 characters come back cut short.
                Value = Strings.Space(1024)
                Length = GetPrivateProfileString(Section_in, Key_in, Default_in, Value, 1023, Filename_)
                Return Strings.Left(Value, Length)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The settings the garlador classes read. Until LoadProfile replaces it, this is the add-in's
    ''' INI in the host program's folder, where INIRead looks for it too.
    ''' </summary>
    Public Class ConfigGlobal
        Public Shared AppConfig As INIConfig = New INIConfig(System.Windows.Forms.Application.StartupPath & "\" & "CalvetroAddin.INI")
    End Class
End Namespace
