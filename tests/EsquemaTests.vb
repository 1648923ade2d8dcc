' El esquema de las bases (001_RenroRix/db): cada procedimiento de folios entrega folios consecutivos,
' llamado como lo llama el código, por el sustituto de SQL Server.
Public Class EsquemaTests

    <Fact>
    Public Sub ProcedimientosDeFolios_EntreganFoliosConsecutivos()
        ' Base, procedimiento y la sentencia que devuelve su contador al valor {0} del principio.
        Dim procedimientos = {
            {"BDPol", "FolioCot2", "UPDATE OpeFol SET OpeFol_FolCot = {0} WHERE OpeFol_Cve = '0001'"},
            {"BDPol", "sp_FolioOco", "UPDATE OpeFol SET OpeFol_FolOco = {0} WHERE OpeFol_Cve = '0001'"},
            {"BDPol", "sp_FolioVta", "UPDATE OpeFol SET OpeFol_FolVta = {0} WHERE OpeFol_Cve = '0001'"},
            {"BDOpe_000001_2026", "sp_FolioPre", "UPDATE OpeFolSer SET OpeFolSer_Ult = {0} WHERE OpeFolSer_Ser = 'sp_FolioPre'"},
            {"BDOpe_000001_2026", "FolioCnt", "UPDATE OpeFolSer SET OpeFolSer_Ult = {0} WHERE OpeFolSer_Ser = 'FolioCnt'"},
            {"BDCnt_000001_2026", "FolioCnt", "UPDATE CntFolSer SET CntFolSer_Ult = {0} WHERE CntFolSer_Ser = 'FolioCnt'"}}
        For i = 0 To procedimientos.GetUpperBound(0)
            Dim strBD = procedimientos(i, 0), strProc = "EXEC dbo." & procedimientos(i, 1) & " "
            Dim intPrimero = CInt(Escalar(strBD, strProc))
            Try
                Assert.Equal(intPrimero + 1, CInt(Escalar(strBD, strProc)))
            Finally
                Ejecuta(strBD, String.Format(procedimientos(i, 2), intPrimero - 1))
            End Try
        Next
    End Sub
End Class
