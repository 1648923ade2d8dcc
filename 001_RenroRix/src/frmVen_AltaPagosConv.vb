' Registers, edits and deletes the agreed payments (pagos convenidos) of a sales folio. The user
' types or picks a folio, and Leer_Folio confirms it in PolVta and fills the header labels.
' Exhibe_Cdx then loads the folio's rows from vwCdx into grdCdx through davCdx, and Calcula_total
' sums them. Each save or delete builds SQL text in strCdx, passes it through strDatos to
' Actualiza_datos2, and reloads the grid from the table afterwards. Whether a save inserts or
' updates depends on lblCve: empty means a new row, and a number is the PolCdx_Con of the row
' picked from the grid.
Partial Public Class frmVen_AltaPagosConv
    Inherits System.Windows.Forms.Form

    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Each connection is opened, used and disposed inside one method, and its connection string is
    ''' assigned again before every Open.
    ''' </summary>
    Dim cnnBDOpe, cnnBDFol, cnnBDFac, cnnBDPol, cnnBDCdx As New SqlClient.SqlConnection
    Dim cnnBDOpePrv, cnnBDOpeCom, cnnBDOpeDoc As New SqlClient.SqlConnection
    Dim cnnBDOpeCdx, cnnBDFdo, cnnBDOpeCdxFol As New SqlClient.SqlConnection
    Dim cnnBDOpePorIva, cnnBDOpefolio As New SqlClient.SqlConnection
    Dim claImpTxt As New claseImporteAtexto
    Dim dapCnt As New SqlClient.SqlDataAdapter
    Dim dasCnt As New DataSet
    Dim darCnt As SqlClient.SqlDataReader
    Dim cmdCnt As New SqlClient.SqlCommand
    Dim davCnt As New DataView, strCnt As String
    Dim dapFol As New SqlClient.SqlDataAdapter
    Dim cmdFol As New SqlClient.SqlCommand
    Dim darFol As SqlClient.SqlDataReader
    Dim dasFol As New DataSet
    Dim strFol As String
    Dim dapFac As New SqlClient.SqlDataAdapter
    Dim cmdFac As New SqlClient.SqlCommand
    Dim darFac As SqlClient.SqlDataReader
    Dim dasFac As New DataSet
    Dim strFac As String
    ''' <summary>
    ''' View bound to grdCdx and replaced with a fresh DefaultView by Exhibe_Cdx and
    ''' Carga_FormatoCdx; grid clicks, Calcula_total, Botones_ImprimeModifica and the print option
    ''' all read whichever view is current.
    ''' </summary>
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
    Dim dapOpe As New SqlClient.SqlDataAdapter
    Dim cmdOpe As New SqlClient.SqlCommand
    Dim darOpe As SqlClient.SqlDataReader
    Dim dasOpe As New DataSet
    Dim strOpe As String
    Dim dapDoc As New SqlClient.SqlDataAdapter
    Dim cmdDoc As New SqlClient.SqlCommand
    Dim darDoc As SqlClient.SqlDataReader
    Dim dasDoc As New DataSet
    Dim strDoc As String
    Dim dapCompras As New SqlClient.SqlDataAdapter
    Dim cmdCompras As New SqlClient.SqlCommand
    Dim darCompras As SqlClient.SqlDataReader
    Dim dasCompras As New DataSet
    Dim strCompras As String
    ' Instruccion necesaria para buscar contacto al capturar RFC del cliente
    Dim dapCiudades As New SqlClient.SqlDataAdapter
    Dim darCiudades As SqlClient.SqlDataReader
    Dim cmdCiudades As New SqlClient.SqlCommand
    Dim strCiudades As String
    Dim strDatos As String
    Dim cmdDatos As New SqlClient.SqlCommand
    ' Instruccion necesaria para calcular el iva
    Dim cmdIva As New SqlClient.SqlCommand
    Dim darIva As SqlClient.SqlDataReader
    Dim dasIva As New DataSet
    Dim dapIva As New SqlClient.SqlDataAdapter
    Dim strIva As String
    'agregado
    Dim cmdPorIva As New SqlClient.SqlCommand
    Dim darPorIva As SqlClient.SqlDataReader
    Dim dasPorIva As New DataSet
    Dim dapPorIva As New SqlClient.SqlDataAdapter
    Dim strPorIva As String
    'end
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
    ''' <summary>
    ''' Kept as a field so every folio lookup reuses one dialog instance; after it closes,
    ''' cmsConFol_Click reads the chosen folio from modClaveFol.
    ''' </summary>
    Dim frmConFol As New frmVen_ConsultarFol
    Dim frmImp As New frmVen_ImpReportes        ' Forma el reporte de impresion

    Dim bolExisteDoc As Boolean
    Dim bolNuevoCdx As Boolean
    Dim bolExisteGpo As Boolean
    Dim bolError As Boolean
    Dim bolExisteAlm As Boolean
    Dim bolExisteIva As Boolean
    Dim bolExistePrv As Boolean
    Dim bolExisteIns As Boolean
    Dim bolExisteCiu As Boolean
    ' Manejador de mensasjes
    Dim intMensaje As Integer
    Dim Respuesta As Object
    ' Varaible contador:
    Dim intI, intReg, intDoc As Integer
    Dim strGrupo, strTemporal, strCiu As String
    Dim strTip, strMon As String
    Dim strClave, strClaveIns As String

    ''' <summary>
    ''' Eleven slots, indexes 0 to 10; Msg_Error fills slots 0 to 7.
    ''' </summary>
    Dim MsgErr(10) As String

    ' Declara clave de proveedor interno
    Dim strZfac As String = "ZFACTURA"

    ' Declara vector de contyrol de iva
    Dim ctrlSel(10) As CheckBox
    Dim intMax As Integer = 10
    Dim strMax As String = "010"

    'Declara variables con calculos
    Dim decIva, decPiv, decTca, decCan, decUni, decExt, decTotSub As Decimal
    Dim decTotIva, decTotTot, decCto, decTem As Decimal
    ''' <summary>
    ''' strFechaG holds the chosen date as yyyyMMdd text, set by Asigna_Campos and written into the
    ''' payment's date columns.
    ''' </summary>
    Dim strTabIva, strTiv, strFechaG As String
    Dim decPorIva, decIvaIns, decMin, decMax, decImp As Decimal
    ''' <summary>
    ''' Calcula_total fills decTotDls from the aCar column and resets decTotMn to zero; both go into
    ''' the print log text.
    ''' </summary>
    Dim decTotDls, decTotMn As Decimal
    ''' <summary>
    ''' Key of the payment being edited, taken from lblCve; 0 makes the next save an INSERT instead
    ''' of an UPDATE.
    ''' </summary>
    Dim intCon As Integer
    Dim decPes As Decimal = 0

    Dim dr1, dr2 As DataRow
    'Declara variables de cuentasd de Almacen
    Dim strCtaAlm, strCtaIva, strCtaPrv, strCtaPrv2 As String
    Dim strNomAlm, strNomIva, strNomPrv, strNomPrv2 As String

    Dim strPrm, strFactura, strFolAnt As String
    Dim strCta, strNom, strRef, strFec, strCli As String
    Dim strNomCli, strNomCom, strCon As String
    Dim decDeb, decHab, decDebe, decHaber, decDif, decTipCam, decImpMn As Decimal
    Dim datFec As Date

    ' Contabilidad 22 noviembre 2010
    Dim cnnBDCnt, cnnBDCnt2 As New SqlClient.SqlConnection
    Dim cnnBDCntCdx As New SqlClient.SqlConnection
    Dim cnnBDCntNomCta As New SqlClient.SqlConnection
    Dim cnnBDCntfolio As New SqlClient.SqlConnection
    Dim cmdNomCta As New SqlClient.SqlConnection
    Dim strNomCta, strCtaM123, strCtaContab, strDesc, strDescX, strCtaContabAnt As String
    Dim strCtaContabX As String
    ' Instruccion necesaria para buscar cuenta contable
    Dim dapCuenta As New SqlClient.SqlDataAdapter
    Dim cmdCuenta As New SqlClient.SqlCommand
    Dim darCuenta As SqlClient.SqlDataReader
    Dim strCuenta As String
    ' Instruccion necesaria para buscar poliza contable
    Dim dapPol As New SqlClient.SqlDataAdapter
    Dim cmdPol As New SqlClient.SqlCommand
    Dim darPol As SqlClient.SqlDataReader
    Dim strPol As String
    Dim strClavePol As String
    Dim bolExisteNivInf As Boolean
    Dim bolExisteCnt As Boolean
    Dim bolExisteRegistro As Boolean
    Dim bolExisteFol As Boolean
    Dim bolExisteFac As Boolean

    Dim deccar, decAbo, deccarPes, decAboPes As Decimal

    ' Agregado 23 noviembre 2010
    Dim decSubDls, decSubMn As Decimal

    Dim strDes As String
    ' Declara la instrruccion necesaria para buscar el numero de nivel inferior
    Dim dapNivInf As New SqlClient.SqlDataAdapter
    Dim cmdNivInf As New SqlClient.SqlCommand
    Dim darNivInf As SqlClient.SqlDataReader
    Dim strNivInf As String
    ' folios
    Dim strIncFolio As String = "EXEC dbo.sp_FolioOco "
    Dim cmdFolio As New SqlClient.SqlCommand
    Dim strFolio As String
    Dim intFolio As Integer, intFolioCheque As Integer
    ''' <summary>
    ''' Grid row last clicked; the save paths reselect it afterwards only when it is 1 or more.
    ''' </summary>
    Dim intCRI As Integer

    ' Variables auxiliares
    Dim intAut As Integer, intJ As Integer, intMaxOpc As Integer = 2
    'arreglo para la autorizacion de objeto
    Dim ctrlMenu(intMaxOpc) As MenuItem
    'Declara la librearia de registro de eventos
    Dim claRegSeg As New claseRegistraSeguridad

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Order matters: modClaveFol is cleared so an old lookup result is not reused, Msg_Error fills
    ''' the messages, Inicializar_Campos clears the screen, and Carga_FormatoCdx then binds grdCdx
    ''' to the vwCdx column layout before any folio is entered.
    ''' </summary>
    Private Sub frmVen_AltaPagosConv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Manda a traer el logotipo de la empresa 
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo

        ' Inicializa la clave de folio consultada
        modClaveFol = ""
        ' Inicaliza necesidades para tratar errores
        Msg_Error()
        ' Inicializa el area de captura
        Inicializar_Campos()

        ' Inicializa e_insumos
        Carga_FormatoCdx()

        ' The edit buttons stay hidden until a grid row is clicked, and only the folio box starts
        ' enabled.
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        txtFol.Enabled = True
        txtFol.Focus()

    End Sub

    Private Sub frmVen_AltaPagosConv_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub

    ''' <summary>
    ''' Only toolbar indexes 2 (cancel) and 4 (print) do anything; every other button falls through
    ''' the Select.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' asigna mensaje
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                ' cancelar
                Proceso_cancelar()
                txtFol.Focus()
            Case 4
                ' imprimir
                Cursor.Current = Cursors.WaitCursor
                modRep = 20
                ' Any exception from the report or the log call is swallowed, and the cursor is
                ' restored either way.
                Try
                    ' The report form receives the current payments view, so it prints exactly the
                    ' rows the grid shows for the folio.
                    modDataView = davCdx
                    frmImp.ShowDialog()
                    strTipo = "R"
                    ' The log text is the folio, a carriage return, both totals with two decimals
                    ' and the client name; a total of 350.5, for example, appears as "350.50
                    ' Dlls".
                    strActividad = "Reporte: Pagos Convenidos.  Folio " & txtFol.Text & Chr(13) & Format(decTotDls, "#,##0.00") & " Dlls   " & Format(decTotMn, "#,##0.00") & " MN   " & lblNomCli.Text.Trim
                    Registra_seguridad()

                Catch ex As Exception
                End Try
                Cursor.Current = Cursors.Default

        End Select
    End Sub

    ''' <summary>
    ''' The lookup fires only when the text length reaches txtFol.MaxLength. That can happen through
    ''' typing, through the zero padding in txtFol_KeyDown, or when cmsConFol_Click assigns a folio.
    ''' </summary>
    Private Sub txtFol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFol.TextChanged
        'obtiene los datos del folio con el que crear el cargo 
        If Len(txtFol.Text) = txtFol.MaxLength Then
            ' Leer_Folio sets bolExisteFol, which decides both whether txtImp is enabled and which
            ' branch runs below.
            Leer_Folio()
            txtImp.Enabled = bolExisteFol
            txtImp.Focus()
            ' Only an existing folio opens the amount box, locks txtFol and loads its payments.
            If Not bolExisteFol Then
                ErrorProv.SetError(txtFol, "No existe el folio")
                txtFol.Focus()
            Else
                ErrorProv.SetError(txtFol, "")
                txtFol.Enabled = False
                Exhibe_Cdx()
                txtImp.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter or Down left-pads the folio with zeros to eight characters, so "123" becomes
    ''' "00000123". When MaxLength is eight, that assignment triggers the lookup in
    ''' txtFol_TextChanged. An empty box only moves focus to txtImp.
    ''' </summary>
    Private Sub txtFol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFol.KeyDown
        ' Teclas de control
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtFol.Text) <> 0 Then
                txtFol.Text = StrDup(8 - Len(txtFol.Text), "0") & txtFol.Text
            Else
                txtImp.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter, Tab and Esc are swallowed. Digits and other control keys such as Backspace pass
    ''' through, and every other character is rejected.
    ''' </summary>
    Private Sub txtFol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFol.KeyPress
        ' Teclas aceptadas por el sistema
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter or Down parses and reformats the amount. Text that CDec cannot convert counts as zero
    ''' and is rejected; any other value enables the date, amount and description fields and moves
    ''' focus on to the description.
    ''' </summary>
    Private Sub txtImp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decImp = CDec(txtImp.Text)
            Catch ex As Exception
                decImp = 0
            End Try
            txtImp.Text = Format(decImp, "#,##0.00").ToString
            If decImp = 0 Then
                Beep()
                ErrorProv.SetError(txtImp, "Debe indicar un importe")
                txtImp.Focus()
            Else
                ErrorProv.SetError(txtImp, "")
                ActivarInactivar_Registro(True)
                txtDes.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys, "." and "-", so negative amounts can be typed; later checks
    ''' reject only zero. Pasted text is not filtered here, which is why every reader of txtImp
    ''' wraps CDec in a Try.
    ''' </summary>
    Private Sub txtImp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        ' Teclas aceptadas por el sistema
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter or Down on the description is the keyboard path to saving. It requires non-empty text,
    ''' normalises the amount, validates and calls Proceso_Registrar, the same sequence as
    ''' btnGrabar_Click.
    ''' </summary>
    Private Sub txtDes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtDes.Text) = 0 Then
                Beep()
                ErrorProv.SetError(txtDes, "Debe indicar una descripción")
                txtDes.Focus()
            Else
                ErrorProv.SetError(txtDes, "")
                Try
                    decImp = CDec(txtImp.Text)
                Catch ex As Exception
                    decImp = 0
                End Try
                txtImp.Text = Format(decImp, "#,##0.00").ToString
                If ValidaCampos() = False Then Exit Sub
                Proceso_Registrar()
                ' Row 0 is not reselected here because Calcula_total, run by Exhibe_Cdx after the
                ' save, already leaves row 0 current.
                If intCRI >= 1 Then
                    grdCdx.CurrentRowIndex = intCRI
                    grdCdx.Select(grdCdx.CurrentRowIndex)
                End If
                txtImp.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the folio lookup modally, and an empty modClaveFol means nothing was chosen. Assigning
    ''' the folio to txtFol fires txtFol_TextChanged, which runs the lookup when the length matches
    ''' MaxLength.
    ''' </summary>
    Private Sub cmsConFol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsConFol.Click
        frmConFol.ShowDialog()
        If modClaveFol = "" Then
            txtFol.Focus()
        Else
            txtFol.Text = modClaveFol
            txtImp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Handles both click and double click by copying the clicked row of davCdx into the edit
    ''' fields so it can be changed or deleted. lblCve receives aCon, which turns the next save into
    ''' an UPDATE of that row.
    ''' </summary>
    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick, grdCdx.Click
        ' Asigna insumo
        intCRI = grdCdx.CurrentRowIndex
        grdCdx.CurrentRowIndex = intCRI
        ' With an empty view nothing is copied, and the edit buttons keep their current state.
        If davCdx.Count > 0 Then
            lblCve.Text = CInt(davCdx.Item(grdCdx.CurrentRowIndex)("aCon")).ToString
            dtpFec.Value = CDate(davCdx.Item(grdCdx.CurrentRowIndex)("aFecVen"))
            txtImp.Text = Format(CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aCar")), "#,##0.00")
            txtDes.Text = davCdx.Item(grdCdx.CurrentRowIndex)("aDes").ToString.Trim
            grdCdx.Select(grdCdx.CurrentRowIndex)
            btnBorrar.Visible = True
            btnGrabar.Visible = True
            ActivarInactivar_Registro(True)
            ' The print option is disabled while a row is being edited and is re-enabled by the
            ' save or delete paths.
            ActivarInactivar_Grabar(False)
            bolNuevoCdx = False
            txtImp.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the payment whose key is in lblCve. Asigna_Campos has to run first because it
    ''' converts lblCve into intCon; an empty lblCve gives intCon 0, and the DELETE then targets
    ''' PolCdx_Con = '0'.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        ' Borra el pago
        If grdCdx.CurrentRowIndex <> -1 Then
            Asigna_Campos()
            strCdx = "DELETE PolCdx WHERE PolCdx_Con = " & PreparaStr(intCon)
            dapPol.DeleteCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
            strDatos = strCdx
            ' Actualiza_datos2 executes strDatos. If it fails, it shows the message and the grid
            ' below is still reloaded.
            Actualiza_datos2()
            Beep()
            Exhibe_Cdx()
            btnBorrar.Visible = False
            btnGrabar.Visible = False
            Inicializar_RegPago()
            ActivarInactivar_Grabar(True)
            txtImp.Focus()
        End If
        ' Set whether or not a row was selected.
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Mouse path to saving, with the same validation and row reselection as the Enter key in
    ''' txtDes.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        ' Registra el pago
        If ValidaCampos() = False Then
            Exit Sub
        End If
        Proceso_Registrar()
        If intCRI >= 1 Then
            grdCdx.CurrentRowIndex = intCRI
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
        txtImp.Focus()
    End Sub

    ''' <summary>
    ''' Returns False at the first failing check and marks that field through ErrorProv. It also
    ''' rewrites txtImp in "#,##0.00" form, so "1234.5" becomes "1,234.50". A description of only
    ''' spaces passes here; Asigna_Campos later trims it to empty, and PreparaStr stores that as
    ''' NULL.
    ''' </summary>
    Private Function ValidaCampos() As Boolean
        Try
            decImp = CDec(txtImp.Text)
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
    ''' Returns the form to its start state: cleared fields, the empty grid layout, and the folio
    ''' box enabled for a new folio.
    ''' </summary>
    Private Sub Proceso_cancelar()
        ' Cancela la alta
        Inicializar_Campos()
        Carga_FormatoCdx()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        txtFol.Enabled = True
        txtFol.Focus()
    End Sub
    ''' <summary>
    ''' Saves, clears the edit fields, hides the edit buttons and disables the entry fields. It then
    ''' re-enables only txtImp so another payment can be started, and re-enables print.
    ''' </summary>
    Private Sub Proceso_Registrar()
        ' Registra 
        Registra_Pago()
        Inicializar_RegPago()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        ActivarInactivar_Registro(False)
        ActivarInactivar_Grabar(True)
        txtImp.Enabled = True
        txtImp.Focus()
    End Sub
    ''' <summary>
    ''' Asigna_Campos supplies intCon, strFechaG, decImp and strDesc. When intCon is 0, a positional
    ''' INSERT of thirteen values is built, so the value order must match the PolCdx column order;
    ''' otherwise an UPDATE rewrites the dates, amount and description of that PolCdx_Con row. Both
    ''' paths end with Exhibe_Cdx, so the grid and totals reload.
    ''' </summary>
    Private Sub Registra_Pago()
        ' Registra el pago convenido, insertando o modificando
        Asigna_Campos()
        If intCon = 0 Then
            ' The chosen date is written twice as yyyyMMdd and once more, last, as a short date
            ' string. The sixth value, "0", equals the aTip value that Exhibe_Cdx filters on.
            ' Numbers reach PreparaStr as text, so 0 becomes '0' and an amount of 1234.5 becomes
            ' '1234.5'.
            strCdx = "INSERT INTO PolCdx VALUES (" & _
                        PreparaStr(txtFol.Text) & "," & _
                        PreparaStr(strFechaG) & "," & _
                        PreparaStr(decImp) & "," & _
                        PreparaStr(0) & "," & _
                          PreparaStr(strDesc) & "," & _
                         PreparaStr("0") & "," & _
                        PreparaStr(0) & "," & _
                        PreparaStr(deccarPes) & "," & _
                        PreparaStr(0) & "," & _
                        PreparaStr(0) & "," & _
                        PreparaStr(strFechaG) & "," & _
                        PreparaStr("") & "," & _
                        PreparaStr(dtpFec.Value.ToShortDateString) & ")"
        Else
            ' The UPDATE leaves the folio untouched, so an edited payment stays under the same
            ' folio.
            strCdx = "UPDATE PolCdx SET " & _
                            "PolCdx_FecVen = " & PreparaStr(strFechaG) & " ," & _
                             "PolCdx_Car = " & PreparaStr(decImp) & " ," & _
                              "PolCdx_Des = " & PreparaStr(strDesc) & " ," & _
                             "PolCdx_FecPag = " & PreparaStr(strFechaG) & " ," & _
                             "PolCdx_FecVen2 = " & PreparaStr(dtpFec.Value.ToShortDateString) & _
                            " WHERE PolCdx_Con = " & PreparaStr(intCon)
        End If
        dapPol.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
        strDatos = strCdx
        Actualiza_datos2()
        Beep()
        Exhibe_Cdx()
    End Sub

    ''' <summary>
    ''' Walks every row of davCdx by moving the grid's current row and adds up aCar, counting any
    ''' value that does not convert as zero. Rows of 100 and 250.5, for example, give lblReg "2" and
    ''' lblTotDls "350.50". Row 0 is made current again afterwards when rows exist.
    ''' </summary>
    Private Sub Calcula_total()
        ' Calcula el total de los pagos
        decTotDls = 0.0
        decTotMn = 0.0
        For intI = 0 To davCdx.Count - 1
            grdCdx.CurrentRowIndex = intI
            Try
                decSubDls = CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aCar"))
            Catch ex As Exception
                decSubDls = 0.0
            End Try
            decTotDls = decTotDls + decSubDls
            grdCdx.UnSelect(grdCdx.CurrentRowIndex)
        Next
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = 0
        End If
        lblReg.Text = davCdx.Count.ToString
        lblTotDls.Text = Format(decTotDls, "#,##0.00")
    End Sub

    ''' <summary>
    ''' Copies the edit fields into the working variables used by Registra_Pago and the delete. Each
    ''' conversion has a fallback: an empty or non-numeric lblCve gives intCon 0, an unreadable date
    ''' gives today, and a bad amount gives 0.
    ''' </summary>
    Private Sub Asigna_Campos()
        Try
            intCon = CInt(lblCve.Text)
        Catch ex As Exception
            intCon = 0
        End Try
        Try
            datFec = CDate(dtpFec.Value.Date)
        Catch ex As Exception
            datFec = Today.Date
        End Try
        ' yyyyMMdd produces eight digits, year, month, day, whatever the machine's date format.
        strFechaG = Format(datFec, "yyyyMMdd").ToString
        Try
            decImp = CDec(txtImp.Text)
        Catch ex As Exception
            decImp = 0
        End Try
        Try
            strDesc = txtDes.Text.Trim
        Catch ex As Exception
            strDesc = ""
        End Try
    End Sub

    ''' <summary>
    ''' Runs the SQL text in strDatos against the modstrcnnBDPol database. Errors are shown rather
    ''' than rethrown, so callers carry on and reload the grid. The Finally block disposes the
    ''' command and closes and disposes the connection, which is why the connection string is set
    ''' again on every call.
    ''' </summary>
    Private Sub Actualiza_datos2()
        ' Registra las modificaciones a la tabla de pagos
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as Actualiza_datos2, but against the modstrcnnBDOpe database; its error text is
    ''' built from Err.Number and Err.Description.
    ''' </summary>
    Private Sub Actualiza_datos()
        ' Registra las modificaciones a la tabla proveedores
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
    ''' <summary>
    ''' Loads the current folio's rows whose aTip is '0' into a new DataSet and binds its
    ''' DefaultView to grdCdx through davCdx. If loading fails, the message is shown and davCdx
    ''' keeps its previous view.
    ''' </summary>
    Private Sub Exhibe_Cdx()
        ' Exhibe los pagos del folio
        Try
            cnnBDFol.ConnectionString = modstrcnnBDPol
            cnnBDFol.Open()
            strCdx = "SELECT * FROM vwCdx WHERE aFol = " & PreparaStr(txtFol.Text) & " AND aTip = " & PreparaStr("0")
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDFol)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tblCdx")
            datCdx = dasCdx.Tables("tblCdx")
            If Not dasCdx Is Nothing Then
                'de dataview a data table
                davCdx = New DataView
                davCdx = dasCdx.Tables("tblCdx").DefaultView
                grdCdx.DataSource = davCdx
                If grdCdx.CurrentRowIndex <> -1 Then
                    grdCdx.CurrentRowIndex = 0
                    grdCdx.Select(0)
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
        ' Calcula total
        Calcula_total()
        ' These calls run after the Finally even when loading failed, so totals and the print
        ' option follow whichever view davCdx holds.
        Botones_ImprimeModifica()
    End Sub

    ''' <summary>
    ''' Print is available only when the folio has at least one payment.
    ''' </summary>
    Private Sub Botones_ImprimeModifica()
        If davCdx.Count > 0 Then
            tbaPrincipal.Buttons(4).Enabled = True
        Else
            tbaPrincipal.Buttons(4).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Binds grdCdx to vwCdx filtered on folio "AAAAAAAA", a key the digits-only folio box cannot
    ''' produce, so the grid shows the view's columns before any folio is chosen. dasCdx is cleared
    ''' first so Fill does not add to rows left in tblCdx.
    ''' </summary>
    Private Sub Carga_FormatoCdx()
        ' Carga el formato vacio de pagos
        strClave = StrDup(8, "A")
        Try
            dasCdx.Clear()
            cnnBDOpeCdx.ConnectionString = modstrcnnBDPol
            cnnBDOpeCdx.Open()

            strCdx = "SELECT * FROM vwCdx WHERE aFol  = " & PreparaStr(strClave)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDOpeCdx)

            dapCdx.Fill(dasCdx, "tblCdx")
            davCdx = New DataView
            davCdx = dasCdx.Tables("tblCdx").DefaultView
            grdCdx.DataSource = davCdx
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            dapCdx.Dispose()
            cnnBDOpeCdx.Close()
            cnnBDOpeCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the folio in PolVta and copies header fields by column ordinal: column 1 as a date
    ''' into lblFec, and columns 2 to 5 and 33 as strings into lblCli, lblNomCli, lblNomCom,
    ''' lblNomCiu and lblPre. Each read has its own Try, so a NULL or wrongly typed column blanks
    ''' only that label. bolExisteFol becomes true only after a row is actually read, and every
    ''' other outcome clears all the labels.
    ''' </summary>
    Private Sub Leer_Folio()
        Try
            ' Leer factura
            bolExisteIns = False
            bolExisteFol = False
            cnnBDFol.ConnectionString = modstrcnnBDPol
            cnnBDFol.Open()
            strFol = "SELECT * FROM PolVta WHERE PolVta_Fol = " & PreparaStr(txtFol.Text)
            cmdFol = New SqlClient.SqlCommand(strFol, cnnBDFol)
            dapFol.SelectCommand = New SqlClient.SqlCommand(strFol, cnnBDFol)
            darFol = cmdFol.ExecuteReader

            If darFol.HasRows = True Then
                If darFol.Read Then
                    Try
                        lblFec.Text = darFol.GetDateTime(1).ToShortDateString
                    Catch ex As Exception
                        lblFec.Text = ""
                    End Try
                    Try
                        lblCli.Text = darFol.GetString(2).Trim
                    Catch ex As Exception
                        lblCli.Text = ""
                    End Try
                    Try
                        lblNomCli.Text = darFol.GetString(3).Trim
                    Catch ex As Exception
                        lblNomCli.Text = ""
                    End Try
                    Try
                        lblNomCom.Text = darFol.GetString(4).Trim
                    Catch ex As Exception
                        lblNomCom.Text = ""
                    End Try
                    Try
                        lblNomCiu.Text = darFol.GetString(5).Trim
                    Catch ex As Exception
                        lblNomCiu.Text = ""
                    End Try
                    Try
                        lblPre.Text = darFol.GetString(33).Trim
                    Catch ex As Exception
                        lblPre.Text = ""
                    End Try
                    bolExisteFol = True
                Else
                    lblFec.Text = ""
                    lblCli.Text = ""
                    lblNomCli.Text = ""
                    lblNomCom.Text = ""
                    lblNomCiu.Text = ""
                    lblPre.Text = ""
                End If
            Else
                lblFec.Text = ""
                lblCli.Text = ""
                lblNomCli.Text = ""
                lblNomCom.Text = ""
                lblNomCiu.Text = ""
                lblPre.Text = ""
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdFol.Dispose()
            dapFol.Dispose()
            ' The reader is closed before the connection, and it can be Nothing when the query
            ' never ran.
            If darFol IsNot Nothing Then darFol.Close()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the edit fields and resets the date to today; the empty lblCve makes the next save an
    ''' INSERT.
    ''' </summary>
    Private Sub Inicializar_RegPago()
        lblCve.Text = ""
        dtpFec.Value = Today.Date
        txtImp.Text = ""
        txtDes.Text = ""
        btnBorrar.Visible = False
        btnGrabar.Visible = False
    End Sub

    ''' <summary>
    ''' Toolbar index 4 is the button that tbaPrincipal_ButtonClick treats as print.
    ''' </summary>
    Private Sub ActivarInactivar_Grabar(ByVal bolValor As Boolean)
        ' Activa o inactiva la alternativa de imprimir
        tbaPrincipal.Buttons(4).Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Clears the header and entry fields, disables entry, hides the edit buttons, and sets the
    ''' print option from the rows currently in davCdx.
    ''' </summary>
    Private Sub Inicializar_Campos()
        ' Inicializa los campos 
        Inicializar_camposTxt()
        ' Activa o inactiva las alternativas de agregar o modificar
        Inicializar_RegPago()
        ActivarInactivar_Registro(False)
        Inicializa_Registro()
    End Sub

    Private Sub Inicializa_Registro()
        ' Activa o inactiva las alternativas de agregar o modificar
        ActivarInactivar_BotonesInsumo(False)
        If davCdx.Count > 0 Then
            ActivarInactivar_Grabar(True)
        Else
            ActivarInactivar_Grabar(False)
        End If
    End Sub

    ''' <summary>
    ''' intCon is reset together with lblCve so that no old key reaches a later save or delete.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        intCon = 0
        lblCve.Text = ""
        txtFol.Text = ""
        lblFec.Text = ""
        lblCli.Text = ""
        lblNomCli.Text = ""
        lblNomCom.Text = ""
        lblNomCiu.Text = ""
        lblPre.Text = ""
        lblReg.Text = ""

        ErrorProv.SetError(txtFol, "")
        ErrorProv.SetError(txtImp, "")
        ErrorProv.SetError(txtDes, "")
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Enables or disables the date, amount and description entries together.
    ''' </summary>
    Private Sub ActivarInactivar_Registro(ByVal bolValor As Boolean)
        ' Activa o inactiva los campos para agregar o modificar
        dtpFec.Enabled = bolValor
        txtImp.Enabled = bolValor
        txtDes.Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Shows or hides the delete and save buttons together.
    ''' </summary>
    Private Sub ActivarInactivar_BotonesInsumo(ByVal bolValor As Boolean)
        btnBorrar.Visible = bolValor
        btnGrabar.Visible = bolValor
    End Sub

    ''' <summary>
    ''' Fills MsgErr slots 0 to 7; slots 8 to 10 stay Nothing.
    ''' </summary>
    Private Sub Msg_Error()
        ' Asigna textos a vector de mensajes de error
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
    ''' Builds a SQL literal. Blank or whitespace-only text becomes an unquoted NULL; any other text
    ''' has its single quotes doubled, is trimmed and is wrapped in quotes, so "ab'c " gives
    ''' 'ab''c'. Numbers and dates passed in are converted to text first.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        ' Convierte el valor para ser almacenado el SQL
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" + strValor.Trim + "'"
        End If
    End Function

    Private Sub Exhibe_mensaje()
        ' Manejo de mensajes
        Select Case intMensaje
            Case 1
                ' Respuesta keeps the Yes/No result for the caller to inspect, while message 2
                ' only informs.
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", _
                                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!",
                           MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
    End Sub

    ''' <summary>
    ''' intAut and intJ must be set before the call. If the character at position intAut of
    ''' modOpciones is "1", the menu item is enabled; any other character disables it.
    ''' </summary>
    Private Sub Autoriza_opcion()
        ' Autoriza menus
        If Mid(modOpciones, intAut, 1) = "1" Then
            ctrlMenu(intJ).Enabled = True
        Else
            ctrlMenu(intJ).Enabled = False
        End If
    End Sub

End Class
