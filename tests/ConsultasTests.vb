Imports System.Reflection

' Formas de consulta y de series: cada una se abre, lee sus renglones por el sustituto de
' SQL Server, se filtra con su caja de búsqueda y entrega la clave elegida en la variable del módulo
' que leen sus llamadores. Datos propios (cliente 98801, insumos 198801/398801, grupos 988/989,
' usuario 9881, venta 98800001) se crean y se borran.
Public Class ConsultasTests
    Implements IDisposable

    ''' <summary>
    ''' Operations database for license "000001" and year "2026", the same name PreparaModulo puts
    ''' in modstrBDOpe.
    ''' </summary>
    Const BDO As String = "BDOpe_000001_2026"

    ''' <summary>
    ''' Each test gets a new instance, so every test starts with module state reset, leftovers from
    ''' earlier runs deleted and pending messages closed.
    ''' </summary>
    Public Sub New()
        PreparaModulo()
        Limpia()
        CierraMensajes()
    End Sub

    ''' <summary>
    ''' Dispose deletes the same rows again, so no test data is left after each test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Limpia()
    End Sub

    ''' <summary>
    ''' Deletes exactly the keys these tests insert, in the operations, security and policy
    ''' databases. On tables without those rows the DELETEs match nothing, so running it twice does
    ''' no harm.
    ''' </summary>
    Private Shared Sub Limpia()
        Ejecuta(BDO, "DELETE FROM OpeCli WHERE OpeCli_Cve = '98801'; DELETE FROM OpeIns WHERE OpeIns_Cve IN ('198801','398801'); DELETE FROM OpeGpo WHERE OpeGpo_Clave IN ('988','989'); DELETE FROM OpeStk WHERE OpeStk_Gpo IN ('988','989')")
        Ejecuta("BDSeg", "DELETE FROM SegUsuarios WHERE SegUsuarios_ClaveUsuario = '9881'")
        Ejecuta("BDPol", "DELETE FROM PolVta WHERE PolVta_Fol = '98800001'; DELETE FROM PolIns WHERE PolIns_Fol = '98800001'")
    End Sub

    Private Shared Function Ctl(ByVal frm As Form, ByVal strNombre As String) As Control
        ' Find with searchAll True also looks inside nested containers. Indexing (0) throws when
        ' no control has that name.
        Return frm.Controls.Find(strNombre, True)(0)
    End Function

    ''' <summary>Abre la forma, escribe el filtro y deja como actual el primer renglón que queda.</summary>
    Private Shared Function Abre(ByVal frm As Form, ByVal strFiltro As String, ByVal strGrid As String) As DataGrid
        ' Show runs the form's Load before any text is typed. DoEvents lets pending window
        ' messages run first.
        frm.Show()
        Application.DoEvents()
        ' The assertions that follow expect the grid and lblReg to reflect this filter text once
        ' DoEvents has run.
        Ctl(frm, "txtNombre").Text = strFiltro
        Application.DoEvents()
        Dim grd = CType(Ctl(frm, strGrid), DataGrid)
        ' Row 0 becomes current, so the double-click or toolbar handler acts on the first row left
        ' by the filter, which is the test row.
        grd.CurrentRowIndex = 0
        Return grd
    End Function

    <Fact>
    Public Sub ConsultarClientes_DobleClicDevuelveLaClave()
        Ejecuta(BDO, "INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Nom, OpeCli_NomCom) VALUES ('98801', 'CLIENTE CONSULTAS OCHO', 'OCHO')")
        ' Preset to a non-empty value so the assertion proves the handler replaced it.
        modClaveCli = "previo"
        Dim frm As New frmVen_ConsultarClientes
        Dim grd = Abre(frm, "consultas ocho", "grdCli")
        ' Only the one inserted client matches "consultas ocho", so the row count label shows "1".
        Assert.Equal("1", Ctl(frm, "lblReg").Text)
        Llama(frm, "grdCli_DoubleClick", grd, EventArgs.Empty)
        Assert.Equal("98801", modClaveCli)
        ' Choosing a row also closes and disposes the form.
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub ConsultarClientes_CerrarSinElegirDejaLaClaveVacia()
        modClaveCli = "previo"
        Dim frm As New frmVen_ConsultarClientes
        frm.Show()
        Application.DoEvents()
        frm.Close()
        ' Closing without a choice leaves modClaveCli as "", not the "previo" set before.
        Assert.Equal("", modClaveCli)
    End Sub

    <Fact>
    Public Sub ConsultarInsumos_ListaSoloElTipoPedidoEInsertarDevuelveLaClave()
        ' Both items match the filter: "198801" with unit PZA and "398801" with unit SER. lblReg
        ' must still read "1", so only one kind is listed.
        Ejecuta(BDO, "INSERT INTO OpeIns (OpeIns_Cve, OpeIns_Des, OpeIns_Uni, OpeIns_Cto, OpeIns_Pre) VALUES ('198801', 'INSUMO CONSULTAS OCHO', 'PZA', 10, 15), ('398801', 'SERVICIO CONSULTAS OCHO', 'SER', 0, 50)")
        ' Module values are set before the form is built. With modTip = 1 the expected listed item
        ' is the PZA one, "198801".
        modTip = 1 : modStaRep = 1 : modRep = 0
        Dim frm As New frmVen_ConsultarInsumos
        Abre(frm, "consultas ocho", "grdIns")
        Assert.Equal("1", Ctl(frm, "lblReg").Text)
        Dim tba = CType(Ctl(frm, "tbaPrincipal"), ToolBar)
        ' Toolbar button 4 returns the current item's key in modClaveIns and disposes the form.
        Llama(frm, "tbaPrincipal_ButtonClick", tba, New ToolBarButtonClickEventArgs(tba.Buttons(4)))
        Assert.Equal("198801", modClaveIns)
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub ConAgr_ListaSoloGruposConInsumosYDevuelveLaClave()
        ' Both groups match the filter, but only 988 has a stock row. The expected count of 1
        ' shows that groups without items are left out.
        Ejecuta(BDO, "INSERT INTO OpeGpo VALUES ('988', 'AGRUPADOR CONSULTAS OCHO'), ('989', 'GRUPO VACIO CONSULTAS OCHO'); INSERT INTO OpeStk VALUES ('988', '198801', 2)")
        Dim frm As New frmVen_ConAgr
        Dim grd = Abre(frm, "consultas ocho", "grdAgr")
        Assert.Equal("1", Ctl(frm, "lblReg").Text)
        Llama(frm, "grdAgr_DoubleClick", grd, EventArgs.Empty)
        Assert.Equal("988", modClaveGpo)
    End Sub

    <Fact>
    Public Sub ConsultarGrupos_DobleClicDevuelveLaClave()
        Ejecuta(BDO, "INSERT INTO OpeGpo VALUES ('988', 'GRUPO CONSULTAS OCHO')")
        Dim frm As New frmVen_ConsultarGrupos
        Dim grd = Abre(frm, "consultas ocho", "grdGpo")
        Assert.Equal("1", Ctl(frm, "lblReg").Text)
        Llama(frm, "grdGpo_DoubleClick", grd, EventArgs.Empty)
        Assert.Equal("988", modClaveGpo)
    End Sub

    <Fact>
    Public Sub ConsultarUsuarios_DobleClicDevuelveElAgenteEnModClave()
        ' The VALUES list gives no column names, so it depends on the column order of SegUsuarios.
        Ejecuta("BDSeg", "INSERT INTO SegUsuarios VALUES ('9881', 'x', 'AGENTE CONSULTAS OCHO')")
        ' The agent lookup returns its choice in modClave, so it starts at "0001" and must become
        ' "9881".
        modClave = "0001"
        Dim frm As New frmVen_ConsultarUsuarios
        Dim grd = Abre(frm, "consultas ocho", "grdUsu")
        Assert.Equal("1", Ctl(frm, "lblReg").Text)
        Llama(frm, "grdUsu_DoubleClick", grd, EventArgs.Empty)
        Assert.Equal("9881", modClave)
    End Sub

    <Fact>
    Public Sub ConsultarUsuarios_CerrarSinElegirDejaElAgenteQueHabia()
        ' frmVen_Cotizar2 copia modClave a su caja de agente al cerrar la consulta.
        modClave = "0001"
        Dim frm As New frmVen_ConsultarUsuarios
        frm.Show()
        Application.DoEvents()
        frm.Close()
        ' Unlike the client lookup, closing without a choice keeps the agent that was already
        ' there.
        Assert.Equal("0001", modClave)
    End Sub

    <Fact>
    Public Sub AltaSeries_GrabaLaSerieDelInsumoElegido()
        ' Sale 98800001 has two items, both with a NULL serial. Only the second one gets a serial
        ' later.
        Ejecuta("BDPol", "INSERT INTO PolVta (PolVta_Fol, PolVta_FecVta, PolVta_Cli, PolVta_NomCli) VALUES ('98800001', '2026-02-03', '98801', 'CLIENTE CONSULTAS OCHO'); INSERT INTO PolIns VALUES ('98800001', '198801', 'BOMBA', 'PZA', 1, 100, NULL), ('98800001', '198802', 'TUBO', 'MTS', 6, 10, NULL)")
        Dim frm As New frmVen_AltaSeries
        frm.Show()
        Application.DoEvents()
        ' Typing the folio must load the sale's customer name and its two item rows, as the next
        ' two assertions check.
        Ctl(frm, "txtFol").Text = "98800001"
        Application.DoEvents()
        Assert.Equal("CLIENTE CONSULTAS OCHO", Ctl(frm, "lblNomCli").Text)
        Assert.Equal("2", Ctl(frm, "lblReg").Text)
        Dim grd = CType(Ctl(frm, "grdIns"), DataGrid)
        ' Row 1 is item 198802. Its Click handler copies the item key to lblIns.
        grd.CurrentRowIndex = 1
        Llama(frm, "grdIns_Click", grd, EventArgs.Empty)
        Assert.Equal("198802", Ctl(frm, "lblIns").Text)
        Ctl(frm, "txtSer").Text = "SN-0808"
        ' The handler is called with Nothing as sender. It must write txtSer only to the selected
        ' item, and the next two queries check both items.
        Llama(frm, "btnGrabar_Click", Nothing, EventArgs.Empty)
        Assert.Equal("SN-0808", Escalar("BDPol", "SELECT PolIns_Ser FROM PolIns WHERE PolIns_Fol = '98800001' AND PolIns_Ins = '198802'"))
        Assert.IsType(Of DBNull)(Escalar("BDPol", "SELECT PolIns_Ser FROM PolIns WHERE PolIns_Fol = '98800001' AND PolIns_Ins = '198801'"))
        frm.Close()
    End Sub
End Class
