Imports System.Reflection

' Catálogo de cotizaciones: frmVen_AltaIns y las formas que abre desde su barra, cada una
' corrida desde su pantalla contra el sustituto de SQL Server, con dos renglones y un error inofensivo
' que la pantalla detecta. Datos propios (insumos 960001/960002, grupos 961/962, ivas 96/97,
' configuraciones 961/962) se crean y se borran.
Public Class CatalogoTests
    Implements IDisposable

    Const BDO As String = "BDOpe_000001_2026"

    Public Sub New()
        PreparaModulo()
        Limpia()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Limpia()
    End Sub

    Private Shared Sub Limpia()
        Ejecuta("BDPol", "DELETE FROM PolCotIns WHERE PolCotIns_Ins IN ('960001','960002'); DELETE FROM PolCotGpo WHERE PolCotGpo_Cve IN (961,962); DELETE FROM PolCotIva WHERE PolCotIva_Cve IN (96,97); DELETE FROM PolCotCnf WHERE PolCotCnf_Cve IN ('961','962'); DELETE FROM PolCotPro WHERE PolCotPro_Cnf IN ('961','962')")
        Ejecuta(BDO, "DELETE FROM OpeIns WHERE OpeIns_Cve IN ('960001','960002')")
    End Sub

    ''' <summary>Dos insumos del catálogo (100/80 y 25.50/10) en el grupo 961.</summary>
    Private Shared Sub CreaInsumos()
        Ejecuta("BDPol", "INSERT INTO PolCotGpo VALUES (961,'GRUPO CATALOGO')")
        Ejecuta("BDPol", "INSERT INTO PolCotIns VALUES ('960001','CAMARA CATALOGO',100,NULL,961,0,80,'2026-01-05',1,'00000',1,0), ('960002','CABLE CATALOGO',25.5,NULL,961,0,10,'2026-01-05',0,'00000',1,0)")
    End Sub

    Private Shared Function Aviso(ByVal frm As Object, ByVal strCaja As String) As String
        Return CType(Campo(frm, "ErrorProv"), ErrorProvider).GetError(Caja(frm, strCaja))
    End Function

    ''' <summary>
    ''' Pone como actual el renglón de la rejilla cuya columna vale strValor y llama a su evento (Click
    ''' o DoubleClick), como el ratón.
    ''' </summary>
    Private Shared Sub Renglon(ByVal frm As Object, ByVal strRejilla As String, ByVal strVista As String, ByVal strCol As String,
                               ByVal strValor As String, ByVal strEvento As String)
        Dim grd = CType(Campo(frm, strRejilla), DataGrid)
        Dim dav = CType(Campo(frm, strVista), DataView)
        Dim intRen = -1
        For i = 0 To dav.Count - 1
            If dav(i)(strCol).ToString.Trim = strValor Then intRen = i
        Next
        Assert.True(intRen >= 0, strValor & " no está en " & strVista)
        grd.CurrentRowIndex = intRen
        Llama(frm, strRejilla & "_" & strEvento, grd, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    ''' <summary>Mensajes mostrados.</summary>
    Private Shared Function Mensajes() As String
        Return String.Join(" / ", Dialogos.Mensajes)
    End Function

    ''' <summary>
    ''' Alta de dos insumos seguidos (con una clave corta rechazada antes), cambio de precio, cambio de
    ''' una clave existente tecleada con otro renglón seleccionado, y borrado con doble clic.
    ''' </summary>
    <Fact>
    Public Sub AltaIns_AltaCambioBorrado()
        Ejecuta("BDPol", "INSERT INTO PolCotGpo VALUES (961,'GRUPO CATALOGO'), (962,'GRUPO CABLES')")
        Dialogos.CierraMensajes()
        Dim frm As New frmVen_AltaIns
        frm.Show() : Application.DoEvents()
        Try
            ' La rejilla ordenada por Descripción, como al pulsar su encabezado: un alta nueva no queda al final de la vista.
            Dim dav = CType(Campo(frm, "davIns"), DataView)
            dav.Sort = "aDes"
            ' Sin la base de operaciones la primera búsqueda avisa del error y la forma sigue.
            modstrcnnBDOpe = Conexion("BDNoExiste")
            Caja(frm, "txtIns").Text = "960009"
            Assert.NotEqual("", Mensajes())
            Dialogos.Mensajes.Clear()
            PreparaModulo()
            Boton(frm, 4)
            Enter(frm, "txtIns", "96000")
            Assert.Equal("Debe ser de 6 dígitos", Aviso(frm, "txtIns"))
            Renglon(frm, "grdGpo", "davGpo", "aCve", "961", "Click")
            Caja(frm, "txtIns").Text = "960001"
            Caja(frm, "txtDes").Text = "CAMARA CATALOGO"
            Enter(frm, "txtTc", "1")
            Enter(frm, "txtMn", "0")
            Enter(frm, "txtCto", "80")
            Enter(frm, "txtUnit", "100")
            Renglon(frm, "grdGpo", "davGpo", "aCve", "962", "Click")
            Caja(frm, "txtIns").Text = "960002"
            Caja(frm, "txtDes").Text = "CABLE CATALOGO"
            CType(Campo(frm, "chkVec1"), CheckBox).Checked = True
            Enter(frm, "txtTc", "1")
            Enter(frm, "txtMn", "")
            Enter(frm, "txtMn", "0")
            CType(Campo(frm, "dtpFec"), DateTimePicker).Value = #2/3/2026#
            Enter(frm, "txtCto", "10")
            Enter(frm, "txtUnit", "25.5")
            Assert.Equal("100.00|80.00|961|00000 25.50|10.00|962|10000", Guardados())
            Assert.Equal(#2/3/2026#, CDate(Escalar("BDPol", "SELECT PolCotIns_Fec FROM PolCotIns WHERE PolCotIns_Ins='960002'")))
            ' Cambio: clic en el renglón de 960001 y nuevo precio.
            Renglon(frm, "grdIns", "davIns", "aIns", "960001", "Click")
            Assert.Equal("CAMARA CATALOGO", Caja(frm, "txtDes").Text)
            Enter(frm, "txtUnit", "120")
            ' Con 960001 seleccionado se cancela y se teclea 960002: se cambia ese, con su grupo y marcas.
            Boton(frm, 4)
            Caja(frm, "txtIns").Text = "960002"
            Enter(frm, "txtCto", "12")
            Enter(frm, "txtUnit", "30")
            Assert.Equal("120.00|80.00|961|00000 30.00|12.00|962|10000", Guardados())
            Assert.Equal(Guardados(), String.Join(" ", dav.Cast(Of DataRowView).Where(Function(r) r("aIns").ToString.StartsWith("96000")).OrderBy(Function(r) r("aIns")).Select(Function(r) Format(r("aPre"), "0.00") & "|" & Format(r("aCto"), "0.00") & "|" & r("aGpo").ToString & "|" & r("aVec").ToString)))
            ' Borrado: doble clic en el renglón de 960002.
            Renglon(frm, "grdIns", "davIns", "aIns", "960002", "DoubleClick")
            Assert.Equal(0L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotIns WHERE PolCotIns_Ins='960002'")))
            Assert.Equal("", Mensajes())
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>Precio, costo, grupo y marcas grabados de 960001 y 960002.</summary>
    Private Shared Function Guardados() As String
        Return CStr(Escalar("BDPol", "SELECT GROUP_CONCAT(CONCAT(PolCotIns_Pre, '|', PolCotIns_Cto, '|', PolCotIns_Gpo, '|', PolCotIns_Vec) ORDER BY PolCotIns_Ins SEPARATOR ' ') FROM PolCotIns WHERE PolCotIns_Ins IN ('960001','960002')"))
    End Function

    ''' <summary>
    ''' Impresión (reporte 37 con análisis de precios, 38 sin él) tras dar de alta un insumo nuevo: el
    ''' renglón que estaba seleccionado conserva su precio y costo, y el margen sale de cada renglón.
    ''' </summary>
    <Fact>
    Public Sub AltaIns_Imprime()
        Ejecuta("BDPol", "INSERT INTO PolCotGpo VALUES (961,'GRUPO CATALOGO')")
        Ejecuta("BDPol", "INSERT INTO PolCotIns VALUES ('960001','CAMARA CATALOGO',100,NULL,961,0,80,'2026-01-05',1,'00000',1,0)")
        Dialogos.CierraMensajes("frmVen_ImpReportes")
        Dim frm As New frmVen_AltaIns
        frm.Show() : Application.DoEvents()
        Try
            Renglon(frm, "grdIns", "davIns", "aIns", "960001", "Click")
            Boton(frm, 4)
            Caja(frm, "txtIns").Text = "960002"
            Caja(frm, "txtDes").Text = "CABLE CATALOGO"
            Enter(frm, "txtTc", "1")
            Enter(frm, "txtMn", "0")
            Enter(frm, "txtCto", "10")
            Enter(frm, "txtUnit", "25")
            CType(Campo(frm, "chkAnaPre"), CheckBox).Checked = True
            Boton(frm, 6)
            Dialogos.Espera(300)
            Assert.Equal(37, modRep)
            Assert.Equal(1, Dialogos.FormasCerradas.Count)
            Dim visor = CType(Campo(Dialogos.FormasCerradas(0), "CrystalReportViewer1"), CrystalDecisions.Windows.Forms.CrystalReportViewer)
            Dim tabla = CType(visor.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).TablaDatos
            Dim ren1 = tabla.Select("aIns='960001'")(0), ren2 = tabla.Select("aIns='960002'")(0)
            Assert.Equal({100D, 80D, 20D, 20D}, {CDec(ren1("aPre")), CDec(ren1("aCto")), CDec(ren1("aPor")), CDec(ren1("aDif"))})
            Assert.Equal({25D, 10D, 60D, 15D}, {CDec(ren2("aPre")), CDec(ren2("aCto")), CDec(ren2("aPor")), CDec(ren2("aDif"))})
            CType(Campo(frm, "chkAnaPre"), CheckBox).Checked = False
            Boton(frm, 6)
            Dialogos.Espera(300)
            Assert.Equal(38, modRep)
            Assert.Equal(2, Dialogos.FormasCerradas.Count)
            Assert.Equal("", Mensajes())
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Actualización de costos: Asignar toma el último costo de OpeIns convertido por su tipo de cambio
    ''' (1850 / 18.50 = 100); Grabar (tras confirmar) lo escribe; un insumo sin OpeIns (clave
    ''' desconocida) conserva su costo. Borrado con doble clic.
    ''' </summary>
    <Fact>
    Public Sub AltaInsCto_AsignaGrabaBorra()
        CreaInsumos()
        Ejecuta(BDO, "INSERT INTO OpeIns (OpeIns_Cve, OpeIns_Des, OpeIns_Cto, OpeIns_FecCto, OpeIns_Tca) VALUES ('960001','CAMARA CATALOGO',1850,'2026-02-10',18.5)")
        Dialogos.CierraMensajes()
        Dim frm As New frmVen_AltaInsCto
        frm.Show() : Application.DoEvents()
        Try
            Boton(frm, 8)
            Dim dav = CType(Campo(frm, "davIns"), DataView)
            dav.RowFilter = "aIns IN ('960001','960002')"
            Assert.Equal(100D, CDec(dav(0)("aUltCto")))
            Assert.Equal(20D, CDec(dav(0)("aDif")))
            Assert.Equal(0D, CDec(dav(1)("aUltCto")))
            dav.RowFilter = ""
            Boton(frm, 2)
            Assert.Equal(100D, Num(Escalar("BDPol", "SELECT PolCotIns_Cto FROM PolCotIns WHERE PolCotIns_Ins='960001'")))
            Assert.Equal(#2/10/2026#, CDate(Escalar("BDPol", "SELECT PolCotIns_Fec FROM PolCotIns WHERE PolCotIns_Ins='960001'")))
            Assert.Equal(10D, Num(Escalar("BDPol", "SELECT PolCotIns_Cto FROM PolCotIns WHERE PolCotIns_Ins='960002'")))
            Assert.Contains("Fin de actualización...", Dialogos.Mensajes)
            Renglon(frm, "grdIns", "davIns", "aIns", "960002", "DoubleClick")
            Assert.Equal(0L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotIns WHERE PolCotIns_Ins='960002'")))
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>Parámetros de instalación (renglón 0001): un insumo vacío se graba NULL; luego los dos y el %.</summary>
    <Fact>
    Public Sub AltaInsPrm_Graba()
        Dim strAntes = "UPDATE PolCotPrm SET PolCotPrm_InsInst = '" & CStr(Escalar("BDPol", "SELECT PolCotPrm_InsInst FROM PolCotPrm WHERE PolCotPrm_Cve='0001'")) &
            "', PolCotPrm_InsInst2 = '" & CStr(Escalar("BDPol", "SELECT PolCotPrm_InsInst2 FROM PolCotPrm WHERE PolCotPrm_Cve='0001'")) &
            "', PolCotPrm_PorInst = " & Num(Escalar("BDPol", "SELECT PolCotPrm_PorInst FROM PolCotPrm WHERE PolCotPrm_Cve='0001'")).ToString(Globalization.CultureInfo.InvariantCulture) &
            " WHERE PolCotPrm_Cve = '0001'"
        Dialogos.CierraMensajes()
        Dim frm As New frmVen_AltaInsPrm
        frm.Show() : Application.DoEvents()
        Try
            Caja(frm, "txtIns1").Text = "960001"
            Caja(frm, "txtIns2").Text = ""
            Enter(frm, "txtPor", "12.5")
            Assert.Equal("960001", CStr(Escalar("BDPol", "SELECT PolCotPrm_InsInst FROM PolCotPrm WHERE PolCotPrm_Cve='0001'")).Trim)
            Assert.True(IsDBNull(Escalar("BDPol", "SELECT PolCotPrm_InsInst2 FROM PolCotPrm WHERE PolCotPrm_Cve='0001'")))
            Assert.Equal(12.5D, Num(Escalar("BDPol", "SELECT PolCotPrm_PorInst FROM PolCotPrm WHERE PolCotPrm_Cve='0001'")))
            Caja(frm, "txtIns2").Text = "960002"
            Boton(frm, 4)
            Boton(frm, 2)
            Assert.Equal({"960001", "960002", "12.50"}, {Caja(frm, "txtIns1").Text, Caja(frm, "txtIns2").Text, Caja(frm, "txtPor").Text})
            Assert.Equal("", Mensajes())
        Finally
            frm.Close()
            Ejecuta("BDPol", strAntes)
        End Try
    End Sub

    ''' <summary>
    ''' Renglones de una configuración: una clave de configuración desconocida y una cantidad en cero
    ''' se rechazan; alta de dos insumos, cambio de cantidad con clic y borrado con doble clic.
    ''' </summary>
    <Fact>
    Public Sub AltaInsPro_AltaCambioBorrado()
        CreaInsumos()
        Ejecuta("BDPol", "INSERT INTO PolCotCnf VALUES ('961','PAQUETE CATALOGO')")
        Dialogos.CierraMensajes()
        Dim frm As New frmVen_AltaInsPro
        frm.Show() : Application.DoEvents()
        Try
            Caja(frm, "txtPro").Text = "962"
            Assert.Equal("No existe", Aviso(frm, "txtPro"))
            Renglon(frm, "grdPro", "davPro", "aCve", "961", "DoubleClick")
            Assert.Equal("", Aviso(frm, "txtPro"))
            Renglon(frm, "grdGpo", "davGpo", "aCve", "961", "Click")
            Caja(frm, "txtIns").Text = "960001"
            Enter(frm, "txtCant", "0")
            Assert.Equal("Debe indicar una cantidad", Aviso(frm, "txtCant"))
            Enter(frm, "txtCant", "2")
            Assert.Equal("200.00", Caja(frm, "lblTot").Text)
            Enter(frm, "txtOrd", "1")
            Caja(frm, "txtIns").Text = "960002"
            Enter(frm, "txtCant", "3")
            Enter(frm, "txtOrd", "2")
            Assert.Equal(2L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotPro WHERE PolCotPro_Cnf='961' AND PolCotPro_Gpo=961")))
            Assert.Equal(3D, Num(Escalar("BDPol", "SELECT PolCotPro_Can FROM PolCotPro WHERE PolCotPro_Cnf='961' AND PolCotPro_Ins='960002'")))
            Assert.Equal(2, CType(Campo(frm, "davIns"), DataView).Count)
            Renglon(frm, "grdIns", "davIns", "aIns", "960001", "Click")
            Enter(frm, "txtCant", "5")
            Enter(frm, "txtOrd", "1")
            Assert.Equal(5D, Num(Escalar("BDPol", "SELECT PolCotPro_Can FROM PolCotPro WHERE PolCotPro_Cnf='961' AND PolCotPro_Ins='960001'")))
            Assert.Equal(2L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotPro WHERE PolCotPro_Cnf='961'")))
            Renglon(frm, "grdIns", "davIns", "aIns", "960002", "DoubleClick")
            Assert.Equal(0L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotPro WHERE PolCotPro_Cnf='961' AND PolCotPro_Ins='960002'")))
            Assert.Equal("", Mensajes())
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>Alta (tras una descripción vacía rechazada), cambio y borrado (con sus renglones) de configuraciones.</summary>
    <Fact>
    Public Sub AltaConfig_AltaCambioBorrado()
        Dialogos.CierraMensajes()
        Dim frm As New frmVen_AltaConfig
        frm.Show() : Application.DoEvents()
        Try
            Caja(frm, "txtCve").Text = "961"
            Enter(frm, "txtDes", "")
            Assert.Equal("Debe ingresar una descripción", Aviso(frm, "txtDes"))
            Enter(frm, "txtDes", "PAQUETE CATALOGO")
            Caja(frm, "txtCve").Text = "962"
            Enter(frm, "txtDes", "PAQUETE DOS")
            Assert.Equal("PAQUETE CATALOGO", CStr(Escalar("BDPol", "SELECT PolCotCnf_Des FROM PolCotCnf WHERE PolCotCnf_Cve='961'")).Trim)
            Assert.Equal("PAQUETE DOS", CStr(Escalar("BDPol", "SELECT PolCotCnf_Des FROM PolCotCnf WHERE PolCotCnf_Cve='962'")).Trim)
            Renglon(frm, "grdGpo", "davGpo", "aCve", "961", "DoubleClick")
            Enter(frm, "txtDes", "PAQUETE UNO")
            Assert.Equal("PAQUETE UNO", CStr(Escalar("BDPol", "SELECT PolCotCnf_Des FROM PolCotCnf WHERE PolCotCnf_Cve='961'")).Trim)
            Ejecuta("BDPol", "INSERT INTO PolCotPro VALUES ('962','960001',1,961,1)")
            Caja(frm, "txtCve").Text = "962"
            Boton(frm, 6)
            Assert.Equal(0L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotCnf WHERE PolCotCnf_Cve='962'")))
            Assert.Equal(0L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotPro WHERE PolCotPro_Cnf='962'")))
            Assert.Equal(1L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotCnf WHERE PolCotCnf_Cve='961'")))
            Assert.StartsWith("¿ Desea borrar la configuración 962 PAQUETE DOS ?", Mensajes())
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>Alta (tras una descripción vacía rechazada), cambio y borrado de grupos.</summary>
    <Fact>
    Public Sub AltaGrupos_AltaCambioBorrado()
        Dialogos.CierraMensajes()
        Dim frm As New frmVen_AltaGrupos
        frm.Show() : Application.DoEvents()
        Try
            Enter(frm, "txtCve", "961")
            Enter(frm, "txtDes", "")
            Assert.Equal("Debe ingresar una descripción", Aviso(frm, "txtDes"))
            Enter(frm, "txtDes", "GRUPO CATALOGO")
            Enter(frm, "txtCve", "962")
            Enter(frm, "txtDes", "GRUPO DOS")
            Assert.Equal(2L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotGpo WHERE PolCotGpo_Cve IN (961,962)")))
            Renglon(frm, "grdGpo", "davGpo", "aCve", "961", "DoubleClick")
            Enter(frm, "txtDes", "GRUPO UNO")
            Assert.Equal("GRUPO UNO", CStr(Escalar("BDPol", "SELECT PolCotGpo_Des FROM PolCotGpo WHERE PolCotGpo_Cve=961")).Trim)
            Enter(frm, "txtCve", "962")
            Assert.Equal("GRUPO DOS", Caja(frm, "txtDes").Text)
            Boton(frm, 6)
            Assert.Equal(0L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotGpo WHERE PolCotGpo_Cve=962")))
            Assert.StartsWith("¿ Desea borrar el grupo 962 GRUPO DOS ?", Mensajes())
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>Tasas de IVA: una clave vacía no se acepta; alta de dos, cambio y borrado.</summary>
    <Fact>
    Public Sub AltaIvas_AltaCambioBorrado()
        Dialogos.CierraMensajes()
        Dim frm As New frmVen_AltaIvas
        frm.Show() : Application.DoEvents()
        Try
            Enter(frm, "txtCve", "")
            Assert.False(Caja(frm, "txtPor").Enabled)
            Enter(frm, "txtCve", "96")
            Enter(frm, "txtPor", "4")
            Enter(frm, "txtCve", "97")
            Enter(frm, "txtPor", "10.5")
            Assert.Equal(4D, Num(Escalar("BDPol", "SELECT PolCotIva_Por FROM PolCotIva WHERE PolCotIva_Cve=96")))
            Assert.Equal(10.5D, Num(Escalar("BDPol", "SELECT PolCotIva_Por FROM PolCotIva WHERE PolCotIva_Cve=97")))
            Renglon(frm, "grdGpo", "davGpo", "aCve", "96", "DoubleClick")
            Enter(frm, "txtPor", "6")
            Assert.Equal(6D, Num(Escalar("BDPol", "SELECT PolCotIva_Por FROM PolCotIva WHERE PolCotIva_Cve=96")))
            Enter(frm, "txtCve", "97")
            Assert.Equal("10.50", Caja(frm, "txtPor").Text)
            Boton(frm, 6)
            Assert.Equal(0L, CLng(Escalar("BDPol", "SELECT COUNT(*) FROM PolCotIva WHERE PolCotIva_Cve=97")))
            Assert.StartsWith("¿ Desea borrar la tabla de iva 97 10.50 ?", Mensajes())
        Finally
            frm.Close()
        End Try
    End Sub
End Class
