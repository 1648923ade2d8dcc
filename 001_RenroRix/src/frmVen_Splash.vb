''' <summary>Presentación del sistema durante el arranque; se cierra sola.</summary>
Public Class frmVen_Splash

    Private Sub frmVen_Splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblEmpresa.Text = modNombreEmpresa
        lblVersion.Text = "Versión " & GetType(frmVen_Splash).Assembly.GetName.Version.ToString
        ' The timer starts once the labels are filled, and its first tick closes the form.
        tmrSplash.Enabled = True
    End Sub

    Private Sub tmrSplash_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSplash.Tick
        ' Disabling the timer first stops a second tick from calling Close again.
        tmrSplash.Enabled = False
        Me.Close()
    End Sub

End Class
