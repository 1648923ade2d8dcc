' Captures a client sale with financing terms and keeps its figures consistent as the user moves
' through the fields. Each field's KeyDown handler, on Enter or Down, parses the text (falling
' back to a default when parsing fails), writes it back formatted, recalculates dependent amounts
' and moves focus to the next field. KeyPress handlers filter which characters may be typed, and
' KeyUp handlers move focus back on Up or Escape. Together they form a fixed keyboard path:
' client, second client, advisor, integers, sale, discount, down payment, months, rate, payment
' and exchange rate. Figures are kept in class-level decimal fields that helper routines read and
' write, and the toolbar saves, prints, resets or opens another dialog.
Imports System.Management
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class cmnuCli2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the logo, clears the four modClave fields and fills the VAT combo and the other
    ''' fields, with bLoad held True only around those initialization calls. It then records the
    ''' Program Files folder in strPf, disables toolbar button 2 and puts focus on the first client
    ''' code.
    ''' </summary>
    Private Sub cmnuCli2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        modClaveAse = ""
        modClaveDep = ""
        modClaveZon = ""
        modClaveGpo = ""
        Msg_Error()

        bLoad = True

        Cargar_ComboIva()
        ' Setting SelectedIndex to 0 throws unless Cargar_ComboIva has put at least one item in
        ' the combo.
        cmbIva.SelectedIndex = 0
        Inicializar_camposTxt()
        Inicializar_Insumo()
        Inicializar_Cdx()
        Inicializar_FecAnt()

        bLoad = False

        Verificar_Carpeta()

        ' PROCESSOR_ARCHITECTURE reports the bitness of the running process. A 64-bit process gets
        ' the (x86) folder, and a 32-bit process already sees that folder as programfiles on a
        ' 64-bit Windows, so both branches lead to the 32-bit Program Files.
        strPf = Environment.GetEnvironmentVariable("processor_architecture")
        If strPf = "AMD64" Then
            strPf = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPf = Environment.GetEnvironmentVariable("programfiles")
        End If

        ' Button 2 is the plain save action handled in tbaPrincipal_ButtonClick, so saving is
        ' unavailable when the form opens.
        tbaPrincipal.Buttons(2).Enabled = False
        txtCli.Focus()

    End Sub

    ''' <summary>
    ''' Resets the text, insumo and Cdx fields when the form closes, using the same routines the
    ''' load handler calls.
    ''' </summary>
    Private Sub cmnuCli2_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Inicializar_camposTxt()
        Inicializar_Insumo()
        Inicializar_Cdx()
    End Sub
    ''' <summary>
    ''' Dispatches on the index of the clicked button: 2 saves then resets, 4 resets, 6 saves,
    ''' prints then resets, and 8 opens a modal dialog. Other indices do nothing.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick

        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)

            Case 2
                Cursor.Current = Cursors.WaitCursor
                ' Invalid fields stop the save before anything is written; ValidaCampos is
                ' expected to report the problem itself.
                If ValidaCampos() = False Then Exit Sub
                Try
                    ' An exception from the save is shown as a message and the handler returns, so
                    ' the entered data stays on screen for another attempt.
                    Proceso_grabar()
                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try
                ' bolVtaGrabada is set by Proceso_grabar; when it is False the form is not reset
                ' and the entries are kept.
                If bolVtaGrabada = False Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                Proceso_cancelar()
                Cursor.Current = Cursors.Default

            Case 4
                Cursor.Current = Cursors.WaitCursor
                Try
                    ' Any exception from the reset is ignored, so the cursor is still restored.
                    Proceso_cancelar()

                Catch ex As Exception

                End Try
                Cursor.Current = Cursors.Default

            Case 6
                Cursor.Current = Cursors.WaitCursor
                If ValidaCampos() = False Then Exit Sub
                Try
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

                ' Printing happens only after a successful save and before Proceso_cancelar runs.
                Imprimir_Venta()
                Proceso_cancelar()
                Cursor.Current = Cursors.Default


            Case 8
                Cursor.Current = Cursors.WaitCursor
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' explicitly here.
                Dim frmVen_ModifVenta As New frmVen_ModifVenta()
                frmVen_ModifVenta.ShowDialog()
                frmVen_ModifVenta.Dispose()
                Cursor.Current = Cursors.Default
        End Select

    End Sub

    ''' <summary>
    ''' The lookup fires only once the code fills MaxLength, whether typed in full or produced by
    ''' the zero padding in txtCli_KeyDown, since assigning Text also raises TextChanged.
    ''' </summary>
    Private Sub txtCli_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged

        If Len(txtCli.Text) = txtCli.MaxLength Then
            Leer_Cli()
            If bolExisteCli = True Then
                ActivarInactivar_Cxc(True)
                ErrorProv.SetError(txtCli, "")
                ' Copying the code into txtCli2 raises txtCli2_TextChanged, so the second client
                ' is looked up at once with the same code when both boxes have the same MaxLength.
                txtCli2.Text = txtCli.Text
                txtCli2.Focus()
            Else
                Beep()
                ErrorProv.SetError(txtCli, "No existe el cliente")
                txtCli.Focus()
            End If
        End If

    End Sub
    Private Sub txtCli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyDown


        ' Left-pads the code with zeros to five characters; for example "42" becomes "00042". That
        ' reaches MaxLength, if MaxLength is 5, and triggers the lookup in txtCli_TextChanged.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            If Not Len(txtCli.Text) = 0 Then
                txtCli.Text = StrDup(5 - Len(txtCli.Text), "0") & txtCli.Text

            Else
                ErrorProv.SetError(txtCli, "")
                txtCli.Focus()
            End If
        End If

    End Sub
    Private Sub txtCli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli.KeyPress


        ' Enter, Tab and Escape are consumed here so the text box does not process them.
        ' Navigation on those keys is done by the KeyDown and KeyUp handlers.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        ' Only digits and control characters such as Backspace get through. Char.IsNumber also
        ' accepts other Unicode numeric characters.
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' On the first field, Up or Escape resets the form through Proceso_cancelar instead of moving
    ''' focus back.
    ''' </summary>
    Private Sub txtCli_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Proceso_cancelar()
        End If

    End Sub
    ''' <summary>
    ''' Validates the second client code in the same way as the first, then moves on to the advisor
    ''' field.
    ''' </summary>
    Private Sub txtCli2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCli2.TextChanged
        If Len(txtCli2.Text) = txtCli2.MaxLength Then
            Leer_Cli2()
            If bolExisteCli2 = True Then
                ErrorProv.SetError(txtCli2, "")
                txtAse.Focus()
            Else
                Beep()
                ErrorProv.SetError(txtCli2, "No existe el cliente")
                txtCli2.Focus()
            End If
        End If
    End Sub
    Private Sub txtCli2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli2.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            If Not Len(txtCli2.Text) = 0 Then
                ' Pads the second client code to five characters, the same width as the first.
                txtCli2.Text = StrDup(5 - Len(txtCli2.Text), "0") & txtCli2.Text
            Else
                ErrorProv.SetError(txtCli2, "")
                txtCli2.Focus()
            End If
        End If

    End Sub
    Private Sub txtCli2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The advisor lookup also waits until the code fills MaxLength, and a valid code moves focus
    ''' to txtPos.
    ''' </summary>
    Private Sub txtAse_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAse.TextChanged

        If Len(txtAse.Text) = txtAse.MaxLength Then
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
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            If Not Len(txtAse.Text) = 0 Then
                ' Advisor codes are padded to four characters, not five; "7" becomes "0007".
                txtAse.Text = StrDup(4 - Len(txtAse.Text), "0") & txtAse.Text
            Else
                ErrorProv.SetError(txtAse, "")
                txtAse.Focus()
            End If
        End If

    End Sub
    Private Sub txtAse_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAse.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Going back from the advisor skips txtCli2 and lands on the first client code.
    ''' </summary>
    Private Sub txtAse_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAse.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
            txtCli.Focus()
        End If
    End Sub
    Private Sub txtPos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPos.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                ' Normalizes the text to a plain integer; "007" becomes "7". Empty or unparsable
                ' text makes CInt throw, and the field is set to 0.
                txtPos.Text = Format(CInt(txtPos.Text), "##0").ToString
            Catch ex As Exception
                txtPos.Text = Format(0, "##0").ToString
            End Try
            txtRem.Focus()
        End If
    End Sub
    Private Sub txtPcms_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPcms.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then

            ' Asignar_decPcms sets decPcms, which is shown with two decimals before
            ' Calcular_decCms uses it.
            Asignar_decPcms()
            txtPcms.Text = Format(decPcms, "##0.00")

            Calcular_decCms()

            txtVta.Focus()

        End If
    End Sub

    Private Sub txtPcms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPcms.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        ' The decimal fields also accept "." and "-", so fractions and negative values can be
        ' typed. Anything else is blocked.
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtPos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPos.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If

    End Sub
    Private Sub txtPos_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPos.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
            txtAse.Focus()
        End If
    End Sub
    Private Sub txtRem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRem.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                ' Normalized the same way as txtPos; text that cannot be converted becomes 0.
                txtRem.Text = Format(CInt(txtRem.Text), "##0").ToString
            Catch ex As Exception
                txtRem.Text = Format(0, "##0").ToString
            End Try

            txtDes.Focus()

        End If
    End Sub

    Private Sub txtRem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRem.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If

    End Sub
    Private Sub txtRem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRem.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
            txtPos.Focus()
        End If

    End Sub
    Private Sub txtVta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVta.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                ' Unparsable text, including an empty box, makes the sale amount 0.
                decVta = CDec(txtVta.Text)
            Catch ex As Exception
                decVta = 0
            End Try


            txtVta.Text = Format(decVta, "#,##0.00")
            ' Only Calcular_Credito and Verifica_insumo run here. The discount and total chain
            ' runs again only when txtPdsc or txtDsc is confirmed, so decDsc keeps its old value
            ' until then.
            Calcular_Credito()

            Verifica_insumo()

            txtPdsc.Focus()

        End If

    End Sub

    Private Sub txtVta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVta.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then

        Else
            e.Handled = True
        End If


    End Sub
    Private Sub txtVta_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVta.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
            txtRem.Focus()
        End If

    End Sub
    Private Sub txtPdsc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPdsc.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                decPdsc = CDec(txtPdsc.Text)
            Catch ex As Exception
                decPdsc = 0
            End Try
            txtPdsc.Text = Format(decPdsc, "##0.00")
            ' The discount amount comes from the percentage and is rounded to two decimals; a sale
            ' of 1,250.00 at 8% gives 100.00.
            decDsc = System.Math.Round(decVta * decPdsc / 100, 2)
            txtDsc.Text = Format(decDsc, "#,##0.00")
            ' Recalculation chain. Each later handler runs only the tail of this list, starting
            ' after the values it sets itself, so the order of these calls has to stay the same.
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
            ActivarInactivar()

            txtDsc.Focus()
        End If

    End Sub
    Private Sub txtPdsc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPdsc.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If


    End Sub
    Private Sub txtPdsc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPdsc.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
            txtVta.Focus()
        End If
    End Sub
    Private Sub txtDsc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDsc.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                decDsc = CDec(txtDsc.Text)
            Catch ex As Exception
                decDsc = 0
            End Try
            txtDsc.Text = Format(decDsc, "#,##0.00")
            ' Reverse direction: the typed amount sets the percentage. A zero sale gives a
            ' percentage of 0 instead of dividing by zero, and 100 of 1,250 gives 8. The result is
            ' not rounded; only the text is.
            If decVta = 0 Then
                decPdsc = 0
            Else
                decPdsc = decDsc / decVta * 100
            End If

            txtPdsc.Text = Format(decPdsc, "#,##0.00")

            ' Same full chain as txtPdsc_KeyDown, because the discount change affects every figure
            ' from the total onward.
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
            ActivarInactivar()
            ErrorProv.SetError(txtDsc, "")

            txtPant.Focus()

        End If

    End Sub

    Private Sub txtDsc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDsc.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If



    End Sub
    Private Sub txtDsc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDsc.KeyUp

        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
            txtPdsc.Focus()
        End If
    End Sub
    Private Sub txtPant_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPant.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                ' Unparsable text sets the down-payment percentage to 0.
                decPant = CDec(txtPant.Text)
            Catch ex As Exception
                decPant = 0
            End Try
            txtPant.Text = Format(decPant, "#,##0.00")
            ' The down payment is a percentage of decTot, not of the sale, and unlike the discount
            ' it is not rounded; 20% of 10,000 gives 2,000.
            decAnt = decTot * decPant / 100
            txtAnt.Text = Format(decAnt, "#,##0.00")
            ' The chain resumes at Asignar_decMes, skipping Asignar_decPant and Calcular_DecAnt,
            ' because both down-payment values were just set directly above.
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
            ActivarInactivar()
            ErrorProv.SetError(txtPant, "")

            txtAnt.Focus()

        End If

    End Sub

    Private Sub txtPant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPant.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtPant_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPant.KeyUp

        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Escape Then

            txtDsc.Focus()
        End If
    End Sub
    Private Sub txtAnt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAnt.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                decAnt = CDec(txtAnt.Text)
            Catch ex As Exception
                decAnt = 0
            End Try
            txtAnt.Text = Format(decAnt, "#,##0.00")
            ' A zero total makes the percentage 0 instead of dividing by zero; a down payment of
            ' 2,500 on a total of 10,000 gives 25.
            If decTot = 0 Then
                decPant = 0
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
            ActivarInactivar()
            ErrorProv.SetError(txtAnt, "")

            txtMes.Focus()
        End If

    End Sub
    Private Sub txtAnt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnt.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtMes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMes.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                decMes = CDec(txtMes.Text)
            Catch ex As Exception
                ' A term that cannot be parsed becomes 1 month, not 0.
                decMes = 1
            End Try

            ' The "#0" format shows a rounded whole number while decMes keeps any fraction typed,
            ' such as 12.5.
            txtMes.Text = Format(decMes, "#0")
            ' The chain starts at Asignar_decPint, since the term is the value that just changed.
            Asignar_decPint()
            Asignar_decPiva()
            Calcular_decAntIva()
            Calcular_decImpMes()
            Calcular_decPagMesIva()
            Calcular_decInt()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()
            ActivarInactivar()

            ErrorProv.SetError(txtMes, "")

            txtPint.Focus()
        End If

    End Sub
    Private Sub txtMes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMes.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If


    End Sub
    Private Sub txtMes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMes.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
            txtAnt.Focus()
        End If
    End Sub
    Private Sub txtPint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPint.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then

            Try
                ' Unparsable text sets the interest rate to 0.
                decPint = CDec(txtPint.Text)
            Catch ex As Exception
                decPint = 0
            End Try
            txtPint.Text = Format(decPint, "##0.00")

            ' Starting at Asignar_decPiva leaves the rate just typed in place and recomputes the
            ' VAT, the payment and the totals.
            Asignar_decPiva()
            Calcular_decAntIva()
            Calcular_decImpMes()
            Calcular_decPagMesIva()
            Calcular_decInt()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()
            ActivarInactivar()
            ErrorProv.SetError(txtPint, "")


            txtImpMes.Focus()

        End If

    End Sub

    Private Sub txtPint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPint.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If


    End Sub
    Private Sub txtPint_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPint.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
            txtMes.Focus()
        End If
    End Sub
    Private Sub txtImpMes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImpMes.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then

            Try
                ' Unparsable text sets the monthly payment to 0, which leads to a rate of 0 below.
                decImpMes = CDec(txtImpMes.Text)
            Catch ex As Exception
                decImpMes = 0
            End Try
            txtImpMes.Text = Format(decImpMes, "#,##0.00")
            ' The typed monthly payment drives the interest rate here, the reverse of the other
            ' handlers. Total repaid is months × payment + down payment; interest is that minus
            ' decTot, and the annual rate is interest over the financed part (decTot − decAnt) over
            ' the months. Example: decTot 10,000, decAnt 2,000, 12 months of 800 give decTem
            ' 11,600, decInt 1,600 and decPint 1,600 / 8,000 × 100 × 12 / 12 = 20.
            decTem = decMes * decImpMes + decAnt
            decInt = decTem - decTot
            ' If payments plus down payment do not exceed the total, or nothing is financed, the
            ' rate is set to 0 rather than going negative.
            If decInt > 0 AndAlso decTot <> decAnt AndAlso decMes > 0 Then
                decPint = (decInt / (decTot - decAnt)) * 100 * 12 / decMes
            Else
                decPint = 0
            End If

            ' Shows the rate derived from the typed payment, keeping txtPint consistent with
            ' decPint.
            txtPint.Text = Format(decPint, "#,##0.00")

            ' Unlike every other chain in the form, this one leaves out Calcular_decImpMes,
            ' because the monthly payment is the input here.
            Asignar_decPiva()
            Calcular_decAntIva()
            Calcular_decPagMesIva()
            Calcular_decInt()
            Calcular_DecTotTot()
            Calcular_DecTotIva()
            Calcular_decGndTot()
            ActivarInactivar()

            ErrorProv.SetError(txtImpMes, "")

            txtTca.Focus()

        End If

    End Sub

    Private Sub txtImpMes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImpMes.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtTca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTca.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                ' Unparsable text makes the exchange rate 1, so the converted total equals decTot.
                decTca = CDec(txtTca.Text)
            Catch ex As Exception
                decTca = 1
            End Try
            txtTca.Text = Format(decTca, "##0.0000")
            ' Converts the current total at the typed rate; 10,000 at 17.2500 gives 172,500.00. No
            ' other handler in the form updates lblTotPes, so it shows the total as of the last
            ' time this field was confirmed.
            decTotPes = decTot * decTca
            lblTotPes.Text = Format(decTotPes, "#,##0.00")
            ' Focus goes to txtInt after the exchange rate.
            txtInt.Focus()
        End If

    End Sub

    Private Sub txtTca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTca.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        ' Same filter as the other decimal fields. The rate is shown with four decimals to keep
        ' its precision.
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If


    End Sub
End Class
