' Pruebas de las clases de ayuda: la bitácora de seguridad.
Public Class ClasesTests

    <Fact>
    Public Sub RegistraSeguridad_GrabaLaActividadEnLaBitacora()
        PreparaModulo()
        ' A new GUID in the activity text makes the marker unique, so the SELECT and the DELETE
        ' below match only the row written by this run.
        Dim strMarca As String = "Prueba bitácora " & Guid.NewGuid.ToString("N")
        strTipo = "R" : strActividad = strMarca
        Registra_seguridad()
        Try
            ' The expected fields are user "0001", system 38 and the user name set by
            ' PreparaModulo, plus the type "R" set just above.
            Assert.Equal("0001|38|R|Usuario de Prueba", CStr(Escalar(modstrBDSEG, _
                "SELECT CONCAT(SegBitacora_Usu, '|', SegBitacora_Sis, '|', SegBitacora_Tip, '|', SegBitacora_Nom) FROM SegBitacora WHERE SegBitacora_Act = '" & strMarca & "'")))
        Finally
            ' The row is deleted in Finally, so it is removed even when the assertion fails.
            Escalar(modstrBDSEG, "DELETE FROM SegBitacora WHERE SegBitacora_Act = '" & strMarca & "'")
        End Try
    End Sub
End Class
