Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Public Class frmVen_ModVta2
    Inherits System.Windows.Forms.Form

    Private Sub frmVen_ModVta2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' clase_ExhibeLogo runs before clase_imgLogo is read, so PicLogo gets the image as it
        ' stands after that call.
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo

        ' The four modClave fields are emptied on every load, so values left from an earlier use
        ' of the form do not carry into this one.
        modClaveAse = ""
        modClaveDep = ""
        modClaveZon = ""
        modClaveGpo = ""

        Msg_Error()

        ' bLoad stays True while the fields are reset, so the txtFol, txtTipIns and txtIns
        ' TextChanged handlers skip their lookups during initialization. Other handlers, such as
        ' dtpFecAnt_ValueChanged, do not check it.
        bLoad = True

        ' These three resets also run in the Closed handler, so the fields are cleared both when
        ' the form opens and when it closes.
        Inicializar_camposTxt()
        Inicializar_Insumo()
        Inicializar_Cdx()

        ' Inicializar_FecAnt is the last reset inside the bLoad window. Any change it makes to
        ' dtpFecAnt still fires dtpFecAnt_ValueChanged.
        Inicializar_FecAnt()

        ' From here on, typing in txtFol, txtTipIns or txtIns runs their lookups.
        bLoad = False

        Verificar_Carpeta()

        ' strPf first holds the architecture name. It is then overwritten with a folder path, so
        ' later code sees only the path.
        strPf = Environment.GetEnvironmentVariable("processor_architecture")
        ' The Program Files folder is picked by the processor architecture reported to this
        ' process.
        If strPf = "AMD64" Then
            ' For example, a process that reports AMD64 gets the value of programfiles(x86). Any
            ' other report, such as x86, gets programfiles.
            strPf = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPf = Environment.GetEnvironmentVariable("programfiles")
        End If

        ' Button 2 is the save action in tbaPrincipal_ButtonClick, and it starts disabled.
        tbaPrincipal.Buttons.Item(2).Enabled = False
        ' The form opens with only the folio field active and focused. The other fields wait until
        ' a folio is found.
        dtpFecP.Enabled = False
        txtFol.Enabled = True
        txtFol.Focus()
    End Sub

    ''' <summary>
    ''' Closing runs the same three resets as Load, so no entered values remain in the form's
    ''' fields.
    ''' </summary>
    Private Sub frmVen_ModVta2_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Inicializar_camposTxt()
        Inicializar_Insumo()
        Inicializar_Cdx()
    End Sub

    ''' <summary>
    ''' The action comes from the clicked button's index. Indexes 2, 4, 6, 8, 10 and 12 are handled,
    ''' and any other index falls through the Select and does nothing.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Cursor.Current = Cursors.WaitCursor

                ' If ValidaCampos returns False, the handler stops before Proceso_grabar runs, so
                ' nothing is saved.
                If ValidaCampos() = False Then
                    Exit Sub
                End If

                Try

                    ' An exception from Proceso_grabar restores the cursor, shows its message and
                    ' ends the click. Neither cancel nor print runs after it.
                    Proceso_grabar()

                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try
                ' bolVtaGrabada is read after Proceso_grabar returns without throwing. When it is
                ' False, the form keeps its data and no reset follows.
                If bolVtaGrabada = False Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                ' Proceso_cancelar runs only after Proceso_grabar succeeds. A failed save keeps
                ' the form as is.
                Proceso_cancelar()
                Cursor.Current = Cursors.Default

            ' Cancel clears the form with no validation or save. Any exception from
            ' Proceso_cancelar is caught and dropped, so the cursor is still restored.
            Case 4
                Cursor.Current = Cursors.WaitCursor

                Try
                    Proceso_cancelar()
                Catch ex As Exception
                End Try

                Cursor.Current = Cursors.Default

            ' Button 6 follows the same validate-then-save path as button 2, then adds printing
            ' before the reset.
            Case 6
                Cursor.Current = Cursors.WaitCursor

                ' A failed validation leaves the form as is, so the user can correct it and press
                ' again.
                If ValidaCampos() = False Then
                    Exit Sub
                End If

                Try

                    ' The same failure rules apply as for button 2. An exception or a False
                    ' bolVtaGrabada ends the click before Imprimir_Venta runs.
                    Proceso_grabar()

                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try
                If bolVtaGrabada = False Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                ' Printing runs only after the save succeeds.
                Imprimir_Venta()
                ' The form is reset only after printing returns, so Imprimir_Venta still sees the
                ' current folio and fields.
                Proceso_cancelar()
                Cursor.Current = Cursors.Default

            Case 8
                Cursor.Current = Cursors.WaitCursor

                Dim objForma As New frmVen_AltaSeries
                ' mImpReg is set to 0 before each of the three dialogs opens, for buttons 8, 10
                ' and 12.
                mImpReg = 0
                ' ShowDialog blocks until the dialog closes, so the grid reload below runs only
                ' after that.
                objForma.ShowDialog()

                ' This reloads the supplies grid for the current folio after the dialog closes, so
                ' rows added there appear.
                strIns = "SELECT * FROM vwIns WHERE aFol = " & PreparaStr(txtFol.Text)
                ' Exhibe_Ins reads the shared strIns field, so the query must be assigned just
                ' before this call.
                Exhibe_Ins()
                Cursor.Current = Cursors.Default

            Case 10
                Cursor.Current = Cursors.WaitCursor

                Dim objForma As New frmVen_AltaPagosConv
                ' Button 10 mirrors button 8 but opens the payment dialog, and it refreshes the
                ' payment grid instead of the supplies grid.
                mImpReg = 0
                objForma.ShowDialog()

                ' The payment grid reloads from vwCdx after the dialog closes. The real-payments
                ' button does the same.
                strCdx = "SELECT * FROM vwCdx WHERE aFol = " & PreparaStr(txtFol.Text)
                ' Calcula_TotalCdx runs after Exhibe_Cdx, so the total is taken from the grid as
                ' just reloaded.
                Exhibe_Cdx()
                Calcula_TotalCdx()
                Cursor.Current = Cursors.Default

            Case 12
                Cursor.Current = Cursors.WaitCursor

                Dim objForma As New frmVen_AltaPagosReal
                ' Button 12 follows the same pattern with frmVen_AltaPagosReal, and it ends in the
                ' same vwCdx reload and total.
                mImpReg = 0
                objForma.ShowDialog()

                strCdx = "SELECT * FROM vwCdx WHERE aFol = " & PreparaStr(txtFol.Text)
                Exhibe_Cdx()
                Calcula_TotalCdx()
                Cursor.Current = Cursors.Default


        End Select
    End Sub

    Private Sub txtFol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFol.TextChanged
        If bLoad = False Then
            ' Nothing is read until the folio is full length. Partial entries are ignored.
            If Len(txtFol.Text) = txtFol.MaxLength Then
                ' Leer_Folio is read back through bolExisteFol, so that flag must reflect this
                ' folio by the time the next line checks it.
                Leer_Folio()
                If bolExisteFol = False Then
                    ' On a missing folio the field stays editable and focused, with the error
                    ' shown beside it.
                    txtFol.Enabled = True
                    txtFol.Focus()
                    ErrorProv.SetError(txtFol, "No existe el folio")
                    txtFol.Focus()
                Else
                    ' Passing an empty string clears any earlier "No existe el folio" error from
                    ' the provider.
                    ErrorProv.SetError(txtFol, "")

                    ' The folio is locked once found, so later saves and grid reloads all use this
                    ' same folio.
                    txtFol.Enabled = False

                    ' The credit plan is recalculated before the grids load, and each total is
                    ' computed right after its own grid reload.
                    Calcular_Credito()

                    ' PreparaStr is applied to the folio before it is concatenated into the query
                    ' text.
                    strIns = "SELECT * FROM vwIns WHERE aFol = " & PreparaStr(txtFol.Text)
                    Exhibe_Ins()


                    Calcula_totalIns()

                    strCdx = "SELECT * FROM vwCdx WHERE aFol = " & PreparaStr(txtFol.Text)
                    Exhibe_Cdx()
                    Calcula_TotalCdx()

                    ' The editing fields are enabled only after both grids and totals are loaded
                    ' for the found folio.
                    ActivarInactivar_Campos2(True)

                    ' Focus moves to the client field, the first field to edit after the folio.
                    txtCli.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub txtFol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFol.KeyDown
        ' Enter and Down both trigger the padding. Up and Escape are handled by the other fields'
        ' KeyUp handlers.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtFol.Text) <> 0 Then
                ' The lookup in TextChanged runs only when the length reaches MaxLength, so this
                ' 8-digit padding must match txtFol.MaxLength. For example, "123" becomes
                ' "00000123". Text longer than 8 characters gives StrDup a negative count.
                txtFol.Text = StrDup(8 - (Len(txtFol.Text)), "0") & txtFol.Text
            Else
                ' With an empty field there is nothing to pad, so focus stays on the folio.
                txtFol.Focus()
            End If
        End If
    End Sub

    Private Sub txtFol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFol.KeyPress
        ' Enter, Tab and Escape are swallowed here. Moving between fields is handled in KeyDown
        ' and KeyUp instead.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            ' These three keys are marked handled so the TextBox does not act on them.
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) = True Then
        Else
            ' Digits and control keys fall into the empty ElseIf branch above and reach the
            ' TextBox. Every other character is marked handled and dropped.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' This handler does not check bLoad, so any change that brings txtCli to MaxLength runs
    ''' Leer_Cli, whether typed or set from code.
    ''' </summary>
    Private Sub txtCli_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged
        If Len(txtCli.Text) = txtCli.MaxLength Then
            ' Leer_Cli reports its result through bolExisteCli, which is checked right after.
            Leer_Cli()
            If bolExisteCli = True Then
                ' ActivarInactivar_Cxc(True) runs only for an existing client. A missing client
                ' leaves those controls as they were.
                ActivarInactivar_Cxc(True)
                ErrorProv.SetError(txtCli, "")
                txtAse.Focus()
            Else
                Beep()
                ErrorProv.SetError(txtCli, "No existe el cliente")
                txtCli.Focus()
            End If
        End If
    End Sub

    Private Sub txtCli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCli.Text) <> 0 Then
                ' The client code is zero-padded to 5 digits so TextChanged sees a full-length
                ' code and runs the lookup.
                txtCli.Text = StrDup(5 - (Len(txtCli.Text)), "0") & txtCli.Text
            Else
                ' An empty client field clears any earlier error and keeps focus here.
                ErrorProv.SetError(txtCli, "")
                txtCli.Focus()
            End If
        End If
    End Sub

    Private Sub txtCli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            ' This uses the same digits-only filter as the folio field.
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCli_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            ' Going up from the client field cancels the whole edit, because the locked folio
            ' field above cannot take focus.
            Proceso_cancelar()
        End If
    End Sub

    Private Sub txtAse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAse.TextChanged
        If Len(txtAse.Text) = txtAse.MaxLength Then
            ' Leer_Ase reports through bolExisteAse. When it is found, focus moves on to txtPos.
            Leer_Ase()
            If bolExisteAse = True Then
                ErrorProv.SetError(txtAse, "")
                txtPos.Focus()
            Else
                Beep()
                ErrorProv.SetError(txtAse, "No existe el asesor")
                txtAse.Focus()
            End If
        End If
    End Sub

    Private Sub txtAse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAse.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtAse.Text) <> 0 Then
                ' The advisor code is zero-padded to 4 digits for the same full-length lookup.
                txtAse.Text = StrDup(4 - (Len(txtAse.Text)), "0") & txtAse.Text
            Else
                ErrorProv.SetError(txtAse, "")
                txtAse.Focus()
            End If
        End If
    End Sub

    Private Sub txtAse_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAse.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtAse_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAse.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            ' Up and Escape step focus back one field. Each KeyUp handler below points to the
            ' field before it in the same way.
            txtCli.Focus()
        End If
    End Sub

    Private Sub txtPos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPos.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' An empty or non-numeric value makes CInt throw, and the field falls back to 0.
                txtPos.Text = Format(CInt(txtPos.Text), "##0").ToString
            Catch ex As Exception
                txtPos.Text = Format(CInt(0), "##0").ToString
            End Try
            ' Enter always moves on to txtRem, even when the value was replaced by 0.
            txtRem.Focus()
        End If
    End Sub

    Private Sub txtPos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPos.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtPos_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPos.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtAse.Focus()
        End If
    End Sub

    Private Sub txtRem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRem.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' txtRem is normalized the same way as txtPos. For example, "05" becomes "5", and
                ' an empty or out-of-range value becomes "0".
                txtRem.Text = Format(CInt(txtRem.Text), "##0").ToString
            Catch ex As Exception
                txtRem.Text = Format(CInt(0), "##0").ToString
            End Try
            ' Focus goes to txtDes, which has no handler in this file.
            txtDes.Focus()
        End If
    End Sub

    Private Sub txtRem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRem.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtRem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRem.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtPos.Focus()
        End If
    End Sub

    Private Sub txtVta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVta.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' CDec parses with the current culture. The "#,##0.00" text written back, such as
                ' "10,000.00", is read again the next time Enter is pressed.
                decVta = CDec(txtVta.Text)
            Catch ex As Exception
                ' KeyPress lets any number of "." and "-" through in any position, so input such
                ' as "1.2.3" makes CDec throw and the amount becomes 0.
                decVta = 0
            End Try
            txtVta.Text = Format(decVta, "#,##0.00")
            ' Changing the amount re-runs the credit plan and then rechecks the supplies against
            ' it. It does not recompute decDsc or decAnt.
            Calcular_Credito()
            ' Verifica_insumo runs after Calcular_Credito, so the check sees the plan recalculated
            ' for the new amount.
            Verifica_insumo()
            txtPdsc.Focus()
        End If
    End Sub

    Private Sub txtVta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVta.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtVta_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVta.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtRem.Focus()
        End If
    End Sub

    Private Sub txtPdsc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPdsc.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' A percentage that fails to parse becomes 0, which makes decDsc 0 in the next
                ' step.
                decPdsc = CDec(txtPdsc.Text)
            Catch ex As Exception
                decPdsc = 0
            End Try
            txtPdsc.Text = Format(decPdsc, "##0.00")
            ' The discount amount is derived from the percentage of decVta. For example, 15% of
            ' 10,000.00 gives 1,500.00.
            decDsc = (decVta * decPdsc) / 100
            txtDsc.Text = Format(decDsc, "#,##0.00")
            ' Calcular_Credito runs after decDsc is updated, so the plan uses the new discount
            ' amount.
            Calcular_Credito()
            txtDsc.Focus()
        End If
    End Sub

    Private Sub txtPdsc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPdsc.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtPdsc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPdsc.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtVta.Focus()
        End If
    End Sub

    Private Sub txtDsc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDsc.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' Here the amount is typed and the percentage is derived. In txtPdsc it is the
                ' other way round, so whichever field was confirmed last decides both values.
                decDsc = CDec(txtDsc.Text)
            Catch ex As Exception
                decDsc = 0
            End Try
            txtDsc.Text = Format(decDsc, "#,##0.00")
            If decVta = 0 Then
                decPdsc = 0
            Else
                ' This is the reverse of the percentage-to-amount step in txtPdsc. For example,
                ' 1,500.00 off 10,000.00 gives 15.00%. A zero sale amount forces the percentage to
                ' 0 instead of dividing.
                decPdsc = ((decDsc / decVta) * 100)
            End If
            txtPdsc.Text = Format(decPdsc, "#,##0.00")
            ' The plan is recalculated after both discount values are in step.
            Calcular_Credito()
            ErrorProv.SetError(txtDsc, "")
            txtPant.Focus()
        End If
    End Sub

    Private Sub txtDsc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDsc.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDsc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDsc.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtPdsc.Focus()
        End If
    End Sub

    Private Sub txtPant_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPant.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' A down-payment percentage that fails to parse becomes 0, so decAnt also becomes
                ' 0.
                decPant = CDec(txtPant.Text)
            Catch ex As Exception
                decPant = 0
            End Try
            txtPant.Text = Format(decPant, "#,##0.00")
            ' The down payment is a percentage of the gross decVta, before the discount. For
            ' example, 20% of 10,000.00 gives 2,000.00.
            decAnt = (decVta * decPant) / 100
            txtAnt.Text = Format(decAnt, "#,##0.00")
            ' Calcular_Credito sees the new decAnt. Focus then moves to txtAnt, which has no
            ' handler in this file.
            Calcular_Credito()
            ErrorProv.SetError(txtPant, "")
            txtAnt.Focus()
        End If
    End Sub

    Private Sub txtPant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPant.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtPant_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPant.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtDsc.Focus()
        End If
    End Sub

    Private Sub txtPiva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPiva.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' Only the tax rate changes here. No tax amount is computed in this handler before
                ' Calcular_Credito runs.
                decPiva = CDec(txtPiva.Text)
            Catch ex As Exception
                decPiva = 0
            End Try
            txtPiva.Text = Format(decPiva, "#,##0.00")
            Calcular_Credito()
            ErrorProv.SetError(txtPiva, "")
            ' Focus moves to the down-payment date. Changing that date also moves dtpFecPri one
            ' month later through dtpFecAnt_ValueChanged.
            dtpFecAnt.Focus()
        End If
    End Sub

    Private Sub txtPiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPiva.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub dtpFecAnt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecAnt.ValueChanged
        ' AddMonths clamps to the end of the month, so a down payment on Jan 31 puts the first
        ' payment on the last day of February. Because this handler ignores bLoad, setting
        ' dtpFecAnt during load also moves dtpFecPri.
        dtpFecPri.Value = dtpFecAnt.Value.AddMonths(1)
    End Sub

    Private Sub txtMes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMes.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decMes = CDec(txtMes.Text)
            Catch ex As Exception
                ' For example, "12" stays 12, while "12.6" is kept as 12.6 in decMes but shown as
                ' "13".
                decMes = 1
            End Try
            ' The display rounds to whole months, but decMes keeps any fraction that was typed. A
            ' parse failure gives 1, not 0.
            txtMes.Text = Format(decMes, "#0")
            Calcular_Credito()
            ErrorProv.SetError(txtMes, "")
            ' Confirming the term moves focus to the interest rate, the next credit input.
            txtInt.Focus()
        End If
    End Sub

    Private Sub txtMes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMes.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtMes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMes.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtAnt.Focus()
        End If
    End Sub

    Private Sub txtInt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInt.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' The interest rate falls back to 0 on bad input and is shown with two decimals,
                ' for example "2.5" becomes "2.50".
                decInt = CDec(txtInt.Text)
            Catch ex As Exception
                decInt = 0
            End Try
            txtInt.Text = Format(decInt, "##0.00")
            Calcular_Credito()
            ErrorProv.SetError(txtInt, "")
            ' After the interest rate, focus leaves the credit fields for the supply-type field.
            txtTipIns.Focus()
        End If
    End Sub

    Private Sub txtInt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInt.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtInt_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInt.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtMes.Focus()
        End If
    End Sub

    Private Sub txtPcms_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPcms.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decPcms = CDec(txtPcms.Text)
            Catch ex As Exception
                decPcms = 0
            End Try
            ' The percentage shows with two decimals. Only the derived commission amount goes into
            ' lblCms.
            txtPcms.Text = Format(decPcms, "##0.00")
            ' Commission is taken on decTot as last computed, not on decVta. For example,
            ' 12,000.00 at 3% gives 360.00. It is recomputed only when this field is confirmed.
            decCms = (decTot * decPcms) / 100
            lblCms.Text = Format(decCms, "#,##0.00")
            ' Both txtPcms and txtTca send focus back to txtVta on Enter.
            txtVta.Focus()
        End If
    End Sub

    Private Sub txtPcms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPcms.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtTca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTca.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decTca = CDec(txtTca.Text)
            Catch ex As Exception
                decTca = 1
            End Try
            ' The rate is shown with four decimals. For example, "17.5" becomes "17.5000".
            txtTca.Text = Format(decTca, "##0.0000")
            ' decTca falls back to 1 on bad input, so decTotPes then equals decTot. For example,
            ' 1,000.00 × 17.5000 gives 17,500.00.
            decTotPes = (decTot * decTca)
            ' decTotPes is derived only here, so it changes only when this field is confirmed.
            lblTotPes.Text = Format(decTotPes, "#,##0.00")
            txtVta.Focus()
        End If
    End Sub

    Private Sub txtTca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTca.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub chkIva_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIva.CheckedChanged
        ' Checked means no tax is charged. Unchecked, the rate comes from Leer_Iva.
        If chkIva.Checked = True Then
            decPiva = 0
        Else
            ' decPiva is formatted right after Leer_Iva returns, so the field shows whatever
            ' decPiva holds at that point.
            Leer_Iva()
        End If
        txtPiva.Text = Format(decPiva, "#0.00")
        ' Toggling the box re-runs the credit plan, just as confirming txtPiva does.
        Calcular_Credito()
    End Sub

    Private Sub txtTipIns_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipIns.TextChanged
        If bLoad = False Then
            If Len(txtTipIns.Text) = txtTipIns.MaxLength Then
                ' Val reads the digits as a number, so a full-length "01" counts as type 1.
                ' KeyPress admits only digits, so no letters reach Val.
                Select Case Val(txtTipIns.Text)
                    ' Only supply types 0, 1 and 3 are accepted. Any other full-length entry keeps
                    ' focus here with an error.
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
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Enter or Down moves to txtIns without rechecking the type code.
            txtIns.Focus()
        End If
    End Sub

    Private Sub txtTipIns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipIns.KeyPress
        ' The supply type uses the same digits-only key filter as the code fields.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtIns_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIns.TextChanged
        If bLoad = False Then
            If Len(txtIns.Text) = txtIns.MaxLength Then
                ' The supply key is the type code followed by the supply code, looked up only once
                ' txtIns is full length.
                strClaveIns = txtTipIns.Text & txtIns.Text
                ' Leer_Ins uses strClaveIns, which is set on the line above. It reports through
                ' bolExisteIns.
                Leer_Ins()
                If bolExisteIns = True Then
                    ErrorProv.SetError(txtIns, "")
                    ' The supply controls are enabled for a found supply and disabled for a
                    ' missing one, so a failed lookup turns off controls from an earlier match.
                    ActivarInactivar_Insumo(True)
                    txtDesIns.Focus()
                Else
                    Beep()
                    ErrorProv.SetError(txtIns, "El insumo no existe")
                    ActivarInactivar_Insumo(False)
                    txtIns.Focus()
                End If
            Else
                ' While txtIns is shorter than MaxLength, each change keeps focus in this field.
                txtIns.Focus()
            End If
        End If
    End Sub

End Class
