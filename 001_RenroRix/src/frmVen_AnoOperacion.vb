''' <summary>
''' Año de trabajo: ofrece el año del vector de años (modAno) y los anteriores, y al aceptar deja modAno
''' y los nombres de BDOpe, BDCxc y BDCnt de ese año. Cancelar deja el año como estaba.
''' </summary>
Public Class frmVen_AnoOperacion

    Private Sub frmVen_AnoOperacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intAno As Integer = Today.Year + 1
        If Val(modAno) > intAno Then intAno = CInt(Val(modAno))
        cmbAno.Items.Clear()
        For intI As Integer = intAno To intAno - 10 Step -1
            cmbAno.Items.Add(intI.ToString)
        Next
        cmbAno.SelectedItem = Trim(modAno)
        If cmbAno.SelectedIndex < 0 Then cmbAno.SelectedIndex = 1
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        modAno = cmbAno.Text
        modstrBDOpe = "BDOpe_" & modClaveLicencia & "_" & modAno
        modstrBDCxc = "BDCxc_" & modClaveLicencia & "_" & modAno
        modstrBDCnt = "BDCnt_" & modClaveLicencia & "_" & modAno
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
