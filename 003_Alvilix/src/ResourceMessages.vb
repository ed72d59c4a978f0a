' Serves the program's user-visible texts from string tables embedded in the running assembly,
' with the table chosen once from the user's current culture. One instance is created lazily on
' the first lookup. Its constructor tries the full culture name first, then the first two letters,
' then English, and falls back to English on any exception. While doing so it also changes the
' cultures of the thread that made that first request. Every public accessor, and
' SetCrypkeyStrings, goes through GetMessage, which reads one key from that instance's resource
' manager. SetCrypkeyStrings copies a batch of these texts into the shared Messages members of the
' imported namespace, so that code shows the same language.
Imports CrypKeyLicensing

''' <summary>
''' The constructor is private and all public members are shared, so outside code never holds an
''' instance. The single instance sits in mResMessages and is reached only through
''' GetResourceMessages, which builds it on first use.
''' </summary>
Public Class ResourceMessages

#Region " Class Data "

    ''' <summary>
    ''' Stays Nothing until the first text is requested. After that it is never reassigned, so the
    ''' table picked at that moment stays in use for the rest of the process, even if the culture
    ''' changes later.
    ''' </summary>
    Private Shared mResMessages As ResourceMessages

    ''' <summary>
    ''' The resource manager for the chosen table; its base name is the fixed prefix plus a language
    ''' code. Every path through the constructor's Try and its Catch assigns it, so GetMessage
    ''' dereferences it without a Nothing check.
    ''' </summary>
    Private resourceMgr As System.Resources.ResourceManager = Nothing
    ''' <summary>
    ''' Holds the culture read when the instance was built. Within this class it only supplies the
    ''' language code for the table name, and nothing here refreshes it afterwards.
    ''' </summary>
    Private culInfo As System.Globalization.CultureInfo

#End Region

#Region " Constructors & Destructors "

    ''' <summary>
    ''' Picks a table in up to three steps and sets the current thread's cultures to match. Example
    ''' with only French and English tables embedded and a culture of "fr-CA": the first manifest
    ''' test fails for the "fr-CA" name, the second finds the "fr" table, the manager gets the base
    ''' name ending in ".fr", and both thread cultures become fr-CA.
    ''' </summary>
    Private Sub New()
        MyBase.New()

        Dim threadCulture As System.Globalization.CultureInfo = Nothing
        Dim resourceManifestName As String
        ' The choice rests on CurrentCulture, the formatting culture, and not on CurrentUICulture.
        ' A user whose display language is English but whose regional format is German therefore
        ' gets the German table.
        culInfo = System.Globalization.CultureInfo.CurrentCulture
        ' ToString returns the culture name, such as "de-CH" or "en-US". For the invariant culture
        ' it returns an empty string: the first manifest test then fails, and the two-letter
        ' Substring below throws, which sends control to the Catch and the English table.
        Dim languageCode As String = culInfo.ToString()
        ' For "de-CH" this gives "Alvilix.de-CH.resources", the name the embedded table must carry
        ' in this assembly.
        resourceManifestName = "Alvilix." + languageCode + ".resources"

        ' Everything from the manifest tests to the culture changes is inside the Try. Any
        ' exception here therefore ends with the English table instead of escaping to whichever
        ' accessor was called first.
        Try
            ' see if the specified culture resource file exists in the assembly and if so load it
            If System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceInfo(resourceManifestName) IsNot Nothing Then
                resourceManifestName = languageCode + ".resources"
                ' The language is encoded in the base name, so the manager finds the table as the
                ' neutral resource "Alvilix.de-CH.resources" in this assembly. It does not rely on
                ' satellite-assembly lookup for the chosen culture. The tables must be embedded in
                ' the same assembly as this class, because the lookup uses GetExecutingAssembly.
                resourceMgr = New System.Resources.ResourceManager("Alvilix." + languageCode, System.Reflection.Assembly.GetExecutingAssembly)
                ' Setting both cultures affects only the thread that triggered construction; other
                ' threads keep their own. Their lookups still land on this language, because the
                ' language is part of the manager's base name and not only of the thread culture.
                threadCulture = New System.Globalization.CultureInfo(languageCode)
                System.Threading.Thread.CurrentThread.CurrentCulture = threadCulture
                System.Threading.Thread.CurrentThread.CurrentUICulture = threadCulture
            Else
                ' otherwise load the default resource file which is set in the language neutral DLL, 
                ' English in our example

                ' if resource not found try the language part without appended sub-culture part, 
                ' otherwise e.g. languageCode = de-CH this would not find de
                Dim strLanguageCode2char As String = languageCode.Substring(0, 2)
                ' For "de-CH" this gives "Alvilix.de.resources". A Swiss German user therefore gets
                ' the German table when no table for "de-CH" is embedded.
                resourceManifestName = "Alvilix." + strLanguageCode2char + ".resources"
                ' The two-letter code is the first two characters of the full name, so "de-CH"
                ' gives "de" and "pt-BR" gives "pt". A name with no region, such as "de", reaches
                ' this test only after its own table already failed the first test, so this test
                ' fails too and English is used.
                If System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceInfo(resourceManifestName) IsNot Nothing Then
                    ' The table is the two-letter one ("Alvilix.de"), but the thread culture set
                    ' below is still the full name ("de-CH"). Formatting follows the user's region
                    ' while the texts come from the language table.
                    resourceMgr = New System.Resources.ResourceManager("Alvilix." + strLanguageCode2char, System.Reflection.Assembly.GetExecutingAssembly)
                    threadCulture = New System.Globalization.CultureInfo(languageCode)
                    System.Threading.Thread.CurrentThread.CurrentCulture = threadCulture
                    System.Threading.Thread.CurrentThread.CurrentUICulture = threadCulture
                Else
                    ' nothing found try media culture fall back, here English
                    resourceManifestName = "Alvilix.en.resources"
                    ' The English table is not tested for existence. The ResourceManager
                    ' constructor does not load anything, so a missing "Alvilix.en.resources" shows
                    ' up only at the first GetString, as an exception from the resource manager.
                    resourceMgr = New System.Resources.ResourceManager("Alvilix.en", System.Reflection.Assembly.GetExecutingAssembly)
                    ' Only the UI culture changes on this path. A user on "fr-FR" with no French
                    ' table therefore sees English texts while dates and numbers keep the French
                    ' format.
                    threadCulture = New System.Globalization.CultureInfo("en-US")         ' or use en-CA depending on your sources
                    System.Threading.Thread.CurrentThread.CurrentUICulture = threadCulture
                End If
            End If
        Catch ex As System.Exception

            ' any error go back to the default
            resourceMgr = New System.Resources.ResourceManager("Alvilix.en", System.Reflection.Assembly.GetExecutingAssembly)
            ' The Catch also replaces a manager already created inside the Try, for example when
            ' the CultureInfo constructor after it throws. Like the English branch, it leaves
            ' CurrentCulture unchanged.
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")      ' or use en-CA depending on your sources

        End Try

    End Sub

#End Region

#Region " Class Routines "

    ''' <summary>
    ''' Returns the one instance, creating it on the first call. Because construction reads the
    ''' culture and sets thread cultures, the first accessor call anywhere in the program fixes the
    ''' language and changes the calling thread's culture as a side effect.
    ''' </summary>
    Private Shared Function GetResourceMessages() As ResourceMessages
        If (mResMessages Is Nothing) Then
            mResMessages = New ResourceMessages
        End If

        Return mResMessages
    End Function

    ''' <summary>
    ''' Reads one key from the chosen table, using the calling thread's CurrentUICulture. Unless a
    ''' satellite assembly holds a culture-specific variant of the chosen base name, the lookup
    ''' falls back to the neutral embedded table, so the language stays the chosen one. A key absent
    ''' from the table gives Nothing, not an exception. A table that is not embedded at all raises
    ''' MissingManifestResourceException here.
    ''' </summary>
    Private Shared Function GetMessage(ByVal sVar As String) As String
        Dim res_messages_obj As ResourceMessages = GetResourceMessages()

        ' Keys are matched case-sensitively, because IgnoreCase is left at its default of False.
        ' "RES_frmOpt_Vlidtng_msgbx2" and "RES_frmOpt_Vlidtng_msgBx1" must therefore appear in the
        ' tables with exactly this capitalization.
        Return res_messages_obj.resourceMgr.GetString(sVar)
    End Function

#Region " Messages Accessors "

    ''' <summary>
    ''' Accessors here share one pattern: the key is "RES_" followed by the method's own name. The
    ''' string is fetched again on every call and not kept in this class. A table edit needs no code
    ''' change, but renaming a method leaves it reading the old key.
    ''' </summary>
    Public Shared Function ImgPrsor_Pros_Open() As String
        Return GetMessage("RES_ImgPrsor_Pros_Open")
    End Function

    Public Shared Function ImgPrsor_Pros_Fnsh() As String
        Return GetMessage("RES_ImgPrsor_Pros_Fnsh")
    End Function

    ''' <summary>
    ''' These MSPP accessors only hand back raw text. Any numbers or names the caller places around
    ''' them are added outside this class, so a translation can change the words but not where those
    ''' values go.
    ''' </summary>
    Public Shared Function MSPP_Pros_Open() As String
        Return GetMessage("RES_MSPP_Pros_Open")
    End Function

    Public Shared Function MSPP_Pros_UseCancl() As String
        Return GetMessage("RES_MSPP_Pros_UseCancl")
    End Function

    Public Shared Function MSPP_Pros_UseCanclMsgBx() As String
        Return GetMessage("RES_MSPP_Pros_UseCanclMsgBx")
    End Function

    Public Shared Function MSPP_Pros_ProcesMSld() As String
        Return GetMessage("RES_MSPP_Pros_ProcesMSld")
    End Function

    Public Shared Function MSPP_Pros_ProcesSld() As String
        Return GetMessage("RES_MSPP_Pros_ProcesSld")
    End Function

    ''' <summary>
    ''' ProcesSld and ProcesSld_of are two entries rather than one pattern with placeholders. Each
    ''' must be translated on its own, and if one is absent from a table only that call returns
    ''' Nothing.
    ''' </summary>
    Public Shared Function MSPP_Pros_ProcesSld_of() As String
        Return GetMessage("RES_MSPP_Pros_ProcesSld_of")
    End Function

    Public Shared Function MSPP_Pros_SaveChng() As String
        Return GetMessage("RES_MSPP_Pros_SaveChng")
    End Function

    Public Shared Function MSPP_Pros_SaveChngWt() As String
        Return GetMessage("RES_MSPP_Pros_SaveChngWt")
    End Function

    Public Shared Function MSPP_Pros_Error() As String
        Return GetMessage("RES_MSPP_Pros_Error")
    End Function

    ''' <summary>
    ''' The two message-box parts are separate keys and are resolved independently. A table that
    ''' holds only the first part returns Nothing for the second without any error.
    ''' </summary>
    Public Shared Function MSPP_Pros_ErrorMsgbx1() As String
        Return GetMessage("RES_MSPP_Pros_ErrorMsgbx1")
    End Function

    Public Shared Function MSPP_Pros_ErrorMsgbx2() As String
        Return GetMessage("RES_MSPP_Pros_ErrorMsgbx2")
    End Function

    Public Shared Function MSPP_Pros_Saveing() As String
        Return GetMessage("RES_MSPP_Pros_Saveing")
    End Function

    Public Shared Function MSPP_Pros_Comprsd() As String
        Return GetMessage("RES_MSPP_Pros_Comprsd")
    End Function

    Public Shared Function MSPP_Pros_UsrCnclComprs() As String
        Return GetMessage("RES_MSPP_Pros_UsrCnclComprs")
    End Function

    Public Shared Function MSPP_Pros_Fnsh() As String
        Return GetMessage("RES_MSPP_Pros_Fnsh")
    End Function

    ''' <summary>
    ''' The three CloseReopn texts are looked up one key at a time. Adding a fourth means both a new
    ''' accessor here and a new entry in every embedded table, or the new accessor returns Nothing
    ''' in languages that lack it.
    ''' </summary>
    Public Shared Function MSPP_CloseReopn_cls() As String
        Return GetMessage("RES_MSPP_CloseReopn_cls")
    End Function

    Public Shared Function MSPP_CloseReopn_Dlt() As String
        Return GetMessage("RES_MSPP_CloseReopn_Dlt")
    End Function

    Public Shared Function MSPP_CloseReopn_Reopn() As String
        Return GetMessage("RES_MSPP_CloseReopn_Reopn")
    End Function

    ''' <summary>
    ''' The OO2p accessors follow the same key rule. The debug variant UnlodDbg is an ordinary
    ''' entry, so it is translated and chosen by culture exactly like the user-facing texts next to
    ''' it.
    ''' </summary>
    Public Shared Function OO2p_ProImg_Procing() As String
        Return GetMessage("RES_OO2p_ProImg_Procing")
    End Function

    Public Shared Function OO2p_ProImg_Unlod() As String
        Return GetMessage("RES_OO2p_ProImg_Unlod")
    End Function

    Public Shared Function OO2p_ProImg_UnlodDbg() As String
        Return GetMessage("RES_OO2p_ProImg_UnlodDbg")
    End Function

    Public Shared Function OO2p_ProImg_UnRsz() As String
        Return GetMessage("RES_OO2p_ProImg_UnRsz")
    End Function

    Public Shared Function OO2p_ProImg_SvingImg() As String
        Return GetMessage("RES_OO2p_ProImg_SvingImg")
    End Function

    Public Shared Function OO2p_ProImg_UnSav() As String
        Return GetMessage("RES_OO2p_ProImg_UnSav")
    End Function

    Public Shared Function OO2p_ProFrm_FondFrm() As String
        Return GetMessage("RES_OO2p_ProFrm_FondFrm")
    End Function

    Public Shared Function OO2p_Pros_Open() As String
        Return GetMessage("RES_OO2p_Pros_Open")
    End Function

    Public Shared Function OO2p_Pros_ErrReplc() As String
        Return GetMessage("RES_OO2p_Pros_ErrReplc")
    End Function

    Public Shared Function OO2p_Pros_Savng() As String
        Return GetMessage("RES_OO2p_Pros_Savng")
    End Function

    Public Shared Function OO2p_Pros_Fnshd() As String
        Return GetMessage("RES_OO2p_Pros_Fnshd")
    End Function

    ''' <summary>
    ''' The Zipp keys start with "RES_Zipp_", while Zip_Opn_TrcWarn further down uses "RES_Zip_".
    ''' Each key follows its own method name, so the tables need both spellings.
    ''' </summary>
    Public Shared Function Zipp_Pros_Open() As String
        Return GetMessage("RES_Zipp_Pros_Open")
    End Function

    Public Shared Function Zipp_Pros_File() As String
        Return GetMessage("RES_Zipp_Pros_File")
    End Function

    Public Shared Function Zipp_Pros_Folder() As String
        Return GetMessage("RES_Zipp_Pros_Folder")
    End Function

    Public Shared Function Zipp_Pros_UnRead() As String
        Return GetMessage("RES_Zipp_Pros_UnRead")
    End Function

    Public Shared Function Zipp_Pros_Fnshd() As String
        Return GetMessage("RES_Zipp_Pros_Fnshd")
    End Function

    ''' <summary>
    ''' Each ImgObj call repeats the singleton check and one table lookup. A caller that shows the
    ''' same text many times pays that lookup every time, because nothing is cached here.
    ''' </summary>
    Public Shared Function ImgObj_Pros_UnRead() As String
        Return GetMessage("RES_ImgObj_Pros_UnRead")
    End Function

    Public Shared Function ImgObj_Pros_Fnshd() As String
        Return GetMessage("RES_ImgObj_Pros_Fnshd")
    End Function

    Public Shared Function ImgObj_Pros_Stop() As String
        Return GetMessage("RES_ImgObj_Pros_Stop")
    End Function

    ''' <summary>
    ''' Lower and Lower2 are separate entries with no link between them in this class. Which one a
    ''' caller shows, and in what order, is decided entirely by the caller.
    ''' </summary>
    Public Shared Function Lead_ShpDpi_Lower() As String
        Return GetMessage("RES_Lead_ShpDpi_Lower")
    End Function

    Public Shared Function Lead_ShpDpi_Lower2() As String
        Return GetMessage("RES_Lead_ShpDpi_Lower2")
    End Function

    Public Shared Function Lead_ShpDpi_Leave() As String
        Return GetMessage("RES_Lead_ShpDpi_Leave")
    End Function

    ''' <summary>
    ''' The ctl_CmprsLvl and frmOpt_CmprsLvl accessors use different keys even though their suffixes
    ''' match. Changing one entry's text does not change the other, so both must be edited to keep
    ''' the level names alike.
    ''' </summary>
    Public Shared Function ctl_CmprsLvl_Low() As String
        Return GetMessage("RES_ctl_CmprsLvl_Low")
    End Function

    Public Shared Function ctl_CmprsLvl_Mdm() As String
        Return GetMessage("RES_ctl_CmprsLvl_Mdm")
    End Function

    Public Shared Function ctl_CmprsLvl_High() As String
        Return GetMessage("RES_ctl_CmprsLvl_High")
    End Function

    Public Shared Function ctl_CmprsLvl_Cstm() As String
        Return GetMessage("RES_ctl_CmprsLvl_Cstm")
    End Function

    ''' <summary>
    ''' The frmOpt label accessors are listed out of numeric order and skip some numbers. Lookup is
    ''' by key alone, so their order in this file has no effect on what is returned.
    ''' </summary>
    Public Shared Function frmOpt_TbPg1_txt() As String
        Return GetMessage("RES_frmOpt_TbPg1_txt")
    End Function

    Public Shared Function frmOpt_CmprsLvl_Low() As String
        Return GetMessage("RES_frmOpt_CmprsLvl_Low")
    End Function

    Public Shared Function frmOpt_CmprsLvl_Mdm() As String
        Return GetMessage("RES_frmOpt_CmprsLvl_Mdm")
    End Function

    Public Shared Function frmOpt_CmprsLvl_High() As String
        Return GetMessage("RES_frmOpt_CmprsLvl_High")
    End Function

    Public Shared Function frmOpt_CmprsLvl_Cstm() As String
        Return GetMessage("RES_frmOpt_CmprsLvl_Cstm")
    End Function

    Public Shared Function frmOpt_ChkTlBrSt_Vsbl() As String
        Return GetMessage("RES_frmOpt_ChkTlBrSt_Vsbl")
    End Function

    Public Shared Function frmOpt_ChkTlBr_Vsbl() As String
        Return GetMessage("RES_frmOpt_ChkTlBr_Vsbl")
    End Function

    Public Shared Function frmOpt_lblEx_Txt() As String
        Return GetMessage("RES_frmOpt_lblEx_Txt")
    End Function

    Public Shared Function frmOpt_lbl5_Txt() As String
        Return GetMessage("RES_frmOpt_lbl5_Txt")
    End Function

    Public Shared Function frmOpt_lbl4_Txt() As String
        Return GetMessage("RES_frmOpt_lbl4_Txt")
    End Function

    Public Shared Function frmOpt_lbl3_Txt() As String
        Return GetMessage("RES_frmOpt_lbl3_Txt")
    End Function

    Public Shared Function frmOpt_lbl2_Txt() As String
        Return GetMessage("RES_frmOpt_lbl2_Txt")
    End Function

    Public Shared Function frmOpt_lbl1_Txt() As String
        Return GetMessage("RES_frmOpt_lbl1_Txt")
    End Function

    Public Shared Function frmOpt_TbPg2_txt() As String
        Return GetMessage("RES_frmOpt_TbPg2_txt")
    End Function

    ''' <summary>
    ''' lbl21, lbl18 and the others down to lbl7, then lbl27 to lbl29, each map to their own key.
    ''' Adding a label means adding both an accessor and a table entry for every language.
    ''' </summary>
    Public Shared Function frmOpt_lbl21_Txt() As String
        Return GetMessage("RES_frmOpt_lbl21_Txt")
    End Function

    Public Shared Function frmOpt_lbl18_Txt() As String
        Return GetMessage("RES_frmOpt_lbl18_Txt")
    End Function

    Public Shared Function frmOpt_lbl17_Txt() As String
        Return GetMessage("RES_frmOpt_lbl17_Txt")
    End Function

    Public Shared Function frmOpt_lbl16_Txt() As String
        Return GetMessage("RES_frmOpt_lbl16_Txt")
    End Function

    Public Shared Function frmOpt_lbl15_Txt() As String
        Return GetMessage("RES_frmOpt_lbl15_Txt")
    End Function

    Public Shared Function frmOpt_lbl14_Txt() As String
        Return GetMessage("RES_frmOpt_lbl14_Txt")
    End Function

    Public Shared Function frmOpt_lbl13_Txt() As String
        Return GetMessage("RES_frmOpt_lbl13_Txt")
    End Function

    Public Shared Function frmOpt_lbl12_Txt() As String
        Return GetMessage("RES_frmOpt_lbl12_Txt")
    End Function

    Public Shared Function frmOpt_lbl11_Txt() As String
        Return GetMessage("RES_frmOpt_lbl11_Txt")
    End Function

    Public Shared Function frmOpt_lbl10_Txt() As String
        Return GetMessage("RES_frmOpt_lbl10_Txt")
    End Function

    Public Shared Function frmOpt_lbl9_Txt() As String
        Return GetMessage("RES_frmOpt_lbl9_Txt")
    End Function

    Public Shared Function frmOpt_lbl8_Txt() As String
        Return GetMessage("RES_frmOpt_lbl8_Txt")
    End Function

    Public Shared Function frmOpt_lbl7_Txt() As String
        Return GetMessage("RES_frmOpt_lbl7_Txt")
    End Function

    Public Shared Function frmOpt_lbl27_Txt() As String
        Return GetMessage("RES_frmOpt_lbl27_Txt")
    End Function

    Public Shared Function frmOpt_lbl28_Txt() As String
        Return GetMessage("RES_frmOpt_lbl28_Txt")
    End Function

    Public Shared Function frmOpt_lbl29_Txt() As String
        Return GetMessage("RES_frmOpt_lbl29_Txt")
    End Function

    Public Shared Function frmOpt_btnCstmDf_Txt() As String
        Return GetMessage("RES_frmOpt_btnCstmDf_Txt")
    End Function

    Public Shared Function frmOpt_btnCncl_Txt() As String
        Return GetMessage("RES_frmOpt_btnCncl_Txt")
    End Function

    Public Shared Function frmOpt_btnOk_Txt() As String
        Return GetMessage("RES_frmOpt_btnOk_Txt")
    End Function

    Public Shared Function frmOpt_Txt() As String
        Return GetMessage("RES_frmOpt_Txt")
    End Function

    Public Shared Function frmOpt_Lod_Txt() As String
        Return GetMessage("RES_frmOpt_Lod_Txt")
    End Function

    ''' <summary>
    ''' The Vlidtng texts use "msgBx1" in one key and "msgbx2" in the next. Because lookup is
    ''' case-sensitive, each table entry must copy its key exactly.
    ''' </summary>
    Public Shared Function frmOpt_Vlidtng_msg() As String
        Return GetMessage("RES_frmOpt_Vlidtng_msg")
    End Function

    Public Shared Function frmOpt_Vlidtng_msgBx1() As String
        Return GetMessage("RES_frmOpt_Vlidtng_msgBx1")
    End Function

    Public Shared Function frmOpt_Vlidtng_msgbx2() As String
        Return GetMessage("RES_frmOpt_Vlidtng_msgbx2")
    End Function

    Public Shared Function frmOpt_Vlidtng_svng() As String
        Return GetMessage("RES_frmOpt_Vlidtng_svng")
    End Function

    ''' <summary>
    ''' The three UpdtEx parts are fetched separately. If one is absent from a language's table it
    ''' comes back as Nothing, while the other two still resolve.
    ''' </summary>
    Public Shared Function frmOpt_UpdtEx_txt1() As String
        Return GetMessage("RES_frmOpt_UpdtEx_txt1")
    End Function

    Public Shared Function frmOpt_UpdtEx_txt2() As String
        Return GetMessage("RES_frmOpt_UpdtEx_txt2")
    End Function

    Public Shared Function frmOpt_UpdtEx_txt3() As String
        Return GetMessage("RES_frmOpt_UpdtEx_txt3")
    End Function

    ''' <summary>
    ''' The sixteen LstOpt_TrItm accessors, 1 through 16, each read their own key. A list built from
    ''' all of them costs sixteen separate table lookups on every call.
    ''' </summary>
    Public Shared Function LstOpt_lbl1_txt() As String
        Return GetMessage("RES_LstOpt_lbl1_txt")
    End Function

    Public Shared Function LstOpt_TrItm1() As String
        Return GetMessage("RES_LstOpt_TrItm1")
    End Function

    Public Shared Function LstOpt_TrItm2() As String
        Return GetMessage("RES_LstOpt_TrItm2")
    End Function

    Public Shared Function LstOpt_TrItm3() As String
        Return GetMessage("RES_LstOpt_TrItm3")
    End Function

    Public Shared Function LstOpt_TrItm4() As String
        Return GetMessage("RES_LstOpt_TrItm4")
    End Function

    Public Shared Function LstOpt_TrItm5() As String
        Return GetMessage("RES_LstOpt_TrItm5")
    End Function

    Public Shared Function LstOpt_TrItm6() As String
        Return GetMessage("RES_LstOpt_TrItm6")
    End Function

    Public Shared Function LstOpt_TrItm7() As String
        Return GetMessage("RES_LstOpt_TrItm7")
    End Function

    Public Shared Function LstOpt_TrItm8() As String
        Return GetMessage("RES_LstOpt_TrItm8")
    End Function

    Public Shared Function LstOpt_TrItm9() As String
        Return GetMessage("RES_LstOpt_TrItm9")
    End Function

    Public Shared Function LstOpt_TrItm10() As String
        Return GetMessage("RES_LstOpt_TrItm10")
    End Function

    Public Shared Function LstOpt_TrItm11() As String
        Return GetMessage("RES_LstOpt_TrItm11")
    End Function

    Public Shared Function LstOpt_TrItm12() As String
        Return GetMessage("RES_LstOpt_TrItm12")
    End Function

    Public Shared Function LstOpt_TrItm13() As String
        Return GetMessage("RES_LstOpt_TrItm13")
    End Function

    Public Shared Function LstOpt_TrItm14() As String
        Return GetMessage("RES_LstOpt_TrItm14")
    End Function

    Public Shared Function LstOpt_TrItm15() As String
        Return GetMessage("RES_LstOpt_TrItm15")
    End Function

    Public Shared Function LstOpt_TrItm16() As String
        Return GetMessage("RES_LstOpt_TrItm16")
    End Function

    ''' <summary>
    ''' The two PrsFil warning parts and the other frmPrg texts are independent entries. An absent
    ''' entry yields Nothing for that call only, and no other text is affected.
    ''' </summary>
    Public Shared Function frmPrg_PrsFil_pr() As String
        Return GetMessage("RES_frmPrg_PrsFil_pr")
    End Function

    Public Shared Function frmPrg_PrsFil_prWar1() As String
        Return GetMessage("RES_frmPrg_PrsFil_prWar1")
    End Function

    Public Shared Function frmPrg_PrsFil_prWar2() As String
        Return GetMessage("RES_frmPrg_PrsFil_prWar2")
    End Function

    Public Shared Function frmPrg_PrsFil_UsPr() As String
        Return GetMessage("RES_frmPrg_PrsFil_UsPr")
    End Function

    Public Shared Function frmPrg_LdPrfil_uspr() As String
        Return GetMessage("RES_frmPrg_LdPrfil_uspr")
    End Function

    Public Shared Function frmPrg_LdPrfl_Supdoc() As String
        Return GetMessage("RES_frmPrg_LdPrfl_Supdoc")
    End Function

    Public Shared Function frmPrg_BrPnlMsg_txt() As String
        Return GetMessage("RES_frmPrg_BrPnlMsg_txt")
    End Function

    Public Shared Function frmPrg_BrPnlSld_txt() As String
        Return GetMessage("RES_frmPrg_BrPnlSld_txt")
    End Function

    Public Shared Function frmPrg_BrPnlImg_txt() As String
        Return GetMessage("RES_frmPrg_BrPnlImg_txt")
    End Function

    Public Shared Function frmPrg_Btn2_txt() As String
        Return GetMessage("RES_frmPrg_Btn2_txt")
    End Function

    Public Shared Function frmPrg_cmdCmp_txt() As String
        Return GetMessage("RES_frmPrg_cmdCmp_txt")
    End Function

    ''' <summary>
    ''' The column header accessors appear here in the order 6, 1, 4, 3, 2, 5. Each is found by its
    ''' key, so the order in this file does not decide which header goes in which column.
    ''' </summary>
    Public Shared Function frmPrg_ClmnHd6_txt() As String
        Return GetMessage("RES_frmPrg_ClmnHd6_txt")
    End Function

    Public Shared Function frmPrg_ClmnHd1_txt() As String
        Return GetMessage("RES_frmPrg_ClmnHd1_txt")
    End Function

    Public Shared Function frmPrg_ClmnHd4_txt() As String
        Return GetMessage("RES_frmPrg_ClmnHd4_txt")
    End Function

    Public Shared Function frmPrg_ClmnHd3_txt() As String
        Return GetMessage("RES_frmPrg_ClmnHd3_txt")
    End Function

    Public Shared Function frmPrg_ClmnHd2_txt() As String
        Return GetMessage("RES_frmPrg_ClmnHd2_txt")
    End Function

    Public Shared Function frmPrg_ClmnHd5_txt() As String
        Return GetMessage("RES_frmPrg_ClmnHd5_txt")
    End Function

    Public Shared Function frmPrg_Btn1_txt() As String
        Return GetMessage("RES_frmPrg_Btn1_txt")
    End Function

    Public Shared Function frmPrg_Btn3_txt() As String
        Return GetMessage("RES_frmPrg_Btn3_txt")
    End Function

    Public Shared Function frmPrg_MsgBox_txt() As String
        Return GetMessage("RES_frmPrg_MsgBox_txt")
    End Function

    Public Shared Function frmPrg_FormName_txt() As String
        Return GetMessage("RES_frmPrg_FormName_txt")
    End Function

    Public Shared Function frmPrg_AniError1() As String
        Return GetMessage("RES_frmPrg_AniError1")
    End Function

    Public Shared Function frmPrg_AniError2() As String
        Return GetMessage("RES_frmPrg_AniError2")
    End Function

    ''' <summary>
    ''' Crtmsg1 through Crtmsg13 are thirteen separate entries, each fetched by its own call.
    ''' Nothing in this class joins them or checks that all thirteen exist in a table.
    ''' </summary>
    Public Shared Function frmPrg_Crtmsg1() As String
        Return GetMessage("RES_frmPrg_Crtmsg1")
    End Function

    Public Shared Function frmPrg_Crtmsg2() As String
        Return GetMessage("RES_frmPrg_Crtmsg2")
    End Function

    Public Shared Function frmPrg_Crtmsg3() As String
        Return GetMessage("RES_frmPrg_Crtmsg3")
    End Function

    Public Shared Function frmPrg_Crtmsg4() As String
        Return GetMessage("RES_frmPrg_Crtmsg4")
    End Function

    Public Shared Function frmPrg_Crtmsg5() As String
        Return GetMessage("RES_frmPrg_Crtmsg5")
    End Function

    Public Shared Function frmPrg_Crtmsg6() As String
        Return GetMessage("RES_frmPrg_Crtmsg6")
    End Function

    Public Shared Function frmPrg_Crtmsg7() As String
        Return GetMessage("RES_frmPrg_Crtmsg7")
    End Function

    Public Shared Function frmPrg_Crtmsg8() As String
        Return GetMessage("RES_frmPrg_Crtmsg8")
    End Function

    Public Shared Function frmPrg_Crtmsg9() As String
        Return GetMessage("RES_frmPrg_Crtmsg9")
    End Function

    Public Shared Function frmPrg_Crtmsg10() As String
        Return GetMessage("RES_frmPrg_Crtmsg10")
    End Function

    Public Shared Function frmPrg_Crtmsg11() As String
        Return GetMessage("RES_frmPrg_Crtmsg11")
    End Function

    Public Shared Function frmPrg_Crtmsg12() As String
        Return GetMessage("RES_frmPrg_Crtmsg12")
    End Function

    Public Shared Function frmPrg_Crtmsg13() As String
        Return GetMessage("RES_frmPrg_Crtmsg13")
    End Function

    Public Shared Function frmPrg_CmdCmpr() As String
        Return GetMessage("RES_frmPrg_CmdCmpr")
    End Function

    Public Shared Function frmPrg_lbltxt() As String
        Return GetMessage("RES_frmPrg_lbltxt")
    End Function

    Public Shared Function frmPrg_UserCancl() As String
        Return GetMessage("RES_frmPrg_UserCancl")
    End Function

    ''' <summary>
    ''' PrgCncl1 to PrgCncl3 are split across three keys. Each resolves under the same chosen table,
    ''' so all three come back in the same language.
    ''' </summary>
    Public Shared Function frmPrg_PrgCncl1() As String
        Return GetMessage("RES_frmPrg_PrgCncl1")
    End Function

    Public Shared Function frmPrg_PrgCncl2() As String
        Return GetMessage("RES_frmPrg_PrgCncl2")
    End Function

    Public Shared Function frmPrg_PrgCncl3() As String
        Return GetMessage("RES_frmPrg_PrgCncl3")
    End Function

    Public Shared Function frmPrg_lbl1txt() As String
        Return GetMessage("RES_frmPrg_lbl1txt")
    End Function

    Public Shared Function frmPrg_lbl2txt() As String
        Return GetMessage("RES_frmPrg_lbl2txt")
    End Function

    Public Shared Function frmPrg_lbl3txt() As String
        Return GetMessage("RES_frmPrg_lbl3txt")
    End Function

    Public Shared Function frmPrg_lbl4txt() As String
        Return GetMessage("RES_frmPrg_lbl4txt")
    End Function

    Public Shared Function frmPrg_lbl5txt() As String
        Return GetMessage("RES_frmPrg_lbl5txt")
    End Function

    Public Shared Function frmPrg_lbl10txt() As String
        Return GetMessage("RES_frmPrg_lbl10txt")
    End Function

    Public Shared Function frmPrg_lblNoticTLtxt() As String
        Return GetMessage("RES_frmPrg_lblNoticTLtxt")
    End Function

    Public Shared Function frmPrg_lblNoticBTtxt() As String
        Return GetMessage("RES_frmPrg_lblNoticBTtxt")
    End Function

    ''' <summary>
    ''' The frmBgn keys follow the method names, including the unusual forms such as "Chkbx" next to
    ''' "chk". Those exact strings must be used as entry names in every table.
    ''' </summary>
    Public Shared Function frmBgn_BtnBrClkMsg1() As String
        Return GetMessage("RES_frmBgn_BtnBrClkMsg1")
    End Function

    Public Shared Function frmBgn_BtnBrClkMsg2() As String
        Return GetMessage("RES_frmBgn_BtnBrClkMsg2")
    End Function

    Public Shared Function frmBgn_VlFrmSel_Fld() As String
        Return GetMessage("RES_frmBgn_VlFrmSel_Fld")
    End Function

    Public Shared Function frmBgn_VlFrmSel_Fl() As String
        Return GetMessage("RES_frmBgn_VlFrmSel_Fl")
    End Function

    Public Shared Function frmBgn_lbl3_txt() As String
        Return GetMessage("RES_frmBgn_lbl3_txt")
    End Function

    Public Shared Function frmBgn_lbl13_txt() As String
        Return GetMessage("RES_frmBgn_lbl13_txt")
    End Function

    Public Shared Function frmBgn_lbl2_txt() As String
        Return GetMessage("RES_frmBgn_lbl2_txt")
    End Function

    Public Shared Function frmBgn_lbl12_txt() As String
        Return GetMessage("RES_frmBgn_lbl12_txt")
    End Function

    Public Shared Function frmBgn_lbl1_txt() As String
        Return GetMessage("RES_frmBgn_lbl1_txt")
    End Function

    Public Shared Function frmBgn_lbl11_txt() As String
        Return GetMessage("RES_frmBgn_lbl11_txt")
    End Function

    Public Shared Function frmBgn_lbl6_txt() As String
        Return GetMessage("RES_frmBgn_lbl6_txt")
    End Function

    Public Shared Function frmBgn_lbl7_txt() As String
        Return GetMessage("RES_frmBgn_lbl7_txt")
    End Function

    Public Shared Function frmBgn_lbl5_txt() As String
        Return GetMessage("RES_frmBgn_lbl5_txt")
    End Function

    Public Shared Function frmBgn_lbl15_txt() As String
        Return GetMessage("RES_frmBgn_lbl15_txt")
    End Function

    Public Shared Function frmBgn_lbl10_txt() As String
        Return GetMessage("RES_frmBgn_lbl10_txt")
    End Function

    Public Shared Function frmBgn_cmdCh_txt() As String
        Return GetMessage("RES_frmBgn_cmdCh_txt")
    End Function

    Public Shared Function frmBgn_rd2_txt() As String
        Return GetMessage("RES_frmBgn_rd2_txt")
    End Function

    Public Shared Function frmBgn_chk_txt() As String
        Return GetMessage("RES_frmBgn_chk_txt")
    End Function

    Public Shared Function frmBgn_Chkbx_txt() As String
        Return GetMessage("RES_frmBgn_Chkbx_txt")
    End Function

    Public Shared Function frmBgn_rd3_txt() As String
        Return GetMessage("RES_frmBgn_rd3_txt")
    End Function

    Public Shared Function frmBgn_cmdBr_txt() As String
        Return GetMessage("RES_frmBgn_cmdBr_txt")
    End Function

    Public Shared Function frmBgn_btn2_txt() As String
        Return GetMessage("RES_frmBgn_btn2_txt")
    End Function

    Public Shared Function frmBgn_cmdCmp_txt() As String
        Return GetMessage("RES_frmBgn_cmdCmp_txt")
    End Function

    Public Shared Function frmBgn_txt() As String
        Return GetMessage("RES_frmBgn_txt")
    End Function

    Public Shared Function frmBgn_Msgbx_txt() As String
        Return GetMessage("RES_frmBgn_Msgbx_txt")
    End Function

    Public Shared Function frmBgn_NoPresent_txt() As String
        Return GetMessage("RES_frmBgn_NoPresent_txt")
    End Function

    Public Shared Function frmBgn_lblNoticBTtxt() As String
        Return GetMessage("RES_frmBgn_lblNoticBTtxt")
    End Function

    Public Shared Function frmBgn_lblNoticTLtxt() As String
        Return GetMessage("RES_frmBgn_lblNoticTLtxt")
    End Function

    Public Shared Function frmBgn_lblNoticDelltxt() As String
        Return GetMessage("RES_frmBgn_lblNoticDelltxt")
    End Function

    ''' <summary>
    ''' Here the key does not match the method name: the key contains "SnDsk" where the method name
    ''' contains "SanDsk". Tables must carry the key exactly as written in the GetMessage call.
    ''' </summary>
    Public Shared Function frmBgn_lblNoticSanDsktxt() As String
        Return GetMessage("RES_frmBgn_lblNoticSnDsktxt")
    End Function

    ''' <summary>
    ''' Here too the key departs from the method name, reading "Sturn" where the method name reads
    ''' "Saturn". Table entries must follow the string in the GetMessage call.
    ''' </summary>
    Public Shared Function frmBgn_lblNoticSaturntxt() As String
        Return GetMessage("RES_frmBgn_lblNoticSturntxt")
    End Function

    ''' <summary>
    ''' The Trc texts are resolved through the same culture-based table as the form texts, so trace
    ''' wording follows the user's language and does not stay in one language.
    ''' </summary>
    Public Shared Function Trc_Trc_TrcTxt() As String
        Return GetMessage("RES_Trc_Trc_TrcTxt")
    End Function

    Public Shared Function Trc_Trcerr_Exp() As String
        Return GetMessage("RES_Trc_Trcerr_Exp")
    End Function

    Public Shared Function Zip_Opn_TrcWarn() As String
        Return GetMessage("RES_Zip_Opn_TrcWarn")
    End Function

    ''' <summary>
    ''' The two BasInit keys differ in their middle part, "FlNtFnd1" and "StNtFnd2", as well as in
    ''' their number. They are separate entries and must be named that way in every table.
    ''' </summary>
    Public Shared Function BasInit_INIRd_FlNtFnd1() As String
        Return GetMessage("RES_BasInit_INIRd_FlNtFnd1")
    End Function

    Public Shared Function BasInit_INIRd_StNtFnd2() As String
        Return GetMessage("RES_BasInit_INIRd_StNtFnd2")
    End Function

    Public Shared Function BasMis_undrCnstMsgb1() As String
        Return GetMessage("RES_BasMis_undrCnstMsgb1")
    End Function

    Public Shared Function BasMis_undrCnstMsgb2() As String
        Return GetMessage("RES_BasMis_undrCnstMsgb2")
    End Function

    Public Shared Function BasMis_undrCnstMsgb3() As String
        Return GetMessage("RES_BasMis_undrCnstMsgb3")
    End Function

    ''' <summary>
    ''' The FleDoCp texts, StCp, StTo, the reasons Resn1 to Resn5 and the error parts, are eleven
    ''' independent entries. Any composition of them into one message happens in the caller.
    ''' </summary>
    Public Shared Function BasMis_FleDoCp_StCp() As String
        Return GetMessage("RES_BasMis_FleDoCp_StCp")
    End Function

    Public Shared Function BasMis_FleDoCp_StTo() As String
        Return GetMessage("RES_BasMis_FleDoCp_StTo")
    End Function

    Public Shared Function BasMis_FleDoCp_ErrCp() As String
        Return GetMessage("RES_BasMis_FleDoCp_ErrCp")
    End Function

    Public Shared Function BasMis_FleDoCp_Dstn() As String
        Return GetMessage("RES_BasMis_FleDoCp_Dstn")
    End Function

    Public Shared Function BasMis_FleDoCp_Resn1() As String
        Return GetMessage("RES_BasMis_FleDoCp_Resn1")
    End Function

    Public Shared Function BasMis_FleDoCp_Resn2() As String
        Return GetMessage("RES_BasMis_FleDoCp_Resn2")
    End Function

    Public Shared Function BasMis_FleDoCp_Resn3() As String
        Return GetMessage("RES_BasMis_FleDoCp_Resn3")
    End Function

    Public Shared Function BasMis_FleDoCp_Resn4() As String
        Return GetMessage("RES_BasMis_FleDoCp_Resn4")
    End Function

    Public Shared Function BasMis_FleDoCp_Resn5() As String
        Return GetMessage("RES_BasMis_FleDoCp_Resn5")
    End Function

    Public Shared Function BasMis_FleDoCp_FCEr() As String
        Return GetMessage("RES_BasMis_FleDoCp_FCEr")
    End Function

    Public Shared Function BasMis_FleDoCp_ErCp() As String
        Return GetMessage("RES_BasMis_FleDoCp_ErCp")
    End Function

    Public Shared Function BasMis_FleDoCp_ErTo() As String
        Return GetMessage("RES_BasMis_FleDoCp_ErTo")
    End Function

    Public Shared Function BasMis_ShFlSveDlg1() As String
        Return GetMessage("RES_BasMis_ShFlSveDlg1")
    End Function

    Public Shared Function BasMis_ShFlSveDlg2() As String
        Return GetMessage("RES_BasMis_ShFlSveDlg2")
    End Function

    Public Shared Function BasMis_ShFlSvDlg_St() As String
        Return GetMessage("RES_BasMis_ShFlSvDlg_St")
    End Function

    Public Shared Function BasMis_FleDel() As String
        Return GetMessage("RES_BasMis_FleDel")
    End Function

    Public Shared Function BasMis_FleDel_Wrn() As String
        Return GetMessage("RES_BasMis_FleDel_Wrn")
    End Function

    ''' <summary>
    ''' The Presve accessors each return one fragment. The Y, F, C and W overwrite variants are
    ''' separate keys, so each needs its own translated entry.
    ''' </summary>
    Public Shared Function BasPPT_Presve_FleExt() As String
        Return GetMessage("RES_BasPPT_Presve_FleExt")
    End Function

    Public Shared Function BasPPT_Presve_Ovrit() As String
        Return GetMessage("RES_BasPPT_Presve_Ovrit")
    End Function

    Public Shared Function BasPPT_Presve_YOvrit() As String
        Return GetMessage("RES_BasPPT_Presve_YOvrit")
    End Function

    Public Shared Function BasPPT_Presve_FOvrit() As String
        Return GetMessage("RES_BasPPT_Presve_FOvrit")
    End Function

    Public Shared Function BasPPT_Presve_COvrit() As String
        Return GetMessage("RES_BasPPT_Presve_COvrit")
    End Function

    Public Shared Function BasPPT_Presve_WOvrit() As String
        Return GetMessage("RES_BasPPT_Presve_WOvrit")
    End Function

    Public Shared Function BasPPT_Presve_TrcIn1() As String
        Return GetMessage("RES_BasPPT_Presve_TrcIn1")
    End Function

    Public Shared Function BasPPT_Presve_TrcIn2() As String
        Return GetMessage("RES_BasPPT_Presve_TrcIn2")
    End Function

    Public Shared Function BasPPT_Presve_TrcIn3() As String
        Return GetMessage("RES_BasPPT_Presve_TrcIn3")
    End Function

    Public Shared Function BasPPT_PresPrm_Sved() As String
        Return GetMessage("RES_BasPPT_PresPrm_Sved")
    End Function

    Public Shared Function BasPPT_PresPrm_ObriRa() As String
        Return GetMessage("RES_BasPPT_PresPrm_ObriRa")
    End Function

    Public Shared Function BasPPT_PresPrm_ErSv() As String
        Return GetMessage("RES_BasPPT_PresPrm_ErSv")
    End Function

    Public Shared Function BasPPT_PresPrm_NoChg() As String
        Return GetMessage("RES_BasPPT_PresPrm_NoChg")
    End Function

    Public Shared Function BasPPT_PresPrm_SvChg() As String
        Return GetMessage("RES_BasPPT_PresPrm_SvChg")
    End Function

    Public Shared Function BasPPT_PresPrm_NowSv() As String
        Return GetMessage("RES_BasPPT_PresPrm_NowSv")
    End Function

    Public Shared Function BasPPT_PresPrm_ChYs() As String
        Return GetMessage("RES_BasPPT_PresPrm_ChYs")
    End Function

    Public Shared Function BasPPT_PresPrm_Now() As String
        Return GetMessage("RES_BasPPT_PresPrm_Now")
    End Function

    ''' <summary>
    ''' This accessor uses the prefix "BasePPT", and its key carries the same spelling. Its table
    ''' entry is therefore named "RES_BasePPT_PresPrm_NSve", unlike the "RES_BasPPT_" entries around
    ''' it.
    ''' </summary>
    Public Shared Function BasePPT_PresPrm_NSve() As String
        Return GetMessage("RES_BasePPT_PresPrm_NSve")
    End Function

    Public Shared Function BasPPT_PresPrm_Canc() As String
        Return GetMessage("RES_BasPPT_PresPrm_Canc")
    End Function

    Public Shared Function BasPPT_PresPrm_ErrSv() As String
        Return GetMessage("RES_BasPPT_PresPrm_ErrSv")
    End Function

    ''' <summary>
    ''' TargtOpen1 to TargtOpen3 are looked up separately. Each call goes through GetMessage again,
    ''' so the first of them can be what triggers construction if no other text was requested
    ''' before.
    ''' </summary>
    Public Shared Function BasPPT_TargtOpen1() As String
        Return GetMessage("RES_BasPPT_TargtOpen1")
    End Function

    Public Shared Function BasPPT_TargtOpen2() As String
        Return GetMessage("RES_BasPPT_TargtOpen2")
    End Function

    Public Shared Function BasPPT_TargtOpen3() As String
        Return GetMessage("RES_BasPPT_TargtOpen3")
    End Function

    ''' <summary>
    ''' The MdsShp keys use "MdsShp", while the entries just below use "MdsShps". Each key follows
    ''' its own method name, so both prefixes must appear in the tables.
    ''' </summary>
    Public Shared Function MdsShp_AniRep2KStat1() As String
        Return GetMessage("RES_MdsShp_AniRep2KStat1")
    End Function

    Public Shared Function MdsShp_AniRep2KStat2() As String
        Return GetMessage("RES_MdsShp_AniRep2KStat2")
    End Function

    Public Shared Function MdsShp_AniRep2KTrcEr() As String
        Return GetMessage("RES_MdsShp_AniRep2KTrcEr")
    End Function

    Public Shared Function MdsShps_RsmbShpTrcEr() As String
        Return GetMessage("RES_MdsShps_RsmbShpTrcEr")
    End Function

    Public Shared Function MdsShps_DelEmp_TrcIf() As String
        Return GetMessage("RES_MdsShps_DelEmp_TrcIf")
    End Function

    Public Shared Function MdsShps_DelEmp_TrcIf1() As String
        Return GetMessage("RES_MdsShps_DelEmp_TrcIf1")
    End Function

    Public Shared Function MdsShps_DelEmp_TrcIf2() As String
        Return GetMessage("RES_MdsShps_DelEmp_TrcIf2")
    End Function

    ''' <summary>
    ''' The ShExXP and ShEx97_2k texts are distinct entries that do not depend on each other.
    ''' Whichever the caller needs is fetched on its own.
    ''' </summary>
    Public Shared Function MdsShps_ShExXP_TrcIf() As String
        Return GetMessage("RES_MdsShps_ShExXP_TrcIf")
    End Function

    Public Shared Function MdsShps_ShEx97_2k_Tr() As String
        Return GetMessage("RES_MdsShps_ShEx97_2k_Tr")
    End Function

    Public Shared Function MdsShps_PrcShp_TrIf() As String
        Return GetMessage("RES_MdsShps_PrcShp_TrIf")
    End Function

    Public Shared Function MdsShps_PrcShp_TrWL() As String
        Return GetMessage("RES_MdsShps_PrcShp_TrWL")
    End Function

    Public Shared Function MdsShps_PrcShp_TWOS() As String
        Return GetMessage("RES_MdsShps_PrcShp_TWOS")
    End Function

    Public Shared Function MdsShps_PrcShp_TWUS() As String
        Return GetMessage("RES_MdsShps_PrcShp_TWUS")
    End Function

    Public Shared Function MdsShps_PrcShp_TrEr() As String
        Return GetMessage("RES_MdsShps_PrcShp_TrEr")
    End Function

    Public Shared Function MdsShps_CrPPTSh_TW1() As String
        Return GetMessage("RES_MdsShps_CrPPTSh_TW1")
    End Function

    Public Shared Function MdsShps_CrPPTSh_TW2() As String
        Return GetMessage("RES_MdsShps_CrPPTSh_TW2")
    End Function

    Public Shared Function MdsShps_PrSize_TrIf() As String
        Return GetMessage("RES_MdsShps_PrSize_TrIf")
    End Function

    Public Shared Function MdsShps_LdFl_TrIf() As String
        Return GetMessage("RES_MdsShps_LdFl_TrIf")
    End Function

    ''' <summary>
    ''' ClsMdShp_Proces sits apart from ClsMdShp_Shp and ClsMdShp_Slide further down. Position in
    ''' the file is irrelevant, because each reads its own key.
    ''' </summary>
    Public Shared Function ClsMdShp_Proces() As String
        Return GetMessage("RES_ClsMdShp_Proces")
    End Function

    Public Shared Function ClsTmr_StpTime_TrcInf() As String
        Return GetMessage("RES_ClsTmr_StpTime_TrcInf")
    End Function

    ''' <summary>
    ''' The S_ERR keys keep the spellings of their method names, including "Intialized". A table
    ''' entry spelled differently would make this call return Nothing.
    ''' </summary>
    Public Shared Function S_ERR_NotIntialized() As String
        Return GetMessage("RES_S_ERR_NotIntialized")
    End Function

    Public Shared Function S_ERR_InvalidFileName() As String
        Return GetMessage("RES_S_ERR_InvalidFileName")
    End Function

    Public Shared Function S_ERR_FileNotFound() As String
        Return GetMessage("RES_S_ERR_FileNotFound")
    End Function

    Public Shared Function S_ERR_InvalidWindowHandle() As String
        Return GetMessage("RES_S_ERR_InvalidWindowHandle")
    End Function

    Public Shared Function S_ERR_CallToWinHelpFailed() As String
        Return GetMessage("RES_S_ERR_CallToWinHelpFailed")
    End Function

    Public Shared Function S_ERR_ComponentFailure() As String
        Return GetMessage("RES_S_ERR_ComponentFailure")
    End Function

    ''' <summary>
    ''' The Event texts come in register and unregister pairs for three targets, six keys in all.
    ''' Each pair must be present in a table for both sides to show text.
    ''' </summary>
    Public Shared Function Event_RegEvPPT_Exc() As String
        Return GetMessage("RES_Event_RegEvPPT_Exc")
    End Function

    Public Shared Function Event_UnRegEvPPT_Exc() As String
        Return GetMessage("RES_Event_UnRegEvPPT_Exc")
    End Function

    Public Shared Function Event_RegEvWrd_Exc() As String
        Return GetMessage("RES_Event_RegEvWrd_Exc")
    End Function

    Public Shared Function Event_UnRegEvWrd_Exc() As String
        Return GetMessage("RES_Event_UnRegEvWrd_Exc")
    End Function

    Public Shared Function Event_RegEvOL_Exc() As String
        Return GetMessage("RES_Event_RegEvOL_Exc")
    End Function

    Public Shared Function Event_UnRegEvOL_Exc() As String
        Return GetMessage("RES_Event_UnRegEvOL_Exc")
    End Function

    ''' <summary>
    ''' The OffUI menu and toolbar captions are read at call time. A menu built before the first
    ''' request still triggers construction when it asks for its first caption, so the language is
    ''' fixed then.
    ''' </summary>
    Public Shared Function OffUI_Crt_RdINI() As String
        Return GetMessage("RES_OffUI_Crt_RdINI")
    End Function

    Public Shared Function OffUI_Crt_StST() As String
        Return GetMessage("RES_OffUI_Crt_StST")
    End Function

    Public Shared Function OffUI_Crt_StLd() As String
        Return GetMessage("RES_OffUI_Crt_StLd")
    End Function

    Public Shared Function OffUI_Crt_StWt() As String
        Return GetMessage("RES_OffUI_Crt_StWt")
    End Function

    Public Shared Function OffUI_Crt_StCrt() As String
        Return GetMessage("RES_OffUI_Crt_StCrt")
    End Function

    Public Shared Function OffUI_Crt_StMn() As String
        Return GetMessage("RES_OffUI_Crt_StMn")
    End Function

    Public Shared Function OffUI_Crt_MnFCapSv() As String
        Return GetMessage("RES_OffUI_Crt_MnFCapSv")
    End Function

    Public Shared Function OffUI_Crt_MnFCapCp() As String
        Return GetMessage("RES_OffUI_Crt_MnFCapCp")
    End Function

    Public Shared Function OffUI_Crt_MnTtlCmpSv() As String
        Return GetMessage("RES_OffUI_Crt_MnTtlCmpSv")
    End Function

    Public Shared Function OffUI_Crt_MnTtlCmpOp() As String
        Return GetMessage("RES_OffUI_Crt_MnTtlCmpOp")
    End Function

    Public Shared Function OffUI_Crt_MnTtlHlp() As String
        Return GetMessage("RES_OffUI_Crt_MnTtlHlp")
    End Function

    Public Shared Function OffUI_Crt_MnTtlHCnt() As String
        Return GetMessage("RES_OffUI_Crt_MnTtlHCnt")
    End Function

    Public Shared Function OffUI_Crt_MnTtlHIdx() As String
        Return GetMessage("RES_OffUI_Crt_MnTtlHIdx")
    End Function

    Public Shared Function OffUI_Crt_MnTtlHReg() As String
        Return GetMessage("RES_OffUI_Crt_MnTtlHReg")
    End Function

    Public Shared Function OffUI_Crt_MnTtlHAbt() As String
        Return GetMessage("RES_OffUI_Crt_MnTtlHAbt")
    End Function

    Public Shared Function OffUI_Crt_MnTtlHAdd() As String
        Return GetMessage("RES_OffUI_Crt_MnTtlHAdd")
    End Function

    Public Shared Function OffUI_Crt_TBarCmpSv() As String
        Return GetMessage("RES_OffUI_Crt_TBarCmpSv")
    End Function

    Public Shared Function OffUI_Crt_TBarCmpOp() As String
        Return GetMessage("RES_OffUI_Crt_TBarCmpOp")
    End Function

    Public Shared Function OffUI_Crt_TBarHlp() As String
        Return GetMessage("RES_OffUI_Crt_TBarHlp")
    End Function

    Public Shared Function OffUI_Crt_TBarAbt() As String
        Return GetMessage("RES_OffUI_Crt_TBarAbt")
    End Function

    ''' <summary>
    ''' The two Rem keys end in "MnuFCnt" and "MnuFCmp", unlike the "MnTtl" keys above. Each one
    ''' matches its own method name.
    ''' </summary>
    Public Shared Function OffUI_Rem_MnuFCnt() As String
        Return GetMessage("RES_OffUI_Rem_MnuFCnt")
    End Function

    Public Shared Function OffUI_Rem_MnuFCmp() As String
        Return GetMessage("RES_OffUI_Rem_MnuFCmp")
    End Function

    Public Shared Function OffUI_Crt_Exc() As String
        Return GetMessage("RES_OffUI_Crt_Exc")
    End Function

    Public Shared Function OffUI_Rem_Exc() As String
        Return GetMessage("RES_OffUI_Rem_Exc")
    End Function

    Public Shared Function OffUI_Stat_Exc() As String
        Return GetMessage("RES_OffUI_Stat_Exc")
    End Function

    ''' <summary>
    ''' This text is looked up by the same culture rule as every other entry, so the wording it
    ''' supplies follows the user's chosen table.
    ''' </summary>
    Public Shared Function RegInst_LogMsg() As String
        Return GetMessage("RES_RegInst_LogMsg")
    End Function

    Public Shared Function ClsMdShp_Shp() As String
        Return GetMessage("RES_ClsMdShp_Shp")
    End Function

    Public Shared Function ClsMdShp_Slide() As String
        Return GetMessage("RES_ClsMdShp_Slide")
    End Function


#Region " frmTip "

    ''' <summary>
    ''' The frmTip accessors, including the label spelled "Lable1", read keys that copy those names
    ''' exactly. Each tip text is a separate entry.
    ''' </summary>
    Public Shared Function frmTip_text() As String
        Return GetMessage("RES_frmTip_text")
    End Function

    Public Shared Function frmTip_lblTop() As String
        Return GetMessage("RES_frmTip_lblTop")
    End Function

    Public Shared Function frmTip_lblTip1() As String
        Return GetMessage("RES_frmTip_lblTip1")
    End Function

    Public Shared Function frmTip_lblTip2() As String
        Return GetMessage("RES_frmTip_lblTip2")
    End Function

    Public Shared Function frmTip_lblTip3() As String
        Return GetMessage("RES_frmTip_lblTip3")
    End Function

    Public Shared Function frmTip_lblTip4() As String
        Return GetMessage("RES_frmTip_lblTip4")
    End Function

    Public Shared Function frmTip_lblShowMeHelp() As String
        Return GetMessage("RES_frmTip_lblShowMeHelp")
    End Function

    Public Shared Function frmTip_Lable1() As String
        Return GetMessage("RES_frmTip_Lable1")
    End Function


    Public Shared Function frmTip_chkboxStartup() As String
        Return GetMessage("RES_frmTip_chkboxStartup")
    End Function

    Public Shared Function frmTip_btnOk() As String
        Return GetMessage("RES_frmTip_btnOk")
    End Function

#End Region


#Region " frmAbt "

    ''' <summary>
    ''' The frmAbt accessors return only the static texts. Any version number or license data shown
    ''' with them is supplied outside this class.
    ''' </summary>
    Public Shared Function frmAbt_PrdName() As String
        Return GetMessage("RES_frmAbt_PrdName")
    End Function

    Public Shared Function frmAbt_lblVerText() As String
        Return GetMessage("RES_frmAbt_lblVerText")
    End Function

    Public Shared Function frmAbt_LicKey() As String
        Return GetMessage("RES_frmAbt_LicKey")
    End Function

    Public Shared Function frmAbt_LicName() As String
        Return GetMessage("RES_frmAbt_LicName")
    End Function

    Public Shared Function frmAbt_Warn() As String
        Return GetMessage("RES_frmAbt_Warn")
    End Function

    Public Shared Function frmAbt_CpyRight() As String
        Return GetMessage("RES_frmAbt_CpyRight")
    End Function

    Public Shared Function frmAbt_BtnAct() As String
        Return GetMessage("RES_frmAbt_BtnAct")
    End Function

    Public Shared Function frmAbt_BtnLic() As String
        Return GetMessage("RES_frmAbt_BtnLic")
    End Function


    Public Shared Function frmAbt_BtnCan() As String
        Return GetMessage("RES_frmAbt_BtnCan")
    End Function

    Public Shared Function frmAbt_Text() As String
        Return GetMessage("RES_frmAbt_Text")
    End Function

    ''' <summary>
    ''' The frmShMsg and frmShQuer button texts sit inside this region but are ordinary keyed
    ''' lookups. Region placement has no effect on which table or key is used.
    ''' </summary>
    Public Shared Function frmShMsg_btnOk_Txt() As String
        Return GetMessage("RES_frmShMsg_btnOk_Txt")
    End Function

    Public Shared Function frmShQuer_btnY_Txt() As String
        Return GetMessage("RES_frmShQuer_btnY_Txt")
    End Function

    Public Shared Function frmShQuer_btnN_Txt() As String
        Return GetMessage("RES_frmShQuer_btnN_Txt")
    End Function

#End Region


#Region " Local Cry Key Licensing Messages "

    ''' <summary>
    ''' Copies the release version and a long list of texts into the shared members of Messages.
    ''' Each GetMessage call runs now, so the texts are taken from the table fixed by the first
    ''' lookup. Calling this again re-reads the same table and assigns the same values, because the
    ''' instance is never rebuilt.
    ''' </summary>
    Public Shared Sub SetCrypkeyStrings()
        ' This places the license messages in the current language in the DLL.
        Messages.ReleaseVersion = baspublic.ReleaseVersion

        ' From here on the keys carry the "RES_CK_" prefix and do not follow the member names.
        ' Each assignment gives the member whatever GetString returns, which is Nothing for a key
        ' absent from the table.
        Messages.Cmn_ActivateNow = GetMessage("RES_CK_Cmn_ActivateNow")
        ' The member is spelled "Cmn_ClikeHere", but the key is "RES_CK_Cmn_ClickHere".
        ' Translators must match the key string, not the member name.
        Messages.Cmn_ClikeHere = GetMessage("RES_CK_Cmn_ClickHere")
        Messages.Cmn_Exit = GetMessage("RES_CK_Cmn_Exit")
        Messages.Cmn_ToContinue = GetMessage("RES_CK_Cmn_ToContinue")
        Messages.Cmn_ToPurchase_SN = GetMessage("RES_CK_Cmn_ToPurchase_SN")
        'frmFreeTrialExpired.vb 
        Messages.FrmFT_FreeTrial_Expired = GetMessage("RES_CK_FrmFT_Expired")
        ' FrmFT_Text, like the other Text members, receives a single entry. A table that lacks it
        ' leaves this member holding Nothing after the call.
        Messages.FrmFT_Text = GetMessage("RES_CK_FrmFT_Text")
        'frmWelcome.vb 
        Messages.FrmWC_Enjoy_FreeTrial = GetMessage("RES_CK_FrmWC_EnjoyFT")
        Messages.FrmWC_FreeTrial = GetMessage("RES_CK_FrmWC_FreeTrial")
        Messages.FrmWC_Text = GetMessage("RES_CK_FrmWC_Text")
        Messages.FrmWC_Welcome = GetMessage("RES_CK_FrmWC_Welcome")
        Messages.FrmWC_ToActivate_Now = GetMessage("RES_CK_FrmWC_ToActivate_Now")
        ' frmLicenseExpired.vb
        Messages.FrmLE_License_Expired = GetMessage("RES_CK_FrmLE_License_Expired")
        Messages.FrmLE_Text = GetMessage("RES_CK_FrmLE_Text")
        'frmLicensing.vb 
        Messages.FrmLic_Activate_Automatically = GetMessage("RES_CK_FrmLic_Activate_Auto")
        ' The member name ends in "ObriRa", but the key ends in "_PP". The entry must be named by
        ' the key.
        Messages.FrmLic_Activate_ObriRa = GetMessage("RES_CK_FrmLic_Activate_PP")
        Messages.FrmLic_Automatic = GetMessage("RES_CK_FrmLic_Automatic")
        Messages.FrmLic_Automatic_Reg = GetMessage("RES_CK_FrmLic_Auto_Reg")
        ' FrmLic_Close takes its text from the key "RES_CK_FrmLic_Transfer_Close", not from a key
        ' named after "Close".
        Messages.FrmLic_Close = GetMessage("RES_CK_FrmLic_Transfer_Close")
        Messages.FrmLic_Copy_Clipboard = GetMessage("RES_CK_FrmLic_Copy_Clip")
        Messages.FrmLic_Help = GetMessage("RES_CK_FrmLic_Help")
        Messages.FrmLic_Manual_Reg = GetMessage("RES_CK_FrmLic_Manual_Reg")
        Messages.FrmLic_SiteCode = GetMessage("RES_CK_FrmLic_Site_Code")
        Messages.FrmLic_SiteKey = GetMessage("RES_CK_FrmLic_Site_Key")
        Messages.FrmLic_Text = GetMessage("RES_CK_FrmLic_Text")
        Messages.FrmLic_Transfer_Another = GetMessage("RES_CK_FrmLic_Transfer_Another")
        Messages.FrmLic_Transfer_In = GetMessage("RES_CK_FrmLic_Transfer_In")
        ' This key is also read for FrmLic_Trans_License below, so both members receive the same
        ' text from one entry.
        Messages.FrmLic_Transfer_License = GetMessage("RES_CK_FrmLic_Transfer_Lic")
        Messages.FrmLic_Transfer_Out = GetMessage("RES_CK_FrmLic_Transfer_Out")
        Messages.FrmLic_Transfer_This = GetMessage("RES_CK_FrmLic_Transfer_This")
        Messages.FrmLic_Valid_SiteKey = GetMessage("RES_CK_FrmLic_Valid_SiteKey")
        Messages.FrmLic_Lic_Status = GetMessage("RES_CK_FrmLic_License_Stat")
        Messages.FrmLic_Trans_License = GetMessage("RES_CK_FrmLic_Transfer_Lic")
        Messages.FrmLic_Days_Remain = GetMessage("RES_CK_FrmLic_Days_Remain")
        Messages.FrmLic_Runs_Remain = GetMessage("RES_CK_FrmLic_Runs_Remain")
        ' FrmLic_Full is filled from the key "RES_CK_FrmLic_Lic_Unlimited". The separate
        ' FrmAbout_Lic_Full accessor further down reads a different entry,
        ' "RES_FrmAbout_Lic_Full".
        Messages.FrmLic_Full = GetMessage("RES_CK_FrmLic_Lic_Unlimited")
        Messages.FrmLic_Lic_Error = GetMessage("RES_CK_FrmLic_Lic_Error")
        ' "REg" here is part of the key, and lookup is case-sensitive. The table entry must use
        ' that exact capitalization, not "Reg".
        Messages.FrmLic_Reg_Trans = GetMessage("RES_CK_FrmLic_REg_Transfer")
        Messages.FrmLic_Reg_Trans_Text = GetMessage("RES_CK_FrmLic_REg_Transfer_Text")
        Messages.FrmLic_Reg_Succ = GetMessage("RES_CK_FrmLic_Lic_Regs_Succ")
        Messages.FrmLic_Trans_Succ = GetMessage("RES_CK_FrmLic_Lic_Trans_Succ")
        'frmLicenseWizard.vb 
        Messages.Wiz_Add_Address = GetMessage("RES_CK_Wiz_Add_Address")
        Messages.Wiz_Address = GetMessage("RES_CK_Wiz_Address")
        Messages.Wiz_Automatic_Enable = GetMessage("RES_CK_Wiz_Auto_Enable")
        Messages.Wiz_Cancel = GetMessage("RES_CK_Wiz_Cancel")
        Messages.Wiz_City = GetMessage("RES_CK_Wiz_City")
        Messages.Wiz_Company = GetMessage("RES_CK_Wiz_Company")
        Messages.Wiz_Complete_Request = GetMessage("RES_CK_Wiz_Compl_Reqst")
        Messages.Wiz_Country = GetMessage("RES_CK_Wiz_Country")
        Messages.Wiz_Elect_Regs = GetMessage("RES_CK_Wiz_Elect_Regst")
        Messages.Wiz_Email = GetMessage("RES_CK_Wiz_Email")
        Messages.Wiz_Enter_PrepaidSN = GetMessage("RES_CK_Wiz_Enter_PrepaidSN")
        Messages.Wiz_Fax = GetMessage("RES_CK_Wiz_Fax")
        Messages.Wiz_Fill_Following = GetMessage("RES_CK_Wiz_Fill_Following")
        Messages.Wiz_Finish = GetMessage("RES_CK_Wiz_Finish")
        Messages.Wiz_First_Name = GetMessage("RES_CK_Wiz_First_Name")
        Messages.Wiz_Gather_Info = GetMessage("RES_CK_Wiz_GatherInfo")
        Messages.Wiz_Last_Name = GetMessage("RES_CK_Wiz_Last_Name")
        Messages.Wiz_Next = GetMessage("RES_CK_Wiz_Next")
        Messages.Wiz_No = GetMessage("RES_CK_Wiz_No")
        Messages.Wiz_Phone = GetMessage("RES_CK_Wiz_Phone")
        Messages.Wiz_Please_Wait = GetMessage("RES_CK_Wiz_Please_Wait")
        ' The member is "Wiz_Postal_code", but its key is spelled "RES_CK_Wiz_Posta_Code". The
        ' table must use the key spelling.
        Messages.Wiz_Postal_code = GetMessage("RES_CK_Wiz_Posta_Code")
        Messages.Wiz_Press_Finish = GetMessage("RES_CK_Wiz_Press_Finish")
        Messages.Wiz_Press_Next = GetMessage("RES_CK_Wiz_Press_Next")
        Messages.Wiz_Previous = GetMessage("RES_CK_Wiz_Previous")
        Messages.Wiz_Send_Info = GetMessage("RES_CK_Wiz_Send_Info")
        Messages.Wiz_Serial_Number = GetMessage("RES_CK_Wiz_Serial_Number")
        Messages.Wiz_State = GetMessage("RES_CK_Wiz_State")
        Messages.Wiz_Text = GetMessage("RES_CK_Wiz_Text")
        Messages.Wiz_Thank_You = GetMessage("RES_CK_Wiz_Thank_You")
        Messages.Wiz_Verify_Email = GetMessage("RES_CK_Wiz_Verify_Email_Text")
        Messages.Wiz_Verify_Email_Entered = GetMessage("RES_CK_Wiz_Verify_Email_Entrd")
        Messages.Wiz_Verify_Email_IsCorrect = GetMessage("RES_CK_Wiz_Verify_Email_Corct")
        Messages.Wiz_Verify_Email_Text = GetMessage("RES_CK_Wiz_Verify_Email")
        Messages.Wiz_Yes = GetMessage("RES_CK_Wiz_Yes")
        Messages.Wiz_Welcome_Text = GetMessage("RES_CK_Wiz_Welcome_Txt")
        ' Joins two entries with vbNewLine. With "A" and "B" the member becomes "A", a line break,
        ' then "B". If either entry is absent, VB string concatenation treats Nothing as empty, so
        ' the member still holds the other part and the line break.
        Messages.Wiz_Bad_SerialNo = GetMessage("RES_CK_Wiz_Bad_Serial1") + vbNewLine + GetMessage("RES_CK_Wiz_Bad_Serial2")
        Messages.Wiz_No_SerialNo = GetMessage("RES_CK_Wiz_No_SerialNo")
        Messages.Wiz_Pers_Fld_Empty = GetMessage("RES_CK_Wiz_Pers_Fld_Empty")
        Messages.Wiz_Cancel_Conf = GetMessage("RES_CK_Wiz_Cancel_Conf")
        Messages.Wiz_SLNo_Invalid = GetMessage("RES_CK_Wiz_SLNo_Invalid")
        Messages.Wiz_Connect_Err1 = GetMessage("RES_CK_Wiz_Connect_Err1")
        Messages.Wiz_Connect_Err2 = GetMessage("RES_CK_Wiz_Connect_Err2")
        'frmWizardFinish.vb 
        Messages.Wiz_Connect_Err_WLCome1 = GetMessage("RES_CK_Wiz_Connect_Err_WLCome1")
        ' The WLCome parts 1 to 4 stay as four members here; nothing in this method joins them. A
        ' translation must keep each part meaningful on its own.
        Messages.Wiz_Connect_Err_WLCome2 = GetMessage("RES_CK_Wiz_Connect_Err_WLCome2")
        Messages.Wiz_Connect_Err_WLCome3 = GetMessage("RES_CK_Wiz_Connect_Err_WLCome3")
        Messages.Wiz_Connect_Err_WLCome4 = GetMessage("RES_CK_Wiz_Connect_Err_WLCome4")
        Messages.Wiz_Connect_Err_OutLook1 = GetMessage("RES_CK_Wiz_Connect_Err_OutLook1")
        Messages.Wiz_Connect_Err_OutLook2 = GetMessage("RES_CK_Wiz_Connect_Err_OutLook2")
        Messages.Wiz_Connect_Err_OutLook3 = GetMessage("RES_CK_Wiz_Connect_Err_OutLook3")
        Messages.Wiz_Connect_Err_OutLook4 = GetMessage("RES_CK_Wiz_Connect_Err_OutLook4")
        ' The three Auto_Email parts are assigned one by one. An absent part leaves just that
        ' member as Nothing, while the others are still set.
        Messages.Wiz_Connect_Err_Auto_Email1 = GetMessage("RES_CK_Wiz_Connect_Err_Auto_Email1")
        Messages.Wiz_Connect_Err_Auto_Email2 = GetMessage("RES_CK_Wiz_Connect_Err_Auto_Email2")
        Messages.Wiz_Connect_Err_Auto_Email3 = GetMessage("RES_CK_Wiz_Connect_Err_Auto_Email3")
        ' The Email text is spread over three groups: P1 with five parts, P2 with five and P3 with
        ' seven, seventeen keys in all. Each must exist in every table for its member to receive
        ' text.
        Messages.Wiz_Connect_Err_Email_P1_1 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P1_1")
        Messages.Wiz_Connect_Err_Email_P1_2 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P1_2")
        Messages.Wiz_Connect_Err_Email_P1_3 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P1_3")
        Messages.Wiz_Connect_Err_Email_P1_4 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P1_4")
        Messages.Wiz_Connect_Err_Email_P1_5 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P1_5")
        Messages.Wiz_Connect_Err_Email_P2_1 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P2_1")
        Messages.Wiz_Connect_Err_Email_P2_2 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P2_2")
        Messages.Wiz_Connect_Err_Email_P2_3 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P2_3")
        Messages.Wiz_Connect_Err_Email_P2_4 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P2_4")
        Messages.Wiz_Connect_Err_Email_P2_5 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P2_5")
        Messages.Wiz_Connect_Err_Email_P3_1 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P3_1")
        Messages.Wiz_Connect_Err_Email_P3_2 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P3_2")
        Messages.Wiz_Connect_Err_Email_P3_3 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P3_3")
        Messages.Wiz_Connect_Err_Email_P3_4 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P3_4")
        Messages.Wiz_Connect_Err_Email_P3_5 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P3_5")
        Messages.Wiz_Connect_Err_Email_P3_6 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P3_6")
        Messages.Wiz_Connect_Err_Email_P3_7 = GetMessage("RES_CK_Wiz_Connect_Err_Email_P3_7")
        ' Thank1 to Thank5 are the last assignments. If GetMessage throws, for example because no
        ' table can be loaded, the members not yet reached keep whatever value they held before
        ' this call.
        Messages.Wiz_Connect_Err_Thank1 = GetMessage("RES_CK_Wiz_Connect_Err_Thank1")
        Messages.Wiz_Connect_Err_Thank2 = GetMessage("RES_CK_Wiz_Connect_Err_Thank2")
        Messages.Wiz_Connect_Err_Thank3 = GetMessage("RES_CK_Wiz_Connect_Err_Thank3")
        Messages.Wiz_Connect_Err_Thank4 = GetMessage("RES_CK_Wiz_Connect_Err_Thank4")
        Messages.Wiz_Connect_Err_Thank5 = GetMessage("RES_CK_Wiz_Connect_Err_Thank5")
    End Sub

#End Region

#Region " About Licensing "

    ''' <summary>
    ''' These About texts are separate from the licensing members set in SetCrypkeyStrings. They are
    ''' fetched only when called, so they follow the same chosen table without being copied
    ''' anywhere.
    ''' </summary>
    Public Shared Function FrmAbout_Lic_Full() As String
        Return GetMessage("RES_FrmAbout_Lic_Full")
    End Function

    Public Shared Function FrmAbout_Lic_Unlimited() As String
        Return GetMessage("RES_FrmAbout_Lic_Unlimited")
    End Function

    Public Shared Function FrmAbout_Lic_ExpText() As String
        Return GetMessage("RES_FrmAbout_Lic_ExpText")
    End Function

    ''' <summary>
    ''' Days and LimitDays are two entries, and so are Runs and LimitRuns below. Each resolves
    ''' independently, so a table can hold one without the other.
    ''' </summary>
    Public Shared Function FrmAbout_Lic_Days() As String
        Return GetMessage("RES_FrmAbout_Lic_Days")
    End Function

    Public Shared Function FrmAbout_Lic_FreeTrial() As String
        Return GetMessage("RES_FrmAbout_Lic_FreeTrial")
    End Function

    Public Shared Function FrmAbout_Lic_LimitDays() As String
        Return GetMessage("RES_FrmAbout_Lic_LimitDays")
    End Function

    Public Shared Function FrmAbout_Lic_RunRem() As String
        Return GetMessage("RES_FrmAbout_Lic_RunRem")
    End Function

    Public Shared Function FrmAbout_Lic_Runs() As String
        Return GetMessage("RES_FrmAbout_Lic_Runs")
    End Function

    Public Shared Function FrmAbout_Lic_LimitRuns() As String
        Return GetMessage("RES_FrmAbout_Lic_LimitRuns")
    End Function

    ''' <summary>
    ''' TypeText is the last accessor and follows the same rule as all the others: the key is the
    ''' method name with "RES_" in front, looked up case-sensitively in the chosen table.
    ''' </summary>
    Public Shared Function FrmAbout_Lic_TypeText() As String
        Return GetMessage("RES_FrmAbout_Lic_TypeText")
    End Function

#End Region

#End Region

#End Region

End Class
