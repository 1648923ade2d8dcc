Imports System.Reflection
Imports System.Linq
Imports CrystalDecisions.CrystalReports.Engine

' Consultas, reportes y mantenimiento: cada trabajo corre desde su pantalla, abierta con el
' manejador de frmVen_MenuPrincipal (sin su Load, que corre la cadena de licencias), contra el sustituto
' de SQL Server. Los datos propios (ventas 97301001/97301002 del cliente 97301, asesor 0973, grupo 973,
' presupuesto 2019973001) se crean en el constructor y se borran al final.
Public Class ConsultasVentasTests
    Implements IDisposable

    ''' <summary>
    ''' Operations database for license "000001" and year "2026", as set by PreparaModulo.
    ''' </summary>
    Const BDO As String = "BDOpe_000001_2026"
    ''' <summary>
    ''' F1 is the 2019 sale in group 973 and F2 the 2020 sale in group 974. Both belong to client
    ''' 97301 and advisor 0973.
    ''' </summary>
    Const F1 As String = "97301001"
    Const F2 As String = "97301002"
    ''' <summary>
    ''' Removes every row keyed by the two test folios in the policy tables, plus advisor 0973 and
    ''' the PolHse row. The same script runs before the inserts and in Dispose, so leftovers from a
    ''' run that stopped halfway cannot cause duplicate keys.
    ''' </summary>
    Const BORRA_POL As String = "DELETE FROM PolVta WHERE PolVta_Fol IN ('97301001','97301002'); DELETE FROM PolIns WHERE PolIns_Fol IN ('97301001','97301002'); " &
        "DELETE FROM PolCdx WHERE PolCdx_Fol IN ('97301001','97301002'); DELETE FROM PolCms WHERE PolCms_Fol IN ('97301001','97301002'); " &
        "DELETE FROM PolFdo WHERE PolFdo_Fol IN ('97301001','97301002'); DELETE FROM PolAse WHERE PolAse_Cve='0973'; DELETE FROM PolHse WHERE PolHse_Cve='973H1'"
    ''' <summary>
    ''' The same cleanup for the operations tables: group 973, budget 2019973001 with its item row,
    ''' and item 973001.
    ''' </summary>
    Const BORRA_OPE As String = "DELETE FROM OpeGpo WHERE OpeGpo_Clave='973'; DELETE FROM OpePre WHERE OpePre_Cve='2019973001'; " &
        "DELETE FROM OpeMpr WHERE OpeMpr_Cve='2019973001'; DELETE FROM OpeIns WHERE OpeIns_Cve='973001'"

    ''' <summary>
    ''' Each test gets a new instance, so each test sees freshly inserted data. The deletes run
    ''' before the inserts so that no key collides.
    ''' </summary>
    Public Sub New()
        PreparaModulo()
        Ejecuta("BDPol", BORRA_POL)
        Ejecuta(BDO, BORRA_OPE)
        ' Dos ventas del mismo cliente y asesor, en 2019 (grupo 973) y 2020 (grupo 974, sin alta en OpeGpo),
        ' pendientes (Sta '0').
        Ejecuta("BDPol", "INSERT INTO PolVta (PolVta_Fol, PolVta_FecVta, PolVta_Cli, PolVta_NomCli, PolVta_NomCom, PolVta_Age, PolVta_NomAge, PolVta_DesVta, " &
            "PolVta_Sub1, PolVta_Pdsc, PolVta_Dsc, PolVta_Sub2, PolVta_Tot, PolVta_Tca, PolVta_VtaDls, PolVta_Cms, PolVta_FolPre, PolVta_Sta, PolVta_Gpo, PolVta_NomGpo, PolVta_Zon) VALUES " &
            "('97301001','2019-03-10','97301','Cliente Consultas','Consultas SA','0973','Asesor Consultas','Venta uno',1000,10,100,900,900,1,900,45,'973001','0','973','Grupo Consultas','973'), " &
            "('97301002','2020-06-20','97301','Cliente Consultas','Consultas SA','0973','Asesor Consultas','Venta dos',2000,0,0,2000,2000,1,2000,100,'','0','974','Grupo Sin Alta','973')")
        ' F1 has 2 × 250 and 1 × 500 = 1000, which equals its PolVta_Sub1. F2 has 4 × 500 = 2000.
        Ejecuta("BDPol", "INSERT INTO PolIns VALUES ('97301001','973001','Bomba consultas','PZA',2,250,NULL), ('97301001','973002','Tubo consultas','MTS',1,500,NULL), " &
            "('97301002','973001','Bomba consultas','PZA',4,500,NULL)")
        ' F1 gets a 900 row and a 300 row, and F2 a 2000 row. The statement, report and
        ' overdue-balance figures asserted below are computed from these rows.
        Ejecuta("BDPol", "INSERT INTO PolCdx VALUES ('97301001','2019-04-10',900,0,'Pago 1','0',1,900,0,1,NULL,NULL,NULL), " &
            "('97301001','2019-04-15',0,300,'Abono','1',1,0,300,1,'2019-04-15',NULL,NULL), ('97301002','2020-07-20',2000,0,'Pago 1','0',1,2000,0,1,NULL,NULL,NULL)")
        Ejecuta("BDPol", "INSERT INTO PolFdo VALUES ('973F1','97301001','2019-03-15',2000,20,'Factura 1')")
        ' Commissions: F1 earns 45 in 2019 and has a 20 payment, and F2 earns 100 in 2020. The
        ' advisor test relies on 45 − 20 = 25 as the balance before 2020.
        Ejecuta("BDPol", "INSERT INTO PolCms (PolCms_Tip, PolCms_Fol, PolCms_Fec, PolCms_Age, PolCms_NomAge, PolCms_Cli, PolCms_NomCli, PolCms_NomCom, PolCms_VtaDls, PolCms_CmsDls, PolCms_PagDls, PolCms_PagPes, PolCms_Tca, PolCms_Des) VALUES " &
            "('0','97301001','2019-03-10','0973','Asesor Consultas','97301','Cliente Consultas','Consultas SA',900,45,0,0,1,'Comision 1'), " &
            "('1','97301001','2019-05-01','0973','Asesor Consultas','97301','Cliente Consultas','Consultas SA',0,0,20,20,1,'Pago comision'), " &
            "('0','97301002','2020-06-20','0973','Asesor Consultas','97301','Cliente Consultas','Consultas SA',2000,100,0,0,1,'Comision 2')")
        ' Advisor 0973, whose name is what the advisor lookup filters on.
        Ejecuta("BDPol", "INSERT INTO PolAse VALUES ('0973','Asesor Consultas','Consultas','001','973','973','Grupo Consultas')")
        ' Only group 973 is registered. Group 974 of F2 is left out on purpose to reach the "No
        ' existe el grupo" path.
        Ejecuta(BDO, "INSERT INTO OpeGpo VALUES ('973','Grupo Consultas')")
        Ejecuta(BDO, "INSERT INTO OpePre (OpePre_Cve, OpePre_Cli, OpePre_Fec) VALUES ('2019973001','97301','2019-03-01')")
        ' Budget 2019973001 asks for 3 units of item 973001, whose cost is 50 on the next line.
        ' The cost button is expected to report 3 × 50 = 150.00.
        Ejecuta(BDO, "INSERT INTO OpeMpr (OpeMpr_Cve, OpeMpr_Ins, OpeMpr_Can) VALUES ('2019973001','973001',3)")
        Ejecuta(BDO, "INSERT INTO OpeIns (OpeIns_Cve, OpeIns_Des, OpeIns_Uni, OpeIns_Gpo, OpeIns_Cto) VALUES ('973001','Bomba consultas','PZA','001',50)")
    End Sub

    ''' <summary>
    ''' Runs the same deletes as the constructor, so the data is removed even after a failed test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecuta("BDPol", BORRA_POL)
        Ejecuta(BDO, BORRA_OPE)
    End Sub

    ''' <summary>
    ''' Looks the member up by field or property name through reflection, so private designer fields
    ''' are reachable without searching the control tree.
    ''' </summary>
    Private Shared Function Ctl(ByVal frm As Form, ByVal strNombre As String) As Control
        Return CType(Campo(frm, strNombre), Control)
    End Function

    ''' <summary>
    ''' Index into tbaPrincipal.Buttons; an index out of range throws.
    ''' </summary>
    Private Shared Function Boton(ByVal frm As Form, ByVal intBoton As Integer) As ToolBarButton
        Return CType(Campo(frm, "tbaPrincipal"), ToolBar).Buttons(intBoton)
    End Function

    ''' <summary>
    ''' Raises the toolbar handler directly with the chosen button, as a click would. DoEvents lets
    ''' the UI work it queued finish before the test reads results.
    ''' </summary>
    Private Shared Sub Pulsa(ByVal frm As Form, ByVal intBoton As Integer)
        Llama(frm, "tbaPrincipal_ButtonClick", Campo(frm, "tbaPrincipal"), New ToolBarButtonClickEventArgs(Boton(frm, intBoton)))
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Changing Checked raises the box's CheckedChanged handler as a user click would; setting the
    ''' same value again raises nothing.
    ''' </summary>
    Private Shared Sub Marca(ByVal frm As Form, ByVal strCaja As String, ByVal bolMarca As Boolean)
        CType(Ctl(frm, strCaja), CheckBox).Checked = bolMarca
    End Sub

    ''' <summary>
    ''' Most screens expose their grid view as davFol. The advisor screen passes "davAse".
    ''' </summary>
    Private Shared Function Vista(ByVal frm As Form, Optional ByVal strVista As String = "davFol") As DataView
        Return CType(Campo(frm, strVista), DataView)
    End Function

    ''' <summary>El reporte que entregó el último frmVen_ImpReportes cerrado.</summary>
    Private Shared Function Reporte() As ReportDocument
        ' Last with a predicate takes the most recently closed report screen and throws if none
        ' has closed yet, so each call must follow a print.
        Dim frm = Dialogos.FormasCerradas.Last(Function(f) TypeOf f Is frmVen_ImpReportes)
        ' The viewer is found by name and ReportSource is read late-bound through CObj, then cast
        ' to ReportDocument.
        Return CType(CObj(frm.Controls.Find("CrystalReportViewer1", True)(0)).ReportSource, ReportDocument)
    End Function

    ''' <summary>
    ''' Llama al manejador del menú y, con la pantalla abierta (modal), corre accion sobre ella y la
    ''' cierra. Los reportes y los mensajes se cierran solos (Dialogos).
    ''' </summary>
    Private Shared Sub DesdeMenu(ByVal strManejador As String, ByVal strPantalla As String, ByVal accion As Action(Of Form))
        ' The menu form is built but never shown, so its Load does not run. The timer's tick is
        ' the only code that reaches the screen while the handler keeps it open modally.
        Dim frmMenu As New frmVen_MenuPrincipal
        Dim exError As Exception = Nothing
        Dim bolAbierta As Boolean = False
        ' Polls every 150 ms until the target screen is visible. The tick runs on the UI thread
        ' inside the modal loop that blocks Llama below.
        Dim tmr As New Timer With {.Interval = 150}
        AddHandler tmr.Tick,
            Sub()
                ' The match is by type name and Visible, so a screen that is built but not yet
                ' shown is not picked up.
                Dim frm = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = strPantalla AndAlso f.Visible)
                If frm Is Nothing Then Return
                ' The timer stops before accion runs because accion pumps messages with DoEvents,
                ' and a new tick would otherwise enter this code again on the same screen.
                tmr.Stop() : bolAbierta = True
                Try
                    accion(frm)
                Catch ex As Exception
                    ' The exception is captured instead of rethrown, because throwing here would
                    ' escape into the modal loop rather than reach the test. It is rethrown once
                    ' the handler returns.
                    exError = ex
                End Try
                ' accion may already have closed the screen, as some double-click handlers do.
                ' Closing a disposed form would throw.
                If Not frm.IsDisposed Then frm.Close()
            End Sub
        ' Runs before the timer starts and the handler is called, so report screens opened by
        ' accion are already covered.
        Dialogos.CierraMensajes("frmVen_ImpReportes")
        tmr.Start()
        Try
            Llama(frmMenu, strManejador, frmMenu, EventArgs.Empty)
        Finally
            ' Finally stops and disposes the timer even when the handler throws, so it cannot fire
            ' during a later test.
            tmr.Stop() : tmr.Dispose() : frmMenu.Dispose()
        End Try
        ' Fails when the screen never became visible, for example if the handler opened a
        ' different form.
        Assert.True(bolAbierta, strPantalla & " no se abrió desde " & strManejador)
        ' The exception is wrapped with the handler name and the original is kept as
        ' InnerException, so a failure inside a loop of cases names the menu entry.
        If exError IsNot Nothing Then Throw New Exception(strManejador & ": " & exError.Message, exError)
    End Sub

    ''' <summary>Filtra la rejilla de ConsultarFol al cliente de prueba, como lo deja el menú contextual.</summary>
    Private Shared Sub FiltraCliente(ByVal frm As Form)
        ' Sets the hidden client filter and rebuilds the grid, leaving only F1 and F2 visible.
        Ctl(frm, "lblCli").Text = "97301"
        Llama(frm, "Procesa_grid")
    End Sub

    ' ---------------------------------------------------------------------------------------------
    ' frmVen_ConsultarFol
    ' ---------------------------------------------------------------------------------------------

    <Fact>
    Public Sub ConsultarFol_CadaModoDelMenuImprimeSuReporte()
        ' manejador, cmbRep, modRep, renglones del reporte (primera venta)
        Dim casos = {
            New Object() {"mnuRepFol_Click", 0, 28, 2},
            New Object() {"mnuRepVta_Click", 1, 3, 2},
            New Object() {"mnuRepEdoCta_Click", 2, 1, 2},
            New Object() {"mnuRepFac_Click", 3, 4, 2},
            New Object() {"mnuRepPed_Click", 4, 5, 2},
            New Object() {"mnuRepPag_Click", 5, 6, 1},
            New Object() {"mnuRepEdoCtaRes_Click", 6, 27, 2},
            New Object() {"mnuStaFac_Click", 6, 27, 2}}
        ' Each case opens a new screen from the menu. mnuRepEdoCtaRes and mnuStaFac both select
        ' index 6 and report 27, but only the second shows the status frame.
        For Each c In casos
            DesdeMenu(CStr(c(0)), "frmVen_ConsultarFol",
                Sub(frm)
                    Assert.Equal(CInt(c(1)), CType(Ctl(frm, "cmbRep"), ComboBox).SelectedIndex)
                    ' Button 8 stays hidden in every report mode. It only shows when the screen is
                    ' opened for deleting.
                    Assert.False(Boton(frm, 8).Visible)
                    FiltraCliente(frm)
                    Assert.Equal(2, Vista(frm).Count)
                    Assert.Equal("2", Ctl(frm, "lblReg").Text)
                    ' Sorting by folio puts F1 first, so the per-folio reports in these cases
                    ' print F1.
                    Vista(frm).Sort = "aFol"
                    ' Button 6 prints. It sets modRep, and the report screen it opens is closed
                    ' and read back by Reporte().
                    Pulsa(frm, 6)
                    Assert.Equal(CInt(c(2)), modRep)
                    Assert.Equal(CInt(c(3)), Reporte().TablaDatos.Rows.Count)
                    Assert.Equal("Empresa de Prueba", Reporte().Parametros("NombreEmpresa"))
                End Sub)
        Next
        ' Lo que calculó cada reporte del folio 97301001 (el último: Edo de Cta c/Facturado).
        Assert.Equal(-600D, mDecSalVenc)
        Assert.Equal(100D, CDec(modDataView2(0)("aDls")))
        ' None of the eight runs showed a message box.
        Assert.Empty(Dialogos.Mensajes)
    End Sub

    <Fact>
    Public Sub ConsultarFol_StatusFiltrosYCosto()
        DesdeMenu("mnuStaFac_Click", "frmVen_ConsultarFol",
            Sub(frm)
                ' The status frame only shows when the screen is opened from mnuStaFac.
                Assert.True(Ctl(frm, "fraSta").Visible)
                FiltraCliente(frm)
                Vista(frm).Sort = "aFol"
                Dim grd = CType(Ctl(frm, "grdFol"), DataGrid)
                ' After sorting, row 0 is F1.
                grd.CurrentRowIndex = 0
                ' Marcado como facturado: Sta 0 → 1, y sale de los pendientes.
                Marca(frm, "chkSta", True)
                Llama(frm, "grdFol_DoubleClick", grd, EventArgs.Empty)
                Assert.Equal("1", Escalar("BDPol", "SELECT PolVta_Sta FROM PolVta WHERE PolVta_Fol='" & F1 & "'"))
                Assert.Contains("Folio " & F1 & " actualizado.", Dialogos.Mensajes)
                ' F1 leaves the pending filter, so only F2 remains.
                Assert.Equal(1, Vista(frm).Count)
                ' Index 1 lists the invoiced folios, and F1 is now the only one.
                CType(Ctl(frm, "cmbTip"), ComboBox).SelectedIndex = 1
                Assert.Equal(1, Vista(frm).Count)
                Assert.Equal(F1, Vista(frm)(0)("aFol").ToString)
                ' Incobrable (con Todos a la vista): el folio pendiente pasa a 2.
                CType(Ctl(frm, "cmbTip"), ComboBox).SelectedIndex = 3
                Marca(frm, "chkInc", True)
                ' Checking chkInc clears chkSta, so a double-click sets one status, not both.
                Assert.False(CType(Ctl(frm, "chkSta"), CheckBox).Checked)
                Vista(frm).Sort = "aFol"
                ' With all folios shown and sorted, row 1 is F2.
                grd.CurrentRowIndex = 1
                Llama(frm, "grdFol_DoubleClick", grd, EventArgs.Empty)
                Assert.Equal("2", Escalar("BDPol", "SELECT PolVta_Sta FROM PolVta WHERE PolVta_Fol='" & F2 & "'"))
                ' Index 2 lists uncollectible folios, and only F2 has status 2.
                CType(Ctl(frm, "cmbTip"), ComboBox).SelectedIndex = 2
                Assert.Equal(1, Vista(frm).Count)
                ' Costo del inventario por facturar de los folios mostrados (Todos): 3 × 50.00.
                CType(Ctl(frm, "cmbTip"), ComboBox).SelectedIndex = 3
                Assert.Equal(2, Vista(frm).Count)
                ' Clearing first makes the Contains below match only the message from the cost
                ' button.
                Dialogos.Mensajes.Clear()
                Pulsa(frm, 10)
                Assert.Contains("   150.00", Dialogos.Mensajes)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConsultarFol_BorrarFolio()
        DesdeMenu("mnuBorFol_Click", "frmVen_ConsultarFol",
            Sub(frm)
                ' Opened from mnuBorFol, the screen shows delete button 8.
                Assert.True(Boton(frm, 8).Visible)
                FiltraCliente(frm)
                Vista(frm).Sort = "aFol"
                ' Row 1 after sorting is F2, the folio to delete.
                CType(Ctl(frm, "grdFol"), DataGrid).CurrentRowIndex = 1
                ' Error inofensivo: la confirmación se contesta No y el folio queda.
                Dialogos.Respuesta = DialogResult.No
                Pulsa(frm, 8)
                Assert.Equal(1L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolVta WHERE PolVta_Fol='" & F2 & "'")))
                Dialogos.Respuesta = DialogResult.Yes
                ' With the answer Yes, F2 is removed from PolVta, PolIns, PolCdx and PolCms, as
                ' the loop checks.
                Pulsa(frm, 8)
                Assert.Contains(Dialogos.Mensajes, Function(m) m.StartsWith("Desea Borrar el folio " & F2))
                Assert.Contains("Folio " & F2 & " borrado.", Dialogos.Mensajes)
                For Each t In {"PolVta", "PolIns", "PolCdx", "PolCms"}
                    Assert.Equal(0L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM " & t & " WHERE " & t & "_Fol='" & F2 & "'")))
                Next
                ' The other folio is left untouched.
                Assert.Equal(1L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolVta WHERE PolVta_Fol='" & F1 & "'")))
                ' The deleted row also leaves the grid's view.
                Assert.Equal(1, Vista(frm).Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConsultarFol_DobleClickSinStatusInsertaElFolioYNoEscribe()
        ' Cleared first so the assertion proves the double-click set it.
        modClaveFol = ""
        DesdeMenu("mnuRepFol_Click", "frmVen_ConsultarFol",
            Sub(frm)
                FiltraCliente(frm)
                Vista(frm).Sort = "aFol"
                Dim grd = CType(Ctl(frm, "grdFol"), DataGrid)
                grd.CurrentRowIndex = 1
                ' In report mode the double-click only returns the folio in modClaveFol. It writes
                ' no status, so no "actualizado" message appears.
                Llama(frm, "grdFol_DoubleClick", grd, EventArgs.Empty)
            End Sub)
        Assert.Equal(F2, modClaveFol)
        Assert.DoesNotContain(Dialogos.Mensajes, Function(m) m.Contains("actualizado"))
    End Sub

    <Fact>
    Public Sub ConsultarFol_VariantesDeReporte()
        DesdeMenu("mnuRepEdoCtaRes_Click", "frmVen_ConsultarFol",
            Sub(frm)
                FiltraCliente(frm)
                Vista(frm).Sort = "aFol"
                ' Edo de Cta c/Facturado con tipo de cambio: 22; con el facturado como subreporte.
                Assert.True(Ctl(frm, "chkExhTc").Visible)
                Marca(frm, "chkExhTc", True)
                Pulsa(frm, 6)
                Assert.Equal(22, modRep)
                ' Relación de folios completa (chkRep): 2, con los filtros en el título.
                CType(Ctl(frm, "cmbRep"), ComboBox).SelectedIndex = 0
                Marca(frm, "chkRep", True)
                Pulsa(frm, 6)
                Assert.Equal(2, modRep)
                ' The Filtros parameter lists the active filters, here including the client key.
                Assert.Contains("Cli:97301", CStr(Reporte().Parametros("Filtros")))
                ' Facturación: precio con el 10% de descuento (250 → 225) y ajuste 900 − 900 = 0.
                CType(Ctl(frm, "cmbRep"), ComboBox).SelectedIndex = 3
                Pulsa(frm, 6)
                Assert.Equal(4, modRep)
                Assert.Equal(0D, mAju)
                Assert.Contains(Reporte().TablaDatos.Rows.Cast(Of DataRow), Function(r) CDec(r("aImp")) = 225D AndAlso CDec(r("aExt")) = 450D)
                ' Sin folios a la vista, un reporte por folio no imprime nada y la pantalla sigue.
                Ctl(frm, "lblCli").Text = "97399" : Llama(frm, "Procesa_grid")
                CType(Ctl(frm, "cmbRep"), ComboBox).SelectedIndex = 1
                ' Cleared so that Empty proves no report screen was opened or closed.
                Dialogos.FormasCerradas.Clear()
                Pulsa(frm, 6)
                Assert.Empty(Dialogos.FormasCerradas)
            End Sub)
    End Sub

    ' ---------------------------------------------------------------------------------------------
    ' frmVen_ConsultarAsesores, frmVen_ConGpoVta, frmVen_ConTotVta
    ' ---------------------------------------------------------------------------------------------

    <Fact>
    Public Sub ConsultarAsesores_ReportesDeComisionesDelAsesor()
        DesdeMenu("mnuRepCms_Click", "frmVen_ConsultarAsesores",
            Sub(frm)
                ' Setting Text filters davAse by name, leaving only advisor 0973.
                Ctl(frm, "txtNombre").Text = "Asesor Cons"
                Assert.Equal(1, Vista(frm, "davAse").Count)
                Dim dtpIni = CType(Ctl(frm, "dtpFechaIni"), DateTimePicker)
                ' MinDate as the start date takes in every commission row from 2019 on.
                dtpIni.Value = dtpIni.MinDate
                ' Each entry is chkCms, chkCms2, chkRep, the expected modRep, and the expected
                ' number of rows for advisor 0973.
                Dim combos = {New Object() {False, False, False, 21, 3}, New Object() {False, False, True, 29, 3},
                              New Object() {True, False, False, 32, 2}, New Object() {True, True, False, 35, 3}}
                For Each c In combos
                    Marca(frm, "chkCms", CBool(c(0))) : Marca(frm, "chkCms2", CBool(c(1))) : Marca(frm, "chkRep", CBool(c(2)))
                    Pulsa(frm, 6)
                    Assert.Equal(CInt(c(3)), modRep)
                    ' Only rows with aAge '0973' are counted, so rows for other advisors in the
                    ' database do not change the result.
                    Assert.Equal(CInt(c(4)), Reporte().TablaDatos.Select("aAge='0973'").Length)
                    ' The printed title must equal modTit, which the print leaves in module state.
                    Assert.Equal(modTit, Reporte().Parametros("Titulo"))
                Next
                ' Saldo anterior a un rango que empieza en 2020: comisión de 2019 (45) menos su pago (20).
                dtpIni.Value = New Date(2020, 1, 1)
                Pulsa(frm, 6)
                Assert.Equal(35, modRep)
                Assert.Equal(25D, mSalAnt)
                Assert.Equal(0D, mDscTot)
                ' From 2020 on, only F2's commission row is listed.
                Assert.Equal(1, Reporte().TablaDatos.Rows.Count)
                ' Error inofensivo: nadie con ese nombre; el reporte sale vacío, sin error.
                Ctl(frm, "txtNombre").Text = "Nadie Zzz"
                ' No advisor matches, so the view is empty and the print below must give an empty
                ' report without a message.
                Assert.Equal(0, Vista(frm, "davAse").Count)
                Pulsa(frm, 6)
                Assert.Equal(0, Reporte().TablaDatos.Rows.Count)
            End Sub)
        ' Once the screen has closed, mCms reads "0", and no message was shown during the whole
        ' run.
        Assert.Equal("0", mCms)
        Assert.Empty(Dialogos.Mensajes)
    End Sub

    <Fact>
    Public Sub ConsultarAsesores_SinModoComisionesImprimeLaListaDeAsesores()
        ' With mCms "0" and the screen opened directly, not from the menu, printing gives the
        ' advisor list, report 9.
        mCms = "0"
        Dim frm As New frmVen_ConsultarAsesores
        ' Set up before Show, so the report screen opened by button 6 closes without blocking.
        Dialogos.CierraMensajes("frmVen_ImpReportes")
        frm.Show() : Application.DoEvents()
        Try
            Pulsa(frm, 6)
            Assert.Equal(9, modRep)
            ' The report has one row per advisor in the view, and the test advisor is among them.
            Assert.Equal(Vista(frm, "davAse").Count, Reporte().TablaDatos.Rows.Count)
            Assert.Contains(Reporte().TablaDatos.Rows.Cast(Of DataRow), Function(r) r("aCve").ToString = "0973")
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ConGpoVta_VentasPorGrupoYAno()
        DesdeMenu("mnuRepVtaMes_Click", "frmVen_ConGpoVta",
            Sub(frm)
                ' Row count with no filter, used later to check that "show all" restores every
                ' row.
                Dim intTodos = Vista(frm).Count
                ' Error inofensivo: un grupo con ventas pero sin alta en OpeGpo.
                Ctl(frm, "txtGpo").Text = "974"
                Assert.Equal(1, Vista(frm).Count)
                Assert.Equal("No existe el grupo", CType(Campo(frm, "ErrorProv"), ErrorProvider).GetError(Ctl(frm, "txtGpo")))
                Assert.False(Boton(frm, 6).Enabled)
                ' Prefix "97" matches both 973 and 974.
                Ctl(frm, "txtGpo").Text = "97"
                Assert.Equal(2, Vista(frm).Count)
                ' Year 2019 narrows the view to F1 alone.
                Ctl(frm, "txtAno").Text = "2019"
                Assert.Equal(1, Vista(frm).Count)
                Ctl(frm, "txtGpo").Text = "973"
                Assert.True(Boton(frm, 6).Enabled)
                Assert.Equal(1, Vista(frm).Count)
                ' aVta is F1's total of 900. aPrm is its monthly average, 900 / 12 = 75.
                Assert.Equal(900D, CDec(Vista(frm)(0)("aVta")))
                Assert.Equal(75D, CDec(Vista(frm)(0)("aPrm")))
                ' Button 4 prints report 23, one row per view row. Button 6 prints report 26,
                ' whose Grupo parameter joins the key and the group name.
                Pulsa(frm, 4)
                Assert.Equal(23, modRep)
                Assert.Equal(1, Reporte().TablaDatos.Rows.Count)
                Pulsa(frm, 6)
                Assert.Equal(26, modRep)
                Assert.Equal("973 Grupo Consultas", Reporte().Parametros("Grupo"))
                ' chkPrm switches button 6 to the averages report, 31.
                Marca(frm, "chkPrm", True)
                Pulsa(frm, 6)
                Assert.Equal(31, modRep)
                ' Exhibe todo quita los dos filtros.
                Pulsa(frm, 2)
                Assert.Equal("", Ctl(frm, "txtAno").Text)
                Assert.Equal(intTodos, Vista(frm).Count)
                ' Un filtro sin coincidencias deja la rejilla vacía, sin renglón actual; Exhibe todo trae sus renglones de vuelta.
                Ctl(frm, "txtGpo").Text = "9Z"
                Assert.Equal(0, Vista(frm).Count)
                Assert.Equal(-1, CType(Ctl(frm, "grdFol"), DataGrid).CurrentRowIndex)
                Pulsa(frm, 2)
                Assert.Equal(intTodos, Vista(frm).Count)
                ' After "show all" the grid draws rows again, not just the view.
                Assert.NotEqual(0, CType(Ctl(frm, "grdFol"), DataGrid).VisibleRowCount)
                Assert.Empty(Dialogos.Mensajes)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConTotVta_VentasTotalesPorAno()
        DesdeMenu("mnuRepVtaAnu_Click", "frmVen_ConTotVta",
            Sub(frm)
                ' Takes the 2020 row. The check is ">=" because other 2020 sales in the database
                ' add to the total.
                Dim r = Vista(frm).Cast(Of DataRowView).First(Function(v) CInt(v("aAno")) = 2020)
                Assert.True(CDec(r("aVta")) >= 2000D)
                ' The monthly average is the yearly total divided by 12.
                Assert.Equal(CDec(r("aVta")) / 12, CDec(r("aPrm")))
                Pulsa(frm, 4)
                Assert.Equal(24, modRep)
                ' Button 4 prints report 24 with one row per year. Button 6 prints 25, and with
                ' chkPrm checked it prints 30.
                Assert.Equal(Vista(frm).Count, Reporte().TablaDatos.Rows.Count)
                Pulsa(frm, 6)
                Assert.Equal(25, modRep)
                Marca(frm, "chkPrm", True)
                Pulsa(frm, 6)
                Assert.Equal(30, modRep)
            End Sub)
    End Sub

    ' ---------------------------------------------------------------------------------------------
    ' frmVen_ManPrm
    ' ---------------------------------------------------------------------------------------------

    ''' <summary>Guarda el renglón de parámetros y los vectores, corre la prueba y los deja como estaban.</summary>
    Private Shared Sub ConParametros(ByVal prueba As Action)
        ' The Fill call opens and closes its own connection. It copies the '0001' row so that the
        ' tests' changes can be undone.
        Dim tabPol As New DataTable, strVecFac As String
        Using cnn As New SqlConnection(Conexion("BDPol"))
            Call New SqlDataAdapter("SELECT * FROM PolPrm WHERE PolPrm_Cve='0001'", cnn).Fill(tabPol)
        End Using
        ' The invoice vector from OpePrm is saved too, because saving the parameters may change
        ' it.
        strVecFac = CStr(Escalar(BDO, "SELECT OpePrm_VecFac FROM OpePrm WHERE OpePrm_Cve='0001'"))
        Try
            prueba()
        Finally
            ' Rows(0) throws if there is no '0001' row. Restoring runs in Finally, so it happens
            ' even when the test fails.
            Dim r = tabPol.Rows(0)
            Using cnn As New SqlConnection(Conexion("BDPol"))
                cnn.Open()
                ' Only these six columns are written back, and they are passed as parameters so
                ' the values keep their original types.
                Dim cmd As New SqlCommand("UPDATE PolPrm SET PolPrm_Smm=@s, PolPrm_SerPos=@p, PolPrm_Tca=@t, PolPrm_Vec=@v, PolPrm_Ano=@a, PolPrm_Email=@e WHERE PolPrm_Cve='0001'", cnn)
                cmd.Parameters.AddWithValue("@s", r("PolPrm_Smm")) : cmd.Parameters.AddWithValue("@p", r("PolPrm_SerPos"))
                cmd.Parameters.AddWithValue("@t", r("PolPrm_Tca")) : cmd.Parameters.AddWithValue("@v", r("PolPrm_Vec"))
                cmd.Parameters.AddWithValue("@a", r("PolPrm_Ano")) : cmd.Parameters.AddWithValue("@e", r("PolPrm_Email"))
                cmd.ExecuteNonQuery()
            End Using
            Using cnn As New SqlConnection(Conexion(BDO))
                cnn.Open()
                ' The saved OpePrm vector is put back the same way.
                Dim cmd As New SqlCommand("UPDATE OpePrm SET OpePrm_VecFac=@v WHERE OpePrm_Cve='0001'", cnn)
                cmd.Parameters.AddWithValue("@v", strVecFac)
                cmd.ExecuteNonQuery()
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub ManPrm_LeeCambiaYGraba()
        ConParametros(
            Sub()
                ' Known values make the load formatting checkable: 100 shows as "100.00", 18.5 as
                ' "18.5000", and year 26 as "2026" in the combo.
                Ejecuta("BDPol", "UPDATE PolPrm SET PolPrm_Smm=100, PolPrm_SerPos=5, PolPrm_Tca=18.5, PolPrm_Ano=26 WHERE PolPrm_Cve='0001'")
                DesdeMenu("mnuManPar_Click", "frmVen_ManPrm",
                    Sub(frm)
                        Assert.Equal("100.00", Ctl(frm, "txtSmm").Text)
                        Assert.Equal("18.5000", Ctl(frm, "txtTca").Text)
                        Assert.Equal("2026", CType(Ctl(frm, "cmbAno"), ComboBox).SelectedItem)
                        ' Error inofensivo: texto no numérico en un importe queda en 0.00.
                        Ctl(frm, "txtPos").Text = "abc"
                        Llama(frm, "txtPos_LostFocus", frm, EventArgs.Empty)
                        Assert.Equal("0.00", Ctl(frm, "txtPos").Text)
                        Ctl(frm, "txtSmm").Text = "123.5"
                        Llama(frm, "txtSmm_LostFocus", frm, EventArgs.Empty)
                        Ctl(frm, "txtTca").Text = "19.25"
                        Llama(frm, "txtTca_LostFocus", frm, EventArgs.Empty)
                        ' With chkExh checked, the saved vector starts with "1".
                        Marca(frm, "chkExh", True)
                        ' Button 2 saves the screen and writes a log entry.
                        Pulsa(frm, 2)
                    End Sub)
                Assert.Equal(123.5D, CDec(Escalar("BDPol", "SELECT PolPrm_Smm FROM PolPrm WHERE PolPrm_Cve='0001'")))
                Assert.Equal(0D, CDec(Escalar("BDPol", "SELECT PolPrm_SerPos FROM PolPrm WHERE PolPrm_Cve='0001'")))
                Assert.Equal(19.25D, CDec(Escalar("BDPol", "SELECT PolPrm_Tca FROM PolPrm WHERE PolPrm_Cve='0001'")))
                Assert.StartsWith("1", CStr(Escalar("BDPol", "SELECT PolPrm_Vec FROM PolPrm WHERE PolPrm_Cve='0001'")))
                ' Any entry in the last minute counts, because earlier runs may have added entries
                ' with the same text.
                Assert.True(CLng(Escalar("BDSeg", "SELECT COUNT(*) FROM SegBitacora WHERE SegBitacora_Act='Modificación: Parametros.' AND SegBitacora_Fec >= NOW() - INTERVAL 1 MINUTE")) >= 1)
            End Sub)
    End Sub

    <Fact>
    Public Sub ManPrm_ReparacionDelLogoNoCambiaLaClaveDeLosParametros()
        ConParametros(
            Sub()
                ' A PolHse row with advisor "7" and a NULL series, plus a vector of zeros, so the
                ' repair and the save have something visible to change.
                Ejecuta("BDPol", "INSERT INTO PolHse VALUES ('973H1','7',NULL)")
                Ejecuta("BDPol", "UPDATE PolPrm SET PolPrm_Vec='0000000000' WHERE PolPrm_Cve='0001'")
                DesdeMenu("mnuManPar_Click", "frmVen_ManPrm",
                    Sub(frm)
                        ' The logo click runs the repair, which ends with "Fin de
                        ' Actualizacion...".
                        Llama(frm, "PicLogo_Click", frm, EventArgs.Empty)
                        Assert.Contains("Fin de Actualizacion...", Dialogos.Mensajes)
                        Marca(frm, "chkExh", True)
                        Pulsa(frm, 2)
                    End Sub)
                ' After the repair the advisor reads "0007" and the series "002", while the
                ' parameter row keeps key '0001' and chkExh sets the vector's first character.
                Assert.Equal("0007", Escalar("BDPol", "SELECT PolHse_Ase FROM PolHse WHERE PolHse_Cve='973H1'"))
                Assert.Equal("002", Escalar("BDPol", "SELECT PolHse_Ser FROM PolHse WHERE PolHse_Cve='973H1'"))
                Assert.StartsWith("1", CStr(Escalar("BDPol", "SELECT PolPrm_Vec FROM PolPrm WHERE PolPrm_Cve='0001'")))
            End Sub)
    End Sub

    ' ---------------------------------------------------------------------------------------------
    ' frmVen_MenuPrincipal (tras la licencia)
    ' ---------------------------------------------------------------------------------------------

    <Fact>
    Public Sub Menu_CadaOpcionAbreSuPantalla()
        ' Each entry is a menu handler and the type name of the screen it must open, separated by
        ' ":".
        Dim opciones = {"mnuAltVta_Click:cmnuCli2", "mnuAltPagConv_Click:frmVen_AltaPagosConv", "mnuAltPag_Click:frmVen_AltaPagosReal",
            "mnuAltFac_Click:frmVen_AltaFacturado", "mnuAltSer_Click:frmVen_ModifVenta", "mnuCmsGen_Click:frmVen_AltComisGen",
            "mnuCmsPag_Click:frmVen_AltComis", "mnuStaFac_Click:frmVen_ConsultarFol", "mnuRepFol_Click:frmVen_ConsultarFol",
            "mnuRepVta_Click:frmVen_ConsultarFol", "mnuRepEdoCta_Click:frmVen_ConsultarFol", "mnuRepFac_Click:frmVen_ConsultarFol",
            "mnuRepPag_Click:frmVen_ConsultarFol", "mnuRepEdoCtaRes_Click:frmVen_ConsultarFol", "mnuRepPed_Click:frmVen_ConsultarFol",
            "mnuSalVenc_Click:frmVen_ConsultarSaldosVencidos", "mnuRepCms_Click:frmVen_ConsultarAsesores", "mnuRepVtaMes_Click:frmVen_ConGpoVta",
            "mnuRepVtaAnu_Click:frmVen_ConTotVta", "mnuManPar_Click:frmVen_ManPrm", "mnuBorFol_Click:frmVen_ConsultarFol",
            "mnuVta_Click:frmVen_ModVta2", "mnuConSeg_Click:frmVen_ConsultarSeguridad", "mnuBorSeg_Click:frmVen_BorrarSeguridad",
            "mnuAcercaDe_Click:frmVen_AcercaDe", "mnuAltIns_Click:frmVen_AltaIns", "mnuCotizar_Click:frmVen_Cotizar2"}
        For Each o In opciones
            Dim p = o.Split(":"c)
            ' A new menu form for each option keeps state from one option out of the next.
            Dim frmMenu As New frmVen_MenuPrincipal
            ' Given the screen's type name, so the opened screen is closed and its handler
            ' returns.
            Dialogos.CierraMensajes(p(1))
            Try
                Llama(frmMenu, p(0), frmMenu, EventArgs.Empty)
            Finally
                frmMenu.Dispose()
            End Try
            ' The check finds the screen by type name in the list of closed forms.
            Assert.True(Dialogos.FormasCerradas.Any(Function(f) f.GetType.Name = p(1)), p(0) & " no abrió " & p(1))
        Next
    End Sub

    <Fact>
    Public Sub Menu_BotonesDeCalculadoraManualYAyudaRemotaSinInstalar()
        Dim frmMenu As New frmVen_MenuPrincipal
        ' The current directory is saved because these handlers change it. It is restored before
        ' the folder is deleted, since a folder that is the current directory cannot be deleted.
        Dim strDir = CurDir()
        Dim strDocs = IO.Path.Combine(IO.Path.GetTempPath(), "SierraDocs973")
        ' strPathDocs is private, so it is reached by reflection to point the menu at test
        ' folders.
        Dim fldDocs = GetType(frmVen_MenuPrincipal).GetField("strPathDocs", BindingFlags.NonPublic Or BindingFlags.Instance)
        IO.Directory.CreateDirectory(IO.Path.Combine(strDocs, "Pdf"))
        modPathPdf = IO.Path.Combine(strDocs, "Pdf")
        Dialogos.CierraMensajes()
        Try
            ' Calculadora: no hay Calc.exe; el Catch muestra el error.
            Pulsa(frmMenu, 4)
            Assert.Single(Dialogos.Mensajes)
            ' Sin la carpeta de documentos: el manual lo avisa y la ayuda remota no arranca.
            fldDocs.SetValue(frmMenu, IO.Path.Combine(strDocs, "NoExiste"))
            Pulsa(frmMenu, 8)
            Assert.Contains("No tiene instalado SierraDocs.", Dialogos.Mensajes)
            Pulsa(frmMenu, 6)
            Assert.Contains(Dialogos.Mensajes, Function(m) m.Contains("Aplicación no instalada"))
            ' Con la carpeta pero sin el manual: ofrece bajarlo (se contesta No); la ayuda remota deja
            ' Tip.Dat y avisa que no está instalada.
            fldDocs.SetValue(frmMenu, strDocs)
            Dialogos.Mensajes.Clear()
            ' Answering No to the download offer keeps the test off the network.
            Dialogos.Respuesta = DialogResult.No
            Pulsa(frmMenu, 8)
            Assert.Contains(Dialogos.Mensajes, Function(m) m.StartsWith("Desea instalarlo del Servidor Sierra?"))
            Pulsa(frmMenu, 6)
            ' Even when it is not installed, the remote help writes Tip.Dat into the documents
            ' folder.
            Assert.True(IO.File.Exists(IO.Path.Combine(strDocs, "Tip.Dat")))
            Assert.Contains(Dialogos.Mensajes, Function(m) m.Contains("Aplicación no instalada"))
        Finally
            ChDir(strDir)
            modPathPdf = Nothing
            IO.Directory.Delete(strDocs, True)
            frmMenu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Menu_LaOpcionRegistrarVentasHabilitaSuBoton()
        Dim frmMenu As New frmVen_MenuPrincipal
        Try
            ' A "0" as the first character of modOpciones disables button 2 only. Button 6 stays
            ' enabled.
            modOpciones = "0" & StrDup(99, "1")
            Llama(frmMenu, "Autoriza_botones")
            Assert.False(Boton(frmMenu, 2).Enabled)
            Assert.True(Boton(frmMenu, 6).Enabled)
            ' All "1"s again re-enables button 2, and leaves full rights in place for later tests.
            modOpciones = StrDup(100, "1")
            Llama(frmMenu, "Autoriza_botones")
            Assert.True(Boton(frmMenu, 2).Enabled)
        Finally
            frmMenu.Dispose()
        End Try
    End Sub
End Class
