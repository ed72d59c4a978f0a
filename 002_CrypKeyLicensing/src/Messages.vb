' Holds every user-facing text of the licensing screens as read-write properties of one module, so
' forms and wizard pages can fetch a caption or message by name instead of embedding it. Nothing
' here assigns a value, so each property stays Nothing until other code fills it, and that loading
' code has to run before any screen reads the texts. Reading an unfilled property gives Nothing,
' which the & operator treats as an empty string. Because the module is shared program-wide, a
' later assignment changes the text for every reader that comes after it.
Option Strict Off
Option Explicit On

''' <summary>
''' Being a module, its members are implicitly Shared and usable without qualification, so there is
''' exactly one copy of each text and no instance to create.
''' </summary>
Public Module Messages

#Region "ObriRa Licensing Release Version"
    ''' <summary>
    ''' Sits outside the message regions but works the same way: it has no default value and stays
    ''' Nothing until it is set.
    ''' </summary>
    Public Property ReleaseVersion As String
#End Region

#Region "Common Messages"
    ''' <summary>
    ''' The empty parentheses on these auto-implemented properties declare no parameters, so they
    ''' behave exactly like the form without them.
    ''' </summary>
    Public Property Cmn_ToPurchase_SN() As String
    Public Property Cmn_ClikeHere() As String
    Public Property Cmn_ActivateNow() As String
    Public Property Cmn_Exit() As String
    Public Property Cmn_ToContinue() As String
#End Region

#Region "Free Trial Form Text"
    Public Property FrmFT_Text() As String
    Public Property FrmFT_FreeTrial_Expired() As String
#End Region

#Region "License Error Form Text"
    Public Property FrmLE_Text() As String
    Public Property FrmLE_License_Expired() As String
#End Region

#Region "License Form Text"
    Public Property FrmLic_Text() As String
    Public Property FrmLic_Automatic_Reg() As String
    Public Property FrmLic_Automatic() As String
    Public Property FrmLic_Activate_Automatically() As String
    Public Property FrmLic_Manual_Reg() As String
    Public Property FrmLic_SiteKey() As String
    Public Property FrmLic_SiteCode() As String
    Public Property FrmLic_Copy_Clipboard() As String
    Public Property FrmLic_Activate_ObriRa() As String
    Public Property FrmLic_Transfer_License() As String
    Public Property FrmLic_Transfer_In() As String
    Public Property FrmLic_Transfer_Out() As String
    Public Property FrmLic_Transfer_Another() As String
    Public Property FrmLic_Transfer_This() As String
    Public Property FrmLic_Help() As String
    Public Property FrmLic_Close() As String
    Public Property FrmLic_Valid_SiteKey() As String
    Public Property FrmLic_Lic_Status() As String
    Public Property FrmLic_Trans_License() As String
    Public Property FrmLic_Runs_Remain() As String
    Public Property FrmLic_Days_Remain() As String
    Public Property FrmLic_Full() As String
    Public Property FrmLic_Lic_Error() As String
    Public Property FrmLic_Reg_Trans() As String
    Public Property FrmLic_Reg_Trans_Text() As String
    Public Property FrmLic_Trans_Succ() As String
    Public Property FrmLic_Reg_Succ() As String
#End Region

#Region "Welcome Form Text"
    Public Property FrmWC_Text() As String
    Public Property FrmWC_Welcome() As String
    Public Property FrmWC_Enjoy_FreeTrial() As String
    Public Property FrmWC_FreeTrial() As String
    Public Property FrmWC_ToActivate_Now() As String
#End Region

#Region "Wizard Text"
    ''' <summary>
    ''' Most of the texts sit in this region, and no property does any checking, so any string,
    ''' including Nothing, can be assigned.
    ''' </summary>
    Public Property Wiz_Text() As String
    Public Property Wiz_Welcome_Text() As String
    Public Property Wiz_Gather_Info() As String
    Public Property Wiz_Send_Info() As String
    Public Property Wiz_Automatic_Enable() As String
    Public Property Wiz_Press_Next() As String
    Public Property Wiz_Cancel() As String
    Public Property Wiz_Next() As String
    Public Property Wiz_Enter_PrepaidSN() As String
    Public Property Wiz_Serial_Number() As String
    Public Property Wiz_Previous() As String
    Public Property Wiz_Elect_Regs() As String
    Public Property Wiz_Fill_Following() As String
    Public Property Wiz_First_Name() As String
    Public Property Wiz_Last_Name() As String
    Public Property Wiz_Company() As String
    Public Property Wiz_Address() As String
    Public Property Wiz_Add_Address() As String
    Public Property Wiz_City() As String
    Public Property Wiz_Country() As String
    Public Property Wiz_Postal_code() As String
    Public Property Wiz_State() As String
    Public Property Wiz_Email() As String
    Public Property Wiz_Phone() As String
    Public Property Wiz_Fax() As String
    Public Property Wiz_Verify_Email() As String
    Public Property Wiz_Verify_Email_Entered() As String
    Public Property Wiz_Verify_Email_IsCorrect() As String
    Public Property Wiz_Verify_Email_Text() As String
    Public Property Wiz_Yes() As String
    Public Property Wiz_No() As String
    Public Property Wiz_Please_Wait() As String
    Public Property Wiz_Thank_You() As String
    Public Property Wiz_Complete_Request() As String
    Public Property Wiz_Press_Finish() As String
    Public Property Wiz_Finish() As String
    Public Property Wiz_No_SerialNo() As String
    Public Property Wiz_Bad_SerialNo() As String
    Public Property Wiz_Pers_Fld_Empty() As String
    Public Property Wiz_Cancel_Conf() As String
    Public Property Wiz_SLNo_Invalid() As String
    Public Property Wiz_Bad_Email() As String
    ''' <summary>
    ''' Each numbered suffix is a separate property and nothing here links them. Any joining or
    ''' ordering of the pieces is left to the code that reads them, so adding a piece means adding a
    ''' property and updating that reader.
    ''' </summary>
    Public Property Wiz_Connect_Err1() As String
    Public Property Wiz_Connect_Err2() As String
    Public Property Wiz_Connect_Err_WLCome1() As String
    Public Property Wiz_Connect_Err_WLCome2() As String
    Public Property Wiz_Connect_Err_WLCome3() As String
    Public Property Wiz_Connect_Err_WLCome4() As String
    Public Property Wiz_Connect_Err_OutLook1() As String
    Public Property Wiz_Connect_Err_OutLook2() As String
    Public Property Wiz_Connect_Err_OutLook3() As String
    Public Property Wiz_Connect_Err_OutLook4() As String
    Public Property Wiz_Connect_Err_Auto_Email1() As String
    Public Property Wiz_Connect_Err_Auto_Email2() As String
    Public Property Wiz_Connect_Err_Auto_Email3() As String
    ''' <summary>
    ''' The P1, P2 and P3 groups hold five, five and seven pieces, so any reader that walks through
    ''' them in sequence must match those counts.
    ''' </summary>
    Public Property Wiz_Connect_Err_Email_P1_1() As String
    Public Property Wiz_Connect_Err_Email_P1_2() As String
    Public Property Wiz_Connect_Err_Email_P1_3() As String
    Public Property Wiz_Connect_Err_Email_P1_4() As String
    Public Property Wiz_Connect_Err_Email_P1_5() As String
    Public Property Wiz_Connect_Err_Email_P2_1() As String
    Public Property Wiz_Connect_Err_Email_P2_2() As String
    Public Property Wiz_Connect_Err_Email_P2_3() As String
    Public Property Wiz_Connect_Err_Email_P2_4() As String
    Public Property Wiz_Connect_Err_Email_P2_5() As String
    Public Property Wiz_Connect_Err_Email_P3_1() As String
    Public Property Wiz_Connect_Err_Email_P3_2() As String
    Public Property Wiz_Connect_Err_Email_P3_3() As String
    Public Property Wiz_Connect_Err_Email_P3_4() As String
    Public Property Wiz_Connect_Err_Email_P3_5() As String
    Public Property Wiz_Connect_Err_Email_P3_6() As String
    Public Property Wiz_Connect_Err_Email_P3_7() As String
    ''' <summary>
    ''' Thank1 through Thank5 follow the same pattern and have no fallback text, so a piece that was
    ''' never assigned adds nothing when concatenated.
    ''' </summary>
    Public Property Wiz_Connect_Err_Thank1() As String
    Public Property Wiz_Connect_Err_Thank2() As String
    Public Property Wiz_Connect_Err_Thank3() As String
    Public Property Wiz_Connect_Err_Thank4() As String
    Public Property Wiz_Connect_Err_Thank5() As String

#End Region
End Module
