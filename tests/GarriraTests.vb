Imports System.IO
Imports System.Reflection
Imports System.Linq
Imports System.Diagnostics

' GarriRa: su arranque hasta el acceso y los trabajos de cotización de Form1, contra el
' sustituto de SQL Server. Los datos propios (grupos 91/92, insumos 980001-980003, configuración 981,
' la cotización 99001 y las que graba la prueba, cliente "Cliente GarriRa") se crean y se borran.
Public Class GarriraTests
    Implements IDisposable

    ''' <summary>
    ''' Database name passed to Escalar for every read of the quote folio counter.
    ''' </summary>
    Const BDP As String = "BDPol"
    ''' <summary>
    ''' Every quote this class saves or seeds uses this client name, which is how Borra finds them
    ''' again.
    ''' </summary>
    Const Cliente As String = "Cliente GarriRa"
    ''' <summary>
    ''' Only the test that called Abre has a form here; Dispose closes it if it is still open.
    ''' </summary>
    Private frm As GarriRa.Form1
    Private tmrResponde As Timer
    Private strUsuario, strPassword As String
    ''' <summary>
    ''' intIntentos counts how many times Responde met the access dialog; intFolioElegido is the
    ''' folio Responde selects in the folio dialog.
    ''' </summary>
    Private intIntentos, intFolioElegido As Integer
    Private intFolCotIni As Integer

    Public Sub New()
        ' Rows left behind by an earlier, aborted run are cleared first, so the inserts below do
        ' not collide with them.
        Borra()
        Ejecuta("INSERT INTO PolCotGpo VALUES (91,'HARDWARE PRUEBA G'),(92,'SOFTWARE PRUEBA G')")
        ' Column order must match the table, since no column list is given; 980002 carries the
        ' vector '00010', which the IVA test relies on to pick the second rate.
        Ejecuta("INSERT INTO PolCotIns VALUES ('980001','CAMARA PRUEBA G',1500,'',91,0,1000,NOW(),1,'00000',1,0)," &
                "('980002','CABLE PRUEBA G',25.50,'',92,0,10,NOW(),0,'00010',1,0)," &
                "('980003','LICENCIA PRUEBA G',300,'',92,0,100,NOW(),0,'00000',1,0)")
        Ejecuta("INSERT INTO PolCotCnf VALUES ('981','PAQUETE PRUEBA G')")
        ' Package 981 holds 980001 once in group 91 and 980003 twice in group 92; the package
        ' tests expect exactly these two lines.
        Ejecuta("INSERT INTO PolCotPro VALUES ('981','980001',1,91,1),('981','980003',2,92,2)")
        ' Saved before any test runs, so assertions can expect intFolCotIni + 1 as the next folio
        ' and Dispose can rewind the counter.
        intFolCotIni = CInt(Escalar(BDP, "SELECT OpeFol_FolCot FROM OpeFol WHERE OpeFol_Cve='0001'"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped before the form closes, so no tick acts on a disposed form.
        If tmrResponde IsNot Nothing Then tmrResponde.Stop()
        If frm IsNot Nothing AndAlso Not frm.IsDisposed Then frm.Close() : frm.Dispose()
        Dim intFolCot = CInt(Escalar(BDP, "SELECT OpeFol_FolCot FROM OpeFol WHERE OpeFol_Cve='0001'"))
        ' Loops over every folio the test used; if nothing was saved, intFolCotIni + 1 exceeds
        ' intFolCot and the loop body never runs.
        For intF = intFolCotIni + 1 To intFolCot
            ' Mid(CurDir, 1, 2) keeps the drive, such as "C:", so folio 42 gives
            ' "C:/AltamarDocs/Cotizaciones/00042.pdf", the same path the save test checks.
            Dim strPdf = Mid(CurDir, 1, 2) & "/AltamarDocs/Cotizaciones/" & Format(intF, "00000") & ".pdf"
            If File.Exists(strPdf) Then File.Delete(strPdf)
        Next
        Borra()
        ' The extra condition on OpeFol_FolCot rewinds the counter only if nothing moved it since
        ' it was read on the line above.
        Ejecuta("UPDATE OpeFol SET OpeFol_FolCot = " & intFolCotIni & " WHERE OpeFol_Cve='0001' AND OpeFol_FolCot = " & intFolCot)
    End Sub

    Private Sub Borra()
        ' Detail rows go first because their subquery needs the PolCotCot headers that the next
        ' line deletes.
        Ejecuta("DELETE FROM PolCotCdx WHERE PolCotCdx_Fol IN (SELECT PolCot_Fol FROM PolCotCot WHERE PolCot_NomCli = '" & Cliente & "')")
        Ejecuta("DELETE FROM PolCotCot WHERE PolCot_NomCli = '" & Cliente & "'")
        Ejecuta("DELETE FROM PolCotPro WHERE PolCotPro_Cnf = '981'")
        Ejecuta("DELETE FROM PolCotCnf WHERE PolCotCnf_Cve = '981'")
        Ejecuta("DELETE FROM PolCotIns WHERE PolCotIns_Ins IN ('980001','980002','980003')")
        ' The second condition also removes groups 3 and 4 that GrabarPorPartes inserts with the
        ' description 'PRUEBA G'.
        Ejecuta("DELETE FROM PolCotGpo WHERE PolCotGpo_Cve IN (91,92) OR PolCotGpo_Des = 'PRUEBA G'")
    End Sub

    Private Shared Sub Ejecuta(ByVal strSql As String)
        Using cnn As New SqlConnection(Conexion(BDP))
            cnn.Open()
            Using cmd As New SqlCommand(strSql, cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Function Caja(ByVal strNombre As String) As Control
        ' Searches nested containers too; a missing name throws on index 0 rather than returning
        ' Nothing.
        Return frm.Controls.Find(strNombre, True)(0)
    End Function

    ''' <summary>Escribe en una caja y pulsa Enter en ella (su manejador KeyDown).</summary>
    Private Sub Enter(ByVal strCaja As String, ByVal strTexto As String)
        Caja(strCaja).Text = strTexto
        ' The form's KeyDown handler is invoked directly with an Enter key event, so no real
        ' keystroke or focus is needed.
        Llama(frm, strCaja & "_KeyDown", Caja(strCaja), New KeyEventArgs(Keys.Enter))
        ' Lets any messages queued by the handler run before the next step reads the form.
        Application.DoEvents()
    End Sub

    ''' <summary>Captura un renglón como el usuario: clave, cantidad, descuento y Enter en el orden.</summary>
    Private Sub Renglon(ByVal strIns As String, ByVal strCan As String, ByVal strDsc As String)
        Caja("txtIns").Text = strIns
        Enter("txtCant", strCan)
        Enter("txtDsc", strDsc)
        ' Enter on txtOrd keeps whatever order the form already put there, which completes the
        ' line.
        Enter("txtOrd", Caja("txtOrd").Text)
    End Sub

    Private Sub Boton(ByVal intBoton As Integer)
        Dim tba = CType(Caja("tbaPrincipal"), ToolBar)
        ' The button is picked by its index in the toolbar's collection; the tests use 6 to save.
        Llama(frm, "tbaPrincipal_ButtonClick", tba, New ToolBarButtonClickEventArgs(tba.Buttons(intBoton)))
        Application.DoEvents()
    End Sub

    Private Sub DatosCliente()
        Caja("txtCli").Text = Cliente : Caja("txtCont").Text = "Contacto G" : Caja("txtTel").Text = "5550001"
        Caja("txtCorEle").Text = "g@cliente.example" : Caja("txtRef").Text = "Ref G"
    End Sub

    Private Function Lineas() As DataView
        Return CType(Campo(frm, "davCdx"), DataView)
    End Function

    ''' <summary>Abre GarriRa como su arranque: la forma, el acceso contestado desde un Timer.</summary>
    Private Sub Abre(ByVal usuario As String, ByVal password As String)
        strUsuario = usuario : strPassword = password : intIntentos = 0
        ' Resets the message and closed-form lists, and makes every report viewer opened from now
        ' on close by itself.
        Dialogos.CierraMensajes("frmVen_ImpReportes")
        ' The timer is started before the form is shown, so its ticks run inside the message loop
        ' of any modal dialog opened while the form starts.
        tmrResponde = New Timer With {.Interval = 150}
        AddHandler tmrResponde.Tick, AddressOf Responde
        tmrResponde.Start()
        frm = New GarriRa.Form1
        frm.Show()
        ' Pumps events for 200 ms so the access dialog can be answered and the form can finish
        ' loading.
        Dialogos.Espera(200)
    End Sub

    ''' <summary>Contesta los diálogos modales que abre GarriRa: el acceso y la consulta de folios.</summary>
    Private Sub Responde(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Only modal forms are answered; the main form and other non-modal windows are left
            ' alone.
            If Not f.Modal Then Continue For
            Select Case f.GetType.Name
                Case "frmPol_Acceso"
                    ' Stopped while the click runs, so a tick fired inside the click's own message
                    ' loop cannot answer the same dialog twice.
                    tmrResponde.Stop()
                    intIntentos += 1
                    ' Only the first attempt gets credentials; any later access dialog is
                    ' cancelled, so a wrong password ends after two attempts.
                    If intIntentos = 1 Then
                        f.Controls("txtUsuario").Text = strUsuario : f.Controls("txtPassword").Text = strPassword
                        CType(f.Controls("btnAceptar"), Button).PerformClick()
                    Else
                        CType(f.Controls("btnCancelar"), Button).PerformClick()
                    End If
                    tmrResponde.Start()
                    ' Leaves after handling one dialog, because the list of open forms may have
                    ' changed.
                    Exit Sub
                Case "frmVen_ConFolios"
                    tmrResponde.Stop()
                    Dim davFol = CType(Campo(f, "davFol"), DataView)
                    Dim grdFol = CType(f.Controls.Find("grdFol", True)(0), DataGrid)
                    For intR = 0 To davFol.Count - 1
                        ' If no row holds the wanted folio, the grid's current row stays where it
                        ' was.
                        If CInt(davFol(intR)("aFol")) = intFolioElegido Then grdFol.CurrentRowIndex = intR
                    Next
                    Dim tba = CType(f.Controls.Find("tbaPrincipal", True)(0), ToolBar)
                    ' Button 4 of the folio dialog's toolbar is pressed after the row is chosen.
                    Llama(f, "tbaPrincipal_ButtonClick", tba, New ToolBarButtonClickEventArgs(tba.Buttons(4)))
                    tmrResponde.Start()
                    Exit Sub
            End Select
        Next
    End Sub

    <Fact>
    Public Sub Arranque_UsuarioSembrado_AbreLaCotizacionConTasasInsumosGruposYFolio()
        Abre("0001", "prueba")

        Assert.True(frm.Visible)
        Dim cmbIva = CType(Caja("cmbIva"), ComboBox)
        ' Checks both the rates offered and their order: 16, 8, 0.
        Assert.Equal(New Decimal() {16D, 8D, 0D}, cmbIva.Items.Cast(Of Object).Select(Function(o) CDec(o)).ToArray)
        Assert.Equal(16D, CDec(cmbIva.SelectedItem))
        ' lblIns must show the same count as the whole insurance view.
        Assert.Equal(CStr(Escalar(BDP, "SELECT COUNT(*) FROM vwCotIns")), Caja("lblIns").Text)
        ' Un corchete o un comodín en la búsqueda por nombre se buscan como texto.
        Caja("txtNombre").Text = "CAMARA ["
        ' "CAMARA [" matches nothing, so the label falls to "0" and does not raise an error.
        Assert.Equal("0", Caja("lblIns").Text)
        Caja("txtNombre").Text = ""
        Dim davGpo = CType(Campo(frm, "davGpo"), DataView)
        Assert.Contains(davGpo.Cast(Of DataRowView), Function(r) CInt(r("aCve")) = 91)
        Assert.Contains(CType(Campo(frm, "davCnf"), DataView).Cast(Of DataRowView), Function(r) CInt(r("aCve")) = 981)
        Assert.Equal(0, Lineas.Count)
        ' A next folio of 42 is shown as "00042".
        Assert.Equal(Format(intFolCotIni + 1, "00000"), Caja("lblFolio").Text)
        Assert.Equal("Usuario de Prueba", Caja("txtCotPor").Text)
        Assert.Equal(FileVersionInfo.GetVersionInfo(GetType(GarriRa.Form1).Assembly.Location).FileVersion, Caja("lblVer").Text)
    End Sub

    <Fact>
    Public Sub Arranque_ContrasenaErronea_CierraElPrograma()
        Abre("0001", "mala")

        Assert.Contains("Usuario o contraseña incorrectos.", Dialogos.Mensajes)
        ' Two attempts: the wrong password, then the second dialog cancelled by Responde.
        Assert.Equal(2, intIntentos)
        Assert.False(modPassword)
        ' Either outcome counts as the program closing.
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
    End Sub

    <Fact>
    Public Sub Cotizar_DosInsumosPorClave_TasasDeIvaYTotales()
        Abre("0001", "prueba")
        CType(Caja("cmbZona"), ComboBox).SelectedIndex = 0   ' Interior: el vector del insumo elige la tasa

        ' 2 × 1,500 = 3,000, minus 10 % (300) leaves 2,700.
        Renglon("980001", "2", "10")     ' 2 × 1,500 − 10 % = 2,700 al 16 %
        Renglon("980002", "3", "")       ' 3 × 25.50 = 76.50; su vector pide la segunda tasa (8 %)

        Assert.Equal(2, Lineas.Count)
        Assert.Equal(8D, CDec(Lineas.Cast(Of DataRowView).First(Function(r) r("aIns").ToString = "980002")("aPorIva")))
        ' 2,700 + 76.50 = 2,776.50 subtotal; 16 % of 2,700 = 432.00 and 8 % of 76.50 = 6.12, so
        ' the total is 2,776.50 + 432.00 + 6.12 = 3,214.62.
        Assert.Equal("2,776.50", Caja("lblSubTot").Text)
        Assert.Equal("432.00", Caja("lblIva2").Text)   ' Iva 16%
        Assert.Equal("6.12", Caja("lblIva1").Text)     ' Iva 8%
        Assert.Equal("3,214.62", Caja("lblTot").Text)
        Assert.Equal("300.00", Caja("lblDsc").Text)
    End Sub

    <Fact>
    Public Sub GrabarEImprimir_EscribeLaCotizacionAvanzaElFolioEImprimeEl36()
        Abre("0001", "prueba")
        CType(Caja("cmbZona"), ComboBox).SelectedIndex = 0
        DatosCliente()
        Caja("txtObs").Text = "Obs G"
        Renglon("980001", "2", "10")
        Renglon("980002", "3", "")
        Dim intFol = intFolCotIni + 1

        ' Button 6 saves and prints; Dialogos closes the report viewer it opens.
        Boton(6)
        ' Gives the save and the export time to finish before the database and the file are read.
        Dialogos.Espera(300)

        ' The counter moves by exactly one for one saved quote.
        Assert.Equal(intFol, CInt(Escalar(BDP, "SELECT OpeFol_FolCot FROM OpeFol WHERE OpeFol_Cve='0001'")))
        Assert.Equal(3214.62D, CDec(Escalar(BDP, "SELECT PolCot_Tot FROM PolCotCot WHERE PolCot_Fol=" & intFol & " AND PolCot_NomCli='" & Cliente & "'")))
        Assert.Equal(Format(intFol, "00000"), CStr(Escalar(BDP, "SELECT PolCot_Foltxt FROM PolCotCot WHERE PolCot_Fol=" & intFol)).Trim)
        Assert.Equal(2, CInt(Escalar(BDP, "SELECT COUNT(*) FROM PolCotCdx WHERE PolCotCdx_Fol=" & intFol)))
        ' The 8 % line stores its IVA of 6.12, so the rate chosen on screen is what gets written.
        Assert.Equal(6.12D, CDec(Escalar(BDP, "SELECT PolCotCdx_Iva FROM PolCotCdx WHERE PolCotCdx_Fol=" & intFol & " AND PolCotCdx_Ins='980002'")))
        ' El reporte 36 recibió los renglones y se exportó a <unidad>\AltamarDocs\Cotizaciones\<folio>.pdf.
        Dim frmImp = Assert.Single(Dialogos.FormasCerradas)
        ' The viewer is found by name in the closed report form, and its source is read as a
        ' ReportDocument.
        Dim rpt = CType(CType(frmImp.Controls.Find("CrystalReportViewer1", True)(0), CrystalDecisions.Windows.Forms.CrystalReportViewer).ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Assert.Equal(2, rpt.TablaDatos.Rows.Count)
        Assert.Equal("Obs G", rpt.Parametros("Observaciones"))
        Assert.Equal("Dsc%", rpt.Parametros("Dsc"))
        ' Same path that Dispose deletes afterwards.
        Assert.True(File.Exists(Mid(CurDir, 1, 2) & "/AltamarDocs/Cotizaciones/" & Format(intFol, "00000") & ".pdf"))
        ' Con "Cotización" elegida la forma queda lista para la siguiente.
        Assert.Equal(0, Lineas.Count)
        ' After saving, the form has moved on to the following folio.
        Assert.Equal(Format(intFol + 1, "00000"), Caja("lblFolio").Text)
    End Sub

    <Fact>
    Public Sub PaqueteDeConfiguracion_DobleClicAgregaSusRenglones()
        Abre("0001", "prueba")
        Dim grdCnf = CType(Caja("grdCnf"), DataGrid)
        Dim davCnf = CType(Campo(frm, "davCnf"), DataView)
        ' FindIndex gives -1 if package 981 is not listed.
        grdCnf.CurrentRowIndex = davCnf.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("aCve")) = 981)

        ' Adds the package's two lines: 980001 × 1 and 980003 × 2.
        Llama(frm, "DataGrid1_DoubleClick", grdCnf, EventArgs.Empty)

        Assert.Equal(2, Lineas.Count)
        Dim lic = Lineas.Cast(Of DataRowView).First(Function(r) r("aIns").ToString = "980003")
        ' The quantity comes from the package row, not from txtCant.
        Assert.Equal(2, CInt(lic("aCan")))
        Assert.Equal(92, CInt(lic("aGpo")))
        Assert.Equal("SOFTWARE PRUEBA G", lic("aNomGpo").ToString.Trim)
        Assert.Equal("2,100.00", Caja("lblSubTot").Text)   ' 1,500 + 2 × 300
    End Sub

    ''' <summary>Elige un grupo en su rejilla (un clic en su renglón).</summary>
    Private Sub Grupo(ByVal intGpo As Integer)
        Dim grdGpo = CType(Caja("grdGpo"), DataGrid)
        grdGpo.CurrentRowIndex = CType(Campo(frm, "davGpo"), DataView).Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("aCve")) = intGpo)
        ' The grid's click handler is invoked directly after the current row is set, as a real
        ' click would.
        Llama(frm, "grdGpo_Click", grdGpo, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub DescuentoDeGrupo_SeAplicaSoloAlGrupoElegido()
        Abre("0001", "prueba")
        Grupo(91) : Renglon("980001", "2", "")
        Grupo(92) : Renglon("980003", "1", "")
        ' Group 91 is chosen again, so the discount below targets the camera only.
        Grupo(91)
        Caja("txtDscGrl").Text = "20"

        ' The confirmation MsgBox is answered Yes by Dialogos, whose default answer is Yes.
        Llama(frm, "btnDsc_Click", Caja("btnDsc"), EventArgs.Empty)

        Assert.Contains(Dialogos.Mensajes, Function(m) m.StartsWith("Desea aplicar : 20% de descuento"))
        Dim cam = Lineas.Cast(Of DataRowView).First(Function(r) r("aIns").ToString = "980001")
        Dim lic = Lineas.Cast(Of DataRowView).First(Function(r) r("aIns").ToString = "980003")
        Assert.Equal(20D, CDec(cam("aPorDsc")))
        ' 2 × 1,500 = 3,000, minus 20 % = 2,400; with the 300 licence the subtotal is 2,700 and
        ' the discount 600.
        Assert.Equal(2400D, CDec(cam("aTotal")))
        Assert.Equal(0D, CDec(lic("aPorDsc")))
        Assert.Equal("2,700.00", Caja("lblSubTot").Text)
        Assert.Equal("600.00", Caja("lblDsc").Text)
    End Sub

    <Fact>
    Public Sub CargarCotizacionAnterior_DesdeConFolios_CopiaSusRenglones()
        ' A header with no column list: subtotal 3,300, IVA 528, total 3,828, matching the two
        ' detail lines below.
        Ejecuta("INSERT INTO PolCotCot VALUES (99001, NOW(), '0001', '" & Cliente & "', 'Contacto Anterior', 'a@cliente.example', '5550002', 3300, 528, 3828, 'Contado', NOW(), '99001', 528, 0, 0, 'Obs anterior', 'Ref anterior')")
        Ejecuta("INSERT INTO PolCotCdx VALUES (99001,'980001','CAMARA PRUEBA G',2,1500,480,91,1,0,0,0,16,3000,'HARDWARE PRUEBA G','Usuario de Prueba')," &
                "(99001,'980003','LICENCIA PRUEBA G',1,300,48,92,2,0,0,0,16,300,'SOFTWARE PRUEBA G','Usuario de Prueba')")
        Abre("0001", "prueba")
        ' Set after Abre but before the click, because Responde reads it only when the folio
        ' dialog appears.
        intFolioElegido = 99001

        Llama(frm, "lblFolio_Click", Caja("lblFolio"), EventArgs.Empty)

        Assert.Equal(99001, mintFol)
        Assert.Equal(Cliente, Caja("txtCli").Text)
        Assert.Equal("Ref anterior", Caja("txtRef").Text)
        Assert.Equal(2, Lineas.Count)
        ' 2 × 1,500 + 1 × 300 = 3,300, the same as the stored quote.
        Assert.Equal("3,300.00", Caja("lblSubTot").Text)
        ' Se copia a una cotización nueva: el folio sigue siendo el siguiente.
        Assert.Equal(intFolCotIni + 1, CInt(Campo(frm, "intFol")))
    End Sub

    <Fact>
    Public Sub GrabarPorPartes_CadaCotizacionGuardaSuPropioFolio()
        ' Los filtros de cmbSel nombran los grupos 1, 2, 4 (software) y 3, 5 (hardware).
        For Each intG In {3, 4}
            ' Groups 3 and 4 are inserted only if absent, with the description that Borra later
            ' deletes.
            Ejecuta("INSERT INTO PolCotGpo SELECT " & intG & ", 'PRUEBA G' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM PolCotGpo WHERE PolCotGpo_Cve = " & intG & ")")
        Next
        Abre("0001", "prueba")
        DatosCliente()
        ' The camera goes into hardware group 3 and the licence into software group 4.
        Grupo(3) : Renglon("980001", "1", "")
        Grupo(4) : Renglon("980003", "1", "")
        Dim cmbSel = CType(Caja("cmbSel"), ComboBox)

        ' Index 1 of cmbSel is software, so only the licence is saved under the first folio;
        ' client data is entered again before each save.
        cmbSel.SelectedIndex = 1 : DatosCliente() : Boton(6)    ' la parte de software
        cmbSel.SelectedIndex = 2 : DatosCliente() : Boton(6)    ' la de hardware, en la cotización siguiente

        ' Each of the two folios must hold its own text folio and exactly one line.
        For Each intFol In {intFolCotIni + 1, intFolCotIni + 2}
            Assert.Equal(Format(intFol, "00000"), CStr(Escalar(BDP, "SELECT PolCot_Foltxt FROM PolCotCot WHERE PolCot_Fol=" & intFol)).Trim)
            Assert.Equal(1, CInt(Escalar(BDP, "SELECT COUNT(*) FROM PolCotCdx WHERE PolCotCdx_Fol=" & intFol)))
        Next
    End Sub

    <Fact>
    Public Sub PaqueteTrasElegirUnRenglon_AgregaRenglonesSinSobrescribirlo()
        Abre("0001", "prueba")
        Renglon("980002", "1", "")
        Dim grdCdx = CType(Caja("grdCdx"), DataGrid)
        grdCdx.CurrentRowIndex = 0
        ' The existing 980002 line is selected first; the package must still add rows rather than
        ' write over it.
        Llama(frm, "grdCdx_Click", grdCdx, EventArgs.Empty)     ' un clic en el renglón para revisarlo
        Dim grdCnf = CType(Caja("grdCnf"), DataGrid)
        grdCnf.CurrentRowIndex = CType(Campo(frm, "davCnf"), DataView).Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("aCve")) = 981)

        Llama(frm, "DataGrid1_DoubleClick", grdCnf, EventArgs.Empty)

        ' Sorted keys: the original 980002 plus the package's 980001 and 980003.
        Assert.Equal({"980001", "980002", "980003"}, Lineas.Cast(Of DataRowView).Select(Function(r) r("aIns").ToString).OrderBy(Function(x) x).ToArray)
    End Sub

    <Fact>
    Public Sub GrabarSinCliente_MarcaElCampoYNoGraba()
        Abre("0001", "prueba")
        Renglon("980001", "1", "")

        ' Saving is attempted with no client data entered.
        Boton(6)

        Assert.Equal("Ingresar nombre de cliente", CType(Campo(frm, "ErrorProv"), ErrorProvider).GetError(Caja("txtCli")))
        ' Nothing was saved, so the folio counter is unchanged.
        Assert.Equal(intFolCotIni, CInt(Escalar(BDP, "SELECT OpeFol_FolCot FROM OpeFol WHERE OpeFol_Cve='0001'")))
        ' No report viewer was opened.
        Assert.Empty(Dialogos.FormasCerradas)
        Assert.Equal(1, Lineas.Count)
    End Sub

    <Fact>
    Public Sub ClaveDeInsumoDesconocida_MarcaInsumoInvalido()
        Abre("0001", "prueba")

        ' No Enter is sent; the error is expected from setting the text alone.
        Caja("txtIns").Text = "999999"

        Assert.Equal("Insumo inválido", CType(Campo(frm, "ErrorProv"), ErrorProvider).GetError(Caja("txtIns")))
        Assert.True(Caja("txtIns").Enabled)
        ' txtCant stays disabled while the key is invalid.
        Assert.False(Caja("txtCant").Enabled)
    End Sub
End Class
