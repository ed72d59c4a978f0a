' Stand-in for CrypKey.CrypKeyNET2, the CrypKey licence engine that 002_CrypKeyLicensing calls.
' It starts, but holds no licence and grants none: authorization, licence questions, free trial,
' site key and transfers all refuse with codes of its own, and ExplainErr/ExplainErr2 compose
' their text from the code they are given. The site code is computed from this machine and user.
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions

Namespace CrypKey

    Public Class CrypKeyNET2

        Public Enum CKExplainEnum
            ckEXP_CallFailed = 1
            ckEXP_SaveDataFailed = 3
            ckEXP_AuthorizeFailedUnex = 4
            ckEXP_RegisterTransferFailed = 5
            ckExpFreeTrialErr = 6
        End Enum

        Public Enum CKWhichEnum
            ckOPT_FINANCIAL_STATUS = 1
            ckOPT_Ds_UNTIL_EXPIRATION = 2
            ckOPT_DS_CONSUMED = 3
            ckwhLeftDays = 4
            ckwhCurDate = 5
        End Enum

        ' The engine's own refusals; ExplainErr reads their names.
        Private Enum Refusal
            EngineNotStarted = -2
            NoLicenceHeld = -3
            FreeTrialRefused = -4
            SiteKeyRefused = -5
            TransferRefused = -6
        End Enum

        Private started As Boolean

        Public Function InitCrypKey(ByVal sLicenseFile As String, ByVal sMasterKey As String, ByVal sUserKey As String, ByVal nFlags As Integer, ByVal nNetTimeout As Integer) As Integer
            started = True
            Return 0
        End Function

        Public Sub EndCrypKey()
            started = False
        End Sub

        Public Function GetAuthorization2(ByVal nUses As Integer) As Integer
            Return Refuse(Refusal.NoLicenceHeld)
        End Function

        ' No licence is held, so every question about one is refused like the other calls.
        Public Function Get1RestInfo(ByVal which As CKWhichEnum) As Integer
            Return Refuse(Refusal.NoLicenceHeld)
        End Function

        Public Function ReadyToTryDays(ByVal nLevel As Integer, ByVal nDays As Integer, ByVal nVersion As Integer, ByVal nCopies As Integer) As Integer
            Return Refuse(Refusal.FreeTrialRefused)
        End Function

        Public Function SaveSiteKey(ByVal sSiteKey As String) As Integer
            Return Refuse(Refusal.SiteKeyRefused)
        End Function

        Public Function KillLicense() As Integer
            Return Refuse(Refusal.NoLicenceHeld)
        End Function

        Public Function TransferIn(ByVal sDir As String) As Integer
            Return Refuse(Refusal.TransferRefused)
        End Function

        Public Function TransferOut(ByVal sDir As String) As Integer
            Return Refuse(Refusal.TransferRefused)
        End Function

        Public Function RegisterTransfer(ByVal sDir As String) As Integer
            Return Refuse(Refusal.TransferRefused)
        End Function

        ' Four groups of four hex digits from a hash of the machine and user names.
        Public Function GetSiteCode2() As String
            Dim hash As Byte() = SHA1.Create().ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName & "\" & Environment.UserName))
            Dim hex As String = BitConverter.ToString(hash, 0, 8).Replace("-", "")
            Return Regex.Replace(hex, "(.{4})(?!$)", "$1 ")
        End Function

        Public Function ExplainErr(ByVal which As CKExplainEnum, ByVal nErr As Integer) As String
            Dim meaning As String = "unknown error"
            If [Enum].IsDefined(GetType(Refusal), nErr) Then
                meaning = Regex.Replace(CType(nErr, Refusal).ToString(), "(?<!^)([A-Z])", " $1").ToLower()
            End If
            Return "CrypKey error " & nErr & ": " & meaning
        End Function

        Public Function ExplainErr2(ByVal which As CKExplainEnum, ByVal nErr As Integer) As String
            Return ExplainErr(which, nErr)
        End Function

        Private Function Refuse(ByVal reason As Refusal) As Integer
            If Not started Then Return Refusal.EngineNotStarted
            Return reason
        End Function

    End Class

End Namespace
