' Maintains commission entries for one sales advisor: the user types a four-digit advisor key, the
' form looks the advisor up in PolAse and lists that advisor's rows from the vwCms view in grdCdx.
' Each entry of sale amount, commission, exchange rate and description is then inserted into or
' updated in PolCms, or deleted. Every write is a SQL string built with PreparaStr and run by
' Actualiza_datos2, after which Exhibe_Cdx reloads the grid and Calcula_total recomputes the
' dollar and peso totals. Form-level fields carry state between handlers: lblCve holds the key of
' the row being edited so Asigna_Campos can choose insert or update, and intCRI remembers the
' clicked grid row. Printing reloads the advisor's rows without the type filter into davCdx2 and
' passes them to the shared report window through module variables.
Imports System.Drawing.Printing
Public Class frmVen_AltComisGen

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#Region "Definición de Variables"
    Dim claExhibeLogo As New claseExhibeLogo()
    ''' <summary>
    ''' Each connection is opened, used and closed inside a single method; several of them are
    ''' pointed at the same modstrcnnBDPol connection string before opening.
    ''' </summary>
    Dim cnnBDOpe, cnnBDFol, cnnBDAse, cnnBDFac, cnnBDPol, cnnBDCdx, cnnBDOpePrv, cnnBDOpeCom, cnnBDOpeDoc As New SqlClient.SqlConnection
    Dim cnnBDOpeCdx, cnnBDFdo, cnnBDOpeCdxFol, cnnBDOpePorIva, cnnBDOpefolio As New SqlClient.SqlConnection
    Dim claImpTxt As New claseImporteAtexto

    Dim dapCnt As New SqlClient.SqlDataAdapter
    Dim dasCnt As New DataSet
    Dim darCnt As SqlClient.SqlDataReader
    Dim cmdCnt As New SqlClient.SqlCommand
    Dim davCnt As New DataView
    Dim strCnt As String

    Dim dapFol As New SqlClient.SqlDataAdapter
    Dim cmdFol As New SqlClient.SqlCommand
    Dim darFol As SqlClient.SqlDataReader
    Dim dasFol As New DataSet
    Dim strFol As String
    Dim dapAse As New SqlClient.SqlDataAdapter
    Dim cmdAse As New SqlClient.SqlCommand
    Dim darAse As SqlClient.SqlDataReader
    Dim dasAse As New DataSet
    Dim strAse As String
    'Para validar facturas
    Dim dapFac As New SqlClient.SqlDataAdapter
    Dim cmdFac As New SqlClient.SqlCommand
    Dim darFac As SqlClient.SqlDataReader
    Dim dasFac As New DataSet
    Dim strFac As String
    Dim davCdx As New DataView
    Dim dapCdx As New SqlClient.SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String
    Dim cmdCdx As New SqlClient.SqlCommand
    Dim darCdx As SqlClient.SqlDataReader
    Dim davCdx2 As New DataView
    Dim dapCdx2 As New SqlClient.SqlDataAdapter
    Dim dasCdx2 As New DataSet
    Dim datCdx2 As New DataTable
    Dim strCdx2 As String
    Dim cmdCdx2 As New SqlClient.SqlCommand
    Dim darCdx2 As SqlClient.SqlDataReader
    Dim davCdxFol As New DataView
    Dim dapCdxFol As New SqlClient.SqlDataAdapter
    Dim dasCdxFol As New DataSet
    Dim datCdxFol As New DataTable
    Dim strCdxFol As String
    Dim cmdCdxFol As New SqlClient.SqlCommand
    Dim darCdxFol As SqlClient.SqlDataReader
    Dim dapAlm As New SqlClient.SqlDataAdapter
    Dim cmdAlm As New SqlClient.SqlCommand
    Dim darAlm As SqlClient.SqlDataReader
    Dim dasAlm As New DataSet
    Dim strAlm As String
    'Operadores
    Dim dapOpe As New SqlClient.SqlDataAdapter
    Dim cmdOpe As New SqlClient.SqlCommand
    Dim darOpe As SqlClient.SqlDataReader
    Dim dasOpe As New DataSet
    Dim strOpe As String

    'Documentos 
    Dim dapDoc As New SqlClient.SqlDataAdapter
    Dim cmdDoc As New SqlClient.SqlCommand
    Dim darDoc As SqlClient.SqlDataReader
    Dim dasDoc As New DataSet
    Dim strDoc As String

    'compras
    Dim dapCompras As New SqlClient.SqlDataAdapter
    Dim cmdCompras As New SqlClient.SqlCommand
    Dim darCompras As SqlClient.SqlDataReader
    Dim dasCompras As New DataSet
    Dim strCompras As String

    'ciudades
    Dim dapCiudades As New SqlClient.SqlDataAdapter
    Dim darCiudades As SqlClient.SqlDataReader
    Dim cmdCiudades As New SqlClient.SqlCommand
    Dim strCiudades As String

    Dim strDatos As String
    Dim cmdDatos As New SqlClient.SqlCommand
    Dim cmdIva As New SqlClient.SqlCommand
    Dim darIva As SqlClient.SqlDataReader
    Dim dasIva As New DataSet
    Dim dapIva As New SqlClient.SqlDataAdapter
    Dim strIva As String

    'Tabla de iva
    Dim cmdPorIva As New SqlClient.SqlCommand
    Dim darPorIva As SqlClient.SqlDataReader
    Dim dasPorIva As New DataSet
    Dim dapPorIva As New SqlClient.SqlDataAdapter
    Dim strPorIva As String

    Dim dapProveedores As New SqlClient.SqlDataAdapter
    Dim cmdProveedores As New SqlClient.SqlCommand
    Dim darProveedores As SqlClient.SqlDataReader
    Dim dasProveedores As New DataSet
    Dim strProveedores As String
    Dim dapSel As New SqlClient.SqlDataAdapter
    Dim cmdSel As New SqlClient.SqlCommand
    Dim darSel As SqlClient.SqlDataReader
    Dim dasSel As New DataSet
    Dim datSel As New DataTable
    Dim davSel As New DataView
    Dim strSel As String

    Dim dapGpo As New SqlClient.SqlDataAdapter
    Dim cmdGpo As New SqlClient.SqlCommand
    Dim darGpo As SqlClient.SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim frmConAse As New frmVen_ConsultarAsesores
    Dim frmImp As New frmVen_ImpReportes
    Dim bolExisteDoc As Boolean
    ''' <summary>
    ''' Set to True whenever the editor is cleared for a new entry and to False when a grid row is
    ''' loaded into it; insert versus update is actually decided by lblCve through intCon.
    ''' </summary>
    Dim bolNuevoCdx As Boolean
    Dim bolExisteGpo As Boolean
    Dim bolError As Boolean
    Dim bolExisteAlm As Boolean
    Dim bolExisteIva As Boolean
    Dim bolExistePrv As Boolean
    Dim bolExisteIns As Boolean
    Dim bolExisteCiu As Boolean
    Dim bolExisteAse As Boolean
    Dim intMensaje As Integer
    Dim Respuesta As Object
    Dim intI As Integer
    Dim intReg As Integer
    Dim intDoc As Integer
    Dim strGrupo As String
    Dim strTemporal As String
    Dim strCiu As String
    Dim strTip As String
    Dim strMon As String
    Dim strClave As String
    Dim strClaveIns As String
    ''' <summary>
    ''' Eleven slots (0 to 10); Msg_Error fills slots 0 through 7.
    ''' </summary>
    Dim MsgErr(10) As String
    Dim strZfac As String = "ZFACTURA"
    Dim ctrlSel(10) As CheckBox
    Dim intMax As Integer = 10
    Dim strMax As String = "010"
    Dim decIva As Decimal
    Dim decPiv As Decimal
    Dim decTca As Decimal
    Dim decCan As Decimal
    Dim decUni As Decimal
    Dim decExt As Decimal
    Dim decTotSub As Decimal
    Dim decTotIva As Decimal
    Dim decTotTot As Decimal
    Dim decCto As Decimal
    Dim strTabIva As String
    Dim strTiv As String
    Dim strFechaG As String
    Dim decPorIva As Decimal
    Dim decTem As Decimal
    Dim decIvaIns As Decimal
    Dim decMin As Decimal
    Dim decMax As Decimal
    Dim decImp As Decimal
    Dim decTotDls As Decimal
    Dim decTotMn As Decimal
    Dim intCon As Integer
    Dim decPes As Decimal = 0
    Dim dr1 As DataRow
    Dim dr2 As DataRow
    Dim strCtaAlm As String
    Dim strCtaIva As String
    Dim strCtaPrv As String
    Dim strCtaPrv2 As String
    Dim strNomAlm As String
    Dim strNomIva As String
    Dim strNomPrv As String
    Dim strNomPrv2 As String
    Dim strPrm As String
    Dim strFactura As String
    Dim strFolAnt As String
    Dim strCta As String
    Dim strNom As String
    Dim strRef As String
    Dim strFec As String
    Dim strCli As String
    Dim strNomCli As String
    Dim strNomCom As String
    Dim strCon As String
    Dim decDeb As Decimal
    Dim decHab As Decimal
    Dim decDebe As Decimal
    Dim decHaber As Decimal
    Dim decDif As Decimal
    Dim decTipCam As Decimal
    Dim decImpMn As Decimal
    Dim decVta As Decimal
    Dim datFec As Date

    'Para obtener los nombres de las cuentas de contables Sp_Evalua_In
    Dim cnnBDCnt, cnnBDCnt2, cnnBDCntCdx, cnnBDCntNomCta, cnnBDCntfolio As New SqlClient.SqlConnection
    Dim cmdNomCta As New SqlClient.SqlConnection
    Dim strNomCta As String
    Dim strCtaM123 As String
    Dim strCtaContab As String
    Dim strDesc As String
    Dim strDescX As String
    Dim strCtaContabAnt As String
    Dim strCtaContabX As String
    Dim strClavePol As String
    Dim bolExisteNivInf As Boolean
    Dim bolExisteCnt As Boolean
    Dim bolExisteRegistro As Boolean
    Dim bolExisteFol As Boolean
    Dim bolExisteFac As Boolean
    Dim deccar As Decimal
    Dim decAbo As Decimal
    Dim deccarPes As Decimal
    Dim decAboPes As Decimal
    Dim decSubDls As Decimal
    Dim decSubMn As Decimal
    Dim strDes As String
    ''' <summary>
    ''' While True, txtAse_TextChanged returns at once, so clearing txtAse during initialisation
    ''' does not trigger an advisor lookup.
    ''' </summary>
    Dim Bload As Boolean = True

#End Region

#Region "Declaración de objetos para cartera"
    Dim dapCuenta As New SqlClient.SqlDataAdapter
    Dim cmdCuenta As New SqlClient.SqlCommand
    Dim darCuenta As SqlClient.SqlDataReader
    Dim strCuenta As String

    Dim dapPol As New SqlClient.SqlDataAdapter
    Dim cmdPol As New SqlClient.SqlCommand
    Dim darPol As SqlClient.SqlDataReader
    Dim strPol As String

    Dim dapNivInf As New SqlClient.SqlDataAdapter
    Dim cmdNivInf As New SqlClient.SqlCommand
    Dim darNivInf As SqlClient.SqlDataReader
    Dim strNivInf As String

    Dim strIncFolio As String = "EXEC dbo.sp_FolioOco "
    Dim cmdFolio As New SqlClient.SqlCommand
    Dim strFolio As String

    Dim intFolio As Integer
    Dim intFolioCheque As Integer
    ''' <summary>
    ''' Grid row index captured on the last click, reused after a save to put the selection back on
    ''' the edited row.
    ''' </summary>
    Dim intCRI As Integer
    Dim intAut As Integer
    Dim intJ As Integer
    Dim intMaxOpc As Integer = 2
    ''' <summary>
    ''' Three menu slots (0 to 2) that Autoriza_opcion enables or disables one at a time by intJ.
    ''' </summary>
    Dim ctrlMenu(2) As MenuItem
    Dim claRegSeg As New claseRegistraSeguridad()
#End Region

#Region " *-* Carga del formulario *-* "
    ''' <summary>
    ''' Load order matters: Bload is raised around Inicializar_Campos so that emptying txtAse does
    ''' not call Leer_Asesor, and only afterwards is the grid given its column layout by
    ''' Carga_FormatoCdx.
    ''' </summary>
    Private Sub frmVen_AltComisGen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        ' Clears the shared folio key so a value left by another form does not carry over.
        modClaveFol = ""

        Msg_Error()
        Bload = True
        Inicializar_Campos()
        Bload = False

        Carga_FormatoCdx()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        txtAse.Enabled = True
        txtAse.Focus()
    End Sub
#End Region

#Region " *-* Cierre del formulario *-* "
    Private Sub frmVen_AltComisGen_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub
#End Region

#Region " *-* Define botones de comando en barra de herramientas *-* "
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Buttons are chosen by their position in the toolbar: index 2 cancels the current
        ' advisor, index 4 prints; other indexes do nothing here.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Proceso_cancelar()
                txtAse.Focus()
            Case 4 'Imprime
                Cursor.Current = Cursors.WaitCursor
                modTit = ""
                ' Report number 21 tells the shared report window which layout to use for the
                ' commission listing.
                modRep = 21
                Try
                    ' Carga_Cdx must run first so that davCdx2 holds the advisor's rows before it
                    ' is handed to the report window.
                    Carga_Cdx()
                    mCms = "1"   '-*Indica que la siguiente ventana será invocada por el formulario
                    modDataView = davCdx2
                    frmImp.ShowDialog()
                    mCms = "0"   '-*Se restaura valor de la variable de control
                    strTipo = "R"
                    ' The security log line records the advisor, the dollar and peso totals last
                    ' computed by Calcula_total, and the description text, e.g. totals of 150 and
                    ' 2600 appear as "150.00 Dlls   2,600.00 MN".
                    strActividad = "Reporte: Comisiones. " & " " & "Asesor" & " " & txtAse.Text & " " & lblNomAse.Text.Trim & " " & Format(decTotDls, "#,##0.00") & " Dlls   " & Format(decTotMn, "#,##0.00") & " MN   " & txtDes.Text.Trim
                    Registra_seguridad()
                Catch ex As Exception
                End Try
                Cursor.Current = Cursors.Default
        End Select
    End Sub
#End Region

#Region " *-* Eventos txtCveAse *-* "
    Private Sub txtAse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAse.KeyDown
        ' Enter or Down on a non-empty key left-pads it with zeros to four characters, e.g. "12"
        ' becomes "0012"; the new text fires TextChanged, which does the lookup once the length
        ' equals MaxLength.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtAse.Text) <> 0 Then
                txtAse.Text = StrDup(4 - Len(txtAse.Text), "0") & txtAse.Text
                ErrorProv.SetError(txtAse, "")
            Else
                txtVta.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter, Tab and Escape are swallowed so the KeyDown handler alone decides navigation;
    ''' otherwise only digits and control keys reach the box.
    ''' </summary>
    Private Sub txtAse_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAse.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape) : e.Handled = True
            Case Else : If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then : Else : e.Handled = True : End If
        End Select
    End Sub
    Private Sub txtAse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAse.TextChanged
        If Bload Then : Exit Sub : End If
        ' The lookup runs only when the key is exactly MaxLength characters long, so partial
        ' typing never queries the database.
        If Len(txtAse.Text) = txtAse.MaxLength Then
            Leer_Asesor()
            ' The sale field stays disabled until a valid advisor is found.
            txtVta.Enabled = bolExisteAse
            txtVta.Focus()

            If bolExisteAse = False Then
                ErrorProv.SetError(txtAse, "No existe el asesor")
                txtAse.Focus()
            Else
                ErrorProv.SetError(txtAse, "")
                ' Locking the key once it is accepted keeps the grid, which belongs to this
                ' advisor, from being mixed with another advisor's entries; Proceso_cancelar
                ' unlocks it.
                txtAse.Enabled = False
                Exhibe_Cdx()
                txtVta.Focus()
            End If
        End If
    End Sub
#End Region

#Region " *-* Eventos txtVta *-* "
    Private Sub txtVta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVta.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' Text is converted to Decimal implicitly; anything that fails to convert,
                ' including an empty box, becomes 0 and is rejected below.
                decVta = txtVta.Text
            Catch ex As Exception
                decVta = 0
            End Try
            ' Reformats the entry as thousands-grouped with two decimals, e.g. 1234.5 is shown as
            ' "1,234.50".
            txtVta.Text = Format(decVta, "#,##0.00").ToString
            If decVta = 0 Then
                Beep()
                ErrorProv.SetError(txtVta, "Debe indicar un importe")
                txtVta.Focus()
                Exit Sub
            End If
            ' A non-zero sale amount opens the rest of the entry fields for editing.
            ActivarInactivar_Registro(True)
            txtImp.Focus()
            ErrorProv.SetError(txtVta, "")
            txtImp.Focus()
        End If
    End Sub
    Private Sub txtVta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVta.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape) : e.Handled = True
            ' Digits, control keys, the decimal point and the minus sign are accepted; the same
            ' filter is used by txtImp and txtTca.
            Case Else : If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then : Else : e.Handled = True : End If
        End Select
    End Sub
#End Region

#Region " *-* Eventos txtImp *-* "
    Private Sub txtImp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decImp = txtImp.Text
            Catch ex As Exception
                decImp = 0
            End Try
            txtImp.Text = Format(decImp, "#,##0.00").ToString
            If decImp = 0 Then
                Beep()
                ErrorProv.SetError(txtImp, "Debe indicar un importe")
                txtImp.Focus()
                Exit Sub
            End If
            ' The exchange rate is read here too so the peso figure is ready even if the user
            ' never visits txtTca.
            Try
                decTca = txtTca.Text
            Catch ex As Exception
                decTca = 1
            End Try
            ' A rate of 0 or one that cannot be converted is replaced by 1, so the peso amount
            ' then equals the dollar amount.
            If decTca = 0 Then decTca = 1
            txtTca.Text = Format(decTca, "##0.0000").ToString
            ' Peso amount is commission times rate, e.g. 100.00 at 17.5000 gives 1750.00.
            decImpMn = decImp * decTca
            ErrorProv.SetError(txtImp, "")
            txtDes.Focus()
        End If
    End Sub
    Private Sub txtImp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape) : e.Handled = True
            Case Else : If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then : Else : e.Handled = True : End If
        End Select
    End Sub
#End Region

#Region " *-* Eventos txtTca *-* "
    Private Sub txtTca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTca.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decTca = txtTca.Text
            Catch ex As Exception
                decTca = 1
            End Try
            ' Same defaulting as in txtImp_KeyDown: an unreadable or zero rate becomes 1 before
            ' the peso amount is recomputed.
            If decTca = 0 Then decTca = 1
            txtTca.Text = Format(decTca, "##0.0000").ToString
            decImpMn = decImp * decTca
            ErrorProv.SetError(txtTca, "")
            txtDes.Focus()
        End If
    End Sub
    Private Sub txtTca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTca.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape) : e.Handled = True
            Case Else : If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then : Else : e.Handled = True : End If
        End Select
    End Sub
#End Region

#Region " *-* Eventos txtDes *-* "
    Private Sub txtDes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        'Acepta el registro
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtDes.Text) = 0 Then
                Beep()
                ErrorProv.SetError(txtDes, "Debe indicar una descripción")
                txtDes.Focus()
            Else
                ErrorProv.SetError(txtDes, "")
                ' The three amounts are read again because the user may have changed a field
                ' without pressing Enter in it. ValidaCampos then checks them as the save button
                ' does.
                Try
                    decVta = txtVta.Text
                Catch ex As Exception
                    decVta = 0
                End Try
                txtVta.Text = Format(decVta, "#,##0.00").ToString
                Try
                    decImp = txtImp.Text
                Catch ex As Exception
                    decImp = 0
                End Try
                txtImp.Text = Format(decImp, "#,##0.00").ToString
                Try
                    decTca = txtTca.Text
                Catch ex As Exception
                    decTca = 1
                End Try
                txtTca.Text = Format(decTca, "##0.0000").ToString
                If ValidaCampos() = False Then : Exit Sub : End If
                Proceso_Registrar()
                ' Index 0 is not reselected here; Calcula_total already leaves the grid at row 0
                ' after the reload.
                If intCRI >= 1 Then
                    grdCdx.CurrentRowIndex = intCRI
                    grdCdx.Select(grdCdx.CurrentRowIndex)
                End If
                txtImp.Focus()
            End If
        End If
    End Sub
#End Region

#Region " *-* Eventos menu contextual asesor *-* "
    ''' <summary>
    ''' mCms is set to "1" only while the lookup dialog is open so that dialog can tell it was
    ''' called from this form.
    ''' </summary>
    Private Sub mnuConAse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConAse.Click
        mCms = "1"   '-*Indica que la siguiente ventana será invocada por el formulario
        frmConAse.ShowDialog()
        mCms = "0"   '-*Se restaura valor de la variable de control
        ' An empty modClaveAse means the user picked no advisor; otherwise placing the key in
        ' txtAse fires TextChanged, which looks the advisor up.
        If modClaveAse = "" Then
            txtAse.Focus()
        Else
            txtAse.Text = modClaveAse
            txtVta.Focus()
        End If
    End Sub
#End Region

#Region " *-* Eventos grdCdx *-* "
    ''' <summary>
    ''' Loads the clicked row of davCdx into the editor: aCon goes to lblCve as the row key, then
    ''' date, sale, commission, rate and description; each optional column is wrapped separately so
    ''' one bad value does not stop the rest.
    ''' </summary>
    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick, grdCdx.Click
        intCRI = grdCdx.CurrentRowIndex
        grdCdx.CurrentRowIndex = intCRI
        If davCdx.Count > 0 Then
            Try
                ' Putting the key in lblCve is what makes the next save an UPDATE instead of an
                ' INSERT, because Asigna_Campos reads it into intCon.
                lblCve.Text = CInt(davCdx(grdCdx.CurrentRowIndex).Item("aCon")).ToString
            Catch ex As Exception
            End Try
            dtpFec.Value = davCdx(grdCdx.CurrentRowIndex).Item("aFec")
            Try
                txtVta.Text = Format(CType(davCdx(grdCdx.CurrentRowIndex).Item("aVtaDls"), Decimal), "#,##0.00")
            Catch ex As Exception
            End Try
            Try
                txtImp.Text = Format(CType(davCdx(grdCdx.CurrentRowIndex).Item("aCmsDls"), Decimal), "#,##0.00")
            Catch ex As Exception
            End Try
            Try
                txtTca.Text = Format(CType(davCdx(grdCdx.CurrentRowIndex).Item("aTca"), Decimal), "##0.0000")
            Catch ex As Exception
            End Try
            Try
                txtDes.Text = davCdx(grdCdx.CurrentRowIndex).Item("aDes").ToString.Trim
            Catch ex As Exception
            End Try

            grdCdx.Select(grdCdx.CurrentRowIndex)
            btnBorrar.Visible = True
            btnGrabar.Visible = True
            ActivarInactivar_Registro(True)
            ' Disables the print button while a row is being edited; ActivarInactivar_Grabar acts
            ' on toolbar button 4.
            ActivarInactivar_Grabar(False)
            bolNuevoCdx = False
            txtVta.Focus()
        End If
    End Sub
#End Region

#Region " *-* Botones de Insumos *-* "
    Private Sub btnBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        ' CurrentRowIndex is -1 when the grid has no current row, in which case nothing is
        ' deleted.
        If grdCdx.CurrentRowIndex <> -1 Then
            ' Asigna_Campos turns lblCve into intCon; a blank label yields 0, so the statement
            ' becomes "... WHERE PolCms_Con = '0'".
            Asigna_Campos()
            strCdx = "DELETE PolCms WHERE PolCms_Con = " & PreparaStr(intCon)
            ' Only strDatos is executed, by Actualiza_datos2; the adapter command assignment is
            ' not run by any code in this form.
            dapPol.DeleteCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
            strDatos = strCdx
            Actualiza_datos2()
            Beep()
            ' The grid is reloaded after the delete so totals and the print button reflect the
            ' remaining rows.
            Exhibe_Cdx()
            btnBorrar.Visible = False
            btnGrabar.Visible = False
            Inicializar_RegPago()
            ActivarInactivar_Grabar(True)
            txtVta.Focus()
        End If
        ' Runs whether or not a row was deleted, so the editor is treated as a new entry
        ' afterwards.
        bolNuevoCdx = True
    End Sub
    Private Sub btnGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        If ValidaCampos() = False Then : Exit Sub : End If
        Proceso_Registrar()
        If intCRI >= 1 Then
            grdCdx.CurrentRowIndex = intCRI
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
        txtVta.Focus()
    End Sub
#End Region

#Region " *-* Proceso de grabación *-* "
    ''' <summary>
    ''' Reads sale, commission and rate back from their boxes into the form fields, reformats them,
    ''' and fails on a zero sale, a zero commission or an empty description; a zero or unreadable
    ''' rate is not an error and becomes 1. Registra_Pago relies on these fields being current.
    ''' </summary>
    Private Function ValidaCampos() As Boolean
        'Verifica Importe
        Try
            decVta = txtVta.Text
        Catch ex As Exception
            decVta = 0
        End Try
        txtVta.Text = Format(decVta, "#,##0.00").ToString
        If decVta = 0 Then
            Beep()
            ErrorProv.SetError(txtVta, "Debe indicar un importe")
            Return False
        Else
            ErrorProv.SetError(txtVta, "")
        End If
        Try
            decImp = txtImp.Text
        Catch ex As Exception
            decImp = 0
        End Try
        txtImp.Text = Format(decImp, "#,##0.00").ToString
        If decImp = 0 Then
            Beep()
            ErrorProv.SetError(txtImp, "Debe indicar un importe")
            Return False
        Else
            ErrorProv.SetError(txtImp, "")
        End If
        Try
            decTca = txtTca.Text
        Catch ex As Exception
            decTca = 1
        End Try
        If decTca = 0 Then decTca = 1
        txtTca.Text = Format(decTca, "##0.0000").ToString
        'Verifica la descripcion
        If txtDes.Text = "" Then
            Beep()
            ErrorProv.SetError(txtDes, "Debe indicar una descripción")
            Return False
        Else
            ErrorProv.SetError(txtDes, "")
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns the form to its starting state: clears every field, reloads the empty grid layout,
    ''' zeroes the totals and reopens the advisor key for typing.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_Campos()
        Carga_FormatoCdx()
        Calcula_total()
        Botones_ImprimeModifica()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        txtAse.Enabled = True
        txtAse.Focus()
    End Sub
    ''' <summary>
    ''' Saves the current entry, then clears the editor and closes its fields except txtVta, so the
    ''' next entry begins with the sale amount.
    ''' </summary>
    Private Sub Proceso_Registrar()
        Registra_Pago()
        Inicializar_RegPago()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        ActivarInactivar_Registro(False)
        ActivarInactivar_Grabar(True)
        txtVta.Enabled = True
        txtVta.Focus()
    End Sub
#End Region

#Region " *-* Registra pago *-* "
    ''' <summary>
    ''' Chooses the statement by intCon from lblCve: 0 inserts a new PolCms row, anything else
    ''' updates the row with that key; the values come from the form fields refreshed by
    ''' Asigna_Campos.
    ''' </summary>
    Private Sub Registra_Pago()
        Asigna_Campos()
        ' Guards against a zero rate reaching the database even though Asigna_Campos may have read
        ' one from the box.
        If decTca = 0 Then decTca = 1
        If intCon = 0 Then                                                                                                                                                  'Insert
            ' Positional INSERT with fourteen values; blank strings become NULL through
            ' PreparaStr, the first value is "0", and two numeric columns are stored as 0. The
            ' date is the eight-digit yyyyMMdd text from Asigna_Campos.
            strCdx = "INSERT INTO PolCms VALUES (" & PreparaStr("0") & "," & PreparaStr("") & "," & PreparaStr(strFechaG) & "," & PreparaStr(txtAse.Text) & "," & PreparaStr(lblNomAse.Text) & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr(decVta) & "," & PreparaStr(decImp) & "," & PreparaStr(0) & "," & PreparaStr(0) & "," & PreparaStr(decTca) & "," & PreparaStr(txtDes.Text) & ")"
        Else                                                                                                                                                                'Update
            ' Only date, sale, commission, rate and description are changed; advisor and other
            ' columns keep their stored values.
            strCdx = "UPDATE PolCms SET PolCms_Fec = " & PreparaStr(strFechaG) & " ,PolCms_VtaDls = " & PreparaStr(decVta) & " ,PolCms_CmsDls = " & PreparaStr(decImp) & " ,PolCms_Tca = " & PreparaStr(decTca) & " ,PolCms_Des = " & PreparaStr(txtDes.Text) & " WHERE PolCms_Con = " & PreparaStr(intCon)
        End If
        dapPol.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
        strDatos = strCdx
        Actualiza_datos2()
        Beep()
        Exhibe_Cdx()
    End Sub
    ''' <summary>
    ''' Walks every row of davCdx, adding aCmsDls to the dollar total and aCmsDls times aTca to the
    ''' peso total; a missing or bad value counts as 0 for that row. For rows 100 at 17 and 50 at 18
    ''' the totals are 150 and 1700 + 900 = 2600.
    ''' </summary>
    Private Sub Calcula_total()
        decTotDls = 0 : decTotMn = 0
        For intI = 0 To davCdx.Count - 1
            ' The grid's current row is moved through each index while summing, and each row is
            ' unselected afterwards, so the loop changes what the user sees selected.
            grdCdx.CurrentRowIndex = intI
            Try
                decSubDls = davCdx(grdCdx.CurrentRowIndex).Item("aCmsDls")
            Catch ex As Exception
                decSubDls = 0
            End Try
            Try
                decSubMn = decSubDls * CType(davCdx(grdCdx.CurrentRowIndex).Item("aTca"), Decimal)
            Catch ex As Exception
                decSubMn = 0
            End Try
            decTotDls = decTotDls + decSubDls
            decTotMn = decTotMn + decSubMn
            grdCdx.UnSelect(grdCdx.CurrentRowIndex)
        Next
        ' Leaves the grid on the first row when there is at least one; with no rows the index is
        ' left alone.
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = 0
        End If
        lblReg.Text = davCdx.Count.ToString
        ' Only the dollar total is displayed; the peso total stays in decTotMn for the print log.
        lblTotDls.Text = Format(decTotDls, "#,##0.00")
    End Sub
    ''' <summary>
    ''' Copies the editor into form fields: lblCve to intCon (0 when blank or not numeric), the
    ''' picker date to strFechaG as yyyyMMdd, and the three amounts with the same fallbacks used
    ''' elsewhere (sale and commission 0, rate 1).
    ''' </summary>
    Private Sub Asigna_Campos()
        Try
            intCon = CType(lblCve.Text, Integer)
        Catch ex As Exception
            intCon = 0
        End Try
        Try
            datFec = dtpFec.Value.Date
        Catch ex As Exception
            datFec = Today.Date
        End Try
        strFechaG = Format(datFec, "yyyyMMdd").ToString
        Try
            decVta = txtVta.Text
        Catch ex As Exception
            decVta = 0
        End Try
        Try
            decImp = txtImp.Text
        Catch ex As Exception
            decImp = 0
        End Try
        Try
            decTca = txtTca.Text
        Catch ex As Exception
            decTca = 1
        End Try
        Try
            strDesc = txtDes.Text.Trim
        Catch ex As Exception
            strDesc = ""
        End Try
    End Sub
    ''' <summary>
    ''' Runs the SQL text in strDatos against the connection from modstrcnnBDPol; an error is shown
    ''' in a message box and not passed on, so callers continue and reload the grid either way.
    ''' </summary>
    Private Sub Actualiza_datos2()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The command and connection are released in Finally so a failed statement still
            ' closes the connection.
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Pushes the pending changes of the tblCdx table in dasCdx to PolFdo through dapCdx, which
    ''' picks the insert, update or delete command by each row's state; parameters carry a source
    ''' column name so each takes its value from that column of the row. The form is reset
    ''' afterwards whether or not the update succeeded.
    ''' </summary>
    Private Sub Grabar_Fdo()
        Try
            cnnBDFdo.ConnectionString = modstrcnnBDPol
            cnnBDFdo.Open()
            Dim cmdFdo As SqlClient.SqlCommand
            Dim cmd As New SqlClient.SqlCommand("Insert PolFdo (PolFdo_Gpo,PolFdo_Ins,PolFdo_Max,PolFdo_Pes) values (@aGpo,@aFac,@aFec,@aImp,@aTca,@aDes)") 'tabla de puente
            cmd.Parameters.AddWithValue("@aGpo", txtAse.Text)
            cmd.Parameters.Add("@aFac", SqlDbType.Char, 8, "aFac")
            cmd.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmd.Parameters.Add("@aImp", SqlDbType.Decimal, 9, "aImp")
            cmd.Parameters.Add("@aTca", SqlDbType.Decimal, 9, "aTca")
            cmd.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmd.Connection = cnnBDFdo
            dapCdx.InsertCommand = cmd
            Dim cmd2 As New SqlClient.SqlCommand("Update PolFdo Set PolFdo_Gpo = " & PreparaStr(txtAse.Text) & ", PolFdo_Fac = @aFac, PolFdo_Fec = @aFec, PolFdo_Imp = @aImp, PolFdo_Tca = @aTca, PolFdo_Des = @aDes Where PolFdo_Con=@aCon")
            cmd2.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmd2.Parameters.Add("@aFac", SqlDbType.Char, 8, "aFac")
            cmd2.Parameters.Add("@aFec", SqlDbType.Date, 15, "aFec")
            cmd2.Parameters.Add("@aImp", SqlDbType.Date, 15, "aImp")
            cmd2.Parameters.Add("@aTca", SqlDbType.Decimal, 9, "aTca")
            cmd2.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmd2.Connection = cnnBDFdo
            dapCdx.UpdateCommand = cmd2
            cmdFdo = New SqlClient.SqlCommand("Delete PolFdo Where PolFdo_Con=@aCon")
            cmdFdo.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdFdo.Connection = cnnBDFdo
            dapCdx.DeleteCommand = cmdFdo
            dapCdx.Update(dasCdx, "tblCdx")
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            cnnBDFdo.Close()
            cnnBDFdo.Dispose()
        End Try
        Proceso_cancelar()
        txtAse.Focus()
    End Sub
    ''' <summary>
    ''' Same pattern as Actualiza_datos2 but against the modstrcnnBDOpe connection, and the error
    ''' text is taken from the Err object.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub
#End Region

#Region " *-* Exhibe y carga comisiones *-* "
    ''' <summary>
    ''' Loads the advisor's rows from vwCms where aTip is "0", oldest date first, binds them to the
    ''' grid through davCdx, then recomputes totals and the print button state.
    ''' </summary>
    Private Sub Exhibe_Cdx()
        Try
            cnnBDFol.ConnectionString = modstrcnnBDPol
            cnnBDFol.Open()
            strCdx = "SELECT * FROM vwCms WHERE aAge = " & PreparaStr(txtAse.Text) & " AND aTip = " & PreparaStr("0") & " ORDER BY aFec"
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDFol)
            dasCdx = New DataSet()
            dapCdx.Fill(dasCdx, "tblCdx")
            datCdx = dasCdx.Tables("tblCdx")
            ' On success the fill leaves dasCdx set, so the view and grid binding are replaced
            ' with the new rows.
            If Not (dasCdx Is Nothing) Then
                davCdx = New DataView()
                davCdx = dasCdx.Tables("tblCdx").DefaultView
                grdCdx.DataSource = davCdx
                If grdCdx.CurrentRowIndex <> -1 Then
                    grdCdx.CurrentRowIndex = 0
                    grdCdx.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
        ' Runs after the Finally, so totals and the print button are refreshed even if the query
        ' failed, using whatever davCdx then holds.
        Calcula_total()
        Botones_ImprimeModifica()
    End Sub
    ''' <summary>
    ''' Loads the advisor's rows for the report into davCdx2; unlike Exhibe_Cdx there is no aTip
    ''' filter, so the printed listing can hold rows the grid does not show.
    ''' </summary>
    Private Sub Carga_Cdx()
        Try
            cnnBDCdx.ConnectionString = modstrcnnBDPol
            cnnBDCdx.Open()
            strCdx2 = "SELECT * FROM vwCms WHERE aAge = " & PreparaStr(txtAse.Text) & " ORDER BY aFec"
            dapCdx2.SelectCommand = New SqlClient.SqlCommand(strCdx2, cnnBDCdx)
            dasCdx2 = New DataSet()
            dapCdx2.Fill(dasCdx2, "tblCdx2")
            datCdx2 = dasCdx2.Tables("tblCdx2")
            If Not (dasCdx2 Is Nothing) Then
                davCdx2 = New DataView()
                davCdx2 = dasCdx2.Tables("tblCdx2").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx2.Dispose()
            dasCdx2.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Print is enabled only when the grid holds at least one row.
    ''' </summary>
    Private Sub Botones_ImprimeModifica()
        If davCdx.Count > 0 Then
            tbaPrincipal.Buttons(4).Enabled = True
        Else
            tbaPrincipal.Buttons(4).Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Binds the grid to the vwCms rows whose aAge equals the fixed key "AAAA", giving the grid its
    ''' columns before any advisor has been chosen.
    ''' </summary>
    Private Sub Carga_FormatoCdx()
        strClave = StrDup(4, "A")
        Try
            ' Clearing first keeps earlier advisor rows from staying in tblCdx, since Fill adds to
            ' an existing table.
            dasCdx.Clear()
            cnnBDOpeCdx.ConnectionString = modstrcnnBDPol
            cnnBDOpeCdx.Open()
            strCdx = "SELECT * FROM vwCms WHERE aAge  = " & PreparaStr(strClave)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDOpeCdx)
            dapCdx.Fill(dasCdx, "tblCdx")
            davCdx = New DataView()
            davCdx = dasCdx.Tables("tblCdx").DefaultView
            grdCdx.DataSource = davCdx
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            cnnBDOpeCdx.Close()
            cnnBDOpeCdx.Dispose()
        End Try
    End Sub
#End Region

#Region " *-* Leer tablas *-* "
    ''' <summary>
    ''' Looks the advisor key up in PolAse; on a hit the second column (index 1) is shown as the
    ''' name and bolExisteAse becomes True, otherwise the name is cleared and the flag stays False,
    ''' which txtAse_TextChanged uses to accept or reject the key.
    ''' </summary>
    Private Sub Leer_Asesor()
        Try
            bolExisteAse = False
            cnnBDAse.ConnectionString = modstrcnnBDPol
            cnnBDAse.Open()
            strAse = "SELECT * FROM PolAse WHERE PolAse_Cve = " & PreparaStr(txtAse.Text)
            cmdAse = New SqlClient.SqlCommand(strAse, cnnBDAse)
            dapAse.SelectCommand = New SqlClient.SqlCommand(strAse, cnnBDAse)
            darAse = cmdAse.ExecuteReader()
            If darAse.HasRows Then
                If darAse.Read Then
                    Try
                        lblNomAse.Text = darAse.GetString(1).Trim
                    Catch ex As Exception
                        lblNomAse.Text = ""
                    End Try
                    bolExisteAse = True
                Else
                    lblNomAse.Text = ""
                End If
            Else
                lblNomAse.Text = ""
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdAse.Dispose()
            dapAse.Dispose()
            ' The reader is null when the query failed before ExecuteReader, hence the check
            ' before closing it.
            If Not darAse Is Nothing Then darAse.Close()
            cnnBDAse.Close()
            cnnBDAse.Dispose()
        End Try
    End Sub
#End Region

#Region " *-* Inicializar campos *-* "
    ''' <summary>
    ''' Clears only the entry fields; the advisor key and grid are kept so another entry can be made
    ''' for the same advisor. An empty lblCve makes the next save an insert.
    ''' </summary>
    Private Sub Inicializar_RegPago()
        lblCve.Text = ""
        dtpFec.Value = Today.Date
        txtVta.Text = ""
        txtImp.Text = ""
        txtTca.Text = ""
        txtDes.Text = ""
        btnBorrar.Visible = False
        btnGrabar.Visible = False
    End Sub
    ''' <summary>
    ''' Despite the name, this switches toolbar button 4, the print button.
    ''' </summary>
    Private Sub ActivarInactivar_Grabar(ByVal bolValor As Boolean)
        tbaPrincipal.Buttons(4).Enabled = bolValor
    End Sub
    Private Sub Inicializar_Campos()
        Inicializar_camposTxt()
        Inicializar_RegPago()
        ActivarInactivar_Registro(False)
        Inicializa_Registro()
    End Sub
    ''' <summary>
    ''' Hides the row buttons and enables printing only when davCdx already holds rows.
    ''' </summary>
    Private Sub Inicializa_Registro()
        ActivarInactivar_BotonesInsumo(False)
        If davCdx.Count > 0 Then
            ActivarInactivar_Grabar(True)
        Else
            ActivarInactivar_Grabar(False)
        End If
    End Sub
    Private Sub Inicializar_camposTxt()
        'Cdx
        lblCve.Text = ""
        ' Clearing txtAse here fires TextChanged; on load Bload keeps that from calling
        ' Leer_Asesor.
        txtAse.Text = "" : lblNomAse.Text = "" : lblReg.Text = ""
        ErrorProv.SetError(txtAse, "")
        ErrorProv.SetError(txtVta, "")
        ErrorProv.SetError(txtImp, "")
        ErrorProv.SetError(txtTca, "")
        ErrorProv.SetError(txtDes, "")
        bolNuevoCdx = True
    End Sub
    ''' <summary>
    ''' Enables or disables the date, amounts, rate and description together.
    ''' </summary>
    Private Sub ActivarInactivar_Registro(ByVal bolValor As Boolean)
        dtpFec.Enabled = bolValor
        txtVta.Enabled = bolValor
        txtImp.Enabled = bolValor
        txtTca.Enabled = bolValor
        txtDes.Enabled = bolValor
    End Sub
    Private Sub ActivarInactivar_BotonesInsumo(ByVal bolValor As Boolean)
        btnBorrar.Visible = bolValor
        btnGrabar.Visible = bolValor
    End Sub
    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Solo números"
        MsgErr(3) = "Solo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub
    ''' <summary>
    ''' Turns a value into a quoted SQL literal: blank or all-space text becomes the keyword NULL,
    ''' single quotes are doubled and the trimmed result is wrapped in quotes, e.g. "a'b " gives
    ''' 'a''b'. Numbers passed in are converted to text first.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function
#End Region

#Region " *-* Exhibe Mensajes *-* "
    ''' <summary>
    ''' intMensaje chooses the message: 1 asks to confirm a delete and keeps the answer in
    ''' Respuesta, 2 warns that the row is related; other values show nothing.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
    End Sub
#End Region

#Region " *-* Validación de privilegios *-* "
    ''' <summary>
    ''' modOpciones is a string of "1"/"0" flags read by 1-based position intAut; for "101" and
    ''' intAut 2 the flag is "0", so ctrlMenu(intJ) is disabled.
    ''' </summary>
    Private Sub Autoriza_opcion()
        If Mid(modOpciones, intAut, 1) = "1" Then
            ctrlMenu(intJ).Enabled = True
        Else
            ctrlMenu(intJ).Enabled = False
        End If
    End Sub
#End Region


End Class
