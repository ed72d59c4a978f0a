' Holds the add-in's shared state and helpers: the Connect object, the CrypKey init code, the
' release version string and a user-cancel flag. Version checks are substring matches against
' ReleaseVersion, and they decide the logo behaviour and which disclaimer resource string is used.
' GetPowerPointVersion turns the host's version string into a major number. The ShowfrmX helpers
' open each dialog modally, and ShowOriginalForms uses the current culture to choose between the
' standard form and its Ext variant.
Option Strict On
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop

Imports Microsoft.Office.Core


Imports System.Drawing.Drawing2D
Imports System.Security.Permissions
Imports System.Resources
Imports System.Reflection

Module baspublic

''' <summary>
''' Must be assigned before GetPowerPointVersion runs, because that function reads PowerPointApp
''' from it.
''' </summary>
Public Connection As Connect

''' <summary>
''' Set by Init.Start from CkInitialize, and passed by Actions to CKGetInitError when initialization
''' failed.
''' </summary>
Public initCrypkeyError As Integer = 0

Public Const m_ShapeTempName As String = "<ModusShpNameTemp>"

''' <summary>
''' Every IsVersion check searches this string, so changing it changes HideLogo, IsTelraNixLogo and
''' GetDisclaimerNoticeTxt together.
''' </summary>
Public ReleaseVersion As String = "4.0.1.002"

Public clsLicensing As ClpLicensing.LicensingCls = Nothing

Public IsPreventonInitialized As Boolean = False

Public ShowTips As Boolean = True

'Temporary collection used for sorting files
Public collFilesToCompress As New clsFilesToCompress

Private bUserCancelled As Boolean = False


Function HideLogo() As Boolean

    ' With ReleaseVersion as set here, "4.0.1" matches, so this function and IsTelraNixLogo both
    ' return True.
    If IsVersion("4.1.1") Or IsVersion("4.1.2") Or IsVersion("4.1.3") Or _
        IsVersion("4.1.4") Or IsVersion("4.1.5") Or IsVersion("4.0.1") Then
        Return True
    Else
        Return False
    End If
End Function

Function IsTelraNixLogo() As Boolean

    If IsVersion("4.1.1") Or IsVersion("4.1.2") Or IsVersion("4.1.3") Or _
        IsVersion("4.1.4") Or IsVersion("4.1.5") Or IsVersion("4.1.7") Or IsVersion("4.1.8") Or IsVersion("4.0.1") Then
        Return True
    Else
        Return False
    End If
End Function

Function IsVersion(ByVal version As String) As Boolean

    If ReleaseVersion.IndexOf(version) > -1 Then
        Return True
    Else
        Return False
    End If

End Function

'Disclaimer Notice Text (version customization)
Function GetDisclaimerNoticeTxt() As String

    Dim strNotice As String = String.Empty

    If IsVersion("4.2.1") Or IsVersion("4.2.2") Then
        strNotice = ResourceMessages.frmBgn_lblNoticTLtxt
    ElseIf IsVersion("4.3.1") Then
        strNotice = ResourceMessages.frmBgn_lblNoticBTtxt
    ElseIf IsVersion("4.4.1") Then
        strNotice = ResourceMessages.frmBgn_lblNoticDelltxt
    ElseIf IsVersion("4.5.1") Then
        strNotice = ResourceMessages.frmBgn_lblNoticSanDsktxt
    ElseIf IsVersion("4.6.1") Then
        strNotice = ResourceMessages.frmBgn_lblNoticSaturntxt
    Else
        strNotice = String.Empty
    End If

    Return strNotice


End Function

''' <summary>
''' Module-wide flag backed by bUserCancelled, which starts False; nothing in this module resets it.
''' </summary>
Property UserCancelled() As Boolean
    Get
        Return bUserCancelled
    End Get
    Set(ByVal Value As Boolean)
        bUserCancelled = Value
    End Set
End Property

' What GetPowerPointVersion returns for PowerPoint 2000 ("9.0").
Public Const VERSION_PPT2000 As Integer = 9

Public Function GetPowerPointVersion() As Integer

    Dim iPowerPointVersion As Integer = 0
    Try

        ' "9.0" is matched as a string; any other value is parsed as a Double in the invariant
        ' culture and converted by CInt, so "12.0" gives 12.
        If CType(Connection.PowerPointApp, PowerPoint._Application).Version.ToString = "9.0" Then
            iPowerPointVersion = 9
        Else
            iPowerPointVersion = CInt(Double.Parse(CType(Connection.PowerPointApp, PowerPoint._Application).Version, System.Globalization.CultureInfo.InvariantCulture))
        End If


    Catch ex As Exception

        ' When parsing fails, only the exact strings "9.0" through "12.0" map to a number, and any
        ' other version leaves the result at 0.
        garlador.Tracing.TraceInformation("PowerPoint Version", ex.Message)

        If CType(Connection.PowerPointApp, PowerPoint._Application).Version.ToString = "9.0" Then
            iPowerPointVersion = 9
        ElseIf CType(Connection.PowerPointApp, PowerPoint._Application).Version.ToString = "10.0" Then
            iPowerPointVersion = 10
        ElseIf CType(Connection.PowerPointApp, PowerPoint._Application).Version.ToString = "11.0" Then
            iPowerPointVersion = 11
        ElseIf CType(Connection.PowerPointApp, PowerPoint._Application).Version.ToString = "12.0" Then
            iPowerPointVersion = 12
        End If

    End Try

    Return iPowerPointVersion

End Function

Function ShowOriginalForms() As Boolean

    Dim b As Boolean = True
    Try
        Dim sTwoLetterISOLanguageName As String
        ' Example: culture "fr-CA" yields "fr", so the Ext forms are used, while "en-US" keeps the
        ' standard ones.
        sTwoLetterISOLanguageName = System.Globalization.CultureInfo.CurrentCulture.ToString.Substring(0, 2)
        If sTwoLetterISOLanguageName.IndexOf("fr") > -1 Then b = False
    Catch ex As Exception
        ' A culture name shorter than two characters makes Substring throw, and handling it here
        ' keeps the standard forms.
        b = True
    End Try

    Return b

End Function

Function ShowfrmTips() As Object

    If ShowOriginalForms() Then
        Dim frmTipsS As New frmTips
        ' Each ShowfrmX helper creates a new instance and shows it with ShowDialog, blocking until
        ' the user closes it.
        frmTipsS.ShowDialog()
    Else
        Dim frmTipsS As New frmTipsExt
        frmTipsS.ShowDialog()
    End If

End Function

Function ShowfrmAbout() As Object

    If ShowOriginalForms() Then
        Dim frmAboutS As New FrmAbout
        frmAboutS.ShowDialog()
    Else
        Dim frmAboutS As New frmAboutExt
        frmAboutS.ShowDialog()
    End If

End Function

Function ShowfrmOptions() As Object

    If ShowOriginalForms() Then
        Dim frmOpts As New frmOptions
        frmOpts.ShowDialog()
    Else
        Dim frmOpts As New frmOptionsExt
        frmOpts.ShowDialog()
    End If

End Function

Function ShowfrmBegin() As Object

    If ShowOriginalForms() Then
        Dim frmBgn As New frmBegin
        frmBgn.ShowDialog()
    Else
        Dim frmBgn As New frmBeginExt
        frmBgn.ShowDialog()
    End If

End Function

Function ShowfrmProgress() As Object

    If ShowOriginalForms() Then
        Dim frmProg As New frmProgress
        frmProg.ShowDialog()
    Else
        Dim frmProg As New frmProgressExt
        frmProg.ShowDialog()
    End If

End Function

End Module
