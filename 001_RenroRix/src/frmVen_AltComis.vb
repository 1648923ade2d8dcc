Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Windows.Forms
Public Class frmVen_AltComis
    Inherits System.Windows.Forms.Form

    Dim claExhibeLogo As New claseExhibeLogo
    Dim cnnBDOpe As New SqlClient.SqlConnection
    Dim cnnBDFol As New SqlClient.SqlConnection
    Dim cnnBDAse As New SqlClient.SqlConnection
    Dim cnnBDFac As New SqlClient.SqlConnection
    Dim cnnBDPol As New SqlClient.SqlConnection
    Dim cnnBDCdx As New SqlClient.SqlConnection
    Dim cnnBDOpePrv As New SqlClient.SqlConnection
    Dim cnnBDOpeCom As New SqlClient.SqlConnection
    Dim cnnBDOpeDoc As New SqlClient.SqlConnection
    Dim cnnBDOpeCdx As New SqlClient.SqlConnection
    Dim cnnBDFdo As New SqlClient.SqlConnection
    Dim cnnBDOpeCdxFol As New SqlClient.SqlConnection
    Dim cnnBDOpePorIva As New SqlClient.SqlConnection
    Dim cnnBDOpefolio As New SqlClient.SqlConnection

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
    Dim intI As Integer, intReg As Integer, intDoc As Integer
    Dim strGrupo As String
    Dim strTemporal As String
    Dim strCiu As String
    Dim strTip As String
    Dim strMon As String
    Dim strClave As String
    Dim strClaveIns As String
    Dim MsgErr(10) As String
    Dim strZfac As String = "ZFACTURA"
    Dim ctrlSel(10) As CheckBox
    Dim intMax As Integer = 10       'Dimensión máxima
    Dim strMax As String = "010"       'Dimensión máxima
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
    Dim dr1, dr2 As DataRow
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
    Dim datFec As Date
    Dim cnnBDCnt As New SqlClient.SqlConnection
    Dim cnnBDCnt2 As New SqlClient.SqlConnection
    Dim cnnBDCntCdx As New SqlClient.SqlConnection
    Dim cnnBDCntNomCta As New SqlClient.SqlConnection
    Dim cnnBDCntfolio As New SqlClient.SqlConnection
    Dim cmdNomCta As New SqlClient.SqlConnection
    Dim strNomCta As String
    Dim strCtaM123 As String
    Dim strCtaContab As String
    Dim strDesc As String, strDescX As String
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
    Dim Bload As Boolean = True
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
    Dim intCRI As Integer
    Dim intAut As Integer
    Dim intJ As Integer
    Dim intMaxOpc As Integer = 2
    Dim ctrlMenu(2) As System.Windows.Forms.MenuItem
    Dim claRegSeg As New claseRegistraSeguridad

    ''' <summary>
    ''' Inicializa las variables globales que requiere el formulario
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub frmVen_AltComis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        modClaveFol = ""
        ' Fills the MsgErr texts before any field is reset.
        Call Msg_Error()
        Bload = True
        Call Inicializar_Campos()
        Bload = False
        ' Runs after the reset so the grid is bound to its column layout before an advisor is
        ' chosen.
        Call Carga_FormatoCdx()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        txtAse.Enabled = True
        txtAse.Focus()
    End Sub

    Private Sub frmVen_AltComis_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' The index counts separators too. The buttons are separator, separator, Cancelar,
        ' separator, Imprimir, so 2 is Cancelar and 4 is Imprimir.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Call Proceso_cancelar()
                txtAse.Focus()
            Case 4
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                modTit = "" : modRep = 21
                ' Errors while preparing or showing the report are ignored, and the cursor is
                ' restored afterwards either way.
                Try
                    Call Carga_Cdx()
                    ' mCms is "1" only while a modal dialog from this form is open and goes back
                    ' to "0" when it closes. mnuConAse_Click follows the same pattern.
                    mCms = "1"
                    ' davCdx2 is the unfiltered view that Carga_Cdx has just loaded.
                    modDataView = davCdx2
                    frmImp.ShowDialog()
                    mCms = "0"
                    strTipo = "R"
                    ' The logged totals are the grid totals, which cover type '1' rows only, not
                    ' every row in the printed report.
                    strActividad = "Reporte: " & "Comisiones.  Asesor " & txtAse.Text & " " & lblNomAse.Text.Trim & " " & Format(decTotDls, "#,##0.00") & " Dlls   " & Format(decTotMn, "#,##0.00") & " MN   " & txtDes.Text.Trim
                    Call Registra_seguridad()
                Catch ex As Exception
                End Try
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Tabula la información que el usuario escribe en la caja de texto que captura claves de asesor
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub txtAse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAse.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtAse.Text) <> 0 Then
                ' Left-pads the code with zeros to four characters; "7" becomes "0007". The new
                ' text has Len = MaxLength, so TextChanged then looks up the advisor. A code that
                ' already has four characters is left unchanged.
                txtAse.Text = StrDup(4 - Len(txtAse.Text), "0") & txtAse.Text
                ErrorProv.SetError(txtAse, "")
            Else
                txtImp.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Esta  rutina solo deja capturar enteros en la caja de las claves de asesor
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub txtAse_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAse.KeyPress
        ' Enter, Tab and Esc are swallowed here so the box inserts nothing for them. Enter is
        ' acted on in KeyDown.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Despliega en pantalla la información del cliente o la nueva configuración del cliente de acuerdo al criterio en la caja de texto
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub txtAse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAse.TextChanged
        ' Bload is True while Load resets the fields, so clearing txtAse there runs no advisor
        ' query.
        If Not Bload Then
            ' The lookup runs only once exactly four characters are present, whether they were
            ' typed, padded by KeyDown or set from the advisor search.
            If Len(txtAse.Text) = txtAse.MaxLength Then
                Call Leer_Asesor()
                ' The amount box is enabled before the result is known. When the advisor does not
                ' exist, it is disabled again and focus goes back to the key box.
                txtImp.Enabled = True
                txtImp.Focus()
                If Not bolExisteAse Then
                    ErrorProv.SetError(txtAse, "No existe el asesor")
                    txtImp.Enabled = False
                    txtAse.Focus()
                Else
                    ErrorProv.SetError(txtAse, "")
                    ' Once a valid advisor is loaded the key box stays locked. Only Load and
                    ' Proceso_cancelar enable it again, so the Cancelar button is the way to
                    ' change advisor.
                    txtAse.Enabled = False
                    Call Exhibe_Cdx()
                    txtImp.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tabula la información que el usuario escribe en la caja de texto que captura importes en dolares
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub txtImp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decImp = CDec(txtImp.Text)
            Catch ex As Exception
                decImp = 0
            End Try
            ' The amount is shown with group separators and two decimals. Later steps read it back
            ' with CDec.
            txtImp.Text = Format(decImp, "#,##0.00").ToString
            If decImp = 0 Then
                Beep()
                ErrorProv.SetError(txtImp, "Debe indicar un importe")
                txtImp.Focus()
                Exit Sub
            Else
                ActivarInactivar_Registro(True)
                txtTca.Focus()
            End If
            Try
                decTca = CDec(txtTca.Text)
            Catch ex As Exception
                decTca = 1
            End Try
            ' A blank, unreadable or zero rate becomes 1, so pesos equal dollars and the division
            ' in txtImpMn_KeyDown never divides by zero. For example, 100.00 dollars at 17.5000
            ' gives 1,750.00 pesos.
            If decTca = 0 Then decTca = 1
            txtTca.Text = Format(decTca, "##0.0000").ToString
            decImpMn = decImp * decTca
            txtImpMn.Text = Format(decImpMn, "#,##0.00").ToString
            ErrorProv.SetError(txtImp, "")
        End If
    End Sub

    ''' <summary>
    ''' Esta  rutina solo deja capturar numeros y punto en la caja de los importes en dolares
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub txtImp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            ' A minus sign is accepted, so negative amounts can be entered; only zero or text that
            ' CDec cannot read is rejected later. The "." and "-" keys are allowed in any
            ' position, and a misplaced one makes CDec fail, which gives 0.
            If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Or e.KeyChar = "." Or e.KeyChar = "-" Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tabula la información que el usuario escribe en la caja de texto que captura el tipo de cambio
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub txtTca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTca.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decTca = CDec(txtTca.Text)
            Catch ex As Exception
                decTca = 1
            End Try
            If decTca = 0 Then decTca = 1
            txtTca.Text = Format(decTca, "##0.0000").ToString
            decImpMn = decImp * decTca
            txtImpMn.Text = Format(decImpMn, "#,##0.00").ToString
            txtImpMn.Focus()
            ErrorProv.SetError(txtTca, "")
        End If
    End Sub

    ''' <summary>
    ''' Esta  rutina solo deja capturar numeros y punto en la caja del tipo de cambio
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub txtTca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTca.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Or e.KeyChar = "." Or e.KeyChar = "-" Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tabula la información que el usuario escribe en la caja de texto que captura importes en moneda nacional
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub txtImpMn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImpMn.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decImpMn = CDec(txtImpMn.Text)
            Catch ex As Exception
                decImpMn = 0
            End Try
            txtImpMn.Text = Format(decImpMn, "#,##0.00").ToString
            Try
                decTca = CDec(txtTca.Text)
            Catch ex As Exception
                decTca = 1
            End Try
            If decTca = 0 Then decTca = 1
            txtTca.Text = Format(decTca, "##0.0000").ToString
            ' This is the reverse of the dollar entry: 1,750.00 pesos at 17.5000 gives 100.00
            ' dollars, which overwrites whatever dollar amount was typed.
            decImp = decImpMn / decTca
            txtImp.Text = Format(decImp, "#,##0.00").ToString
            txtDes.Focus()
            ErrorProv.SetError(txtImpMn, "")
        End If
    End Sub

    ''' <summary>
    ''' Esta  rutina solo deja capturar numeros y punto en la caja de los importes en moneda nacional
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub txtImpMn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImpMn.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Or e.KeyChar = "." Or e.KeyChar = "-" Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tabula la información que el usuario escribe en la caja de texto que captura la descripcion del pago
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub txtDes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtDes.Text) = 0 Then
                Beep()
                ErrorProv.SetError(txtDes, "Debe indicar una descripción")
                txtDes.Focus()
                Exit Sub
            Else
                ErrorProv.SetError(txtDes, "")
                Try
                    decImp = CDec(txtImp.Text)
                Catch ex As Exception
                    decImp = 0
                End Try
                txtImp.Text = Format(decImp, "#,##0.00").ToString
                Try
                    decTca = CDec(txtTca.Text)
                Catch ex As Exception
                    decTca = 1
                End Try
                ' The pesos amount is not recomputed on this path. Registra_Pago stores whatever
                ' txtImpMn holds, read through Asigna_Campos.
                txtTca.Text = Format(decTca, "##0.0000").ToString
                If ValidaCampos() = False Then Exit Sub
                Call Proceso_Registrar()
                ' intCRI keeps the grid row last clicked, so after the refresh the same position
                ' is reselected. Row 0 is skipped because Exhibe_Cdx and Calcula_total already
                ' leave the grid on row 0.
                If intCRI >= 1 Then
                    grdCdx.CurrentRowIndex = intCRI
                    grdCdx.Select(grdCdx.CurrentRowIndex)
                End If
                txtImp.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ejecuta el formulario de consulta de asesores 
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub mnuConAse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConAse.Click
        mCms = "1"
        frmConAse.ShowDialog()
        mCms = "0"
        ' An empty modClaveAse means no advisor was picked. Otherwise setting txtAse.Text to the
        ' chosen code triggers the lookup in TextChanged.
        If modClaveAse = "" Then
            txtAse.Focus()
        Else
            txtAse.Text = modClaveAse
            txtImp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Se busca el registro seleccionado para su modificación o borrado
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick, grdCdx.Click
        ' Kept so a later save can bring the selection back to this row.
        intCRI = grdCdx.CurrentRowIndex
        grdCdx.CurrentRowIndex = intCRI
        If davCdx.Count > 0 Then
            Try
                ' lblCve keeps the aCon key of the chosen row, and a later save or delete acts on
                ' that key.
                lblCve.Text = CInt(davCdx.Item(grdCdx.CurrentRowIndex)("aCon")).ToString
            Catch ex As Exception
            End Try
            dtpFec.Value = CDate(davCdx.Item(grdCdx.CurrentRowIndex)("aFec"))
            Try
                txtImp.Text = Format(CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aPagDls")), "#,##0.00")
            Catch ex As Exception
            End Try
            Try
                txtTca.Text = Format(CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aTca")), "##0.0000")
            Catch ex As Exception
            End Try
            Try
                txtImpMn.Text = Format(CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aPagPes")), "#,##0.00")
            Catch ex As Exception
            End Try
            Try
                txtDes.Text = davCdx.Item(grdCdx.CurrentRowIndex)("aDes").ToString.Trim
            Catch ex As Exception
            End Try
            grdCdx.Select(grdCdx.CurrentRowIndex)
            btnBorrar.Visible = True
            btnGrabar.Visible = True
            ActivarInactivar_Registro(True)
            ' Printing stays off while a row is loaded for editing. Proceso_Registrar and
            ' btnBorrar_Click switch it back on.
            ActivarInactivar_Grabar(False)
            bolNuevoCdx = False
            txtImp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Borra el registro donde se encuentra el apuntador del renglón del grid
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub btnBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        If grdCdx.CurrentRowIndex <> -1 Then
            Call Asigna_Campos()
            ' The row is removed by its aCon key taken from lblCve.
            strCdx = "DELETE PolCms WHERE PolCms_Con = " & PreparaStr(intCon)
            dapPol.DeleteCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
            ' Actualiza_datos2 executes the text in strDatos, and that is the statement that
            ' reaches the database.
            strDatos = strCdx
            Call Actualiza_datos2()
            Beep()
            Call Exhibe_Cdx()
            btnBorrar.Visible = False
            btnGrabar.Visible = False
            Call Inicializar_RegPago()
            ActivarInactivar_Grabar(True)
            txtImp.Focus()
        End If
        ' This runs even when no grid row is current.
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Graba la nueva modificación en el renglón del grid o un registro nuevo
    ''' </summary>
    ''' <param name="sender">Objeto que recibe las acciones</param>
    ''' <param name="e">Evento que se dispara</param>
    ''' <remarks></remarks>

    Private Sub btnGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        ' Rejects a zero dollar amount or an empty description before anything is written.
        ' ValidaCampos also reformats the amount and rate boxes.
        If ValidaCampos() = False Then Exit Sub
        Call Proceso_Registrar()
        If intCRI >= 1 Then
            grdCdx.CurrentRowIndex = intCRI
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
        txtImp.Focus()
    End Sub

    ''' <summary>
    ''' Valida importes y consistencia de datos en la información que se pasará a las bases
    ''' </summary>
    ''' <remarks></remarks>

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
        End If
        ErrorProv.SetError(txtImp, "")
        Try
            decTca = CDec(txtTca.Text)
        Catch ex As Exception
            decTca = 1
        End Try
        ' A zero or unreadable rate is shown as 1.0000 before saving.
        If decTca = 0 Then decTca = 1
        txtTca.Text = Format(decTca, "##0.0000").ToString
        If txtDes.Text = "" Then
            Beep()
            ErrorProv.SetError(txtDes, "Debe indicar una descripción")
            Return False
        End If
        ErrorProv.SetError(txtDes, "")
        Return True
    End Function


    ''' <summary>
    ''' Inicializa áreas donde se reciben registros
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Proceso_cancelar()
        Call Inicializar_Campos()
        Call Carga_FormatoCdx()
        Call Calcula_total()
        Call Botones_ImprimeModifica()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        txtAse.Enabled = True
        txtAse.Focus()
    End Sub

    ''' <summary>
    ''' Determina el tipo de proceso a grabar o actualizar
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Proceso_Registrar()
        ' Registra_Pago must run before Inicializar_RegPago, because it reads the values straight
        ' from the text boxes that the next call clears.
        Call Registra_Pago()
        Call Inicializar_RegPago()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        ActivarInactivar_Registro(False)
        ' Printing is allowed again once no row is being edited.
        ActivarInactivar_Grabar(True)
        txtImp.Enabled = True
        txtImp.Focus()
    End Sub

    ''' <summary>
    ''' Prepara y ejecuta el Query que se pasará a la base
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Registra_Pago()
        Call Asigna_Campos()
        ' Guarantees no zero rate is stored, since Asigna_Campos only replaces a rate it could not
        ' parse.
        If decTca = 0 Then decTca = 1
        ' A zero intCon, which comes from an empty lblCve, inserts a new row. Any other value
        ' updates the row whose PolCms_Con equals it. Picking a grid row is what puts a key in
        ' lblCve, and Inicializar_RegPago clears it after every save.
        If intCon = 0 Then
            ' The VALUES list has no column names, so it must follow the PolCms column order and
            ' count exactly. PreparaStr turns "" into NULL but turns 0 into '0', so the two zero
            ' columns are stored as zero, not NULL.
            strCdx = "INSERT INTO PolCms VALUES (" & PreparaStr("1") _
                                            & "," & PreparaStr("") _
                                            & "," & PreparaStr(strFechaG) _
                                            & "," & PreparaStr(txtAse.Text) _
                                            & "," & PreparaStr(lblNomAse.Text) _
                                            & "," & PreparaStr("") _
                                            & "," & PreparaStr("") _
                                            & "," & PreparaStr("") _
                                            & "," & PreparaStr(0) _
                                            & "," & PreparaStr(0) _
                                            & "," & PreparaStr(decImp) _
                                            & "," & PreparaStr(decImpMn) _
                                            & "," & PreparaStr(decTca) _
                                            & "," & PreparaStr(txtDes.Text) _
                                            & ")"
        Else
            ' The advisor and type columns are left as they are; only date, amounts, rate and
            ' description change.
            strCdx = "UPDATE PolCms SET " _
                                & "PolCms_Fec = " & PreparaStr(strFechaG) _
                                & " ,PolCms_PagDls = " & PreparaStr(decImp) _
                                & " ,PolCms_PagPes = " & PreparaStr(decImpMn) _
                                & " ,PolCms_Tca = " & PreparaStr(decTca) _
                                & " ,PolCms_Des = " & PreparaStr(txtDes.Text) _
                                & " WHERE PolCms_Con = " & PreparaStr(intCon)
        End If
        dapPol.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
        strDatos = strCdx
        Call Actualiza_datos2()
        Beep()
        Call Exhibe_Cdx()
    End Sub

    ''' <summary>
    ''' Calcula los totales del grid
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Calcula_total()
        decTotDls = 0 : decTotMn = 0
        ' Each row is read by moving the grid's current row to it. A missing or non-numeric amount
        ' counts as 0. For example, rows of 100.00 and 50.00 dollars total 150.00.
        For intI = 0 To davCdx.Count - 1
            grdCdx.CurrentRowIndex = intI
            Try
                decSubDls = CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aPagDls"))
            Catch ex As Exception
                decSubDls = 0
            End Try
            Try
                decSubMn = CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aPagPes"))
            Catch ex As Exception
                decSubMn = 0
            End Try
            decTotDls = decTotDls + decSubDls
            decTotMn = decTotMn + decSubMn
            grdCdx.UnSelect(grdCdx.CurrentRowIndex)
        Next
        ' Leaves the grid on the first row once the loop has walked past every row.
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = 0
        End If
        lblReg.Text = davCdx.Count.ToString
        'u l t i m o   r e g i s t r o   t o t a l
        lblTotDls.Text = Format(decTotDls, "#,##0.00")
        lblTotMn.Text = Format(decTotMn, "#,##0.00")
    End Sub

    ''' <summary>
    ''' Saca los datos de las tablas temporales a la base global
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Grabar_Facturado()
        ' Crea la Conexión a la base Politicas
        cnnBDPol.ConnectionString = modstrcnnBDPol
        cnnBDPol.Open()
        cnnBDFac.ConnectionString = modstrcnnBDPol
        cnnBDFac.Open()
        For intI = 0 To davCdx.Count - 1
            grdCdx.CurrentRowIndex = intI
            Asigna_Campos()
            If decTca = 0 Then decTca = 1
            If Not (bolExisteFac) Then
                strCdx = "INSERT INTO PolFdo VALUES (" & PreparaStr(strFactura) _
                    & "," & PreparaStr(strFol) _
                    & "," & PreparaStr(strFechaG) _
                    & "," & PreparaStr(decImp) _
                    & "," & PreparaStr(decTca) _
                    & "," & PreparaStr(strDesc) _
                    & ")"
            Else
                strCdx = "UPDATE PolFdo SET " _
                                & "PolFdo_Fol = " & PreparaStr(strFol) _
                                & " ,PolFdo_Fec = " & PreparaStr(strFechaG) _
                                & " ,PolFdo_Imp = " & PreparaStr(decImp) _
                                & " ,PolFdo_Tca = " & PreparaStr(decTca) _
                                & " ,PolFdo_Des = " & PreparaStr(strDesc) _
                                & " WHERE PolFdo_Fac = " & PreparaStr(strFactura)
            End If
            dapPol.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
            strDatos = strCdx
            Call Actualiza_datos2()
        Next
        cnnBDFac.Close()
        cnnBDFac.Dispose()
        cnnBDPol.Close()
        cnnBDPol.Dispose()
    End Sub

    ''' <summary>
    ''' Asigna los valores de los controles a variables locales convirtiéndolos a datos requeridos
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Asigna_Campos()
        Try
            intCon = CInt(lblCve.Text)
        Catch ex As Exception
            intCon = 0
        End Try
        Try
            datFec = dtpFec.Value.Date
        Catch ex As Exception
            datFec = Today.Date
        End Try
        ' Eight digits, year then month then day with no separators, a form SQL Server reads the
        ' same whatever its date language setting.
        strFechaG = Format(datFec, "yyyyMMdd").ToString
        Try
            decImp = CDec(txtImp.Text)
        Catch ex As Exception
            decImp = 0
        End Try
        Try
            decImpMn = CDec(txtImpMn.Text)
        Catch ex As Exception
            decImpMn = 0
        End Try
        Try
            decTca = CDec(txtTca.Text)
        Catch ex As Exception
            ' An unreadable rate falls back to 1, but a typed zero stays zero here. Registra_Pago
            ' replaces it afterwards.
            decTca = 1
        End Try
        Try
            strDesc = txtDes.Text.Trim
        Catch ex As Exception
            strDesc = ""
        End Try
    End Sub

    ''' <summary>
    ''' Pasa los datos de las tablas temporales a la base global
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Actualiza_datos2()
        ' cnnBDPol is disposed at the end of every call, so its connection string is set again
        ' before each Open. A failure is only shown in a message box. Callers carry on, beep and
        ' refresh the grid either way.
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' actualiza las tablas locales con lo que está en la base global
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Grabar_Fdo()
        Try
            cnnBDFdo.ConnectionString = modstrcnnBDPol
            cnnBDFdo.Open()
            'Nuevo renglón
            Dim cmdIns As New SqlClient.SqlCommand("Insert PolFdo " _
                    & "(PolFdo_Gpo,PolFdo_Ins,PolFdo_Max,PolFdo_Pes) " _
                    & "values (@aGpo,@aFac,@aFec,@aImp,@aTca,@aDes)")
            cmdIns.Parameters.Add("@aGpo", SqlDbType.Char, 4).Value = txtAse.Text
            cmdIns.Parameters.Add("@aFac", SqlDbType.Char, 8, "aFac")
            cmdIns.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmdIns.Parameters.Add("@aImp", SqlDbType.Decimal, 9, "aImp")
            cmdIns.Parameters.Add("@aTca", SqlDbType.Decimal, 9, "aTca")
            cmdIns.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdIns.Connection = cnnBDFdo
            dapCdx.InsertCommand = cmdIns
            'Modifica el renglón
            Dim cmdUpd As New SqlClient.SqlCommand("Update PolFdo Set " _
                    & "PolFdo_Gpo = " & PreparaStr(txtAse.Text) & ", " _
                    & "PolFdo_Fac = @aFac, " _
                    & "PolFdo_Fec = @aFec, " _
                    & "PolFdo_Imp = @aImp, " _
                    & "PolFdo_Tca = @aTca, " _
                    & "PolFdo_Des = @aDes " _
                    & "Where PolFdo_Con=@aCon")
            cmdUpd.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdUpd.Parameters.Add("@aFac", SqlDbType.Char, 8, "aFac")
            cmdUpd.Parameters.Add("@aFec", SqlDbType.Date, 15, "aFec")
            cmdUpd.Parameters.Add("@aImp", SqlDbType.Date, 15, "aImp")
            cmdUpd.Parameters.Add("@aTca", SqlDbType.Decimal, 9, "aTca")
            cmdUpd.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdUpd.Connection = cnnBDFdo
            dapCdx.UpdateCommand = cmdUpd
            'Borra el renglón
            Dim cmdDel As New SqlClient.SqlCommand("Delete PolFdo " _
                & "Where PolFdo_Con=@aCon")
            cmdDel.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdDel.Connection = cnnBDFdo
            dapCdx.DeleteCommand = cmdDel
            dapCdx.Update(dasCdx, "tblCdx")
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            cnnBDFdo.Close()
            cnnBDFdo.Dispose()
        End Try
        Call Proceso_cancelar()
        txtAse.Focus()
    End Sub

    ''' <summary>
    ''' Pasa los datos de las tablas temporales a la base global
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Actualiza_datos()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & CStr(Err.Number) & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' trae las facturas del asesor en turno
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Exhibe_Cdx()
        Try
            Try
                cnnBDFol.ConnectionString = modstrcnnBDPol
                cnnBDFol.Open()
                ' Only rows with aTip '1' are listed, ordered by date. The printed report comes
                ' from Carga_Cdx instead, which applies no type filter, so it can hold more rows
                ' than the grid shows.
                strCdx = "SELECT * FROM vwCms WHERE aAge = " & PreparaStr(txtAse.Text) & " AND aTip = " & PreparaStr("1") & " ORDER BY aFec"
                dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDFol)
                dasCdx = New DataSet
                dapCdx.Fill(dasCdx, "tblCdx")
                datCdx = dasCdx.Tables("tblCdx")
                If Not (dasCdx Is Nothing) Then
                    davCdx = New DataView
                    davCdx = dasCdx.Tables("tblCdx").DefaultView
                    grdCdx.DataSource = davCdx
                    If grdCdx.CurrentRowIndex <> -1 Then
                        grdCdx.CurrentRowIndex = 0
                        grdCdx.Select(0)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try

        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
        ' Totals and the print button are recalculated even when the query failed, using whatever
        ' view the grid is still bound to.
        Call Calcula_total()
        Call Botones_ImprimeModifica()
    End Sub

    ''' <summary>
    ''' trae todas las facturas del asesor en turno
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Carga_Cdx()
        Try
            cnnBDCdx.ConnectionString = modstrcnnBDPol
            cnnBDCdx.Open()
            strCdx2 = "SELECT * FROM vwCms WHERE aAge = " & PreparaStr(txtAse.Text) & " ORDER BY aFec"
            dapCdx2.SelectCommand = New SqlClient.SqlCommand(strCdx2, cnnBDCdx)
            dasCdx2 = New DataSet
            dapCdx2.Fill(dasCdx2, "tblCdx2")
            datCdx2 = dasCdx2.Tables("tblCdx2")
            If Not (dasCdx2 Is Nothing) Then
                davCdx2 = New DataView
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
    ''' Revisa si el grid trae algún registro
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Botones_ImprimeModifica()
        If davCdx.Count > 0 Then
            tbaPrincipal.Buttons(4).Enabled = True
        Else
            tbaPrincipal.Buttons(4).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Accesa la información de la tabla temporal e integra la vista formato datagrid
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Carga_FormatoCdx()
        ' Binding a table named tblCdx to the grid makes the DataGridTableStyle with that
        ' MappingName apply, so the columns show before any advisor is chosen. txtAse accepts only
        ' digits, so this key cannot be typed there.
        strClave = StrDup(4, "A")
        Try
            dasCdx.Clear()
            cnnBDOpeCdx.ConnectionString = modstrcnnBDPol
            cnnBDOpeCdx.Open()
            strCdx = "SELECT * FROM vwCms WHERE aAge  = " & PreparaStr(strClave)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDOpeCdx)
            dapCdx.Fill(dasCdx, "tblCdx")
            davCdx = New DataView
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

    ''' <summary>
    ''' Accesa la información de la tabla temporal e integra la vista formato txtAse y lblNomAse
    ''' </summary>
    ''' <remarks></remarks>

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
                If darAse.Read() Then
                    Try
                        ' The advisor name is the second column of PolAse. If it cannot be read as
                        ' text the label is left empty, yet the advisor still counts as found.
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
            If darAse IsNot Nothing Then darAse.Close()
            cnnBDAse.Close()
            cnnBDAse.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inicializa las cajas de texto de los datos del pago a capturar 
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Inicializar_RegPago()
        lblCve.Text = ""
        ' A cleared entry starts on today's date.
        dtpFec.Value = Today.Date
        txtImp.Text = ""
        txtImpMn.Text = ""
        txtTca.Text = ""
        txtDes.Text = ""
        btnBorrar.Visible = False
        btnGrabar.Visible = False
    End Sub

    ''' <summary>
    ''' Activa o inactiva el botón de grabar
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub ActivarInactivar_Grabar(ByVal bolValor As Boolean)
        ' Index 4 is the Imprimir button, so this switches printing on or off and touches neither
        ' btnGrabar nor the toolbar's Cancelar.
        tbaPrincipal.Buttons(4).Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Inicializa las cajas de texto a estado original
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Inicializar_Campos()
        Call Inicializar_camposTxt()
        Call Inicializar_RegPago()
        Call ActivarInactivar_Registro(False)
        Call Inicializa_Registro()
    End Sub

    ''' <summary>
    ''' Activa o inactiva la caja de texto de código de insumo del producto
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Inicializa_Registro()
        ' Hides the row delete and save buttons, which only appear after a grid row is picked.
        ActivarInactivar_BotonesInsumo(False)
        If davCdx.Count > 0 Then
            ActivarInactivar_Grabar(True)
        Else
            ActivarInactivar_Grabar(False)
        End If
    End Sub

    ''' <summary>
    ''' Inicializa las cajas de texto a su estado original
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Inicializar_camposTxt()
        lblCve.Text = ""
        txtAse.Text = ""
        lblNomAse.Text = ""
        lblReg.Text = ""
        ErrorProv.SetError(txtAse, "")
        ErrorProv.SetError(txtImp, "")
        ErrorProv.SetError(txtImpMn, "")
        ErrorProv.SetError(txtTca, "")
        ErrorProv.SetError(txtDes, "")
        ' The next save is treated as a new payment until a grid row is chosen.
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Activa o inactiva las cajas de texto de los parámetros a capturar en el insumo
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub ActivarInactivar_Registro(ByVal bolValor As Boolean)
        dtpFec.Enabled = bolValor
        txtImp.Enabled = bolValor
        txtImpMn.Enabled = bolValor
        txtTca.Enabled = bolValor
        txtDes.Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Activa o inactiva  botones de borrar y grabar 
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub ActivarInactivar_BotonesInsumo(ByVal bolValor As Boolean)
        btnBorrar.Visible = bolValor
        btnGrabar.Visible = bolValor
    End Sub

    ''' <summary>
    ''' Mensajes de error (por campo) que los trae del array MsgError
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Msg_Error()
        'Crear mensajes del arreglo msgErr()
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
    ''' Prepara los strings de acuerdo a su valor
    ''' </summary>
    ''' <remarks></remarks>

    Private Function PreparaStr(ByVal strValor As String) As String
        ' A blank or all-space value becomes the bare word NULL. Otherwise single quotes are
        ' doubled and the value is trimmed and quoted, so "it's " becomes 'it''s'. Numbers passed
        ' in are first turned into text by the implicit conversion.
        If strValor.Trim = "" Then
            Return ("NULL")
        End If
        strValor = Replace(strValor, "'", "''")
        Return ("'" & strValor.Trim & "'")
    End Function

    ''' <summary>
    ''' Muestra mensajes de acuerdo al valor (variables globales) asignadas en el proceso correspondiente
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                ' The answer is kept in Respuesta for the caller to check.
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
    End Sub

    ''' <summary>
    ''' Identifica que opciones activar o desactivar de acuerdo a los permisos que tenga el usuario
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub Autoriza_opcion()
        ' modOpciones holds one character per option, and position intAut (counting from 1) equal
        ' to "1" enables menu entry intJ.
        If Mid(modOpciones, intAut, 1) = "1" Then
            ctrlMenu(intJ).Enabled = True
        Else
            ctrlMenu(intJ).Enabled = False
        End If
    End Sub
End Class
