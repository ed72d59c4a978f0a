Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Office.Core
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

''' <summary>
''' The add-in's dialogs behind the licence gate: messages and questions, tips, the compress
''' dialog's level and save prompt, options, about, and every form under the en and fr cultures (fr
''' picks the Ext forms). Each test connects the add-in to the Office stand-in as the host program
''' does, with a saved presentation active, and answers the modal dialogs from a timer.
''' </summary>
<Collection("Settings file")>
Public Class DialogTests
    Implements IDisposable

    ''' <summary>
    ''' The fixture is shared through the "Settings file" collection; xUnit runs the tests of one
    ''' collection one at a time, so no two tests write the INI at once.
    ''' </summary>
    Private ReadOnly Settings As SettingsFileFixture
    ''' <summary>
    ''' Read when the test instance is built, before this test's add-in replaces Connection; Dispose
    ''' puts it back.
    ''' </summary>
    Private ReadOnly Before As Connect = Connection
    ''' <summary>
    ''' A random subfolder of the temp folder for each test, deleted with its contents in Dispose.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Presentation As PowerPoint.Presentation

    Public Sub New(ByVal fixture As SettingsFileFixture)
        Settings = fixture
        ' The shipped INI bytes are written back before connecting, so every test starts from the
        ' same settings.
        IO.File.WriteAllBytes(fixture.IniFile, fixture.Shipped)
        Directory.CreateDirectory(Folder)
        Dim app As New PowerPoint.Application
        Presentation = app.Presentations.Add()
        ' Saving gives the presentation a file name and full name; the compress and save-prompt
        ' tests read both.
        Presentation.SaveAs(Path.Combine(Folder, "Deck.ppt"))
        ' One-element array whose lower bound is 1, holding the value 1; it is passed as the
        ' custom argument of both connection calls.
        Dim custom As Array = Array.CreateInstance(GetType(Object), {1}, {1})
        custom.SetValue(1, 1)
        Dim addIn As New Connect
        addIn.OnConnection(app, Extensibility.ext_ConnectMode.ext_cm_Startup, Nothing, custom)
        ' The standard compression collection is shared state; it is emptied before startup
        ' completes, so entries left by an earlier test do not stay in it.
        collStandardCompression.Clear()
        addIn.OnStartupComplete(custom)
        ' Tips are switched off so the compress dialog opens no tips window; the tips test
        ' switches them back on.
        ShowTips = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Restores the connection, the culture and the INI bytes that the test may have changed.
        Connection = Before
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        IO.File.WriteAllBytes(Settings.IniFile, Settings.Shipped)
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Runs show while a timer hands the modal dialog on top to act; act may open another dialog,
    ''' which the timer then hands on in turn (never the one act is busy with). After 20 seconds it
    ''' closes whatever is still open; a failure in act fails the test.
    ''' </summary>
    Private Shared Sub Driving(ByVal show As Action, ByVal act As Action(Of Form))
        ' Start time for the 20-second limit checked in each queued action.
        Dim started As Date = Date.Now
        ' seen holds forms noticed on an earlier tick; busy holds forms whose act is queued or
        ' running.
        Dim seen As New HashSet(Of Form)
        Dim busy As New HashSet(Of Form)
        ' Only the first exception is kept; it is thrown after show returns, so the failure
        ' reaches the test's own call.
        Dim failure As Exception = Nothing
        Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    ' The last modal, visible form in OpenForms is taken as the dialog on top.
                    Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                    ' A dialog is handed on from the tick after the one that first sees it, once it has
                    ' loaded, and from the message queue, not inside the tick, so that the timer also
                    ' ticks while a dialog that act opens runs.
                    If top Is Nothing OrElse seen.Add(top) OrElse Not busy.Add(top) Then Return
                    ' BeginInvoke only queues the call on the dialog's message loop, so the tick
                    ' ends before act starts.
                    top.BeginInvoke(New MethodInvoker(
                        Sub()
                            Try
                                ' After 20 seconds a dialog is closed instead of handed to act, so
                                ' a test whose act leaves dialogs open still ends.
                                If (Date.Now - started).TotalSeconds > 20 Then top.Close() Else act(top)
                            Catch ex As Exception
                                ' If keeps the earlier exception; closing the dialog lets its
                                ' modal call in show return.
                                failure = If(failure, ex)
                                top.Close()
                            Finally
                                ' Removing the form from busy lets a later tick hand it on again,
                                ' for example when act left it open.
                                busy.Remove(top)
                            End Try
                        End Sub))
                End Sub
            timer.Start()
            ' show blocks in each modal loop it opens; the timer is disposed by Using once show
            ' returns.
            show()
        End Using
        If failure IsNot Nothing Then Throw New Exception("A dialog failed", failure)
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        ' Searches nested containers and takes the first match; a missing name throws.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>A click on a button, or on a PictureHoverButton, which raises Click itself.</summary>
    Private Shared Sub Click(ByVal form As Control, ByVal name As String)
        Dialogs.Click(Find(Of Control)(form, name))
    End Sub

    ''' <summary>A mouse click on the row of the options tree that carries text.</summary>
    Private Shared Sub ClickRow(ByVal tree As TreeView, ByVal text As String)
        ' Only the second level of the tree is searched, and the first row with that text is
        ' taken; no match throws.
        Dim row As TreeNode = tree.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).First(Function(n) n.Text = text)
        row.EnsureVisible()
        Application.DoEvents()
        ' The event args carry position 0,0, so the cursor is put over the row, 4 pixels in and
        ' halfway down, e.g. a row at Y 40 with height 16 gives Y 48.
        Cursor.Position = tree.PointToScreen(New Point(row.Bounds.X + 4, row.Bounds.Y + row.Bounds.Height \ 2))
        ' OnMouseDown is protected, so it is called through reflection; virtual dispatch reaches
        ' the tree's own handling of a left button press.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tree, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    <Fact>
    Public Sub Messages_ShowTheirTexts_AndQuestionsGiveTheButtonPressed()
        Dim shown As New List(Of String)
        ' Read by answer each time a query arrives, so show sets it before each prompt.
        Dim reply As String = ""
        Dim answer As Action(Of Form) =
            Sub(f)
                If TypeOf f Is frmShowMessage Then
                    Dim box As frmShowMessage = CType(f, frmShowMessage)
                    ' Records caption, message, OK text and whether the icon has an image.
                    shown.Add(box.Text & "|" & box.TxtMessage.Text & "|" & box.BtnOk.Text & "|" & (box.PictureBox2.Image IsNot Nothing))
                    box.BtnOk.PerformClick()
                Else
                    Dim query As frmShowQuery = CType(f, frmShowQuery)
                    shown.Add(query.Text & "|" & query.TxtBox.Text & "|" & query.BtnYes.Text & "/" & query.BtnNo.Text)
                    If reply = "Yes" Then query.BtnYes.PerformClick() Else query.BtnNo.PerformClick()
                End If
            End Sub
        Dim answers As New List(Of DialogResult)

        ' The calls run in turn inside one Driving; each blocks until the timer answers its
        ' dialog.
        Driving(Sub()
                    Messager.ShowError("Disk full", "Saving")
                    Messager.ShowError("No title")
                    Messager.ShowInformation("Done", "Compress")
                    Messager.DisplayInfo("Info", "About")
                    Messager.DisplayCriticalInfo("Critical", "Stop")
                    reply = "Yes"
                    answers.Add(Messager.ShowPromptDlg("Go on?", "Ask"))
                    reply = "No"
                    answers.Add(Messager.DisplayPromptDlg("Overwrite?", "Ask"))
                End Sub, answer)

        ' The error shown without a title gets an empty caption.
        Assert.Equal({"Saving|Disk full|&OK|True", "|No title|&OK|True", "Compress|Done|&OK|True", "About|Info|&OK|True",
                      "Stop|Critical|&OK|True", "Ask|Go on?|&Yes/&No", "Ask|Overwrite?|&Yes/&No"}, shown)
        Assert.Equal({DialogResult.Yes, DialogResult.No}, answers.ToArray())
    End Sub

    <Fact>
    Public Sub Tips_OpenOnceFromTheCompressDialog_AndTheirBoxTurnsShowTipOff()
        ' Setting ShowTips also turns gsShowTip on, as the next line checks.
        ShowTips = True
        Assert.True(gsShowTip)
        Dim tips As New List(Of String)
        Dim act As Action(Of Form) =
            Sub(f)
                If TypeOf f Is frmTips Then
                    Dim t As frmTips = CType(f, frmTips)
                    ' Records the title, the first tip, the check box text and its state before it
                    ' is unchecked.
                    tips.Add(String.Join("|", t.Text, t.lblTip1.Text, t.chkStartup.Text, t.chkStartup.Checked))
                    t.chkStartup.Checked = False
                    t.btnOk.PerformClick()
                Else
                    ' Any other form, such as the compress dialog, is closed.
                    f.Close()
                End If
            End Sub

        ' The first run shows the tips; unchecking the startup box turns gsShowTip off.
        Driving(Sub() ShowfrmBegin(), act)
        Assert.False(gsShowTip)
        gsShowTip = True
        ' With gsShowTip on again, a second run adds no entry to tips, so the tips open only once.
        Driving(Sub() ShowfrmBegin(), act)

        Assert.Equal({String.Join("|", ResourceMessages.frmTip_text, ResourceMessages.frmTip_lblTip1, ResourceMessages.frmTip_chkboxStartup, True)}, tips)
    End Sub

    <Theory>
    <InlineData("en-US")>
    <InlineData("fr-FR")>
    Public Sub CompressDialog_ShowsTheSavedLevel_AndHandsTheChosenOneOn(ByVal culture As String)
        ' en-US opens the plain forms and fr-FR the Ext forms; both must behave alike.
        Thread.CurrentThread.CurrentCulture = New CultureInfo(culture)
        Dim shown As Integer
        Dim progress As String = Nothing
        Driving(Sub() ShowfrmBegin(),
                Sub(f)
                    ' The prefix test matches both frmProgress and frmProgressExt.
                    If f.GetType().Name.StartsWith("frmProgress") Then
                        progress = f.Name
                        ' Compress is pressed only while the button is enabled.
                        If Find(Of Control)(f, "btnCompress").Enabled Then Click(f, "btnCompress")
                    Else
                        Dim level As CompressLevel = Find(Of CompressLevel)(f, "CompressLevel1")
                        shown = level.ComressionLevel
                        level.rdLow.PerformClick()
                        Click(f, "btnCompress")
                    End If
                End Sub)

        ' The shipped INI saves the high level, so the dialog opens on high; choosing low is then
        ' saved as the last level.
        Assert.Equal(OPTION_BUTTONS.OptHigh, shown)
        Assert.Equal(OPTION_BUTTONS.OptLow, gsLastStandardCompression)
        ' The current settings object is the collection entry at the level value minus one.
        Assert.Same(collStandardCompression(OPTION_BUTTONS.OptLow - 1), objCurrStandardCompression)
        Assert.NotNull(progress)
        ' The saved, active presentation is the first file queued for compression.
        Assert.Equal(Presentation.FullName, collFilesToCompress(0).SourceFileFullName)
    End Sub

    <Fact>
    Public Sub DecliningTheSavePrompt_KeepsTheCompressDialogOpen()
        ' Marked unsaved so that pressing Compress asks about saving first.
        Presentation.Saved = MsoTriState.msoFalse
        Dim question As String = Nothing
        Dim stayedOpen As Boolean
        Dim progress As Boolean
        Driving(Sub() ShowfrmBegin(),
                Sub(f)
                    If TypeOf f Is frmShowQuery Then
                        question = CType(f, frmShowQuery).TxtBox.Text
                        CType(f, frmShowQuery).BtnNo.PerformClick()
                    ElseIf f.GetType().Name.StartsWith("frmProgress") Then
                        progress = True
                        f.Close()
                    ElseIf question Is Nothing Then
                        Click(f, "btnCompress")
                    Else
                        stayedOpen = f.Visible
                        f.Close()
                    End If
                End Sub)

        ' The question starts with the file name in quotes, then a line break and the save-changes
        ' text.
        Assert.StartsWith("'Deck.ppt'" & vbCrLf & ResourceMessages.BasPPT_PresPrm_SvChg, question)
        Assert.True(stayedOpen)
        Assert.False(progress)
        ' Declining leaves the presentation unsaved.
        Assert.Equal(MsoTriState.msoFalse, Presentation.Saved)
    End Sub

    <Theory>
    <InlineData("en-US")>
    <InlineData("fr-FR")>
    Public Sub Options_ShowTheIniValues_AndOkWritesTheChangesBack(ByVal culture As String)
        Thread.CurrentThread.CurrentCulture = New CultureInfo(culture)
        Dim shown As String = Nothing
        Dim example As String = Nothing
        Driving(Sub() ShowfrmOptions(),
                Sub(f)
                    ' Records the values read from the INI before any change is made.
                    shown = String.Join("|", Find(Of TextBox)(f, "txtFileSuffix").Text, Find(Of RadioButton)(f, "rdHigh").Checked,
                                        Find(Of CheckBox)(f, "chkToolBarVisible").Checked)
                    Find(Of TextBox)(f, "txtFileSuffix").Text = "_tiny"
                    example = Find(Of Label)(f, "lblExample").Text
                    Find(Of CheckBox)(f, "chkToolBarVisible").Checked = False
                    Find(Of TabControl)(f, "TabControl1").SelectedIndex = 1
                    Click(f, "TabControl1")
                    Dim glyph As Func(Of String, Image) = Function(box) Find(Of PictureBox)(f, box).Image
                    ' Records whether the custom picture differs from the low one and whether high
                    ' and low share one image.
                    shown &= "|" & (glyph("pictureBoxCustom") IsNot glyph("pictureBoxLow")) & "|" & (glyph("pictureBoxHigh") Is glyph("pictureBoxLow"))
                    Find(Of RadioButton)(f, "rdCustom").Checked = True
                    Application.DoEvents()
                    Dim tree As TreeView = Find(Of TreeView)(f, "TreeView1")
                    ' First child of the second top-level node; its text and image index are
                    ' recorded.
                    Dim masters As TreeNode = tree.Nodes(1).Nodes(0)
                    shown &= "|" & masters.Text & "|" & masters.ImageIndex
                    ClickRow(tree, ResourceMessages.LstOpt_TrItm9)
                    ClickRow(tree, ResourceMessages.LstOpt_TrItm15)
                    ' A track bar value of 7 is expected back as COMPRESSION_LEVEL.CL_7.
                    Find(Of TrackBar)(f, "TrackBar1").Value = 7
                    Click(f, "buttonOK")
                End Sub)

        ' The shipped INI: suffix _Calvetro, high level (its profile compresses the masters), toolbar
        ' shown. Choosing the custom tab moves the level's tick from high to custom.
        Assert.Equal(String.Join("|", "_Calvetro", True, True, True, True, ResourceMessages.LstOpt_TrItm5, 3), shown)
        Assert.Contains("'MyPresentation_tiny.ppt'", example)
        Assert.False(Connection.Init.OfficeUI.cmdTBarToolBar.Visible)
        ' The in-memory values are cleared and the INI read again, so the checks below test what
        ' OK wrote to the file.
        gsSuffix = ""
        collStandardCompression.Clear()
        Assert.True(INIRead())
        Assert.Equal("_tiny", gsSuffix)
        Assert.Equal(OPTION_BUTTONS.OptCustom, gsLastStandardCompression)
        Assert.False(gsToolBarVisible)
        ' The custom profile sits at the OptCustom value minus one.
        With CType(collStandardCompression(OPTION_BUTTONS.OptCustom - 1), clsCompressionSettings)
            Assert.Equal(COMPRESSION_LEVEL.CL_7, .ImageCompressionLevel)
            Assert.True(.ImageCompressMaster)
            Assert.False(.DeleteEmtpyShapes)
            Assert.Equal(IMAGE_DPI.IMAGE_DPI_96, .ImageDPI)
        End With
    End Sub

    <Fact>
    Public Sub Options_CancelWritesNothing()
        Driving(Sub() ShowfrmOptions(),
                Sub(f)
                    CType(f, frmOptions).txtFileSuffix.Text = "_other"
                    CType(f, frmOptions).rdLow.Checked = True
                    CType(f, frmOptions).chkToolBarVisible.Checked = False
                    Click(f, "buttonCancel")
                End Sub)

        ' The file bytes still equal the shipped ones, so Cancel wrote nothing and the globals
        ' keep their INI values.
        Assert.Equal(Settings.Shipped, IO.File.ReadAllBytes(Settings.IniFile))
        Assert.Equal("_Calvetro", gsSuffix)
        Assert.Equal(OPTION_BUTTONS.OptHigh, gsLastStandardCompression)
        Assert.True(Connection.Init.OfficeUI.cmdTBarToolBar.Visible)
    End Sub

    <Theory>
    <InlineData("en-US")>
    <InlineData("fr-FR")>
    Public Sub About_ShowsTheVersionAndTheEnginesLicenceState_AndActivateOpensLicensing(ByVal culture As String)
        Thread.CurrentThread.CurrentCulture = New CultureInfo(culture)
        Dim shown As String = Nothing
        Dim licensing As Boolean
        Driving(Sub() ShowfrmAbout(),
                Sub(f)
                    ' The licensing form opened by Activate is closed at once.
                    If TypeOf f Is CrypKeyLicensing.frmLicensing Then
                        licensing = True
                        f.Close()
                    Else
                        shown = f.GetType().Name & "|" & Find(Of Label)(f, "lblVersion").Text & "|" & Find(Of Label)(f, "lblLic").Text
                        Click(f, "btnActivate")
                        ' After licensing closes, the about form is closed too.
                        Click(f, "btnCloseForm")
                    End If
                End Sub)

        ' en-US opens FrmAbout and fr-FR frmAboutExt; the licence label shows the limited-runs
        ' text.
        Assert.Equal(If(culture = "en-US", "FrmAbout", "frmAboutExt") & "|" & ReleaseVersion & "|" & ResourceMessages.FrmAbout_Lic_LimitRuns, shown)
        Assert.True(licensing)
    End Sub

    ''' <summary>Key controls of each form, by name; the Options names include both tabs and the custom options list.</summary>
    Private Shared ReadOnly KeyControls As New Dictionary(Of String, String()) From {
        {"frmBegin", {"Label1", "Label2", "Label3", "Label5", "Label11", "Label12", "Label13", "Label15", "RadioButton2", "RadioButton3",
                      "chkProcessSubFolder", "btnBrowse", "btnTarget", "btnCancel", "btnCompress", "rdLow", "rdMedium", "rdHigh", "rdCustom"}},
        {"frmProgress", {"lblSlide", "btnCancel", "btnCompress"}},
        {"frmOptions", {"Label1", "Label2", "Label3", "Label4", "Label5", "rdLow", "rdMedium", "rdHigh", "rdCustom", "txtFileSuffix",
                        "lblExample", "chkToolBarVisible", "chkToolBarStatusVisible", "buttonOK", "buttonCancel", "buttonCustom", "|",
                        "Label21", "Label10", "Label7", "Label8", "Label9", "Label11", "Label14", "Label18", "Label27", "Label28", "Label29"}},
        {"About", {"lblName", "lblVersionText", "lblVersion", "lblPrdLic", "lblLic", "lblLicKey", "lblKey", "lblWarn", "lblCpyright",
                   "btnActivate", "btnLicense", "btnCloseForm"}},
        {"frmTips", {"lblTop", "Label1", "lblTip1", "lblTip2", "lblTip3", "lblTip4", "lblShowMeHelp", "chkStartup", "btnOk"}},
        {"frmShowMessage", {"TxtMessage", "BtnOk"}},
        {"frmShowQuery", {"TxtBox", "BtnYes", "BtnNo"}}}

    ''' <summary>The key controls of form that are hidden, outside the form, or have no English text.</summary>
    Private Shared Function Faults(ByVal form As Form) As IEnumerable(Of String)
        ' Looks up the key controls by type name with "Ext" removed, taking the first key it ends
        ' with, e.g. "frmAboutExt" becomes "frmAbout", which ends with "About".
        Dim names As String() = KeyControls.First(Function(k) form.GetType().Name.Replace("Ext", "").EndsWith(k.Key)).Value
        Dim faulty As New List(Of String)
        ' The client area in screen coordinates; each key control must lie wholly inside it.
        Dim client As Rectangle = form.RectangleToScreen(form.ClientRectangle)
        For Each name As String In names
            ' "|" switches to the second tab before the remaining names are checked, since
            ' controls on a hidden tab page are not visible.
            If name = "|" Then
                Find(Of TabControl)(form, "TabControl1").SelectedIndex = 1
                Application.DoEvents()
                Continue For
            End If
            Dim c As Control = Find(Of Control)(form, name)
            ' The text must be printable ASCII or line breaks, with at least one letter or digit:
            ' "OK" passes, while an empty text or text with accented letters fails.
            If Not c.Visible OrElse Not client.Contains(c.RectangleToScreen(c.ClientRectangle)) OrElse
                   Not System.Text.RegularExpressions.Regex.IsMatch(c.Text, "^[ -~\r\n]*[A-Za-z0-9][ -~\r\n]*$") Then faulty.Add(form.GetType().Name & "." & name & " '" & c.Text & "'")
        Next
        Return faulty
    End Function

    <Theory>
    <InlineData("en-US")>
    <InlineData("fr-FR")>
    Public Sub Forms_OpenWithTheirKeyControlsVisibleAndLabelledInEnglish(ByVal culture As String)
        Thread.CurrentThread.CurrentCulture = New CultureInfo(culture)
        Dim opened As New List(Of String)
        Dim faulty As New List(Of String)
        Dim inspect As Action(Of Form) =
            Sub(f)
                opened.Add(f.GetType().Name)
                faulty.AddRange(Faults(f))
                ' Records whether the logo label on the about form is visible.
                If f.GetType().Name.Contains("About") Then opened.Add("ctrlLogo " & Find(Of ctrlLogo)(f, "Label7").Visible)
                If f.GetType().Name.StartsWith("frmOptions") Then opened.Add("ListOption " & Find(Of TreeView)(f, "TreeView1").Nodes.Count)
                f.Close()
            End Sub
        ' Emptied so that the progress dialog opens with no queued files.
        collFilesToCompress.RemoveAll()

        Driving(Sub()
                    ShowfrmBegin()
                    ShowfrmProgress()
                    ShowfrmOptions()
                    ShowfrmAbout()
                    ShowfrmTips()
                    Messager.ShowInformation("Done", "Compress")
                    Messager.ShowPromptDlg("Go on?", "Ask")
                End Sub, inspect)

        Dim ext As String = If(culture = "en-US", "", "Ext")
        ' Forms in the order the calls open them, with the extra entries each form adds right
        ' after it.
        Assert.Equal({"frmBegin" & ext, "frmProgress" & ext, "frmOptions" & ext, "ListOption 3", If(ext = "", "FrmAbout", "frmAboutExt"),
                      "ctrlLogo True", "frmTips" & ext, "frmShowMessage", "frmShowQuery"}, opened)
        Assert.Empty(faulty)
        Using host As New Form
            ' CompressOptions is hosted on its own form so its tree can be checked outside the
            ' options dialog.
            Dim options As New CompressOptions
            host.Controls.Add(options)
            host.Show()
            Assert.True(options.treeOptions.Visible)
            Assert.Equal(2, options.treeOptions.Nodes.Count)
        End Using
        ' The menu and toolbar pictures: picture/mask pairs for five commands, and the two check box glyphs.
        Using hidden As New frmHidden
            Assert.Equal(10, hidden.ImageList1.Images.Count)
            Assert.Equal(2, frmHidden.chkBxImageList.Images.Count)
        End Using
    End Sub

End Class
