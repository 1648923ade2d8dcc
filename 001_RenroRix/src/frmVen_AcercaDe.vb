''' <summary>Acerca de: versión del programa y licencia.</summary>
Public Class frmVen_AcercaDe

    Private Sub frmVen_AcercaDe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version shown is read from the running assembly, so it follows each build without
        ' changes here.
        lblVersion.Text = "Versión " & GetType(frmVen_AcercaDe).Assembly.GetName.Version.ToString
        ' In VB, & treats an unset licence or company value as empty, so the label still shows its
        ' prefix.
        lblLicencia.Text = "Licencia: " & modClaveLicencia & "  " & modNombreEmpresa
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

End Class
