Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports Extensibility
Imports Microsoft.Office.Core
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

''' <summary>
''' The compress job behind the licence gate: ShowfrmBegin with the Office stand-in's PowerPoint as the
''' host (connected as the host program connects the add-in) and a presentation open, frmBegin then
''' frmProgress, driven by a timer that answers each dialog as it opens.
''' </summary>
<Collection("Settings file")>
Public Class CompressionTests
    Implements IDisposable

    ' The shipped settings' suffix of compressed copies.
    Private Const Suffix As String = "_Calvetro"
    Private ReadOnly Settings As SettingsFileFixture
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Custom As Array = Array.CreateInstance(GetType(Object), {1}, {1})
    Private App As PowerPoint.Application
    Private AddIn As Connect

    ' What the timer does in frmBegin, one step a tick; the folders it picks in folder dialogs.
    Private ReadOnly BeginSteps As New Queue(Of Action(Of Form))
    Private ReadOnly Folders As New Queue(Of String)
    Private CancelProgress As Boolean
    ' What the dialogs showed: message and question texts, the progress forms and their summaries.
    Private ReadOnly Shown As New List(Of String)
    Private ReadOnly Progress As New List(Of Form)
    Private Summary As String()
    Private Thumbnail As Image
    Private ReadOnly Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New(ByVal fixture As SettingsFileFixture)
        Settings = fixture
        Directory.CreateDirectory(Work)
        Custom.SetValue(1, 1)
        ' Each test starts the add-in as a new PowerPoint session would; INIRead appends the profiles.
        collStandardCompression.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If AddIn IsNot Nothing Then AddIn.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, Custom)
        Threading.Thread.CurrentThread.CurrentCulture = Culture
        File.WriteAllBytes(Settings.IniFile, Settings.Shipped)
        Directory.Delete(Work, True)
    End Sub

#Region "Host, presentations and dialogs"

    ''' <summary>PowerPoint with the presentation open in a window, and the add-in connected to it.</summary>
    Private Sub Host(ByVal presentation As String)
        App = New PowerPoint.Application
        If presentation IsNot Nothing Then App.Presentations.Open(presentation, MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
        AddIn = New Connect
        AddIn.OnConnection(App, ext_ConnectMode.ext_cm_Startup, Nothing, Custom)
        AddIn.OnStartupComplete(Custom)
    End Sub

    ''' <summary>A copy of the sample presentation in the work folder (or a subfolder of it).</summary>
    Private Function Sample(ByVal name As String) As String
        Dim file As String = Path.Combine(Work, name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "sample", "Sample.ppt"), file)
        Return file
    End Function

    ''' <summary>A one-slide presentation built through the stand-in: a 400 x 300 photo-like bitmap picture, or none.</summary>
    Private Function Built(ByVal name As String, ByVal withPicture As Boolean) As String
        Dim file As String = Path.Combine(Work, name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Dim maker As New PowerPoint.Application
        Dim pres As PowerPoint.Presentation = maker.Presentations.Add()
        Dim slide As PowerPoint.Slide = pres.Slides.Add(1, PowerPoint.PpSlideLayout.ppLayoutBlank)
        slide.Shapes.AddShape(MsoAutoShapeType.msoShapeRectangle, 40, 40, 300, 60)
        If withPicture Then
            Dim picture As String = Path.Combine(Work, "picture.bmp")
            Using bmp As New Bitmap(400, 300), g As Graphics = Graphics.FromImage(bmp)
                Dim noise As New Random(7)
                For y As Integer = 0 To 299 Step 4
                    For x As Integer = 0 To 399 Step 4
                        Using b As New SolidBrush(Color.FromArgb(x * 255 \ 400, y * 255 \ 300, noise.Next(256)))
                            g.FillRectangle(b, x, y, 4, 4)
                        End Using
                    Next
                Next
                bmp.Save(picture, Imaging.ImageFormat.Bmp)
            End Using
            slide.Shapes.AddPicture(picture, MsoTriState.msoFalse, MsoTriState.msoTrue, 120, 150, 400, 300)
            IO.File.Delete(picture)
        End If
        pres.SaveAs(file)
        pres.Close()
        Return file
    End Function

    ''' <summary>The pictures of a presentation file: masters, then slides; name, box and byte count.</summary>
    Private Shared Function Pictures(ByVal file As String) As List(Of String())
        Dim found As New List(Of String())
        Dim root As XElement = XDocument.Load(file).Root
        For Each shape As XElement In root.Descendants("shape")
            Dim picture As XElement = shape.Element("picture")
            If picture Is Nothing Then Continue For
            found.Add({CStr(shape.Attribute("name")), CStr(shape.Attribute("left")), CStr(shape.Attribute("top")),
                       CStr(shape.Attribute("width")), CStr(shape.Attribute("height")), CStr(Convert.FromBase64String(picture.Value).Length)})
        Next
        Return found
    End Function

    ''' <summary>
    ''' Runs the add-in's compress dialog and answers what opens, the newest window first, one action a
    ''' tick: tips are closed, messages closed (their text kept), questions answered Yes, folder dialogs
    ''' given the next folder of Folders, frmBegin given its next step, and frmProgress cancelled once it
    ''' has listed its first presentation if CancelProgress, else closed with OK once done (its summary
    ''' and the slide picture it shows kept). A run still open after half a minute has its windows
    ''' closed and fails.
    ''' </summary>
    Private Sub Compress()
        Dim busy, late As Boolean
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Dim driver As New Timer With {.Interval = 50}
        AddHandler driver.Tick,
            Sub()
                If clock.Elapsed.TotalSeconds > 30 Then
                    late = True
                    For Each open As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                        open.Close()
                    Next
                End If
                If busy Then Exit Sub
                Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
                If top Is Nothing Then Exit Sub
                Dim act As Action = Nothing
                If TypeOf top Is frmTips OrElse TypeOf top Is frmTipsExt Then
                    act = AddressOf top.Close
                ElseIf TypeOf top Is frmShowMessage Then
                    Shown.Add(CType(top, frmShowMessage).TxtMessage.Text)
                    act = AddressOf top.Close
                ElseIf TypeOf top Is frmShowQuery Then
                    Shown.Add(CType(top, frmShowQuery).TxtBox.Text)
                    act = AddressOf CType(top, frmShowQuery).BtnYes.PerformClick
                ElseIf TypeOf top Is frmBegin OrElse TypeOf top Is frmBeginExt Then
                    If BeginSteps.Count > 0 Then
                        Dim [step] As Action(Of Form) = BeginSteps.Dequeue()
                        act = Sub() [step](top)
                    End If
                ElseIf TypeOf top Is frmProgress OrElse TypeOf top Is frmProgressExt Then
                    If Not Progress.Contains(top) Then Progress.Add(top)
                    Dim listed As Integer = CType(Find(top, "lstTarget"), ListView).Items.Count
                    If Find(top, "btnCompress").Enabled Then
                        Summary = {Find(top, "lbl11").Text, Find(top, "lbl12").Text, Find(top, "lbl13").Text, Find(top, "lbl14").Text, Find(top, "lbl5").Text,
                                   String.Join(" ", CType(Find(top, "lstTarget"), ListView).Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(0).Text.Trim() & ":" & i.SubItems(1).Text))}
                        Thumbnail = CType(Find(top, "LeadCompress"), PictureBox).Image
                        act = Sub() Click(Find(top, "btnCompress"))
                    ElseIf CancelProgress AndAlso listed > 0 AndAlso Find(top, "btnCancel").Enabled Then
                        CancelProgress = False
                        act = Sub() Click(Find(top, "btnCancel"))
                    End If
                ElseIf FolderDialogOf(top) IsNot Nothing Then
                    FolderDialogOf(top).SelectedPath = Folders.Dequeue()
                    act = AddressOf top.AcceptButton.PerformClick
                End If
                If act Is Nothing Then Exit Sub
                busy = True
                top.BeginInvoke(Sub()
                                    busy = False
                                    act()
                                End Sub)
            End Sub
        driver.Start()
        Try
            ShowfrmBegin()
        Finally
            driver.Dispose()
        End Try
        Assert.False(late, "The dialogs were still open after half a minute: " & String.Join(" | ", Shown))
    End Sub

    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Sub PressCompress()
        BeginSteps.Enqueue(Sub(f) Click(Find(f, "btnCompress")))
    End Sub

    ''' <summary>Folder mode on folder, its subfolders too when ticked.</summary>
    Private Sub ChooseFolder(ByVal folder As String, ByVal subfolders As Boolean)
        BeginSteps.Enqueue(Sub(f) CType(Find(f, "RadioButton2"), RadioButton).PerformClick())
        BeginSteps.Enqueue(Sub(f) CType(Find(f, "chkProcessSubFolder"), CheckBox).Checked = subfolders)
        BeginSteps.Enqueue(Sub(f) Click(Find(f, "btnBrowse")))
        Folders.Enqueue(folder)
    End Sub

    Private Sub ChooseTarget(ByVal folder As String)
        BeginSteps.Enqueue(Sub(f) Click(Find(f, "btnTarget")))
        Folders.Enqueue(folder)
    End Sub

    ''' <summary>The presentation alone open, in a window, as the active one.</summary>
    Private Sub Reopen(ByVal presentation As String)
        Do While App.Presentations.Count > 0
            App.Presentations(1).Close()
        Loop
        App.Presentations.Open(presentation, MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
    End Sub

    ''' <summary>Changes one line of the settings file that the add-in reads.</summary>
    Private Sub SetIni(ByVal section As String, ByVal key As String, ByVal value As String)
        WritePrivateProfileString(section, key, value, Settings.IniFile)
    End Sub

    ''' <summary>The animations of a presentation file: each effect's sequence and shape.</summary>
    Private Shared Function Effects(ByVal file As String) As IEnumerable(Of String)
        Return XDocument.Load(file).Root.Descendants("effect").Select(Function(e) e.Parent.Name.LocalName & ":" & CStr(e.Attribute("shape")))
    End Function

    Private Shared Function Bytes(ByVal pictures As List(Of String())) As Integer
        Return pictures.Sum(Function(p) CInt(p(5)))
    End Function

    Private Shared Function Boxes(ByVal pictures As List(Of String())) As IEnumerable(Of String)
        Return pictures.Select(Function(p) String.Join(",", p.Take(5)))
    End Function

#End Region

    <Fact>
    Public Sub ActivePresentation_IsWrittenBesideIt_WithSmallerPicturesInTheSamePlaces()
        Dim source As String = Sample("Deck.ppt")
        Host(source)
        PressCompress()

        Compress()

        Dim target As String = Path.Combine(Work, "Deck" & Suffix & ".ppt")
        Dim before As List(Of String()) = Pictures(source), after As List(Of String()) = Pictures(target)
        Assert.Equal(Boxes(before), Boxes(after))
        Assert.Equal({"main:Picture 2", "interactive:Picture 3"}, Effects(target))
        ' The shipped profile (high) takes the masters too: the logo on the slide master is smaller.
        Assert.True(CInt(after(0)(5)) < CInt(before(0)(5)))
        Assert.True(Bytes(after) < Bytes(before))
        Assert.IsType(Of frmProgress)(Assert.Single(Progress))
        Assert.NotNull(Thumbnail)
        Assert.Equal("1", Summary(0))
        Assert.Equal("Y:Deck" & Suffix & ".ppt", Summary(5))
        ' The compressed copy stays open in PowerPoint.
        Assert.Equal(target, App.ActivePresentation.FullName)
    End Sub

    <Fact>
    Public Sub ActivePresentation_GoesToTheChosenTargetFolder()
        Dim source As String = Sample("Deck.ppt")
        Dim target As String = Path.Combine(Work, "out")
        Directory.CreateDirectory(target)
        Host(source)
        ChooseTarget(target)
        PressCompress()

        Compress()

        Assert.Equal({"Deck" & Suffix & ".ppt"}, Directory.GetFiles(target).Select(AddressOf Path.GetFileName))
        Assert.Equal({"Deck.ppt"}, Directory.GetFiles(Work).Select(AddressOf Path.GetFileName))
    End Sub

    <Fact>
    Public Sub Folder_WithSubfolders_IsCompressedIntoTheTargetKeepingItsStructure()
        Built(Path.Combine("in", "One.ppt"), True)
        Built(Path.Combine("in", "sub", "Two.pps"), True)
        Directory.CreateDirectory(Path.Combine(Work, "out"))
        Host(Nothing)
        ChooseFolder(Path.Combine(Work, "in"), True)
        ChooseTarget(Path.Combine(Work, "out"))
        PressCompress()

        Compress()

        For Each name As String In {"One.ppt", Path.Combine("sub", "Two.pps")}
            Dim compressed As String = Path.Combine(Work, "out", Path.ChangeExtension(name, Nothing) & Suffix & Path.GetExtension(name))
            Assert.True(File.Exists(compressed), compressed & ": " & String.Join(" | ", Shown))
            Assert.True(Bytes(Pictures(compressed)) < Bytes(Pictures(Path.Combine(Work, "in", name))))
        Next
        Assert.Equal("2", Summary(0))
    End Sub

    <Fact>
    Public Sub EachLevel_GivesItsOwnResult()
        SetIni("COMPRESSION OPTIONS 5", "ImageCompressionLevel", "8")
        Dim source As String = Built("Deck.ppt", True)
        Dim target As String = Path.Combine(Work, "Deck" & Suffix & ".ppt")
        Host(source)
        Dim results As New List(Of Integer)
        For Each level As String In {"rdLow", "rdMedium", "rdHigh", "rdCustom"}
            Reopen(source)
            BeginSteps.Enqueue(Sub(f) CType(Find(f, level), RadioButton).Checked = True)
            PressCompress()

            Compress()

            results.Add(Bytes(Pictures(target)))
            Reopen(source)
            File.Delete(target)
        Next
        Assert.True(results.Distinct().Count() = 4, String.Join(", ", results))
        Assert.True(results(0) > results(1) AndAlso results(1) > results(2) AndAlso results(2) > results(3), String.Join(", ", results))
    End Sub

    <Fact>
    Public Sub TheDotNetEngine_GivesItsOwnResult()
        Dim source As String = Built("Deck.ppt", True)
        Dim target As String = Path.Combine(Work, "Deck" & Suffix & ".ppt")
        Host(source)
        PressCompress()
        Compress()
        Dim lead As List(Of String()) = Pictures(target)
        Reopen(source)
        File.Delete(target)
        SetIni("Imaging", "ImageEngine", "dotnet1")
        PressCompress()

        Compress()

        Dim dotNet As List(Of String()) = Pictures(target)
        Assert.Equal(Boxes(lead), Boxes(dotNet))
        Assert.True(Bytes(dotNet) < Bytes(Pictures(source)))
        Assert.NotEqual(Bytes(lead), Bytes(dotNet))
    End Sub

    <Fact>
    Public Sub Cancel_StopsTheRunAndRemovesItsTargets()
        For Each name As String In {"One.ppt", "Two.ppt", "Three.ppt"}
            Built(Path.Combine("in", name), True)
        Next
        Directory.CreateDirectory(Path.Combine(Work, "out"))
        Host(Nothing)
        ChooseFolder(Path.Combine(Work, "in"), False)
        ChooseTarget(Path.Combine(Work, "out"))
        PressCompress()
        CancelProgress = True

        Compress()

        ' Cancelled once the first copy was written: the copies written so far are deleted.
        Assert.Contains(ResourceMessages.frmPrg_PrgCncl1, Shown)
        Assert.Empty(Directory.GetFiles(Path.Combine(Work, "out")))
        Assert.Equal(3, Directory.GetFiles(Path.Combine(Work, "in")).Length)
    End Sub

    <Fact>
    Public Sub APresentationWithoutPictures_IsNotCompressed()
        Dim source As String = Built("Plain.ppt", False)
        Host(source)
        PressCompress()

        Compress()

        ' The copy comes out as large as the source: nothing counts as compressed, the copy is
        ' removed and the source is open again.
        Assert.Equal({"0", ResourceMessages.frmPrg_Crtmsg7, "N:Plain" & Suffix & ".ppt"}, {Summary(0), Summary(4), Summary(5)})
        Assert.False(File.Exists(Path.Combine(Work, "Plain" & Suffix & ".ppt")))
        Assert.Equal(source, App.ActivePresentation.FullName)
    End Sub

    <Fact>
    Public Sub AnEmptyFolder_FindsNoPresentation()
        Directory.CreateDirectory(Path.Combine(Work, "empty"))
        Host(Nothing)
        ChooseFolder(Path.Combine(Work, "empty"), True)
        PressCompress()
        BeginSteps.Enqueue(Sub(f) Click(Find(f, "btnCancel")))

        Compress()

        Assert.Equal({gsAppTitle & " " & ResourceMessages.frmBgn_Msgbx_txt}, Shown)
        Assert.Empty(Progress)
    End Sub

    <Fact>
    Public Sub French_GoesThroughTheExtDialogs()
        Dim source As String = Sample("Deck.ppt")
        Host(source)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        PressCompress()

        Compress()

        Assert.IsType(Of frmProgressExt)(Assert.Single(Progress))
        Assert.True(Bytes(Pictures(Path.Combine(Work, "Deck" & Suffix & ".ppt"))) < Bytes(Pictures(source)))
    End Sub

End Class
