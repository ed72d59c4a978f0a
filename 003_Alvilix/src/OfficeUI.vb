' Builds and tears down the add-in's command-bar interface inside Word or PowerPoint: a status
' toolbar at the bottom with an icon and a text box, a top-level popup menu with a Help submenu,
' an optional item in the popup with Id 30002, and a toolbar at the top. Create reads settings,
' calls Remove so nothing is doubled, then adds each control through AddControl, gives it pictures
' through SetMenuPictures and reports progress through Status. Each control is stored in a
' WithEvents field whose Click handler passes the click on to the same-named method of an actions
' object. MyHost exists to turn a .NET Image into the COM picture type that the buttons accept.
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic
Imports System.IO

Public Class OfficeUI

    ' Class To Manage Menu and Toolbar Controls For MS Office Applications

    ' This file contains the following information:
    '
    '   Segment 1: Object Declarations
    '   Segment 2: Create Top Level Menu and Submenus
    '   Segment 3: Remove Top Level Menu and Submenus
    '   Segment 4: Add Menu and Submenu Item
    '   Segment 5: Changes the status of the Add-in
    '   Segment 6: General Procedures
    '   Segment 7: Main Menu
    '   Segment 8: Button Method



    ' **************************************************************************************************
    '   Segment 1: Object Declarations and Enumerations
    ' **************************************************************************************************

    Public Enum OFFICEAPPTYPE
        ''' <summary>
        ''' Values are implicit, so PPT is 0, WORD is 1 and OUTLOOK is 2; Create and Remove branch
        ''' only on WORD and PPT.
        ''' </summary>
        OFFAPPTYPE_PPT
        OFFAPPTYPE_WORD
        OFFAPPTYPE_OUTLOOK
    End Enum


    ''' <summary>
    ''' Assigning a control to a WithEvents field hooks its Click event to the matching Handles
    ''' method below, so every control built in Create must be stored back into its field or its
    ''' clicks reach no handler.
    ''' </summary>
    Public WithEvents cmdMenuFileCompressSave As CommandBarButton

    Public WithEvents cmdMenuTitleCompressSave As CommandBarButton
    Public WithEvents cmdMenuTitleCompressOptions As CommandBarButton
    Public WithEvents cmdMenuTitleAbout As CommandBarButton

    Public WithEvents cmdMenuTitleHelpContents As CommandBarButton
    Public WithEvents cmdMenuTitleHelpIndex As CommandBarButton
    Public WithEvents cmdMenuTitleHelpRegister As CommandBarButton

    ''' <summary>
    ''' The CommandBars collection of the host application, filled from OfficeApplicationType by
    ''' both Create and Remove and then used by both to add and delete bars.
    ''' </summary>
    Public colCBars As CommandBars
    Public cmdMenuTitle As CommandBarControl
    Public cmdMenuTitleHelp As CommandBarControl

    Public WithEvents cmdTBarCompressSave As CommandBarButton
    Public WithEvents cmdTBarCompressOptions As CommandBarButton
    Public WithEvents cmdTBarAbout As CommandBarButton
    Public WithEvents cmdTBarHelp As CommandBarButton

    Public cmdTBarToolBar As CommandBar
    Public cmdTBarStatus As CommandBar
    Public cmdTBarIcon As CommandBarButton
    ''' <summary>
    ''' The edit box on the status toolbar that Status writes into; it stays Nothing until Create
    ''' has built it.
    ''' </summary>
    Public cmdTBarListStatus As CommandBarComboBox
    Public cmdTBarBanner As CommandBarButton

    ''' <summary>
    ''' Stored as Object, so before any assignment it holds Nothing, which the property converts to
    ''' 0, that is OFFAPPTYPE_PPT.
    ''' </summary>
    Private m_OfficeAppType As Object
    ''' <summary>
    ''' Written to the Tag of the item added to the popup with Id 30002 and searched for by
    ''' FindExistingMenu, so both must keep using this one value.
    ''' </summary>
    Private FileSaveMenuTag As String = "Modus.File.SaveMenu"






    ''' <summary>
    ''' Chooses whose CommandBars Create and Remove work on, so it must be set before either is
    ''' called.
    ''' </summary>
    Property OfficeApplicationType() As OFFICEAPPTYPE

        Get
            Return m_OfficeAppType
        End Get
        Set(ByVal value As OFFICEAPPTYPE)
            m_OfficeAppType = value
        End Set

    End Property


    '**************************************************************************************************
    '   Segment 2: Create Top Level Menu and Submenus
    '**************************************************************************************************

    'Create the Add-in's main menu and toolbar.
    Public Sub Create()

        ' The hidden form is only a holder for ImageList1, whose images are read in pairs of
        ' picture and mask; the Finally block disposes it whether Create succeeds, returns early
        ' or fails.
        Dim frm As New frmHidden

        ' -----------------------------------------------------------
        '   Objects Locales
        ' -----------------------------------------------------------

        Dim cbarMenu As CommandBar
        Dim popMen As CommandBarPopup

        Try
            'Read data from INI files.
            If Not INIRead() Then

                ' Without the INI settings nothing is built; the user is told and Create returns,
                ' with the Finally still disposing the form.
                Messager.ShowInformation(ResourceMessages.OffUI_Crt_RdINI, gsAppTitle)
                Exit Sub

            End If

            'Ver que froma llamó al Add-in
            If Not Connection.IsCalledFromAddin Then Exit Sub

            ' Clears any menus and toolbars left from an earlier run before new ones are added, so
            ' repeated calls do not leave duplicates.
            Remove()

            'Pasos que se siguen dependiendo del tipo de Aplicación Office
            Select Case OfficeApplicationType

                ' Outlook has no branch here, so for that type colCBars keeps whatever value it
                ' held before.
                Case Is = OFFICEAPPTYPE.OFFAPPTYPE_WORD
                    colCBars = CType(Connection.WordApp, Word._Application).CommandBars

                Case Is = OFFICEAPPTYPE.OFFAPPTYPE_PPT
                    colCBars = CType(Connection.PowerPointApp, PowerPoint._Application).CommandBars

            End Select

            ' -----------------------------------------------------------
            '   Crear la barra y la agrega a la colección
            ' -----------------------------------------------------------
            cmdTBarStatus = colCBars.Add(gsToolBarStatusName,
                                              MsoBarPosition.msoBarBottom,
                                              System.Reflection.Missing.Value, True)


            ' -----------------------------------------------------------
            '   Assign values to properties
            ' -----------------------------------------------------------
            With cmdTBarStatus
                ' msoNoProtection leaves the user free to move, dock and customise the bar;
                ' whether it shows follows the global gsToolBarStatusVisible.
                .Protection = MsoBarProtection.msoNoProtection
                .Visible = gsToolBarStatusVisible
            End With


            ' -----------------------------------------------------------
            '    Add Controls to toolbar StrBarStatus
            ' -----------------------------------------------------------
            cmdTBarIcon = CType(AddControl(cmdTBarStatus, cmdTBarIcon,
                                         MsoControlType.msoControlButton,
                                                       MsoButtonStyle.msoButtonIcon, ""), CommandBarButton)

            ' Every call in this file follows one pattern: the third argument is the picture's
            ' list index divided by two plus one, so Images(0)/(1) go with 1, (2)/(3) with 2,
            ' (4)/(5) with 3, (6)/(7) with 4 and (8)/(9) with 5. That number is used only on the
            ' version 9.0 path of SetMenuPictures.
            SetMenuPictures(cmdTBarIcon, frm.ImageList1.Images(0),
                                       frm.ImageList1.Images(1), 1)

            ' The msoControlEdit control is cast to CommandBarComboBox because that interface
            ' carries the Text property Status writes; the final True makes it temporary, as with
            ' every bar and control created here, so Office drops it when the application closes.
            cmdTBarListStatus = CType(cmdTBarStatus.Controls.Add(MsoControlType.msoControlEdit,
                                                  Type.Missing, Type.Missing, Type.Missing, True), CommandBarComboBox)

            With cmdTBarListStatus

                .Caption = gsAppTitle & " " & ResourceMessages.OffUI_Crt_StST

                .Width = 400

            End With


            ' The status bar is built before anything else so these progress messages have
            ' somewhere to appear while the rest is created.
            Status(ResourceMessages.OffUI_Crt_StLd & " " & gsAppTitle & " " & ResourceMessages.OffUI_Crt_StWt)

            ' -----------------------------------------------------------
            '     Menu Begin: Add Top Level Menu Control & Sub-Manu Controls
            '     Get the current menu bar
            ' -----------------------------------------------------------
            Status(ResourceMessages.OffUI_Crt_StCrt & " " & gsAppTitle & " " & ResourceMessages.OffUI_Crt_StMn)

            ' The title menu goes onto whichever menu bar the host has active at this moment; it
            ' is made visible so the new menu can be seen.
            cbarMenu = colCBars.ActiveMenuBar
            cbarMenu.Visible = True


            ' If no popup with Id 30002 is found, popMen is Nothing and the File-menu item is
            ' skipped; the title menu and toolbars are still built.
            popMen = CType(cbarMenu.FindControl(MsoControlType.msoControlPopup,
                             30002), CommandBarPopup)

            ' AndAlso keeps FindExistingMenu from being called with Nothing, and the tag check
            ' stops a second copy of the item being added when one with FileSaveMenuTag is already
            ' there.
            If popMen IsNot Nothing AndAlso Not FindExistingMenu(popMen) Then
                '' -----------------------------------------------------------
                '' First try to find the popup Map File in the File menu
                '' -----------------------------------------------------------

                cmdMenuFileCompressSave = CType(popMen.Controls.Add(MsoControlType.msoControlButton,
                                                           System.Reflection.Missing.Value,
                                                           System.Reflection.Missing.Value, 5, True), CommandBarButton)

                ' The Before argument of 5 above inserts the item at position 5 of that popup.
                ' Unlike controls made through AddControl, its Tag is FileSaveMenuTag rather than
                ' its caption, which is what lets FindExistingMenu recognise it on a later run.
                With cmdMenuFileCompressSave
                    .Style = MsoButtonStyle.msoButtonIconAndCaption
                    .Caption = ResourceMessages.OffUI_Crt_MnFCapSv & " " & gsAppTitle & " " & ResourceMessages.OffUI_Crt_MnFCapCp
                    .Tag = FileSaveMenuTag
                End With

                SetMenuPictures(cmdMenuFileCompressSave, frm.ImageList1.Images(0),
                                                        frm.ImageList1.Images(1), 1)


            End If


            ' -----------------------------------------------------------
            '    Top Level Menu: Title
            ' -----------------------------------------------------------
            cmdMenuTitle = AddControl(cbarMenu, cmdMenuTitle,
                                    MsoControlType.msoControlPopup, MsoButtonStyle.msoButtonAutomatic, "&" & gsAppTitle)


            ' -----------------------------------------------------------
            '     Sub-Menu1: Compress And/Or Save As Menu
            ' -----------------------------------------------------------
            cmdMenuTitleCompressSave = CType(AddControl(cmdMenuTitle, cmdMenuTitleCompressSave,
                                    MsoControlType.msoControlButton, MsoButtonStyle.msoButtonIconAndCaption, ResourceMessages.OffUI_Crt_MnTtlCmpSv, True), CommandBarButton)

            ' The title popup above gets the caption "&" plus gsAppTitle, the same text Remove
            ' later uses to find and delete it; its style is msoButtonAutomatic, which is zero, so
            ' AddControl leaves the popup's style as Office made it.
            SetMenuPictures(cmdMenuTitleCompressSave, frm.ImageList1.Images(0),
                                       frm.ImageList1.Images(1), 1)

            ' BeginGroup draws a separator above an item, so in this menu only Compress and Save
            ' starts a group; in the Help submenu, Contents and Register start groups while Index
            ' does not.
            cmdMenuTitleCompressOptions = CType(AddControl(cmdMenuTitle, cmdMenuTitleCompressOptions,
                                   MsoControlType.msoControlButton, MsoButtonStyle.msoButtonIconAndCaption, ResourceMessages.OffUI_Crt_MnTtlCmpOp, False), CommandBarButton)

            SetMenuPictures(cmdMenuTitleCompressOptions, frm.ImageList1.Images(2),
                           frm.ImageList1.Images(3), 2)


            ' -----------------------------------------------------------
            '     Sub-Menu: Help
            ' -----------------------------------------------------------
            cmdMenuTitleHelp = AddControl(cmdMenuTitle, cmdMenuTitleHelp,
                                                        MsoControlType.msoControlPopup,
                                                            MsoButtonStyle.msoButtonAutomatic, gsAppTitle & " " & ResourceMessages.OffUI_Crt_MnTtlHlp)


            ' -----------------------------------------------------------
            '     Sub-Menu: Help: Contents
            ' -----------------------------------------------------------
            cmdMenuTitleHelpContents = CType(AddControl(cmdMenuTitleHelp, cmdMenuTitleHelpContents,
                                                        MsoControlType.msoControlButton, MsoButtonStyle.msoButtonIconAndCaption, ResourceMessages.OffUI_Crt_MnTtlHCnt, True), CommandBarButton)

            SetMenuPictures(cmdMenuTitleHelpContents, frm.ImageList1.Images(4),
                                       frm.ImageList1.Images(5), 3)

            ' -----------------------------------------------------------
            '     Sub-Menu: Help:Index
            ' -----------------------------------------------------------
            cmdMenuTitleHelpIndex = CType(AddControl(cmdMenuTitleHelp, cmdMenuTitleHelpIndex,
                                                        MsoControlType.msoControlButton, MsoButtonStyle.msoButtonIconAndCaption, ResourceMessages.OffUI_Crt_MnTtlHIdx, False), CommandBarButton)


            ' Index shares the picture pair and index number of Contents, so both show the same
            ' icon.
            SetMenuPictures(cmdMenuTitleHelpIndex, frm.ImageList1.Images(4),
                                       frm.ImageList1.Images(5), 3)

            ' -----------------------------------------------------------
            '     Sub-Menu: Help:Licencing

            cmdMenuTitleHelpRegister = CType(AddControl(cmdMenuTitleHelp, cmdMenuTitleHelpRegister,
                                                        MsoControlType.msoControlButton, MsoButtonStyle.msoButtonIconAndCaption, ResourceMessages.OffUI_Crt_MnTtlHReg, True), CommandBarButton)

            ' Register uses the last pair in the list, Images(8) and (9), with index 5.
            SetMenuPictures(cmdMenuTitleHelpRegister, frm.ImageList1.Images(8),
                                       frm.ImageList1.Images(9), 5)

            ' -----------------------------------------------------------
            '     Sub-Menu: About
            ' -----------------------------------------------------------
            cmdMenuTitleAbout = CType(AddControl(cmdMenuTitle, cmdMenuTitleAbout,
                                        MsoControlType.msoControlButton, MsoButtonStyle.msoButtonIconAndCaption,
                                         ResourceMessages.OffUI_Crt_MnTtlHAbt & gsAppTitle & " " & ResourceMessages.OffUI_Crt_MnTtlHAdd, True), CommandBarButton)

            ' About joins the title menu after the Help submenu, so it appears below Help.
            SetMenuPictures(cmdMenuTitleAbout, frm.ImageList1.Images(6),
                                       frm.ImageList1.Images(7), 4)


            ' ***********************************************************


            ' -----------------------------------------------------------
            '   Crear la barra y la agrega a la colección
            ' -----------------------------------------------------------
            cmdTBarToolBar = colCBars.Add(gsToolBarName,
                                              MsoBarPosition.msoBarTop,
                                              System.Reflection.Missing.Value, True)


            ' -----------------------------------------------------------
            '   Assign values to properties
            ' -----------------------------------------------------------
            With cmdTBarToolBar
                ' The top toolbar is set up like the status bar, with its visibility taken from
                ' gsToolBarVisible.
                .Protection = MsoBarProtection.msoNoProtection
                .Visible = gsToolBarVisible
            End With


            ' -----------------------------------------------------------
            '    Add Controls to toolbar StrBar
            ' -----------------------------------------------------------

            cmdTBarCompressSave = CType(AddControl(cmdTBarToolBar, cmdTBarCompressSave,
                                        MsoControlType.msoControlButton, MsoButtonStyle.msoButtonIconAndCaption,
                                         gsAppTitle, False), CommandBarButton)


            ' On the toolbar the Compress and Save button carries only gsAppTitle as its caption,
            ' unlike the resource caption used for the same action in the menu.
            SetMenuPictures(cmdTBarCompressSave, frm.ImageList1.Images(0),
                                       frm.ImageList1.Images(1), 1)


            cmdTBarCompressOptions = CType(AddControl(cmdTBarToolBar, cmdTBarCompressOptions,
                                                        MsoControlType.msoControlButton, MsoButtonStyle.msoButtonIconAndCaption, ResourceMessages.OffUI_Crt_TBarCmpOp, True), CommandBarButton)


            SetMenuPictures(cmdTBarCompressOptions, frm.ImageList1.Images(2),
                                       frm.ImageList1.Images(3), 2)

            ' -----------------------------------------------------------
            '    Help Contents
            cmdTBarHelp = CType(AddControl(cmdTBarToolBar, cmdTBarHelp,
                                        MsoControlType.msoControlButton, MsoButtonStyle.msoButtonIconAndCaption, ResourceMessages.OffUI_Crt_TBarHlp, False), CommandBarButton)


            SetMenuPictures(cmdTBarHelp, frm.ImageList1.Images(4), frm.ImageList1.Images(5), 3)

            ' -----------------------------------------------------------
            '    About
            cmdTBarAbout = CType(AddControl(cmdTBarToolBar, cmdTBarAbout,
                                        MsoControlType.msoControlButton, MsoButtonStyle.msoButtonIconAndCaption, ResourceMessages.OffUI_Crt_TBarAbt, False), CommandBarButton)


            SetMenuPictures(cmdTBarAbout, frm.ImageList1.Images(6), frm.ImageList1.Images(7), 4)
            ' The button is still created and wired to cmdTBarAbout_Click; only its visibility is
            ' turned off.
            cmdTBarAbout.Visible = False
            'This button works but is not visible because the product is called from the CO Suite

            'Objects are destroyed at the end of the run
            cbarMenu = Nothing

            ' Passing an empty string makes Status show "Ready." once building is done.
            Status("")


        Catch ex As Exception
            ' Controls added before the failure stay in place until the next call to Remove
            ' deletes them.
            Messager.ShowError(ex.Message, gsAppTitle)
        Finally
            frm.Dispose()
        End Try

    End Sub

    '**************************************************************************************************
    '   Segment 3: Remove Top Level Menu and Submenus
    '**************************************************************************************************
    Friend Sub Remove()

        ' -----------------------------------------------------------
        '   Objects
        ' -----------------------------------------------------------
        Dim popMen As CommandBarPopup


        ' Apart from the File-menu item, any step that throws ends Remove at that point, so the
        ' later deletes and INIWrite run only if every earlier control was found.
        Try
            'Pasos que se siguen dependiendo del tipo de Aplicación Office
            Select Case OfficeApplicationType

                ' Only the Word branch tries to remove the item from the popup with Id 30002; for
                ' PowerPoint only the collection is fetched.
                Case Is = OFFICEAPPTYPE.OFFAPPTYPE_WORD


                    colCBars = CType(Connection.WordApp, Word._Application).CommandBars

                    popMen = CType(colCBars.ActiveMenuBar.FindControl(MsoControlType.msoControlPopup,
                                                      30002), CommandBarPopup)

                    ' Controls() looks the item up by caption, so these resources must yield the
                    ' same text as the caption given in Create. If nothing matches, the indexer
                    ' throws and only this delete is skipped.
                    Try
                        popMen.Controls(ResourceMessages.OffUI_Rem_MnuFCnt & " " & gsAppTitle & " " & ResourceMessages.OffUI_Rem_MnuFCmp).Delete(True)
                    Catch ex As Exception
                    End Try

                Case Is = OFFICEAPPTYPE.OFFAPPTYPE_PPT
                    colCBars = CType(Connection.PowerPointApp, PowerPoint._Application).CommandBars

            End Select


            'Delete menu item
            If Connection.IsCalledFromAddin Then
                ' The title menu is looked up by the same caption Create gave it, while the two
                ' toolbars below are deleted through the references Create kept in the fields, not
                ' by name.
                colCBars.ActiveMenuBar.Controls("&" & gsAppTitle).Delete(True)

                cmdTBarToolBar.Delete()
                cmdTBarStatus.Delete()

            End If
            ' DoEvents lets the host process pending window messages so the removed bars disappear
            ' from the screen before settings are written.
            System.Windows.Forms.Application.DoEvents()


            INIWrite()


        Catch ex As Exception

        End Try
    End Sub

    '**************************************************************************************************
    '   Segment 4: Add Sub Menu To Top Level Menu Item
    '**************************************************************************************************

    Private Function AddControl(ByVal cbar As Object,
                                ByVal ctrl As CommandBarControl, ByVal ctrlType As MsoControlType,
                                ByVal ctrlStyle As MsoButtonStyle, ByVal Caption As String,
                                Optional ByVal BeginGroup As Boolean = False,
                                Optional ByVal Before As Object = Nothing) _
                                As CommandBarControl

        ' cbar is late-bound, so it can be a CommandBar or a popup control, both of which expose
        ' Controls; a Before of Nothing appends the new control at the end, anything else is
        ' passed as the insert position.
        If Before Is Nothing Then

            ' The incoming value of ctrl is discarded and replaced by the new control, so callers
            ' must assign the returned control back to their field, which is also what re-hooks
            ' its WithEvents handler.
            ctrl = cbar.Controls.Add(ctrlType, , , , True)

        Else

            ctrl = cbar.Controls.Add(ctrlType, , , Before, True)

        End If

        With ctrl
            ' The style is tested as a Boolean: msoButtonAutomatic is zero and so is skipped,
            ' while any other style is applied.
            If ctrlStyle Then .Style = ctrlStyle

            .BeginGroup = BeginGroup
            .Caption = Caption
            ' Tag and caption share the same text, and DescriptionText appends a fixed word to it;
            ' a caption of "&" plus gsAppTitle gives that same Tag and the description "&" plus
            ' gsAppTitle plus " DescriptionText".
            .Tag = Caption
            .DescriptionText = .Caption & " DescriptionText"
            .Visible = True
            ' An OnAction of the form "!<ProgID>" tells Office to route the click to the COM
            ' add-in registered under that ProgID, loading it if needed.
            .OnAction = "!<Alvilix.Connect>"


        End With

        Return ctrl

    End Function

    '**************************************************************************************************
    '   Segment 5: Changes the status of the Add-in
    '**************************************************************************************************
    Public Sub Status(ByVal sStatusText As String)

        Dim sStatus As String

        ' Errors, for example when cmdTBarListStatus is still Nothing, are swallowed so that a
        ' status update never interrupts its caller.
        Try
            'Ver que froma llamó al Add-in
            If Not Connection.IsCalledFromAddin Then Exit Sub

            ' Status("") shows "Ready.", while any other text, such as the loading message Create
            ' sends, is shown unchanged.
            If sStatusText <> "" Then
                sStatus = sStatusText
            Else
                sStatus = "Ready."
            End If

            With cmdTBarListStatus
                .Text = sStatus
            End With


            ' Create calls Status in the middle of long work on the same thread, so DoEvents lets
            ' the host repaint the text box right away.
            System.Windows.Forms.Application.DoEvents()


        Catch ex As Exception

        End Try

    End Sub

    '**************************************************************************************************
    '   Segment 6: General Procedures
    '**************************************************************************************************

    Private Function SetMenuPictures(ByRef cmdButton As Microsoft.Office.Core.CommandBarButton,
                                     ByVal PicImage As Drawing.Image,
                                     ByVal MaskImage As Drawing.Image,
                                     ByVal image2kIndex As Integer)

        ' -----------------------------------------------------------
        '   ObjectsD
        ' -----------------------------------------------------------

        Dim oHost As MyHost
        ' Declared as a Function with no return type, so it returns Nothing as Object, which
        ' callers ignore; any error is swallowed and the button is left without a picture.
        Dim oPicDialog As stdole.IPictureDisp, oPicMask As stdole.IPictureDisp

        Try

            oHost = New MyHost

            ' When PowerPoint reports the version string "9.0", the picture is set by
            ' MyAPI.clsShowImagesClass from the numeric index alone and both Images are ignored;
            ' any other version converts the two Images directly.
            If CType(Connection.PowerPointApp, PowerPoint._Application).Version.ToString = "9.0" Then
                Dim oShowImages As MyAPI.clsShowImagesClass
                oShowImages = New MyAPI.clsShowImagesClass
                oShowImages.CreatePicButton(cmdButton, CType(image2kIndex, Int16))
            Else
                ' Both images go through MyHost's shared converter because Picture and Mask accept
                ' only the COM IPictureDisp type; the mask tells Office which parts of the picture
                ' are transparent.
                oPicDialog = MyHost.IPictureDisp(PicImage)
                oPicMask = MyHost.IPictureDisp(MaskImage)

                With cmdButton
                    .Picture = oPicDialog
                    .Mask = oPicMask
                End With
            End If

        Catch ex As Exception

        End Try


    End Function


    ''' <summary>
    ''' Returns True as soon as any control in the popup has the tag FileSaveMenuTag, and False when
    ''' none does or the scan fails.
    ''' </summary>
    Public Function FindExistingMenu(ByVal objMenuFile As CommandBarPopup) As Boolean


        Dim intControl As Integer
        Dim bTmp As Boolean        ' Does Control exist
        Dim iCtr As Integer


        Try
            bTmp = False
            ' The count comes from the popup's Controls, while items are read through its
            ' CommandBar's Controls; both collections are indexed from 1.
            intControl = objMenuFile.Controls.Count
            For iCtr = 1 To intControl
                If objMenuFile.CommandBar.Controls(iCtr).Tag = FileSaveMenuTag Then
                    bTmp = True     ' Control exists
                    Exit For
                End If
            Next iCtr

        Catch ex As Exception
            ' Any error while scanning is treated as not found, which would lead Create to add the
            ' item again.
            bTmp = False
        End Try

        FindExistingMenu = bTmp
    End Function

    '**************************************************************************************************
    '   Segment 7: Main Menu
    '**************************************************************************************************
    Public Sub cmdMenuFileCompressSave_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles cmdMenuFileCompressSave.Click
        ' Each handler forwards to the method of the same name in ActionsObriRa.
        ' CancelDefault is passed ByRef so that method can set it.
        Connection.Init.Events.ActionsObriRa.cmdMenuFileCompressSave_Click(Ctrl, CancelDefault)
    End Sub


    ' -----------------------------------------------------------
    '   Top Level Menu: Add-in Title
    ' -----------------------------------------------------------

    Public Sub cmdMenuTitleCompressSave_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles cmdMenuTitleCompressSave.Click
        ' Connection.Init.Events is looked up at click time, so the actions object has to exist by
        ' then or the click raises an error in this handler.
        Connection.Init.Events.ActionsObriRa.cmdMenuTitleCompressSave_Click(Ctrl, CancelDefault)
    End Sub

    Public Sub cmdMenuTitleCompressOptions_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles cmdMenuTitleCompressOptions.Click
        Connection.Init.Events.ActionsObriRa.cmdMenuTitleCompressOptions_Click(Ctrl, CancelDefault)
    End Sub


    Public Sub cmdMenuTitleAbout_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles cmdMenuTitleAbout.Click
        Connection.Init.Events.ActionsObriRa.cmdMenuTitleAbout_Click(Ctrl, CancelDefault)
    End Sub


    ' -----------------------------------------------------------
    '   Submenu: Help
    ' -----------------------------------------------------------
    Public Sub cmdMenuTitleHelpContents_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles cmdMenuTitleHelpContents.Click
        Connection.Init.Events.ActionsObriRa.cmdMenuTitleHelpContents_Click(Ctrl, CancelDefault)
    End Sub

    Public Sub cmdMenuTitleHelpIndex_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles cmdMenuTitleHelpIndex.Click
        Connection.Init.Events.ActionsObriRa.cmdMenuTitleHelpIndex_Click(Ctrl, CancelDefault)
    End Sub
    Public Sub cmdMenuTitleHelpRegister_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles cmdMenuTitleHelpRegister.Click
        Connection.Init.Events.ActionsObriRa.cmdMenuTitleHelpRegister_Click(Ctrl, CancelDefault)
    End Sub

    '************************************************************************
    '   Segment 8: Button Method
    '************************************************************************
    Public Sub cmdTBarCompressSave_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles cmdTBarCompressSave.Click
        ' The toolbar handlers pass clicks on in the same way; the menu and toolbar copies of an
        ' action each reach their own method in ActionsObriRa.
        Connection.Init.Events.ActionsObriRa.cmdTBarCompressSave_Click(Ctrl, CancelDefault)
    End Sub
    Public Sub cmdTBarCompressOptions_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles cmdTBarCompressOptions.Click
        Connection.Init.Events.ActionsObriRa.cmdTBarCompressOptions_Click(Ctrl, CancelDefault)
    End Sub
    ''' <summary>
    ''' Still wired to the button even though Create hides it.
    ''' </summary>
    Public Sub cmdTBarAbout_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles cmdTBarAbout.Click
        Connection.Init.Events.ActionsObriRa.cmdTBarAbout_Click(Ctrl, CancelDefault)
    End Sub

    Public Sub cmdTBarHelp_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles cmdTBarHelp.Click
        Connection.Init.Events.ActionsObriRa.cmdTBarHelp_Click(Ctrl, CancelDefault)
    End Sub


End Class

'Hosting Control

Public Class MyHost
    Inherits AxHost

    ''' <summary>
    ''' AxHost's constructor requires a class id string; SetMenuPictures creates a MyHost but does
    ''' its conversion through the shared function below.
    ''' </summary>
    Sub New()
        MyBase.New("59EE46BA-677D-4d20-BF10-8D8067CB8B33")
    End Sub

    ''' <summary>
    ''' AxHost.GetIPictureDispFromPicture is Protected Shared, so only a subclass can call it; this
    ''' public wrapper makes it available to OfficeUI and casts the result to the stdole interface
    ''' that the Picture and Mask properties take.
    ''' </summary>
    Public Shared Function IPictureDisp(ByVal Image As Image) As stdole.IPictureDisp
        Return CType(AxHost.GetIPictureDispFromPicture(Image), stdole.IPictureDisp)
    End Function
End Class
