Option Strict On
Imports Extensibility
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Public Class Init

    Public OfficeUI As New OfficeUI
    Public Events As New Events


    Public Sub Start()


        'Initialize the resourcemessages
        ResourceMessages.SetCrypkeyStrings()

        'Initialize the Crypkey variables
        If ckLic.EnableLicensing = True Then
            Dim errinit As Integer
            errinit = ckLic.CkInitialize
            ' Stored so CompressAndSaveAs can show CKGetInitError for this code later; the global
            ' flag becomes True only when CkInitialize returns 0.
            initCrypkeyError = errinit
            If errinit = 0 Then
                CrypKeyLicensing.CkLicense.GlobalinitializaCrypkey = True
            Else
                CrypKeyLicensing.CkLicense.GlobalinitializaCrypkey = False
            End If
        End If

        'Initialize the Clp licensing session that EndLicensing ends at shutdown
        InitializeLicensing()

        ' Licensing setup sits outside this Try, so its exceptions are not shown here. If Create
        ' throws, no application events are registered.
        Try
            'Create the supersized Office user interface
            OfficeUI.Create()

            'Register for Office application events and client events
            'To do this you should always compare against the OfficeApplicationType
            'An incorrect comparison could cause trouble if you have multiple COM addins for Office
            'Each with their own implementation.

            Select Case OfficeUI.OfficeApplicationType
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT
                    Events.RegisterEventsPowerPoint()
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD
                    Events.RegisterEventsWord()
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
                    Events.RegisterEventsOutlook()
            End Select

        Catch Ex As Exception
            Messager.ShowError(Ex.Message, String.Empty)
        End Try

    End Sub

    Public Sub Terminate()

        'Destroy the supersized Office user interface
        OfficeUI.Remove()

        'UnRegister for Office application events and client events
        'To do this you should always compare against the OfficeApplicationType
        'An incorrect comparison could cause trouble if you have multiple COM addins for Office
        'Each with their own implementation.

        Select Case OfficeUI.OfficeApplicationType
            Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT
                ' PowerPoint unregistration depends on IsCalledFromAddin. Word and Outlook always
                ' unregister.
                If Connection.IsCalledFromAddin Then
                    Events.UnRegisterEventsPowerPoint()
                End If
            Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD
                Events.UnRegisterEventsWord()
            Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
                Events.UnRegisterEventsOutlook()
        End Select

        'End the Crypkey session that Start opened
        ckLic.CkEndCrypkey()

        ' Once these are cleared, a later Terminate on this instance throws, and a later Start
        ' only reports an error.
        Me.OfficeUI = Nothing
        Me.Events = Nothing

    End Sub
End Class
