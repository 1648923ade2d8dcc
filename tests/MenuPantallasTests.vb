Imports System.Reflection

' Pantallas del menú: cada una se abre desde su manejador de frmVen_MenuPrincipal (sin su
' Load, que corre la cadena de licencias), muestra lo que tiene la base y corre su impresión o su
' borrado. Un Timer actúa sobre la pantalla; Dialogos contesta los MessageBox y cierra los reportes.
Public Class MenuPantallasTests

    ''' <summary>
    ''' Llama al manejador del menú; cuando la pantalla está abierta corre accion sobre ella y la
    ''' cierra. Dialogos contesta Sí a los MessageBox y cierra los frmVen_ImpReportes que se abran.
    ''' </summary>
    Private Sub AbreDesdeMenu(ByVal strManejador As String, ByVal strPantalla As String, ByVal accion As Action(Of Form))
        PreparaModulo()
        ' The menu form is created but never shown, so only the handler named below runs on it.
        Dim frmMenu As New frmVen_MenuPrincipal
        Dim bolHecho As Boolean = False
        Dim intTics As Integer = 0
        ' Ticks every 200 ms and acts on the screen once it appears among the open forms.
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick,
            Sub()
                intTics += 1
                For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                    ' After the action has run, or after 150 ticks (about 30 s) without it, each
                    ' later tick just closes the screen.
                    If frm.GetType.Name = strPantalla AndAlso (bolHecho OrElse intTics > 150) Then
                        frm.Close()
                    ElseIf frm.GetType.Name = strPantalla Then
                        ' Marked before the action, so the assertion below can tell that the
                        ' screen was found even if the action fails.
                        bolHecho = True
                        accion(frm)
                        frm.Close()
                    End If
                Next
            End Sub
        ' Called before the handler runs, so the message and closed-form lists start empty for
        ' this screen.
        CierraMensajes("frmVen_ImpReportes")
        tmr.Start()
        Try
            ' The handler is a non-public instance method found by name; the test relies on the
            ' call not returning until the timer has closed the screen.
            GetType(frmVen_MenuPrincipal).GetMethod(strManejador, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmMenu, {frmMenu, EventArgs.Empty})
        Finally
            ' Runs even if the handler throws, so no timer keeps ticking into the next test.
            tmr.Stop()
            frmMenu.Dispose()
        End Try
        Assert.True(bolHecho, strPantalla & " no se abrió desde " & strManejador)
    End Sub

    ''' <summary>Los reportes que se abrieron: "clase:filas" de lo que recibió cada uno.</summary>
    Private Shared Function Reportes() As List(Of String)
        Return FormasCerradas.Select(Function(f As Form) As String
                                         ' Late-bound: the viewer's ReportSource is read without a
                                         ' cast.
                                         Dim objRep As Object = CObj(f.Controls.Find("CrystalReportViewer1", True)(0)).ReportSource
                                         ' Gives, for example, "cyrSaldosVenc:3" for a report of
                                         ' that class that received three rows.
                                         Return TypeName(objRep) & ":" & objRep.TablaDatos.Rows.Count
                                     End Function).ToList()
    End Function

    Private Shared Function Vista(ByVal frm As Form, ByVal strGrid As String) As DataView
        ' The grid's DataSource is returned as the DataView the screen bound to it.
        Return CType(frm.Controls.Find(strGrid, True)(0), DataGrid).DataSource
    End Function

    Private Shared Sub Fechas(ByVal frm As Form, ByVal datIni As Date, ByVal datFin As Date)
        CType(frm.Controls.Find("dtpFechaIni", True)(0), DateTimePicker).Value = datIni
        CType(frm.Controls.Find("dtpFechaFin", True)(0), DateTimePicker).Value = datFin
    End Sub

    Private Shared Sub Bitacora(ByVal strFec As String, ByVal strAct As String)
        ' Writes a log entry for user '0001' with the given date text and action; the tests find
        ' their own rows by the action's prefix.
        Escalar("BDSeg", "INSERT INTO SegBitacora (SegBitacora_Fec, SegBitacora_Usu, SegBitacora_Nom, SegBitacora_Sis, SegBitacora_Tip, SegBitacora_Act) " &
                "VALUES ('" & strFec & "', '0001', 'Usuario de Prueba', '38', 'R', '" & strAct & "')")
    End Sub

    <Fact>
    Public Sub SaldosVencidos_MuestraElSaldoVencidoEImprimeElReporte34()
        ' Rows left by a failed earlier run are removed before inserting.
        Escalar("BDPol", "DELETE FROM PolCdx WHERE PolCdx_Fol = 'SV9001'")
        Escalar("BDPol", "DELETE FROM PolVta WHERE PolVta_Fol = 'SV9001'")
        Escalar("BDPol", "INSERT INTO PolVta (PolVta_Fol, PolVta_FecVta, PolVta_Cli, PolVta_NomCli, PolVta_Age, PolVta_Sub2, PolVta_Sta) " &
                "VALUES ('SV9001', '" & Format(Today.AddDays(-60), "yyyyMMdd") & "', '90001', 'Cliente Vencido', '001', 1500, '0')")
        ' Vencido 1000 (hace 30 días), por vencer 500 (en 30 días), abonado 300: saldo vencido 700.
        Escalar("BDPol", "INSERT INTO PolCdx (PolCdx_Fol, PolCdx_FecVen, PolCdx_Car, PolCdx_Abo, PolCdx_Tip) VALUES " &
                "('SV9001', '" & Format(Today.AddDays(-30), "yyyyMMdd") & "', 1000, 0, '0'), " &
                "('SV9001', '" & Format(Today.AddDays(30), "yyyyMMdd") & "', 500, 0, '0'), " &
                "('SV9001', '" & Format(Today.AddDays(-20), "yyyyMMdd") & "', 0, 300, '1')")
        Dim decSaldo As Decimal = -1
        Dim intFilas As Integer = -1
        Try
            AbreDesdeMenu("mnuSalVenc_Click", "frmVen_ConsultarSaldosVencidos",
                Sub(frm)
                    Dim dav As DataView = Vista(frm, "grdSal")
                    For Each drv As DataRowView In dav
                        ' 1,000 due thirty days ago minus the 300 payment gives 700; the 500 due
                        ' in thirty days is not counted.
                        If drv("aFol") = "SV9001" Then decSaldo = drv("aSalVen")
                    Next
                    intFilas = dav.Count
                    ' Button 4 prints; the report it opens is closed by Dialogos and recorded in
                    ' FormasCerradas.
                    Boton(frm, 4)
                End Sub)
        Finally
            Escalar("BDPol", "DELETE FROM PolCdx WHERE PolCdx_Fol = 'SV9001'")
            Escalar("BDPol", "DELETE FROM PolVta WHERE PolVta_Fol = 'SV9001'")
        End Try
        Assert.Equal(700D, decSaldo)
        Assert.Equal(34, modRep)
        ' Exactly one report opened, with as many rows as the screen's grid showed.
        Assert.Equal({"cyrSaldosVenc:" & intFilas}, Reportes())
        Assert.StartsWith("Del ", modFiltros)
    End Sub

    <Fact>
    Public Sub ConsultarSeguridad_MuestraElRangoEImprimeBitacoraYUsuarios()
        Escalar("BDSeg", "DELETE FROM SegBitacora WHERE SegBitacora_Act LIKE 'Prueba consulta 9%'")
        Bitacora("2001-03-04 10:00:00", "Prueba consulta 9 a")
        ' The 23:30 entry on the end date is still expected, so the end date covers the whole day.
        Bitacora("2001-03-05 23:30:00", "Prueba consulta 9 b")
        ' Falls on the day after the range and must not appear.
        Bitacora("2001-03-06 08:00:00", "Prueba consulta 9 fuera")
        Dim lstAct As New List(Of String)
        Try
            AbreDesdeMenu("mnuConSeg_Click", "frmVen_ConsultarSeguridad",
                Sub(frm)
                    Fechas(frm, #3/4/2001#, #3/5/2001#)
                    For Each drv As DataRowView In Vista(frm, "grdSeg")
                        lstAct.Add(drv("SegBitacora_Act"))
                    Next
                    Boton(frm, 4)
                    ' Buttons 4 and 6 each print one report, in that order, which the list below
                    ' checks.
                    Boton(frm, 6)
                End Sub)
        Finally
            Escalar("BDSeg", "DELETE FROM SegBitacora WHERE SegBitacora_Act LIKE 'Prueba consulta 9%'")
        End Try
        Assert.Equal({"Prueba consulta 9 a", "Prueba consulta 9 b"}, lstAct)
        ' The users report must receive one row per row of SegUsuarios.
        Assert.Equal({"cyrRepSeguridad:2", "cyrRepUsuarios:" & Escalar("BDSeg", "SELECT COUNT(*) FROM SegUsuarios").ToString}, Reportes())
        Assert.Equal("Del " & #3/4/2001#.ToShortDateString & " al " & #3/5/2001#.ToShortDateString, modFechas)
        ' The view passed to the users report must not carry the password column.
        Assert.DoesNotContain("SegUsuarios_Password", modDataView.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
    End Sub

    <Fact>
    Public Sub BorrarSeguridad_BorraSoloElRangoConfirmado()
        Escalar("BDSeg", "DELETE FROM SegBitacora WHERE SegBitacora_Act LIKE 'Prueba borrar 9%'")
        Bitacora("2001-04-04 10:00:00", "Prueba borrar 9 a")
        Bitacora("2001-04-05 23:30:00", "Prueba borrar 9 b")
        Bitacora("2001-04-06 08:00:00", "Prueba borrar 9 fuera")
        Dim intVistos As Integer = -1
        Try
            AbreDesdeMenu("mnuBorSeg_Click", "frmVen_BorrarSeguridad",
                Sub(frm)
                    Fechas(frm, #4/4/2001#, #4/5/2001#)
                    intVistos = Vista(frm, "grdSeg").Count
                    ' Button 2 deletes; Dialogos answers Yes to the confirmation, and the result
                    ' message follows.
                    Boton(frm, 2)
                End Sub)
            Assert.Equal(2, intVistos)
            Assert.Equal(2, Mensajes.Count)
            Assert.StartsWith("Desea borrar los 2 registros", Mensajes(0))
            Assert.StartsWith("2 registros de seguridad borrados", Mensajes(1))
            ' Of the three entries only the one outside 4–5 April survives.
            Assert.Equal(1, CInt(Escalar("BDSeg", "SELECT COUNT(*) FROM SegBitacora WHERE SegBitacora_Act LIKE 'Prueba borrar 9%'")))
            Assert.Equal("Prueba borrar 9 fuera", Escalar("BDSeg", "SELECT MIN(SegBitacora_Act) FROM SegBitacora WHERE SegBitacora_Act LIKE 'Prueba borrar 9%'"))
        Finally
            Escalar("BDSeg", "DELETE FROM SegBitacora WHERE SegBitacora_Act LIKE 'Prueba borrar 9%'")
        End Try
    End Sub

    <Fact>
    Public Sub ModificarVenta_AbreFrmVenModVta2()
        ' Passes as soon as the screen opens from mnuVta_Click and has that type.
        AbreDesdeMenu("mnuVta_Click", "frmVen_ModVta2", Sub(frm) Assert.IsType(Of frmVen_ModVta2)(frm))
    End Sub
End Class
