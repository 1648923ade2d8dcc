Imports System.IO
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

' Cotizaciones de RenroRix: frmVen_Cotizar2 graba e imprime (reporte 36), carga una
' cotización anterior por frmVen_ConFolios; frmVen_ConFolios filtra, elige e imprime (36 y 39); el
' trabajo oculto de frmVen_MenuPrincipal crea las tablas en una base vacía. Los mensajes y el visor
' del reporte los cierra Dialogos; las filas que crea cada prueba se borran al final.
Public Class CotizacionTests

    ''' <summary>
    ''' Combines public and non-public instance binding flags, the set needed to reach a form's
    ''' private handlers and fields by name.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>
    ''' Calls Limpiar first so rows left by an earlier failed run do not collide with the fixed keys
    ''' inserted next. It seeds groups 97 and 98 and three items: the camera at 100, the cable at
    ''' 25.50 with the '00001' field that the test ties to 8 % IVA, and the support at 40. It also
    ''' seeds package 097, which holds 2 supports of group 98 and 1 camera of group 97.
    ''' </summary>
    Private Shared Sub Sembrar()
        Limpiar()
        Escalar("BDPol", "INSERT INTO PolCotGpo VALUES (97, 'Equipo prueba'), (98, 'Servicio prueba')")
        Escalar("BDPol", "INSERT INTO PolCotIns VALUES ('990001', 'Camara prueba', 100, '', 97, 0, 50, NOW(), 1, '00000', 1, 0), " &
                "('990002', 'Cable prueba', 25.50, '', 97, 0, 10, NOW(), 0, '00001', 1, 0), " &
                "('990003', 'Soporte prueba', 40, '', 98, 0, 20, NOW(), 0, '00000', 1, 0)")
        Escalar("BDPol", "INSERT INTO PolCotCnf VALUES ('097', 'Paquete prueba')")
        Escalar("BDPol", "INSERT INTO PolCotPro VALUES ('097', '990003', 2, 98, 1), ('097', '990001', 1, 97, 2)")
    End Sub

    ''' <summary>
    ''' Deletes package lines first, then the package, the items and the groups, so rows that point
    ''' at others go before the rows they point at.
    ''' </summary>
    Private Shared Sub Limpiar()
        Escalar("BDPol", "DELETE FROM PolCotPro WHERE PolCotPro_Cnf = '097'")
        Escalar("BDPol", "DELETE FROM PolCotCnf WHERE PolCotCnf_Cve = '097'")
        Escalar("BDPol", "DELETE FROM PolCotIns WHERE PolCotIns_Ins IN ('990001', '990002', '990003')")
        Escalar("BDPol", "DELETE FROM PolCotGpo WHERE PolCotGpo_Cve IN (97, 98)")
    End Sub

    ''' <summary>
    ''' Reads the quote counter stored for key '0001'; the form shows this value plus one as the
    ''' next folio.
    ''' </summary>
    Private Shared Function FolioCot() As Integer
        Return CInt(Escalar("BDPol", "SELECT OpeFol_FolCot FROM OpeFol WHERE OpeFol_Cve = '0001'"))
    End Function

    ''' <summary>
    ''' Removes the detail lines before the header of the same folio.
    ''' </summary>
    Private Shared Sub BorraCotizacion(ByVal intFol As Integer)
        Escalar("BDPol", "DELETE FROM PolCotCdx WHERE PolCotCdx_Fol = " & intFol)
        Escalar("BDPol", "DELETE FROM PolCotCot WHERE PolCot_Fol = " & intFol)
    End Sub

    ''' <summary>Una cotización ya grabada (con fecha de hoy) de dos líneas, para consultarla o cargarla.</summary>
    Private Shared Sub GrabaCotizacion(ByVal intFol As Integer, ByVal strAge As String, ByVal strCli As String)
        ' The header totals agree with the two lines inserted below: subtotal 100 + 50 = 150, IVA
        ' 16 + 8 = 24, total 174. NOW() dates the quote today, so a date range of yesterday to
        ' tomorrow includes it.
        Escalar("BDPol", "INSERT INTO PolCotCot VALUES (" & intFol & ", NOW(), '" & strAge & "', '" & strCli & "', 'Ana', 'ana@prueba.example', " &
                "'5550001', 150, 24, 174, 'Contado', NOW(), '" & intFol & "', 24, 0, 0, 'Obs " & intFol & "', 'Ref " & intFol & "')")
        Escalar("BDPol", "INSERT INTO PolCotCdx VALUES (" & intFol & ", '990001', 'Camara prueba', 1, 100, 16, 97, 1, 0, 0, 0, 16, 100, 'Equipo prueba', 'Usuario de Prueba'), " &
                "(" & intFol & ", '990003', 'Soporte prueba', 1, 50, 8, 98, 1, 0, 0, 0, 16, 50, 'Servicio prueba', 'Usuario de Prueba')")
    End Sub

    ''' <summary>
    ''' Searches nested containers as well; if no control has that name, indexing the empty result
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Private Shared Function Ctl(ByVal frm As Form, ByVal strNombre As String) As Object
        Return frm.Controls.Find(strNombre, True)(0)
    End Function

    ''' <summary>
    ''' Passing Nothing keeps the box's current text and only sends Enter, which confirms a field
    ''' already filled by the form. DoEvents lets any work queued by the handler run before the next
    ''' step.
    ''' </summary>
    Private Shared Sub Tecla(ByVal frm As Form, ByVal strCaja As String, ByVal strTexto As String)
        Dim txt As TextBox = Ctl(frm, strCaja)
        If strTexto IsNot Nothing Then txt.Text = strTexto
        Llama(frm, strCaja & "_KeyDown", txt, New KeyEventArgs(Keys.Enter))
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Builds the click arguments from the real toolbar button at that index, so the handler sees
    ''' the same button object a user click would give it.
    ''' </summary>
    Private Shared Sub Boton(ByVal frm As Form, ByVal intIndice As Integer)
        Dim tba As ToolBar = Ctl(frm, "tbaPrincipal")
        Llama(frm, "tbaPrincipal_ButtonClick", tba, New ToolBarButtonClickEventArgs(tba.Buttons(intIndice)))
    End Sub

    ''' <summary>Pone en la rejilla la fila de la vista cuyo campo vale strValor.</summary>
    Private Shared Sub Renglon(ByVal frm As Form, ByVal strRejilla As String, ByVal strCampo As String, ByVal strValor As String)
        ' Scans the view linearly and compares the trimmed string form of the field. It selects
        ' the first match, and throws when no row matches, so a missing seed row fails the test at
        ' once.
        Dim grd As DataGrid = Ctl(frm, strRejilla)
        Dim dav As DataView = grd.DataSource
        For intI = 0 To dav.Count - 1
            If CStr(dav(intI)(strCampo)).Trim = strValor Then grd.CurrentRowIndex = intI : Return
        Next
        Throw New Exception(strValor & " no está en " & strRejilla)
    End Sub

    ''' <summary>
    ''' Casting the viewer to Object reads ReportSource late bound, so the test does not refer to
    ''' the viewer's type. The result is then cast to ReportDocument.
    ''' </summary>
    Private Shared Function Reporte(ByVal frmImp As Form) As ReportDocument
        Return CType(CType(Ctl(frmImp, "CrystalReportViewer1"), Object).ReportSource, ReportDocument)
    End Function

    ''' <summary>
    ''' The module state is set before the form is created and shown, so the form's start-up code
    ''' already sees these values.
    ''' </summary>
    Private Shared Function AbreCotizar() As Form
        PreparaModulo()
        mZon1 = "001" : mMet = 1
        Dim frm As New frmVen_Cotizar2
        frm.Show()
        Dialogos.Espera(300)
        Return frm
    End Function

    ''' <summary>
    ''' Worked totals: 2 cameras (200) and 4 cables (102) are in group 97, and the package adds 1
    ''' camera (100) and 2 supports (80). A 10 % discount on group 97 takes 40.20 off 402, leaving a
    ''' subtotal of 441.80. The 8 % IVA on 91.80 gives 7.34. The 16 % IVA on 270 + 80 gives 56.00.
    ''' The total is 505.14.
    ''' </summary>
    <Fact>
    Public Sub Cotizar_GrabaEImprime_EscribeCotizacionAvanzaFolioYDaElReporte36()
        Sembrar()
        Dialogos.CierraMensajes("frmVen_ImpReportes")
        ' The expected folio is the counter plus one, for example 123 → "00124" on the label.
        Dim intFolAnt = FolioCot()
        Dim intFol = intFolAnt + 1
        Dim frm = AbreCotizar()
        Try
            Dim errProv As ErrorProvider = Campo(frm, "ErrorProv")
            Assert.Equal(Format(intFol, "00000"), CType(Ctl(frm, "lblFolio"), Label).Text)
            Renglon(frm, "grdGpo", "aCve", "97")

            ' Por clave: 2 cámaras a 100.00 (IVA 16 %).
            CType(Ctl(frm, "txtIns"), TextBox).Text = "990001"
            ' Enter on quantity, discount and order in that sequence adds the line; the discount
            ' and order boxes keep their existing text.
            Tecla(frm, "txtCant", "2") : Tecla(frm, "txtDsc", Nothing) : Tecla(frm, "txtOrd", Nothing)
            ' Un código que no existe: se rechaza.
            CType(Ctl(frm, "txtIns"), TextBox).Text = "999999"
            ' The error appears as soon as the text changes, before any Enter, so the unknown code
            ' never reaches the line list.
            Assert.Equal("Insumo inválido", errProv.GetError(Ctl(frm, "txtIns")))
            CType(Ctl(frm, "txtIns"), TextBox).Text = ""
            ' De la lista vwCotIns: 4 cables a 25.50 (su zona lleva IVA 8 %).
            Renglon(frm, "grdIns", "aIns", "990002")
            Llama(frm, "grdIns_DoubleClick", frm, EventArgs.Empty)
            Tecla(frm, "txtCant", "4") : Tecla(frm, "txtDsc", Nothing) : Tecla(frm, "txtOrd", Nothing)
            ' El paquete 097 de vwCotPro: 2 soportes (grupo 98) y 1 cámara (grupo 97).
            Renglon(frm, "grdCnf", "aCve", "097")
            Llama(frm, "grdPro_DoubleClick", frm, EventArgs.Empty)
            ' 10 % de descuento al grupo 97 (confirma Sí).
            Renglon(frm, "grdGpo", "aCve", "97")
            CType(Ctl(frm, "txtDscGrl"), TextBox).Text = "10"
            Llama(frm, "btnDsc_Click", frm, EventArgs.Empty)

            ' The screen shows the 8 % amount in lblIva1 and the 16 % amount in lblIva2.
            Assert.Equal("441.80", CType(Ctl(frm, "lblSubTot"), Label).Text)
            Assert.Equal("7.34", CType(Ctl(frm, "lblIva1"), Label).Text)
            Assert.Equal("56.00", CType(Ctl(frm, "lblIva2"), Label).Text)
            Assert.Equal("505.14", CType(Ctl(frm, "lblTot"), Label).Text)

            CType(Ctl(frm, "txtCli"), TextBox).Text = "Cliente Prueba Cot"
            CType(Ctl(frm, "txtCont"), TextBox).Text = "Ana"
            CType(Ctl(frm, "txtTel"), TextBox).Text = "5550001"
            CType(Ctl(frm, "txtCorEle"), TextBox).Text = "ana@prueba.example"
            CType(Ctl(frm, "txtRef"), TextBox).Text = "Obra norte"
            CType(Ctl(frm, "txtObs"), TextBox).Text = "Entrega en 5 días"
            ' Toolbar button 6 saves the quote and then prints it.
            Boton(frm, 6)
            Dialogos.Espera(300)

            ' After saving, the stored counter equals the folio shown, which means it moved
            ' forward by exactly one.
            Assert.Equal(intFol, FolioCot())
            ' In the stored header, PolCot_Iva1 holds 56.00 and PolCot_Iva2 holds 7.34, the
            ' reverse of the screen labels. PolCot_Iva is their sum, 63.34. The reference is
            ' expected to carry a "D  1.00 " prefix before the typed text.
            Assert.Equal("Cliente Prueba Cot|441.80|56.00|7.34|63.34|505.14|40.20|D  1.00 Obra norte",
                         CStr(Escalar("BDPol", "SELECT CONCAT_WS('|', TRIM(PolCot_NomCli), PolCot_Sub, PolCot_Iva1, PolCot_Iva2, PolCot_Iva, PolCot_Tot, PolCot_Dsc, TRIM(PolCot_Ref)) FROM PolCotCot WHERE PolCot_Fol = " & intFol)))
            ' There are four lines because the package camera stays a separate line from the two
            ' cameras entered by code.
            Assert.Equal(4, CInt(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotCdx WHERE PolCotCdx_Fol = " & intFol)))
            Assert.Equal("40.20", CStr(Escalar("BDPol", "SELECT SUM(PolCotCdx_Dsc) FROM PolCotCdx WHERE PolCotCdx_Fol = " & intFol)))

            ' Single() requires exactly one viewer to have been opened and closed during the save.
            Dim frmImp = Dialogos.FormasCerradas.OfType(Of frmVen_ImpReportes)().Single()
            Dim cyr = Reporte(frmImp)
            Assert.IsType(Of cyrCotiza2g)(cyr)
            Assert.Equal(4, cyr.TablaDatos.Rows.Count)
            Assert.Equal("Dsc%", cyr.Parametros("Dsc"))
            Assert.Equal("Iva%", cyr.Parametros("MsgIva"))
            Assert.Equal("Iva   8.00%", cyr.Parametros("Iva8"))
            Assert.Equal("Entrega en 5 días", cyr.Parametros("Observaciones"))
            ' The PDF path starts with the drive taken from the first two characters of the
            ' current directory. The file is deleted so that later runs start without it.
            Dim strPdf = Mid(CurDir(), 1, 2) & "/AltamarDocs/Cotizaciones/" & Format(intFol, "00000") & ".pdf"
            Assert.Contains("Cliente Prueba Cot", File.ReadAllText(strPdf))
            File.Delete(strPdf)
        Finally
            frm.Close()
            BorraCotizacion(intFol)
            ' Restores the counter to its earlier value so the test leaves the shared folio
            ' sequence unchanged.
            Escalar("BDPol", "UPDATE OpeFol SET OpeFol_FolCot = " & intFolAnt & " WHERE OpeFol_Cve = '0001'")
            Limpiar()
        End Try
    End Sub

    <Fact>
    Public Sub Cotizar_SinCliente_NoGrabaNiAvanzaElFolio()
        Sembrar()
        Dialogos.CierraMensajes("frmVen_ImpReportes")
        Dim intFolAnt = FolioCot()
        Dim frm = AbreCotizar()
        Try
            CType(Ctl(frm, "txtIns"), TextBox).Text = "990001"
            Tecla(frm, "txtCant", "1") : Tecla(frm, "txtDsc", Nothing) : Tecla(frm, "txtOrd", Nothing)
            Boton(frm, 6)
            Assert.Equal("Ingresar nombre de cliente", CType(Campo(frm, "ErrorProv"), ErrorProvider).GetError(Ctl(frm, "txtCli")))
            Assert.Equal(intFolAnt, FolioCot())
            Assert.Equal(0, CInt(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotCot WHERE PolCot_Fol = " & (intFolAnt + 1))))
            Assert.Empty(Dialogos.FormasCerradas)
        Finally
            frm.Close()
            Limpiar()
        End Try
    End Sub

    <Fact>
    Public Sub Cotizar_FolioAnterior_CargaSusLineasPorConFoliosSinCambiarElFolio()
        Sembrar()
        GrabaCotizacion(99901, "0001", "Cliente Anterior")
        Dialogos.CierraMensajes()
        Dim frm = AbreCotizar()
        Dim strFolio = CType(Ctl(frm, "lblFolio"), Label).Text
        ' Cuando abre frmVen_ConFolios se elige el folio 99901 con "Insertar folio".
        Dim tmr As New Timer With {.Interval = 150}
        AddHandler tmr.Tick,
            Sub()
                Dim frmFol = Application.OpenForms.OfType(Of frmVen_ConFolios)().FirstOrDefault()
                If frmFol Is Nothing Then Return
                ' Stopping before acting keeps later ticks from pressing the button again.
                tmr.Stop()
                Renglon(frmFol, "grdFol", "aFol", "99901")
                ' Button 4 on frmVen_ConFolios chooses the selected folio and closes the list.
                Boton(frmFol, 4)
            End Sub
        tmr.Start()
        Try
            Llama(frm, "lblFolio_Click", frm, EventArgs.Empty)
            Assert.Equal(99901, mintFol)
            Assert.Equal("Cliente Anterior", CType(Ctl(frm, "txtCli"), TextBox).Text)
            Assert.Equal("Ref 99901", CType(Ctl(frm, "txtRef"), TextBox).Text)
            Assert.Equal(2, CType(CType(Ctl(frm, "grdCdx"), DataGrid).DataSource, DataView).Count)
            Assert.Equal(strFolio, CType(Ctl(frm, "lblFolio"), Label).Text)
        Finally
            tmr.Stop()
            frm.Close()
            BorraCotizacion(99901)
            Limpiar()
        End Try
    End Sub

    <Fact>
    Public Sub ConFolios_FiltraPorClienteAgenteYFechas_ImprimeUnaYLaListaYEligeUna()
        PreparaModulo()
        Sembrar()
        GrabaCotizacion(99901, "0001", "Cliente Filtro Uno")
        GrabaCotizacion(99902, "002", "Cliente Filtro Dos")
        GrabaCotizacion(99903, "0001", "Otro Cliente")
        Dialogos.CierraMensajes("frmVen_ImpReportes")
        Dim frm As New frmVen_ConFolios
        Try
            frm.Show()
            Dialogos.Espera(300)
            Dim dav As DataView = CType(Ctl(frm, "grdFol"), DataGrid).DataSource
            CType(Ctl(frm, "dtpFechaIni"), DateTimePicker).Value = Today.AddDays(-1)
            CType(Ctl(frm, "dtpFechaFin"), DateTimePicker).Value = Today.AddDays(1)
            CType(Ctl(frm, "txtDes"), TextBox).Text = "Cliente Filtro"
            ' Enter in the agent box applies all filters at once; the date and name values are set
            ' beforehand without triggering anything.
            Tecla(frm, "txtAge", "0001")
            ' Only folios 99901–99903 are compared, because other quotes dated today may already
            ' exist in the database.
            Assert.Equal({99901}, dav.Cast(Of DataRowView).Select(Function(r) CInt(r("aFol"))).Where(Function(f) f >= 99901 AndAlso f <= 99903).ToArray())

            ' Imprime la seleccionada (36) y la lista (39).
            Renglon(frm, "grdFol", "aFol", "99901")
            ' With chkLis cleared, button 6 prints the selected quote; checking chkLis first makes
            ' the same button print the list instead.
            Boton(frm, 6)
            CType(Ctl(frm, "chkLis"), CheckBox).Checked = True
            Boton(frm, 6)
            Dialogos.Espera(300)
            ' Viewers are recorded in the order they close: index 0 is the single quote and index
            ' 1 is the list.
            Dim cyrUna = Reporte(Dialogos.FormasCerradas(0))
            Assert.Equal(2, cyrUna.TablaDatos.Rows.Count)
            Assert.Equal("Obs 99901", cyrUna.Parametros("Observaciones"))
            ' The seeded lines carry no discount, so the discount header parameter stays empty,
            ' unlike the "Dsc%" of the first test.
            Assert.Equal("", cyrUna.Parametros("Dsc"))
            Assert.True(File.Exists(Mid(CurDir(), 1, 2) & "/AltamarDocs/Cotizaciones/99901.pdf"))
            Dim cyrLista = Reporte(Dialogos.FormasCerradas(1))
            Assert.IsType(Of cyrCotizaciones)(cyrLista)
            ' The list report has one row for each row visible in the filtered grid.
            Assert.Equal(dav.Count, cyrLista.TablaDatos.Rows.Count)

            Boton(frm, 4)
            Assert.Equal(99901, mintFol)
        Finally
            frm.Close()
            File.Delete(Mid(CurDir(), 1, 2) & "/AltamarDocs/Cotizaciones/99901.pdf")
            BorraCotizacion(99901) : BorraCotizacion(99902) : BorraCotizacion(99903)
            Limpiar()
        End Try
    End Sub

    <Fact>
    Public Sub ConFolios_AlAbrir_MuestraSoloLasDelUsuario()
        PreparaModulo()
        GrabaCotizacion(99901, "0001", "Cliente Propio")
        GrabaCotizacion(99902, "002", "Cliente Ajeno")
        Dim frm As New frmVen_ConFolios
        Try
            frm.Show()
            Dialogos.Espera(300)
            Dim dav As DataView = CType(Ctl(frm, "grdFol"), DataGrid).DataSource
            Dim arrFol = dav.Cast(Of DataRowView).Select(Function(r) CInt(r("aFol"))).ToArray()
            Assert.Contains(99901, arrFol)
            Assert.DoesNotContain(99902, arrFol)
            ' Otra fecha vuelve a filtrar sin dejar ver las de otro agente.
            CType(Ctl(frm, "dtpFechaIni"), DateTimePicker).Value = Today.AddDays(-2)
            dav = CType(Ctl(frm, "grdFol"), DataGrid).DataSource
            arrFol = dav.Cast(Of DataRowView).Select(Function(r) CInt(r("aFol"))).ToArray()
            Assert.Contains(99901, arrFol)
            Assert.DoesNotContain(99902, arrFol)
            ' El logo se abre con la contraseña del servidor; Enter en el usuario muestra las de todos.
            Dialogos.CierraMensajes()
            ' The first prompt gets the server password and every later prompt gets an empty
            ' answer; the test's own comment ties that empty user to showing all agents.
            Dim tmr = ContestaInputBox(Psw, "")
            Try
                Llama(frm, "PicLogo_Click", frm, EventArgs.Empty)
            Finally
                tmr.Stop()
            End Try
            dav = CType(Ctl(frm, "grdFol"), DataGrid).DataSource
            Assert.Contains(99902, dav.Cast(Of DataRowView).Select(Function(r) CInt(r("aFol"))))
        Finally
            frm.Close()
            BorraCotizacion(99901) : BorraCotizacion(99902)
        End Try
    End Sub

    ''' <summary>Escribe las claves, una por cada InputBox "Clave de acceso..." (la última se repite), en cuanto aparecen.</summary>
    Private Shared Function ContestaInputBox(ByVal ParamArray arrClaves As String()) As Timer
        Dim tmr As New Timer With {.Interval = 100}
        Dim intVez = 0
        AddHandler tmr.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If frm.Text = "Clave de acceso..." AndAlso frm.Visible Then
                        frm.Controls.OfType(Of TextBox)().First().Text = arrClaves(Math.Min(intVez, arrClaves.Length - 1))
                        intVez += 1
                        ' Clicks the first button whose DialogResult is OK, which closes the
                        ' prompt with the typed text.
                        frm.Controls.OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
                    End If
                Next
            End Sub
        tmr.Start()
        Return tmr
    End Function

    <Fact>
    Public Sub CrearTablas_ConSuClave_CreaTablasVistasEIvasEnUnaBaseVacia()
        PreparaModulo()
        Escalar("BDPol", "DROP DATABASE IF EXISTS BDPolVacia")
        Escalar("BDPol", "CREATE DATABASE BDPolVacia")
        modstrcnnBDPol = Conexion("BDPolVacia")
        Dialogos.CierraMensajes()
        Dim tmr = ContestaInputBox(Psw)
        Dim frmMenu As New frmVen_MenuPrincipal
        Try
            Llama(frmMenu, "PicLogo_Click", frmMenu, EventArgs.Empty)
            ' information_schema.TABLES lists views as well as base tables, so 15 counts both
            ' kinds.
            Assert.Equal(15, CInt(Escalar("BDPolVacia", "SELECT COUNT(*) FROM information_schema.TABLES WHERE TABLE_SCHEMA = 'bdpolvacia'")))
            ' The IVA view must hold key 0 at 16.00 and key 1 at 8.00, ordered by key.
            Assert.Equal("0:16.00|1:8.00", CStr(Escalar("BDPolVacia", "SELECT GROUP_CONCAT(CONCAT(aCve, ':', aPor) ORDER BY aCve SEPARATOR '|') FROM vwCotIva")))
            Assert.Equal(1, CInt(Escalar("BDPolVacia", "SELECT COUNT(*) FROM PolCotPrm WHERE PolCotPrm_Cve = '0001'")))
            Assert.Equal(0, CInt(Escalar("BDPolVacia", "SELECT COUNT(*) FROM vwCotCot")))
        Finally
            tmr.Stop()
            frmMenu.Dispose()
            Escalar("BDPol", "DROP DATABASE BDPolVacia")
            ' PreparaModulo runs again after the drop so later tests use the normal database
            ' connection.
            PreparaModulo()
        End Try
    End Sub

    <Fact>
    Public Sub CrearTablas_ConOtraClave_NoCreaNada()
        PreparaModulo()
        Escalar("BDPol", "DROP DATABASE IF EXISTS BDPolVacia")
        Escalar("BDPol", "CREATE DATABASE BDPolVacia")
        modstrcnnBDPol = Conexion("BDPolVacia")
        Dialogos.CierraMensajes()
        ' With a single wrong key, every prompt is answered "1234".
        Dim tmr = ContestaInputBox("1234")
        Dim frmMenu As New frmVen_MenuPrincipal
        Try
            Llama(frmMenu, "PicLogo_Click", frmMenu, EventArgs.Empty)
            ' The rejected password must leave the empty database without a single table or view.
            Assert.Contains("Contraseña inválida", Dialogos.Mensajes)
            Assert.Equal(0, CInt(Escalar("BDPolVacia", "SELECT COUNT(*) FROM information_schema.TABLES WHERE TABLE_SCHEMA = 'bdpolvacia'")))
        Finally
            tmr.Stop()
            frmMenu.Dispose()
            Escalar("BDPol", "DROP DATABASE BDPolVacia")
            PreparaModulo()
        End Try
    End Sub
End Class
