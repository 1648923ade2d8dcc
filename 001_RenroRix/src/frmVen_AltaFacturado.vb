' Attaches invoices to a sales folio in a Windows form. The user types or picks a folio, the form
' reads its header from PolVta, and grdCdx lists that folio's invoice rows from the vwFdo view.
' Each invoice entered in the lower fields is written to the PolFdo table. Values go from the edit
' boxes through Asigna_Campos into form fields, then into prmDatos by Agrega_ParametrosFdo, and
' Actualiza_datos2 runs the statement held in strDatos. After each write, Exhibe_Cdx reloads the
' grid and Calcula_total refreshes the count and total. The shared bolNuevoCdx and strFacAnt
' decide between INSERT and UPDATE, and many methods close and dispose the same connection fields,
' so each one assigns the connection string again before opening.
Imports System.Data.SqlClient
''' <summary>
''' The mod-prefixed names used here (connection strings, modClaveFol, modRep, modDataView,
''' modOpciones) are not declared in this class and carry values between it and other code.
''' </summary>
Public Class frmVen_AltaFacturado
    Private claExhibeLogo As New claseExhibeLogo
    Private cnnBDOpe As New SqlClient.SqlConnection
    Private cnnBDFol As New SqlClient.SqlConnection
    Private cnnBDFac As New SqlClient.SqlConnection
    ''' <summary>
    ''' Used by Actualiza_datos2 for every PolFdo write; it is closed and disposed after each
    ''' statement and given modstrcnnBDPol again before the next Open.
    ''' </summary>
    Private cnnBDPol As New SqlClient.SqlConnection
    Private cnnBDCdx As New SqlClient.SqlConnection
    Private cnnBDOpePrv As New SqlClient.SqlConnection
    Private cnnBDOpeCom As New SqlClient.SqlConnection
    Private cnnBDOpeDoc As New SqlClient.SqlConnection
    Private cnnBDOpeCdx As New SqlClient.SqlConnection
    Private cnnBDFdo As New SqlClient.SqlConnection
    Private cnnBDOpeCdxFol As New SqlClient.SqlConnection
    Private cnnBDOpePorIva As New SqlClient.SqlConnection
    Private cnnBDOpefolio As New SqlClient.SqlConnection
    Private claImpTxt As New claseImporteAtexto
    Private dapCnt As New SqlDataAdapter
    Private dasCnt As New DataSet
    Private darCnt As SqlDataReader
    Private cmdCnt As New SqlCommand
    Private davCnt As New DataView
    Private strCnt As String
    Private dapFol As New SqlDataAdapter
    Private cmdFol As New SqlCommand
    Private darFol As SqlDataReader
    Private dasFol As New DataSet
    Private strFol As String
    Private dapFac As New SqlDataAdapter
    Private cmdFac As New SqlCommand
    Private darFac As SqlDataReader
    Private dasFac As New DataSet
    Private strFac As String
    ''' <summary>
    ''' View over the listed invoices; rebound by Exhibe_Cdx and Carga_FormatoCdx, then read by
    ''' Calcula_total, grid clicks, the print button state and the report.
    ''' </summary>
    Private davCdx As New DataView
    Private dapCdx As New SqlDataAdapter
    Private dasCdx As New DataSet
    Private datCdx As New DataTable
    Private strCdx As String
    Private cmdCdx As New SqlCommand
    Private darCdx As SqlDataReader
    Private davCdx2 As New DataView
    Private dapCdx2 As New SqlDataAdapter
    Private dasCdx2 As New DataSet
    Private datCdx2 As New DataTable
    Private strCdx2 As String
    Private cmdCdx2 As New SqlCommand
    Private darCdx2 As SqlDataReader
    Private davCdxFol As New DataView
    Private dapCdxFol As New SqlDataAdapter
    Private dasCdxFol As New DataSet
    Private datCdxFol As New DataTable
    Private strCdxFol As String
    Private cmdCdxFol As New SqlCommand
    Private darCdxFol As SqlDataReader
    Private dapAlm As New SqlDataAdapter
    Private cmdAlm As New SqlCommand
    Private darAlm As SqlDataReader
    Private dasAlm As New DataSet
    Private strAlm As String
    Private dapOpe As New SqlDataAdapter
    Private cmdOpe As New SqlCommand
    Private darOpe As SqlDataReader
    Private dasOpe As New DataSet
    Private strOpe As String
    Private dapDoc As New SqlDataAdapter
    Private cmdDoc As New SqlCommand
    Private darDoc As SqlDataReader
    Private dasDoc As New DataSet
    Private strDoc As String
    Private dapCompras As New SqlDataAdapter
    Private cmdCompras As New SqlCommand
    Private darCompras As SqlDataReader
    Private dasCompras As New DataSet
    Private strCompras As String
    Private dapCiudades As New SqlDataAdapter
    Private darCiudades As SqlDataReader
    Private cmdCiudades As New SqlCommand
    Private strCiudades As String
    Private strDatos As String
    Private cmdDatos As New SqlCommand
    ''' <summary>
    ''' Parameters for the statement in strDatos; callers fill it, and Actualiza_datos2 consumes and
    ''' empties it.
    ''' </summary>
    Private prmDatos As New List(Of SqlParameter)
    Private cmdIva As New SqlCommand
    Private darIva As SqlDataReader
    Private dasIva As New DataSet
    Private dapIva As New SqlDataAdapter
    Private strIva As String
    Private cmdPorIva As New SqlCommand
    Private darPorIva As SqlDataReader
    Private dasPorIva As New DataSet
    Private dapPorIva As New SqlDataAdapter
    Private strPorIva As String
    Private dapProveedores As New SqlDataAdapter
    Private cmdProveedores As New SqlCommand
    Private darProveedores As SqlDataReader
    Private dasProveedores As New DataSet
    Private strProveedores As String
    Private dapSel As New SqlDataAdapter
    Private cmdSel As New SqlCommand
    Private darSel As SqlDataReader
    Private dasSel As New DataSet
    Private datSel As New DataTable
    Private davSel As New DataView
    Private strSel As String
    Private dapGpo As New SqlDataAdapter
    Private cmdGpo As New SqlCommand
    Private darGpo As SqlDataReader
    Private dasGpo As New DataSet
    Private strGpo As String
    ''' <summary>
    ''' Created once with the form, so each click on cmsConFol shows the same dialog instance.
    ''' </summary>
    Dim frmConFol As New frmVen_ConsultarFol   'Se declara el formulario que se quiere llamar
    Dim frmImp As New frmVen_ImpReportes
    Dim bolExisteDoc As Boolean
    ''' <summary>
    ''' True means the next save inserts a new PolFdo row; False means it updates the row whose
    ''' original invoice number is in strFacAnt.
    ''' </summary>
    Dim bolNuevoCdx As Boolean
    Dim bolExisteGpo As Boolean
    Dim bolError As Boolean
    Dim bolExisteAlm As Boolean
    Dim bolExisteIva As Boolean
    Dim bolExistePrv As Boolean
    Dim bolExisteIns As Boolean
    Dim bolExisteCiu As Boolean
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
    ''' VB array bounds are inclusive, so this has eleven slots, 0 to 10; Msg_Error fills 0 to 7.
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
    Dim strFacAnt As String
    Dim strCon As String
    Dim decDeb As Decimal
    Dim decHab As Decimal
    Dim decDebe As Decimal
    Dim decHaber As Decimal
    Dim decDif As Decimal
    Dim decTipCam As Decimal
    Dim datFec As Date
    Dim cnnBDCnt As New SqlClient.SqlConnection
    Dim cnnBDCnt2 As New SqlClient.SqlConnection
    Dim cnnBDCntCdx As New SqlClient.SqlConnection
    Dim cnnBDCntNomCta As New SqlClient.SqlConnection
    Dim cnnBDCntfolio As New SqlConnection
    Dim cmdNomCta As New SqlConnection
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
    Dim intFolio As Integer
    Dim intFolioCheque As Integer
    ''' <summary>
    ''' Grid row index remembered at the last click so the row can be selected again after a save
    ''' reloads the grid.
    ''' </summary>
    Dim intCRI As Integer
    Dim intAut As Integer
    Dim intJ As Integer
    Dim intMaxOpc As Integer = 2
    ''' <summary>
    ''' Bounds are inclusive, so intMaxOpc = 2 gives three menu slots, indices 0 to 2.
    ''' </summary>
    Dim ctrlMenu(intMaxOpc) As MenuItem
    Private claRegSeg As New claseRegistraSeguridad

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmVen_AltaFacturado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        ' Cleared so an empty value after the folio lookup dialog means no folio was picked.
        modClaveFol = ""
        Call Msg_Error()
        Call Inicializar_Campos()
        Call Carga_FormatoCdx()
        btnBorrar.Visible = False
        ' Edit and delete buttons stay hidden until a grid row is clicked.
        btnGrabar.Visible = False
        txtFol.Enabled = True
        txtFol.Focus()
    End Sub

    Private Sub frmVen_AltaFacturado_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' The index is the button's position in the toolbar collection: 2 cancels the current
        ' folio and 4 prints the listed invoices.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Call Proceso_cancelar()
                txtFol.Focus()
            Case 4
                Cursor.Current = Cursors.WaitCursor
                modRep = 6
                Try
                    modDataView = davCdx
                    ' The dialog is shown modally after modRep and modDataView are set, so it
                    ' works from this folio's current rows.
                    frmImp.ShowDialog()
                    strTipo = "R"
                    ' The activity text carries the folio, the total from Calcula_total and the
                    ' client label, e.g. "Reporte: Facturado.  Folio 00000123 1,250.50 " followed
                    ' by the name.
                    strActividad = "Reporte: Facturado.  Folio " & txtFol.Text & " " & Format(decTotTot, "#,##0.00") & " " & lblNomCli.Text.Trim
                    Registra_seguridad()
                Catch exc As Exception
                End Try
                ' The empty Catch swallows any exception from the report or the logging, so the
                ' cursor is restored here in every case.
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub txtFol_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFol.TextChanged
        ' The lookup runs only once the box is full. When MaxLength is eight, typing 123 and
        ' pressing Enter pads to 00000123 in txtFol_KeyDown and fires this handler at full length.
        If Len(txtFol.Text) = txtFol.MaxLength Then
            Call Leer_Folio()
            ' The invoice box follows the lookup result, so a folio that is not found leaves it
            ' disabled.
            txtFac.Enabled = bolExisteFol
            txtFac.Focus()
            If Not bolExisteFol Then
                ErrorProv.SetError(txtFol, "No existe el folio")
                txtFol.Focus()
            Else
                ErrorProv.SetError(txtFol, "")
                ' Locking the folio box keeps the folio fixed while its invoices are edited;
                ' Proceso_cancelar enables it again.
                txtFol.Enabled = False
                ' Fills the grid, record count and total for the folio just found.
                Call Exhibe_Cdx()
                txtFac.Focus()
            End If
        End If
    End Sub

    Private Sub txtFol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFol.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtFol.Text) <> 0 Then
                ' Left-pads with zeros to eight characters, e.g. 45 becomes 00000045; an empty box
                ' only moves focus on.
                txtFol.Text = StrDup(8 - Len(txtFol.Text), "0") & txtFol.Text
            Else
                txtFac.Focus()
            End If
        End If
    End Sub

    Private Sub txtFol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFol.KeyPress
        ' Enter, Tab and Escape are marked handled so the box does not receive them, and KeyDown
        ' acts on Enter instead. Anything other than digits and control keys is dropped.
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = ChrW(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtFac_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFac.TextChanged
        ' A full invoice number unlocks the entry fields and moves to the amount.
        If Len(txtFac.Text) = txtFac.MaxLength Then
            Call ActivarInactivar_Registro(True)
            txtImp.Focus()
        End If
    End Sub

    Private Sub txtFac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFac.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtFac.Text) <> 0 Then
                ' Same eight-character zero padding as the folio box, e.g. 7 becomes 00000007.
                txtFac.Text = StrDup(8 - Len(txtFac.Text), "0") & txtFac.Text
            Else
                txtFac.Focus()
            End If
        End If
    End Sub

    Private Sub txtFac_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFac.KeyPress
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = ChrW(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtImp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' Implicit conversion uses the current culture, so grouped text such as 1,234.50
                ' is accepted; text that does not convert gives 0. The reformat shows the value
                ' back with grouping and two decimals.
                decImp = txtImp.Text
            Catch exc As Exception
                decImp = 0
            End Try
            txtImp.Text = Format(decImp, "#,##0.00").ToString
            ErrorProv.SetError(txtImp, "")
            txtTca.Focus()
        End If
    End Sub

    Private Sub txtImp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        ' Amount and rate boxes also admit '.' and '-', so decimals and negative values can be
        ' typed.
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = ChrW(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtTca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTca.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' A rate that fails to convert falls back to 1, and a rate of 0 is replaced by 1,
                ' so decTca is not zero when this handler ends.
                decTca = txtTca.Text
            Catch exc As Exception
                decTca = 1
            End Try
            txtTca.Text = Format(decTca, "##0.0000").ToString
            If decTca = 0 Then
                decTca = 1
            End If
            txtDes.Focus()
        End If
    End Sub

    Private Sub txtTca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTca.KeyPress
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = ChrW(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Enter here is the save trigger for a new or edited invoice. The description is
            ' required, then amount and rate are normalised as in their own handlers before
            ' ValidaCampos and Proceso_Registrar run.
            If Len(txtDes.Text) = 0 Then
                Beep()
                ErrorProv.SetError(txtDes, "Debe indicar una descripción")
                txtDes.Focus()
            Else
                ErrorProv.SetError(txtDes, "")
                Try
                    decImp = txtImp.Text
                Catch exc As Exception
                    decImp = 0
                End Try
                txtImp.Text = Format(decImp, "#,##0.00").ToString
                Try
                    decTca = txtTca.Text
                Catch exc As Exception
                    decTca = 1
                End Try
                txtTca.Text = Format(decTca, "##0.0000").ToString
                bolExisteFac = True
                If ValidaCampos() = False Then Exit Sub
                Call Proceso_Registrar()
                ' After the save reloads the grid, the row clicked earlier is selected again when
                ' its index is 1 or more.
                If intCRI >= 1 Then
                    grdCdx.CurrentRowIndex = intCRI
                    grdCdx.Select(grdCdx.CurrentRowIndex)
                End If
                txtFac.Focus()
            End If
        End If
    End Sub

    Private Sub cmsConFol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsConFol.Click
        ' The dialog runs modally and returns the chosen folio through modClaveFol. Assigning it
        ' to txtFol raises txtFol_TextChanged, which runs the lookup when the text fills the box.
        frmConFol.ShowDialog()
        If modClaveFol = "" Then
            txtFol.Focus()
        Else
            txtFol.Text = modClaveFol
            txtFac.Focus()
        End If
    End Sub

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click, grdCdx.DoubleClick
        ' The grid is bound to davCdx, so the current row index addresses the same row in the
        ' view.
        intCRI = grdCdx.CurrentRowIndex
        grdCdx.CurrentRowIndex = intCRI
        If davCdx.Count > 0 Then
            txtFac.Text = davCdx.Item(grdCdx.CurrentRowIndex).Item("aFac").ToString.Trim
            ' Keeps the original number so the next save updates this row by @FacAnt even if the
            ' number is edited.
            strFacAnt = txtFac.Text
            dtpFec.Text = CDate(davCdx.Item(grdCdx.CurrentRowIndex).Item("aFec")).ToShortDateString
            txtImp.Text = Format(CDec(davCdx.Item(grdCdx.CurrentRowIndex).Item("aImp")), "#,##0.00")
            txtTca.Text = Format(CDec(davCdx.Item(grdCdx.CurrentRowIndex).Item("aTca")), "##0.0000")
            txtDes.Text = davCdx.Item(grdCdx.CurrentRowIndex).Item("aDes").ToString.Trim
            grdCdx.Select(grdCdx.CurrentRowIndex)
            btnBorrar.Visible = True
            btnGrabar.Visible = True
            Call ActivarInactivar_Registro(True)
            Call ActivarInactivar_Grabar(False)
            ' Switches the next save to UPDATE; saving, deleting and cancelling set it back to
            ' True.
            bolNuevoCdx = False
            txtImp.Focus()
        End If
    End Sub


    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        ' -1 means there is no current row. Otherwise every PolFdo row carrying the invoice number
        ' now in txtFac is deleted, whatever its folio.
        If grdCdx.CurrentRowIndex <> -1 Then
            Call Asigna_Campos()
            strCdx = "DELETE PolFdo WHERE PolFdo_Fac = @Fac"
            ' Actualiza_datos2 executes only strDatos with prmDatos; this adapter command is not
            ' run here.
            dapPol.DeleteCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
            strDatos = strCdx
            prmDatos.Add(New SqlParameter("@Fac", ValorParam(strFactura)))
            Call Actualiza_datos2()
            Beep()
            ' Reloads the list so the deleted row and the new total show at once.
            Call Exhibe_Cdx()
            btnBorrar.Visible = False
            btnGrabar.Visible = False
            Call Inicializar_RegFact()
            Call ActivarInactivar_Grabar(True)
            txtFac.Focus()
        End If
        ' Set even when no row was current, so the next save is an insert.
        bolNuevoCdx = True
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        ' Same save path as Enter in the description box. ValidaCampos still rejects an empty
        ' description, so the earlier check done there is not needed.
        If Not ValidaCampos() Then Exit Sub
        Call Proceso_Registrar()
        If intCRI >= 1 Then
            grdCdx.CurrentRowIndex = intCRI
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
        bolNuevoCdx = True
        txtFac.Focus()
    End Sub

    ''' <summary>
    ''' Normalises amount and rate from their boxes into decImp and decTca and reports the first
    ''' problem through ErrorProv. E.g. an amount of "x" becomes 0.00 and fails with "Debe indicar
    ''' un importe", while a rate of 0 or unreadable text becomes 1.0000 and passes.
    ''' </summary>
    Private Function ValidaCampos() As Boolean
        Try
            decImp = txtImp.Text
        Catch exc As Exception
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
            decTca = txtTca.Text
        Catch exc As Exception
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

    ''' <summary>
    ''' Returns the form to its state after Load: clears everything, binds the grid back to the
    ''' format query and puts focus on the folio box.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Call Inicializar_Campos()
        Call Carga_FormatoCdx()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        txtFol.Enabled = True
        txtFol.Focus()
    End Sub

    ''' <summary>
    ''' Once Registra_Factura returns, the entry fields are cleared and locked, leaving only the
    ''' invoice box open for the next entry.
    ''' </summary>
    Private Sub Proceso_Registrar()
        Call Registra_Factura()
        Call Inicializar_RegFact()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        Call ActivarInactivar_Registro(False)
        Call ActivarInactivar_Grabar(True)
        txtFac.Enabled = True
        bolNuevoCdx = True
        txtFac.Focus()
    End Sub

    Private Sub Registra_Factura()
        Call Asigna_Campos()
        Call Leer_Factura()
        ' Leer_Factura searches every folio for this invoice number, and a hit is accepted only
        ' when it is the row being edited. E.g. typing 00000077 as a new entry while 00000077
        ' belongs to folio 00000012 shows that folio and its client and writes nothing.
        If bolExisteFac Then
            If txtFac.Text <> strFacAnt Then
                MessageBox.Show("Esta factura " & txtFac.Text & ", ya está asignada a:" & vbCr & vbCr & "Folio: " & strFolAnt & vbCr & "Cliente: " & strCli & " " & strNomCli & vbCr & "               " & strNomCom, "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtFac.Focus()
                Exit Sub
            End If
        End If
        If decTca = 0 Then
            decTca = 1
        End If
        ' UPDATE finds the row by its original number, so an edit may change the number itself.
        ' INSERT supplies the six values by position, so it relies on PolFdo's columns being
        ' exactly these, in this order.
        If Not bolNuevoCdx Then
            strCdx = "UPDATE PolFdo SET PolFdo_Fac = @Fac ,PolFdo_Fol = @Fol ,PolFdo_Fec = @Fec ,PolFdo_Imp = @Imp ,PolFdo_Tca = @Tca ,PolFdo_Des = @Des " & _
                     "WHERE PolFdo_Fac = @FacAnt"
        Else
            strCdx = "INSERT INTO PolFdo VALUES (" & _
                    "@Fac,@Fol,@Fec,@Imp,@Tca,@Des)"
        End If
        dapPol.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
        strDatos = strCdx
        ' All seven parameters are added for both statements; @FacAnt goes as NULL when strFacAnt
        ' is empty, and the INSERT text does not reference it.
        Call Agrega_ParametrosFdo()
        Call Actualiza_datos2()
        Beep()
        ' Reloads the grid from the database so list and total show the write; a failed write has
        ' already been reported by Actualiza_datos2.
        Call Exhibe_Cdx()
    End Sub

    ''' <summary>
    ''' Sums aImp over each row of davCdx by moving the grid's current row through every index, and
    ''' a null or non-numeric amount counts as 0. E.g. rows of 1,000.00 and 250.50 give lblTot
    ''' 1,250.50 and lblReg 2. The current row ends at 0 when rows exist.
    ''' </summary>
    Private Sub Calcula_total()
        decTotTot = 0
        For intI = 0 To davCdx.Count - 1
            grdCdx.CurrentRowIndex = intI
            Try
                decTotSub = davCdx.Item(grdCdx.CurrentRowIndex).Item("aImp")
            Catch exc As Exception
                decTotSub = 0
            End Try
            decTotTot = decTotTot + decTotSub
            grdCdx.UnSelect(grdCdx.CurrentRowIndex)
        Next
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = 0
        End If
        lblReg.Text = davCdx.Count.ToString
        lblTot.Text = Format(decTotTot, "#,##0.00")
    End Sub

    ''' <summary>
    ''' For each grid index, inserts when Leer_Factura finds no row with the number and updates by
    ''' number otherwise. The values come from Asigna_Campos, which reads the edit boxes.
    ''' </summary>
    Private Sub Grabar_Facturado()
        cnnBDPol.ConnectionString = modstrcnnBDPol
        cnnBDPol.Open()

        cnnBDFac.ConnectionString = modstrcnnBDPol
        cnnBDFac.Open()
        For intI = 0 To davCdx.Count - 1
            grdCdx.CurrentRowIndex = intI
            Call Asigna_Campos()
            Call Leer_Factura()
            If decTca = 0 Then decTca = 1
            If Not bolExisteFac Then
                strCdx = "INSERT INTO PolFdo VALUES (" & _
                        "@Fac,@Fol,@Fec,@Imp,@Tca,@Des)"
            Else
                strCdx = "UPDATE PolFdo SET PolFdo_Fol = @Fol ,PolFdo_Fec = @Fec ,PolFdo_Imp = @Imp ,PolFdo_Tca = @Tca ,PolFdo_Des = @Des " & _
                        "WHERE PolFdo_Fac = @Fac"
            End If
            dapPol.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
            strDatos = strCdx
            Call Agrega_ParametrosFdo()
            Call Actualiza_datos2()
        Next
        cnnBDFac.Close()
        cnnBDFac.Dispose()

        cnnBDPol.Close()
        cnnBDPol.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the edit controls into the fields that Agrega_ParametrosFdo turns into parameters.
    ''' Each read has its own fallback: empty text, today's date, amount 0 and rate 1.
    ''' </summary>
    Private Sub Asigna_Campos()
        '******************* Campos de la tabla PolFdo ****************
        Try
            strFactura = txtFac.Text
        Catch exc As Exception
            strFactura = ""
        End Try
        Try
            strFol = txtFol.Text
        Catch exc As Exception
            strFol = ""
        End Try
        Try
            datFec = dtpFec.Value.Date
        Catch exc As Exception
            datFec = Today.Date
        End Try
        ' yyyyMMdd gives a four-digit year followed by a two-digit month and day, a fixed-width
        ' string that sorts in date order.
        strFechaG = Format(datFec, "yyyyMMdd").ToString
        Try
            decImp = txtImp.Text
        Catch exc As Exception
            decImp = 0
        End Try
        Try
            decTca = txtTca.Text
        Catch exc As Exception
            decTca = 1
        End Try
        Try
            strDesc = txtDes.Text.Trim
        Catch exc As Exception
            strDesc = ""
        End Try
    End Sub

    ''' <summary>
    ''' Blank strings go as NULL through ValorParam, while amount and rate are always sent as
    ''' decimals.
    ''' </summary>
    Private Sub Agrega_ParametrosFdo()
        prmDatos.Add(New SqlParameter("@Fac", ValorParam(strFactura)))
        prmDatos.Add(New SqlParameter("@Fol", ValorParam(strFol)))
        prmDatos.Add(New SqlParameter("@Fec", ValorParam(strFechaG)))
        prmDatos.Add(New SqlParameter("@Imp", CObj(decImp)))
        prmDatos.Add(New SqlParameter("@Tca", CObj(decTca)))
        prmDatos.Add(New SqlParameter("@Des", ValorParam(strDesc)))
        ' If(strFacAnt, "") covers strFacAnt still being Nothing before any row has been loaded
        ' from the grid.
        prmDatos.Add(New SqlParameter("@FacAnt", ValorParam(If(strFacAnt, ""))))
    End Sub

    ''' <summary>
    ''' Runs strDatos with the parameters in prmDatos on a fresh open of cnnBDPol, so callers must
    ''' fill both first. A failure is shown in a message box and not rethrown, so the caller carries
    ''' on.
    ''' </summary>
    Private Sub Actualiza_datos2()
        '****** Actualiza_datos realiza el cambio permanente de los datos. **************
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            cmdDatos.Parameters.AddRange(prmDatos.ToArray())
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            Call MessageBox.Show(exc.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Both collections are emptied: a SqlParameter can belong to only one parameter
            ' collection, and leftovers in prmDatos would be sent with the next statement.
            cmdDatos.Parameters.Clear()
            prmDatos.Clear()
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    Private Sub Grabar_Fdo()
        Try
            cnnBDFdo.ConnectionString = modstrcnnBDPol
            cnnBDFdo.Open()
            Dim cmdEliminar, cmdInsertar, cmdModificar As SqlCommand
            cmdInsertar = New SqlCommand("Insert PolFdo (PolFdo_Gpo,PolFdo_Ins,PolFdo_Max,PolFdo_Pes) values (" & _
            "@aGpo,@aFac,@aFec,@aImp,@aTca,@aDes)")
            cmdInsertar.Parameters.AddWithValue("@aGpo", txtFol.Text)
            cmdInsertar.Parameters.Add("@aFac", SqlDbType.Char, 8, "aFac")
            cmdInsertar.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmdInsertar.Parameters.Add("@aImp", SqlDbType.Decimal, 9, "aImp")
            cmdInsertar.Parameters.Add("@aTca", SqlDbType.Decimal, 9, "aTca")
            cmdInsertar.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdInsertar.Connection = cnnBDFdo
            dapCdx.InsertCommand = cmdInsertar
            cmdModificar = New SqlCommand("Update PolFdo Set PolFdo_Gpo = @aGpo, PolFdo_Fac = @aFac, " & _
                     "PolFdo_Fec = @aFec, PolFdo_Imp = @aImp, " & _
                     "PolFdo_Tca = @aTca, PolFdo_Des = @aDes " & _
                     "Where PolFdo_Con=@aCon")
            cmdModificar.Parameters.AddWithValue("@aGpo", ValorParam(txtFol.Text))
            cmdModificar.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdModificar.Parameters.Add("@aFac", SqlDbType.Char, 8, "aFac")
            cmdModificar.Parameters.Add("@aFec", SqlDbType.Date, 15, "aFec")
            cmdModificar.Parameters.Add("@aImp", SqlDbType.Date, 15, "aImp")
            cmdModificar.Parameters.Add("@aTca", SqlDbType.Decimal, 9, "aTca")
            cmdModificar.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdModificar.Connection = cnnBDFdo
            dapCdx.UpdateCommand = cmdModificar
            cmdEliminar = New SqlCommand("Delete PolFdo Where PolFdo_Con=@aCon")
            cmdEliminar.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdEliminar.Connection = cnnBDFdo
            dapCdx.DeleteCommand = cmdEliminar
            ' The adapter sends each changed row of tblCdx through the insert, update or delete
            ' command that matches its RowState.
            dapCdx.Update(dasCdx, "tblCdx")
            Beep()
        Catch exc As Exception
            Call MessageBox.Show(exc.Message.ToString())
        Finally
            dapCdx.Dispose()
            cnnBDFdo.Close()
            cnnBDFdo.Dispose()
        End Try
        ' The form is reset after the attempt, whether or not the update succeeded.
        Call Proceso_cancelar()
        txtFol.Focus()


    End Sub
    ''' <summary>
    ''' Same pattern as Actualiza_datos2, but against modstrcnnBDOpe and with no parameters, so
    ''' strDatos must be complete SQL. Errors are reported through Err.Number and Err.Description.
    ''' </summary>
    Private Sub Actualiza_datos()
        '****** Actualiza_datos realiza el cambio permanente de los datos. **************
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads every vwFdo row for the folio in txtFol into a new DataSet, rebinds the grid to its
    ''' default view, then refreshes the totals and the print button. davCdx still references that
    ''' view after Finally disposes the adapter and DataSet, and Calcula_total and the report read
    ''' it from there.
    ''' </summary>
    Private Sub Exhibe_Cdx()
        Try
            cnnBDFol.ConnectionString = modstrcnnBDPol
            cnnBDFol.Open()
            dasCdx.Clear()
            strCdx = "SELECT * FROM vwFdo" & _
                     " WHERE aFol = @aFol"
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDFol)
            dapCdx.SelectCommand.Parameters.AddWithValue("@aFol", ValorParam(txtFol.Text))
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tblCdx")
            datCdx = dasCdx.Tables("tblCdx")
            If Not dasCdx Is Nothing Then
                davCdx = New DataView
                davCdx = dasCdx.Tables("tblCdx").DefaultView
                grdCdx.DataSource = davCdx
                ' Moves to and highlights the first row when the grid has a current row.
                If grdCdx.CurrentRowIndex <> -1 Then
                    grdCdx.CurrentRowIndex = 0
                    grdCdx.Select(0)
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString())
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
        Call Calcula_total()
        Call Botones_ImprimeModifica()
    End Sub

    ''' <summary>
    ''' Printing is enabled only while the folio has listed rows.
    ''' </summary>
    Private Sub Botones_ImprimeModifica()
        If davCdx.Count > 0 Then
            tbaPrincipal.Buttons(4).Enabled = True
        Else
            tbaPrincipal.Buttons(4).Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Binds the grid to vwFdo filtered on a folio key of eight "A" characters, which gives the
    ''' grid its column set before a real folio is chosen.
    ''' </summary>
    Private Sub Carga_FormatoCdx()
        strClave = StrDup(8, "A")
        Try
            dasCdx.Clear()
            cnnBDOpeCdx.ConnectionString = modstrcnnBDPol
            cnnBDOpeCdx.Open()
            strCdx = "SELECT * FROM vwFdo" & _
                     " WHERE aFol  = " & PreparaStr(strClave)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDOpeCdx)
            dapCdx.Fill(dasCdx, "tblCdx")
            davCdx = New DataView
            davCdx = dasCdx.Tables("tblCdx").DefaultView
            grdCdx.DataSource = davCdx
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString())
        Finally
            dapCdx.Dispose()
            cnnBDOpeCdx.Close()
            cnnBDOpeCdx.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Looks up an invoice number across all folios in vwFdo and sets bolExisteFac, strFolAnt,
    ''' strCli, strNomCli and strNomCom for the clash message in Registra_Factura. These are cleared
    ''' first so a miss never shows values from an earlier lookup. Columns are read by ordinal (2,
    ''' 8, 9, 10), so the view's column order must stay fixed.
    ''' </summary>
    Private Sub Leer_Factura()
        strFolAnt = ""
        strCli = ""
        strNomCli = ""
        strNomCom = ""
        strFec = ""
        Try
            bolExisteFac = False
            cnnBDFac.ConnectionString = modstrcnnBDPol
            cnnBDFac.Open()
            strFac = "SELECT * FROM vwFdo" & _
                        " WHERE aFac = @aFac"
            cmdFac = New SqlClient.SqlCommand(strFac, cnnBDFac)
            cmdFac.Parameters.AddWithValue("@aFac", ValorParam(strFactura))
            dapFac.SelectCommand = New SqlClient.SqlCommand(strFac, cnnBDFac)
            darFac = cmdFac.ExecuteReader()
            ' Only the first matching row is read; each column has its own Try, so a null or
            ' wrongly typed value blanks only that field.
            If darFac.HasRows Then
                If darFac.Read() Then
                    Try
                        datFec = darFac.GetDateTime(1)
                    Catch exc As Exception
                        datFec = ""
                    End Try
                    Try
                        strFolAnt = darFac.GetString(2).ToString
                    Catch exc As Exception
                        strFolAnt = ""
                    End Try
                    Try
                        strCli = darFac.GetString(8).ToString.Trim
                    Catch exc As Exception
                        strCli = ""
                    End Try
                    Try
                        strNomCli = darFac.GetString(9).ToString.Trim
                    Catch exc As Exception
                        strNomCli = ""
                    End Try
                    Try
                        strNomCom = darFac.GetString(10).ToString.Trim
                    Catch exc As Exception
                        strNomCom = ""
                    End Try
                    bolExisteFac = True
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString())
        Finally
            cmdFac.Dispose()
            dapFac.Dispose()
            If darFac IsNot Nothing Then darFac.Close()
            cnnBDFac.Close()
            cnnBDFac.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the PolVta header for the folio in txtFol into the labels and sets bolExisteFol only
    ''' when a row is read; otherwise every label is blanked. Ordinals 1 to 5 and 33 feed lblFec,
    ''' lblCli, lblNomCli, lblNomCom, lblNomCiu and lblPre, so those positions in PolVta must not
    ''' move.
    ''' </summary>
    Private Sub Leer_Folio()
        Try
            bolExisteIns = False
            bolExisteFol = False
            cnnBDFol.ConnectionString = modstrcnnBDPol
            cnnBDFol.Open()
            strFol = "SELECT * FROM PolVta WHERE PolVta_Fol = @Fol"
            cmdFol = New SqlClient.SqlCommand(strFol, cnnBDFol)
            cmdFol.Parameters.AddWithValue("@Fol", ValorParam(txtFol.Text))
            dapFol.SelectCommand = New SqlClient.SqlCommand(strFol, cnnBDFol)
            darFol = cmdFol.ExecuteReader()
            ' Each column has its own Try, so a null column blanks only its label while the folio
            ' still counts as found.
            If darFol.HasRows Then
                If darFol.Read() Then
                    Try
                        lblFec.Text = darFol.GetDateTime(1).ToShortDateString
                    Catch exc As Exception
                        lblFec.Text = ""
                    End Try
                    Try
                        lblCli.Text = darFol.GetString(2).Trim
                    Catch exc As Exception
                        lblCli.Text = ""
                    End Try
                    Try
                        lblNomCli.Text = darFol.GetString(3).Trim
                    Catch exc As Exception
                        lblNomCli.Text = ""
                    End Try
                    Try
                        lblNomCom.Text = darFol.GetString(4).Trim
                    Catch exc As Exception
                        lblNomCom.Text = ""
                    End Try
                    Try
                        lblNomCiu.Text = darFol.GetString(5).Trim
                    Catch exc As Exception
                        lblNomCiu.Text = ""
                    End Try
                    Try
                        lblPre.Text = darFol.GetString(33).Trim
                    Catch exc As Exception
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
            MessageBox.Show(exc.Message.ToString())
        Finally
            cmdFol.Dispose()
            dapFol.Dispose()
            If darFol IsNot Nothing Then darFol.Close()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the invoice entry, and the number loaded for editing, and resets the date to today. The folio and its client details
    ''' stay.
    ''' </summary>
    Private Sub Inicializar_RegFact()
        txtFac.Text = ""
        strFacAnt = ""
        dtpFec.Value = Today.Date
        txtImp.Text = ""
        txtTca.Text = ""
        txtDes.Text = ""
        btnBorrar.Visible = False
        btnGrabar.Visible = False
    End Sub

    ''' <summary>
    ''' Toolbar button 4 is the report button handled in tbaPrincipal_ButtonClick, so this switches
    ''' printing, not saving.
    ''' </summary>
    Private Sub ActivarInactivar_Grabar(ByVal bolValor As Boolean)
        tbaPrincipal.Buttons(4).Enabled = bolValor
    End Sub
    ''' <summary>
    ''' Clears header and entry fields, locks the entry fields and sets the print button from
    ''' whatever davCdx holds at that moment.
    ''' </summary>
    Private Sub Inicializar_Campos()
        Call Inicializar_camposTxt()
        Call Inicializar_RegFact()
        Call ActivarInactivar_Registro(False)
        Call Inicializa_Registro()
    End Sub
    ''' <summary>
    ''' Hides the edit and delete buttons and enables printing only when davCdx already has rows.
    ''' </summary>
    Private Sub Inicializa_Registro()
        Call ActivarInactivar_BotonesInsumo(False)
        If davCdx.Count > 0 Then
            Call ActivarInactivar_Grabar(True)
        Else
            Call ActivarInactivar_Grabar(False)
        End If
    End Sub

    Private Sub Inicializar_camposTxt()
        txtFol.Text = ""
        lblFec.Text = ""
        lblCli.Text = ""
        lblNomCli.Text = ""
        lblNomCom.Text = ""
        lblNomCiu.Text = ""
        lblPre.Text = ""
        lblReg.Text = ""
        ErrorProv.SetError(txtFol, "")
        ErrorProv.SetError(dtpFec, "")
        ErrorProv.SetError(txtFac, "")
        ErrorProv.SetError(txtImp, "")
        ErrorProv.SetError(txtTca, "")
        ErrorProv.SetError(txtDes, "")
        ' Resetting here makes the first save after any clear an insert.
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' These fields are unlocked by a full invoice number or a grid click, and locked again by each
    ''' save and by initialisation.
    ''' </summary>
    Private Sub ActivarInactivar_Registro(ByVal bolValor As Boolean)
        txtFac.Enabled = bolValor
        dtpFec.Enabled = bolValor
        txtImp.Enabled = bolValor
        txtTca.Enabled = bolValor
        txtDes.Enabled = bolValor
    End Sub

    Private Sub ActivarInactivar_BotonesInsumo(ByVal bolValor As Boolean)
        btnBorrar.Visible = bolValor
        btnGrabar.Visible = bolValor
    End Sub

    ''' <summary>
    ''' Fills slots 0 to 7; slots 8 to 10 stay Nothing.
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
    ''' Turns text into a SQL literal: blank or whitespace-only text gives the bare word NULL;
    ''' otherwise quotes are doubled and the trimmed text is wrapped in single quotes, e.g. ab'c
    ''' becomes 'ab''c'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" & strValor.Trim & "'"
        End If
    End Function

    ''' <summary>
    ''' Parameter counterpart of PreparaStr: blank or whitespace-only text becomes DBNull.Value so
    ''' the column receives NULL, and anything else is sent trimmed, e.g. " 00000123 " goes as
    ''' "00000123".
    ''' </summary>
    Private Function ValorParam(ByVal strValor As String) As Object
        If strValor.Trim = "" Then
            Return DBNull.Value
        End If
        Return strValor.Trim
    End Function

    ''' <summary>
    ''' For 1 the Yes/No answer is left in Respuesta for the caller to test; for 2 a warning is
    ''' shown; any other value shows nothing.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case 2
                Call MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
    End Sub

    ''' <summary>
    ''' modOpciones holds one flag character per option, and a "1" at the 1-based position intAut
    ''' enables menu item intJ. E.g. with "101" and intAut = 2 the character is "0" and the item is
    ''' disabled.
    ''' </summary>
    Private Sub Autoriza_opcion()
        If Mid(modOpciones, intAut, 1) = "1" Then
            ctrlMenu(intJ).Enabled = True
        Else
            ctrlMenu(intJ).Enabled = False
        End If
    End Sub

End Class
