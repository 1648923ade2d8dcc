' Works out the figures of a sale on credit as the user types: the sale amount, discount,
' commission percent, down payment, number of months, interest rate, monthly payment, VAT and the
' totals. All the routines share the form's decimal fields (decVta, decTot, decAnt, decMes and so
' on), and each step reads values set by the steps before it. Calcular_Credito runs the whole
' chain. Each field's KeyDown handler parses the entry, derives the paired value (a percent from
' an amount, or the reverse), reruns only the steps after it and moves focus to the next field.
' The KeyPress handlers limit what can be typed.
Imports System.Data.SqlClient

Partial Public Class frmVen_ModifVenta
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        ' After the modal dialog closes, an empty modClaveAse is taken as "nothing chosen" and
        ' leaves txtAse as it was.
        frmConAse.ShowDialog()

        If modClaveAse = "" Then
            txtAse.Focus()
            Exit Sub
        End If

        txtAse.Text = modClaveAse
        txtAse.Focus()

    End Sub

    ''' <summary>
    ''' txtFol is disabled whatever bolValor is, so the folio can never be edited through this
    ''' routine.
    ''' </summary>
    Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)

        txtFol.Enabled = False
        dtpFec.Enabled = bolValor
        txtAut.Enabled = bolValor
        txtAse.Enabled = bolValor
        txtDes.Enabled = bolValor
        txtVta.Enabled = bolValor
        txtPdsc.Enabled = bolValor
        txtDsc.Enabled = bolValor
        chkIva.Enabled = bolValor
        txtTot.Enabled = bolValor
        txtPant.Enabled = bolValor
        txtAnt.Enabled = bolValor
        txtMes.Enabled = bolValor
        txtPInt.Enabled = bolValor
        txtInt.Enabled = bolValor
        txtPiva.Enabled = bolValor
        txtImpMes.Enabled = bolValor

        txtAse.Enabled = bolValor
        dtpFecAnt.Enabled = bolValor
        dtpFecPri.Enabled = bolValor

    End Sub
    ''' <summary>
    ''' Unlike ActivarInactivar_campos, this leaves txtFol alone and also toggles txtPcms and
    ''' txtTca.
    ''' </summary>
    Private Sub ActivarInactivar_Campos2(ByVal bolValor As Boolean)

        dtpFec.Enabled = bolValor
        txtAut.Enabled = bolValor
        txtAse.Enabled = bolValor
        txtDes.Enabled = bolValor
        txtVta.Enabled = bolValor
        txtPdsc.Enabled = bolValor
        txtDsc.Enabled = bolValor
        chkIva.Enabled = bolValor
        txtTot.Enabled = bolValor
        txtPant.Enabled = bolValor
        txtAnt.Enabled = bolValor
        txtMes.Enabled = bolValor
        txtPInt.Enabled = bolValor
        txtInt.Enabled = bolValor
        txtPInt.Enabled = bolValor
        txtPiva.Enabled = bolValor
        txtImpMes.Enabled = bolValor

        txtPcms.Enabled = bolValor
        txtTca.Enabled = bolValor
        dtpFecAnt.Enabled = bolValor
        dtpFecPri.Enabled = bolValor

    End Sub

    ''' <summary>
    ''' Checked means the sale carries no VAT, so the rate is forced to zero. Unchecking reloads the
    ''' rate from the OpeIva table.
    ''' </summary>
    Private Sub chkIva_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIva.CheckedChanged

        If chkIva.Checked Then
            decPiva = 0.0
        Else
            Leer_Iva()
        End If

        ' The rate must be written to txtPiva before the recalculation, because Calcular_Credito
        ' reads decPiva back from this text through Asignar_decPiva.
        txtPiva.Text = Format(decPiva, "#0.00")

        Calcular_Credito()

    End Sub
    ''' <summary>
    ''' Reads the VAT rate for key strTabIva from OpeIva, taking column 1 as a decimal into decPiva.
    ''' bolExisteIva ends True only when a row was read.
    ''' </summary>
    Private Sub Leer_Iva()

        Try

            ' Reset first, so a failed connection or a missing row leaves the flag False.
            bolExisteIva = False

            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strIva = "SELECT * FROM OpeIva WHERE OpeIva_Clave = @Clave"
            cmdIva = New SqlClient.SqlCommand(strIva, cnnBDOpe)
            cmdIva.Parameters.AddWithValue("@Clave", strTabIva)
            dapIva.SelectCommand = New SqlCommand(strIva, cnnBDOpe)
            dapIva.SelectCommand.Parameters.AddWithValue("@Clave", strTabIva)
            darIva = cmdIva.ExecuteReader
            If darIva.HasRows Then
                If darIva.Read Then
                    ' If column 1 is not a readable decimal, decPiva keeps its previous value, but
                    ' bolExisteIva is still set True.
                    Try
                        decPiva = darIva.GetDecimal(1)
                        txtPiva.Text = Format(decPiva, "#0.00")
                    Catch ex As Exception

                    End Try

                    bolExisteIva = True
                End If
            End If

        Catch ex As Exception

            ' Errors are shown to the user and not rethrown, so the caller goes on with whatever
            ' decPiva already held.
            MessageBox.Show(ex.Message.ToString)

        Finally
            ' Runs on every path, so the connection is closed and disposed each time. The next
            ' call sets ConnectionString again before opening it.
            cmdIva.Dispose()
            dapIva.Dispose()
            If darIva IsNot Nothing Then darIva.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' The order matters: the Asignar steps copy the text boxes into fields, and each Calcular step
    ''' uses fields set above it. For example, Calcular_decTot needs decDsc, and Calcular_decInt
    ''' needs decImpMes.
    ''' </summary>
    Private Sub Calcular_Credito()

        Asignar_decVta()
        Asignar_decPcms()
        Asignar_decPdsc()

        Calcular_decDsc()
        Calcular_decTot()

        ' This overwrites the decPcms that Asignar_decPcms just read from txtPcms, so on a full
        ' recalculation the commission percent always comes from the discount rule.
        Calcular_decPcms()
        Asignar_decPant()
        Calcular_DecAnt()

        Asignar_decMes()
        Asignar_decPint()
        Asignar_decPiva()

        Calcular_decAntIva()
        Calcular_decImpMes()
        Calcular_decPagMesIva()

        Calcular_decInt()
        Calcular_DecTotTot()
        Calcular_DecTotIva()
        Calcular_decGndTot()

    End Sub

    Private Sub Asignar_decVta()

        Try
            ' A failed parse (empty text, or two dots, which KeyPress does not block) gives 0.
            ' Every Asignar routine follows this pattern.
            decVta = CDec(txtVta.Text)
        Catch ex As Exception
            decVta = 0.0
        End Try

    End Sub
    Private Sub Asignar_decPcms()
        Try
            decPcms = CDec(txtPcms.Text)
        Catch ex As Exception
            decPcms = 0.0
        End Try
    End Sub
    ''' <summary>
    ''' Uses the decTot left by the last calculation. Only the txtPcms KeyDown handler calls this,
    ''' to show the commission without recalculating anything else.
    ''' </summary>
    Private Sub Calcular_decCms()

        decCms = decTot * decPcms / 100
        lblCms.Text = Format(decCms, "#,##0.00")

    End Sub
    Private Sub Calcular_decDsc()

        ' Example: a sale of 1000 at 15 percent gives a discount of 150.00.
        decDsc = Math.Round((decVta * decPdsc / 100), 2)
        txtDsc.Text = Format(decDsc, "#,##0.00")

    End Sub
    Private Sub Calcular_decTot()

        decTot = Math.Round((decVta - decDsc), 2)
        txtTot.Text = Format(decTot, "#,##0.00")
        ' decTotPes is not rounded; only its label is formatted to two decimals. Example: decTot
        ' 500 with modTca 20 gives 10000.
        decTotPes = decTot * modTca
        lblTotPes.Text = Format(decTotPes, "#,##0.00")

        ' This uses the decPiva in memory at this point. Within Calcular_Credito, Asignar_decPiva
        ' runs later.
        decIvaPre = Math.Round(decTotPes * decPiva / 100, 2)
        lblSubTot.Text = Format(decTot, "#,##0.00")
    End Sub

    Private Sub Asignar_decPdsc()

        Try
            decPdsc = CDec(txtPdsc.Text)
        Catch ex As Exception
            decPdsc = 0.0
        End Try

    End Sub
    ''' <summary>
    ''' The commission starts at 5 percent and drops by half of every discount point above 10, with
    ''' a floor of 2. Examples: 12 percent discount gives 5 - 1 = 4; 16 percent gives 5 - 3 = 2; 20
    ''' percent gives 0, which is raised to 2. Any discount of 10 or less leaves 5.
    ''' </summary>
    Private Sub Calcular_decPcms()

        If decPdsc > 10 Then
            decDscAdi = (decPdsc - 10) / 2
        Else
            decDscAdi = 0.0
        End If
        decPcms = 5 - decDscAdi
        If decPcms < 2 Then
            decPcms = 2.0
        End If

        txtPcms.Text = Format(decPcms, "##0.00")


        decCms = decTot * decPcms / 100
        lblCms.Text = Format(decCms, "#,##0.00")

    End Sub
    Private Sub Asignar_decPant()

        Try
            decPant = CDec(txtPant.Text)
        Catch ex As Exception
            decPant = 0.0
        End Try

    End Sub
    Private Sub Calcular_DecAnt()

        ' Example: a total of 10000 with 20 percent down gives 2000.00.
        decAnt = Math.Round(decTot * decPant / 100, 2)
        txtAnt.Text = Format(decAnt, "#,##0.00")

    End Sub
    Private Sub Asignar_decMes()

        Try
            decMes = CDec(txtMes.Text)
        Catch ex As Exception
            ' The fallback is 1, not 0, because decMes is a divisor in Calcular_decImpMes.
            decMes = 1.0
        End Try

    End Sub
    Private Sub Asignar_decPint()
        Try
            decPint = CDec(txtPInt.Text)
        Catch ex As Exception
            decPint = 0.0
        End Try
    End Sub
    Private Sub Asignar_decPiva()

        Try
            decPiva = CDec(txtPiva.Text)
        Catch ex As Exception
            decPiva = 0.0
        End Try

    End Sub
    Private Sub Calcular_decAntIva()

        ' Example: a down payment of 2000 with VAT at 16 percent gives 2320.00.
        decAntIva = Math.Round(decAnt * (1 + decPiva / 100), 2)
        lblAnt.Text = Format(decAntIva, "#,##0.00")

    End Sub
    Private Sub Calcular_decImpMes()

        ' Only an exact zero is replaced here. The corrected value is also written back to txtMes,
        ' so a later Asignar_decMes reads 1.
        If decMes = 0 Then
            decMes = 1.0
            txtMes.Text = Format(decMes, "#0")
        End If
        ' Simple interest: the annual rate is prorated over the months, applied to the financed
        ' part (decTot - decAnt), and then split evenly. Example: 10000 total, 2000 down, 12
        ' percent a year over 12 months gives 8000 * 1.12 / 12 = 746.666…, rounded to 746.67.
        decImpMes = Math.Round(((decTot - decAnt) * (1 + ((decPint / 100) / 12 * decMes))) / decMes, 2)
        txtImpMes.Text = Format(decImpMes, "#,##0.00")

    End Sub
    Private Sub Calcular_decPagMesIva()

        ' Example: 746.67 * 1.16 = 866.1372, rounded to 866.14.
        decPagMesIva = Math.Round(decImpMes * (1 + decPiva / 100), 2)
        lblPagMes.Text = Format(decPagMesIva, "#,##0.00")

    End Sub
    Private Sub Calcular_decInt()

        ' The interest is taken back from the rounded instalment, so rounding shows up here.
        ' Example: 2000 + 12 * 746.67 - 10000 = 960.04, not 960.
        decInt = Math.Round(decAnt + (decMes * decImpMes) - decTot, 2)
        txtInt.Text = Format(decInt, "#,##0.00")

    End Sub
    Private Sub Calcular_DecTotTot()

        ' Example: 10000 + 960.04 = 10960.04.
        decTotTot = Math.Round(decTot + decInt, 2)
        lblTotTot.Text = Format(decTotTot, "#,##0.00")

    End Sub
    Private Sub Calcular_DecTotIva()

        ' VAT is charged on the total including interest. Example: 10960.04 at 16 percent gives
        ' 1753.6064, rounded to 1753.61.
        decTotIva = Math.Round(decTotTot * decPiva / 100, 2)
        txtIva.Text = Format(decTotIva, "#,##0.00")

    End Sub
    Private Sub Calcular_decGndTot()

        ' Example: 10960.04 + 1753.61 = 12713.65.
        decGndTot = Math.Round(decTotTot + decTotIva, 2)
        lblGndTot.Text = Format(decGndTot, "#,##0.00")

    End Sub

    Private Sub txtPcms_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPcms.KeyDown

        ' Enter or Down commits the commission percent. Only the commission amount is recomputed,
        ' from the current decTot.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            Asignar_decPcms()
            txtPcms.Text = Format(decPcms, "##0.00")
            Calcular_decCms()
            txtVta.Focus()

        End If

    End Sub
    Private Sub txtPcms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPcms.KeyPress

        ' Enter, Tab and Escape are marked handled so the box does not take them as input.
        ' Navigation for them is done in KeyDown and KeyUp.
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        ' Lets through digits, control keys such as Backspace, the dot and the minus sign. It does
        ' not stop a second dot or a minus in the middle; CDec then fails and the KeyDown fallback
        ' applies.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtVta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVta.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            Try
                decVta = CDec(txtVta.Text)
            Catch ex As Exception
                decVta = 0.0
            End Try

            ' Reformatted with group separators. Asignar_decVta later parses this same text with
            ' CDec.
            txtVta.Text = Format(decVta, "#,##0.00")
            Calcular_Credito()
            txtPdsc.Focus()

        End If

    End Sub
    Private Sub txtVta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVta.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtPdsc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPdsc.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            Try
                ' The same steps as Calcular_Credito from the discount onward. The text is not
                ' reread for the sale, so the decVta held in memory is used.
                decPdsc = CDec(txtPdsc.Text)
            Catch ex As Exception
                decPdsc = 0.0
            End Try
            txtPdsc.Text = Format(decPdsc, "##0.00")

            decDsc = Math.Round((decVta * decPdsc / 100), 2)
            txtDsc.Text = Format(decDsc, "#,##0.00")

            Calcular_decTot()
            ' Recomputes the commission percent from the new discount, so a value typed in txtPcms
            ' earlier is replaced.
            Calcular_decPcms()
            Asignar_decPant()
            Calcular_DecAnt()

            Asignar_decMes()
            Asignar_decPint()
            Asignar_decPiva()

            Calcular_decAntIva()
            Calcular_decImpMes()
            Calcular_decPagMesIva()

            Calcular_decInt()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()

            ' Focus order after Enter or Down: sale, discount percent, discount amount, down
            ' payment percent, down payment amount, months, interest percent, monthly payment,
            ' then txtTca.
            txtDsc.Focus()
        End If

    End Sub
    Private Sub txtPdsc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPdsc.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtDsc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDsc.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            Try
                ' The amount is entered directly, and the percent is worked out from it. Example:
                ' 150 off a sale of 1000 gives 15 percent. The commission rule then gives 5 - 2.5
                ' = 2.5.
                decDsc = CDec(txtDsc.Text)
            Catch ex As Exception
                decDsc = 0.0
            End Try
            txtDsc.Text = Format(decDsc, "#,##0.00")

            ' A zero sale would divide by zero, so the percent is set to 0 instead.
            If decVta = 0.0 Then
                decPdsc = 0.0
            Else
                decPdsc = decDsc / decVta * 100
            End If

            txtPdsc.Text = Format(decPdsc, "#,##0.00")

            Calcular_decTot()
            Calcular_decPcms()
            Asignar_decPant()
            Calcular_DecAnt()

            Asignar_decMes()
            Asignar_decPint()
            Asignar_decPiva()

            Calcular_decAntIva()
            Calcular_decImpMes()
            Calcular_decPagMesIva()

            Calcular_decInt()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()

            ' Clears any error mark on the field once a value has been committed.
            ErrorProv.SetError(Me.txtDsc, "")
            txtPant.Focus()
        End If

    End Sub
    Private Sub txtDsc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDsc.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtPant_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPant.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            Try
                decPant = CDec(txtPant.Text)
            Catch ex As Exception
                decPant = 0.0
            End Try

            txtPant.Text = Format(decPant, "#,##0.00")

            ' Unlike Calcular_DecAnt, this is not rounded. decAnt keeps full precision, while the
            ' box shows two decimals.
            decAnt = decTot * decPant / 100
            txtAnt.Text = Format(decAnt, "#,##0.00")

            Asignar_decMes()
            Asignar_decPint()
            Asignar_decPiva()

            Calcular_decAntIva()
            Calcular_decImpMes()
            Calcular_decPagMesIva()

            Calcular_decInt()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()

            ErrorProv.SetError(Me.txtPant, "")
            txtAnt.Focus()
        End If

    End Sub
    Private Sub txtPant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPant.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub
    Private Sub txtPant_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPant.KeyUp

        ' Up or Escape moves focus back one field, the reverse of the Enter and Down chain.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtDsc.Focus()
        End If

    End Sub

    Private Sub txtAnt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAnt.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then


            Try
                decAnt = CDec(txtAnt.Text)
            Catch ex As Exception
                decAnt = 0.0
            End Try
            txtAnt.Text = Format(decAnt, "#,##0.00")

            ' Example: 2500 down on a total of 10000 gives 25 percent. A zero total gives 0
            ' percent, avoiding division by zero.
            If decTot = 0.0 Then
                decPant = 0.0
            Else
                decPant = decAnt / decTot * 100
            End If

            txtPant.Text = Format(decPant, "#,##0.00")

            Asignar_decMes()
            Asignar_decPint()
            Asignar_decPiva()

            Calcular_decAntIva()
            Calcular_decImpMes()
            Calcular_decPagMesIva()

            Calcular_decInt()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()

            ErrorProv.SetError(Me.txtAnt, "")
            txtMes.Focus()

        End If

    End Sub
    Private Sub txtAnt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnt.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtMes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMes.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            Try
                decMes = CDec(txtMes.Text)
            Catch ex As Exception
                decMes = 1.0
            End Try
            ' Shown as a whole number. A fractional month count is kept in decMes for this pass,
            ' but a later full recalculation rereads the rounded text.
            txtMes.Text = Format(decMes, "#0")

            Asignar_decPint()
            Asignar_decPiva()

            Calcular_decAntIva()
            Calcular_decImpMes()
            Calcular_decPagMesIva()

            Calcular_decInt()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()

            ErrorProv.SetError(Me.txtMes, "")
            txtPInt.Focus()

        End If

    End Sub
    Private Sub txtMes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMes.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub
    Private Sub txtMes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMes.KeyUp

        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtAnt.Focus()
        End If

    End Sub

    Private Sub txtImpMes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImpMes.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then


            Try
                decImpMes = CDec(txtImpMes.Text)
            Catch ex As Exception
                decImpMes = 0.0
            End Try

            txtImpMes.Text = Format(decImpMes, "#,##0.00")

            ' Total paid over the term, down payment included. Example: 12 payments of 750 plus
            ' 2000 down on a total of 10000 gives interest of 1000, and then a rate of (1000 /
            ' 8000 * 100) * 12 / 12 = 12.5.
            decTem = decMes * decImpMes + decAnt
            decInt = decTem - decTot

            ' The rate is only solved for positive interest, financed amount and months. Anything
            ' else gives a rate of 0.
            If decInt > 0 And (decTot - decAnt) > 0 And decMes > 0 Then
                ' Here decPint is the annual rate that gives this interest on the financed amount
                ' over decMes months. Calcular_decImpMes is not called afterwards, so the typed
                ' instalment stays as entered.
                decPint = ((decInt / (decTot - decAnt)) * 100) * 12 / decMes
            Else
                decPint = 0.0
            End If

            txtPInt.Text = Format(decPint, "#,##0.00")

            Asignar_decPiva()
            Calcular_decAntIva()
            Calcular_decPagMesIva()

            ' Calcular_decInt recomputes the interest from the typed instalment, giving the same
            ' decInt as above.
            Calcular_decInt()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()


            ErrorProv.SetError(Me.txtImpMes, "")
            ' Focus goes to txtTca. KeyDown on txtPiva sends it on to dtpFecAnt.
            txtTca.Focus()
        End If

    End Sub
    Private Sub txtImpMes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImpMes.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtPiva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPiva.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            Try
                decPiva = CDec(txtPiva.Text)
            Catch ex As Exception
                decPiva = 0.0
            End Try

            txtPiva.Text = Format(decPiva, "#,##0.00")
            ' A VAT change does not affect the instalment before tax or the interest, so only the
            ' VAT-bearing figures and totals are rerun.
            Calcular_decAntIva()
            Calcular_decPagMesIva()

            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()

            ErrorProv.SetError(Me.txtPiva, "")
            dtpFecAnt.Focus()
        End If

    End Sub
    Private Sub txtPiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPiva.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtPint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPInt.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            Try
                decPint = CDec(txtPInt.Text)
            Catch ex As Exception
                decPint = 0.0
            End Try

            txtPInt.Text = Format(decPint, "##0.00")

            ' With a rate typed in, the instalment and the interest are recomputed forward from
            ' it, the reverse of the txtImpMes and txtInt handlers.
            Asignar_decPiva()
            Calcular_decAntIva()
            Calcular_decImpMes()
            Calcular_decPagMesIva()

            Calcular_decInt()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()


            ErrorProv.SetError(Me.txtPInt, "")
            txtImpMes.Focus()
        End If

    End Sub
    Private Sub txtPint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPInt.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtInt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInt.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            Try
                decInt = CDec(txtInt.Text)
            Catch ex As Exception
                decInt = 0.0
            End Try

            txtInt.Text = Format(decInt, "#,##0.00")

            ' Example: 960 of interest on 10000 with 2000 down over 12 months gives 960 / 8000 *
            ' 100 * 12 / 12 = 12 percent.
            decTem = decTot - decAnt
            If decTem > 0 And decMes > 0 Then
                ' The annual rate comes from the typed interest over the financed amount and the
                ' months. The instalment is not recomputed, and Calcular_decInt is skipped so the
                ' typed interest is kept.
                decPint = decInt / decTem * 100 * 12 / decMes
            Else
                decPint = 0.0
            End If

            txtPInt.Text = Format(decPint, "##0.00")

            Asignar_decPiva()
            Calcular_decAntIva()
            Calcular_decPagMesIva()

            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()

            ErrorProv.SetError(Me.txtInt, "")
            ' Focus goes to the VAT rate next, not back into the rate and payment chain.
            txtPiva.Focus()
        End If

    End Sub
    Private Sub txtInt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInt.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

End Class
