' Loads lookup records for the sale-modification form and computes its financing figures. Each
' Leer_ routine opens a SqlConnection from a module-level connection string and runs a SELECT
' built from a key passed through PreparaStr. It copies columns by ordinal position into labels or
' shared fields, then in Finally disposes the command and adapter, closes the reader and closes
' the connection. Leer_Cli calls Leer_Ciudad, and Leer_Ase calls Leer_Des twice, while their own
' reader is still open, so each nested lookup has its own connection field. Registra_EnGridIns and
' Registra_EnGridCdx write entry values into DataView rows, Calcular_Credito derives every
' financing figure from the text boxes, and Inicializar_camposTxt restores the blank state with
' default terms.
Partial Public Class frmVen_ModVta2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Looks up the insumo whose key is in strClaveIns and reads description from column 1, unit
    ''' from column 2 and unit price from column 23. Each column is read in its own Try, so a NULL
    ''' or a type mismatch gives an empty string or zero instead of abandoning the load. When no row
    ''' comes back, the four entry boxes are cleared and bolExisteIns stays False.
    ''' </summary>
    Private Sub Leer_Ins()
        Try
            ' Reset before anything else so that any failure, including an exception from Open or
            ' ExecuteReader, leaves the insumo reported as missing.
            bolExisteIns = False

            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strIns = "SELECT * FROM OpeIns " & _
                    "WHERE OpeIns_Cve = " & PreparaStr(strClaveIns)
            cmdIns = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            darIns = cmdIns.ExecuteReader

            If darIns.HasRows Then
                If darIns.Read Then
                    Try
                        strDesIns = darIns.GetString(1).Trim
                    Catch ex As Exception
                        strDesIns = ""
                    End Try
                    ' Values go into both the shared fields and the form, so Registra_EnGridIns
                    ' can later use strDesIns, strUni and decUni without reading the boxes again.
                    Me.txtDesIns.Text = strDesIns

                    Try
                        strUni = darIns.GetString(2).Trim
                    Catch ex As Exception
                        strUni = ""
                    End Try
                    Me.lblUni.Text = strUni

                    Try
                        decUni = darIns.GetDecimal(23)
                    Catch ex As Exception
                        decUni = 0
                    End Try
                    Me.txtUni.Text = Format(decUni, "#,##0.00")
                    ' A found insumo starts with a quantity of 1.
                    Me.txtCan.Text = "1"
                    bolExisteIns = True
                Else
                    Me.txtDesIns.Text = ""
                    Me.txtCan.Text = ""
                    Me.lblUni.Text = ""
                    Me.txtUni.Text = ""
                End If
            Else
                Me.txtDesIns.Text = ""
                Me.txtCan.Text = ""
                Me.lblUni.Text = ""
                Me.txtUni.Text = ""
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' Runs on success and on failure, so the connection is always released; the reader is
            ' tested for Nothing because ExecuteReader may never have been reached.
            cmdIns.Dispose()
            dapIns.Dispose()
            If darIns IsNot Nothing Then darIns.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the current insumo entry into davIns: a new row when bolNvoIns is True, otherwise it
    ''' overwrites the row at grdIns.CurrentRowIndex, which requires that index to address the same
    ''' row in davIns. Afterwards it recomputes totals, hides the delete and save buttons, clears
    ''' and disables the entry fields and sets bolNvoIns back to True. The next registration
    ''' therefore adds a row unless an edit is selected again.
    ''' </summary>
    Private Sub Registra_EnGridIns()
        ' Line amount is quantity times unit price, e.g. 3 × 250.00 = 750.00; decCan and decUni
        ' must already hold the values being registered.
        decExt = decCan * decUni

        If bolNvoIns Then
            Try
                ' AddNew returns a DataRowView; BeginEdit and EndEdit bracket the assignments so
                ' the row is committed to the view only after all six columns are set.
                With davIns.AddNew
                    .BeginEdit()
                    .Item("aIns") = strClaveIns.Trim
                    .Item("aDes") = strDesIns.Trim
                    .Item("aCan") = decCan
                    .Item("aUni") = strUni.Trim
                    .Item("aImp") = decUni
                    .Item("aTot") = decExt
                    .EndEdit()
                End With
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        Else
            Try
                With davIns
                    .Item(grdIns.CurrentRowIndex)("aIns") = strClaveIns.Trim
                    .Item(grdIns.CurrentRowIndex)("aDes") = strDesIns.Trim
                    .Item(grdIns.CurrentRowIndex)("aCan") = decCan
                    .Item(grdIns.CurrentRowIndex)("aUni") = strUni.Trim
                    .Item(grdIns.CurrentRowIndex)("aImp") = decUni
                    .Item(grdIns.CurrentRowIndex)("aTot") = decExt
                End With
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If

        Calcula_totalIns()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        Inicializar_Insumo()
        ActivarInactivar_Insumo(False)
        bolNvoIns = True
        txtTipIns.Focus()
    End Sub
    ''' <summary>
    ''' Writes the cargo/abono entry into davCdx: a new row when bolNvoCdx is True, otherwise the
    ''' row at grdCdx.CurrentRowIndex. The date is stored as short-date text in the current culture,
    ''' from datFec for a new row and from dtpFecAnt for an edited one. Unlike Registra_EnGridIns,
    ''' this routine leaves bolNvoCdx and the entry controls as they are.
    ''' </summary>
    Private Sub Registra_EnGridCdx()
        If bolNvoCdx Then
            Try
                With davCdx.AddNew
                    .BeginEdit()
                    .Item("aFecVen") = datFec.ToShortDateString
                    .Item("aCar") = decCar
                    .Item("aAbo") = decAbo
                    .Item("aDes") = strDesc
                    .EndEdit()
                End With
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        Else
            Try
                With davCdx
                    .Item(grdCdx.CurrentRowIndex)("aFecVen") = dtpFecAnt.Value.ToShortDateString
                    .Item(grdCdx.CurrentRowIndex)("aCar") = decCar
                    .Item(grdCdx.CurrentRowIndex)("aAbo") = decAbo
                    .Item(grdCdx.CurrentRowIndex)("aDes") = strDesc
                End With
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Recomputes every sale and financing figure from the text boxes and writes them back
    ''' formatted. Each step feeds the next, so statement order matters. With the defaults from
    ''' Inicializar_camposTxt and a sale of 1,000.00, the results are: discount 100.00, net 900.00,
    ''' advance 450.00, monthly 44.25, monthly with VAT 49.12, interest 81.00, total 981.00, VAT
    ''' 107.91 and grand total 1,088.91.
    ''' </summary>
    Private Sub Calcular_Credito()
        Try
            ' Text is converted implicitly to Decimal; blank or non-numeric text throws, and the
            ' Catch substitutes a default so the calculation continues.
            decVta = txtVta.Text
        Catch ex As Exception
            decVta = 0
        End Try

        Try
            decPcms = txtPcms.Text
        Catch ex As Exception
            decPcms = 0
        End Try

        ActivarInactivar_Insumo(False)

        'CONTROLA EL BOTON CREAR CXC
        If decVta > 0 Then
            If davCdx.Count > 0 Then
                btnCrearCxc.Enabled = False
            Else
                btnCrearCxc.Enabled = False
            End If
        Else
            btnCrearCxc.Enabled = False
        End If

        'OBTIENE EL VALOR DEL DESCUENTO PORCENTUAL
        Try
            decPdsc = txtPdsc.Text
        Catch ex As Exception
            decPdsc = 0
        End Try

        'CALCULA EL DESCUENTO
        decDsc = Math.Round(decVta * decPdsc / 100, 2)
        ' Discount is rounded to cents before it is subtracted, so the net total equals the sale
        ' minus the displayed discount.
        txtDsc.Text = Format(decDsc, "#,##0.00")

        'CALCULA EL TOTAL MENOS EL DESCUENTO
        decTot = Math.Round(decVta - decDsc, 2)
        txtTot.Text = Format(decTot, "#,##0.00")

        'CALCULA EL TOTAL PARA PESOS
        decTotPes = decTot * modTca

        'CALCULA EL PORCENTAJE DE COMISION
        If decPdsc > 10 Then
            ' Each discount point above 10 removes half a point from the 5% base commission, with
            ' a floor of 1%. A 14% discount gives 5 − 2 = 3%, and a 20% discount gives 5 − 5 = 0,
            ' which is raised to 1.
            decDscAdi = (decPdsc - 10) / 2
        Else
            decDscAdi = 0
        End If
        decPcms = 5 - decDscAdi
        If decPcms < 1 Then
            decPcms = 1
        End If
        txtPcms.Text = Format(decPcms, "##0.00")
        ' Commission is taken on the discounted total, not on the sale, and is not rounded before
        ' display.
        decCms = decTot * decPcms / 100
        Me.lblCms.Text = Format(decCms, "#,##0.00")

        'MUESTRA EL TOTAL EN PESOS
        Me.lblTotPes.Text = Format(decTotPes, "#,##0.00")

        'OBTIENE EL PORCENTAJE DE ANTICIPO
        Try
            decPant = txtPant.Text
        Catch ex As Exception
            decPant = 0
        End Try

        'CALCULA EL IMPORTE DEL ANTICIPO
        decAnt = Math.Round(decTot * decPant / 100, 2)
        ' Advance is a percentage of the discounted total, e.g. 50% of 900.00 = 450.00.
        txtAnt.Text = Format(decAnt, "#,##0.00")

        'OBTIENE EL NUMERO DE MESES
        Try
            decMes = txtMes.Text
        Catch ex As Exception
            decMes = 1
        End Try
        ' Months fall back to 1 on unreadable text, and zero is also replaced by 1 and written
        ' back to the box, because decMes is a divisor in the monthly payment below.
        If decMes = 0 Then
            decMes = 1
            txtMes.Text = Format(decMes, "#0")
        End If

        'OBTIENE EL INTERES ANUAL
        Try
            decInt = txtInt.Text
        Catch ex As Exception
            decInt = 0
        End Try

        'OBTIENE EL IVA
        Try
            decPiva = txtPiva.Text
        Catch ex As Exception
            decPiva = 0
        End Try

        'CALCULA EL IVA EN PESOS DEL TOTAL
        decIvaPre = Math.Round((decTotPes * decPiva) / 100, 2)

        'CALCULA EL ANTICIPO MAS IVA
        decAntIva = Math.Round(decAnt * (1 + decPiva / 100), 2)
        Me.lblAnt.Text = Format(decAntIva, "#,##0.00")

        'CALCULA LOS PAGOS MENSUALES SIN IVA
        decImpMes = Math.Round((((decTot - decAnt) * (1 + ((decInt / 100) / 12) * decMes)) / decMes), 2)
        ' The monthly payment uses simple interest: the balance (total minus advance) grows by the
        ' annual rate / 12 for each month and is then split evenly, so 450.00 × (1 + 0.015 × 12) /
        ' 12 = 44.25.
        txtImpMes.Text = Format(decImpMes, "#,##0.00")

        'CALCULA LOS PAGOS MENSUALES CON IVA
        decPagMesIva = Math.Round(decImpMes * (1 + decPiva / 100), 2)
        ' VAT is added to the already rounded monthly payment: 44.25 × 1.11 = 49.1175, which is
        ' stored as 49.12.
        Me.lblPagMes.Text = Format(decPagMesIva, "#,##0.00")

        'MUESTRA EL SUBTOTAL FINANCIADO
        Me.lblSubTot.Text = Format(decTot, "#,##0.00")

        'CALCULA EL TOTAL DEL INTERES
        decTotInt = Math.Round((decAnt + (decMes * decImpMes)) - decTot, 2)
        ' Interest is derived from the payments rather than from the rate, so it absorbs the
        ' rounding of decImpMes: 450.00 + 12 × 44.25 − 900.00 = 81.00.
        lblTotInt.Text = Format(decTotInt, "#,##0.00")

        'CALCULA EL TOTAL
        decTotTot = Math.Round(decTot + decTotInt, 2)
        lblTotTot.Text = Format(decTotTot, "#,##0.00")

        'CALCULA EL TOTAL DEL IVA
        decTotIva = Math.Round((decTotTot * decPiva) / 100, 2)
        ' VAT here applies to the total including interest: 981.00 × 11% = 107.91.
        lblTotIva.Text = Format(decTotIva, "#,##0.00")

        'CALCULA EL GRAN TOTAL
        decGndTot = Math.Round(decTotTot + decTotIva, 2)
        Me.lblGndTot.Text = Format(decGndTot, "#,##0.00")

        'CALCULA EL ANTICIPO MAS IVA
        decAntIva = Math.Round(decGndTot - (decMes * decPagMesIva), 2)
        ' lblAnt is replaced by the grand total minus the rounded monthly payments with VAT, so
        ' advance plus payments add up exactly: 1,088.91 − 12 × 49.12 = 499.47 instead of the
        ' 499.50 shown earlier.
        Me.lblAnt.Text = Format(decAntIva, "#,##0.00")

        Calcula_totalIns()
    End Sub
    ''' <summary>
    ''' Loads the client keyed in txtCli: name from column 2, commercial name from column 25, city
    ''' key from column 5, group from column 12 and zone from column 24. Each key is resolved to a
    ''' name through Leer_Ciudad, Leer_Gpo and Leer_Zona, and copies are kept in shared fields.
    ''' bolExisteCli becomes True only when a row is read.
    ''' </summary>
    Private Sub Leer_Cli()
        Try
            bolExisteCli = False

            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()

            strCli = "SELECT * FROM OpeCli " & _
                    "WHERE OpeCli_Cve = " & PreparaStr(txtCli.Text)
            cmdCli = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
            dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
            darCli = cmdCli.ExecuteReader

            If darCli.HasRows Then
                If darCli.Read Then
                    Try
                        lblCli.Text = darCli.GetString(2).Trim
                    Catch ex As Exception
                        lblCli.Text = ""
                    End Try

                    Try
                        lblNomCom.Text = darCli.GetString(25).Trim
                    Catch ex As Exception
                        lblNomCom.Text = ""
                    End Try

                    Try
                        strCveCiu = darCli.GetString(5).Trim
                    Catch ex As Exception
                        strCveCiu = ""
                    End Try
                    ' Leer_Ciudad runs while darCli is still open, which is why it uses its own
                    ' connection; a SqlConnection cannot run a second command with a reader open
                    ' unless multiple active result sets are enabled.
                    Call Leer_Ciudad()
                    ' Must follow Leer_Ciudad, which blanks lblCiu on entry.
                    Me.lblCiu.Text = strCveCiu
                    ' Appends the state after a comma; an empty state still leaves the trailing ",
                    ' ".
                    Me.lblNomCiu.Text = Me.lblNomCiu.Text.Trim & ", " & strEdo
                    strNomCiu = lblNomCiu.Text.Trim

                    Try
                        Me.lblGpo.Text = darCli.GetString(12).Trim
                    Catch ex As Exception
                        Me.lblGpo.Text = ""
                    End Try
                    ' Group and zone keys are copied from the labels into shared fields before
                    ' each lookup call, and the resolved names are copied back afterwards from
                    ' lblNomGpo and lblNomZon.
                    strGpoC = lblGpo.Text.Trim
                    Call Leer_Gpo()
                    strNomGpoC = Me.lblNomGpo.Text.Trim

                    Try
                        Me.lblZon.Text = darCli.GetString(24).Trim
                    Catch ex As Exception
                        Me.lblZon.Text = ""
                    End Try
                    strZonC = lblZon.Text.Trim
                    Call Leer_Zona()
                    strNomZonC = Me.lblNomZon.Text.Trim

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
    End Sub 'Lee la clave de cliente, el NOMBRE COMERCIAL DEL CLIENTE, la clave de ciudad y el estado
    ''' <summary>
    ''' Resolves strCveCiu against OpeCiu: column 1 goes to lblNomCiu and column 2 to strEdo. All
    ''' outputs are blanked first, so a missing city or a failed query leaves them empty instead of
    ''' holding the previous client's values.
    ''' </summary>
    Private Sub Leer_Ciudad()
        Try
            lblCiu.Text = ""
            lblNomCiu.Text = ""
            strEdo = ""

            cnnBDOpeCiu.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCiu.Open()

            strCiu = "SELECT * FROM OpeCiu " & _
                    "WHERE OpeCiu_Cve = " & PreparaStr(strCveCiu)
            cmdCiu = New SqlClient.SqlCommand(strCiu, cnnBDOpeCiu)
            dapCiu.SelectCommand = New SqlClient.SqlCommand(strCiu, cnnBDOpeCiu)
            darCiu = cmdCiu.ExecuteReader

            If darCiu.HasRows Then
                If darCiu.Read Then
                    lblNomCiu.Text = darCiu.GetString(1).Trim
                End If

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
    ''' Existence check only: sets bolExisteGpo when OpeGpo has a row for modClaveGpo, and reads no
    ''' columns.
    ''' </summary>
    Private Sub Leer_Grupo()
        Try
            bolExisteGpo = False

            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strGpo = "SELECT * FROM OpeGpo " & _
                    "WHERE OpeGpo_Clave = " & PreparaStr(modClaveGpo)
            cmdGpo = New SqlClient.SqlCommand(strGpo, cnnBDOpe)
            dapGpo.SelectCommand = New SqlClient.SqlCommand(strGpo, cnnBDOpe)
            darGpo = cmdGpo.ExecuteReader

            If darGpo.HasRows Then
                If darGpo.Read Then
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
    ''' Loads the record keyed in txtAse from PolAse on the modstrcnnBDPol database: columns 1 and 2
    ''' go to labels, and columns 3 and 4 are department and zone keys. Those keys are resolved by
    ''' placing a query in strDes and calling Leer_Des, which returns the name in strNom.
    ''' </summary>
    Private Sub Leer_Ase()
        Try
            bolExisteAse = False

            cnnBDPolAse.ConnectionString = modstrcnnBDPol
            cnnBDPolAse.Open()

            strAse = "SELECT * FROM PolAse " & _
                    "WHERE PolAse_Cve = " & PreparaStr(txtAse.Text)
            cmdAse = New SqlClient.SqlCommand(strAse, cnnBDPolAse)
            dapAse.SelectCommand = New SqlClient.SqlCommand(strAse, cnnBDPolAse)
            darAse = cmdAse.ExecuteReader

            If darAse.HasRows Then
                If darAse.Read Then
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
                    ' The department query uses the label value just read, so the label must be
                    ' filled before this statement.
                    strDes = "SELECT * FROM PolDep " & _
                            "WHERE PolDep_Cve = " & PreparaStr(lblDep.Text)
                    ' Leer_Des opens its own connection because darAse is still open here; strNom
                    ' is copied right after each call because the next call resets it.
                    Call Leer_Des()
                    lblNomDep.Text = strNom

                    Try
                        lblZona.Text = darAse.GetString(4).Trim
                    Catch ex As Exception
                        lblZona.Text = ""
                    End Try
                    strDes = "SELECT * FROM PolZon " & _
                            "WHERE PolZon_Cve = " & PreparaStr(lblZona.Text)
                    Call Leer_Des()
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
    ''' Generic name lookup: runs whatever SELECT is in strDes against modstrcnnBDPol and returns
    ''' column 1 of the first row in strNom, setting bolExisteDes when a row is read. strNom is
    ''' cleared on entry, so a missing row, an exception or a NULL column all leave it empty.
    ''' </summary>
    Private Sub Leer_Des()
        Try
            bolExisteDes = False
            strNom = ""

            cnnBDPolDes.ConnectionString = modstrcnnBDPol
            cnnBDPolDes.Open()

            cmdDes = New SqlClient.SqlCommand(strDes, cnnBDPolDes)
            dapDes.SelectCommand = New SqlClient.SqlCommand(strDes, cnnBDPolDes)
            darDes = cmdDes.ExecuteReader

            If darDes.HasRows Then
                If darDes.Read Then
                    Try
                        strNom = darDes.GetString(1).Trim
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
    ''' Returns the form to a blank new-sale state. It reads the parameters first so mVecPol is
    ''' current, reloads both grids and resets the buttons, labels, totals and ErrorProvider marks.
    ''' It then fills the financing boxes with the default terms that Calcular_Credito reads.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        Call Leer_ParametrosPol()

        ' mVecPol is tested by 1-based character position with Mid, which returns an empty string
        ' rather than throwing when the text is too short.
        If Mid(mVecPol, 2, 1) = "1" Then
            chkImpVta.Checked = False
        Else
            chkImpVta.Checked = False
        End If

        If Mid(mVecPol, 3, 1) = "1" Then
            Me.chkImpEdoCta.Checked = False
        Else
            Me.chkImpEdoCta.Checked = False
        End If

        If Mid(mVecPol, 4, 1) = "1" Then
            Me.chkImpFac.Checked = False
        Else
            Me.chkImpFac.Checked = False
        End If

        If Mid(mVecPol, 5, 1) = "1" Then
            Me.chkImpPed.Checked = False
        Else
            Me.chkImpPed.Checked = False
        End If

        'LAS CASILLAS DE SELECCIONADO
        Me.chkIns.Checked = False
        Me.chkCxc.Checked = False
        Me.chkPre.Checked = False
        Me.chkFac.Checked = False

        'INHABILITA LOS BOTONES
        Me.btnCrearCxc.Enabled = False

        'INICIALIZA LOS BOOLEANOS
        bolNvoIns = True
        bolNvoCdx = True

        'INICIALIZA LOS INSUMOS
        strIns = "SELECT * FROM vwIns WHERE aIns = " & PreparaStr("AAAAAA")
        Call Exhibe_Ins()

        'INICIALIZA LOS CARGOS Y ABONOS
        strCdx = "SELECT * FROM vwCdx WHERE aFol = " & PreparaStr("AAAAAAAA")
        Call Exhibe_Cdx()

        'LOS BOTONES PARA LOS INSUMOS
        Call ActivarInactivar_InsumoAct(False)
        Call ActivarInactivar_CdxAct(False)
        Call ActivarInactivar_campos(True)

        'CONTROLES DE FUNCIONALIDAD
        ActivarInactivar_Insumo(False)
        ActivarInactivar_Cdx(False)
        ActivarInactivar_Cxc(False)

        txtFol.Text = ""
        dtpFec.Value = Today.ToShortDateString
        txtCli.Text = ""
        lblCli.Text = ""
        Me.lblNomCom.Text = ""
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
        Me.lblReg1.Text = ""
        Me.lblLis.Text = ""
        Me.lblDsc.Text = ""
        Me.lblSub1.Text = ""
        Me.lblInt.Text = ""
        Me.lblSub2.Text = ""
        Me.lblIva.Text = ""
        Me.lblTot.Text = ""
        Me.tbaPrincipal.Buttons(2).Enabled = False

        decInsLis = 0
        decInsDsc = 0
        decInsSub1 = 0
        decInsInt = 0
        decInsSub2 = 0
        decInsIva = 0
        decInsTot = 0

        strSerie = ""   'CONTROLA EL ACCESO PARA LA CAPTURA DE NUMEROS DE SERIE

        ' Default terms are 10% discount, 18% annual interest, 11% VAT, 12 months, 50% advance and
        ' 5% commission; at exactly 10% discount the commission rule in Calcular_Credito keeps 5%,
        ' since only discounts above 10 reduce it.
        Me.txtPdsc.Text = "10.00"
        Me.txtInt.Text = "18.00"
        Me.txtPiva.Text = "11.00"
        Me.txtMes.Text = "12"
        Me.txtPant.Text = "50.00"
        Me.txtPcms.Text = "5.00"
        ' The exchange rate is shown with four decimals; decTca takes 1 when modTca is zero, so it
        ' leaves this routine nonzero.
        Me.txtTca.Text = Format(modTca, "##0.0000")
        Me.lblCms.Text = ""
        Me.lblTotPes.Text = ""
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
        lblTotInt.Text = ""
        lblSubTot.Text = ""
        lblTotIva.Text = ""
        lblTotTot.Text = ""
        lblGndTot.Text = ""

        'constantes
        decCan = 0
        ' Zeroes the calculation fields so no figure from the previous sale carries over.
        decUni = 0
        decVta = 0
        decDsc = 0
        decTot = 0
        decPant = 0
        decAnt = 0
        intMes = 0
        decInt = 0
        decImpMes = 0

        Call Verifica_insumo()

        lblCar.Text = ""
        lblAbo.Text = ""
        lblSal.Text = ""
        lblReg2.Text = ""

        ' Clears the ErrorProvider marks on the entry fields so messages from the previous sale
        ' disappear.
        Me.ErrorProv.SetError(Me.txtCli, "")
        Me.ErrorProv.SetError(Me.txtAse, "")
        Me.ErrorProv.SetError(Me.txtPos, "")
        Me.ErrorProv.SetError(Me.txtRem, "")
        Me.ErrorProv.SetError(Me.txtDes, "")
        Me.ErrorProv.SetError(Me.txtVta, "")
        Me.ErrorProv.SetError(Me.txtDsc, "")
        Me.ErrorProv.SetError(Me.txtTot, "")
        Me.ErrorProv.SetError(Me.txtPant, "")
        Me.ErrorProv.SetError(Me.txtAnt, "")
        Me.ErrorProv.SetError(Me.txtMes, "")
        Me.ErrorProv.SetError(Me.txtInt, "")
        Me.ErrorProv.SetError(Me.txtImpMes, "")

        Call ActivarInactivar_Campos2(False)
    End Sub 'INICIALIZA TEXTBOXES
    ''' <summary>
    ''' Reads the PolPrm row with key "0001" and keeps column 11 as mVecPol, a string of
    ''' one-character flags read by position in Inicializar_camposTxt. If the column can't be read
    ''' as a string, 100 "0" characters are used, so every position test sees "0". If no row exists,
    ''' mVecPol keeps its previous value.
    ''' </summary>
    Private Sub Leer_ParametrosPol()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()

            strPrm = "SELECT * FROM PolPrm " & _
                    "WHERE PolPrm_Cve = " & PreparaStr("0001")
            cmdPrm = New SqlClient.SqlCommand(strPrm, cnnBDPol)
            dapPrm.SelectCommand = New SqlClient.SqlCommand(strPrm, cnnBDPol)
            darPrm = cmdPrm.ExecuteReader

            If darPrm.HasRows Then
                If darPrm.Read Then
                    Try
                        mVecPol = darPrm.GetString(11).Trim
                    Catch ex As Exception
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
    End Sub 'LEE LOS PARAMETROS DE LA POLIZA
End Class
