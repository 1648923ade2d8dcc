' Pruebas de las clases de ayuda: el importe a letra y la bitácora de seguridad.
Public Class ClasesTests

    <Fact>
    Public Sub ImporteAtexto_EscribeElImporteEnLetraConCentavos()
        Dim claImpTxt As New claseImporteAtexto
        Assert.Equal("MIL DOSCIENTOS TREINTA Y CUATRO PESOS 50/100 M.N.", claImpTxt.clase_ImporteAtexto(1234.5D))
        Assert.Equal("UN MILLÓN QUINIENTOS VEINTIÚN MIL CIEN PESOS 07/100 M.N.", claImpTxt.clase_ImporteAtexto(1521100.07D))
        Assert.Equal("UN MILLÓN DE PESOS 00/100 M.N.", claImpTxt.clase_ImporteAtexto(1000000D))
        Assert.Equal("UN PESO 00/100 M.N.", claImpTxt.clase_ImporteAtexto(1D))
    End Sub

    <Fact>
    Public Sub RegistraSeguridad_GrabaLaActividadEnLaBitacora()
        PreparaModulo()
        Dim strMarca As String = "Prueba bitácora " & Guid.NewGuid.ToString("N")
        strTipo = "R" : strActividad = strMarca
        Registra_seguridad()
        Try
            Assert.Equal("0001|38|R|Usuario de Prueba", CStr(Escalar(modstrBDSEG, _
                "SELECT CONCAT(SegBitacora_Usu, '|', SegBitacora_Sis, '|', SegBitacora_Tip, '|', SegBitacora_Nom) FROM SegBitacora WHERE SegBitacora_Act = '" & strMarca & "'")))
        Finally
            Escalar(modstrBDSEG, "DELETE FROM SegBitacora WHERE SegBitacora_Act = '" & strMarca & "'")
        End Try
    End Sub
End Class
