' Holds the licensing state shared across the process: the licensing library object and its result
' code, the wizard objects, the keys, and the license file path. All of these are created when the
' module is first used.
Option Strict Off
Option Explicit On

Imports CrypKey
Imports CasperWizardNET
Imports System.IO
Imports System.Security.Permissions
Imports System.Security.Principal

Module [global]

    Public ckerr As Long
    Public ck As New CrypKey.CrypKeyNET2

    'Set the variable strGlobalSiteCode to hold the value of the site code
    Public strGlobalSiteCode = String.Empty

    Public l_casper As New CasperPurchase
    Public l_option As New CasperOptions
    Public csp As New CasperWizard
    Public VersionInfo As Integer = 1

    Public LicenseEnable As Boolean = True

    Public oplevel As Long
    Public MasterKey As String = "YOUR_MASTER_KEY"
    Public UserKey As String = "YOUR_USER_KEY"
    Public LicenseDirectory As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
    ''' <summary>
    ''' The path is joined with a literal backslash, so it points at a file beside the running
    ''' assembly only when Windows-style paths are used.
    ''' </summary>
    Public LicenseFile As String = LicenseDirectory & "\ppressed.lic"
    Public SiteKey As String
    Public SiteCode As String
    Public KillCode As String
    Public bHelpstatus As Boolean

End Module
