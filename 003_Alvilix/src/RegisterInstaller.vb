' Installs and removes the add-in assembly. Install registers it for COM with its code base,
' writes a settings file naming the assembly folder, and copies that file into the InstallRoot
' path of each PowerPoint version found under the machine's Office registry key. It then cleans
' the assembly folder and runs SETUPEX.exe from there. Uninstall walks the same keys to delete the
' copies before unregistering, with IsNumeric choosing which subkeys count as versions in both
' walks.
Imports System.IO
Imports System.ComponentModel
Imports System.Reflection
Imports System.Configuration.Install
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Imports Microsoft.Win32
<RunInstaller(True)> Public Class RegisterInstaller
    Inherits System.Configuration.Install.Installer

    'Installer overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    Public Sub New()
        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Registers the assembly for COM and copies a settings file naming the install folder into
    ''' every PowerPoint folder listed under the Office registry key. It then removes leftover files
    ''' and runs SETUPEX.exe. Any exception calls Rollback and is rethrown.
    ''' </summary>
    Public Overrides Sub Install(ByVal stateSaver As System.Collections.IDictionary)
        Try
            MyBase.Install(stateSaver)

            Dim lNum As Integer
            Dim i As Integer
            Dim objKey As RegistryKey
            Dim regInstaller As New RegistrationServices
            Dim asm As [Assembly] = Me.GetType.Assembly
            ' SetCodeBase records the assembly's file location in the COM registration so the host
            ' can locate it in the install folder.
            Dim RegFlag As AssemblyRegistrationFlags = AssemblyRegistrationFlags.SetCodeBase
            'Here you should include your install code
            regInstaller.RegisterAssembly(asm, RegFlag)

            Dim CodecsStr As String

            objKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Office")
            lNum = objKey.SubKeyCount
            ' Each subkey whose name passes IsNumeric is opened and searched for a child named
            ' PowerPoint; a key such as Common fails the test and is skipped.
            For i = 0 To lNum - 1
                If IsNumeric(CStr(objKey.GetSubKeyNames.GetValue(i))) = True Then

                    Dim Vers As Object = objKey.GetSubKeyNames.GetValue(i)
                    Dim nKey As Microsoft.Win32.RegistryKey
                    nKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Office\" & Vers)
                    Dim sLen As Integer
                    Dim s As Integer
                    sLen = nKey.SubKeyCount
                    For s = 0 To sLen - 1
                        If nKey.GetSubKeyNames.GetValue(s) = "PowerPoint" Then
                            Dim PPTKey As Microsoft.Win32.RegistryKey
                            PPTKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Office\" & Vers & "\PowerPoint\InstallRoot")
                            If Not PPTKey Is Nothing Then

                                Dim Path As String
                                Path = CStr(PPTKey.GetValue("Path", String.Empty))

                                ' CodecsStr stays Nothing unless some PowerPoint InstallRoot key
                                ' exists, which the cleanup guard after the loop relies on; when
                                ' several versions qualify, the same file is rewritten and copied
                                ' once per version.
                                CodecsStr = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
                                ' The value goes into section Lead14 with a leading space before
                                ' the folder path; the API creates the file if absent, and the
                                ' differing case of the name in the copy below still names the
                                ' same file on Windows.
                                WritePrivateProfileString("Lead14", "CodecsPath", " " & CodecsStr, CodecsStr & "\ModusAddin.ini")
                                If Not Path Is Nothing AndAlso Path.Length > 0 Then
                                    ' The file name is appended directly, so the Path value must
                                    ' end with a separator; an existing copy is overwritten.
                                    File.Copy(CodecsStr & "\ModusAddin.INI", Path & "ModusAddin.INI", True)
                                End If
                                PPTKey.Close()
                            End If
                        End If
                    Next
                    nKey.Close()
                End If
            Next
            objKey.Close()

            If Not String.IsNullOrEmpty(CodecsStr) Then
                File.Delete(CodecsStr & "\ModusAddin.INI")
                File.Delete(CodecsStr & "\ObriRaLog.txt")
                File.Delete(CodecsStr & "\Banner4Installer.bmp")
            End If


            Dim strName As String
            Dim Process As New Process
            ' Path here is System.IO.Path, since the string local of that name exists only inside
            ' the registry loop block.
            strName = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            Dim psi As New ProcessStartInfo(strName & "\SETUPEX.exe")
            Process.StartInfo = psi
            Process.Start()
            ' Install does not return until SETUPEX.exe exits; if it cannot be started, Start
            ' throws and the Catch below handles it.
            Process.WaitForExit()
            Process.Dispose()

        Catch ex As Exception
            ' Rollback gets the same state dictionary, and the rethrow passes the error on so the
            ' installation reports failure.
            Rollback(stateSaver)
            Throw
        End Try


    End Sub
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" ( _
        ByVal lpSectionName As String, _
        ByVal lpKeyName As String, _
        ByVal lpString As String, _
        ByVal lpFileName As String) As Integer
    Public Overrides Sub Uninstall(ByVal savedState As System.Collections.IDictionary)
        Try

            Dim lNum As Integer
            Dim i As Integer

            'Here you should include your un-install code
            Dim objKey As RegistryKey
            objKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Office")
            If Not objKey Is Nothing Then
                lNum = objKey.SubKeyCount
                For i = 0 To lNum - 1
                    If IsNumeric(CStr(objKey.GetSubKeyNames.GetValue(i))) = True Then
                        Dim Vers As Object = objKey.GetSubKeyNames.GetValue(i)
                        Dim nKey As Microsoft.Win32.RegistryKey
                        nKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Office\" & Vers)
                        Dim sLen As Integer
                        Dim s As Integer
                        sLen = nKey.SubKeyCount
                        For s = 0 To sLen - 1
                            If nKey.GetSubKeyNames.GetValue(s) = "PowerPoint" Then
                                Dim PPTKey As Microsoft.Win32.RegistryKey
                                PPTKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Office\" & Vers & "\PowerPoint\InstallRoot")
                                If Not PPTKey Is Nothing Then
                                    Dim Path As String
                                    Path = CStr(PPTKey.GetValue("Path", String.Empty))
                                    If Not Path Is Nothing AndAlso Path.Length > 0 Then
                                        ' Removes the copy Install placed in each PowerPoint
                                        ' folder, again relying on Path ending with a separator.
                                        File.Delete(Path & "ModusAddin.INI")
                                    End If
                                    PPTKey.Close()
                                End If
                            End If
                        Next
                        nKey.Close()
                    End If

                Next
                objKey.Close()
            End If


            Dim regInstaller As New RegistrationServices
            Dim asm As [Assembly] = Me.GetType.Assembly
            ' Unregistration comes after file cleanup, so an exception in the registry walk skips
            ' it and the base Uninstall, and the Catch only shows the message.
            regInstaller.UnregisterAssembly(asm)

            MyBase.Uninstall(savedState)

        Catch ex As Exception
            Messager.ShowError(ex.Message, String.Empty)

        End Try
    End Sub

    Private Function IsNumeric(ByVal VersionName As String) As Boolean
        Try
            Dim var As Double
            var = Convert.ToDouble(VersionName)
            Return True
        Catch ex As Exception
            If VersionName = "9.0" Then
                Return True
            ElseIf VersionName = "10.0" Then
                Return True
            ElseIf VersionName = "11.0" Then
                Return True
            ElseIf VersionName = "12.0" Then
                Return True
            ElseIf VersionName = "13.0" Then
                Return True
            End If
            Return False
        End Try
    End Function

End Class
