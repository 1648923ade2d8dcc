' Runs data entry on a customer sale form: the financing figures (interest, VAT rate and VAT
' amount), the item lines kept in grdIns, the charge and payment lines kept in grdCdx, and the
' printing of the chosen reports. Each numeric box filters keys in its KeyPress handler. On Enter
' or Down, its KeyDown handler turns the text into a shared decimal field, reformats it, reruns
' the Calcular_ chain and moves focus to the next field. Lines reach the grids through
' Registra_EnGridIns and Registra_EnGridCdx, and double-clicking a grid row loads it back into the
' edit fields with bolNvoIns or bolNvoCdx set to False. Several change handlers do nothing while
' bLoad is True.
Partial Public Class cmnuCli2
    Inherits System.Windows.Forms.Form

    Private Sub txtInt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInt.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Assigning the text to a decimal field converts it implicitly, so text that cannot be
            ' converted, such as an empty box or "1.2.3", throws here and the interest falls back
            ' to 0.
            Try
                decInt = txtInt.Text
            Catch eLeer As Exception
                decInt = 0
            End Try
            txtInt.Text = Format(decInt, "#,##0.00")

            ' Interest gives the annual rate on the balance after the down payment over the months.
            ' For example, total 10,000, down payment 2,000 and interest 800 over 12 months give
            ' 800 / 8,000 × 100 × 12 / 12 = 10%. With no positive balance or no months the rate is
            ' 0, which avoids dividing by zero.
            decTem = decTot - decAnt

            If decTem > 0 AndAlso decMes > 0 Then
                decPint = (decInt / decTem) * 100 * 12 / decMes
            Else
                decPint = 0
            End If
            txtPint.Text = Format(decPint, "#,##0.00")
            ' The recalculation runs in a fixed sequence. txtPiva_KeyDown and
            ' chkIva_CheckedChanged repeat the same Calcular_ calls in the same order but without
            ' Asignar_decPiva, so any change to this chain should be mirrored there.
            Asignar_decPiva()
            Calcular_decAntIva()
            Calcular_decPagMesIva()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()
            ActivarInactivar()
            ErrorProv.SetError(txtInt, "")
            txtPiva.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter, Tab and Escape are swallowed so they insert nothing. Digits, control keys such as
    ''' Backspace, the dot and the minus sign pass, and every other character is dropped. Placement
    ''' of the dot or minus sign is not checked here; the Try in the KeyDown handler deals with
    ''' malformed text.
    ''' </summary>
    Private Sub txtInt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInt.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub chkIva_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIva.CheckedChanged
        ' When checked, the VAT rate is forced to 0. When unchecked, Leer_Iva is called, and
        ' decPiva is then shown as whatever that leaves. Both paths then run the same
        ' recalculation as a typed rate.
        If chkIva.Checked = True Then
            decPiva = 0
        Else
            Leer_Iva()
        End If
        txtPiva.Text = Format(decPiva, "#0.00")

        Calcular_decAntIva()
        Calcular_decPagMesIva()
        Calcular_DecTotTot()
        Calcular_DecTotIva()
        Calcular_decGndTot()
        ActivarInactivar()
        ErrorProv.SetError(txtPiva, "")
        txtIva.Focus()
    End Sub

    Private Sub txtPiva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPiva.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' Unparsable rate text becomes 0 here, the same way the interest box handles it.
                decPiva = txtPiva.Text
            Catch eLeer As Exception
                decPiva = 0
            End Try
            txtPiva.Text = Format(decPiva, "#,##0.00")
            Calcular_decAntIva()
            Calcular_decPagMesIva()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()
            ActivarInactivar()
            ErrorProv.SetError(txtPiva, "")
            txtIva.Focus()
        End If
    End Sub

    Private Sub txtPiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPiva.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Typing a VAT amount derives the rate from it instead of the reverse: decPiva = decIva /
    ''' decTotTot × 100, so VAT 160 on a decTotTot of 1,000 gives 16.00. When decTotTot is 0 the
    ''' rate is set to 0, which avoids dividing by zero. decTotIva takes the typed amount directly,
    ''' so only the grand total is recalculated.
    ''' </summary>
    Private Sub txtIva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIva.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decIva = txtIva.Text
            Catch eLeer As Exception
                decIva = 0
            End Try
            txtIva.Text = Format(decIva, "#,##0.00")
            decTotIva = decIva
            If decTotTot = 0 Then
                decPiva = 0
            Else
                decPiva = (decIva / decTotTot) * 100
            End If
            txtPiva.Text = Format(decPiva, "#,##0.00")
            Calcular_decGndTot()
            ActivarInactivar()
            ErrorProv.SetError(txtIva, "")
            dtpFecAnt.Focus()
        End If
    End Sub

    Private Sub txtIva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIva.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub dtpFecAnt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFecAnt.ValueChanged
        ' The first payment date always moves to one month after the down payment date. AddMonths
        ' clamps to the end of shorter months, so 31 January gives the last day of February.
        dtpFecPri.Value = dtpFecAnt.Value.AddMonths(1)
    End Sub

    Private Sub txtTipIns_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTipIns.TextChanged
        ' Validation waits until the box is full (its length equals MaxLength) and is skipped
        ' while the form is loading. Only types 0, 1 and 3 are accepted. Any other value beeps,
        ' shows the error and keeps focus in the box.
        If bLoad = False Then
            If Len(txtTipIns.Text) = txtTipIns.MaxLength Then
                Select Case Val(txtTipIns.Text)

                    Case 0, 1, 3
                        ErrorProv.SetError(txtTipIns, "")
                        txtIns.Focus()

                    Case Else
                        Beep()
                        ErrorProv.SetError(txtTipIns, "Tipo de insumo inválido")
                        txtTipIns.Focus()

                End Select

            End If
        End If
    End Sub

    Private Sub txtTipIns_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipIns.KeyDown
        ' Enter only moves on; the type is validated in txtTipIns_TextChanged, not here.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtIns.Focus()
        End If
    End Sub

    Private Sub txtTipIns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipIns.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtIns_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIns.TextChanged
        ' The lookup key is the type character followed by the code, and it runs only once the
        ' code box is full. bolExisteIns is read right after Leer_Ins, and it decides whether the
        ' item fields are enabled or the error is shown.
        If bLoad = False Then
            If Len(txtIns.Text) = txtIns.MaxLength Then
                strClaveIns = txtTipIns.Text & txtIns.Text
                Leer_Ins()
                If bolExisteIns Then
                    ErrorProv.SetError(txtIns, "")
                    ActivarInactivar_Insumo(True)
                    txtDesIns.Focus()
                Else
                    Beep()
                    ErrorProv.SetError(txtIns, "El insumo no existe")
                    ActivarInactivar_Insumo(False)
                    txtIns.Focus()
                End If
            Else
                txtIns.Focus()
            End If
        End If
    End Sub

    Private Sub txtIns_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIns.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' An empty code keeps focus. Otherwise the code is left-padded with zeros to five
            ' characters, so "42" becomes "00042". Setting Text fires txtIns_TextChanged, which
            ' does the lookup when the padded length equals MaxLength.
            If Len(txtIns.Text) = 0 Then
                txtIns.Focus()
            Else
                txtIns.Text = StrDup(5 - Len(txtIns.Text), "0") & txtIns.Text
            End If
        End If
    End Sub

    Private Sub txtIns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIns.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDesIns_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesIns.KeyDown
        ' The description is free text and is not validated; leaving it clears any lookup error
        ' left on the code box.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ErrorProv.SetError(txtIns, "")
            txtCan.Focus()
        End If
    End Sub

    Private Sub txtDesIns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesIns.KeyPress
        ' Only Enter, Tab and Escape are suppressed, so any character can be typed into the
        ' description.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True

        End If
    End Sub

    Private Sub txtCan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCan.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Unparsable quantity text becomes 0. The quantity is shown with no decimals, and 0 is
            ' rejected with a beep, keeping focus until a quantity is given.
            Try
                decCan = txtCan.Text
            Catch eLeer As Exception
                decCan = 0
            End Try
            txtCan.Text = Format(decCan, "##0")

            If decCan = 0 Then
                Beep()
                ErrorProv.SetError(txtCan, "Debe indicar una cantidad")
                txtCan.Focus()
                Exit Sub
            End If
            ErrorProv.SetError(txtCan, "")
            txtUni.Focus()
            txtUni.Focus()
        End If
    End Sub

    Private Sub txtCan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCan.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtUni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUni.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decUni = txtUni.Text
            Catch eLeer As Exception
                decUni = 0
            End Try
            txtUni.Text = Format(decUni, "#,##0.00")

            ' A zero price, including one from unparsable text, is rejected before anything is
            ' recorded.
            If decUni = 0 Then
                ErrorProv.SetError(txtUni, "No se permite registrar precios en cero.")
                txtUni.Focus()
                Exit Sub
            End If
            ErrorProv.SetError(txtUni, "")
            ' The shared fields read by Registra_EnGridIns are filled from the boxes, so the
            ' quantity and price are taken from their formatted on-screen text.
            strClaveIns = txtTipIns.Text & txtIns.Text
            strDesIns = txtDesIns.Text
            decCan = txtCan.Text
            strUni = lblUni.Text
            decUni = txtUni.Text
            Registra_EnGridIns()

        End If
    End Sub

    Private Sub txtUni_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUni.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True

        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub dtpFecP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFecP.ValueChanged
        ' Picking a date on the charges panel enables the charge and payment fields and moves to
        ' the charge box. Nothing happens while bLoad is True, including when grdCdx_DoubleClick
        ' sets the date.
        If bLoad = False Then
            strClaveIns = txtTipIns.Text & txtIns.Text
            ActivarInactivar_Cdx(True)
            txtCarP.Focus()
        End If
    End Sub

    Private Sub txtCarP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCarP.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decCar = txtCarP.Text
            Catch eLeer As Exception
                decCar = 0
            End Try
            txtCarP.Text = Format(decCar, "#,##0.00")
            ' Charge and payment are kept exclusive: a positive charge zeroes the payment. For
            ' example, charge 500 entered while payment shows 200 leaves payment 0.00. A zero or
            ' negative charge leaves the payment alone.
            If decCar > 0 Then
                decAbo = 0
                txtAboP.Text = Format(decAbo, "##0.00")
            End If
            ErrorProv.SetError(txtCarP, "")
            txtAboP.Focus()
        End If
    End Sub

    Private Sub txtCarP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCarP.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True

        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtAboP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAboP.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decAbo = txtAboP.Text
            Catch eLeer As Exception
                decAbo = 0
            End Try
            txtAboP.Text = Format(decAbo, "#,##0.00")
            ' A positive payment zeroes the charge, which mirrors txtCarP_KeyDown.
            If decAbo > 0 Then
                decCar = 0
                txtCarP.Text = Format(decCar, "##0.00")
            End If
            ErrorProv.SetError(txtCarP, "")
            txtDesP.Focus()
        End If
    End Sub

    Private Sub txtAboP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAboP.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True

        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDesP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesP.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            ' Leaving the description commits the line. It takes only the date part, re-reads
            ' charge and payment from their boxes (0 when unparsable), and trims the description.
            datFec = dtpFecP.Value.Date
            Try
                decCar = txtCarP.Text
            Catch eLeer As Exception
                decCar = 0
            End Try
            Try
                decAbo = txtAboP.Text
            Catch eLeer As Exception
                decAbo = 0
            End Try
            strDesc = txtDesP.Text.Trim
            ' Registra_EnGridCdx runs before Calcula_TotalCdx so that the total includes the new
            ' or edited line. The fields are then reset and disabled, and focus returns to the
            ' date for the next line.
            Registra_EnGridCdx()
            Calcula_TotalCdx()
            btnBorrar2.Visible = False
            btnGrabar2.Visible = False
            Inicializar_Cdx()
            ActivarInactivar_Cdx(False)
            dtpFecP.Focus()
        End If
    End Sub

    Private Sub btnCrearCxc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrearCxc.Click
        ' bolNvoCdx is set to True before Grabar_Movs runs. Afterwards the financing inputs are
        ' disabled through ActivarInactivar_Cxc(False).
        bolNvoCdx = True
        Grabar_Movs()
        ActivarInactivar_Cxc(False)
    End Sub

    Private Sub grdIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.Click
        ' CurrentRowIndex is -1 when the grid has no current row. Otherwise the whole row is
        ' highlighted.
        If grdIns.CurrentRowIndex <> -1 Then
            grdIns.Select(grdIns.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdIns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.DoubleClick
        intCRI = grdIns.CurrentRowIndex
        grdIns.CurrentRowIndex = intCRI

        ' The grid's current row index is used directly as the index into davIns, so both must
        ' list the rows in the same order.
        If davIns.Count > 0 Then
            strCveIns = davIns.Item(grdIns.CurrentRowIndex)("aIns").ToString.Trim
            ' The stored key is split back into its parts: the first character is the type and the
            ' rest is the code, so "100042" gives type "1" and code "00042". These assignments
            ' fire the TextChanged handlers, which validate and look the item up again unless
            ' bLoad is True.
            txtTipIns.Text = Mid(strCveIns, 1, 1)
            txtIns.Text = Mid(strCveIns, 2)
            txtDesIns.Text = davIns.Item(grdIns.CurrentRowIndex)("aDes").ToString.Trim
            decCan = davIns.Item(grdIns.CurrentRowIndex)("aCan")
            txtCan.Text = Format(decCan, "##0")
            lblUni.Text = davIns.Item(grdIns.CurrentRowIndex)("aUni").ToString.Trim

            ' The aImp value goes into the price box.
            decImp = davIns.Item(grdIns.CurrentRowIndex)("aImp")
            txtUni.Text = Format(decImp, "#,##0.00")
            grdIns.Select(grdIns.CurrentRowIndex)
            ErrorProv.SetError(txtTipIns, "")
            ErrorProv.SetError(txtIns, "")
            ErrorProv.SetError(txtDes, "")
            ErrorProv.SetError(txtCan, "")
            ErrorProv.SetError(txtUni, "")
            ActivarInactivar_Insumo(True)
            btnBorrar.Visible = True
            btnGrabar.Visible = True
            ' bolNvoIns set to False marks the loaded line as an edit of an existing row rather
            ' than a new one.
            bolNvoIns = False
            txtDesIns.Focus()
        End If
    End Sub

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click
        If grdCdx.CurrentRowIndex <> -1 Then
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdCdx_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick
        intCRI = grdCdx.CurrentRowIndex
        grdCdx.CurrentRowIndex = intCRI

        ' As with items, the grid's current row index is used directly as the index into davCdx.
        If davCdx.Count > 0 Then
            datFec = davCdx.Item(grdCdx.CurrentRowIndex)("aFecVen")
            ' Setting the date fires dtpFecP_ValueChanged, which enables the charge fields unless
            ' bLoad is True.
            dtpFecP.Value = datFec.Date
            decCar = davCdx.Item(grdCdx.CurrentRowIndex)("aCar")
            txtCarP.Text = Format(decCar, "#,##0.00")

            decAbo = davCdx.Item(grdCdx.CurrentRowIndex)("aAbo")
            txtAboP.Text = Format(decAbo, "#,##0.00")

            strDes = davCdx.Item(grdCdx.CurrentRowIndex)("aDes").Trim
            txtDesP.Text = strDes
            grdCdx.Select(grdCdx.CurrentRowIndex)

            ErrorProv.SetError(dtpFecAnt, "")
            ErrorProv.SetError(txtCarP, "")
            ErrorProv.SetError(txtAboP, "")
            ErrorProv.SetError(txtDesP, "")
            ActivarInactivar_Cdx(True)
            btnBorrar2.Visible = True
            btnGrabar2.Visible = True
            ' bolNvoCdx set to False marks the loaded line as an edit of an existing row.
            bolNvoCdx = False
            txtCarP.Focus()

        End If
    End Sub

    Private Sub Imprimir_Venta()
        Cursor.Current = Cursors.WaitCursor

        ' Positions 2 to 5 of mVecPol hold "1" or "0" for the sale, statement, invoice and order
        ' checkboxes, and position 1 is untouched. The Mid statement overwrites characters in
        ' place, so mVecPol must already be at least five characters long.
        If chkImpVta.Checked Then
            Mid(mVecPol, 2, 1) = "1"
        Else
            Mid(mVecPol, 2, 1) = "0"
        End If
        If chkImpEdoCta.Checked Then
            Mid(mVecPol, 3, 1) = "1"
        Else
            Mid(mVecPol, 3, 1) = "0"
        End If
        If chkImpFac.Checked Then
            Mid(mVecPol, 4, 1) = "1"
        Else
            Mid(mVecPol, 4, 1) = "0"
        End If
        If chkImpPed.Checked Then
            Mid(mVecPol, 5, 1) = "1"
        Else
            Mid(mVecPol, 5, 1) = "0"
        End If

        modClaveFol = txtFol.Text
        strNomCli = lblCli.Text.Trim
        Try
            ' The form total is read once for the invoice adjustment below, and unparsable text
            ' gives 0.
            decVta = txtTot.Text
        Catch eLeer As Exception
            decVta = 0
        End Try

        ' Each selected report follows the same steps: set modRep and the query, load the folio
        ' rows, hand the view to frmImp and show it modally. The reports therefore appear one
        ' after another. A failure in one report is shown, and the following reports still run.
        If Mid(mVecPol, 2, 1) = "1" Then
            modRep = 3
            Try
                strFol2 = "SELECT * FROM vwVtaIns WHERE aFol = @aFol"
                Cargar_Folio()
                modDataView = davFol2
                frmImp.ShowDialog()
            Catch eImp As Exception
                MessageBox.Show(eImp.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Mid(mVecPol, 3, 1) = "1" Then
            modRep = 1
            Try
                strFol2 = "SELECT * FROM vwVtaCdx WHERE aFol = @aFol ORDER BY aFecVen, aTip"
                Cargar_Folio()
                modDataView = davFol2
                frmImp.ShowDialog()
            Catch eImp As Exception
                MessageBox.Show(eImp.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Mid(mVecPol, 4, 1) = "1" Then
            modRep = 4
            Try
                strFol2 = "SELECT * FROM vwVtaIns WHERE aFol = @aFol"
                Cargar_Folio()
                ' Carga_Vista applies line discounts to the loaded rows and sums them into decSub.
                ' mAju is the form total minus that subtotal, so a total of 1,160 with a subtotal
                ' of 1,000 gives 160.
                Carga_Vista()
                mAju = decVta - decSub
                modDataView = davFol2
                frmImp.ShowDialog()
            Catch eImp As Exception
                MessageBox.Show(eImp.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Mid(mVecPol, 5, 1) = "1" Then
            modRep = 5
            Try
                strFol2 = "SELECT * FROM vwVtaIns WHERE aFol = @aFol"
                Cargar_Folio()
                modDataView = davFol2
                frmImp.ShowDialog()
            Catch eImp As Exception
                MessageBox.Show(eImp.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Cargar_Folio()
        ' Callers must set strFol2 and modClaveFol first. The folio is bound as the @aFol
        ' parameter, and the rows are filled into table tabFol2, whose default view becomes
        ' davFol2.
        Try
            cnnBDFol2.ConnectionString = modstrcnnBDPol
            cnnBDFol2.Open()
            dapFol2.SelectCommand = New SqlClient.SqlCommand(strFol2, cnnBDFol2)
            dapFol2.SelectCommand.Parameters.AddWithValue("@aFol", modClaveFol)
            dasFol2 = New DataSet
            dapFol2.Fill(dasFol2, "tabFol2")
            datFol2 = dasFol2.Tables("tabFol2")
            If Not dasFol2 Is Nothing Then
                davFol2 = New DataView
                davFol2 = dasFol2.Tables("tabFol2").DefaultView
            End If

        Catch eCargar As Exception
            MessageBox.Show(eCargar.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            davFol2 = New DataView(New DataTable("tabFol2"))
        Finally
            ' Disposing the DataSet does not empty its tables, so davFol2 and Carga_Vista can
            ' still read the loaded rows afterwards. If Open or Fill fails, the error is shown and
            ' davFol2 is left as an empty view.
            dapFol2.Dispose()
            dasFol2.Dispose()
            cnnBDFol2.Close()
            cnnBDFol2.Dispose()
        End Try
    End Sub

    Private Sub Carga_Vista()
        ' Each row's unit price is reduced by its discount percentage and rounded to 2 decimals;
        ' the extended amount is quantity × discounted price, also rounded. Price 100, discount 10
        ' and quantity 3 give 90.00 and 270.00, which are written back to aImp and aExt and added
        ' to decSub. A missing or unconvertible value counts as 0.
        If davFol2.Count > 0 Then
            decSub = 0
            For intI = 0 To davFol2.Count - 1
                Try
                    ' Rows are read from the table by position while the count comes from davFol2,
                    ' which is that table's unsorted default view, so both follow the same order.
                    ' A row that fails is skipped and left out of decSub. With no rows, decSub
                    ' keeps its previous value.
                    dr1 = dasFol2.Tables("tabFol2").Rows(intI)
                    Try
                        Try
                            decPdsc = dr1.Item("aPdsc")
                        Catch eLeer As Exception
                            decPdsc = 0
                        End Try
                        Try
                            decCan = dr1.Item("aCan")
                        Catch eLeer As Exception
                            decCan = 0
                        End Try
                        Try
                            decImp = dr1.Item("aImp")
                        Catch eLeer As Exception
                            decImp = 0
                        End Try
                        decImp = Math.Round(decImp * (1 - (decPdsc / 100)), 2)
                        dr1.Item("aImp") = decImp
                        decExt = Math.Round(decCan * decImp, 2)

                        dr1.Item("aExt") = decExt
                        decSub = decSub + decExt
                    Catch eExt As Exception

                    End Try
                Catch ex As Exception

                End Try

            Next
        End If
    End Sub

    Private Sub ActivarInactivar_Cxc(ByVal bolValor As Boolean)
        ' All the financing inputs are enabled or disabled together.
        txtVta.Enabled = bolValor
        txtPdsc.Enabled = bolValor
        txtDsc.Enabled = bolValor

        chkIva.Enabled = bolValor
        txtPant.Enabled = bolValor

        txtMes.Enabled = bolValor

        txtPint.Enabled = bolValor
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        ' Saving an edited item uses the same shared fields as txtUni_KeyDown. Unlike that path,
        ' it also recalculates the item total and then resets and disables the item fields.
        strClaveIns = txtTipIns.Text & txtIns.Text
        strDesIns = txtDesIns.Text
        decCan = txtCan.Text
        strUni = lblUni.Text
        decUni = txtUni.Text
        Registra_EnGridIns()
        Calcula_totalIns()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        Inicializar_Insumo()
        ActivarInactivar_Insumo(False)
        txtTipIns.Focus()
    End Sub

End Class
