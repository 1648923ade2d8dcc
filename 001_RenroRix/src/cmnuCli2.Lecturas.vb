Imports System.Data.SqlClient

Partial Public Class cmnuCli2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the second client key typed in txtCli2 and only records whether a matching OpeCli
    ''' row exists; the result lives in bolExisteCli2, which ValidaCampos checks before a sale can
    ''' be saved.
    ''' </summary>
    Private Sub Leer_Cli2()
        Try
            ' Reset before any database work so that a failed connection, a query error or a
            ' missing row all leave the client marked as absent.
            bolExisteCli2 = False

            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()

            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " & PreparaStr(txtCli2.Text)
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            ' The adapter gets a second command with the same text, but only cmdCli is executed
            ' here; the adapter is disposed in Finally without ever being filled.
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpeCli)
            darCli = cmdCli.ExecuteReader

            ' HasRows is checked first and Read then moves to the first row; none of the row's
            ' columns are used, only the fact that it exists.
            If darCli.HasRows Then
                If darCli.Read Then
                    bolExisteCli2 = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' Cleanup runs on success and on error; the reader is closed only when ExecuteReader
            ' got far enough to create it.
            cmdCli.Dispose()
            dapCli.Dispose()
            If darCli IsNot Nothing Then darCli.Close()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Turns the city key in strCveCiu, which the caller must set first, into the name label and
    ''' the state key strEdo; all three outputs are cleared first so a missing city shows blank
    ''' values.
    ''' </summary>
    Private Sub Leer_Ciudad()
        Try
            lblCiu.Text = ""
            lblNomCiu.Text = ""
            strEdo = ""

            cnnBDOpeCiu.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCiu.Open()

            strCiu = "SELECT * FROM OpeCiu WHERE OpeCiu_Cve = " & PreparaStr(strCveCiu)
            cmdCiu = New SqlCommand(strCiu, cnnBDOpeCiu)
            dapCiu.SelectCommand = New SqlCommand(strCiu, cnnBDOpeCiu)
            darCiu = cmdCiu.ExecuteReader

            If darCiu.HasRows Then
                If darCiu.Read Then            'Leyó un registro
                    ' Column 1 of OpeCiu holds the city name and column 2 the state key, so these
                    ' positions must follow the table's column order.
                    lblNomCiu.Text = darCiu.GetString(1).Trim
                End If
                ' The state read has its own Try, so a null state column, which makes GetString
                ' throw, yields an empty strEdo without a message box.
                Try
                    strEdo = darCiu.GetString(2).Trim
                Catch ex As Exception
                    strEdo = ""
                End Try
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdCiu.Dispose()
            dapCiu.Dispose()
            If darCiu IsNot Nothing Then darCiu.Close()
            cnnBDOpeCiu.Close()
            cnnBDOpeCiu.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Only checks whether the group key in modClaveGpo exists in OpeGpo and sets bolExisteGpo;
    ''' unlike Leer_Gpo it fills no labels and runs on the shared cnnBDOpe connection.
    ''' </summary>
    Private Sub Leer_Grupo()
        Try
            bolExisteGpo = False
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(modClaveGpo)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpe)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpe)
            darGpo = cmdGpo.ExecuteReader

            If darGpo.HasRows Then
                If darGpo.Read Then            'Leyó un registro
                    bolExisteGpo = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the agent typed in txtAse from PolAse, fills its labels and then turns the department
    ''' and zone keys into names through Leer_Des; bolExisteAse becomes true only after every step
    ''' in the Read branch has run.
    ''' </summary>
    Private Sub Leer_Ase()
        Try
            bolExisteAse = False
            cnnBDPolAse.ConnectionString = modstrcnnBDPol
            cnnBDPolAse.Open()

            strAse = "SELECT * FROM PolAse WHERE PolAse_Cve = " & PreparaStr(txtAse.Text)
            cmdAse = New SqlCommand(strAse, cnnBDPolAse)
            dapAse.SelectCommand = New SqlCommand(strAse, cnnBDPolAse)
            darAse = cmdAse.ExecuteReader

            If darAse.HasRows Then
                If darAse.Read Then
                    ' Each column is read in its own Try, so a null value blanks just that label
                    ' and the remaining columns are still read.
                    Try
                        lblAse.Text = darAse.GetString(1).Trim
                    Catch ex As Exception
                        lblAse.Text = ""
                    End Try
                    Try
                        lblNcAse.Text = darAse.GetString(2).Trim
                    Catch ex As Exception
                        lblNcAse.Text = ""
                    End Try
                    Try
                        lblDep.Text = darAse.GetString(3).Trim
                    Catch ex As Exception
                        lblDep.Text = ""
                    End Try
                    ' Leer_Des takes its query from strDes and returns the name in strNom, so the
                    ' query can only be built once lblDep is filled. Leer_Des opens its own
                    ' connection because cnnBDPolAse still holds the open darAse reader, and
                    ' ADO.NET allows only one open reader per connection unless multiple active
                    ' result sets are enabled.
                    strDes = "SELECT * FROM PolDep WHERE PolDep_Cve = " & PreparaStr(lblDep.Text)       'Armo el string
                    Leer_Des()        'Leo descripciones
                    lblNomDep.Text = strNom
                    Try
                        lblZona.Text = darAse.GetString(4).Trim
                    Catch ex As Exception
                        lblZona.Text = ""
                    End Try
                    ' The zone follows the same pattern with column 4; this second lookup
                    ' overwrites the shared strNom, so the department name must be copied out
                    ' before it runs, as it is above.
                    strDes = "SELECT * FROM PolZon WHERE PolZon_Cve = " & PreparaStr(lblZona.Text)       'Armo el string
                    Leer_Des()        'Leo descripciones
                    lblNomZona.Text = strNom
                    bolExisteAse = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdAse.Dispose()
            dapAse.Dispose()
            If darAse IsNot Nothing Then darAse.Close()
            cnnBDPolAse.Close()
            cnnBDPolAse.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs whatever SELECT the caller put in strDes and returns column 1 of the first row in
    ''' strNom; strNom stays empty when nothing matches or the column is null, and bolExisteDes
    ''' reports whether a row was read.
    ''' </summary>
    Private Sub Leer_Des()
        Try
            bolExisteDes = False
            strNom = ""

            cnnBDPolDes.ConnectionString = modstrcnnBDPol
            cnnBDPolDes.Open()
            cmdDes = New SqlCommand(strDes, cnnBDPolDes)
            dapDes.SelectCommand = New SqlCommand(strDes, cnnBDPolDes)
            darDes = cmdDes.ExecuteReader

            If darDes.HasRows Then
                If darDes.Read Then
                    Try
                        ' The empty Catch leaves strNom empty for a null name while the row still
                        ' counts as found below.
                        strNom = darDes.GetString(1).Trim   'Tomo el valor leído
                    Catch ex As Exception
                    End Try
                    bolExisteDes = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdDes.Dispose()
            dapDes.Dispose()
            If darDes IsNot Nothing Then darDes.Close()
            cnnBDPolDes.Close()
            cnnBDPolDes.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Resets the whole sale form for a new entry: loads the print options, rebinds both grids,
    ''' enables the header fields, assigns the next folio and clears every total, label, working
    ''' variable and error marker.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        ' Must run before the checks below, which read characters 2 through 5 of mVecPol as on/off
        ' flags; for example "0110100" checks chkImpVta, chkImpEdoCta and chkImpPed and leaves
        ' chkImpFac unchecked.
        Leer_ParametrosPol()
        If Mid(mVecPol, 2, 1) = "1" Then chkImpVta.Checked = True Else chkImpVta.Checked = False
        If Mid(mVecPol, 3, 1) = "1" Then chkImpEdoCta.Checked = True Else chkImpEdoCta.Checked = False
        If Mid(mVecPol, 4, 1) = "1" Then chkImpFac.Checked = True Else chkImpFac.Checked = False
        If Mid(mVecPol, 5, 1) = "1" Then chkImpPed.Checked = True Else chkImpPed.Checked = False
        chkIns.Checked = True
        chkCxc.Checked = True
        chkPre.Checked = True
        chkFac.Checked = False
        btnCrearCxc.Enabled = False
        bolNvoIns = True
        bolNvoCdx = True
        Exhibe_Ins()
        Exhibe_Cdx()
        ActivarInactivar_InsumoAct(False)
        ActivarInactivar_CdxAct(False)
        ' ActivarInactivar_campos already calls ActivarInactivar_Insumo(False), so the product
        ' inputs end up disabled either way.
        ActivarInactivar_campos(True)
        ActivarInactivar_Insumo(False)
        ActivarInactivar_Cdx(False)
        ActivarInactivar_Cxc(False)
        txtFol.Text = ""
        ' txtFol is cleared first and then refilled with the next folio taken from OpeFol.
        Asigna_Folio()
        dtpFec.Value = CDate(Today.ToShortDateString)
        txtCli.Text = ""
        txtCli2.Text = ""
        lblCli.Text = ""
        lblNomCom.Text = ""
        lblZon.Text = ""
        lblNomZon.Text = ""
        lblCiu.Text = ""
        lblNomCiu.Text = ""
        lblGpo.Text = ""
        lblNomGpo.Text = ""
        txtAse.Text = ""
        lblAse.Text = ""
        lblNcAse.Text = ""
        lblDep.Text = ""
        lblNomDep.Text = ""
        lblZona.Text = ""
        lblNomZona.Text = ""
        txtPos.Text = ""
        txtRem.Text = ""
        txtDes.Text = ""
        strCveIns = ""
        strTipIns = ""
        strIns = ""
        strDesIns = ""
        lblReg1.Text = ""
        lblLis.Text = ""
        lblDsc.Text = ""
        lblSub1.Text = ""
        lblInt.Text = ""
        lblSub2.Text = ""
        lblIva.Text = ""
        lblTot.Text = ""
        tbaPrincipal.Buttons(2).Enabled = False
        decInsLis = 0
        decInsDsc = 0
        decInsSub1 = 0
        decInsInt = 0
        decInsSub2 = 0
        decInsIva = 0
        decInsTot = 0
        strSerie = ""
        txtPdsc.Text = "10.00"
        txtPint.Text = "18.00"
        txtMes.Text = "12"
        txtPant.Text = "50.00"
        txtPcms.Text = "5.00"
        ' For example, a modTca of 17.5 is shown as "17.5000".
        txtTca.Text = Format(modTca, "##0.0000")
        lblCms.Text = ""
        lblTotPes.Text = ""
        ' A zero rate is replaced by 1 so that amounts multiplied by decTca, as in Grabar_Cdx, are
        ' not turned into zero.
        decTca = modTca
        If decTca = 0 Then decTca = 1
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
        decPint = 0
        decImpMes = 0
        Verifica_insumo()
        lblCar.Text = ""
        lblAbo.Text = ""
        lblSal.Text = ""
        lblReg2.Text = ""
        ' Setting each ErrorProvider message to an empty string removes any error icon left by an
        ' earlier failed validation.
        ErrorProv.SetError(txtCli, "")
        ErrorProv.SetError(txtCli2, "")
        ErrorProv.SetError(txtAse, "")
        ErrorProv.SetError(txtPos, "")
        ErrorProv.SetError(txtRem, "")
        ErrorProv.SetError(txtDes, "")
        ErrorProv.SetError(txtVta, "")
        ErrorProv.SetError(txtDsc, "")
        ErrorProv.SetError(txtTot, "")
        ErrorProv.SetError(txtPant, "")
        ErrorProv.SetError(txtAnt, "")
        ErrorProv.SetError(txtMes, "")
        ErrorProv.SetError(txtPint, "")
        ErrorProv.SetError(txtImpMes, "")
        ErrorProv.SetError(lblGndTot, "")
        ErrorProv.SetError(lblSal, "")
        ErrorProv.SetError(lblTot, "")
    End Sub

    ''' <summary>
    ''' Reads the parameter row with the fixed key "0001" from PolPrm and keeps column 11 in
    ''' mVecPol, a string of single-character flags that are read by position.
    ''' </summary>
    Private Sub Leer_ParametrosPol()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()

            strPrm = "SELECT * FROM PolPrm WHERE PolPrm_Cve = " & PreparaStr("0001")
            cmdPrm = New SqlCommand(strPrm, cnnBDPol)
            dapPrm.SelectCommand = New SqlCommand(strPrm, cnnBDPol)
            darPrm = cmdPrm.ExecuteReader

            If darPrm.HasRows Then
                If darPrm.Read Then
                    Try
                        mVecPol = darPrm.GetString(11).Trim
                    Catch ex As Exception
                        ' A null column falls back to 100 zeros, so every flag position reads as
                        ' off; when no row exists at all, mVecPol keeps its previous value.
                        mVecPol = StrDup(100, "0")
                    End Try
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdPrm.Dispose()
            dapPrm.Dispose()
            If darPrm IsNot Nothing Then darPrm.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    Private Sub Inicializar_Insumo()
        txtTipIns.Text = ""
        txtIns.Text = ""
        txtDesIns.Text = ""
        txtCan.Text = ""
        lblUni.Text = ""
        txtUni.Text = ""
    End Sub

    Private Sub Inicializar_Cdx()
        txtCarP.Text = ""
        txtAboP.Text = ""
        txtDesP.Text = ""
        decCar = 0
        decAbo = 0
    End Sub

    ''' <summary>
    ''' Both dates start from today with the time removed; the second is one calendar month later,
    ''' and AddMonths clamps to the last day of the month, so January 31 gives the end of February.
    ''' </summary>
    Private Sub Inicializar_FecAnt()
        dtpFecAnt.Value = CDate(Today.ToShortDateString)
        dtpFecPri.Value = dtpFecAnt.Value.AddMonths(1)
    End Sub

    Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)
        ' The folio box is disabled whatever bolValor is, because Asigna_Folio and Proceso_grabar
        ' assign its value.
        txtFol.Enabled = False
        dtpFec.Enabled = bolValor
        txtCli.Enabled = bolValor
        txtCli2.Enabled = bolValor
        txtAse.Enabled = bolValor
        txtPos.Enabled = bolValor
        txtRem.Enabled = bolValor
        txtDes.Enabled = bolValor
        txtVta.Enabled = bolValor
        txtDsc.Enabled = bolValor
        chkIva.Enabled = bolValor
        txtTot.Enabled = bolValor
        txtPant.Enabled = bolValor
        txtAnt.Enabled = bolValor
        txtMes.Enabled = bolValor
        txtPint.Enabled = bolValor
        txtImpMes.Enabled = bolValor
        ActivarInactivar_Insumo(False)
    End Sub

    Private Sub ActivarInactivar_Insumo(ByVal bolValor As Boolean)
        ' Verifica_insumo runs on every call, before the enabled states change.
        Verifica_insumo()
        txtDesIns.Enabled = bolValor
        txtCan.Enabled = bolValor
        txtUni.Enabled = bolValor
    End Sub

    Private Sub ActivarInactivar_Cdx(ByVal bolValor As Boolean)
        ' The date picker stays enabled regardless of bolValor; only the three text boxes follow
        ' the argument.
        dtpFecAnt.Enabled = True
        txtCarP.Enabled = bolValor
        txtAboP.Enabled = bolValor
        txtDesP.Enabled = bolValor
    End Sub

    Private Sub ActivarInactivar_InsumoAct(ByVal bolValor As Boolean)
        btnBorrar.Visible = bolValor
        btnGrabar.Visible = bolValor
    End Sub

    Private Sub ActivarInactivar_CdxAct(ByVal bolValor As Boolean)
        btnBorrar2.Visible = bolValor
        btnGrabar2.Visible = bolValor
    End Sub

    ''' <summary>
    ''' Turns lblGpo into its name through OpeGpo on its own connection; the flag is set only after
    ''' the name is read, so a null name leaves bolExisteGpo false and also clears lblGpo.
    ''' </summary>
    Private Sub Leer_Gpo()
        bolExisteGpo = False
        Try
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()

            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(lblGpo.Text)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader

            If darGpo.HasRows Then
                If darGpo.Read Then            'Leyó un registro
                    Try
                        lblNomGpo.Text = darGpo.GetString(1).Trim  'Tomo el valor leído
                        bolExisteGpo = True
                    Catch ex As Exception
                        lblGpo.Text = ""
                    End Try
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Turns lblZon into its name and, from column 4, the key of the tax table, then calls Leer_Iva
    ''' while darZon is still open; Leer_Iva uses cnnBDOpe, a different connection object from
    ''' cnnBDOpeZon.
    ''' </summary>
    Private Sub Leer_Zona()
        bolExisteZon = False
        Try
            cnnBDOpeZon.ConnectionString = modstrcnnBDOpe
            cnnBDOpeZon.Open()

            strZon = "SELECT * FROM OpeZon WHERE OpeZon_Cve = " & PreparaStr(lblZon.Text)
            cmdZon = New SqlCommand(strZon, cnnBDOpeZon)
            dapZon.SelectCommand = New SqlCommand(strZon, cnnBDOpeZon)
            darZon = cmdZon.ExecuteReader

            If darZon.HasRows Then
                If darZon.Read Then            'Leyó un registro
                    Try
                        lblNomZon.Text = darZon.GetString(1).Trim   'Tomo el valor leído
                    Catch ex As Exception
                        lblNomZon.Text = ""
                    End Try
                    Try
                        strTabIva = darZon.GetString(4).Trim    'Tomo el valor leído
                    Catch ex As Exception
                        ' When the tax key column is null, "0" is passed to Leer_Iva as the key.
                        strTabIva = "0"
                    End Try
                    Leer_Iva()
                    bolExisteZon = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdZon.Dispose()
            dapZon.Dispose()
            If darZon IsNot Nothing Then darZon.Close()
            cnnBDOpeZon.Close()
            cnnBDOpeZon.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the rate for strTabIva with a parameterized query and shows it in txtPiva; for
    ''' example, a rate of 16 appears as "16.00".
    ''' </summary>
    Private Sub Leer_Iva()
        Try
            bolExisteIva = False
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strIva = "SELECT * FROM OpeIva WHERE OpeIva_Clave = @Clave"
            cmdIva = New SqlClient.SqlCommand(strIva, cnnBDOpe)
            cmdIva.Parameters.AddWithValue("@Clave", strTabIva)
            darIva = cmdIva.ExecuteReader
            If darIva.Read Then
                Try
                    decPiva = darIva.GetDecimal(1)
                    txtPiva.Text = Format(decPiva, "#0.00")
                Catch ex As Exception
                End Try
                ' The flag is set whenever a row was read, even if column 1 could not be read as a
                ' decimal; in that case decPiva keeps its earlier value.
                bolExisteIva = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If Not darIva Is Nothing Then darIva.Close()
            cnnBDOpe.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves a new sale in order: it validates, confirms the shown folio is not already used, draws
    ''' new folio numbers from stored procedures, writes the sale, then writes each optional part
    ''' chosen by the check boxes, and finally logs the action.
    ''' </summary>
    Private Sub Proceso_grabar()
        ' Reset so that only this run's Grabar_Vta can report success; any early return leaves it
        ' false.
        bolVtaGrabada = False
        If Not ValidaCampos() Then Exit Sub
        Leer_Folio()
        strFolio = (intFolio + 1).ToString.Trim
        ' Pads the number to eight digits on the left, so a stored 41 becomes "00000042". The
        ' number must have at most eight digits, because a longer one gives StrDup a negative
        ' count, which raises an error.
        strFolio = StrDup(8 - Len(strFolio), "0") & strFolio       'izq
        txtFol.Text = strFolio
        ' Leer_Cdx runs the query in strCdx; if it reports through bolExisteCdx that vwVta already
        ' holds this folio, the save stops before any number is drawn.
        strCdx = "SELECT * FROM vwVta WHERE aFol = " & PreparaStr(txtFol.Text.Trim)
        Leer_Cdx()
        If bolExisteCdx Then
            Beep()
            ErrorProv.SetError(txtFol, "El folio ya existe")
            txtFol.Focus()
            Exit Sub
        End If
        ' Genera_folio executes whatever text is in strFolio, so the procedure call is stored
        ' there first; afterwards strFolio is overwritten with the returned number padded to eight
        ' digits, while txtFol keeps the value computed above.
        strFolio = "EXEC dbo.sp_FolioVta "
        Genera_folio()
        strFolio = StrDup(8 - Len(intFolio.ToString.Trim), "0") & intFolio.ToString.Trim       'izq
        '** Folio preinversión
        If chkIns.Checked Then
            strIncFolio = "EXEC dbo.sp_FolioPre "
            Genera_folioOpe()
            ' The key puts modAno in front of the six-digit number, so 157 becomes "000157" after
            ' the year; it uses intFolio as it stands after Genera_folioOpe.
            strClavePre = modAno & StrDup(6 - Len(intFolio.ToString), "0") & intFolio.ToString
            strFolioPre = StrDup(6 - Len(intFolio.ToString), "0") & intFolio.ToString
        Else
            strFolioPre = ""
        End If
        Grabar_Vta()
        ' None of the detail tables is written unless the sale row itself was saved.
        If Not bolVtaGrabada Then Exit Sub
        If chkIns.Checked Then Grabar_Ins()
        If chkCxc.Checked Then Grabar_Cdx()
        If chkPre.Checked Then Grabar_Pre()
        Try
            ' The commission label is parsed here only to decide whether a commission row is
            ' written; empty or non-numeric text counts as zero.
            decCms = CDec(lblCms.Text)
        Catch ex As Exception
            decCms = 0
        End Try
        If decCms > 0 Then Grabar_Cms()
        ' strTipo and strActividad must both be set before Registra_seguridad runs, because it
        ' reads them.
        strTipo = "A"
        strActividad = "Alta: Venta.  Folio " & txtFol.Text & " " & Format(decVta, "#,##0.00") & " " & lblCli.Text.Trim
        Registra_seguridad()
    End Sub
End Class
