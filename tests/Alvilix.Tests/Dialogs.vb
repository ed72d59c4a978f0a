Imports System.Reflection

''' <summary>What the tests that answer modal dialogs share.</summary>
Friend Module Dialogs

    ''' <summary>The folder dialog a form is showing for, or Nothing: Mono keeps it in the form's owner field.</summary>
    Function FolderDialogOf(ByVal form As Form) As FolderBrowserDialog
        Dim owner As FieldInfo = form.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
        If owner Is Nothing Then Return Nothing
        Return TryCast(owner.GetValue(form), FolderBrowserDialog)
    End Function

    ''' <summary>A click on a control, such as the dialogs' picture buttons, which raise Click themselves.</summary>
    Sub Click(ByVal target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

End Module
