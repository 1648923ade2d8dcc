' Pruebas del arranque de RenroRix: la puerta de licencia, el acceso de usuario y el año de trabajo.
Public Class ArranqueTests

    ''' <summary>
    ''' Drives the login form as a user would: fills the user and password boxes by control name and
    ''' clicks accept. The form is returned so callers can check whether accept closed it, and close
    ''' it themselves when it stays open.
    ''' </summary>
    Private Function Acceso(ByVal strUsuario As String, ByVal strPassword As String) As frmPol_Acceso
        Dim frm As New frmPol_Acceso
        frm.Show()
        ' Lets the form's Load and any pending window messages run before its controls are filled.
        Application.DoEvents()
        frm.Controls("txtUsuario").Text = strUsuario
        frm.Controls("txtPassword").Text = strPassword
        Dialogos.CierraMensajes()
        CType(frm.Controls("btnAceptar"), Button).PerformClick()
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub Arranque_SeDetieneEnLaLicenciaSinSsDat()
        ' Cleared first so that the last assertion shows the stopped start-up did not grant
        ' access.
        modAccesoAutorizado = False
        Dim frm As New frmVen_MenuPrincipal
        Dialogos.CierraMensajes()
        Try
            frm.Show()
        Catch ex As NullReferenceException When frm.IsDisposed
            ' Mono (XplatUIX11.SetMenu) falla al seguir creando una forma que su Load ya cerró.
        End Try
        Application.DoEvents()
        ' Chr(13) is a carriage return between the two lines of the message.
        Assert.Contains("No localizó el archivo ss.dat" & Chr(13) & "Comuniquese a Valdora...", Dialogos.Mensajes)
        Assert.True(frm.IsDisposed)
        Assert.False(modAccesoAutorizado)
    End Sub

    <Fact>
    Public Sub Acceso_UsuarioYContrasenaCorrectosEntra()
        PreparaModulo()
        ' The globals are reset so the assertions below show that this login set them.
        modPassword = False : modClaveUsuario = "" : modClaveUsuarioAcceso = "" : modNombreUsuarioAcceso = ""
        Dim frm = Acceso("0001", "prueba")
        Assert.Empty(Dialogos.Mensajes)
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
        Assert.Equal({"Usuario o contraseña incorrectos."}, Dialogos.Mensajes)
        Assert.False(modPassword)
        ' A failed login leaves the form open, hence the explicit Close.
        Assert.False(frm.IsDisposed)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Acceso_SinUsuarioNoEntra()
        PreparaModulo()
        Dim frm = Acceso("", "prueba")
        Assert.Equal({"Capture su clave de usuario."}, Dialogos.Mensajes)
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
        ' Each database name ends in the chosen year.
        Assert.Equal("2025", modAno)
        Assert.Equal("BDOpe_000001_2025", modstrBDOpe)
        Assert.Equal("BDCxc_000001_2025", modstrBDCxc)
        Assert.Equal("BDCnt_000001_2025", modstrBDCnt)
        Assert.True(frm.IsDisposed)
    End Sub
End Class
