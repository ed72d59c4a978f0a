' Acts as the COM add-in entry point that the Office host drives through IDTExtensibility2.
' OnConnection identifies the host by its Name, records the application type on Init.OfficeUI and
' publishes this instance through Connection. OnStartupComplete then starts Init, but only for
' PowerPoint. OnDisconnection reads the recorded type to decide whether to terminate Init.
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports System.ComponentModel.Design

<GuidAttribute("7BC0501B-556C-4D4C-903C-E573DCD8DA25"), ProgIdAttribute("Alvilix.Connect")> _
Public Class Connect
    Implements Extensibility.IDTExtensibility2
    Private addInInstance As Object
    Public WordApp As Word.Application
    Public WithEvents PowerPointApp As PowerPoint.Application
    Public Init As New Init
    ''' <summary>
    ''' Normal-state window position and size, read from PowerPoint in OnConnection and written back
    ''' in OnStartupComplete.
    ''' </summary>
    Private lTop As Single
    Private lLeft As Single
    Private lHeight As Single
    Private lWidth As Single

    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
        Try
            ' When the second element of custom equals 3, the PowerPoint reference is cleared and
            ' none of the setup below runs, so OnStartupComplete leaves at its first check.
            If (custom.GetValue(1) = 3) Then
                Me.PowerPointApp = Nothing
            Else
                ' Only startup and after-startup connections record the instance and host; any
                ' other connect mode leaves the fields and Connection untouched.
                If connectMode = Extensibility.ext_ConnectMode.ext_cm_AfterStartup Or connectMode = Extensibility.ext_ConnectMode.ext_cm_Startup Then
                    Me.addInInstance = addInInst
                    Dim app As Object = application.name
                    ' The host is matched on its exact Name text; a name matching no branch still
                    ' reaches Connection = Me but leaves the application type unchanged.
                    If app = "Microsoft PowerPoint" Then
                        Me.PowerPointApp = CType(application, PowerPoint.Application)

                        Me.PowerPointApp.Visible = Microsoft.Office.Core.MsoTriState.msoTrue
                        Me.Init.OfficeUI.OfficeApplicationType = OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT
                        lTop = Me.PowerPointApp.Top
                        lLeft = Me.PowerPointApp.Left
                        lHeight = Me.PowerPointApp.Height
                        lWidth = Me.PowerPointApp.Width
                    ElseIf app = "Microsoft Word" Then
                        Me.Init.OfficeUI.OfficeApplicationType = OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD
                    ElseIf app = "Outlook" Then
                        Me.Init.OfficeUI.OfficeApplicationType = OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
                    End If
                    Connection = Me
                End If
            End If
        Catch ex As Exception
            Messager.ShowError(ex.Message, String.Empty)
        End Try
    End Sub

    Public Sub OnStartupComplete(ByRef custom As Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete
        Try
            ' PowerPointApp is assigned only in OnConnection's PowerPoint branch, so Word and
            ' Outlook hosts leave here before the Select.
            If (Me.PowerPointApp Is Nothing) Then Exit Sub
            Select Case Me.Init.OfficeUI.OfficeApplicationType
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT
                    Me.Init.Start()
                    ' A maximized window is switched to normal so the bounds captured at
                    ' connection can be applied, then it is maximized again; those bounds become
                    ' the size the window returns to when restored, and DoEvents lets the pending
                    ' window messages run.
                    If Connection.PowerPointApp.WindowState = PowerPoint.PpWindowState.ppWindowMaximized Then
                        Connection.PowerPointApp.WindowState = PowerPoint.PpWindowState.ppWindowNormal
                        Connection.PowerPointApp.Top = lTop
                        Connection.PowerPointApp.Left = lLeft
                        Connection.PowerPointApp.Height = lHeight
                        Connection.PowerPointApp.Width = lWidth
                        Connection.PowerPointApp.WindowState = PowerPoint.PpWindowState.ppWindowMaximized
                        System.Windows.Forms.Application.DoEvents()
                    End If

                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
            End Select
        Catch ex As Exception
            Messager.ShowError(ex.Message, String.Empty)
        End Try
    End Sub

    Public Sub OnBeginShutdown(ByRef custom As Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
    End Sub


    ''' <summary>
    ''' EndLicensing runs after the Select for every host type, and with no Try here an exception
    ''' from Terminate or EndLicensing reaches the host.
    ''' </summary>
    Public Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, ByRef custom As Array) Implements Extensibility.IDTExtensibility2.OnDisconnection
        Select Case Me.Init.OfficeUI.OfficeApplicationType
            Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT
                Me.Init.Terminate()
            Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD
            Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
        End Select

        EndLicensing()
    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate
        Try
        Catch ex As Exception
            Messager.ShowError(ex.Message, String.Empty)
        End Try
    End Sub

    Public ReadOnly Property IsCalledFromAddin() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Unlike the interface overload, this one terminates Init for all three host types and does
    ''' not end licensing.
    ''' </summary>
    Public Sub OnDisconnection()
        Select Case Init.OfficeUI.OfficeApplicationType
            Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT, OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD, OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
                Init.Terminate()
        End Select
    End Sub

End Class
