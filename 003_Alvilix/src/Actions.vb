' Gates each add-in command behind the CrypKeyLicensing checks before it opens its form.
' CompressAndSaveAs, Options, Help and AboutBox all follow one pattern. When ckLic.EnableLicensing
' is False, the command runs directly. Otherwise the command needs the GlobalinitializaCrypkey
' flag, and then it branches on CkGetAuthorization: the command runs only for 0, and any other
' result opens a free-trial, expired or welcome form instead. Init.Start must run first, because
' it sets that flag and initCrypkeyError. Help can end in AboutBox, which repeats the whole check.
Option Strict On
Imports System.Windows.Forms
Imports Microsoft.Office
Module Actions

    ''' <summary>
    ''' Shared licensing object. Every command reads EnableLicensing and CkGetAuthorization from
    ''' this one instance, and Init.Start and Terminate use it to begin and end the session.
    ''' </summary>
    Public ckLic As New CrypKeyLicensing.CkLicense

    Friend Sub CompressAndSaveAs()

        ' Any exception is shown in a message box and the cursor is reset.
        Try
            If ckLic.EnableLicensing = True Then
                ' GlobalinitializaCrypkey is True only when Init.Start got 0 from CkInitialize;
                ' otherwise the code Init.Start stored in initCrypkeyError is turned into the
                ' message shown below.
                If CrypKeyLicensing.CkLicense.GlobalinitializaCrypkey = True Then
                    ' A result of -10 opens the free-trial form when CKCheckFreeTrial is true and
                    ' the expired form otherwise, -11 opens the expired form, and any other
                    ' non-zero value opens the welcome form; in none of these cases does the
                    ' command itself run.
                    If ckLic.CkGetAuthorization = 0 Then
                        ' DoEvents lets the wait cursor paint before ShowfrmBegin blocks in
                        ' ShowDialog, and the default cursor comes back only after the dialog
                        ' closes.
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        System.Windows.Forms.Application.DoEvents()
                        ShowfrmBegin()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.Application.DoEvents()
                    ElseIf ckLic.CkGetAuthorization = -10 Then
                        If ckLic.CKCheckFreeTrial Then
                            Dim frmFree As New CrypKeyLicensing.frmFreeTrial

                            ' Show is modeless, so the licence form stays open while this sub
                            ' returns at once.
                            frmFree.Show()
                        Else
                            Dim frmLic As New CrypKeyLicensing.frmLicenseExpired

                            frmLic.Show()
                        End If
                    ElseIf ckLic.CkGetAuthorization = -11 Then
                        Dim frmLic As New CrypKeyLicensing.frmLicenseExpired

                        frmLic.Show()
                    Else
                        Dim frmWel As New CrypKeyLicensing.frmWelcome

                        frmWel.Show()
                    End If
                Else
                    'If you re not initializated display error message
                    MsgBox(ckLic.CKGetInitError(initCrypkeyError))
                    Exit Sub
                End If
            Else
                ' With licensing disabled, the command runs with the same cursor handling as the
                ' authorized path.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                System.Windows.Forms.Application.DoEvents()
                ShowfrmBegin()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                System.Windows.Forms.Application.DoEvents()
            End If
            
            
        Catch ex As Exception
            ' Restores the cursor, which the Try block may have left as WaitCursor if ShowfrmBegin
            ' threw.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Friend Sub Options()

        Try

            If ckLic.EnableLicensing = True Then
                If CrypKeyLicensing.CkLicense.GlobalinitializaCrypkey = True Then
                    If ckLic.CkGetAuthorization = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        System.Windows.Forms.Application.DoEvents()
                        ' Must be set before ShowfrmOptions, because that call creates the dialog
                        ' and shows it modally; the unlicensed path below repeats the same
                        ' assignment.
                        objCurrStandardCompression.ShowCustomTabOnly = False
                        ShowfrmOptions()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.Application.DoEvents()
                    ElseIf ckLic.CkGetAuthorization = -10 Then
                        If ckLic.CKCheckFreeTrial Then
                            Dim frmFree As New CrypKeyLicensing.frmFreeTrial

                            frmFree.Show()
                        Else
                            Dim frmLic As New CrypKeyLicensing.frmLicenseExpired

                            frmLic.Show()
                        End If
                    ElseIf ckLic.CkGetAuthorization = -11 Then
                        Dim frmLic As New CrypKeyLicensing.frmLicenseExpired

                        frmLic.Show()
                    Else
                        Dim frmWel As New CrypKeyLicensing.frmWelcome

                        frmWel.Show()
                    End If
                Else
                    ' Unlike CompressAndSaveAs, an uninitialized session ends here without any
                    ' message.
                    Exit Sub
                End If
            Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                System.Windows.Forms.Application.DoEvents()
                objCurrStandardCompression.ShowCustomTabOnly = False
                ShowfrmOptions()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                System.Windows.Forms.Application.DoEvents()
            End If


        Catch ex As Exception
            ' Resets the cursor in case ShowfrmOptions threw while the wait cursor was showing.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' objButton must be a CommandBarButton carrying one of the Tags below. A null button or a
    ''' failed cast is reported by the Catch.
    ''' </summary>
    Friend Sub Help(ByRef objButton As Microsoft.Office.Core.CommandBarButton)

        Try
            If ckLic.EnableLicensing = True Then
                If CrypKeyLicensing.CkLicense.GlobalinitializaCrypkey = True Then
                    If ckLic.CkGetAuthorization = 0 Then
                        ' The first Case that matches the Tag wins, and each Case accepts both a
                        ' literal caption and a resource string; a Tag that matches none does
                        ' nothing. For example, Tag "&Index..." calls gWinHelp.ShowIndex.
                        Select Case (CType(objButton, Microsoft.Office.Core._CommandBarButton)).Tag
                            Case "&Contents...", "Help", ResourceMessages.OffUI_Crt_TBarHlp, ResourceMessages.OffUI_Crt_MnTtlHCnt
                                gWinHelp.ShowContents()
                            Case "&Index...", ResourceMessages.OffUI_Crt_MnTtlHIdx
                                gWinHelp.ShowIndex()
                            Case "&Register a License...", ResourceMessages.OffUI_Crt_MnTtlHReg
                                ' AboutBox runs the full licence check again before it calls
                                ' ShowfrmAbout.
                                AboutBox()
                        End Select
                    ElseIf ckLic.CkGetAuthorization = -10 Then
                        If ckLic.CKCheckFreeTrial Then
                            Dim frmFree As New CrypKeyLicensing.frmFreeTrial

                            frmFree.Show()
                        Else
                            Dim frmLic As New CrypKeyLicensing.frmLicenseExpired

                            frmLic.Show()
                        End If
                    ElseIf ckLic.CkGetAuthorization = -11 Then
                        Dim frmLic As New CrypKeyLicensing.frmLicenseExpired

                        frmLic.Show()
                    Else
                        Dim frmWel As New CrypKeyLicensing.frmWelcome

                        frmWel.Show()
                    End If
                Else
                    ' Exits silently, as Options does.
                    Exit Sub
                End If
            Else
                Select Case (CType(objButton, Microsoft.Office.Core._CommandBarButton)).Tag
                    Case "&Contents...", "Help", ResourceMessages.OffUI_Crt_TBarHlp, ResourceMessages.OffUI_Crt_MnTtlHCnt
                        gWinHelp.ShowContents()
                    Case "&Index...", ResourceMessages.OffUI_Crt_MnTtlHIdx
                        gWinHelp.ShowIndex()
                    Case "&Register a License...", ResourceMessages.OffUI_Crt_MnTtlHReg
                        AboutBox()
                End Select
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same licence gate as the other commands; only the final step differs, where ShowfrmAbout
    ''' picks the standard or extended about form.
    ''' </summary>
    Friend Sub AboutBox()

        Try
            If ckLic.EnableLicensing = True Then
                If CrypKeyLicensing.CkLicense.GlobalinitializaCrypkey = True Then
                    If ckLic.CkGetAuthorization = 0 Then
                        ShowfrmAbout()
                    ElseIf ckLic.CkGetAuthorization = -10 Then
                        If ckLic.CKCheckFreeTrial Then
                            Dim frmFree As New CrypKeyLicensing.frmFreeTrial

                            frmFree.Show()
                        Else
                            Dim frmLic As New CrypKeyLicensing.frmLicenseExpired

                            frmLic.Show()
                        End If
                    ElseIf ckLic.CkGetAuthorization = -11 Then
                        Dim frmLic As New CrypKeyLicensing.frmLicenseExpired

                        frmLic.Show()
                    Else
                        Dim frmWel As New CrypKeyLicensing.frmWelcome

                        frmWel.Show()
                    End If
                Else
                    Exit Sub
                End If
            Else
                ShowfrmAbout()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Module
