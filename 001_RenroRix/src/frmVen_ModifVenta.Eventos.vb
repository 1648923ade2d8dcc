' Loads one sale record by its folio into an editing form and writes the edited values back with
' an UPDATE. Typing or picking a full-length folio runs Leer_Folio, which fills the controls and
' form fields from the PolVta row and then calls Leer_Cli to show the names for the client key in
' txtAut. Grabar_Vta builds the UPDATE from those fields and hands it to Actualiza_datos through
' the shared strDatos field. Inicializar_camposTxt resets everything and runs inside the bLoad
' flag so the TextChanged handlers skip their lookups while text is cleared. All SQL is built by
' concatenating values passed through PreparaStr.
Imports System.Data.SqlClient

Partial Public Class frmVen_ModifVenta
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    Private Sub frmVen_ModifVenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Exhibimos el logo
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo

        ' The module-level keys are cleared here because the pick-list dialogs elsewhere in this
        ' form hand their results back through shared module fields of the same kind.
        modClaveAse = ""
        modClaveDep = ""
        modClaveZon = ""
        modClaveGpo = ""
        Msg_Error()
        ' bLoad stays True only while the fields are cleared, so the txtFol and txtAut TextChanged
        ' handlers exit at once instead of running database lookups on empty text.
        bLoad = True
        Inicializar_camposTxt()
        bLoad = False

        ' determinamos el computador y el directorio de dllActualizaSsKey
        strPf = Environment.GetEnvironmentVariable("processor_architecture")
        ' When the variable reads AMD64 the 32-bit Program Files folder is chosen; any other
        ' value, including a missing variable, falls back to the plain Program Files folder.
        If strPf = "AMD64" Then
            strPf = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPf = Environment.GetEnvironmentVariable("programfiles")
        End If

        ' Save stays disabled until a folio has been found and loaded by txtFol_TextChanged.
        tbaPrincipal.Buttons.Item(2).Enabled = False

        txtFol.Enabled = True
        txtFol.Focus()
    End Sub

    Private Sub frmVen_ModifVenta_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed

        ' bLoad is not raised here, so the TextChanged handlers do run, but the length check
        ' against MaxLength keeps them from querying on the cleared text.
        Inicializar_camposTxt()

    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Buttons are picked by their index in the toolbar, so adding or reordering buttons
        ' changes which branch runs.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2 ' Guardar
                Try

                    ' Grabar_Vta shows the error and rethrows it, so the form is cleared only
                    ' when the update succeeded.
                    Grabar_Vta()
                    Proceso_cancelar()
                    txtFol.Enabled = True
                    txtFol.Focus()

                Catch ex As Exception
                End Try

            ' Cancel clears the form and returns the user to the folio box; any error is
            ' swallowed.
            Case 4 ' Cancelar
                Try

                    Proceso_cancelar()
                    txtFol.Enabled = True
                    txtFol.Focus()
                Catch ex As Exception
                End Try

            Case 6 ' Pagos conveniados

                Cursor.Current = Cursors.WaitCursor
                Dim frmPag_ConvenioNew As New frmVen_AltaPagosConv
                ' mImpReg is zeroed before each modal dialog opens; the cursor is reset only after
                ' the dialog closes, because ShowDialog blocks.
                mImpReg = 0
                frmPag_ConvenioNew.ShowDialog()
                Cursor.Current = Cursors.Default

            Case 8 ' Asginacion de series

                Cursor.Current = Cursors.WaitCursor
                Dim frmSeriesNew As New frmVen_AltaSeries
                mImpReg = 0
                frmSeriesNew.ShowDialog()
                Cursor.Current = Cursors.Default


        End Select

    End Sub

#End Region

#Region "Eventos de los objetos"

    Private Sub txtFol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFol.TextChanged
        If bLoad = True Then
            Exit Sub
        End If

        ' The lookup only runs once the text reaches MaxLength, which the Enter-key padding in
        ' txtFol_KeyDown brings about.
        If Len(txtFol.Text) = txtFol.MaxLength Then
            Leer_Folio()
            ' On a missing folio the box stays editable and carries the error icon; on success it
            ' is locked so the loaded record cannot be swapped mid-edit.
            If bolExisteFol = False Then
                txtFol.Enabled = True
                txtFol.Focus()
                ErrorProv.SetError(txtFol, "No existe el folio")
                txtFol.Focus()
            Else

                ErrorProv.SetError(txtFol, "")

                txtFol.Enabled = False

                ' The credit figures are computed from the freshly loaded fields before the detail
                ' controls are enabled and Save is switched on.
                Calcular_Credito()
                ActivarInactivar_Campos2(True)

                tbaPrincipal.Buttons.Item(2).Enabled = True
                txtAut.Focus()
            End If
        Else
        End If
    End Sub

    Private Sub txtFol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFol.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtFol.Text) <> 0 Then
                ' Left-pads with zeros to eight characters, for example "123" becomes "00000123".
                ' Setting Text fires txtFol_TextChanged, which looks up the folio once the length
                ' equals MaxLength.
                txtFol.Text = StrDup(8 - Len(txtFol.Text), "0") & txtFol.Text
            Else
                txtFol.Focus()
            End If
        End If
    End Sub

    Private Sub txtFol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFol.KeyPress
        ' Enter, Tab and Escape are swallowed so they insert nothing; digits and control keys such
        ' as Backspace pass, and every other character is rejected.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Tab) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtAut_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAut.TextChanged
        If bLoad = True Then
            Exit Sub
        End If
        ' Same pattern as the folio box: a full-length key triggers the client lookup, and on
        ' success focus moves on to txtAse.
        If Len(txtAut.Text) = txtAut.MaxLength Then
            Leer_Cli()
            If bolExisteCli = False Then
                ErrorProv.SetError(txtAut, "No existe el folio")
                txtAut.Focus()
            Else
                ErrorProv.SetError(txtAut, "")
                txtAse.Focus()
            End If
        Else
        End If
    End Sub

    Private Sub txtAut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAut.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtAut.Text) <> 0 Then
                ' Pads the client key to five characters, for example "42" becomes "00042", which
                ' fires txtAut_TextChanged.
                txtAut.Text = StrDup(5 - Len(txtAut.Text), "0") & txtAut.Text
            Else
                txtAut.Focus()
            End If

        End If
    End Sub

    Private Sub txtAut_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAut.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Tab) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Leer_Folio()
        Try
            ' Cleared first so that any exit before the row is fully read, including an exception,
            ' reports the folio as missing.
            bolExisteFol = False

            'Conexion a la base de datos
            cnnBDFol.ConnectionString = modstrcnnBDPol
            cnnBDFol.Open()

            ' The folio is passed through PreparaStr, so an empty box yields "= NULL", which under
            ' the default ANSI_NULLS setting matches no row.
            strFol = "SELECT * FROM PolVta WHERE PolVta_Fol = " & PreparaStr(txtFol.Text)

            cmdFol = New SqlCommand(strFol, cnnBDFol)
            dapFol.SelectCommand = New SqlCommand(strFol, cnnBDFol)

            ' SELECT * with fixed column ordinals below means the column order of PolVta decides
            ' which value lands in which control.
            darFol = cmdFol.ExecuteReader()

            'Imprimimos el contenido
            If darFol.HasRows = True Then
                If darFol.Read() = True Then
                    ' Each column is read in its own Try so a NULL or type mismatch falls back to
                    ' a default instead of aborting the load: dates fall back to today, text to
                    ' empty, amounts to 0, and the month count and exchange rate to 1.
                    Try
                        ' Going through the short date string drops the time portion, leaving only
                        ' the date.
                        dtpFec.Value = CDate(darFol.GetDateTime(1).ToShortDateString)
                    Catch exc As Exception
                        dtpFec.Value = Today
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
                        txtAse.Text = darFol.GetString(6).Trim
                    Catch exc As Exception
                        txtAse.Text = ""
                    End Try

                    Try
                        lblNomAse.Text = darFol.GetString(7).Trim
                    Catch exc As Exception
                        lblNomAse.Text = ""
                    End Try

                    Try
                        decSub2 = darFol.GetDecimal(14)
                    Catch exc As Exception
                        decSub2 = 0
                    End Try

                    Try
                        decCms = darFol.GetDecimal(32)
                    Catch exc As Exception
                        decCms = 0
                    End Try

                    ' This derives the commission percent from commission over subtotal. For
                    ' example, Cms 50 and Sub2 1000 give 5, shown as "5.00". A zero or negative
                    ' subtotal gives 0 and never divides.
                    If decSub2 > 0 Then
                        decPcms = decCms / decSub2 * 100
                    Else
                        decPcms = 0
                    End If

                    txtPcms.Text = Format(decPcms, "#0.00")

                    Try
                        txtDes.Text = darFol.GetString(10).Trim
                    Catch exc As Exception
                        txtDes.Text = ""
                    End Try

                    Try
                        decVta = darFol.GetDecimal(11)
                    Catch exc As Exception
                        decVta = 0
                    End Try
                    txtVta.Text = Format(decVta, "#,##0.00")

                    Try
                        decPdsc = darFol.GetDecimal(12)
                    Catch exc As Exception
                        decPdsc = 0
                    End Try
                    txtPdsc.Text = Format(decPdsc, "#0.00")

                    Try
                        decDsc = darFol.GetDecimal(13)
                    Catch exc As Exception
                        decDsc = 0
                    End Try
                    txtDsc.Text = Format(decDsc, "#,##0.00")


                    Try
                        decPant = darFol.GetDecimal(22)
                    Catch exc As Exception
                        decPant = 0
                    End Try
                    txtPant.Text = Format(decPant, "#0.00")

                    Try
                        decMes = darFol.GetDecimal(15)
                    Catch exc As Exception
                        ' A failed read gives 1 month rather than 0.
                        decMes = 1
                    End Try
                    txtMes.Text = Format(decMes, "#0")

                    Try
                        decPint = darFol.GetDecimal(16)
                    Catch exc As Exception
                        decPint = 0
                    End Try
                    txtPInt.Text = Format(decPint, "#0.00")

                    Try
                        decInt = darFol.GetDecimal(17)
                    Catch exc As Exception
                        decInt = 0
                    End Try
                    txtInt.Text = Format(decInt, "#0.00")

                    Try
                        decPiva = darFol.GetDecimal(19)
                    Catch exc As Exception
                        decPiva = 0
                    End Try
                    txtPiva.Text = Format(decPiva, "#0.00")

                    Try
                        decTca = darFol.GetDecimal(29)
                    Catch exc As Exception
                        ' A failed read gives an exchange rate of 1, matching the zero guard in
                        ' Grabar_Vta and Inicializar_camposTxt.
                        decTca = 1
                    End Try
                    txtTca.Text = Format(decTca, "##0.0000")

                    Try
                        ' Assigning txtAut fires txtAut_TextChanged, which may already run
                        ' Leer_Cli and move focus; the explicit call below then loads the client
                        ' names again.
                        txtAut.Text = darFol.GetString(39).Trim
                    Catch exc As Exception
                        txtAut.Text = ""
                    End Try

                    ' Leer_Cli opens its own connection, so it can run while darFol still holds
                    ' this reader open.
                    Leer_Cli()

                    Try
                        dtpFecAnt.Value = darFol.GetDateTime(27)
                    Catch exc As Exception
                        dtpFecAnt.Value = Today.Date
                    End Try

                    Try
                        dtpFecPri.Value = darFol.GetDateTime(28)
                    Catch exc As Exception
                        dtpFecPri.Value = Today.Date
                    End Try

                    ' Set only after every column has been read, so a failure anywhere above
                    ' leaves the folio reported as missing.
                    bolExisteFol = True
                End If

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' Cleanup runs on success and failure alike; the reader is closed before its
            ' connection.
            cmdFol.Dispose()
            dapFol.Dispose()
            If darFol IsNot Nothing Then darFol.Close()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
    End Sub

    Private Sub Leer_Cli()
        Try
            ' Reset first so a failed query or an empty result leaves the client reported as
            ' missing.
            bolExisteCli = False
            'Conexion a la base de datos
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            ' The key comes straight from txtAut, so Leer_Folio must set that box before calling
            ' here.
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " & PreparaStr(txtAut.Text)

            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpeCli)

            darCli = cmdCli.ExecuteReader()

            'Imprimimos el contenido
            If darCli.HasRows = True Then
                If darCli.Read() = True Then
                    Try
                        ' Only the two name columns, ordinals 2 and 25, are read; an unreadable
                        ' value leaves the label empty.
                        lblNomAut.Text = darCli.GetString(2).Trim
                    Catch exc As Exception
                        lblNomAut.Text = ""
                    End Try
                    Try
                        lblNomAutCom.Text = darCli.GetString(25).Trim
                    Catch exc As Exception
                        lblNomAutCom.Text = ""
                    End Try

                    bolExisteCli = True
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            If darCli IsNot Nothing Then darCli.Close()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try
    End Sub

    Private Sub Grabar_Vta()
        ' Dates are read back from the pickers' text and formatted as yyyyMMdd, a form SQL Server
        ' reads the same way under any language setting.
        strFechaG = Format(CDate(dtpFec.Text), "yyyyMMdd").ToString
        strfechaG2 = Format(CDate(dtpFecAnt.Text), "yyyyMMdd").ToString
        strFechaG3 = Format(CDate(dtpFecPri.Text), "yyyyMMdd").ToString

        ' A zero exchange rate is forced to 1 before it is written.
        If decTca = 0 Then
            decTca = 1
        End If

        ' Math.Round defaults to rounding halves to even, so 2.345 becomes 2.34 and 2.355 becomes
        ' 2.36.
        decPdsc = Math.Round(decPdsc, 2)
        decPant = Math.Round(decPant, 2)
        decCms = Math.Round(decCms, 2)

        Try
            ' Values come from form fields rather than the text boxes, so they must already hold
            ' the current figures when Save is clicked. PolVta_Sub2 and PolVta_VtaDls both take
            ' decTot, and every value, numbers included, is quoted by PreparaStr.
            strCdx = "UPDATE PolVta SET PolVta_FecVta = " & PreparaStr(strFechaG) & _
                                " ,PolVta_Aut = " & PreparaStr(txtAut.Text) & _
                                " ,PolVta_Age = " & PreparaStr(txtAse.Text) & _
                                " ,PolVta_NomAge = " & PreparaStr(lblNomAse.Text) & _
                                " ,PolVta_DesVta = " & PreparaStr(txtDes.Text) & _
                                " ,PolVta_Sub1 = " & PreparaStr(CStr(decVta)) & _
                                " ,PolVta_Pdsc = " & PreparaStr(CStr(decPdsc)) & _
                                " ,PolVta_Dsc = " & PreparaStr(CStr(decDsc)) & _
                                " ,PolVta_Sub2 = " & PreparaStr(CStr(decTot)) & _
                                " ,PolVta_Mes = " & PreparaStr(CStr(decMes)) & _
                                " ,PolVta_Pint = " & PreparaStr(CStr(decPint)) & _
                                " ,PolVta_Int = " & PreparaStr(CStr(decInt)) & _
                                " ,PolVta_Sub3 = " & PreparaStr(CStr(decTotTot)) & _
                                " ,PolVta_Piva = " & PreparaStr(CStr(decPiva)) & _
                                " ,PolVta_Iva = " & PreparaStr(CStr(decTotIva)) & _
                                " ,PolVta_Tot = " & PreparaStr(CStr(decGndTot)) & _
                                " ,PolVta_Pant = " & PreparaStr(CStr(decPant)) & _
                                " ,PolVta_Ant = " & PreparaStr(CStr(decAnt)) & _
                                " ,PolVta_AntIva = " & PreparaStr(CStr(decAntIva)) & _
                                " ,PolVta_ImpMes = " & PreparaStr(CStr(decImpMes)) & _
                                " ,PolVta_PagMesIva = " & PreparaStr(CStr(decPagMesIva)) & _
                                " ,PolVta_FecAnt = " & PreparaStr(strfechaG2) & _
                                " ,PolVta_FecPri = " & PreparaStr(strFechaG3) & _
                                " ,PolVta_Tca = " & PreparaStr(CStr(decTca)) & _
                                " ,PolVta_VtaDls = " & PreparaStr(CStr(decTot)) & _
                                " ,PolVta_VtaPes = " & PreparaStr(CStr(decTotPes)) & _
                                " ,PolVta_Cms = " & PreparaStr(CStr(decCms)) & _
                            " WHERE PolVta_Fol = " & PreparaStr(txtFol.Text)

            ' ejecutamos el query
            dapCdx.InsertCommand = New SqlCommand(strCdx, cnnBDPol) 'cadena de sql  
            ' Actualiza_datos takes its SQL only through strDatos, so this assignment has to come
            ' before the call.
            strDatos = strCdx
            Actualiza_datos()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Rethrowing after the message lets the Save branch skip clearing the form, so the
            ' user keeps the edits.
            Throw
        Finally
            dapCdx.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Clears the fields, which also disables Save, and then disables Save once more through
    ''' ActivarInactivar_controles.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
    End Sub

    ''' <summary>
    ''' This runs whatever SQL is in strDatos on a fresh connection to the sales database. Errors
    ''' are rethrown to the caller, which shows them.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try

            cnnBDPol.ConnectionString = modstrcnnBDPol
            ' The connection string is set again on each call, so the method works even after the
            ' Finally below has disposed the previous connection.
            cnnBDPol.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()

        Catch ex As Exception
            Throw
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    Private Sub ActivarInactivar_controles(ByVal bolValor As Boolean)
        tbaPrincipal.Buttons.Item(2).Enabled = bolValor
    End Sub

    Private Sub Inicializar_camposTxt()
        ' The plain fields are enabled first and the detail fields disabled at the end by
        ' ActivarInactivar_Campos2(False), so only the folio entry is open after a reset.
        ActivarInactivar_campos(True)
        txtFol.Text = ""
        ' Today's date without a time part.
        dtpFec.Value = CDate(Today.ToShortDateString)
        txtAut.Text = ""
        lblNomAut.Text = ""
        lblNomAutCom.Text = ""

        lblNomCli.Text = ""
        lblNomCom.Text = ""
        lblCli.Text = ""

        txtAse.Text = ""
        lblNomAse.Text = ""
        txtDes.Text = ""

        strCveIns = ""
        strTipIns = ""
        strIns = ""
        strDesIns = ""

        tbaPrincipal.Buttons.Item(2).Enabled = False

        decInsLis = 0
        decInsDsc = 0
        decInsSub1 = 0
        decInsInt = 0
        decInsSub2 = 0
        decInsIva = 0
        decInsTot = 0
        strSerie = ""

        ' The percentage boxes get display defaults while the matching decimal fields below are
        ' zeroed, so screen and fields differ until a folio is loaded.
        txtPdsc.Text = "10.00"
        txtPInt.Text = "18.00"
        txtPiva.Text = "11.00"
        txtMes.Text = "12"
        txtPant.Text = "50.00"
        txtPcms.Text = "5.00"

        txtTca.Text = Format(modTca, "##0.0000")
        lblCms.Text = ""
        lblTotPes.Text = ""

        ' The exchange rate starts from the module-wide rate, with zero replaced by 1 so later
        ' multiplications cannot produce zero totals.
        decTca = modTca

        If decTca = 0 Then
            decTca = 1
        End If

        txtVta.Text = ""
        txtDsc.Text = ""

        chkIva.Checked = False

        txtTot.Text = ""
        txtAnt.Text = ""
        txtImpMes.Text = ""

        lblPagMes.Text = ""
        lblAnt.Text = ""

        txtInt.Text = ""

        lblSubTot.Text = ""
        txtIva.Text = ""

        lblTotTot.Text = ""
        lblGndTot.Text = ""

        decCan = 0
        decUni = 0
        decVta = 0
        decDsc = 0
        decTot = 0
        decPant = 0
        decAnt = 0
        intMes = 0
        decInt = 0
        decImpMes = 0

        ErrorProv.SetError(txtAut, "")
        ErrorProv.SetError(txtAse, "")
        ErrorProv.SetError(txtDes, "")
        ErrorProv.SetError(txtVta, "")
        ErrorProv.SetError(txtDsc, "")
        ErrorProv.SetError(txtTot, "")
        ErrorProv.SetError(txtPant, "")
        ErrorProv.SetError(txtAnt, "")
        ErrorProv.SetError(txtMes, "")
        ErrorProv.SetError(txtPInt, "")
        ErrorProv.SetError(txtImpMes, "")

        ActivarInactivar_Campos2(False)

    End Sub

    ''' <summary>
    ''' Scans strTemporal one character at a time and sets bolError at the first single quote; an
    ''' empty string leaves bolError False.
    ''' </summary>
    Private Sub Valida_campoComilla()
        bolError = False

        For intI = 1 To Len(strTemporal)
            If Mid(strTemporal, intI, 1) = "'" Then
                bolError = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns a value into a SQL literal: a blank or all-space value becomes the unquoted word NULL,
    ''' otherwise it is trimmed, single quotes are doubled and the result is wrapped in quotes, for
    ''' example " O'Neil " becomes 'O''Neil'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            Return "'" & strValor.Trim.Replace("'", "''") & "'"
        End If
    End Function

    ''' <summary>
    ''' Always returns True; it checks nothing.
    ''' </summary>
    Private Function ValidaCampos() As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Fills MsgErr at indexes 0 to 7, so that array must hold at least eight entries before this
    ''' runs from Load.
    ''' </summary>
    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Solo números"
        MsgErr(3) = "Solo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de Estado"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub

    ''' <summary>
    ''' Case 1 asks for confirmation and stores the reply in Respuesta; case 2 only warns; any other
    ''' value shows nothing and leaves Respuesta unchanged.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
    End Sub

#End Region

  
    Private Sub mnConFol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnConFol.Click
        ' The dialog returns its choice through modClaveFol; a non-empty key is put into txtFol,
        ' whose TextChanged handler loads the folio when the length matches MaxLength.
        frmConFol.ShowDialog()
        If modClaveFol = "" Then
            txtFol.Focus()
        Else
            txtFol.Text = modClaveFol
            txtFol.Focus()
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Same as the folio picker, but for the client key: the dialog returns it in modClaveCli,
        ' and assigning txtAut triggers the client lookup.
        frmConCli.ShowDialog()
        If modClaveCli = "" Then
            txtAut.Focus()
        Else
            txtAut.Text = modClaveCli
            txtAut.Focus()
        End If
    End Sub

End Class
