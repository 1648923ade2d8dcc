''' <summary>Despedida al cerrar el sistema; se cierra sola.</summary>
Public Class frmVen_Fin

    Private Sub frmVen_Fin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrFin.Enabled = True
    End Sub

    Private Sub tmrFin_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFin.Tick
        tmrFin.Enabled = False
        Me.Close()
    End Sub

End Class
