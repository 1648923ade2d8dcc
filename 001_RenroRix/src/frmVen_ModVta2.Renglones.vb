' Handles key-by-key data entry for two grids on this form, plus printing of the documents chosen
' for the number in txtFol. The first grid takes lines built from a type, code, description,
' quantity and unit price. The second takes dated rows that carry an amount in either txtCarP or
' txtAboP. Each KeyPress handler filters characters, and the matching KeyDown handler acts on
' Enter or Down: it parses the text, reformats it, checks it and moves focus on, so entry runs
' txtIns → txtDesIns → txtCan → txtUni and dtpFecP → txtCarP → txtAboP → txtDesP. Values pass
' through shared form fields such as strClaveIns, decCan, decUni, decCar, decAbo, datFec and
' strDesc, which must be set before Registra_EnGridIns or Registra_EnGridCdx is called.
Option Strict Off
Option Explicit On

Partial Public Class frmVen_ModVta2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On Enter or Down, left-pads the code with zeros to five characters, so "42" becomes "00042".
    ''' An empty box keeps focus and stays empty.
    ''' </summary>
    Private Sub txtIns_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIns.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            If Len(txtIns.Text) = 0 Then
                txtIns.Focus()
                Exit Sub
            Else
                txtIns.Text = StrDup(5 - Len(txtIns.Text), "0") & txtIns.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter, Tab and Esc are swallowed so they insert nothing, leaving navigation to the KeyDown
    ''' handlers. Other keys pass only if they are digits or control characters such as Backspace,
    ''' so no letters or signs reach the code box.
    ''' </summary>
    Private Sub txtIns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIns.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter or Down clears any error mark left on the code box and moves on to the quantity.
    ''' </summary>
    Private Sub txtDesIns_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesIns.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            ErrorProv.SetError(Me.txtIns, "")
            txtCan.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only Enter, Tab and Esc are swallowed here; the description otherwise accepts free text.
    ''' </summary>
    Private Sub txtDesIns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesIns.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' An unparsable quantity becomes 0. The box is reformatted with "##0", which shows no
    ''' decimals, so 2.6 is shown as 3. txtUni_KeyDown later re-reads decCan from this text, so the
    ''' rounded value is the one registered. Zero sets an error mark and keeps focus here.
    ''' </summary>
    Private Sub txtCan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCan.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                decCan = CDec(txtCan.Text)
            Catch ex As Exception
                decCan = 0
            End Try
            txtCan.Text = Format(decCan, "##0")
            If decCan = 0 Then
                Beep()
                ErrorProv.SetError(Me.txtCan, "Debe indicar una cantidad")
                txtCan.Focus()
            Else
                ErrorProv.SetError(Me.txtCan, "")
                txtUni.Focus()
                txtUni.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Besides digits and control characters, the decimal point and minus sign are accepted; the
    ''' price and both amount boxes use the same filter.
    ''' </summary>
    Private Sub txtCan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCan.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A zero or unparsable price sets an error mark, keeps focus here and registers nothing.
    ''' Otherwise the line values are copied into the shared fields and Registra_EnGridIns adds the
    ''' line. Unlike btnGrabar_Click, this path does not recalculate totals or reset the inputs.
    ''' </summary>
    Private Sub txtUni_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUni.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                decUni = CDec(txtUni.Text)
            Catch ex As Exception
                decUni = 0
            End Try
            txtUni.Text = Format(decUni, "#,##0.00")
            If decUni = 0 Then
                ErrorProv.SetError(Me.txtUni, "No se permite registrar precios en cero.")
                txtUni.Focus()
                Exit Sub
            Else
                ErrorProv.SetError(Me.txtUni, "")
            End If

            ' The key is the type followed by the code, so "4" and "00123" give "400123";
            ' mstConIns_Click splits a returned key the same way.
            strClaveIns = txtTipIns.Text & txtIns.Text
            strDesIns = txtDesIns.Text
            decCan = CDec(txtCan.Text)
            strUni = lblUni.Text
            ' decUni is read back from the "#,##0.00" text, so that text is parsed with the
            ' current culture's separators.
            decUni = CDec(txtUni.Text)

            Registra_EnGridIns()

        End If
    End Sub
    Private Sub txtUni_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUni.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Else
                e.Handled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' While bLoad is set the change is ignored. Otherwise, picking a date enables the row inputs
    ''' and moves to txtCarP.
    ''' </summary>
    Private Sub dtpFecP_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecP.ValueChanged
        If bLoad Then Exit Sub

        strClaveIns = txtTipIns.Text & txtIns.Text
        ActivarInactivar_Cdx(True)
        txtCarP.Focus()
    End Sub
    ''' <summary>
    ''' The two amount boxes exclude each other. A positive value here zeroes decAbo and txtAboP, so
    ''' entering 500 leaves 500.00 here and 0.00 in the other box. Zero or a negative value leaves
    ''' the other box as it was.
    ''' </summary>
    Private Sub txtCarP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCarP.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                decCar = CDec(txtCarP.Text)
            Catch ex As Exception
                decCar = 0
            End Try
            txtCarP.Text = Format(decCar, "#,##0.00")
            If decCar > 0 Then
                decAbo = 0
                txtAboP.Text = Format(decAbo, "##0.00")
            End If
            ErrorProv.SetError(Me.txtCarP, "")
            txtAboP.Focus()
        End If
    End Sub
    Private Sub txtCarP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCarP.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Else
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors txtCarP_KeyDown: a positive value here zeroes the txtCarP amount, and focus then
    ''' goes to the description.
    ''' </summary>
    Private Sub txtAboP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAboP.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Try
                decAbo = CDec(txtAboP.Text)
            Catch ex As Exception
                decAbo = 0
            End Try
            txtAboP.Text = Format(decAbo, "#,##0.00")
            If decAbo > 0 Then
                decCar = 0
                txtCarP.Text = Format(decCar, "##0.00")
            End If
            ErrorProv.SetError(Me.txtCarP, "")
            txtDesP.Focus()
        End If
    End Sub
    Private Sub txtAboP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAboP.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Else
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Re-reads the date and both amounts from the boxes, each unparsable amount counting as 0. It
    ''' then adds the row, recomputes the totals, hides the edit buttons, and clears and disables
    ''' the inputs. These are the steps of btnGrabar2_Click, except that bolNvoCdx is not set here.
    ''' </summary>
    Private Sub txtDesP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesP.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            datFec = dtpFecP.Value.Date
            Try
                decCar = CDec(txtCarP.Text)
            Catch eLeer As Exception
                decCar = 0
            End Try
            Try
                decAbo = CDec(txtAboP.Text)
            Catch eLeer As Exception
                decAbo = 0
            End Try
            strDesc = txtDesP.Text.Trim

            Registra_EnGridCdx()
            Calcula_TotalCdx()

            btnBorrar2.Visible = False
            btnGrabar2.Visible = False

            Inicializar_Cdx()
            ActivarInactivar_Cdx(False)
            dtpFecP.Focus()
        End If
    End Sub

    ''' <summary>
    ''' bolNvoCdx is set before Grabar_Movs runs. The inputs from txtVta to txtInt are disabled
    ''' afterwards whether or not the confirmation was accepted.
    ''' </summary>
    Private Sub btnCrearCxc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrearCxc.Click
        bolNvoCdx = True
        Grabar_Movs()
        ActivarInactivar_Cxc(False)
    End Sub
    ''' <summary>
    ''' CurrentRowIndex is -1 when the grid has no current row; otherwise the whole current row is
    ''' highlighted.
    ''' </summary>
    Private Sub grdIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.Click
        If grdIns.CurrentRowIndex = -1 Then
            Exit Sub
        End If
        grdIns.Select(grdIns.CurrentRowIndex)
    End Sub

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click
        If grdCdx.CurrentRowIndex = -1 Then
            Exit Sub
        End If
        grdCdx.Select(grdCdx.CurrentRowIndex) 'resalta el registro seleccionado en el Grid
    End Sub

    ''' <summary>
    ''' mVecPol is used as a string of flags. Characters 2 to 5 are overwritten in place with "1" or
    ''' "0" from the four check boxes, character 1 is left untouched, and each flag then selects one
    ''' report. The Mid statement requires mVecPol to be at least five characters long.
    ''' </summary>
    Private Sub Imprimir_Venta()

        Cursor.Current = Cursors.WaitCursor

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

        'impresion de documentos seleccionados en el vector dados por configuracion
        modClaveFol = txtFol.Text
        strNomCli = lblCli.Text.Trim
        Try
            decVta = CDec(txtTot.Text)
        Catch ex As Exception
            decVta = 0
        End Try

        ' Each selected report takes the same steps: set modRep, build strFol2 for the folio with
        ' the key passed through PreparaStr, load it with Cargar_Folio, put davFol2 in modDataView
        ' and show frmImp modally. Errors are caught and dropped per report, so a failure in one
        ' does not stop the next.
        If Mid(mVecPol, 2, 1) = "1" Then
            modRep = 3
            Try
                strFol2 = "SELECT * FROM vwVtaIns WHERE aFol = " & PreparaStr(modClaveFol)
                Cargar_Folio()
                modDataView = davFol2
                frmImp.ShowDialog()
            Catch exc As Exception
            End Try
        End If

        If Mid(mVecPol, 3, 1) = "1" Then
            modRep = 1 'TIPO DE REPORTE (ESTADO DE CUENTA)
            Try
                ' This report orders its rows by aFecVen and then aTip; the other three read
                ' vwVtaIns with no ORDER BY.
                strFol2 = "SELECT * FROM vwVtaCdx WHERE aFol = " & PreparaStr(modClaveFol) & " ORDER BY aFecVen, aTip"
                Cargar_Folio()
                modDataView = davFol2
                frmImp.ShowDialog()
            Catch exc As Exception
            End Try
        End If
        ' This report also runs Carga_Vista, which rewrites each line at its discounted price and
        ' sums the line amounts into decSub. mAju is the gap between the total in txtTot and that
        ' sum, so a total of 1000.00 with lines summing to 862.07 gives 137.93.
        If Mid(mVecPol, 4, 1) = "1" Then
            modRep = 4
            Try
                strFol2 = "SELECT * FROM vwVtaIns WHERE aFol = " & PreparaStr(modClaveFol)
                Cargar_Folio()
                Carga_Vista()
                mAju = decVta - decSub
                modDataView = davFol2
                frmImp.ShowDialog()
            Catch exc As Exception
            End Try
        End If

        If Mid(mVecPol, 5, 1) = "1" Then
            modRep = 5
            Try
                strFol2 = "SELECT * FROM vwVtaIns WHERE aFol = " & PreparaStr(modClaveFol)
                Cargar_Folio()
                modDataView = davFol2
                frmImp.ShowDialog()
            Catch exc As Exception
            End Try
        End If

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens a fresh connection with modstrcnnBDPol on each call, fills tabFol2 from strFol2 and
    ''' closes everything in Finally. Callers therefore set strFol2 first and read davFol2
    ''' afterwards. The filled rows stay in the DataSet in memory once the connection is closed.
    ''' </summary>
    Private Sub Cargar_Folio()
        Try
            cnnBDFol2.ConnectionString = modstrcnnBDPol
            cnnBDFol2.Open()
            dapFol2.SelectCommand = New SqlClient.SqlCommand(strFol2, cnnBDFol2)
            dasFol2 = New DataSet
            dapFol2.Fill(dasFol2, "tabFol2")
            datFol2 = dasFol2.Tables("tabFol2")
            ' davFol2 is replaced with the default view of the freshly filled table. If the fill
            ' fails, the message is shown and davFol2 is left as an empty view.
            If dasFol2 Is Nothing Then
            Else
                davFol2 = New DataView
                davFol2 = dasFol2.Tables("tabFol2").DefaultView
            End If
        Catch ex As Exception
            davFol2 = New DataView
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapFol2.Dispose()
            dasFol2.Dispose()
            cnnBDFol2.Close()
            cnnBDFol2.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Works on the rows just loaded by Cargar_Folio, walking dasFol2's table by the same index
    ''' used for davFol2's count. Each price is reduced by the percent in aPdsc and rounded to
    ''' cents, then multiplied by aCan. For example, price 100 with aPdsc 10 and aCan 3 gives aImp
    ''' 90 and aExt 270, which is added to decSub. Invalid values count as 0, and a row that still
    ''' fails is skipped.
    ''' </summary>
    Private Sub Carga_Vista()
        If davFol2.Count > 0 Then
            decSub = 0
            For intI = 0 To davFol2.Count - 1
                Try
                    dr1 = dasFol2.Tables("tabFol2").Rows(intI)
                    Try
                        decPdsc = CDec(dr1!aPdsc)
                    Catch exc As Exception
                        decPdsc = 0
                    End Try
                    Try
                        decCan = CDec(dr1!aCan)
                    Catch exc As Exception
                        decCan = 0
                    End Try
                    Try
                        decImp = CDec(dr1!aImp)
                    Catch exc As Exception
                        decImp = 0
                    End Try
                    ' Rounding is applied twice, to the discounted price and to the line amount,
                    ' so decSub is a sum of already rounded amounts.
                    decImp = Math.Round(decImp * (1 - (decPdsc / 100)), 2)
                    dr1!aImp = decImp
                    decExt = Math.Round(decCan * decImp, 2)
                    dr1!aExt = decExt
                    decSub = decSub + decExt
                Catch exc As Exception
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the seven inputs from txtVta to txtInt together.
    ''' </summary>
    Private Sub ActivarInactivar_Cxc(ByVal bolValor As Boolean)
        txtVta.Enabled = bolValor
        txtPdsc.Enabled = bolValor
        txtDsc.Enabled = bolValor
        chkIva.Enabled = bolValor
        txtPant.Enabled = bolValor
        txtMes.Enabled = bolValor
        txtInt.Enabled = bolValor

    End Sub

    ''' <summary>
    ''' Collects the same values as txtUni_KeyDown, but CDec here has no fallback to 0. It then adds
    ''' the line, recomputes totals, clears and disables the inputs, and returns focus to txtTipIns.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        strClaveIns = txtTipIns.Text & txtIns.Text
        strDesIns = txtDesIns.Text
        decCan = CDec(txtCan.Text)
        strUni = lblUni.Text
        decUni = CDec(txtUni.Text)
        Registra_EnGridIns()
        Calcula_totalIns()

        btnBorrar.Visible = False
        btnGrabar.Visible = False

        Inicializar_Insumo()
        ActivarInactivar_Insumo(False)
        txtTipIns.Focus()
    End Sub
    ''' <summary>
    ''' The row is removed from davIns at the grid's current index, so that index is taken as a
    ''' position in davIns. Whether or not a row was deleted, the inputs are then disabled and
    ''' bolNvoIns is set.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        If grdIns.CurrentRowIndex = -1 Then
        Else
            davIns.Delete(grdIns.CurrentRowIndex)
            Calcula_totalIns()

            btnBorrar.Visible = False
            btnGrabar.Visible = False

            Inicializar_Insumo()
            txtTipIns.Focus()
        End If
        ActivarInactivar_Insumo(False)

        bolNvoIns = True
        txtTipIns.Focus()
    End Sub

    ''' <summary>
    ''' Takes the same steps as txtDesP_KeyDown and additionally sets bolNvoCdx before returning
    ''' focus to the date.
    ''' </summary>
    Private Sub btnGrabar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar2.Click
        datFec = dtpFecP.Value.Date
        Try
            decCar = CDec(txtCarP.Text)
        Catch eLeer As Exception
            decCar = 0
        End Try
        Try
            decAbo = CDec(txtAboP.Text)
        Catch eLeer As Exception
            decAbo = 0
        End Try
        strDesc = txtDesP.Text.Trim

        Registra_EnGridCdx()
        Calcula_TotalCdx()

        btnBorrar2.Visible = False
        btnGrabar2.Visible = False

        Inicializar_Cdx()
        ActivarInactivar_Cdx(False)
        bolNvoCdx = True
        dtpFecP.Focus()
    End Sub

    ''' <summary>
    ''' Mirrors btnBorrar_Click for grdCdx and davCdx, ending with bolNvoCdx set and focus on
    ''' dtpFecP.
    ''' </summary>
    Private Sub btnBorrar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar2.Click
        If grdCdx.CurrentRowIndex = -1 Then
        Else
            davCdx.Delete(grdCdx.CurrentRowIndex)
            Calcula_TotalCdx()

            btnBorrar2.Visible = False
            btnGrabar2.Visible = False

            Inicializar_Cdx()
            dtpFecP.Focus()
        End If
        ActivarInactivar_Cdx(False)
        bolNvoCdx = True
        dtpFecP.Focus()

    End Sub

    ''' <summary>
    ''' frmConCli hands back its choice in modClaveCli. An empty value leaves txtCli as it was and
    ''' only refocuses it.
    ''' </summary>
    Private Sub mnuConCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConCli.Click
        frmConCli.ShowDialog()
        If modClaveCli = "" Then
            txtCli.Focus()
        Else
            txtCli.Text = modClaveCli
        End If
    End Sub

    ''' <summary>
    ''' mCms is set to "0" before the lookup opens, and the result comes back in modClaveAse.
    ''' </summary>
    Private Sub mnuConAse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConAse.Click
        mCms = "0"
        frmConAse.ShowDialog()
        If modClaveAse = "" Then
            txtAse.Focus()
        Else
            txtAse.Text = modClaveAse
        End If
    End Sub


    ''' <summary>
    ''' frmConIns opens with modTip set to the number in txtTipIns, or 4 when the box is empty; Val
    ''' gives 0 for non-numeric text. The returned key is split into its first character and the
    ''' rest, so "400123" puts "4" in txtTipIns and "00123" in txtIns.
    ''' </summary>
    Private Sub mstConIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstConIns.Click
        If Len(txtTipIns.Text) = 0 Then
            modTip = 4
        Else
            modTip = Val(txtTipIns.Text)
        End If
        modStaRep = 1
        modRep = 0
        frmConIns.ShowDialog()
        If modClaveIns = "" Then
            txtIns.Focus()
        Else
            txtTipIns.Text = Mid(modClaveIns, 1, 1)
            txtIns.Text = Mid(modClaveIns, 2)
            txtDesIns.Focus()
        End If
    End Sub

    ''' <summary>
    ''' frmConFol returns its choice in modClaveFol, and focus ends on txtFol either way.
    ''' </summary>
    Private Sub mnConFol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnConFol.Click
        frmConFol.ShowDialog()

        If modClaveFol = "" Then
            txtFol.Focus()
        Else
            txtFol.Text = modClaveFol
            txtFol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' After a group is chosen, Leer_Grupo and Exhibe_AgrIns fill dasAgr and davAgr, whose rows
    ''' supply aIns and aCan. Each pair is placed in strClaveIns and decCan, then Leer_Ins is
    ''' called, and a row is added through Registra_EnGridIns only when bolExisteIns is left set.
    ''' Totals are not recalculated here.
    ''' </summary>
    Private Sub cmsConAgr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsConAgr.Click
        frmConAgr.ShowDialog()

        If modClaveGpo = "" Then
            txtTipIns.Focus()
        Else
            Leer_Grupo()
            Exhibe_AgrIns()
            If davAgr.Count > 0 Then
                For intJ = 0 To davAgr.Count - 1
                    dr4 = dasAgr.Tables("tabAgr").Rows(intJ)
                    strClaveIns = dr4!aIns
                    decCan = dr4!aCan
                    Leer_Ins()
                    If bolExisteIns Then
                        Registra_EnGridIns()
                    End If
                Next
            End If
            txtTipIns.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reads txtVta into decVta, using 0 if the text is unparsable, and disables txtTipIns and
    ''' txtIns.
    ''' </summary>
    Private Sub Verifica_insumo()
        Try
            decVta = CDec(txtVta.Text)
        Catch ex As Exception
            decVta = 0
        End Try
        If decVta > 0 Then
            txtTipIns.Enabled = False
            txtIns.Enabled = False
        Else
            txtTipIns.Enabled = False
            txtIns.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The confirmation counts txtMes plus one movements: one advance and txtMes monthly payments.
    ''' On Yes, the advance row takes the amount in lblAnt and the date in dtpFecAnt, and every
    ''' payment row takes the amount in lblPagMes. On No, nothing is added.
    ''' </summary>
    Private Sub Grabar_Movs()
        intDocs = CInt(txtMes.Text) + 1
        Respuesta = MessageBox.Show("Esta solicitando registrar " & intDocs & _
                    " Movimientos:" & Chr(13) & Chr(13) & _
                    txtCli.Text & " " & lblCli.Text & "  -  " & dtpFec.Value.ToShortDateString & Chr(13) & _
                    "Anticipo por " & lblAnt.Text & ", con vencimiento el " & dtpFecAnt.Value.ToShortDateString & ", y" _
                    & Chr(13) & txtMes.Text & " Pagos de " & lblPagMes.Text & ", con vencimientos a partir del " & dtpFecPri.Value.ToShortDateString & ".", _
                    "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If Respuesta = MsgBoxResult.Yes Then
            bolNvoCdx = True
            intDocs = CInt(txtMes.Text)
            datFec = dtpFecAnt.Value.Date
            decCar = CDec(lblAnt.Text)
            decAbo = 0
            strDesc = "Anticipo      " & txtFol.Text & " " & dtpFec.Value.ToShortDateString
            Registra_EnGridCdx()
            bolNvoCdx = True
            decCar = CDec(lblPagMes.Text)
            decAbo = 0
            ' Each due date is computed from the first date kept in datTem rather than from the
            ' previous row. Payment n falls n-1 months after it, clamped to the month's last day,
            ' so a short month never pulls later dates earlier.
            datTem = dtpFecPri.Value.Date
            For intDoc = 1 To intDocs
                Select Case intDoc
                    Case 1
                        datFec = dtpFecPri.Value.Date
                    Case Else
                        datFec = datTem.AddMonths(intDoc - 1)
                End Select

                ' Payment numbers are padded to two digits, so with 12 payments the third is
                ' labelled "Pagaré 03/12", followed by the folio and the sale date.
                strDesc = "Pagaré " & StrDup(2 - Len(intDoc.ToString.Trim), "0") & _
                       intDoc.ToString.Trim & "/" & intDocs.ToString & " " & txtFol.Text & " " & dtpFec.Value.ToShortDateString
                Registra_EnGridCdx()
            Next
            Calcula_TotalCdx()
            btnBorrar2.Visible = False
            btnGrabar2.Visible = False
            Inicializar_Cdx()
            ActivarInactivar_Cdx(False)
            bolNvoCdx = True
            txtTipIns.Focus()
            btnCrearCxc.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Runs strCdx as a reader and sets bolExisteCdx when at least one row comes back. The flag is
    ''' cleared first, so an error leaves it False. Finally closes the reader before the connection.
    ''' </summary>
    Private Sub Leer_Cdx()
        Try
            bolExisteCdx = False
            cnnBDCdx.ConnectionString = modstrcnnBDPol
            cnnBDCdx.Open()
            cmdCdx = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
            darCdx = cmdCdx.ExecuteReader
            If darCdx.HasRows Then
                If darCdx.Read Then
                    bolExisteCdx = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdCdx.Dispose()
            dapCdx.Dispose()
            If darCdx IsNot Nothing Then darCdx.Close()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub
End Class
