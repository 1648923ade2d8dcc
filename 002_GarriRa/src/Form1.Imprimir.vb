' Computes line amounts for a quotation entered on the form, stores each line as a row of the
' davCdx view, totals the lines into two IVA buckets, and prints the quotation through a report
' form. Registrar_EnGrid reads the entry controls into shared form-level fields and hands them to
' Registra_Grid, which either appends a row or overwrites the grid's current row. Calcular_Totales
' then reads every row back. Leer_Prm must have loaded strInsInst and decPorInst before
' Exhibe_Total can price the special line it derives from other rows. Imprimir_Cot queries sums
' and rows for the folio, sets module-level report values and opens the report dialog.
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Variables "

    ''' <summary>
    ''' Scratch values shared by the methods below. Most are recomputed on each call, but decPorInst
    ''' is set only by Leer_Prm and read by Exhibe_Total, so it persists between calls.
    ''' </summary>
    Private decPre, decTot, decDsc, decIva, decIva1, decIva2, _
    decPorDsc, decSub, decSubTot, decTotTot, decPorIva, decTotDsc, _
    decSubSinDsc, decSum, decInst, decPorInst As Decimal
#End Region

#Region " Subs y Functions "

    ''' <summary>
    ''' Shows the line total for the entry fields: quantity times price, less the discount percent.
    ''' Text that fails to convert counts as zero, so 3, 100 and an empty discount give 300.00,
    ''' while 3, 100 and 10 give 270.00.
    ''' </summary>
    Private Sub Exhibe_Total()
        Try
            intCan = CInt(txtCant.Text)
        Catch ex As Exception
            intCan = 0
        End Try
        Try
            decPre = CDec(txtPre.Text)
        Catch ex As Exception
            decPre = 0
        End Try
        Try
            decPorDsc = CDec(txtDsc.Text)
        Catch ex As Exception
            decPorDsc = 0
        End Try

        decTot = intCan * decPre
        decTot = decTot - ((decTot * decPorDsc) / 100)
        txtTot.Text = Format(decTot, "#,##0.00").ToString

        ' When the current item key equals strInsInst, the entered values are replaced: the line
        ' is priced at decPorInst percent of the discounted totals of the rows whose aHwd is "1".
        ' Example: such rows totalling 1,000 with decPorInst 5 give quantity 1, price 50.00 and
        ' total 50.00. strCveIns is not read from txtIns here, so it holds whatever was last
        ' assigned to it.
        decInst = 0
        If strCveIns = strInsInst Then
            decTotTot = 0
            For intI = 0 To davCdx.Count - 1
                If davCdx(intI).Item("aHwd") = "1" Then
                    Try
                        intCan = davCdx(intI).Item("aCan")
                    Catch ex As Exception
                        intCan = 0
                    End Try
                    Try
                        decPre = davCdx(intI).Item("aPreLis")
                    Catch ex As Exception
                        decPre = 0
                    End Try
                    Try
                        decDsc = davCdx(intI).Item("aDsc")
                    Catch ex As Exception
                        decDsc = 0
                    End Try
                    Try
                        decPorDsc = davCdx(intI).Item("aPorDsc")
                    Catch ex As Exception
                        decPorDsc = 0
                    End Try
                    decTot = intCan * decPre
                    decTot = decTot - ((decTot * decPorDsc) / 100)
                    decTotTot = decTotTot + decTot
                End If
            Next
            decInst = (decPorInst / 100) * decTotTot
            txtCant.Text = Format(1, "#0").ToString
            txtPre.Text = Format(decInst, "#,##0.00").ToString
            txtTot.Text = Format(decInst, "#,##0.00").ToString
        End If
    End Sub

    ''' <summary>
    ''' Collects the entry controls into the shared fields and stores them through Registra_Grid. A
    ''' quantity that is zero or fails to convert stops here with an error on txtCant, so no row is
    ''' written.
    ''' </summary>
    Private Sub Registrar_EnGrid()
        Try
            strCveIns = txtIns.Text
        Catch ex As Exception
            strCveIns = ""
        End Try
        Try
            strDes = txtDes.Text.Trim
        Catch ex As Exception
            strDes = ""
        End Try
        Try
            intCan = CInt(txtCant.Text)
        Catch ex As Exception
            intCan = 0
        End Try
        If intCan = 0 Then
            Beep()
            ErrorProv.SetError(txtCant, "Debe indicar una cantidad")
            txtCant.Focus()
            Exit Sub
        Else
            ErrorProv.SetError(txtCant, "")
        End If

        Try
            decPre = CDec(txtPre.Text)
        Catch ex As Exception
            decPre = 0
        End Try
        Try
            decPorDsc = CDec(txtDsc.Text)
        Catch ex As Exception
            decPorDsc = 0
        End Try
        ' Discount and IVA are stored as amounts, not percents: quantity 2, price 50, discount 10
        ' and IVA 16 give decDsc = 2*50*10/100 = 10 and decIva = (100 - 10)*16/100 = 14.4. The
        ' total is taken from txtTot as displayed, so it reflects what Exhibe_Total last wrote
        ' there, including the strInsInst case.
        decDsc = (intCan * decPre * decPorDsc) / 100
        Try
            decTot = CDec(txtTot.Text)
        Catch ex As Exception
            decTot = 0
        End Try
        Try
            decPorIva = CDec(cmbIva.SelectedItem)
        Catch ex As Exception
            decPorIva = 0
        End Try
        decIva = (((intCan * decPre) - decDsc) * decPorIva) / 100
        Try
            ' Order defaults to 1 when txtOrd fails to convert, unlike the other fields, which
            ' default to 0.
            intOrd = CInt(txtOrd.Text)
        Catch ex As Exception
            intOrd = 1
        End Try
        Try
            intHwd = CInt(lblHwd.Text)
        Catch ex As Exception
            intHwd = 0
        End Try

        Registra_Grid()
    End Sub

    ''' <summary>
    ''' Writes the shared fields into davCdx: bolGrd False appends a new row, and True overwrites
    ''' the row selected in grdCdx. When bolGpo is False, the group comes from the row selected in
    ''' grdGpo, with key 1 if that lookup fails.
    ''' </summary>
    Private Sub Registra_Grid()
        Dim rowCdx As DataRowView
        If Not bolGpo Then
            Try
                intGpo = davGpo(grdGpo.CurrentRowIndex).Item("aCve")
            Catch ex As Exception
                intGpo = 1
            End Try
            Try
                strDesGpo = davGpo(grdGpo.CurrentRowIndex).Item("aDes").Trim
            Catch ex As Exception
                strDesGpo = ""
            End Try
            ' The description is looked up again by key over all of davGpo. After a fallback to
            ' key 1, this yields the name of group 1 instead of an empty one. If no row has the
            ' key, the earlier value stays.
            For intJ = 0 To davGpo.Count - 1
                If intGpo = davGpo(intJ).Item("aCve") Then
                    strDesGpo = davGpo(intJ).Item("aDes").Trim
                End If
            Next
        End If
        If Not bolGrd Then
            Try
                rowCdx = davCdx.AddNew
                rowCdx.BeginEdit()
                rowCdx.Item("aIns") = strCveIns
                rowCdx.Item("aDes") = strDes
                rowCdx.Item("aCan") = intCan
                rowCdx.Item("aPreLis") = decPre
                rowCdx.Item("aPorDsc") = decPorDsc
                rowCdx.Item("aTotal") = decTot
                rowCdx.Item("aPorIva") = decPorIva
                rowCdx.Item("aGpo") = intGpo
                rowCdx.Item("aOrd") = intOrd
                ' aTabIva stores the IVA combo's index, which Calcular_Totales uses to choose the
                ' IVA bucket.
                rowCdx.Item("aTabIva") = cmbIva.SelectedIndex
                rowCdx.Item("aIva") = decIva
                rowCdx.Item("aDsc") = decDsc
                rowCdx.Item("aNomGpo") = strDesGpo
                rowCdx.Item("aHwd") = intHwd
                rowCdx.EndEdit()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        Else
            Try
                davCdx(grdCdx.CurrentRowIndex).Item("aIns") = strCveIns
                davCdx(grdCdx.CurrentRowIndex).Item("aDes") = strDes
                davCdx(grdCdx.CurrentRowIndex).Item("aCan") = intCan
                davCdx(grdCdx.CurrentRowIndex).Item("aPreLis") = decPre
                davCdx(grdCdx.CurrentRowIndex).Item("aPorDsc") = decPorDsc
                davCdx(grdCdx.CurrentRowIndex).Item("aTotal") = decTot
                davCdx(grdCdx.CurrentRowIndex).Item("aPorIva") = decPorIva
                davCdx(grdCdx.CurrentRowIndex).Item("aGpo") = intGpo
                davCdx(grdCdx.CurrentRowIndex).Item("aOrd") = intOrd
                davCdx(grdCdx.CurrentRowIndex).Item("aTabIva") = cmbIva.SelectedIndex
                davCdx(grdCdx.CurrentRowIndex).Item("aIva") = decIva
                davCdx(grdCdx.CurrentRowIndex).Item("aDsc") = decDsc
                davCdx(grdCdx.CurrentRowIndex).Item("aNomGpo") = strDesGpo
                davCdx(grdCdx.CurrentRowIndex).Item("aHwd") = intHwd
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If

        lblCdx.Text = davCdx.Count.ToString

    End Sub

    ''' <summary>
    ''' Recomputes the footer from every row of davCdx. The subtotal is the sum of stored aTotal
    ''' values. Each row's IVA is aTotal times aPorIva percent, added to decIva2 when aTabIva is 0
    ''' and to decIva1 when it is 1; other indexes add no IVA. Example: one row with aTotal 90,
    ''' aPorIva 16 and aTabIva 0 gives subtotal 90.00, IVA2 14.40 and total 104.40.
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
                intCan = davCdx(intI).Item("aCan")
            Catch ex As Exception
                intCan = 0
            End Try
            Try
                decPre = davCdx(intI).Item("aPreLis")
            Catch ex As Exception
                decPre = 0
            End Try
            ' The discount is recomputed from quantity, list price and percent rather than read
            ' from aDsc. The undiscounted base is kept so the overall discount percent can be
            ' shown.
            decSubSinDsc = decSubSinDsc + (intCan * decPre)
            Try
                decPorDsc = davCdx(intI).Item("aPorDsc")
            Catch ex As Exception
                decPorDsc = 0
            End Try
            decSub = intCan * decPre
            decDsc = (decSub * decPorDsc) / 100

            decTotDsc = decTotDsc + decDsc

            Try
                decTot = davCdx(intI).Item("aTotal")
            Catch ex As Exception
                decTot = 0
            End Try
            Try
                decPorIva = davCdx(intI).Item("aPorIva")
            Catch ex As Exception
                decPorIva = 0
            End Try
            Try
                intTabIva = davCdx(intI).Item("aTabIva")
            Catch ex As Exception
                intTabIva = 0
            End Try
            decSubTot = decSubTot + decTot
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
        ' The overall percent is total discount over the undiscounted base, e.g. 10 / 100 * 100 =
        ' 10.00. With no rows or a zero base, the Decimal division throws and the label is left
        ' blank.
        Try
            lblPorDsc.Text = Format(((decTotDsc / decSubSinDsc) * 100), "#0.00").ToString
        Catch ex As Exception
            lblPorDsc.Text = ""
        End Try


        ' The zone can only be changed while the quotation has no lines.
        If davCdx.Count > 0 Then
            cmbZona.Enabled = False
        Else
            cmbZona.Enabled = True
        End If
    End Sub

#End Region

#Region " Imprimir "

    ''' <summary>
    ''' Prints the folio held in intFol. It sets the report number and type, queries two sums to
    ''' decide which discount and IVA captions the report shows, loads the folio's rows into davFol2
    ''' and opens the report dialog modally. All values reach the report through module-level
    ''' fields.
    ''' </summary>
    Private Sub Imprimir_Cot()
        Dim sibTipCat As Boolean = True
        Cursor.Current = Cursors.WaitCursor

        modRep = 36

        ' mTip is 0 when chkNoAgr is unchecked and 1 when it is checked.
        Select Case chkNoAgr.Checked
            Case False
                mTip = 0
            Case sibTipCat
                mTip = 1
            Case Else

        End Select

        modClaveFol = strFolTxt

        Try
            ' Calculando Descuento
            cnnBDSum.ConnectionString = modstrcnnBDPol
            cnnBDSum.Open()
            ' Any positive discount sum for the folio turns on the "Dsc%" caption. A NULL sum, as
            ' with no matching rows, or a failed query counts as zero.
            strSum = "SELECT SUM(aDscIns) FROM vwCotCot " & _
                     "WHERE aFol = " & PreparaStr(intFol)

            cmdSum = New SqlCommand(strSum, cnnBDSum)
            Try
                Dim objDsc As New Object
                objDsc = cmdSum.ExecuteScalar
                If IsDBNull(objDsc) Then
                    decSum = 0
                Else
                    decSum = objDsc
                End If
            Catch ex As Exception
                decSum = 0
            End Try

            mMsgDsc = ""
            If decSum > 0 Then
                mMsgDsc = "Dsc%"
            End If

            ' Calculando IVA Excento
            strSum = "SELECT SUM(aIva2) FROM vwCotCot " & _
                     "WHERE aFol = " & PreparaStr(intFol)

            cmdSum = New SqlCommand(strSum, cnnBDSum)
            Try
                Dim objDsc As New Object
                objDsc = cmdSum.ExecuteScalar
                If IsDBNull(objDsc) Then
                    decSum = 0
                Else
                    decSum = objDsc
                End If
            Catch ex As Exception
                decSum = 0
            End Try

            ' Both IVA captions are cleared first and set only when the aIva2 sum, read on the
            ' same connection into the same decSum, is positive.
            mMsgIva8 = ""
            mMsgIva = ""
            If decSum > 0 Then
                mMsgIva = "Iva%"
                mMsgIva8 = "Iva   8.00%"
            End If

            cnnBDSum.Close()
            cnnBDSum.Dispose()


        Catch ex As Exception
            ' Errors not caught by the inner handlers, such as failing to open the connection,
            ' abort printing before the report is shown, after restoring the cursor.
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message.ToString, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' strFol2 must be set before Cargar_Folio, which runs it. modDataView is assigned
        ' afterwards so it receives the freshly loaded view.
        strFol2 = "SELECT * FROM vwCotCot WHERE aFol = " & PreparaStr(intFol)
        Cargar_Folio()

        ' The folio number is zero-padded to five digits, e.g. 42 becomes "00042".
        mFol = intFol.ToString.PadLeft(5, "0"c)
        Try
            mObs = txtObs.Text.Trim
        Catch ex As Exception
            mObs = ""
        End Try
        modDataView = davFol2

        mImpReg = 1
        Dim frmImpReportes As frmVen_ImpReportes
        frmImpReportes = New frmVen_ImpReportes()

        frmImpReportes.ShowDialog()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs the query in strFol2 and exposes the result as davFol2, the default view of table
    ''' "tabFol2". On an error, davFol2 becomes an empty DataView so the caller still gets a view,
    ''' and the message is shown.
    ''' </summary>
    Private Sub Cargar_Folio()
        ' Carga de Tablas
        Try
            cnnBDFol2.ConnectionString = modstrcnnBDPol
            cnnBDFol2.Open()

            dapFol2.SelectCommand = New SqlCommand(strFol2, cnnBDFol2)
            dasFol2 = New DataSet

            dapFol2.Fill(dasFol2, "tabFol2")
            datFol2 = dasFol2.Tables("tabFol2")

            If Not dasFol2 Is Nothing Then
                davFol2 = New DataView
                davFol2 = dasFol2.Tables("tabFol2").DefaultView
            End If

        Catch ex As Exception
            davFol2 = New DataView
            MessageBox.Show(ex.Message.ToString, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection is closed here whether or not the fill succeeded.
            dapFol2.Dispose()
            dasFol2.Dispose()
            cnnBDFol2.Close()
            cnnBDFol2.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Computes the next folio number as the integer in column ordinal 5 of the OpeFol row with key
    ''' "0001", plus one. bolExisteIns is True only when that row was read. If the column is NULL or
    ''' not an integer, intFol becomes 0. Ordinals follow the table's column order because the query
    ''' uses SELECT *.
    ''' </summary>
    Private Sub Leer_Fol()
        Try
            bolExisteIns = False
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strIns = "SELECT * FROM OpeFol WHERE OpeFol_Cve = " & PreparaStr("0001")

            cmdIns = New SqlCommand(strIns, cnnBDPol)
            dapIns.SelectCommand = New SqlCommand(strIns, cnnBDPol)

            darIns = cmdIns.ExecuteReader

            If darIns.HasRows Then
                If darIns.Read Then
                    Try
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
    ''' Loads three values from the PolCotPrm row with key "0001": the item key strInsInst (ordinal
    ''' 4), strInsInst2 (ordinal 5) and the percent decPorInst (ordinal 6). Each falls back to empty
    ''' or 0 on NULL or a wrong type. This must run before Exhibe_Total, which compares the entered
    ''' item with strInsInst and applies decPorInst.
    ''' </summary>
    Private Sub Leer_Prm()
        Try
            bolExisteIns = False
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strIns = "SELECT * FROM PolCotPrm WHERE PolCotPrm_Cve = " & PreparaStr("0001")

            cmdIns = New SqlCommand(strIns, cnnBDPol)
            dapIns.SelectCommand = New SqlCommand(strIns, cnnBDPol)

            darIns = cmdIns.ExecuteReader

            If darIns.HasRows Then
                If darIns.Read Then
                    Try
                        strInsInst = darIns.GetString(4)
                    Catch ex As Exception
                        strInsInst = ""
                    End Try
                    Try
                        strInsInst2 = darIns.GetString(5)
                    Catch ex As Exception
                        strInsInst2 = ""
                    End Try
                    Try
                        decPorInst = darIns.GetDecimal(6)
                    Catch ex As Exception
                        decPorInst = 0
                    End Try
                    bolExisteIns = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' Cleanup runs whether or not the read succeeded, so the connection is closed on every
            ' call.
            cmdIns.Dispose()
            dapIns.Dispose()
            If darIns IsNot Nothing Then darIns.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Clicking the logo fills the client, contact, phone and e-mail boxes with sample values.
    ''' </summary>
    Private Sub PicLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        txtCli.Text = "Cliente Ejemplo"
        txtCont.Text = "Contacto Ejemplo"
        txtTel.Text = "5550000000"
        txtCorEle.Text = "contacto@cliente.example"
    End Sub
End Class
