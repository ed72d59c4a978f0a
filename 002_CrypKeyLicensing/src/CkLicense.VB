Imports System.Runtime.InteropServices

Public Class CkLicense

    Public EnableLicensing As Boolean = True
    Public Shared GlobalinitializaCrypkey As Boolean = False
    'initialize crypkey

    Public Function CkInitialize() As Integer
        CkInitialize = 0
        If GlobalinitializaCrypkey = False Then
            CkInitialize = ck.InitCrypKey(LicenseFile, MasterKey, UserKey, 0, 300)
            If CkInitialize = 0 Then
                GlobalinitializaCrypkey = True
            End If
        End If


    End Function

    'initiate serial number validation

    Public Function CkGetAuthorization() As Integer
        CkGetAuthorization = -1
        If GlobalinitializaCrypkey = True Then
            CkGetAuthorization = ck.GetAuthorization2(1)
        End If
    End Function

    'Casper wizard functions

    Public Overloads Function CkCasperWizard(ByVal sSiteCode As String) As Boolean
        Try
            'variable declarations
            Dim res As Integer
            Dim ck As CrypKey.CrypKeyNET2
            Dim cw As CasperWizardNET.CasperWizard
            Dim InitParams As CasperWizardNET.CasperFieldDefaults
            Dim Field As CasperWizardNET.CasperInputItem
            Dim purchase As CasperWizardNET.CasperPurchase
            Dim Info As CasperWizardNET.CasperStrings
            Dim CasperOpt As CasperWizardNET.CasperOptions2
            Dim PersonalBits As CasperWizardNET.CasperPersonalRequiredBits

            If GlobalinitializaCrypkey = True Then

                'dimension object variables
                cw = New CasperWizardNET.CasperWizard
                purchase = New CasperWizardNET.CasperPurchase
                CasperOpt = New CasperWizardNET.CasperOptions2
                Info = New CasperWizardNET.CasperStrings
                InitParams = New CasperWizardNET.CasperFieldDefaults
                Field = New CasperWizardNET.CasperInputItem
                PersonalBits = New CasperWizardNET.CasperPersonalRequiredBits

                ck = New CrypKey.CrypKeyNET2

                'initiate CasperWizard
                res = cw.Initialize(LicenseDirectory & "\casper.dll")

                'set up purchase options
                purchase.strCurrency = "US Dollars"
                purchase.strURL = "http://licensing.example/register"
                purchase.strEmailAddress = "register@licensing.example"
                purchase.strEmailSubject = "Registration Request"

                CasperOpt.bAcceptCreditCard = False
                CasperOpt.bAcceptSerialNumber = True
                InitParams.strCustomInput(0)
                CasperOpt.bSkipPurchaseSummary = False
                CasperOpt.nFlags = CType(1, CasperWizardNET.CWFlagsEnum)
                'Removing all the previous product added from the list of products
                'in the store database
                cw.ClearProducts()

                'update product information
                res = cw.AddProduct(sSiteCode, "ObriRa", "ObriRa Addin For MS PowerPoint", "$50.00")
                'update userfield short titles and prompts
                res = cw.SetInputItems(Field, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

                'Next, Cancel, Text Message
                Info.strSetting(CType(4, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Next)
                Info.strSetting(CType(3, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Cancel)
                Info.strSetting(CType(21, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Text)

                'Welcome Text
                Info.strSetting(CType(23, CasperWizardNET.CWStringIDsEnum), String.Concat(Messages.Wiz_Welcome_Text, _
                vbCrLf & vbCrLf & "  -  " & Messages.Wiz_Gather_Info, _
                vbCrLf & vbCrLf & "  -  ", Messages.Wiz_Send_Info, _
                vbCrLf & vbCrLf & "  -  ", Messages.Wiz_Automatic_Enable, _
                vbCrLf & vbCrLf, Messages.Wiz_Press_Next))

                'Enter Serial Number
                Info.strSetting(CType(33, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Serial_Number)
                Info.strSetting(CType(31, CasperWizardNET.CWStringIDsEnum), _
                Messages.Wiz_Enter_PrepaidSN)

                'Elect Category, Help
                Info.strSetting(CType(2, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Elect_Regs)

                'Previous
                Info.strSetting(CType(5, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Previous)

                'Enter Bits
                Info.strSetting(CType(51, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Fill_Following)

                'Personal Info

                Info.strSetting(CType(52, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_First_Name)
                Info.strSetting(CType(55, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Address)
                Info.strSetting(CType(56, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Add_Address)
                Info.strSetting(CType(57, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_City)
                Info.strSetting(CType(54, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Company)
                Info.strSetting(CType(60, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Country)
                Info.strSetting(CType(63, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Email)
                Info.strSetting(CType(62, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Fax)
                Info.strSetting(CType(53, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Last_Name)
                Info.strSetting(CType(61, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Phone)
                Info.strSetting(CType(59, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Postal_code)
                Info.strSetting(CType(58, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_State)
                Info.strSetting(CType(64, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Pers_Fld_Empty)

                'Serial Number
                Info.strSetting(CType(35, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_No_SerialNo)

                'Verify Email Input
                Info.strSetting(CType(20, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Verify_Email_IsCorrect)
                Info.strSetting(CType(19, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Verify_Email_Entered)
                Info.strSetting(CType(18, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Verify_Email)
                Info.strSetting(CType(17, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Verify_Email_Text)

                'Yes, No
                Info.strSetting(CType(6, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Yes)
                Info.strSetting(CType(7, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_No)

                Info.strSetting(CType(71, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Bad_SerialNo)

                'Finish, Complete Text
                Info.strSetting(CType(9, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Finish)
                Info.strSetting(CType(92, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Complete_Request & _
                vbCrLf & vbCrLf & Messages.Wiz_Press_Finish)

                'Processing Transaction
                Info.strSetting(CType(70, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Please_Wait)
                Info.strSetting(CType(12, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Cancel_Conf)

                'strings to do with email errors and problems

                Info.strSetting(CType(37, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Bad_Email)
                Info.strSetting(CType(72, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Connect_Err1 & _
                vbCrLf & vbCrLf & Messages.Wiz_Connect_Err2)
                Info.strSetting(CType(75, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Connect_Err_WLCome1 & _
                vbCrLf & vbCrLf & Messages.Wiz_Connect_Err_WLCome2)
                Info.strSetting(CType(76, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Connect_Err_WLCome4)
                Info.strSetting(CType(77, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Connect_Err_WLCome3)
                Info.strSetting(CType(84, CasperWizardNET.CWStringIDsEnum), String.Concat(Messages.Wiz_Connect_Err_OutLook1, _
                vbCrLf & vbCrLf & Messages.Wiz_Connect_Err_OutLook2, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_OutLook3, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_OutLook4))
                Info.strSetting(CType(78, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Connect_Err_Auto_Email1)
                Info.strSetting(CType(79, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Connect_Err_Auto_Email2)
                Info.strSetting(CType(80, CasperWizardNET.CWStringIDsEnum), Messages.Wiz_Connect_Err_Auto_Email3)
                Info.strSetting(CType(85, CasperWizardNET.CWStringIDsEnum), String.Concat(Messages.Wiz_Connect_Err_Email_P1_1, _
                vbCrLf & vbCrLf & Messages.Wiz_Connect_Err_Email_P1_2, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Email_P1_3, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Email_P1_4, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Email_P1_5))
                Info.strSetting(CType(86, CasperWizardNET.CWStringIDsEnum), String.Concat(Messages.Wiz_Connect_Err_Email_P2_1, _
                vbCrLf & vbCrLf & Messages.Wiz_Connect_Err_Email_P2_2, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Email_P2_3, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Email_P2_4, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Email_P2_5))
                Info.strSetting(CType(87, CasperWizardNET.CWStringIDsEnum), String.Concat(Messages.Wiz_Connect_Err_Email_P3_1, _
                vbCrLf & vbCrLf & Messages.Wiz_Connect_Err_Email_P3_2, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Email_P3_3, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Email_P3_4, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Email_P3_5, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Email_P3_6, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Email_P3_7))

                Info.strSetting(CType(91, CasperWizardNET.CWStringIDsEnum), String.Concat(Messages.Wiz_Connect_Err_Thank1, _
                vbCrLf & vbCrLf & Messages.Wiz_Connect_Err_Thank2, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Thank3, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Thank4, _
                vbCrLf & vbCrLf, Messages.Wiz_Connect_Err_Thank5))

                'Update Personal Bits
                PersonalBits.AdditionalAddress = 0
                PersonalBits.Address = 0
                PersonalBits.City = 0
                PersonalBits.Company = 0
                PersonalBits.Country = 0
                PersonalBits.Fax = 0
                PersonalBits.FirstName = 0
                PersonalBits.LastName = 0
                PersonalBits.Phone = 0
                PersonalBits.PostalCode = 0
                PersonalBits.State = 0
                cw.CasperSetPersonalRequiredBits(PersonalBits)


                'Set Strings
                res = cw.SetStrings(Info)
                'set input field defaults
                res = cw.SetFieldDefaults(InitParams)
                'Casper Wizard
                res = cw.Wizard3(0, purchase, CasperOpt, True, True)

                Select Case (res)
                    Case 2
                        ckerr = CkSaveSiteKey(purchase.strSiteKey)
                        If (ckerr = 0) Then
                            ckerr = Me.CkGetAuthorization
                            Return True
                        End If
                        Return True
                    Case -10004, -10061
                        MsgBox(Messages.Wiz_SLNo_Invalid)
                        Return False
                    Case Else
                        Return True
                End Select

            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    'function to obtain oem code
    Public Function CkGetSiteCode() As String

        If CkGetAuthorization() = 0 Then
            Dim res As Integer = ck.GetSiteCode2
            If res = 0 Then
                Return ck.GetSiteCode2
            Else
                Return ck.ExplainErr(CType(2, CrypKey.CrypKeyNET2.CKExplainEnum), res)
            End If
        End If
    End Function


    'function to save site key
    Public Function CkSaveSiteKey(ByVal sSiteKey As String) As Integer
        Try
            Return ck.SaveSiteKey(sSiteKey)
        Catch ex As Exception
        End Try
    End Function

    Public Function CkEndCrypkey() As Boolean

        Try
            ck.EndCrypKey()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    'Function to avail free trial days
    Public Function CkFreeTrial(ByVal sVersion As String) As Integer
        Dim res As Integer = 1
        Try
            sVersion = sVersion.Replace(".", "")
            Dim ver As Integer = Convert.ToInt32(sVersion)
            If GlobalinitializaCrypkey = True Then
                res = ck.ReadyToTryDays(CInt(oplevel), 14, ver, 1)
            End If
            Return res
        Catch ex As Exception
            Return res
        End Try
    End Function


    'Functions to transfer licences

    Public Function CkTransferIn(ByVal sDir As String) As Integer
        Dim res As Integer = 0
        Try
            res = Convert.ToInt32(ck.TransferIn(sDir))
            If res > 0 Then
                res = Convert.ToInt32(CkGetAuthorization())
            End If
            Return res
        Catch ex As Exception
            Return res
        End Try
    End Function

    Public Function CkTransferOut(ByVal sDir As String) As Integer
        Dim res As Integer = -1
        Try
            res = Convert.ToInt32(ck.TransferOut(sDir))
            If res > 0 Then
                res = Convert.ToInt32(CkGetAuthorization())
            End If
            Return res
        Catch ex As Exception
            Return res
        End Try
    End Function

    Public Function CkRegisterTransfer(ByVal sDir As String) As Integer
        Dim res As Integer = 0
        Try
            res = Convert.ToInt32(ck.RegisterTransfer(sDir))
            If res > 0 Then
                res = Convert.ToInt32(CkGetAuthorization())
            End If
            Return res
        Catch ex As Exception
            Return res
        End Try
    End Function

    ' test's free trial
    Public Function CKCheckFreeTrial() As Boolean
        If ck.Get1RestInfo(CType(2, CrypKey.CrypKeyNET2.CKWhichEnum)) = 7 Then
            Return True
        Else
            Return False
        End If
    End Function

    ' retrieve remaining days
    Public Function CKRemainingDaysOrRuns() As Long
        Return ck.Get1RestInfo(CType(2, CrypKey.CrypKeyNET2.CKWhichEnum)) - ck.Get1RestInfo(CType(3, CrypKey.CrypKeyNET2.CKWhichEnum))
    End Function

    ' retrieve license type
    Public Function CKLicenseType() As Integer
        CKLicenseType = ck.Get1RestInfo(CType(1, CrypKey.CrypKeyNET2.CKWhichEnum))
    End Function

    ' retrieve number of days allowed for this license
    Public Function CKNoOfDaysAllowed() As Integer
        CKNoOfDaysAllowed = ck.Get1RestInfo(CType(2, CrypKey.CrypKeyNET2.CKWhichEnum))
    End Function

    'retrieve initialization error

    Public Function CKGetInitError(ByVal ierr As Integer) As String
        CKGetInitError = ck.ExplainErr(CType(8, CrypKey.CrypKeyNET2.CKExplainEnum), ierr)
    End Function

End Class
