Imports System.Reflection
Imports System.Windows.Forms

' The tests share the stand-in files (/System32, the INI file), so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives a form as a user would, without showing it: clicks run the form's own private handlers.
''' </summary>
Friend Module FormDriver
    Friend Sub Click(ByVal form As Form, ByVal handler As String)
        form.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {form, EventArgs.Empty})
    End Sub

    Friend Function Lines(ByVal form As frmtorroTec) As String()
        Return form.lstResults.Items.Cast(Of Object).Select(Function(item) item.ToString()).ToArray()
    End Function
End Module
