' Builds quotation lines in a grid, totals them, reloads a saved folio into the editor and
' prepares the folio's rows for the report form. Registra_Grid writes the form-level line fields
' (strCveIns, strDes, intCan, decPre and the rest) into davCdx. Calcular_Totales then re-sums
' every davCdx row into the total labels. Imprimir_Cot checks discount and IVA sums in vwCotCot,
' loads the folio rows through Cargar_Folio into davFol2 and hands them over in modDataView. The
' methods pass values only through shared fields, so each one's inputs must be set before it is
' called, and later calls overwrite them.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class frmVen_Cotizar2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Takes its values from the shared line fields, which the caller fills first. It appends a new
    ''' row to davCdx, or overwrites the selected one, and refreshes the row count.
    ''' </summary>
    Private Sub Registra_Grid()

        ' When bolGpo is False, the group comes from the row selected in grdGpo. A failed read
        ' falls back to group 1 with an empty name. lblFolio_Click sets bolGpo True so the group
        ' read from the folio is kept.
        If bolGpo = False Then
            Try
                intGpo = davGpo.Item(grdGpo.CurrentRowIndex()).Item("aCve")
            Catch ex As Exception
                intGpo = 1
            End Try
            Try
                strDesGpo = davGpo.Item(grdGpo.CurrentRowIndex()).Item("aDes").Trim
            Catch ex As Exception
                strDesGpo = ""
            End Try
            ' Rescans every group row so strDesGpo ends up as the name of the row whose aCve
            ' equals intGpo. After a fallback to 1, for example, group 1's name is used when such
            ' a row exists. If several rows match, the last one wins.
            For intJ = 0 To davGpo.Count - 1
                If intGpo = davGpo.Item(intJ).Item("aCve") Then
                    strDesGpo = davGpo.Item(intJ).Item("aDes").Trim
                End If
            Next
        End If


        ' With bolGrd False a new row is added. Otherwise the same columns are written over the
        ' row currently selected in grdCdx.
        If bolGrd = False Then
            Try
                With davCdx.AddNew
                    ' AddNew returns a pending row. EndEdit commits it to the view, and only then
                    ' does it count in davCdx.Count and in Calcular_Totales.
                    .BeginEdit()
                    .Item("aIns") = strCveIns
                    .Item("aDes") = strDes
                    .Item("aCan") = intCan
                    .Item("aPreLis") = decPre
                    .Item("aPorDsc") = decPorDsc
                    .Item("aTotal") = decTot
                    .Item("aPorIva") = decPorIva
                    .Item("aGpo") = intGpo
                    .Item("aOrd") = intOrd
                    ' The combo index is stored, not the rate. Calcular_Totales uses it to choose
                    ' which IVA total the line adds to.
                    .Item("aTabIva") = cmbIva.SelectedIndex
                    .Item("aIva") = decIva

                    'Vamos a replicar lo mismo de aPorDsc pero en pesos
                    .Item("aDsc") = decDsc

                    .Item("aNomGpo") = strDesGpo
                    .Item("aHwd") = intHwd
                    .EndEdit()
                End With
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        Else
            Try
                ' Each column is written one by one to the selected row. If one assignment throws,
                ' the message is shown and the columns written before it keep their new values.
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aIns") = strCveIns
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aDes") = strDes
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aCan") = intCan
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aPreLis") = decPre
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aPorDsc") = decPorDsc
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aTotal") = decTot
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aPorIva") = decPorIva
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aGpo") = intGpo
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aOrd") = intOrd
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aTabIva") = cmbIva.SelectedIndex
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aIva") = decIva

                'Vamos a replicar lo mismo de aPorDsc pero en pesos
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aDsc") = decDsc

                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aNomGpo") = strDesGpo
                davCdx.Item(grdCdx.CurrentRowIndex()).Item("aHwd") = intHwd
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If

        ' Row count after the insert or update.
        lblCdx.Text = davCdx.Count.ToString

    End Sub
    ''' <summary>
    ''' Recomputes the totals from scratch over all davCdx rows. It reuses the shared fields intCan,
    ''' decPre, decPorDsc, decDsc, decTot and decPorIva, so afterwards they hold the last row's
    ''' values, not the line being edited.
    ''' </summary>
    Private Sub Calcular_Totales()
        decSubTot = 0
        decIva1 = 0
        decIva2 = 0
        decTotTot = 0
        decPorDsc = 0
        decTotDsc = 0
        decSubSinDsc = 0
        For intI = 0 To davCdx.Count - 1
            Try
                intCan = davCdx.Item(intI).Item("aCan")
            Catch ex As Exception
                intCan = 0
            End Try
            Try
                decPre = davCdx.Item(intI).Item("aPreLis")
            Catch ex As Exception
                decPre = 0
            End Try
            ' Gross amount before discount, used below as the base of the overall discount
            ' percentage.
            decSubSinDsc = decSubSinDsc + (intCan * decPre)

            Try
                decPorDsc = davCdx.Item(intI).Item("aPorDsc")
            Catch ex As Exception
                decPorDsc = 0
            End Try
            ' The discount is recomputed from the stored percentage. For example, 3 units at 200
            ' with aPorDsc 10 give decSub 600 and decDsc 60.
            decSub = intCan * decPre
            decDsc = (decSub * decPorDsc) / 100
            decTotDsc = decTotDsc + decDsc

            Try
                decTot = davCdx.Item(intI).Item("aTotal")
            Catch ex As Exception
                decTot = 0
            End Try
            Try
                decPorIva = davCdx.Item(intI).Item("aPorIva")
            Catch ex As Exception
                decPorIva = 0
            End Try
            Try
                intTabIva = davCdx.Item(intI).Item("aTabIva")
            Catch ex As Exception
                intTabIva = 0
            End Try
            ' The subtotal adds the stored aTotal as saved; it is not recalculated from quantity,
            ' price and discount.
            decSubTot = decSubTot + decTot
            ' aTabIva 0 adds to decIva2 and 1 adds to decIva1. Any other index adds to the
            ' subtotal with no IVA. Example: aTotal 540 at aPorIva 16 with index 0 adds 86.40 to
            ' decIva2.
            Select Case intTabIva
                Case 0
                    decIva2 = decIva2 + ((decTot * decPorIva) / 100)
                Case 1
                    decIva1 = decIva1 + ((decTot * decPorIva) / 100)
            End Select
        Next
        decTotTot = decSubTot + decIva1 + decIva2
        lblSubTot.Text = Format(decSubTot, "#,##0.00").ToString
        lblIva1.Text = Format(decIva1, "#,##0.00").ToString
        lblIva2.Text = Format(decIva2, "#,##0.00").ToString
        lblTot.Text = Format(decTotTot, "#,##0.00").ToString
        lblDsc.Text = Format(decTotDsc, "#,##0.00").ToString
        Try
            ' Overall discount as a percent of gross. With 60 off 600 it shows 10.00. If the
            ' division fails, for example with no rows, the label is left blank.
            lblPorDsc.Text = Format(decTotDsc / decSubSinDsc * 100, "#0.00").ToString
        Catch ex As Exception
            lblPorDsc.Text = ""
        End Try
        ' The zone combo stays locked while the quotation has any lines.
        If davCdx.Count > 0 Then
            cmbZona.Enabled = False
        Else
            cmbZona.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the report selectors and flags, loads the folio's rows, converts currency if asked,
    ''' then opens the report dialog. Any error in the sum queries' connection aborts before the
    ''' report is opened.
    ''' </summary>
    Private Sub Imprimir_Cot()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        modRep = 36

        ' mTip becomes 1 when chkNoAgr is checked and 0 otherwise.
        Select Case chkNoAgr.Checked
            Case False
                mTip = 0
            Case True
                mTip = 1
        End Select

        modClaveFol = strFolTxt

        'Buscaremos el Descuento que se cargo en la cotizacion y preguntaremos si es mayor que Cero

        Try
            cnnBDSum.ConnectionString = modstrcnnBDPol
            cnnBDSum.Open()

            ' Sum of the per-line peso discounts for this folio. A NULL result, from no rows or
            ' all-null values, or a failed query leaves decSum at 0. Only a positive sum sets
            ' mMsgDsc.
            strSum = "SELECT SUM(aDscIns) FROM vwCotCot " & _
                "WHERE aFol = " + PreparaStr(intFol)

            cmdSum = New SqlCommand(strSum, cnnBDSum)

            Try
                Dim varSum As Object = cmdSum.ExecuteScalar
                If IsDBNull(varSum) Then
                    decSum = 0
                Else
                    decSum = CType(varSum, Decimal)
                End If
            Catch ex As Exception
                decSum = 0
            End Try

            mMsgDsc = ""
            If decSum > 0 Then
                mMsgDsc = "Dsc%"
            End If

            ' Same pattern for aIva2. A positive sum sets both IVA caption fields, and otherwise
            ' both stay empty.
            strSum = "SELECT SUM(aIva2) FROM vwCotCot " & _
                "WHERE aFol = " + PreparaStr(intFol)

            cmdSum = New SqlCommand(strSum, cnnBDSum)

            Try
                Dim varSum As Object = cmdSum.ExecuteScalar
                If IsDBNull(varSum) Then
                    decSum = 0
                Else
                    decSum = CType(varSum, Decimal)
                End If
            Catch ex As Exception
                decSum = 0
            End Try

            mMsgIva8 = ""
            mMsgIva = ""
            If decSum > 0 Then
                mMsgIva = "Iva%"
                mMsgIva8 = "Iva   8.00%"
            End If

            ' The connection is closed here so that Cargar_Folio can open its own connection
            ' afterwards.
            cnnBDSum.Close()
            cnnBDSum.Dispose()

        Catch ex As Exception
            ' On a connection or query-build failure, the connection is released and the cursor
            ' restored before leaving without printing.
            MessageBox.Show(ex.Message.ToString)
            cnnBDSum.Close()
            cnnBDSum.Dispose()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End Try
        ' Cargar_Folio runs whatever text is in strFol2, so the query must be set before the call.
        strFol2 = "SELECT * FROM vwCotCot " & _
                    "WHERE aFol = " + PreparaStr(intFol)
        Call Cargar_Folio()


        ' The number is zero-padded to five digits, so 42 becomes 00042. With more than five
        ' digits it is used as it is.
        mFol = intFol.ToString.PadLeft(5, "0"c)

        Try
            mObs = txtObs.Text.Trim
        Catch ex As Exception
            mObs = ""
        End Try

        Select Case chkMn.Checked
            Case False
                mMon = 0
            Case True
                mMon = 1
        End Select
        ' When chkMn is checked, every money column of each loaded row is multiplied by decTca in
        ' place. For example, aTot 1,000 at rate 20 becomes 20,000. The change lands in the table
        ' behind davFol2, not in the database.
        If chkMn.Checked = True Then
            'Vamos a cargar el Tipo de Cambio 
            Tipo_Cambio()

            For intI = 0 To davFol2.Count - 1
                davFol2.Item(intI).Item("aSub") = davFol2.Item(intI).Item("aSub") * decTca
                davFol2.Item(intI).Item("aIva") = davFol2.Item(intI).Item("aIva") * decTca
                davFol2.Item(intI).Item("aTot") = davFol2.Item(intI).Item("aTot") * decTca
                davFol2.Item(intI).Item("aIva1") = davFol2.Item(intI).Item("aIva1") * decTca
                davFol2.Item(intI).Item("aIva2") = davFol2.Item(intI).Item("aIva2") * decTca
                davFol2.Item(intI).Item("aDsc") = davFol2.Item(intI).Item("aDsc") * decTca
                davFol2.Item(intI).Item("aPreLis") = davFol2.Item(intI).Item("aPreLis") * decTca
                davFol2.Item(intI).Item("aIvaCdx") = davFol2.Item(intI).Item("aIvaCdx") * decTca
                davFol2.Item(intI).Item("aDscIns") = davFol2.Item(intI).Item("aDscIns") * decTca
            Next
        End If
        ' The converted view is what the report dialog receives.
        modDataView = davFol2

        Dim frmImpRep As New frmVen_ImpReportes
        frmImpRep.ShowDialog()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Reads the exchange rate from txtTca through implicit conversion. Text that does not convert,
    ''' or a zero rate, becomes 1, so the conversion in Imprimir_Cot never zeroes the amounts.
    ''' </summary>
    Private Sub Tipo_Cambio()
        Try
            decTca = txtTca.Text
        Catch ex As Exception
            decTca = 1
        End Try
        If decTca = 0 Then
            decTca = 1
        End If

    End Sub
    ''' <summary>
    ''' Runs strFol2 into table tabFol2 and exposes that table's DefaultView as davFol2. On any
    ''' error davFol2 is replaced by an empty view, so callers that check Count see 0 instead of
    ''' stale rows.
    ''' </summary>
    Private Sub Cargar_Folio()
        Try
            'Abre la tabla Folio
            cnnBDFol2.ConnectionString = modstrcnnBDPol
            cnnBDFol2.Open()

            dapFol2.SelectCommand = New SqlCommand(strFol2, cnnBDFol2)

            dasFol2 = New DataSet
            dapFol2.Fill(dasFol2, "tabFol2")
            datFol2 = dasFol2.Tables.Item("tabFol2")

            'Declarar la Data View
            If dasFol2 IsNot Nothing Then
                davFol2 = New DataView
                davFol2 = dasFol2.Tables("tabFol2").DefaultView
            End If
        Catch ex As Exception
            davFol2 = New DataView
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The adapter, dataset and connection are released whether or not the fill succeeded.
            ' The view keeps the table it was built on.
            dapFol2.Dispose()
            dasFol2.Dispose()
            cnnBDFol2.Close()
            cnnBDFol2.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the single OpeFol row with key "0001" and sets intFol to the sixth column (ordinal 5)
    ''' plus 1. A null or non-integer value gives 0. bolExisteIns ends True only when that row was
    ''' read.
    ''' </summary>
    Private Sub Leer_Fol()
        Try
            bolExisteIns = False

            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()

            strIns = "SELECT * FROM OpeFol WHERE OpeFol_Cve = " + PreparaStr("0001")
            cmdIns = New SqlCommand(strIns, cnnBDPol)
            dapIns.SelectCommand = New SqlCommand(strIns, cnnBDPol)
            darIns = cmdIns.ExecuteReader()

            If darIns.HasRows Then
                If darIns.Read() Then
                    Try
                        ' The value is read by position, so it depends on the column order of
                        ' OpeFol.
                        intFol = darIns.GetInt32(5) + 1
                    Catch ex As Exception
                        intFol = 0
                    End Try
                    bolExisteIns = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdIns.Dispose()
            dapIns.Dispose()
            If darIns IsNot Nothing Then darIns.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the customer fields with fixed sample values.
    ''' </summary>
    Private Sub PicLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        txtCli.Text = "Cliente Demo & Cia"
        txtCont.Text = "Pedro Ramirez"
        txtTel.Text = "5550100000"
        txtCorEle.Text = "contacto@demo.example"
        txtRef.Text = "Demo Pdv 100"
    End Sub

    ''' <summary>
    ''' Lets the user pick a saved folio and rebuilds its lines in the grid through the same
    ''' Registra_Grid path used when lines are typed in. intFol is switched to the picked folio only
    ''' for the load.
    ''' </summary>
    Private Sub lblFolio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFolio.Click

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim consFolio As New frmVen_ConFolios
        consFolio.ShowDialog()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' mintFol is an integer field, so comparing with Nothing is a comparison with 0. A result
        ' of 0 means no folio was chosen, and nothing is loaded.
        If mintFol = Nothing Then
            Exit Sub
        End If

        ' The current folio is saved here and restored at the end, so loading another folio's
        ' lines does not change the folio being edited.
        intFolAnt = intFol
        intFol = mintFol

        'Function Para Cargar la Informacion que le pido
        Call Cargar_Info()

        If davFol2.Count > 0 Then
            ' Each loaded line takes decPorIva from the item cmbIva has selected at that point.
            ' That is index 0 unless Asignar_Iva changes it.
            cmbIva.SelectedIndex = 0

            ' bolDatGrl makes only the first row fill the header text boxes. bolGpo True makes
            ' Registra_Grid keep the group read from each row.
            bolDatGrl = False
            bolGpo = True
            ' The connection is opened once for the whole loop and closed after it.
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()

            For intI = 0 To davFol2.Count - 1
                If bolDatGrl = False Then
                    Try
                        txtCli.Text = davFol2.Item(intI).Item("aNomCli").Trim
                    Catch ex As Exception
                        txtCli.Text = ""
                    End Try
                    Try
                        txtCont.Text = davFol2.Item(intI).Item("aContacto").Trim
                    Catch ex As Exception
                        txtCont.Text = ""
                    End Try
                    Try
                        txtTel.Text = davFol2.Item(intI).Item("aTelefono").Trim
                    Catch ex As Exception
                        txtTel.Text = ""
                    End Try
                    Try
                        txtCorEle.Text = davFol2.Item(intI).Item("aEmail").Trim
                    Catch ex As Exception
                        txtCorEle.Text = ""
                    End Try
                    Try
                        txtForPag.Text = davFol2.Item(intI).Item("aFormaPago").Trim
                    Catch ex As Exception
                        txtForPag.Text = ""
                    End Try
                    Try
                        txtRef.Text = davFol2.Item(intI).Item("aRef").Trim
                    Catch ex As Exception
                        txtRef.Text = ""
                    End Try
                    Try
                        txtObs.Text = davFol2.Item(intI).Item("aObs").trim
                    Catch ex As Exception
                        txtObs.Text = ""
                    End Try
                    bolDatGrl = True
                End If
                Try
                    strCveIns = davFol2.Item(intI).Item("aIns")
                Catch ex As Exception
                    strCveIns = ""
                End Try
                Call Leer_CotIns()
                Call Asignar_Iva()
                Try
                    strDes = davFol2.Item(intI).Item("aDes").Trim
                Catch ex As Exception
                    strDes = ""
                End Try
                Try
                    intCan = davFol2.Item(intI).Item("aCan")
                Catch ex As Exception
                    intCan = 0
                End Try
                Try
                    decPre = davFol2.Item(intI).Item("aPreLis")
                Catch ex As Exception
                    decPre = 0
                End Try
                Try
                    decPorDsc = davFol2.Item(intI).Item("aPordsc")
                Catch ex As Exception
                    decPorDsc = 0
                End Try

                'Grid de Dsc$ que Mi lector puede y que obtenga el Descuento Por Pesso
                Try
                    decDsc = davFol2.Item(intI).Item("aDscIns")
                Catch ex As Exception
                    decDsc = 0
                End Try

                ' The line total is rebuilt from quantity, list price and the peso discount. For
                ' example, 2 × 150 − 30 = 270, and at 16 percent the IVA is 43.20.
                decTot = CType(intCan, Decimal) * decPre - decDsc

                decPorIva = cmbIva.SelectedItem

                Try
                    intGpo = davFol2.Item(intI).Item("aGpo")
                Catch ex As Exception
                    intGpo = 0
                End Try
                Try
                    intOrd = davFol2.Item(intI).Item("aOrd")
                Catch ex As Exception
                    intOrd = 0
                End Try
                decIva = decTot * decPorIva / 100
                Try
                    strDesGpo = davFol2.Item(intI).Item("aNomGpo").Trim
                Catch ex As Exception
                    strDesGpo = ""
                End Try
                Try
                    intHwd = davFol2.Item(intI).Item("aHwd")
                Catch ex As Exception
                    intHwd = 0
                End Try
                ' For the installation item, quantity, price and total are replaced by 1 and
                ' decInst, and the IVA is recomputed on that amount.
                If strCveIns = strInsInst Then

                    'Vamos a mostrar The Installation en los Textbox
                    txtCant.Text = "1"
                    Exhibe_Total()

                    intCan = 1
                    decPre = decInst

                    decTot = decInst
                    decIva = decTot * decPorIva / 100

                    txtDsc.Focus()

                End If
                ' bolGrd is not set here, so whether rows are appended or overwrite the selected
                ' row depends on its value on entry.
                Call Registra_Grid()
            Next
            cnnBDPol.Close()
            cnnBDPol.Dispose()
            ' Totals are recomputed once, after all rows are in davCdx.
            Call Calcular_Totales()
        End If

        ' Restores the folio number saved before the load.
        intFol = intFolAnt

    End Sub
End Class
