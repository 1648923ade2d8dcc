Namespace My

    Partial Friend Class MyApplication

        ' Under Mono, a main form that closes itself in its Load (the licence gate) still gets its menu set
        ' afterwards, which throws on the destroyed window. The form is gone by then: the program ends quietly,
        ' as it does on Windows. Any other error that a screen does not catch is reported, and the program goes on.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            If Me.MainForm Is Nothing OrElse Me.MainForm.IsDisposed Then Exit Sub
            e.ExitApplication = False
            MessageBox.Show(e.Exception.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class
End Namespace
