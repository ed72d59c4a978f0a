' Stand-in for PowerPoint the program: it opens the presentation named on its command line, creates the COM add-in
' registered as Alvilix.Connect (the class in this folder that carries that ProgId), connects it at startup and
' disconnects it when its window closes.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Extensibility
Imports Microsoft.Office.Core
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

Module PowerPointHost

    Private Const AddInProgId As String = "Alvilix.Connect"

    Sub Main(ByVal Args() As String)
        Application.EnableVisualStyles()
        Dim App As New PowerPoint.Application
        Dim Window As New HostWindow(App)
        App.MainWindow = Window
        If Args.Length > 0 Then
            Try
                App.Presentations.Open(Args(0), MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
            Catch ex As Exception
                Console.Error.WriteLine("PowerPointHost: " & Args(0) & ": " & ex.Message)
            End Try
        End If

        Dim AddIn As IDTExtensibility2 = CreateAddIn(AddInProgId)
        ' Office passes a 1-based array; its first element tells how Office was started (1: by the user).
        Dim Custom As Array = Array.CreateInstance(GetType(Object), {1}, {1})
        Custom.SetValue(1, 1)
        If AddIn IsNot Nothing Then
            Call Guarded(Sub() AddIn.OnConnection(App, ext_ConnectMode.ext_cm_Startup, Nothing, Custom))
            Call Guarded(Sub() AddIn.OnStartupComplete(Custom))
            AddHandler Window.FormClosing,
                Sub()
                    Window.Detach()
                    Call Guarded(Sub() AddIn.OnBeginShutdown(Custom))
                    Call Guarded(Sub() AddIn.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, Custom))
                End Sub
        End If
        Application.Run(Window)
    End Sub

    ''' <summary>The add-in class with the ProgId, looked for in every assembly in the host's folder.</summary>
    Private Function CreateAddIn(ByVal ProgId As String) As IDTExtensibility2
        Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
        For Each File As String In Directory.GetFiles(Folder, "*.dll")
            Dim Types() As Type
            Try
                Types = Assembly.LoadFrom(File).GetTypes()
            Catch ex As ReflectionTypeLoadException
                Types = Array.FindAll(ex.Types, Function(t) t IsNot Nothing)
            Catch ex As Exception
                Continue For
            End Try
            For Each Candidate As Type In Types
                Dim Id As ProgIdAttribute = CType(Attribute.GetCustomAttribute(Candidate, GetType(ProgIdAttribute)), ProgIdAttribute)
                If Id IsNot Nothing AndAlso Id.Value = ProgId AndAlso GetType(IDTExtensibility2).IsAssignableFrom(Candidate) Then
                    Return CType(Activator.CreateInstance(Candidate), IDTExtensibility2)
                End If
            Next
        Next
        Console.Error.WriteLine("PowerPointHost: no add-in is registered as " & ProgId & " in " & Folder)
        Return Nothing
    End Function

    ''' <summary>As Office does, an add-in's failure is reported and the host goes on.</summary>
    Friend Sub Guarded(ByVal Work As Action)
        Try
            Work()
        Catch ex As Exception
            Console.Error.WriteLine("PowerPointHost: " & ex.ToString())
        End Try
    End Sub

End Module
