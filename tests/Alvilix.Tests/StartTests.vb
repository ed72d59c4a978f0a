Imports Extensibility
Imports Microsoft.Office.Core
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

''' <summary>
''' The add-in as PowerPoint runs it: connected at startup over an open presentation, its menus and
''' bars clicked, then shut down.
''' </summary>
<Collection("Settings file")>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own PowerPoint and its own
    ''' add-in.
    ''' </summary>
    Private ReadOnly App As New PowerPoint.Application
    Private ReadOnly AddIn As New Connect
    ''' <summary>
    ''' A one-element array with lower bound 1, the shape PowerPoint hands to an add-in. The
    ''' constructor sets element 1 to 1, and the automation test sets it to 3.
    ''' </summary>
    Private ReadOnly Custom As Array = Array.CreateInstance(GetType(Object), {1}, {1})
    Private ReadOnly IniFile As String

    Public Sub New(ByVal fixture As SettingsFileFixture)
        IniFile = fixture.IniFile
        collStandardCompression.Clear()
        ' Opens Sample.ppt read-only, as a titled file and without a window, so the add-in
        ' connects over an open presentation.
        App.Presentations.Open(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sample.ppt"), MsoTriState.msoTrue, MsoTriState.msoFalse, MsoTriState.msoFalse)
        Custom.SetValue(1, 1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes any forms a test left open, walking down because each close removes one from
        ' OpenForms.
        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            Application.OpenForms(i).Close()
        Next
    End Sub

    Private Sub StartUp()
        ' Follows the host's order: OnConnection in startup mode, then OnStartupComplete.
        AddIn.OnConnection(App, ext_ConnectMode.ext_cm_Startup, Nothing, Custom)
        AddIn.OnStartupComplete(Custom)
    End Sub

    <Fact>
    Public Sub Start_BuildsTheMenusAndBars_AndShutdownRemovesThemAndWritesTheSettings()
        StartUp()

        Dim Title As CommandBarPopup = CType(App.CommandBars.ActiveMenuBar.Controls("&" & gsAppTitle), CommandBarPopup)
        ' The add-in's top menu has four entries, and the third is a submenu with three.
        Assert.Equal(4, Title.Controls.Count)
        Assert.Equal(3, CType(Title.Controls(3), CommandBarPopup).Controls.Count)
        ' Searches the whole menu bar, nested menus included, for the control carrying this tag.
        Assert.NotNull(App.CommandBars.ActiveMenuBar.FindControl(, , "Modus.File.SaveMenu", , True))
        Assert.Equal(gsToolBarVisible, App.CommandBars(gsToolBarName).Visible)
        Assert.Equal("Ready.", AddIn.Init.OfficeUI.cmdTBarListStatus.Text)
        Assert.NotNull(clsLicensing)

        ' Changed just before shutdown, so finding it in the file proves the settings were written
        ' during OnBeginShutdown and OnDisconnection.
        gsSuffix = "_closed"
        AddIn.OnBeginShutdown(Custom)
        AddIn.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, Custom)

        ' Once the add-in has removed them, looking the menu and the bar up by name throws
        ' ArgumentException.
        Assert.Throws(Of ArgumentException)(Function() App.CommandBars.ActiveMenuBar.Controls("&" & gsAppTitle))
        Assert.Throws(Of ArgumentException)(Function() App.CommandBars(gsToolBarName))
        Assert.Contains("Suffix=_closed", IO.File.ReadAllText(IniFile))
    End Sub

    <Fact>
    Public Sub EveryMenuAndToolbarButton_EndsAtTheLicenceScreen()
        StartUp()
        Dim UI As OfficeUI = AddIn.Init.OfficeUI

        For Each Button As CommandBarButton In {UI.cmdMenuFileCompressSave, UI.cmdMenuTitleCompressSave, UI.cmdMenuTitleCompressOptions,
                                                UI.cmdMenuTitleAbout, UI.cmdMenuTitleHelpContents, UI.cmdMenuTitleHelpIndex,
                                                UI.cmdMenuTitleHelpRegister, UI.cmdTBarCompressSave, UI.cmdTBarCompressOptions,
                                                UI.cmdTBarAbout, UI.cmdTBarHelp}
            Button.Execute()
            ' SingleOrDefault fails if two welcome forms are open, and the button caption names
            ' the button that didn't reach the screen.
            Dim Shown As Form = Application.OpenForms.OfType(Of Form).SingleOrDefault(Function(f) TypeOf f Is CrypKeyLicensing.frmWelcome)
            Assert.True(Shown IsNot Nothing, Button.Caption)
            ' Closes the form so the next button's check finds only its own.
            Shown.Close()
        Next
    End Sub

    <Fact>
    Public Sub StartedByAutomation_TheAddInStaysDormant()
        Custom.SetValue(3, 1)
        StartUp()

        ' With 3 in the custom array, connecting keeps no PowerPoint reference and adds no menus.
        Assert.Null(AddIn.PowerPointApp)
        Assert.Null(App.CommandBars.ActiveMenuBar.FindControl(, , "Modus.File.SaveMenu", , True))
    End Sub

End Class
