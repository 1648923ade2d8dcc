' Lets the user register and edit payments made against a sales folio, stored as PolCdx rows and
' shown from the vwCdx view. Typing or picking a folio runs Leer_Folio, which fills the header
' labels from PolVta. If the folio exists, Exhibe_Cdx reloads the grid and Calcula_total
' recomputes the totals. The user enters an amount, an exchange rate or a peso amount, and a
' description; each value converts into the others. Proceso_Registrar then inserts or updates
' through Registra_Pago, or a clicked grid row can be deleted. Most routines share form-level
' fields (davCdx, intCon, decImp, decTca, decImpMn, strDatos) and connection objects, so the order
' of the calls matters.
Option Explicit On 
Imports System.Data.SqlClient

Public Class frmVen_AltaPagosReal : Inherits System.Windows.Forms.Form

    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Connection fields are reused: each routine sets ConnectionString, opens, and then closes and
    ''' disposes the same field in Finally, so the string is assigned again before every Open.
    ''' </summary>
    Dim cnnBDOpe, cnnBDFol, cnnBDFac, cnnBDPol, cnnBDCdx As New SqlConnection
    Dim cnnBDOpePrv, cnnBDOpeCom, cnnBDOpeDoc, cnnBDOpeCdx, cnnBDFdo As New SqlConnection
    Dim cnnBDOpeCdxFol, cnnBDOpePorIva As New SqlConnection
    Dim cnnBDOpefolio As New SqlConnection
    Dim claImpTxt As New claseImporteAtexto

    Dim dapCnt As New SqlDataAdapter
    Dim dasCnt As New DataSet
    Dim darCnt As SqlDataReader
    Dim cmdCnt As New SqlCommand
    Dim davCnt As New DataView
    Dim strCnt As String

    Dim dapFol As New SqlDataAdapter
    Dim cmdFol As New SqlCommand
    Dim darFol As SqlDataReader
    Dim dasFol As New DataSet
    Dim strFol As String

    Dim dapFac As New SqlDataAdapter
    Dim cmdFac As New SqlCommand
    Dim darFac As SqlDataReader
    Dim dasFac As New DataSet
    Dim strFac As String

    ''' <summary>
    ''' The folio's current payment rows; the grid, Calcula_total, grdCdx_Click and the print report
    ''' all read this one view, and Exhibe_Cdx replaces it on each reload.
    ''' </summary>
    Dim davCdx As New DataView
    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String
    Dim cmdCdx As New SqlCommand
    Dim darCdx As SqlDataReader

    Dim davCdx2 As New DataView
    Dim dapCdx2 As New SqlDataAdapter
    Dim dasCdx2 As New DataSet
    Dim datCdx2 As New DataTable
    Dim strCdx2 As String
    Dim cmdCdx2 As New SqlCommand
    Dim darCdx2 As SqlDataReader

    Dim davCdxFol As New DataView
    Dim dapCdxFol As New SqlDataAdapter
    Dim dasCdxFol As New DataSet
    Dim datCdxFol As New DataTable
    Dim strCdxFol As String
    Dim cmdCdxFol As New SqlCommand
    Dim darCdxFol As SqlDataReader

    Dim dapAlm As New SqlDataAdapter
    Dim cmdAlm As New SqlCommand
    Dim darAlm As SqlDataReader
    Dim dasAlm As New DataSet
    Dim strAlm As String

    Dim dapOpe As New SqlDataAdapter
    Dim cmdOpe As New SqlCommand
    Dim darOpe As SqlDataReader
    Dim dasOpe As New DataSet
    Dim strOpe As String

    Dim dapDoc As New SqlDataAdapter
    Dim cmdDoc As New SqlCommand
    Dim darDoc As SqlDataReader
    Dim dasDoc As New DataSet
    Dim strDoc As String

    Dim dapCompras As New SqlDataAdapter
    Dim cmdCompras As New SqlCommand
    Dim darCompras As SqlDataReader
    Dim dasCompras As New DataSet
    Dim strCompras As String

    Dim dapCiudades As New SqlDataAdapter
    Dim darCiudades As SqlDataReader
    Dim cmdCiudades As New SqlCommand
    Dim strCiudades As String
    ''' <summary>
    ''' SQL text that Actualiza_datos and Actualiza_datos2 execute; callers set it right before
    ''' calling either one.
    ''' </summary>
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand

    Dim cmdIva As New SqlCommand
    Dim darIva As SqlDataReader
    Dim dasIva As New DataSet
    Dim dapIva As New SqlDataAdapter
    Dim strIva As String

    Dim cmdPorIva As New SqlCommand
    Dim darPorIva As SqlDataReader
    Dim dasPorIva As New DataSet
    Dim dapPorIva As New SqlDataAdapter
    Dim strPorIva As String

    Dim dapProveedores As New SqlDataAdapter
    Dim cmdProveedores As New SqlCommand
    Dim darProveedores As SqlDataReader
    Dim dasProveedores As New DataSet
    Dim strProveedores As String

    Dim dapSel As New SqlDataAdapter
    Dim cmdSel As New SqlCommand
    Dim darSel As SqlDataReader
    Dim dasSel As New DataSet
    Dim datSel As New DataTable
    Dim davSel As New DataView
    Dim strSel As String

    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String

    Dim frmConFol As New frmVen_ConsultarFol
    Dim frmImp As New frmVen_ImpReportes

    Dim bolExisteDoc, bolNuevoCdx As Boolean
    Dim bolExisteGpo As Boolean
    Dim bolError, bolExisteAlm, bolExisteIva, bolExistePrv, bolExisteIns, bolExisteCiu As Boolean
    Dim intMensaje As Integer
    Dim Respuesta
    Dim intI, intReg, intDoc As Integer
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
    Dim intMax As Integer = 10
    Dim strMax As String = "010"
    Dim decIva, decPiv, decTca, decCan, decUni, decExt, decTotSub, decTotIva, decTotTot, decCto As Decimal
    ''' <summary>
    ''' strFechaG holds the payment date as eight-digit yyyyMMdd text, built in Asigna_Campos and
    ''' written into the PolCdx date columns.
    ''' </summary>
    Dim strTabIva, strTiv, strFechaG As String
    Dim decPorIva, decTem, decIvaIns, decMin, decMax, decImp As Decimal
    Dim decTotDls, decTotMn As Decimal
    ''' <summary>
    ''' intCon is the aCon key of the row being edited, where 0 makes Registra_Pago insert; intCRI
    ''' is the grid row last clicked, kept so it can be reselected after the grid reloads.
    ''' </summary>
    Dim intCon, intCRI As Integer
    Dim decPes As Decimal = Decimal.Zero
    Dim dr1, dr2 As DataRow

    Dim strCtaAlm, strCtaIva, strCtaPrv, strCtaPrv2 As String
    Dim strNomAlm, strNomIva, strNomPrv, strNomPrv2 As String
    Dim strPrm, strFactura, strFolAnt As String
    Dim strCta, strNom, strRef, strFec, strCli, strNomCli, strNomCom As String

    Dim strCon As String
    Dim decDeb, decHab, decDebe, decHaber, decDif As Decimal

    Dim decTipCam, decImpMn As Decimal
    Dim datFec As Date

    Dim cnnBDCnt, cnnBDCnt2 As New SqlConnection
    Dim cnnBDCntCdx, cnnBDCntNomCta, cnnBDCntfolio As New SqlConnection
    Dim cmdNomCta As New SqlConnection
    Dim strNomCta As String
    Dim strCtaM123, strCtaContab, strDesc, strDescX As String
    Dim strCtaContabAnt As String
    Dim strCtaContabX As String
    Dim strClavePol As String
    Dim bolExisteNivInf As Boolean

    Dim bolExisteCnt, bolExisteRegistro, bolExisteFol, bolExisteFac As Boolean
    Dim deccar, decAbo, deccarPes, decAboPes, decSubDls, decSubMn As Decimal
    Dim strDes As String

    Dim dapCuenta As New SqlDataAdapter
    Dim cmdCuenta As New SqlCommand
    Dim darCuenta As SqlDataReader
    Dim strCuenta As String

    Dim dapPol As New SqlDataAdapter
    Dim cmdPol As New SqlCommand
    Dim darPol As SqlDataReader
    Dim strPol As String

    Dim dapNivInf As New SqlDataAdapter
    Dim cmdNivInf As New SqlCommand
    Dim darNivInf As SqlDataReader
    Dim strNivInf As String

    Dim strIncFolio As String = "EXEC dbo.sp_FolioOco "
    Dim cmdFolio As New SqlCommand
    Dim strFolio As String
    Dim intFolio, intFolioCheque As Integer

    ''' <summary>
    ''' intAut is the 1-based position read from modOpciones, and intJ is the ctrlMenu index that
    ''' Autoriza_opcion enables or disables.
    ''' </summary>
    Dim intAut, intJ As Integer
    Dim intMaxOpc As Integer = 2
    Dim ctrlMenu(2) As MenuItem

    Dim claRegSeg As New claseRegistraSeguridad

#Region "Cargar Datos"
    ''' <summary>
    ''' Startup order: clear every field first, then bind the grid to an empty vwCdx layout, and
    ''' leave only the folio box usable.
    ''' </summary>
    Private Sub frmVen_AltaPagosReal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo

        ' Cleared here so cmsConFol_Click can tell whether the folio lookup dialog returned a
        ' choice.
        modClaveFol = ""
        Msg_Error()
        Inicializar_Campos()
        Carga_FormatoCdx()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        txtFol.Enabled = True
        txtFol.Focus()
    End Sub

    Private Sub frmVen_AltaPagosReal_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
    End Sub

#End Region

#Region "Botones de ToolBar"
    ''' <summary>
    ''' Toolbar buttons are told apart by index: 2 cancels the current folio, 4 prints it; any other
    ''' index does nothing.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Proceso_cancelar()
                txtFol.Focus()
            Case 4
                Cursor.Current = Cursors.WaitCursor
                ' The report form takes its input from shared module fields: modRep picks report 8
                ' and modDataView gets the grid's current rows.
                modRep = 8
                Try
                    modDataView = davCdx
                    frmImp.ShowDialog()

                    ' strTipo and strActividad are filled just before Registra_seguridad is
                    ' called, with the folio, both totals and the client name. Any exception in
                    ' this block is swallowed, and the cursor is restored either way.
                    strTipo = "R"
                    strActividad = "Reporte: Pagos Realizados.  Folio " & txtFol.Text & "" & Format(decTotDls, "#,##0.00") & " Dlls   " & Format(decTotMn, "#,##0.00") & " MN   " & lblNomCli.Text.Trim
                    Call Registra_seguridad()
                Catch ex As Exception
                End Try
                Cursor.Current = Cursors.Default
            Case Else
        End Select
    End Sub
#End Region

#Region "Folio"
    ''' <summary>
    ''' The lookup fires only when the text reaches MaxLength, which the Enter/Down padding in
    ''' txtFol_KeyDown produces. A found folio locks the folio box and loads its payments; a missing
    ''' one leaves an error mark and keeps focus on the folio.
    ''' </summary>
    Private Sub txtFol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFol.TextChanged
        If Len(txtFol.Text) = txtFol.MaxLength Then
            Leer_Folio()
            ' Amount entry becomes available only when Leer_Folio found a PolVta row.
            txtImp.Enabled = bolExisteFol
            txtImp.Focus()
            If bolExisteFol = False Then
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

    Private Sub txtFol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFol.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Len is used as a truth value, so any non-empty text is zero-padded on the left to
            ' eight characters, e.g. "123" becomes "00000123". That change raises TextChanged,
            ' which runs the lookup. Empty text just moves focus to the amount.
            If Len(txtFol.Text) Then
                txtFol.Text = StrDup(8 - Len(txtFol.Text), "0") & txtFol.Text
            Else
                txtImp.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Return, Tab and Escape are swallowed so they insert no character, since Enter is handled in
    ''' KeyDown. Any other key that is neither a digit nor a control character is rejected too.
    ''' </summary>
    Private Sub txtFol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFol.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Control de Pago"
    ''' <summary>
    ''' Enter or Down confirms the foreign amount. Text that can't be parsed counts as 0, and zero
    ''' is refused with an error mark. Otherwise the entry fields are enabled and the peso amount is
    ''' recomputed from the current rate.
    ''' </summary>
    Private Sub txtImp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decImp = CDec(txtImp.Text)
            Catch ex As Exception
                decImp = 0.0
            End Try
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

            ' A missing, unparsable or zero rate falls back to 1, so the peso amount then equals
            ' the entered amount.
            Try
                decTca = CDec(txtTca.Text)
            Catch ex As Exception
                decTca = 1
            End Try
            If decTca = 0 Then
                decTca = 1
            End If
            txtTca.Text = Format(decTca, "##0.0000").ToString
            ' Peso amount = amount × rate, e.g. 100.00 × 17.5000 gives 1,750.00.
            decImpMn = decImp * decTca
            txtImpMn.Text = Format(decImpMn, "#,##0.00").ToString
            dtpFec.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Amount and rate boxes accept digits, control keys, '.' and '-'; Return, Tab and Escape are
    ''' swallowed for KeyDown to handle.
    ''' </summary>
    Private Sub txtImp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Confirming a new rate recomputes the peso amount from the amount already held in decImp.
    ''' </summary>
    Private Sub txtTca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTca.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decTca = CDec(txtTca.Text)
            Catch ex As Exception
                decTca = 1
            End Try
            If decTca = 0 Then
                decTca = 1
            End If
            txtTca.Text = Format(decTca, "##0.0000").ToString
            decImpMn = decImp * decTca
            txtImpMn.Text = Format(decImpMn, "#,##0.00").ToString
            txtImpMn.Focus()
        End If
    End Sub

    Private Sub txtTca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTca.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Works the other way round: the peso amount is taken as given and the foreign amount is
    ''' derived from it.
    ''' </summary>
    Private Sub txtImpMn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImpMn.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decImpMn = CDec(txtImpMn.Text)
            Catch ex As Exception
                decImpMn = 0.0
            End Try
            txtImpMn.Text = Format(decImpMn, "#,##0.00").ToString
            Try
                decTca = CDec(txtTca.Text)
            Catch ex As Exception
                decTca = 1
            End Try
            ' Forcing a zero rate to 1 keeps the division below from dividing by zero.
            If decTca = 0 Then
                decTca = 1
            End If
            txtTca.Text = Format(decTca, "##0.0000").ToString
            ' Amount = peso amount ÷ rate, e.g. 1,750.00 ÷ 17.5000 gives 100.00.
            decImp = decImpMn / decTca
            txtImp.Text = Format(decImp, "#,##0.00").ToString
            txtDes.Focus()
        End If
    End Sub

    Private Sub txtImpMn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImpMn.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on the description is the save point. It checks the description, reformats the amount
    ''' and rate, validates, and registers the payment.
    ''' </summary>
    Private Sub txtDes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Len returns 0 for empty text, and 0 compares equal to False, so this branch catches
            ' an empty description.
            If Len(txtDes.Text) = False Then
                Beep()
                ErrorProv.SetError(txtDes, "Debe indicar una descripción")
                txtDes.Focus()
                Exit Sub
            Else
                ErrorProv.SetError(txtDes, "")
            End If

            Try
                decImp = CDec(txtImp.Text)
            Catch ex As Exception
                decImp = 0.0
            End Try
            txtImp.Text = Format(decImp, "#,##0.00").ToString
            Try
                decTca = CDec(txtTca.Text)
            Catch ex As Exception
                decTca = 1
            End Try
            txtTca.Text = Format(decTca, "##0.0000").ToString
            If ValidaCampos() = False Then Exit Sub
            Proceso_Registrar()
            ' Calcula_total already leaves row 0 current after the reload, so only a higher
            ' clicked row needs to be reselected.
            If intCRI >= 1 Then
                grdCdx.CurrentRowIndex = intCRI
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If

            txtImp.Focus()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The lookup dialog reports its choice through modClaveFol. Putting it into txtFol starts the
    ''' folio lookup through TextChanged once its length reaches MaxLength.
    ''' </summary>
    Private Sub cmsConFol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsConFol.Click
        frmConFol.ShowDialog()
        If modClaveFol = "" Then
            txtFol.Focus()
        Else
            txtFol.Text = modClaveFol
            txtImp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked payment into the entry fields for editing. Click and double-click behave
    ''' the same, and nothing happens on an empty grid.
    ''' </summary>
    Private Sub grdCdx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdCdx.Click, grdCdx.DoubleClick
        intCRI = grdCdx.CurrentRowIndex
        grdCdx.CurrentRowIndex = intCRI
        If davCdx.Count > 0 Then
            ' Putting the row's aCon key into lblCve is what turns the next save into an UPDATE of
            ' that row instead of an INSERT.
            lblCve.Text = CInt(davCdx.Item(grdCdx.CurrentRowIndex)("aCon")).ToString

            dtpFec.Value = CDate(davCdx.Item(grdCdx.CurrentRowIndex)("aFecPag"))
            txtImp.Text = Format(CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aAbo")), "#,##0.00")
            txtTca.Text = Format(CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aTca")), "##0.0000")

            txtImpMn.Text = Format(CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aAboPes")), "#,##0.00")
            txtDes.Text = davCdx.Item(grdCdx.CurrentRowIndex)("aDes").ToString.Trim

            grdCdx.Select(grdCdx.CurrentRowIndex)
            btnBorrar.Visible = True
            btnGrabar.Visible = True

            ActivarInactivar_Registro(True)
            ActivarInactivar_Grabar(False)
            bolNuevoCdx = False
            txtImp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the clicked payment by its aCon key, read from lblCve by Asigna_Campos. Afterwards
    ''' it reloads the grid, clears the entry fields and re-enables printing.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        If grdCdx.CurrentRowIndex = -1 Then
            Exit Sub
        Else
            Asigna_Campos()
            strCdx = "DELETE PolCdx " & _
                     "WHERE PolCdx_Con = " & PreparaStr(CStr(intCon))
            ' The DELETE runs through Actualiza_datos2, which executes strDatos on its own
            ' connection.
            dapPol.DeleteCommand = New SqlCommand(strCdx, cnnBDPol)
            strDatos = strCdx
            Call Actualiza_datos2()

            Beep()
            Exhibe_Cdx()
            btnBorrar.Visible = False
            btnGrabar.Visible = False
            Inicializar_RegPago()
            ActivarInactivar_Grabar(True)
            txtImp.Focus()
        End If

        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Same save path as Enter on the description, but started by the button shown after a grid row
    ''' was clicked.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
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
    ''' Returns False on a zero or unparsable amount, or on an empty description, and marks the
    ''' field with an error. The rate is only normalized, with zero or bad text becoming 1, and
    ''' never blocks the save.
    ''' </summary>
    Private Function ValidaCampos() As Boolean
        Try
            decImp = CDec(txtImp.Text)
        Catch ex As Exception
            decImp = 0.0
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
            decTca = CDec(txtTca.Text)
        Catch ex As Exception
            decTca = 1
        End Try
        If decTca = 0 Then
            decTca = 1
        End If
        txtTca.Text = Format(decTca, "##0.0000").ToString

        If txtDes.Text = "" Then
            Beep()
            ErrorProv.SetError(txtDes, "Debe indicar una descripción")
            Return False
        Else
            ErrorProv.SetError(txtDes, "")
        End If
        Return True
    End Function

#Region "Procesos"
    ''' <summary>
    ''' Returns the form to its starting state, with an empty grid layout and the folio box enabled,
    ''' ready for another folio.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_Campos()
        Carga_FormatoCdx()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        txtFol.Enabled = True
        txtFol.Focus()
    End Sub

    ''' <summary>
    ''' Saves, then clears the entry fields so that lblCve is empty and the next entry counts as
    ''' new. It also disables the rate, peso and description boxes and leaves the amount box ready
    ''' for the next payment.
    ''' </summary>
    Private Sub Proceso_Registrar()
        Registra_Pago()
        Inicializar_RegPago()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        ActivarInactivar_Registro(False)
        ActivarInactivar_Grabar(True)
        txtImp.Enabled = True
        txtImp.Focus()
    End Sub
#End Region

#Region "Rutinas de Registro"
    ''' <summary>
    ''' Builds an INSERT or an UPDATE on PolCdx from the current entry fields, runs it through
    ''' Actualiza_datos2, then reloads the grid and totals with Exhibe_Cdx.
    ''' </summary>
    Private Sub Registra_Pago()
        Call Asigna_Campos()

        If decTca = 0 Then decTca = 1

        ' intCon is 0 when lblCve is empty or not numeric, which is the state after
        ' Inicializar_RegPago, so a new payment is inserted.
        If intCon = 0 Then
            ' The VALUES list is positional, so its order must match PolCdx's column order. The
            ' amounts go in as text produced by CStr, which follows the current culture's number
            ' format. Exhibe_Cdx shows only the view rows whose aTip is '1'.
            strCdx = "INSERT INTO PolCdx " & _
                                "VALUES (" & _
                                PreparaStr(txtFol.Text) & "," & _
                                PreparaStr(strFechaG) & "," & _
                                PreparaStr(CStr(0)) & "," & _
                                PreparaStr(CStr(decImp)) & "," & _
                                PreparaStr(strDesc) & "," & _
                                PreparaStr("1") & "," & _
                                PreparaStr(CStr(decTca)) & "," & _
                                PreparaStr(CStr(0)) & "," & _
                                PreparaStr(CStr(decImpMn)) & "," & _
                                PreparaStr(CStr(decTca)) & "," & _
                                PreparaStr(strFechaG) & "," & _
                                PreparaStr(dtpFec.Value.ToShortDateString) & "," & _
                                PreparaStr("") & _
                                 ")"

        Else
            ' An edit rewrites the amount, peso amount, rate, description and dates of the row
            ' whose key is intCon. The same yyyyMMdd date goes into both PolCdx_FecVen and
            ' PolCdx_FecPag.
            strCdx = "UPDATE PolCdx SET " & _
                                "PolCdx_FecVen = " & PreparaStr(strFechaG) & " " & _
                                ",PolCdx_Abo = " & PreparaStr(CStr(decImp)) & " " & _
                                ",PolCdx_Des = " & PreparaStr(strDesc) & " " & _
                                ",PolCdx_AboPes = " & PreparaStr(CStr(decImpMn)) & " " & _
                                ",PolCdx_TcaPag = " & PreparaStr(CStr(decTca)) & " " & _
                                ",PolCdx_FecPag = " & PreparaStr(strFechaG) & " " & _
                                ",PolCdx_FecPag2 = " & PreparaStr(dtpFec.Value.ToShortDateString) & " " & _
                     "WHERE PolCdx_Con = " & PreparaStr(CStr(intCon))
        End If
        dapPol.InsertCommand = New SqlCommand(strCdx, cnnBDPol)
        strDatos = strCdx
        Call Actualiza_datos2()
        Beep()
        Exhibe_Cdx()
    End Sub

    ''' <summary>
    ''' Sums aAbo into the foreign total and aAboPes into the peso total over every row in davCdx.
    ''' Rows are reached by moving the grid's current row, and the grid ends on row 0.
    ''' </summary>
    Private Sub Calcula_total()
        decTotDls = Decimal.Zero
        decTotMn = Decimal.Zero

        For intI = 0 To davCdx.Count - 1
            grdCdx.CurrentRowIndex = intI
            ' A DBNull or non-numeric cell makes the implicit Decimal conversion throw, so that
            ' row adds 0; e.g. values 100.00, empty and 50.25 total 150.25.
            Try
                decSubDls = davCdx.Item(grdCdx.CurrentRowIndex)("aAbo")
            Catch ex As Exception
                decSubDls = 0.0
            End Try
            Try
                decSubMn = davCdx.Item(grdCdx.CurrentRowIndex)("aAboPes")
            Catch ex As Exception
                decSubMn = 0.0
            End Try
            decTotDls += decSubDls
            decTotMn += decSubMn

            grdCdx.UnSelect(grdCdx.CurrentRowIndex)
        Next

        ' Returning the grid to row 0 is what lets a save reselect only rows at index 1 and up.
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = 0
        End If
        lblReg.Text = davCdx.Count.ToString
        lblTotDls.Text = Format(decTotDls, "#,##0.00")
        lblTotMn.Text = Format(decTotMn, "#,##0.00")
    End Sub

    ''' <summary>
    ''' Goes through every grid row, loading it into the fields with Asigna_Campos, and writes one
    ''' PolFdo statement per row. It chooses an INSERT or an UPDATE keyed by strFactura according to
    ''' bolExisteFac and runs each statement through Actualiza_datos2.
    ''' </summary>
    Private Sub Grabar_Facturado()
        cnnBDPol.ConnectionString = modstrcnnBDPol
        cnnBDPol.Open()
        cnnBDFac.ConnectionString = modstrcnnBDPol
        cnnBDFac.Open()

        For intI = 0 To davCdx.Count - 1
            grdCdx.CurrentRowIndex = intI
            Asigna_Campos()
            If decTca = 0 Then decTca = 1
            If bolExisteFac = False Then
                strCdx = "INSERT INTO PolFdo " & _
                                    "VALUES (" & _
                                    PreparaStr(strFactura) & "," & _
                                    PreparaStr(strFol) & "," & _
                                    PreparaStr(strFechaG) & "," & _
                                    PreparaStr(CStr(decImp)) & "," & _
                                    PreparaStr(CStr(decTca)) & "," & _
                                    PreparaStr(strDesc) & _
                                     ")"
            Else
                strCdx = "UPDATE PolFdo SET " & _
                                    "PolFdo_Fol = " & PreparaStr(strFol) & " " & _
                                    ",PolFdo_Fec = " & PreparaStr(strFechaG) & " " & _
                                    ",PolFdo_Imp = " & PreparaStr(CStr(decImp)) & " " & _
                                    ",PolFdo_Tca = " & PreparaStr(CStr(decTca)) & " " & _
                                    ",PolFdo_Des = " & PreparaStr(strDesc) & " " & _
                         "WHERE PolFdo_Fac = " & PreparaStr(strFactura)
            End If
            dapPol.InsertCommand = New SqlCommand(strCdx, cnnBDPol)
            strDatos = strCdx
            Call Actualiza_datos2()
        Next

        cnnBDFac.Close()
        cnnBDFac.Dispose()
        cnnBDPol.Close()
        cnnBDPol.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the entry controls into the shared fields that Registra_Pago and the delete use. Each
    ''' conversion falls back on failure: key 0, today's date, amounts 0, rate 1, empty description.
    ''' </summary>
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
        ' yyyyMMdd text stays the same whatever the culture's date format, unlike the short-date
        ' string also written to PolFdo2.
        strFechaG = Format(datFec, "yyyyMMdd").ToString

        Try
            decImp = CDec(txtImp.Text)
        Catch ex As Exception
            decImp = 0.0
        End Try
        Try
            decImpMn = CDec(txtImpMn.Text)
        Catch ex As Exception
            decImpMn = 0.0
        End Try

        Try
            decTca = CDec(txtTca.Text)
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
    ''' Runs the single statement held in strDatos against the modstrcnnBDPol database. Errors are
    ''' shown in a message box and not rethrown, so callers carry on and reload the grid either way.
    ''' </summary>
    Private Sub Actualiza_datos2()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Wires parameterized insert, update and delete commands for PolFdo onto dapCdx, then pushes
    ''' the pending changes in tblCdx through dapCdx.Update. Whether it succeeds or fails, it ends
    ''' by resetting the form with Proceso_cancelar.
    ''' </summary>
    Private Sub Grabar_Fdo()
        Try
            cnnBDFdo.ConnectionString = modstrcnnBDPol
            cnnBDFdo.Open()

            Dim cmdInsert As New SqlClient.SqlCommand("Insert PolFdo (PolFdo_Gpo,PolFdo_Ins,PolFdo_Max,PolFdo_Pes) values (" & PreparaStr(txtFol.Text) & ",@aFac,@aFec,@aImp,@aTca,@aDes)")
            cmdInsert.Parameters.Add("@aFac", SqlDbType.Char, 8, "aFac")
            cmdInsert.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmdInsert.Parameters.Add("@aImp", SqlDbType.Decimal, 9, "aImp")
            cmdInsert.Parameters.Add("@aTca", SqlDbType.Decimal, 9, "aTca")
            cmdInsert.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdInsert.Connection = cnnBDFdo
            dapCdx.InsertCommand = cmdInsert

            Dim cmdUpdate As New SqlCommand("Update PolFdo Set PolFdo_Gpo = " & PreparaStr(txtFol.Text) & ", PolFdo_Fac = @aFac, PolFdo_Fec = @aFec, PolFdo_Imp = @aImp, PolFdo_Tca = @aTca, PolFdo_Des = @aDes Where PolFdo_Con=@aCon")
            cmdUpdate.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdUpdate.Parameters.Add("@aFac", SqlDbType.Char, 8, "aFac")
            cmdUpdate.Parameters.Add("@aFec", SqlDbType.Date, 15, "aFec")
            cmdUpdate.Parameters.Add("@aImp", SqlDbType.Date, 15, "aImp")
            cmdUpdate.Parameters.Add("@aTca", SqlDbType.Decimal, 9, "aTca")
            cmdUpdate.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdUpdate.Connection = cnnBDFdo
            dapCdx.UpdateCommand = cmdUpdate

            Dim cmdDelete As New SqlClient.SqlCommand("Delete PolFdo Where PolFdo_Con=@aCon")
            cmdDelete.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdDelete.Connection = cnnBDFdo
            dapCdx.DeleteCommand = cmdDelete

            dapCdx.Update(dasCdx, "tblCdx")
            Beep()
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message.ToString())
        Finally
            dapCdx.Dispose()
            cnnBDFdo.Close()
            cnnBDFdo.Dispose()
        End Try
        Proceso_cancelar()
        txtFol.Focus()
    End Sub

    ''' <summary>
    ''' Same as Actualiza_datos2, but runs strDatos against the modstrcnnBDOpe connection and
    ''' reports the error through Err.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDOpe)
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
    ''' Reloads the payments of the folio in txtFol from vwCdx, keeping only aTip '1', and rebinds
    ''' the grid to the new view. It then refreshes the totals and the print button, because both
    ''' depend on davCdx.
    ''' </summary>
    Private Sub Exhibe_Cdx()
        Try
            cnnBDFol.ConnectionString = modstrcnnBDPol
            cnnBDFol.Open()

            strCdx = "SELECT * " & _
                     "FROM vwCdx " & _
                     "WHERE aFol = " & PreparaStr(txtFol.Text) & _
                     " AND aTip = " & PreparaStr("1")
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDFol)
            ' A new DataSet on every reload means rows from a folio shown earlier never mix with
            ' the current ones.
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tblCdx")
            datCdx = dasCdx.Tables("tblCdx")
            If dasCdx Is Nothing = False Then
                davCdx = New DataView
                davCdx = dasCdx.Tables("tblCdx").DefaultView
                grdCdx.DataSource = davCdx
                If grdCdx.CurrentRowIndex <> -1 Then
                    grdCdx.CurrentRowIndex = 0
                    grdCdx.Select(0)

                End If
            End If
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message.ToString())
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
        ' Runs after the Finally block so the totals and the print state follow even a failed
        ' load.
        Call Calcula_total()
        Call Botones_ImprimeModifica()
    End Sub

    ''' <summary>
    ''' Print is allowed only when the folio has at least one payment row.
    ''' </summary>
    Private Sub Botones_ImprimeModifica()
        If davCdx.Count > 0 Then
            tbaPrincipal.Buttons(4).Enabled = True 'Imprimir
        Else
            tbaPrincipal.Buttons(4).Enabled = False 'Imprimir
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid from vwCdx filtered on a folio of eight 'A' characters, a key the digit-only
    ''' folio box does not accept when typed. This gives the grid the view's columns before any
    ''' folio is chosen.
    ''' </summary>
    Private Sub Carga_FormatoCdx()
        strClave = StrDup(8, "A")
        Try
            ' Clearing first stops Fill from appending to rows left in tblCdx by an earlier folio.
            dasCdx.Clear()
            cnnBDOpeCdx.ConnectionString = modstrcnnBDPol
            cnnBDOpeCdx.Open()
            strCdx = "SELECT * " & _
                     "FROM vwCdx " & _
                     "WHERE aFol  = " & PreparaStr(strClave)
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDOpeCdx)
            dapCdx.Fill(dasCdx, "tblCdx")
            davCdx = New DataView
            davCdx = dasCdx.Tables("tblCdx").DefaultView
            grdCdx.DataSource = davCdx
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message.ToString)
        Finally 'Se liberan recursos
            dapCdx.Dispose()
            cnnBDOpeCdx.Close()
            cnnBDOpeCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up txtFol in PolVta and fills the header labels. bolExisteFol is set only when a row
    ''' is actually read, so every other path leaves it False and txtFol_TextChanged treats the
    ''' folio as missing.
    ''' </summary>
    Private Sub Leer_Folio()
        Try
            bolExisteIns = False
            bolExisteFol = False

            cnnBDFol.ConnectionString = modstrcnnBDPol
            cnnBDFol.Open()
            ' Columns are then read by position (1 to 5 and 33), so the labels depend on PolVta's
            ' column order.
            strFol = "SELECT * FROM PolVta WHERE PolVta_Fol = " & PreparaStr(txtFol.Text)
            cmdFol = New SqlCommand(strFol, cnnBDFol)
            dapFol.SelectCommand = New SqlCommand(strFol, cnnBDFol)
            darFol = cmdFol.ExecuteReader()

            If darFol.HasRows = True Then
                If darFol.Read Then

                    ' Each column has its own Try, so a NULL or a different type there blanks only
                    ' that label instead of stopping the lookup.
                    Try
                        lblFec.Text = darFol.GetDateTime(1).ToShortDateString    'Fecha
                    Catch ex As Exception
                        lblFec.Text = ""
                    End Try
                    Try
                        lblCli.Text = darFol.GetString(2).Trim    'Cliente
                    Catch ex As Exception
                        lblCli.Text = ""
                    End Try
                    Try
                        lblNomCli.Text = darFol.GetString(3).Trim   'Nombre del cliente
                    Catch ex As Exception
                        lblNomCli.Text = ""
                    End Try
                    Try
                        lblNomCom.Text = darFol.GetString(4).Trim  'Nombre Comercial
                    Catch ex As Exception
                        lblNomCom.Text = ""
                    End Try
                    Try
                        lblNomCiu.Text = darFol.GetString(5).Trim  'Nombre de ciudad
                    Catch ex As Exception
                        lblNomCiu.Text = ""
                    End Try
                    Try
                        lblPre.Text = darFol.GetString(33).Trim  'Presupuesto
                    Catch ex As Exception
                        lblPre.Text = ""
                    End Try
                    bolExisteFol = True
                Else
                    lblFec.Text = ""    'Fecha
                    lblCli.Text = ""    'Cliente
                    lblNomCli.Text = ""   'Nombre del cliente
                    lblNomCom.Text = ""  'Nombre Comercial
                    lblNomCiu.Text = ""  'Nombre de ciudad
                    lblPre.Text = ""  'Presupuesto

                End If
            Else
                lblFec.Text = ""    'Fecha
                lblCli.Text = ""    'Cliente
                lblNomCli.Text = ""   'Nombre del cliente
                lblNomCom.Text = ""  'Nombre Comercial
                lblNomCiu.Text = ""  'Nombre de ciudad
                lblPre.Text = ""  'Presupuesto

            End If
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message.ToString())
        Finally
            cmdFol.Dispose()
            dapFol.Dispose()
            If darFol IsNot Nothing Then darFol.Close()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the entry fields, including lblCve, so the next save inserts a new PolCdx row. The
    ''' date is reset to today.
    ''' </summary>
    Private Sub Inicializar_RegPago()
        lblCve.Text = ""
        dtpFec.Value = Today.Date
        txtImp.Text = ""
        txtImpMn.Text = ""
        txtTca.Text = ""
        txtDes.Text = ""

        btnBorrar.Visible = False
        btnGrabar.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles only toolbar button 4, the button tbaPrincipal_ButtonClick handles as print.
    ''' </summary>
    Private Sub ActivarInactivar_Grabar(ByVal bolValor As Boolean)
        tbaPrincipal.Buttons(4).Enabled = bolValor 'Imprimir
    End Sub
#End Region

#Region "Inicializar,Botones,Msg"
    ''' <summary>
    ''' Full reset: clears the header and entry fields, disables the entry boxes, hides the row
    ''' buttons and sets the print button from the current grid rows.
    ''' </summary>
    Private Sub Inicializar_Campos()
        Inicializar_camposTxt()
        Inicializar_RegPago()
        ActivarInactivar_Registro(False)
        Inicializa_Registro()
    End Sub

    ''' <summary>
    ''' On first load davCdx is still an empty view, so its Count of 0 leaves print disabled.
    ''' </summary>
    Private Sub Inicializa_Registro()
        ActivarInactivar_BotonesInsumo(False)
        If davCdx.Count > 0 Then
            ActivarInactivar_Grabar(True)
        Else
            ActivarInactivar_Grabar(False)
        End If
    End Sub

    ''' <summary>
    ''' Clears the folio and header labels and every error mark. Because txtFol becomes empty, its
    ''' TextChanged does not reach MaxLength, so no lookup runs.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        lblCve.Text = ""
        txtFol.Text = ""
        lblFec.Text = ""    'Fecha
        lblCli.Text = ""    'Cliente
        lblNomCli.Text = ""   'Nombre del cliente
        lblNomCom.Text = ""  'Nombre Comercial
        lblNomCiu.Text = ""  'Nombre de ciudad
        lblPre.Text = ""  'Presupuesto
        lblReg.Text = ""

        ErrorProv.SetError(txtFol, "")
        ErrorProv.SetError(txtImp, "")
        ErrorProv.SetError(txtImpMn, "")
        ErrorProv.SetError(txtTca, "")
        ErrorProv.SetError(txtDes, "")

        ' True while no grid row is loaded; grdCdx_Click sets it False when a payment is loaded
        ' for editing.
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Enables or disables the date, amount, rate, peso amount and description controls together.
    ''' </summary>
    Private Sub ActivarInactivar_Registro(ByVal bolValor As Boolean)
        dtpFec.Enabled = bolValor
        txtImp.Enabled = bolValor
        txtImpMn.Enabled = bolValor
        txtTca.Enabled = bolValor
        txtDes.Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Shows or hides the delete and save buttons, which are visible only while a clicked grid row
    ''' is being edited.
    ''' </summary>
    Private Sub ActivarInactivar_BotonesInsumo(ByVal bolValor As Boolean)
        btnBorrar.Visible = bolValor
        btnGrabar.Visible = bolValor
    End Sub

    ''' <summary>
    ''' Fills the first eight of the eleven MsgErr slots with message texts.
    ''' </summary>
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
    ''' Turns a value into a SQL literal for the concatenated statements. Blank or whitespace-only
    ''' text becomes unquoted NULL; anything else has its single quotes doubled, is trimmed and is
    ''' wrapped in quotes, e.g. " O'Neil " becomes 'O''Neil'. "0" is not blank, so it stays '0'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function

    ''' <summary>
    ''' intMensaje picks the message: 1 asks a yes/no question and stores the answer in Respuesta, 2
    ''' shows a warning, and any other value shows nothing.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", _
                             "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Case 2
                MessageBox.Show("El registro está relacionado", _
                                "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
    End Sub

    ''' <summary>
    ''' Enables menu item intJ only when the character at 1-based position intAut of modOpciones is
    ''' "1"; e.g. with "101" and intAut 2 the item is disabled.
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
