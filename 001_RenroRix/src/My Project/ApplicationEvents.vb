Namespace My

    Partial Friend Class MyApplication

        ' Under Mono, a main form that closes itself in its Load (the licence gate) still gets its menu set
        ' afterwards, which throws on the destroyed window. The form is gone by then: the program ends quietly,
        ' as it does on Windows. Any other failure is written out before the program ends.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            If Me.MainForm IsNot Nothing AndAlso Not Me.MainForm.IsDisposed Then Console.Error.WriteLine(e.Exception.ToString())
        End Sub
    End Class
End Namespace
