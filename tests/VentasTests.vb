Imports System.Reflection

' Ventas, pagos, facturado y comisiones: cada trabajo corre desde su pantalla contra el
' sustituto de SQL Server, con dos o más renglones y un error inofensivo que la pantalla detecta.
' Los datos propios (cliente 97001, insumos 197001/197002, folios 979xxxxx) se crean y se borran.
Public Class VentasTests
    Implements IDisposable

    ''' <summary>
    ''' Name of the operational database that holds the test client, its zone, the two supplies and
    ''' the budgets the sales screen writes. The other databases are named inline as "BDPol" and
    ''' "BDSeg".
    ''' </summary>
    Const BDO As String = "BDOpe_000001_2026"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup runs before every test and Dispose
    ''' runs after it.
    ''' </summary>
    Public Sub New()
        PreparaModulo()
        ' The rows are deleted before they are inserted, so leftovers from an interrupted run
        ' cannot make the inserts collide. The zone, client and supplies are removed together in
        ' one batch.
        Ejecuta(BDO, "DELETE FROM OpeCli WHERE OpeCli_Cve='97001'; DELETE FROM OpeIns WHERE OpeIns_Cve IN ('197001','197002'); DELETE FROM OpeZon WHERE OpeZon_Cve='970'")
        ' The zone goes in before the client because the client row names zone '970' in
        ' OpeCli_Zon.
        Ejecuta(BDO, "INSERT INTO OpeZon VALUES ('970','ZONA VENTAS',NULL,NULL,'0')")
        Ejecuta(BDO, "INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Nom, OpeCli_Ciu, OpeCli_Gpo, OpeCli_Zon, OpeCli_NomCom) VALUES ('97001','Cliente Ventas Prueba','0001','901','970','Ventas Prueba')")
        ' Two supplies priced 400 and 300. CapturaVenta enters these same prices, so a sale of one
        ' of each first and two of the second adds up to 1,000.00.
        Ejecuta(BDO, "INSERT INTO OpeIns (OpeIns_Cve, OpeIns_Des, OpeIns_Uni, OpeIns_Pre) VALUES ('197001','Bomba ventas','PZA',400), ('197002','Tubo ventas','MTS',300)")
    End Sub

    ''' <summary>
    ''' Removes the same three sets of rows the constructor created, in the same batch. Sales,
    ''' payments and log entries are cleaned up by each test's own Finally block instead.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecuta(BDO, "DELETE FROM OpeCli WHERE OpeCli_Cve='97001'; DELETE FROM OpeIns WHERE OpeIns_Cve IN ('197001','197002'); DELETE FROM OpeZon WHERE OpeZon_Cve='970'")
    End Sub

    ''' <summary>Captura una venta de 1,000.00 en dos renglones (400 + 2 × 300) con su calendario.</summary>
    Private Shared Function CapturaVenta() As cmnuCli2
        ' The form is shown and its messages are pumped before any field is typed, so its load
        ' logic has run and its controls exist.
        Dim frm As New cmnuCli2
        frm.Show() : Application.DoEvents()
        Caja(frm, "txtCli").Text = "97001"
        Caja(frm, "txtAse").Text = "0001"
        Caja(frm, "txtDes").Text = "Venta de prueba"
        ' Enter types the amount and presses Enter. This sale amount of 1000 must match the sum of
        ' the rows added below, or the screen would report different balances.
        Enter(frm, "txtVta", "1000")
        ' Renglón 1: el precio en cero se rechaza (error inofensivo) y luego se corrige.
        Caja(frm, "txtTipIns").Text = "1"
        Caja(frm, "txtIns").Text = "97001"
        ' A zero price puts the expected text on the ErrorProvider for txtUni. Typing 400 into the
        ' same field then completes the first row.
        Enter(frm, "txtUni", "0")
        Assert.Equal("No se permite registrar precios en cero.", CType(Campo(frm, "ErrorProv"), ErrorProvider).GetError(Caja(frm, "txtUni")))
        Enter(frm, "txtUni", "400")
        ' The supply type is set again because the screen may clear it after it accepts a row.
        ' Quantity 2 at 300 makes the second row worth 600.
        Caja(frm, "txtTipIns").Text = "1"
        Caja(frm, "txtIns").Text = "97002"
        Caja(frm, "txtCan").Text = "2"
        Enter(frm, "txtUni", "300")
        ' Invoking the receivable-creation handler builds the payment calendar, which the callers
        ' expect to hold 13 rows.
        Llama(frm, "btnCrearCxc_Click", Nothing, EventArgs.Empty)
        Return frm
    End Function

    Private Shared Function FolioSiguiente() As String
        ' Predicts the folio the screen will assign by reading the sale counter before the sale is
        ' saved. A counter of 123 becomes 124 and is padded to "00000124". Callers must read it
        ' before saving, or they would get the next folio instead.
        Return Format(CInt(Escalar("BDPol", "SELECT OpeFol_FolVta FROM OpeFol WHERE OpeFol_Cve='0001'")) + 1, "00000000")
    End Function

    ''' <summary>Borra la venta que grabó la pantalla, con su presupuesto y su bitácora.</summary>
    Private Shared Sub BorraVentaRegistrada(ByVal strFol As String)
        ' The OpeMpr rows are deleted before OpePre because their subquery finds them through the
        ' OpePre row. Reversing the order would leave the OpeMpr rows behind.
        BorraVenta(strFol)
        Ejecuta(BDO, "DELETE FROM OpeMpr WHERE OpeMpr_Cve IN (SELECT OpePre_Cve FROM OpePre WHERE OpePre_Fol='" & strFol & "'); DELETE FROM OpePre WHERE OpePre_Fol='" & strFol & "'")
        ' BorraVenta only removes log entries that contain "Folio". The budget's log entry is
        ' matched by its own text ending in the client code and name.
        Ejecuta("BDSeg", "DELETE FROM SegBitacora WHERE SegBitacora_Act LIKE 'Alta: Presupuesto %VENTAS  97001  Cliente Ventas Prueba'")
    End Sub

    <Fact>
    Public Sub RegistrarVenta_GrabaEImprime()
        ' Auto-closes the report form that printing opens, so the test is not blocked. Each form
        ' closed this way is recorded in Dialogos.FormasCerradas.
        Dialogos.CierraMensajes("frmVen_ImpReportes")
        ' Read before the capture so it names the folio this test's sale will receive.
        Dim strFol = FolioSiguiente()
        Dim frm = CapturaVenta()
        Try
            ' 400 + 2 × 300 = 1,000.00 list total; the calendar has 13 rows; the charged amount
            ' must equal the grand total.
            Assert.Equal("1,000.00", Caja(frm, "lblLis").Text)
            Assert.Equal("13", Caja(frm, "lblReg2").Text)
            Assert.Equal(Caja(frm, "lblGndTot").Text, Caja(frm, "lblCar").Text)
            ' All four print boxes are checked, so saving with button 6 should open four reports.
            ' The last assertion checks this.
            For Each s In {"chkImpVta", "chkImpEdoCta", "chkImpFac", "chkImpPed"}
                CType(Campo(frm, s), CheckBox).Checked = True
            Next
            ' Dialogos.Espera gives the screen time to finish saving and opening reports before
            ' the database is queried.
            Boton(frm, 6)
            Dialogos.Espera(300)
            Assert.Equal("Cliente Ventas Prueba", Escalar("BDPol", "SELECT PolVta_NomCli FROM PolVta WHERE PolVta_Fol='" & strFol & "'"))
            Assert.Equal(1000D, Num(Escalar("BDPol", "SELECT PolVta_Sub1 FROM PolVta WHERE PolVta_Fol='" & strFol & "'")))
            Assert.Equal(2L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolIns WHERE PolIns_Fol='" & strFol & "'")))
            Assert.Equal(13L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCdx WHERE PolCdx_Fol='" & strFol & "'")))
            ' Sums of the saved rows for this folio: 2 supply rows, 13 calendar rows totaling
            ' 1137.96 and a commission of 45. The budget copy in the operational database holds 2
            ' rows and a tax of 156.96.
            Assert.Equal(1137.96D, Num(Escalar("BDPol", "SELECT SUM(PolCdx_Car) FROM PolCdx WHERE PolCdx_Fol='" & strFol & "'")))
            Assert.Equal(45D, Num(Escalar("BDPol", "SELECT PolCms_CmsDls FROM PolCms WHERE PolCms_Fol='" & strFol & "'")))
            Dim strPre = CStr(Escalar(BDO, "SELECT OpePre_Cve FROM OpePre WHERE OpePre_Fol='" & strFol & "'"))
            ' If no budget row was written, the failure message shows every dialog text the screen
            ' displayed, which explains why.
            Assert.True(strPre IsNot Nothing, String.Join(" / ", Dialogos.Mensajes))
            Assert.Equal(2L, CLng(Escalar(BDO, "SELECT COUNT(*) FROM OpeMpr WHERE OpeMpr_Cve='" & strPre & "'")))
            Assert.Equal(156.96D, Num(Escalar(BDO, "SELECT OpePre_Iva FROM OpePre WHERE OpePre_Cve='" & strPre & "'")))
            Assert.Equal(1L, CLng(Escalar("BDSeg", "SELECT COUNT(*) FROM SegBitacora WHERE SegBitacora_Act LIKE 'Alta: Venta.  Folio " & strFol & "%'")))
            ' Four report forms, one for each checked box, all of the same report type.
            Assert.Equal({"frmVen_ImpReportes", "frmVen_ImpReportes", "frmVen_ImpReportes", "frmVen_ImpReportes"}, Dialogos.FormasCerradas.Select(Function(f) f.GetType.Name).ToArray)
        Finally
            frm.Close()
            ' Runs even when an assertion fails, so the folio's sale, budget and log rows never
            ' leak into later tests.
            BorraVentaRegistrada(strFol)
        End Try
    End Sub

    <Fact>
    Public Sub RegistrarVenta_BorraElUltimoRenglonYGrabaCadaRenglon()
        ' No form is named, so only message boxes are intercepted; this test opens no report.
        Dialogos.CierraMensajes()
        Dim strFol = FolioSiguiente()
        Dim frm = CapturaVenta()
        Try
            ' Adds a third row (the first supply again at 400) so the total goes to 1,400.00
            ' before the deletion.
            Caja(frm, "txtTipIns").Text = "1"
            Caja(frm, "txtIns").Text = "97001"
            Enter(frm, "txtUni", "400")
            Dim grd = CType(Campo(frm, "grdIns"), DataGrid)
            ' Zero-based index 2 selects the third row, the one just added. The click handler
            ' loads it before btnBorrar removes it.
            grd.CurrentRowIndex = 2
            Llama(frm, "grdIns_Click", grd, EventArgs.Empty)
            Llama(frm, "btnBorrar_Click", Nothing, EventArgs.Empty)
            ' Back to 1,000.00 shows the deleted row's 400 was subtracted.
            Assert.Equal("1,000.00", Caja(frm, "lblLis").Text)
            Boton(frm, 2)
            ' Only the two original supplies are saved, ordered by code, which shows the deleted
            ' row was not written and each remaining row was.
            Assert.Equal("197001 197002", Escalar("BDPol", "SELECT GROUP_CONCAT(PolIns_Ins ORDER BY PolIns_Ins SEPARATOR ' ') FROM PolIns WHERE PolIns_Fol='" & strFol & "'"))
        Finally
            frm.Close()
            BorraVentaRegistrada(strFol)
        End Try
    End Sub

    ''' <summary>
    ''' Fixed folio for the pre-built sale that the payment, invoiced and modification screens read.
    ''' It is distinct from the counter-based folios used by the capture tests.
    ''' </summary>
    Const FOL As String = "97900001"

    ''' <summary>Crea la venta 97900001 del cliente de prueba, que las pantallas de pagos y facturado leen.</summary>
    Private Shared Sub CreaVenta()
        ' Clears any sale left under this folio first, so the insert cannot hit an existing row.
        BorraVenta(FOL)
        ' The sale has subtotal 1000, total 1160, exchange rate 1, commission 50 and license
        ' '97001'. Tests check these values after the screens change them.
        Ejecuta("BDPol", "INSERT INTO PolVta (PolVta_Fol, PolVta_FecVta, PolVta_Cli, PolVta_NomCli, PolVta_NomCom, PolVta_NomCiu, PolVta_Age, PolVta_NomAge, PolVta_DesVta, PolVta_Sub1, PolVta_Tot, PolVta_Tca, PolVta_VtaDls, PolVta_Cms, PolVta_Aut) VALUES ('" & FOL & "', '2026-03-01', '97001', 'Cliente Ventas Prueba', 'Ventas Prueba', 'CIUDAD', '0970', 'Agente Ventas', 'Venta para pagos', 1000, 1160, 1, 1000, 50, '97001')")
    End Sub

    Private Shared Sub CreaAgente()
        ' Removes the agent and any commissions recorded for it before re-creating the agent, so
        ' each commission test starts from zero rows.
        Ejecuta("BDPol", "DELETE FROM PolAse WHERE PolAse_Cve='0970'; DELETE FROM PolCms WHERE PolCms_Age='0970'")
        Ejecuta("BDPol", "INSERT INTO PolAse VALUES ('0970','Agente Ventas','Agente','001','001','','')")
    End Sub

    ''' <summary>Fija el renglón actual de la rejilla y llama a su clic, como el ratón.</summary>
    Private Shared Sub ClicRenglon(ByVal frm As Object, ByVal intRen As Integer)
        ' All screens passed to AltaCambioBorradoImpresion, and the invoiced screen, name their
        ' grid grdCdx and its click handler grdCdx_Click.
        Dim grd = CType(Campo(frm, "grdCdx"), DataGrid)
        grd.CurrentRowIndex = intRen
        Llama(frm, "grdCdx_Click", grd, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Alta de dos renglones (con una descripción vacía rechazada antes), cambio del primero con
    ''' btnGrabar, borrado del primero con btnBorrar e impresión con el botón 4 de la barra.
    ''' strSuma es "columna|tabla WHERE ..." de los renglones de la prueba.
    ''' </summary>
    Private Sub AltaCambioBorradoImpresion(ByVal frm As Form, ByVal strLlave As String, ByVal strValor As String,
                                           ByVal renglones As String()(), ByVal strSuma As String, ByVal strBitacora As String)
        ' Splits the query spec at the pipe. "PolCdx_Car|PolCdx WHERE ..." gives the column
        ' "PolCdx_Car" and the FROM clause "PolCdx WHERE ...", which are reused for COUNT and SUM
        ' queries.
        Dim strCol = strSuma.Split("|"c)(0), strDe = strSuma.Split("|"c)(1)
        ' Removes stale log entries with this prefix, so the final count of exactly one belongs to
        ' this run.
        Ejecuta("BDSeg", "DELETE FROM SegBitacora WHERE SegBitacora_Act LIKE '" & strBitacora & "%'")
        Dialogos.CierraMensajes("frmVen_ImpReportes")
        frm.Show() : Application.DoEvents()
        ' Una clave que no existe deja cerrada la captura.
        Caja(frm, strLlave).Text = StrDup(strValor.Length, "9")
        Application.DoEvents()
        Assert.False(Caja(frm, renglones(0)(0)).Enabled)
        Caja(frm, strLlave).Text = strValor
        Application.DoEvents()
        ' Only the first description typed in the whole run is preceded by an empty one. This
        ' checks the rejection message once, not once per row.
        Dim bolPrimero = True
        For Each ren In renglones
            For i = 0 To ren.Length - 1 Step 2
                ' Each row array holds field and value pairs, so i steps by two and ren(i + 1) is
                ' the value for field ren(i).
                If ren(i) = "txtDes" AndAlso bolPrimero Then
                    Enter(frm, "txtDes", "")
                    Assert.Equal("Debe indicar una descripción", CType(Campo(frm, "ErrorProv"), ErrorProvider).GetError(Caja(frm, "txtDes")))
                    bolPrimero = False
                End If
                Enter(frm, ren(i), ren(i + 1))
            Next
        Next
        ' Enter en la descripción con el importe borrado no graba.
        Caja(frm, "txtImp").Text = ""
        Enter(frm, "txtDes", "Sin importe")
        ' Still two rows after Enter with a blank amount proves that Enter without an amount saved
        ' nothing.
        Assert.Equal("2", Escalar("BDPol", "SELECT COUNT(*) FROM " & strDe).ToString)
        ' The sum is taken before the change so the expected value can be computed. If the first
        ' row holds 1000 of 1500, then after setting it to 750 the sum must be 1500 − 1000 + 750 =
        ' 1250.
        Dim decAntes = Num(Escalar("BDPol", "SELECT SUM(" & strCol & ") FROM " & strDe))
        ClicRenglon(frm, 0)
        ' The clicked row's amount is read from the screen rather than assumed, because the grid's
        ' order decides which row is first.
        Dim decRen = CDec(Caja(frm, "txtImp").Text)
        Caja(frm, "txtImp").Text = "750"
        Llama(frm, "btnGrabar_Click", Nothing, EventArgs.Empty)
        Application.DoEvents()
        Assert.Equal(decAntes - decRen + 750D, Num(Escalar("BDPol", "SELECT SUM(" & strCol & ") FROM " & strDe)))
        ClicRenglon(frm, 0)
        Llama(frm, "btnBorrar_Click", Nothing, EventArgs.Empty)
        Application.DoEvents()
        ' One row left shows btnBorrar removed exactly the row the click selected.
        Assert.Equal("1", Escalar("BDPol", "SELECT COUNT(*) FROM " & strDe).ToString)
        Boton(frm, 4)
        Dialogos.Espera(300)
        ' Printing with button 4 opens exactly one report, which Dialogos closes and records.
        Assert.Equal(1, Dialogos.FormasCerradas.Count)
        Assert.Equal(1L, CLng(Escalar("BDSeg", "SELECT COUNT(*) FROM SegBitacora WHERE SegBitacora_Act LIKE '" & strBitacora & "%'")))
        ' An empty join means no message box appeared during the whole sequence, including the
        ' rejections checked above.
        Assert.Equal("", String.Join(" / ", Dialogos.Mensajes))
        frm.Close()
        ' The form is closed and its log entry removed here; each test's Finally removes the data
        ' rows.
        Ejecuta("BDSeg", "DELETE FROM SegBitacora WHERE SegBitacora_Act LIKE '" & strBitacora & "%'")
    End Sub

    <Fact>
    Public Sub PagosConvenidos_AltaCambioBorradoImpresion()
        CreaVenta()
        Try
            ' The first row types a zero amount before 1000. The sum is over PolCdx charges with
            ' type '0'.
            AltaCambioBorradoImpresion(New frmVen_AltaPagosConv, "txtFol", FOL,
                {New String() {"txtImp", "0", "txtImp", "1000", "txtDes", "Pago convenido 1"},
                 New String() {"txtImp", "500", "txtDes", "Pago convenido 2"}},
                "PolCdx_Car|PolCdx WHERE PolCdx_Fol='" & FOL & "' AND PolCdx_Tip='0'", "Reporte: Pagos Convenidos.  Folio " & FOL)
        Finally
            BorraVenta(FOL)
        End Try
    End Sub

    <Fact>
    Public Sub PagosRealizados_AltaCambioBorradoImpresion()
        CreaVenta()
        Try
            ' Paid amounts are summed from PolCdx credits with type '1', so they are kept apart
            ' from the agreed payments on the same folio.
            AltaCambioBorradoImpresion(New frmVen_AltaPagosReal, "txtFol", FOL,
                {New String() {"txtImp", "1000", "txtTca", "1", "txtDes", "Pago 1"},
                 New String() {"txtImp", "500", "txtTca", "1", "txtDes", "Pago 2"}},
                "PolCdx_Abo|PolCdx WHERE PolCdx_Fol='" & FOL & "' AND PolCdx_Tip='1'", "Reporte: Pagos Realizados.  Folio " & FOL)
            ' Un pago con tipo de cambio de cuatro decimales se graba otra vez sin redondearlo.
            Ejecuta("BDPol", "UPDATE PolCdx SET PolCdx_Tca=13.1234 WHERE PolCdx_Fol='" & FOL & "' AND PolCdx_Tip='1'")
            Dim frm As New frmVen_AltaPagosReal
            frm.Show() : Application.DoEvents()
            Caja(frm, "txtFol").Text = FOL
            ' After the helper only one type '1' row remains, so row 0 is the one whose rate was
            ' set to four decimals.
            ClicRenglon(frm, 0)
            Llama(frm, "btnGrabar_Click", Nothing, EventArgs.Empty)
            frm.Close()
            ' The saved payment rate must still read 13.1234, so the save path keeps four decimal
            ' places.
            Assert.Equal(13.1234D, Num(Escalar("BDPol", "SELECT PolCdx_TcaPag FROM PolCdx WHERE PolCdx_Fol='" & FOL & "' AND PolCdx_Tip='1'")))
        Finally
            BorraVenta(FOL)
        End Try
    End Sub

    <Fact>
    Public Sub Facturado_AltaCambioBorradoImpresion()
        CreaVenta()
        Try
            ' Each row also carries an invoice number. Both numbers are distinct so the duplicate
            ' check does not reject the second row.
            AltaCambioBorradoImpresion(New frmVen_AltaFacturado, "txtFol", FOL,
                {New String() {"txtFac", "97901", "txtImp", "1000", "txtTca", "1", "txtDes", "Factura 1"},
                 New String() {"txtFac", "97902", "txtImp", "500", "txtTca", "1", "txtDes", "Factura 2"}},
                "PolFdo_Imp|PolFdo WHERE PolFdo_Fol='" & FOL & "'", "Reporte: Facturado.  Folio " & FOL)
        Finally
            BorraVenta(FOL)
        End Try
    End Sub

    <Fact>
    Public Sub ComisionesGeneradas_AltaCambioBorradoImpresion()
        CreaAgente()
        Try
            ' Commissions are keyed by agent rather than folio; the column summed is the
            ' commission with type '0'.
            AltaCambioBorradoImpresion(New frmVen_AltComisGen, "txtAse", "0970",
                {New String() {"txtVta", "10000", "txtImp", "500", "txtTca", "1", "txtDes", "Comision 1"},
                 New String() {"txtVta", "4000", "txtImp", "200", "txtTca", "1", "txtDes", "Comision 2"}},
                "PolCms_CmsDls|PolCms WHERE PolCms_Age='0970' AND PolCms_Tip='0'", "Reporte: Comisiones.  Asesor 0970")
        Finally
            ' Removes the agent and every commission row it received, since these rows carry no
            ' folio for BorraVenta to match.
            Ejecuta("BDPol", "DELETE FROM PolAse WHERE PolAse_Cve='0970'; DELETE FROM PolCms WHERE PolCms_Age='0970'")
        End Try
    End Sub

    <Fact>
    Public Sub ComisionesPagadas_AltaCambioBorradoImpresion()
        CreaAgente()
        Try
            AltaCambioBorradoImpresion(New frmVen_AltComis, "txtAse", "0970",
                {New String() {"txtImp", "500", "txtTca", "1", "txtDes", "Pago comision 1"},
                 New String() {"txtImp", "200", "txtTca", "1", "txtDes", "Pago comision 2"}},
                "PolCms_PagDls|PolCms WHERE PolCms_Age='0970' AND PolCms_Tip='1'", "Reporte: Comisiones.  Asesor 0970")
        Finally
            Ejecuta("BDPol", "DELETE FROM PolAse WHERE PolAse_Cve='0970'; DELETE FROM PolCms WHERE PolCms_Age='0970'")
        End Try
    End Sub

    <Fact>
    Public Sub ModificarFolio_EncabezadoYCesionDeLicencia()
        CreaVenta()
        ' Both forms these buttons open are closed automatically and recorded, in the order
        ' opened.
        Dialogos.CierraMensajes("frmVen_AltaPagosConv", "frmVen_AltaSeries")
        Dim frm As New frmVen_ModifVenta
        Try
            frm.Show() : Application.DoEvents()
            Caja(frm, "txtFol").Text = FOL
            ' Typing the folio loads the sale, whose license field shows '97001' as inserted by
            ' CreaVenta.
            Assert.Equal("97001", Caja(frm, "txtAut").Text)
            Caja(frm, "txtDes").Text = "Venta modificada"
            Boton(frm, 2)
            Assert.Equal("Venta modificada", Escalar("BDPol", "SELECT PolVta_DesVta FROM PolVta WHERE PolVta_Fol='" & FOL & "'"))
            ' Cero meses se toman como uno; un interés tecleado da la tasa anual sobre lo financiado.
            Caja(frm, "txtFol").Text = FOL
            ' The folio is typed again to reload the saved sale before the terms are edited.
            Enter(frm, "txtMes", "0")
            Assert.Equal("1", Caja(frm, "txtMes").Text)
            Enter(frm, "txtMes", "6")
            Enter(frm, "txtInt", "100")
            ' For 100 of interest over six months the screen is expected to show an annual rate of
            ' 20.00.
            Assert.Equal("20.00", Caja(frm, "txtPInt").Text)
            ' Licencia de cuatro caracteres: se rechaza; luego se cede la 97001 a la 97002.
            Caja(frm, "txtLicAct").Text = "9700" : Caja(frm, "txtLicNva").Text = "97002"
            ' The first call uses a four-character current license and must only add the "valid
            ' license" message. The second call with '97001' moves that license to '97002' on one
            ' folio.
            Llama(frm, "btnAct_Click", Nothing, EventArgs.Empty)
            Caja(frm, "txtLicAct").Text = "97001"
            Llama(frm, "btnAct_Click", Nothing, EventArgs.Empty)
            Assert.Equal("97002", Escalar("BDPol", "SELECT PolVta_Aut FROM PolVta WHERE PolVta_Fol='" & FOL & "'"))
            Assert.Contains("Debe indicar una licencia actual válida", Dialogos.Mensajes)
            Assert.Contains("Fueron actualizados 1 folios", Dialogos.Mensajes)
            ' Los botones 6 y 8 abren los pagos convenidos y las series.
            Boton(frm, 6) : Boton(frm, 8)
            ' Button 6 opens agreed payments and button 8 opens series, each closed and recorded
            ' in that order.
            Assert.Equal({"frmVen_AltaPagosConv", "frmVen_AltaSeries"}, Dialogos.FormasCerradas.Select(Function(f) f.GetType.Name).ToArray)
        Finally
            frm.Close()
            BorraVenta(FOL)
        End Try
    End Sub

    <Fact>
    Public Sub ModificarVenta_CargaRecalculaYGraba()
        CreaVenta() : CreaAgente()
        ' Two supply rows for the folio, so the screen's supply view loads exactly two entries.
        Ejecuta("BDPol", "INSERT INTO PolIns VALUES ('" & FOL & "','197001','Bomba ventas','PZA',1,400,NULL), ('" & FOL & "','197002','Tubo ventas','MTS',2,300,NULL)")
        Dialogos.CierraMensajes("frmVen_ImpReportes", "frmVen_AltaSeries", "frmVen_AltaPagosConv", "frmVen_AltaPagosReal")
        Dim frm As New frmVen_ModVta2
        Try
            frm.Show() : Application.DoEvents()
            Caja(frm, "txtFol").Text = FOL
            Application.DoEvents()
            Assert.Equal("2", CType(Campo(frm, "davIns"), DataView).Count.ToString)
            Enter(frm, "txtVta", "1000")
            ' A 5 percent discount on 1000 is the 50 later expected in PolVta_Dsc.
            Enter(frm, "txtPdsc", "5")
            ' Cero meses se toman como uno.
            Enter(frm, "txtMes", "0")
            Assert.Equal("1", Caja(frm, "txtMes").Text)
            ' Sin posición la venta no se graba: ni comisión ni bitácora, y el folio sigue en pantalla.
            Dim strPos = Caja(frm, "txtPos").Text
            ' The position is saved and cleared, so the blocked save can be checked and the
            ' original value restored before the real save.
            Caja(frm, "txtPos").Text = ""
            Boton(frm, 2)
            Assert.Equal(0L, CLng(Escalar("BDSeg", "SELECT COUNT(*) FROM SegBitacora WHERE SegBitacora_Act LIKE 'Modificación: Venta.  Folio " & FOL & "%'")))
            Assert.Equal(FOL, Caja(frm, "txtFol").Text)
            Caja(frm, "txtPos").Text = strPos
            ' Grabar e imprimir con la casilla de la venta marcada abre su reporte.
            CType(Campo(frm, "chkImpVta"), CheckBox).Checked = True
            Boton(frm, 6)
            ' The saved discount, a positive commission for the agent and one modification log
            ' entry show that button 6 saved the sale.
            Assert.Equal(50D, Num(Escalar("BDPol", "SELECT PolVta_Dsc FROM PolVta WHERE PolVta_Fol='" & FOL & "'")))
            Assert.True(Num(Escalar("BDPol", "SELECT PolCms_CmsDls FROM PolCms WHERE PolCms_Fol='" & FOL & "'")) > 0)
            Assert.Equal(1L, CLng(Escalar("BDSeg", "SELECT COUNT(*) FROM SegBitacora WHERE SegBitacora_Act LIKE 'Modificación: Venta.  Folio " & FOL & "%'")))
            ' Buttons 8, 10 and 12 open series, agreed payments and paid payments; together with
            ' the report from button 6 that makes four recorded forms, in order.
            Boton(frm, 8) : Boton(frm, 10) : Boton(frm, 12)
            Assert.Equal({"frmVen_ImpReportes", "frmVen_AltaSeries", "frmVen_AltaPagosConv", "frmVen_AltaPagosReal"}, Dialogos.FormasCerradas.Select(Function(f) f.GetType.Name).ToArray)
        Finally
            frm.Close()
            BorraVenta(FOL)
            Ejecuta("BDPol", "DELETE FROM PolAse WHERE PolAse_Cve='0970'")
        End Try
    End Sub

    <Fact>
    Public Sub Facturado_CambiarNumeroYRepetidaTrasCancelar()
        CreaVenta()
        ' An existing invoice row on the folio gives the grid a row 0 to select and renumber.
        Ejecuta("BDPol", "INSERT INTO PolFdo VALUES ('00097901','" & FOL & "','2026-03-02',1000,1,'Factura 1')")
        Dialogos.CierraMensajes()
        Dim frm As New frmVen_AltaFacturado
        Try
            frm.Show() : Application.DoEvents()
            Caja(frm, "txtFol").Text = FOL
            ClicRenglon(frm, 0)
            Caja(frm, "txtFac").Text = "00097909"
            Llama(frm, "btnGrabar_Click", Nothing, EventArgs.Empty)
            Assert.Equal("00097909", Escalar("BDPol", "SELECT PolFdo_Fac FROM PolFdo WHERE PolFdo_Fol='" & FOL & "'"))
            ' Tras Cancelar, la factura que se había elegido ya no es "la que se edita": se rechaza repetida.
            ClicRenglon(frm, 0)
            ' Button 2 cancels the edit, so the renumbered invoice is no longer treated as the row
            ' being edited.
            Boton(frm, 2)
            Caja(frm, "txtFol").Text = FOL
            ' Entering the folio's own invoice number again as a new row must show the "already
            ' assigned" message. The count then stays at one.
            Enter(frm, "txtFac", "00097909") : Enter(frm, "txtImp", "500")
            Enter(frm, "txtTca", "1") : Enter(frm, "txtDes", "Factura repetida")
            Assert.Contains(Dialogos.Mensajes, Function(m) m.StartsWith("Esta factura 00097909, ya está asignada a:"))
            Assert.Equal(1L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolFdo WHERE PolFdo_Fac='00097909'")))
        Finally
            frm.Close()
            BorraVenta(FOL)
        End Try
    End Sub

    <Fact>
    Public Sub RegistrarVenta_SinIvaYConIvaDeLaZona()
        Dim frm As New cmnuCli2
        Try
            frm.Show() : Application.DoEvents()
            Caja(frm, "txtCli").Text = "97001"
            Application.DoEvents()
            ' The 16.00 rate is loaded when the client is typed. Checking chkIva sets it to 0.00
            ' and unchecking restores 16.00.
            Assert.Equal("16.00", Caja(frm, "txtPiva").Text)
            Dim chkIva = CType(Campo(frm, "chkIva"), CheckBox)
            chkIva.Checked = True
            Assert.Equal("0.00", Caja(frm, "txtPiva").Text)
            chkIva.Checked = False
            Assert.Equal("16.00", Caja(frm, "txtPiva").Text)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RegistrarVenta_SinClienteOSaldosDiferentesNoGraba()
        Dialogos.CierraMensajes("frmVen_ImpReportes")
        ' The total sale count before the attempts; an equal count afterward shows none of the
        ' failed saves wrote a sale.
        Dim intAntes = CInt(Escalar("BDPol", "SELECT COUNT(*) FROM PolVta"))
        Dim frm As New cmnuCli2
        Try
            frm.Show() : Application.DoEvents()
            Caja(frm, "txtDes").Text = "Sin cliente"
            Boton(frm, 2)
            Assert.Equal("No existe el cliente", CType(Campo(frm, "ErrorProv"), ErrorProvider).GetError(Caja(frm, "txtCli")))
            ' Un cliente que no existe no pasa aunque el segundo cliente sí exista.
            Caja(frm, "txtCli").Text = "97999" : Caja(frm, "txtCli2").Text = "97001"
            ' An unknown first client still sets the error on txtCli, even though txtCli2 holds an
            ' existing client.
            Boton(frm, 2)
            Assert.Equal("No existe el cliente", CType(Campo(frm, "ErrorProv"), ErrorProvider).GetError(Caja(frm, "txtCli")))
            ' Cliente y agente sí, pero sin calendario: los saldos no cuadran.
            Caja(frm, "txtCli").Text = "97001" : Caja(frm, "txtAse").Text = "0001"
            Enter(frm, "txtVta", "1000")
            Boton(frm, 2)
            Assert.Equal("Saldos diferentes", CType(Campo(frm, "ErrorProv"), ErrorProvider).GetError(Caja(frm, "lblTot")))
            ' No calendar was created, so the balances do not match and the sale count is
            ' unchanged.
            Assert.Equal(intAntes, CInt(Escalar("BDPol", "SELECT COUNT(*) FROM PolVta")))
            ' Anticipo del total y un pago mensual: nada se financia y la tasa queda en cero.
            Enter(frm, "txtPant", "100")
            Enter(frm, "txtImpMes", "100")
            ' An advance of 100 with a monthly payment of 100 leaves nothing financed, so the rate
            ' shows 0.00.
            Assert.Equal("0.00", Caja(frm, "txtPint").Text)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RegistrarVenta_ImportaCotizacion()
        ' Cotización 97901 and its rows are cleared and re-created. It carries a reference text, a
        ' subtotal of 1000 and two supply rows, which the import must copy to the screen.
        Ejecuta("BDPol", "DELETE FROM PolCotCot WHERE PolCot_Fol=97901; DELETE FROM PolCotCdx WHERE PolCotCdx_Fol=97901")
        Ejecuta("BDPol", "INSERT INTO PolCotCot (PolCot_Fol, PolCot_Fec, PolCot_Age, PolCot_NomCli, PolCot_Sub, PolCot_Iva, PolCot_Tot, PolCot_Ref) VALUES (97901, '2026-03-01', '0001', 'Cliente Ventas Prueba', 1000, 160, 1160, 'Cotizacion importada')")
        Ejecuta("BDPol", "INSERT INTO PolCotCdx (PolCotCdx_Fol, PolCotCdx_Ins, PolCotCdx_Des, PolCotCdx_Can, PolCotCdx_PreLis, PolCotCdx_TabIva, PolCotCdx_PorDsc, PolCotCdx_Dsc) VALUES (97901,'197001','Bomba ventas',1,400,0,0,0), (97901,'197002','Tubo ventas',2,300,0,0,0)")
        Dialogos.CierraMensajes()
        Dim frm As New cmnuCli2
        ' frmVen_ConFolios es modal: un Timer elige la cotización 97901 y la cierra, como el usuario.
        Dim tmr As New Timer With {.Interval = 150}
        ' The tick runs on the UI thread while the modal dialog's message loop is active. It sets
        ' mintFol to the quotation folio and then closes the dialog.
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If TypeOf f Is frmVen_ConFolios Then mintFol = 97901 : f.Close()
                                 Next
                             End Sub
        Try
            frm.Show() : Application.DoEvents()
            ' The timer must start before the click, because Label17_Click does not return until
            ' the modal dialog is closed.
            tmr.Start()
            Llama(frm, "Label17_Click", Nothing, EventArgs.Empty)
            ' Stopped right after the dialog returns, so later ticks cannot close another form.
            tmr.Stop()
            Assert.Equal("Cotizacion importada", Caja(frm, "txtDes").Text)
            Assert.Equal("1,000.00", Caja(frm, "txtVta").Text)
            Assert.Equal(2, CType(Campo(frm, "davIns"), DataView).Count)
        Finally
            ' Disposed in Finally, so the timer is released even when an assertion fails.
            tmr.Dispose()
            frm.Close()
            Ejecuta("BDPol", "DELETE FROM PolCotCot WHERE PolCot_Fol=97901; DELETE FROM PolCotCdx WHERE PolCotCdx_Fol=97901")
        End Try
    End Sub

    Private Shared Sub BorraVenta(ByVal strFol As String)
        ' Removes the sale and every row keyed by its folio: supplies, calendar, commissions and
        ' invoices.
        Ejecuta("BDPol", "DELETE FROM PolVta WHERE PolVta_Fol='" & strFol & "'; DELETE FROM PolIns WHERE PolIns_Fol='" & strFol & "'; DELETE FROM PolCdx WHERE PolCdx_Fol='" & strFol & "'; DELETE FROM PolCms WHERE PolCms_Fol='" & strFol & "'; DELETE FROM PolFdo WHERE PolFdo_Fol='" & strFol & "'")
        ' Log entries are matched by "Folio" and the number anywhere in the text, so entries for
        ' the sale, payments, invoices and modifications are all removed.
        Ejecuta("BDSeg", "DELETE FROM SegBitacora WHERE SegBitacora_Act LIKE '%Folio " & strFol & "%'")
    End Sub
End Class
