''' <summary>
''' Puts the shipped CalvetroAddin.INI beside the host program while the collection runs. Under
''' the test runner the host program is the test host, so that is the folder INIRead reads from.
''' </summary>
Public Class SettingsFileFixture
    Implements IDisposable

    ''' <summary>
    ''' Application.StartupPath is the folder the add-in reads its settings from, while Shipped
    ''' comes from the copy deployed beside the test assembly, so the two paths can differ under the
    ''' test runner.
    ''' </summary>
    Public ReadOnly IniFile As String = IO.Path.Combine(Application.StartupPath, "CalvetroAddin.INI")
    Public ReadOnly Shipped As Byte() = IO.File.ReadAllBytes(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CalvetroAddin.INI"))
    ''' <summary>
    ''' Stays Nothing when no INI was there before the collection ran, and Dispose then deletes the
    ''' file instead of restoring it.
    ''' </summary>
    Private ReadOnly Before As Byte()

    Public Sub New()
        If IO.File.Exists(IniFile) Then Before = IO.File.ReadAllBytes(IniFile)
        ' Runs once before the first test of the collection, so every test starts from the shipped
        ' settings even if an older INI was in the folder.
        IO.File.WriteAllBytes(IniFile, Shipped)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Before Is Nothing Then IO.File.Delete(IniFile) Else IO.File.WriteAllBytes(IniFile, Before)
    End Sub
End Class

''' <summary>
''' The name must match the Collection attributes on SettingsTests and StartTests. xUnit then builds
''' one SettingsFileFixture for both classes and doesn't run their tests in parallel, which matters
''' because they all share one INI file and the same module-level settings.
''' </summary>
<CollectionDefinition("Settings file")>
Public Class SettingsFileCollection
    Implements ICollectionFixture(Of SettingsFileFixture)
End Class

''' <summary>
''' The settings file CalvetroAddin.INI in the host program's folder (read at start, written back at
''' shutdown), the help viewer and the temporary files. Each test puts the shipped INI back.
''' </summary>
<Collection("Settings file")>
Public Class SettingsTests
    Implements IDisposable

    Private ReadOnly Settings As SettingsFileFixture
    Private ReadOnly IniFile As String

    ''' <summary>
    ''' xUnit passes in the single fixture shared by the collection.
    ''' </summary>
    Public Sub New(ByVal fixture As SettingsFileFixture)
        Settings = fixture
        IniFile = fixture.IniFile
        ' INIRead asks the connection whether it runs inside the host.
        If Connection Is Nothing Then Connection = New Connect
        ' collStandardCompression is module state that outlives a test, so it is emptied here.
        ' Without this, profiles from an earlier read would stay, and the counts of 6 and 0
        ' checked below would fail.
        collStandardCompression.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Puts the shipped bytes back after each test, undoing WriteIni, the delete in
        ' Start_WithoutTheIni_Fails and the INIWrite in the shutdown test.
        IO.File.WriteAllBytes(IniFile, Settings.Shipped)
    End Sub

    Private Sub WriteIni(ByVal ParamArray lines() As String)
        ' Lines are joined with CRLF and end with one, so WriteIni("[a]", "b=1") writes "[a]" CRLF
        ' "b=1" CRLF.
        IO.File.WriteAllText(IniFile, String.Join(vbCrLf, lines) & vbCrLf)
    End Sub

    ''' <summary>Closes any dialog that run opens, so a message box can't wait for a click.</summary>
    Private Shared Function WithDialogsClosed(ByVal run As Func(Of Boolean)) As Boolean
        ' A Windows Forms timer ticks on the message loop, so it still fires while a modal message
        ' box pumps messages. Every 200 ms it closes whatever forms are open.
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        ' Walks down from the end because closing a form removes
                                        ' it from OpenForms and shifts the later indexes.
                                        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                            Application.OpenForms(i).Close()
                                        Next
                                    End Sub
            closer.Start()
            ' The Using block disposes the timer once run returns, so it stops closing forms after
            ' the call.
            Return run()
        End Using
    End Function

    <Fact>
    Public Sub Start_ReadsTheSettingsFromTheIni()
        WriteIni("[calvetro settings]", "AddInName = Tester", "[ENVIRONMENT SETTINGS]", "ToolBarName=Tester Tools",
                 "ToolBarStatusName=Tester Status", "ToolBarVisible=False", "ToolBarStatusVisible=False",
                 "[COMPRESSION SETTINGS]", "Suffix=_small", "LastStandardCompression=2",
                 "[COMPRESSION OPTIONS 2]", "ImageCompressionLevel=7", "ImageDPI=96")

        Assert.True(INIRead())

        Assert.Equal("Tester", gsAppTitle)
        Assert.Equal("Tester Tools", gsToolBarName)
        Assert.Equal("Tester Status", gsToolBarStatusName)
        Assert.False(gsToolBarVisible)
        Assert.False(gsToolBarStatusVisible)
        Assert.Equal("_small", gsSuffix)
        ' LastStandardCompression=2 comes back as optMedium.
        Assert.Equal(OPTION_BUTTONS.optMedium, gsLastStandardCompression)
        ' The current profile is the collection item at the option value minus 1: value 2 gives
        ' index 1. The [COMPRESSION OPTIONS 2] section sets that profile's level 7 and 96 DPI.
        Assert.Same(collStandardCompression(1), objCurrStandardCompression)
        Assert.Equal(COMPRESSION_LEVEL.CL_7, objCurrStandardCompression.ImageCompressionLevel)
        Assert.Equal(IMAGE_DPI.IMAGE_DPI_96, objCurrStandardCompression.ImageDPI)
    End Sub

    <Fact>
    Public Sub TheShippedIni_GivesSixProfilesThatResizeAndRecompress()
        ' No WriteIni here, so this reads the shipped file that the fixture and Dispose put in
        ' place.
        Assert.True(INIRead())

        Assert.Equal(6, collStandardCompression.Count)
        ' The shipped file makes the OptHigh profile current, at index OptHigh - 1.
        Assert.Same(collStandardCompression(OPTION_BUTTONS.OptHigh - 1), objCurrStandardCompression)
        ' Tactic B takes the JPEG path, which resizes; tactic A would write every picture as PNG.
        Assert.Equal(ALGORITHM_TACTIC.COMPRESSION_TACTIC_B, gsAlgorithmTactic)
        For Each profile As clsCompressionSettings In collStandardCompression
            Assert.True(profile.ImageResizeOversized)
            ' CInt turns the enum into its number, and every profile's number must be in 1 to 8.
            Assert.InRange(CInt(profile.ImageCompressionLevel), 1, 8)
        Next
    End Sub

    <Fact>
    Public Sub Start_WithoutTheIni_Fails()
        IO.File.Delete(IniFile)

        ' INIRead must return False when the file is missing. Any dialog it opens is closed by
        ' WithDialogsClosed, so the test can't hang waiting for a click.
        Assert.False(WithDialogsClosed(Function() INIRead()))
        ' A failed read leaves no profiles behind.
        Assert.Equal(0, collStandardCompression.Count)
    End Sub

    <Fact>
    Public Sub Shutdown_WritesTheSettingsBack_AndTheNextStartReadsThem()
        ' Reads the shipped file first, so the custom profile exists before it is edited.
        INIRead()
        gsSuffix = "_back"
        ChangeCurrCompressionLevel(OPTION_BUTTONS.OptLow)
        gsToolBarVisible = False
        gsShowTip = False
        With CType(collStandardCompression(OPTION_BUTTONS.OptCustom - 1), clsCompressionSettings)
            .ImageCompressionLevel = COMPRESSION_LEVEL.CL_8
            .ImageCompressMaster = True
            .ImageDPI = IMAGE_DPI.IMAGE_DPI_64
            .StandardCompression = 3
        End With

        INIWrite()
        ' Resets the globals and empties the collection, so the values checked next can only come
        ' from the file INIWrite just wrote.
        gsSuffix = "" : gsToolBarVisible = True : gsShowTip = True
        collStandardCompression.Clear()
        Assert.True(INIRead())

        Assert.Equal("_back", gsSuffix)
        Assert.Equal(OPTION_BUTTONS.OptLow, gsLastStandardCompression)
        Assert.False(gsToolBarVisible)
        Assert.False(gsShowTip)
        With CType(collStandardCompression(OPTION_BUTTONS.OptCustom - 1), clsCompressionSettings)
            Assert.Equal(COMPRESSION_LEVEL.CL_8, .ImageCompressionLevel)
            Assert.True(.ImageCompressMaster)
            Assert.Equal(IMAGE_DPI.IMAGE_DPI_64, .ImageDPI)
            Assert.Equal(3S, .StandardCompression)
        End With
    End Sub

    <Fact>
    Public Sub ImageEngine_ComesFromTheIni()
        ' The engine name is read from the [imaging] section, and CreateImageObject must return
        ' the matching dotNet1 type.
        WriteIni("[imaging]", "imageengine = DotNet1")

        Assert.IsType(Of garlador.dotNet1_ImageObject)(garlador.ImageObject.CreateImageObject())
    End Sub

    ''' <summary>Runs help commands and gives the errors they traced.</summary>
    Private Shared Function HelpErrors(ByVal helpFile As String) As List(Of String)
        Dim errors As New List(Of String)
        Using listener As New ErrorListener(errors)
            ' The listener is only attached for these four help calls. The Finally removes it even
            ' when a call throws, so later tests' trace output never reaches it.
            Diagnostics.Trace.Listeners.Add(listener)
            Try
                gWinHelp.Filename = helpFile
                gWinHelp.ShowContents()
                gWinHelp.ShowIndex()
                gWinHelp.Search("compress")
            Finally
                Diagnostics.Trace.Listeners.Remove(listener)
            End Try
        End Using
        Return errors
    End Function

    <Fact>
    Public Sub Help_ContentsIndexAndSearch_OpenTheHelpFile()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        ' A small text file stands in for the help file; the first assertion expects the four
        ' calls to trace no error with it.
        IO.File.WriteAllText(IO.Path.Combine(folder, "obrira_help.chm"), "help")
        Try
            Assert.Empty(HelpErrors(folder & "\obrira_help.chm"))
            ' A missing file: the file name and the three viewer calls are reported.
            Assert.Equal(4, HelpErrors(folder & "\missing.chm").Count)
        Finally
            ' Deletes the random folder and everything in it.
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub HexStrings_KeepTheValue()
        ' 255 becomes eight lowercase hex digits with leading zeros; passing True splits them into
        ' two groups of four with a hyphen.
        Assert.Equal("000000ff", garlador.Util.MakeHexString(255))
        Assert.Equal("0000-00ff", garlador.Util.MakeHexString(255, True))
    End Sub

    <Fact>
    Public Sub TempFiles_AreMadeEmptyInThisMachinesTempFolder()
        Dim fromUtil As String = garlador.Util.MakeTempFile("", "img")
        Dim fromMisc As String = LFS_TempFileName("", "mds")
        Try
            For Each made As String In {fromUtil, fromMisc}
                ' GetDirectoryName drops the trailing separator that GetTempPath keeps, so it is
                ' added back before comparing.
                Assert.Equal(IO.Path.GetTempPath(), IO.Path.GetDirectoryName(made) & IO.Path.DirectorySeparatorChar)
                Assert.Equal(0L, New IO.FileInfo(made).Length)
            Next
            ' The two helpers must not hand out the same name.
            Assert.NotEqual(fromUtil, fromMisc)
        Finally
            IO.File.Delete(fromUtil)
            IO.File.Delete(fromMisc)
        End Try
    End Sub

    ''' <summary>Keeps the error lines (type "E") that the tracer writes.</summary>
    Private Class ErrorListener
        Inherits Diagnostics.TraceListener
        Private ReadOnly Errors_ As List(Of String)
        Public Sub New(ByVal errors As List(Of String))
            Errors_ = errors
        End Sub
        ''' <summary>
        ''' Partial writes are ignored; only whole lines are checked for the error type.
        ''' </summary>
        Public Overrides Sub Write(ByVal message As String)
        End Sub
        Public Overrides Sub WriteLine(ByVal message As String)
            ' An error line either starts with the type field "E |" or has it between other fields
            ' as "| E |".
            If message.StartsWith("E |") OrElse message.Contains("| E |") Then Errors_.Add(message)
        End Sub
    End Class
End Class
