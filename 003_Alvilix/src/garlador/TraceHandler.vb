' Formats trace messages and sends them through System.Diagnostics.Trace to the listeners that the
' TraceTo_ subs register: console, file, event log or list box. It also mirrors text, images and
' progress values onto WinForms controls that the caller hands in. Trace builds one pipe-separated
' line and filters it by Trace_TypeMask, and the typed wrappers only supply a fixed type letter.
' Each control update is silently skipped until the matching registration call has stored that
' control, so registration must come first. All of this state lives in module-level fields shared
' by the whole program.
Namespace garlador

#Region " Module Tracing "

Public Module Tracing

#Region " Private DataField Panel "

    ''' <summary>
    ''' Panel_ is the only panel that Trace updates on its own; Panel2_ and Panel3_ change only
    ''' through TracePanel2 and TracePanel3.
    ''' </summary>
    Private Panel_ As StatusBarPanel
    Private Panel2_ As StatusBarPanel
    Private Panel3_ As StatusBarPanel
    ''' <summary>
    ''' These are public, so callers may set or read them directly as well as through
    ''' TraceTo_LeadCtrl and TraceTo_LeadThumbCtrl.
    ''' </summary>
    Public LeadCtrl_ As PictureBox
    Public LeadThumbCtrl_ As PictureBox
    Private PrgBarSlide_ As ProgressBar
    Private PrgBarShape_ As ProgressBar
    Private lblSlide_ As Label
    Private lblShape_ As Label
    Private frmPrg_ As Form


#End Region

#Region " Public DataField Trace "


    ''' <summary>
    ''' When True, the first column is the current thread's hash code, not a thread name.
    ''' </summary>
    Public Trace_AddThreadName As Boolean = True
    Public Trace_TimestampFormat As String = "yyyy-MM-dd HH:mm:ss"
    Public Trace_AddTimestamp As Boolean = True
    ''' <summary>
    ''' A type is traced when its letter occurs in this string, so with this default, TraceStatus
    ''' ("S") writes nothing.
    ''' </summary>
    Public Trace_TypeMask As String = "TDIWE"
    ''' <summary>
    ''' Zero writes the context unchanged, a positive value pads or cuts it to that width, and a
    ''' negative value drops the context column entirely.
    ''' </summary>
    Public Trace_ContextWidth As Integer = 0

#End Region

#Region " Prviate DataField "

    ''' <summary>
    ''' Only the file listener is kept, so that TraceTo_FileClose can close and remove it.
    ''' </summary>
    Private myTextListener As System.diagnostics.TextWriterTraceListener = Nothing

#End Region

#Region " Public function Trace (1 overload) "

    ''' <summary>
    ''' Returns the line it wrote; when the type is filtered out, the function ends without a Return
    ''' and gives Nothing. An empty type is always traced. With defaults the line reads like "00042
    ''' | timestamp | E | Form1 | text".
    ''' </summary>
    Public Function Trace(ByVal TraceType_in As String, _
                          ByVal TraceContext_in As String, _
                          ByVal TraceText_in As String) As String

        Dim doTrace As Boolean

        If TraceType_in = "" Then
            doTrace = True
        Else
            ' InStr gives a 1-based position or 0, so a multi-letter type also passes when it
            ' appears contiguously in the mask, e.g. "IW".
            If InStr(Trace_TypeMask, TraceType_in) > 0 Then
                doTrace = True
            End If
        End If

        If doTrace Then

            Dim TraceOutputString_out As String = ""
            If Trace_AddThreadName Then
                If TraceOutputString_out <> "" Then TraceOutputString_out &= " | "
                ' Format pads the hash code to five digits, e.g. 7 becomes "00007".
                TraceOutputString_out &= Format(System.Threading.Thread.CurrentThread.GetHashCode(), "00000")
            End If

            ' An empty format string suppresses the timestamp even when Trace_AddTimestamp is
            ' True.
            If Trace_AddTimestamp And Trace_TimestampFormat <> "" Then
                If TraceOutputString_out <> "" Then TraceOutputString_out &= " | "
                TraceOutputString_out &= Format(Now, Trace_TimestampFormat)
            End If

            ' Separators are added only after a non-empty prefix, so with thread and timestamp off
            ' the line starts with the type letter.
            If TraceOutputString_out <> "" Then TraceOutputString_out &= " | "
            TraceOutputString_out &= TraceType_in

            ' With width 6, "Main" becomes "Main  " and "Tracing" becomes "Tracin", which keeps
            ' the columns aligned.
            If Trace_ContextWidth > 0 Then
                If TraceContext_in.length < Trace_ContextWidth Then
                    TraceContext_in = TraceContext_in.PadRight(Trace_ContextWidth)
                ElseIf TraceContext_in.length > Trace_ContextWidth Then
                    TraceContext_in = TraceContext_in.substring(0, Trace_ContextWidth)
                End If
            End If
            If Trace_ContextWidth >= 0 Then
                If TraceOutputString_out <> "" Then TraceOutputString_out &= " | "
                TraceOutputString_out &= TraceContext_in
            End If

            If TraceOutputString_out <> "" Then TraceOutputString_out &= " | "
            ' Empty text is replaced by a new line and a resource message, and the status panel
            ' below then shows that replacement too.
            If TraceText_in = "" Then TraceText_in = vbCrLf & ResourceMessages.Trc_Trc_TrcTxt
            TraceOutputString_out &= TraceText_in

            ' Each line is flushed immediately, so file and console listeners hold it even if the
            ' program stops right after.
            System.diagnostics.Trace.WriteLine(TraceOutputString_out)
            System.diagnostics.Trace.Flush()

            'Check so not Nothing
            If Not IsNothing(Panel_) Then
                ' Set value on statusbar panel
                Panel_.Text = TraceText_in
            End If

            Return TraceOutputString_out

        End If

    End Function

#End Region

#Region " Public function TracePanel2 (1 overload) "

    ''' <summary>
    ''' None of these helper functions declares a return type or returns a value, so they yield
    ''' Nothing and act as subs.
    ''' </summary>
    Public Function TracePanel2(ByVal sValue As String)
        'Check so not Nothing
        If Not IsNothing(Panel2_) Then
            Panel2_.Text = sValue
        End If
    End Function

#End Region

#Region " Public function TracePanel3 (1 overload) "

    Public Function TracePanel3(ByVal sValue As String)
        'Check so not Nothing
        If Not IsNothing(Panel3_) Then
            Panel3_.Text = sValue
        End If
    End Function

#End Region

#Region " Public function TraceLeadCtrl (1 overload) "

    Public Function TraceLeadCtrl(ByVal BitmapImage_in As System.Drawing.Image)
        'Check so not Nothing
        If Not IsNothing(LeadCtrl_) Then
            LeadCtrl_.Image = BitmapImage_in
        End If
    End Function

#End Region

#Region " Public function TraceLeadThumbCtrl (1 overload) "

    Public Function TraceLeadThumbCtrl(ByVal BitmapImage_in As System.Drawing.Image)
        'Check so not Nothing
        If Not IsNothing(LeadThumbCtrl_) Then
            LeadThumbCtrl_.Image = BitmapImage_in
        End If
    End Function

#End Region

#Region " Public function TraceFrmProgress (1 overload) "

    ''' <summary>
    ''' Only brings the form to the front when bShow is True; False does nothing and does not hide
    ''' the form.
    ''' </summary>
    Public Function TraceFrmProgress(ByVal bShow As Boolean)
        If Not IsNothing(frmPrg_) Then
            If bShow = True Then frmPrg_.Focus()
        End If
    End Function

#End Region

#Region " Public function TraceToSlideProgress (1 overload) "
    ''' <summary>
    ''' Stores the bar that TraceSlideProgress later updates; until then TraceSlideProgress is a
    ''' no-op.
    ''' </summary>
    Public Function TraceToSlideProgress(ByVal PrgBarSlide_in As ProgressBar)
        PrgBarSlide_ = PrgBarSlide_in
    End Function
#End Region

#Region " Public function TraceToSlideLabel (1 overload) "
    Public Function TraceToSlideLabel(ByVal lblSlide_in As Label)
        lblSlide_ = lblSlide_in
    End Function
#End Region

#Region " Public function TraceToShapeProgress (1 overload) "

    Public Function TraceToShapeProgress(ByVal PrgBarShape_in As ProgressBar)
        PrgBarShape_ = PrgBarShape_in
    End Function

#End Region

#Region " Public function TraceToShapeLabel (1 overload) "

    Public Function TraceToShapeLabel(ByVal lblShape_in As Label)
        lblShape_ = lblShape_in
    End Function

#End Region

#Region " Public function TraceSlideProgress (1 overload) "

    Public Function TraceSlideProgress(ByVal iValue As Integer)
        'Check so not Nothing
        If Not IsNothing(PrgBarSlide_) Then
            ' ProgressBar raises ArgumentOutOfRangeException for values outside its Minimum to
            ' Maximum range.
            PrgBarSlide_.Value = iValue
        End If
    End Function

#End Region

#Region " Public function TraceSlideLabel (1 overload) "

    Public Function TraceSlideLabel(ByVal sValue As String)
        'Check so not Nothing
        If Not IsNothing(lblSlide_) Then
            lblSlide_.Text = sValue
        End If
    End Function

#End Region

#Region " Public function TraceShapeProgress (1 overload) "

    Public Function TraceShapeProgress(ByVal iValue As Integer)
        'Check so not Nothing
        If Not IsNothing(PrgBarShape_) Then
            PrgBarShape_.Value = iValue
        End If
    End Function

#End Region

#Region " Public function TraceShapeLabel (1 overload) "

    Public Function TraceShapeLabel(ByVal sValue As String)
        'Check so not Nothing
        If Not IsNothing(lblShape_) Then
            lblShape_.Text = sValue
        End If
    End Function

#End Region

#Region " Public function TraceStatus (2 overloads) "

    ''' <summary>
    ''' The String overload uses the context text as given.
    ''' </summary>
    Public Function TraceStatus(ByVal TraceContext_in As String, ByVal TraceText_in As String) As String
        Return Trace("S", TraceContext_in, TraceText_in)
    End Function
    ''' <summary>
    ''' Uses the runtime type name, e.g. passing a Form1 instance yields "Form1"; an argument
    ''' declared as String binds to the overload above instead.
    ''' </summary>
    Public Function TraceStatus(ByVal TraceContext_in As Object, ByVal TraceText_in As String) As String
        Return Trace("S", TraceContext_in.GetType.Name, TraceText_in)
    End Function

#End Region

#Region " Public function TraceStack (2 overloads) "

    Public Function TraceStack(ByVal TraceContext_in As String, ByVal TraceText_in As String) As String
        Return Trace("T", TraceContext_in, TraceText_in)
    End Function
    Public Function TraceStack(ByVal TraceContext_in As Object, ByVal TraceText_in As String) As String
        Return Trace("T", TraceContext_in.GetType.Name, TraceText_in)
    End Function

#End Region

#Region " Public function TraceDebug (2 overloads) "

    Public Function TraceDebug(ByVal TraceContext_in As String, ByVal TraceText_in As String) As String
        Return Trace("D", TraceContext_in, TraceText_in)
    End Function
    Public Function TraceDebug(ByVal TraceContext_in As Object, ByVal TraceText_in As String) As String
        Return Trace("D", TraceContext_in.GetType.Name, TraceText_in)
    End Function

#End Region

#Region " Public function TraceInformation (2 overloads) "

    Public Function TraceInformation(ByVal TraceContext_in As String, ByVal TraceText_in As String) As String
        Return Trace("I", TraceContext_in, TraceText_in)
    End Function
    Public Function TraceInformation(ByVal TraceContext_in As Object, ByVal TraceText_in As String) As String
        Return Trace("I", TraceContext_in.GetType.Name, TraceText_in)
    End Function

#End Region

#Region " Public function TraceWarning (2 overloads) "

    Public Function TraceWarning(ByVal TraceContext_in As String, ByVal TraceText_in As String) As String
        Return Trace("W", TraceContext_in, TraceText_in)
    End Function
    Public Function TraceWarning(ByVal TraceContext_in As Object, ByVal TraceText_in As String) As String
        Return Trace("W", TraceContext_in.GetType.Name, TraceText_in)
    End Function

#End Region

#Region " Public function TraceError (3 overloads) "

    Public Function TraceError(ByVal TraceContext_in As String, ByVal TraceText_in As String) As String
        Return Trace("E", TraceContext_in, TraceText_in)
    End Function
    Public Function TraceError(ByVal TraceContext_in As Object, ByVal TraceText_in As String) As String
        Return Trace("E", TraceContext_in.GetType.Name, TraceText_in)
    End Function
    ''' <summary>
    ''' The text joins a resource prefix, the exception's Source and its Message; the stack trace is
    ''' not included.
    ''' </summary>
    Public Function TraceError(ByVal TraceContext_in As Object, ByVal Exception_in As System.Exception) As String
        Return Trace("E", _
                     TraceContext_in.GetType.Name, _
                     ResourceMessages.Trc_Trcerr_Exp & " " & Exception_in.Source & " : " & Exception_in.Message)
    End Function

#End Region

#Region " Public sub TraceTo (5 overloads) "

    Public Sub TraceTo_Console()
        ' Every call adds another listener, so calling it twice writes each line twice to the
        ' console.
        System.diagnostics.Trace.Listeners.Add(New System.diagnostics.TextWriterTraceListener(Console.Out))
    End Sub

    ''' <summary>
    ''' A second call replaces the stored reference, so TraceTo_FileClose afterwards closes only the
    ''' newest file's listener.
    ''' </summary>
    Public Sub TraceTo_File(ByVal Filename_in As String)
        myTextListener = Nothing
        ' With Create an existing file is truncated, so the file holds only this run's output.
        myTextListener = New System.diagnostics.TextWriterTraceListener(New System.IO.FileStream(Filename_in, IO.FileMode.Create))
        System.diagnostics.Trace.Listeners.Add(myTextListener)
    End Sub

    Public Sub TraceTo_FileClose()
        If Not (myTextListener Is Nothing) Then
            ' Closing flushes and releases the file before the listener leaves the collection.
            myTextListener.Close()
            System.diagnostics.Trace.Listeners.Remove(myTextListener)
        End If
    End Sub

    Public Sub TraceTo_EventLog(ByVal ApplicationName_in As String)
        ' The name passed in becomes the event log source that the entries are written under.
        System.diagnostics.Trace.Listeners.Add(New System.diagnostics.EventLogTraceListener(ApplicationName_in))
    End Sub

    Public Sub TraceTo_Listbox(ByVal Listbox_in As ListBox)
        System.diagnostics.Trace.Listeners.Add(New ListboxTraceListener(Listbox_in))
    End Sub

    ''' <summary>
    ''' Registering this panel makes every emitted Trace line also show its text part here.
    ''' </summary>
    Public Sub TraceTo_Panel(ByVal Panel_in As StatusBarPanel)
        Panel_ = Panel_in
    End Sub

    Public Sub TraceTo_Panel2(ByVal Panel_in As StatusBarPanel)
        Panel2_ = Panel_in
    End Sub

    Public Sub TraceTo_Panel3(ByVal Panel_in As StatusBarPanel)
        Panel3_ = Panel_in
    End Sub

    Public Sub TraceTo_LeadCtrl(ByVal LeadCtrl_in As PictureBox)
        LeadCtrl_ = LeadCtrl_in
    End Sub

    Public Sub TraceTo_LeadThumbCtrl(ByVal LeadThumbCtrl_in As PictureBox)
        LeadThumbCtrl_ = LeadThumbCtrl_in
    End Sub

    Public Sub TraceTo_Form(ByVal oFrm_in As Form)
        frmPrg_ = oFrm_in
    End Sub
#End Region

End Module

#End Region

#Region " Class ListboxTraceListener : TextWriterTraceListener "

''' <summary>
''' Collects trace output into a list box: text from Write calls is buffered and prefixed to the
''' next WriteLine, which adds exactly one item.
''' </summary>
Public Class ListboxTraceListener
    Inherits System.diagnostics.TextWriterTraceListener

#Region " Private Datafield "

    Private Listbox_ As ListBox
    Private Message_ As String

#End Region

#Region " Public function New (1 overload) "

    ''' <summary>
    ''' The base writer is left unset; all output goes through the two overrides below.
    ''' </summary>
    Public Sub New(ByVal Listbox_in As ListBox)
        Listbox_ = Listbox_in
    End Sub

#End Region

    Public Overrides Sub Write(ByVal message As String)
        'Check so not Nothing...
        If IsNothing(Listbox_) Then
        Else
            ' With no list box the fragment is discarded instead of buffered.
            Message_ += message
        End If
    End Sub

    Public Overrides Sub WriteLine(ByVal message As String)
        'Check so not Nothing...
        If IsNothing(Listbox_) Then
        Else
            ' Any buffered fragments are joined with this message into one item, and the buffer is
            ' then reset.
            Message_ += message
            Listbox_.Items.Add(Message_)
            Message_ = ""
            ' Selecting the newest item scrolls it into view.
            Listbox_.SelectedIndex = Listbox_.Items.Count - 1
            ' Pumps pending window messages so the list box repaints during long work on the UI
            ' thread; other queued events can also run at this point.
            Application.DoEvents()
        End If
    End Sub
End Class

#End Region

End Namespace
