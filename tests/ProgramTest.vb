Imports System.Reflection

' The forms' tests share the module's settings (strAppDataPath ...), so they must not run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' A test of the program's forms. After it, the forms it left are disposed while their owners still
' stand (Mono's finalizer of a form whose owner is gone ends the process): first those already
' unreachable, then the default instances and the open forms, owned forms (message boxes, closed
' ones too) before their owners, so that the next test starts from new default instances.
Public MustInherit Class ProgramTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim forms As Object = HpcMakerCm.My.MyProject.Forms
        Dim left As IEnumerable(Of Form) = forms.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
            Where(Function(f) GetType(Form).IsAssignableFrom(f.FieldType)).Select(Function(f) CType(f.GetValue(forms), Form)).
            Concat(Application.OpenForms.Cast(Of Form)()).Where(Function(f) f IsNot Nothing).Distinct()
        Dim depth As Func(Of Form, Integer) = Function(f) If(f.Owner Is Nothing, 0, 1 + depth(f.Owner))
        For Each form As Form In left.OrderByDescending(depth).ToArray()
            For Each owned As Form In form.OwnedForms
                owned.Dispose()
            Next
            form.Dispose()
        Next
    End Sub

End Class
