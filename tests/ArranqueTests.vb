' Pruebas del arranque de RenroRix: la puerta de licencia, el acceso de usuario y el año de trabajo.
Public Class ArranqueTests

    ' Textos de los MessageBox que se cerraron solos durante la prueba.
    Private lstMensajes As New List(Of String)
    Private WithEvents tmrCierra As New Timer With {.Interval = 200}

    ''' <summary>Cierra cada MessageBox abierto (en Mono es una forma MessageBoxForm) y guarda su texto.</summary>
    Private Sub tmrCierra_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrCierra.Tick
        For Each frm As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            If frm.GetType.Name = "MessageBoxForm" Then
                Dim fldTexto = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                lstMensajes.Add(If(fldTexto Is Nothing, frm.Text, CStr(fldTexto.GetValue(frm))))
                frm.Close()
            End If
        Next
    End Sub

    Private Function Acceso(ByVal strUsuario As String, ByVal strPassword As String) As frmPol_Acceso
        Dim frm As New frmPol_Acceso
        frm.Show()
        Application.DoEvents()
        frm.Controls("txtUsuario").Text = strUsuario
        frm.Controls("txtPassword").Text = strPassword
        tmrCierra.Start()
        CType(frm.Controls("btnAceptar"), Button).PerformClick()
        tmrCierra.Stop()
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub Arranque_SeDetieneEnLaLicenciaSinSsDat()
        modAccesoAutorizado = False
        Dim frm As New frmVen_MenuPrincipal
        tmrCierra.Start()
        Try
            frm.Show()
        Catch ex As NullReferenceException When frm.IsDisposed
            ' Mono (XplatUIX11.SetMenu) falla al seguir creando una forma que su Load ya cerró.
        End Try
        Application.DoEvents()
        tmrCierra.Stop()
        Assert.Contains("No localizó el archivo ss.dat" & Chr(13) & "Comuniquese a Valdora...", lstMensajes)
        Assert.True(frm.IsDisposed)
        Assert.False(modAccesoAutorizado)
    End Sub

    <Fact>
    Public Sub Acceso_UsuarioYContrasenaCorrectosEntra()
        PreparaModulo()
        modPassword = False : modClaveUsuario = "" : modClaveUsuarioAcceso = "" : modNombreUsuarioAcceso = ""
        Dim frm = Acceso("0001", "prueba")
        Assert.Empty(lstMensajes)
        Assert.True(modPassword)
        Assert.Equal("0001", modClaveUsuario)
        Assert.Equal("0001", modClaveUsuarioAcceso)
        Assert.Equal("Usuario de Prueba", modNombreUsuarioAcceso)
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub Acceso_ContrasenaEquivocadaNoEntra()
        PreparaModulo()
        Dim frm = Acceso("0001", "otra")
        Assert.Equal({"Usuario o contraseña incorrectos."}, lstMensajes)
        Assert.False(modPassword)
        Assert.False(frm.IsDisposed)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Acceso_SinUsuarioNoEntra()
        PreparaModulo()
        Dim frm = Acceso("", "prueba")
        Assert.Equal({"Capture su clave de usuario."}, lstMensajes)
        Assert.False(modPassword)
        frm.Close()
    End Sub

    <Fact>
    Public Sub AnoOperacion_CambiaElAnoYLasBases()
        PreparaModulo()
        Dim frm As New frmVen_AnoOperacion
        frm.Show()
        Application.DoEvents()
        CType(frm.Controls("cmbAno"), ComboBox).SelectedItem = "2025"
        CType(frm.Controls("btnAceptar"), Button).PerformClick()
        Assert.Equal("2025", modAno)
        Assert.Equal("BDOpe_000001_2025", modstrBDOpe)
        Assert.Equal("BDCxc_000001_2025", modstrBDCxc)
        Assert.Equal("BDCnt_000001_2025", modstrBDCnt)
        Assert.True(frm.IsDisposed)
    End Sub
End Class
