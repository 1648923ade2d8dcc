Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

#Region "Declaraciones"

    ''' <summary>
    ''' Proceso_GrabarCot clears this flag first and then copies the save result into it. The
    ''' Aceptar branch reads it to decide whether to go on to saving the detail rows and printing.
    ''' </summary>
    Private bolCotGrabada As Boolean

#End Region

#Region "Procesos"

    ''' <summary>
    ''' The branch is chosen by the clicked button's position in tbaPrincipal.Buttons, not by the
    ''' button object itself, so reordering or inserting buttons changes which branch runs. Index 2
    ''' currently does nothing.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick

        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2 ' Nuevo

            Case 4 ' Cancelar
                ' Cancelar reloads the detail grid through Exhibe_Cdx and then resets the entry
                ' fields, which throws away the quotation being built.
                Cursor.Current = Cursors.WaitCursor
                Exhibe_Cdx()
                Inicializar_Campos()
                Cursor.Current = Cursors.Default
            Case 6 ' Aceptar
                Cursor.Current = Cursors.WaitCursor
                ' The Aceptar steps run in a fixed order: validate, require at least one detail
                ' row, take a folio, store the folio, save the header, save the details, then
                ' print. Each Exit Select skips every later step.
                If ValidaCampos() = False Then Exit Select
                If davCdx.Count <= 0 Then
                    Beep()
                    ErrorProv.SetError(txtIns, "Debe ingresar insumos.")
                    txtIns.Focus()
                    Exit Select
                End If
                ErrorProv.SetError(txtIns, "")
                Leer_Fol()
                ' The folio is padded to five digits, so 42 shows as "00042". Proceso_GrabarCot
                ' later reads lblFolio.Text back as strFolTxt, so this label must be set before
                ' the header is saved.
                lblFolio.Text = intFol.ToString.PadLeft(5, "0"c)

                Try
                    ' The new folio is written back to the OpeFol row keyed "0001" before the
                    ' quotation itself is stored. The statement is handed over both as
                    ' dapCdx.InsertCommand and as strDatos, and the code afterwards takes its
                    ' outcome from bolActualizaOk.
                    strCdx = "UPDATE OpeFol SET OpeFol_FolCot = " & PreparaStr(CStr(intFol)) & " WHERE OpeFol_Cve = " & PreparaStr("0001")
                    dapCdx.InsertCommand = New SqlCommand(strCdx, cnnBDPol)
                    strDatos = strCdx
                    Actualiza_datos()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Cursor.Current = Cursors.Default
                    Exit Select
                End Try
                ' When the folio could not be stored, nothing of the quotation is saved.
                If Not bolActualizaOk Then
                    Cursor.Current = Cursors.Default
                    Exit Select
                End If

                ' The header row goes in first, and the detail rows are saved only when the header
                ' insert reported success.
                Proceso_GrabarCot()
                If bolCotGrabada = False Then
                    Cursor.Current = Cursors.Default
                    Exit Select
                End If
                Proceso_GrabarCdx()
                Beep()
                Imprimir_Cot()
                ' After printing, selection 0 clears the form for a new quotation. Selections 1
                ' and 2 leave the entered data on screen.
                Select Case cmbSel.SelectedIndex
                    Case 0
                        Exhibe_Cdx()
                        Inicializar_Campos()
                    Case 1
                    Case 2
                End Select
                Beep()
                Cursor.Current = Cursors.Default
        End Select

    End Sub

    ''' <summary>
    ''' The handler fires on every keystroke but acts only when the text length equals MaxLength,
    ''' that is, when a full code has been typed. Leer_CotIns then sets bolExisteIns and strVec, and
    ''' both are read below.
    ''' </summary>
    Private Sub txtIns_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIns.TextChanged

        If Len(txtIns.Text) <> CInt(txtIns.MaxLength) Then Exit Sub
        strCveIns = txtIns.Text
        ' The connection string is assigned before every open because this handler disposes the
        ' connection once the lookup is done.
        cnnBDPol.ConnectionString = modstrcnnBDPol
        cnnBDPol.Open()
        Leer_CotIns()
        cnnBDPol.Close()
        cnnBDPol.Dispose()

        If bolExisteIns = True Then
            txtIns.Enabled = False
            ActivarInactivar_Insumo(True)
            txtPre.Enabled = False
            txtDes.Enabled = False
            txtTot.Enabled = False
            ' Each new item starts with the general discount already entered in txtDscGrl.
            txtDsc.Text = txtDscGrl.Text
            ErrorProv.SetError(txtIns, "")
            ErrorProv.SetError(txtCant, "")
            Asignar_Iva()
            ' strVec is read as flags by position. Character 1 = "1" fixes the quantity at 1 and
            ' jumps straight to the discount. Characters 2 and 3 unlock the description and the
            ' price, so "011" enables both. Characters 4 and 5 are read by Asignar_Iva.
            If Mid(strVec, 1, 1) = "1" Then
                txtCant.Text = "1"
                txtCant.Enabled = False
                Exhibe_Total()
                txtDsc.Focus()
                Exit Sub
            ElseIf Mid(strVec, 2, 1) = "1" And Mid(strVec, 3, 1) = "1" Then
                txtDes.Enabled = True
                txtPre.Enabled = True
                txtDes.Focus()
            ElseIf Mid(strVec, 2, 1) = "1" Then
                txtDes.Enabled = True
                txtDes.Focus()
            ElseIf Mid(strVec, 3, 1) = "1" Then
                txtPre.Enabled = True
                txtCant.Focus()
            Else
                txtCant.Focus()
            End If
        Else
            Beep()
            ErrorProv.SetError(txtIns, "Insumo inválido")
        End If


    End Sub

    ''' <summary>
    ''' The IVA option follows the zone and the item's flags. Zone index 0 checks flag character 4
    ''' and zone index 1 checks character 5. A "1" selects IVA index 1, otherwise index 0. For
    ''' example, zone 1 with strVec "00001" selects index 1. cmbIva must already be filled, which
    ''' Form1_Load does through Cargar_ComboIva.
    ''' </summary>
    Private Sub Asignar_Iva()

        Select Case cmbZona.SelectedIndex
            Case 0 'COBRA IVA

                If Mid(strVec, 4, 1) = "1" Then
                    cmbIva.SelectedIndex = 1
                Else
                    cmbIva.SelectedIndex = 0
                End If

            Case 1 ' NO COBRA IVA

                If Mid(strVec, 5, 1) = "1" Then
                    cmbIva.SelectedIndex = 1
                Else
                    cmbIva.SelectedIndex = 0
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Enter or Down demands exactly 6 characters before focus moves to the description. The lookup
    ''' in txtIns_TextChanged keys off MaxLength instead.
    ''' </summary>
    Private Sub txtIns_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIns.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtIns.Text) <> 6 Then
                Beep()
                ErrorProv.SetError(txtIns, "Debe ser de 6 dígitos")
                txtIns.Focus()
            Else
                txtDes.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter, Tab and Esc are swallowed here because navigation is handled in KeyDown. Any other
    ''' character that is neither a digit nor a control key is rejected.
    ''' </summary>
    Private Sub txtIns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIns.KeyPress

        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A quantity that is empty, not numeric or zero keeps focus on txtCant. Otherwise the line
    ''' total is recomputed, and focus goes to the price if it is editable, or else to the discount.
    ''' </summary>
    Private Sub txtCant_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCant.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                intCan = CInt(txtCant.Text)
            Catch ex As Exception
                intCan = 0
            End Try
            If intCan = 0 Then
                Beep()
                ErrorProv.SetError(txtCant, "Debe indicar una cantidad")
                txtCant.Focus()
            Else
                ErrorProv.SetError(txtCant, "")
                Exhibe_Total()
                If txtPre.Enabled = True Then
                    txtPre.Focus()
                Else
                    txtDsc.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub txtCant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCant.KeyPress

        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' A price of zero is flagged, yet the total is still recomputed and focus still moves on to
    ''' the discount.
    ''' </summary>
    Private Sub txtPre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPre.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decPre = CDec(txtPre.Text)
            Catch ex As Exception
                decPre = 0
            End Try
            If decPre = 0 Then
                Beep()
                ErrorProv.SetError(txtPre, "Ingresar un valor")
            Else
                ErrorProv.SetError(txtPre, "")
            End If
            Exhibe_Total()
            txtDsc.Focus()
        End If

    End Sub

    Private Sub txtPre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPre.KeyPress

        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> Chr(46) And e.KeyChar <> Chr(45) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' A discount above 100 is only flagged. The total is still recomputed with it and focus moves
    ''' on to txtOrd. Text that is not numeric counts as 0.
    ''' </summary>
    Private Sub txtDsc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDsc.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decPorDsc = CDec(txtDsc.Text)
            Catch ex As Exception
                decPorDsc = 0
            End Try
            If decPorDsc > 100.0 Then
                Beep()
                ErrorProv.SetError(txtDsc, "No debe ser mayor a 100.00%")
            Else
                ErrorProv.SetError(txtDsc, "")
            End If
            Exhibe_Total()
            txtOrd.Focus()
        End If

    End Sub

    Private Sub txtDsc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDsc.KeyPress

        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> Chr(46) And e.KeyChar <> Chr(45) Then
            e.Handled = True
        End If

    End Sub

    Private Sub cmbIva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbIva.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtOrd.Focus()
        End If

    End Sub

    ''' <summary>
    ''' A missing or invalid order number becomes 1. The row is added to the grid and the grid is
    ''' sorted by group, then by order, before the quantity is checked. With intCan = 0, focus
    ''' returns to the quantity and the totals and field reset are skipped.
    ''' </summary>
    Private Sub txtOrd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrd.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                intOrd = CInt(txtOrd.Text)
            Catch ex As Exception
                intOrd = 1
            End Try
            Registrar_EnGrid()
            Try
                davCdx.Sort = "aGpo, aOrd"
            Catch ex As Exception
            End Try
            If intCan = 0 Then
                txtCant.Focus()
                Exit Sub
            End If
            Calcular_Totales()
            Inicializar_Registro()
            txtIns.Focus()
        End If

    End Sub

    Private Sub txtOrd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrd.KeyPress

        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Selecting a group sets intGpo and strDesGpo, and items added afterwards take these values.
    ''' If the row cannot be read, the group falls back to 1 with an empty description.
    ''' </summary>
    Private Sub grdGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.Click

        Try
            If grdGpo.CurrentRowIndex <> -1 Then
                grdGpo.Select(grdGpo.CurrentRowIndex)
                Try
                    intGpo = CInt(davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve"))
                Catch ex As Exception
                    intGpo = 1
                End Try
                Try
                    strDesGpo = (davGpo.Item(grdGpo.CurrentRowIndex).Item("aDes").Trim)
                Catch ex As Exception
                    strDesGpo = ""
                End Try
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' A double-click opens the current group's description for editing and shows its number in
    ''' txtGpo. Enter in txtDesGpo then stores the edited text.
    ''' </summary>
    Private Sub grdGpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.DoubleClick

        Try
            txtDesGpo.Enabled = True
            If grdGpo.CurrentRowIndex <> -1 Then grdGpo.Select(grdGpo.CurrentRowIndex)
            Try
                intGpo = CInt(davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve"))
            Catch ex As Exception
                intGpo = 1
            End Try
            txtGpo.Text = CStr(intGpo)
            Try
                strDesGpo = davGpo.Item(grdGpo.CurrentRowIndex).Item("aDes").ToString.Trim
            Catch ex As Exception
                strDesGpo = ""
            End Try
            txtDesGpo.Text = strDesGpo
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The edited description is written into the davGpo row at the grid's current index, so it
    ''' lands on whichever row is current when Enter is pressed. The edit box is then cleared and
    ''' disabled.
    ''' </summary>
    Private Sub txtDesGpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesGpo.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                strDesGpo = txtDesGpo.Text.Trim
            Catch ex As Exception
                strDesGpo = ""
            End Try
            davGpo.Item(grdGpo.CurrentRowIndex).Item("aDes") = strDesGpo
            txtGpo.Text = ""
            txtDesGpo.Text = ""
            txtDesGpo.Enabled = False
            txtIns.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Clicking a detail row loads its values back into the entry fields. The group grid row is
    ''' chosen as intGpo - 1, which assumes that group keys 1..n match grid positions in order, so
    ''' group 3 selects row index 2. A failure anywhere leaves the fields partly loaded.
    ''' </summary>
    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click

        Try
            If grdCdx.CurrentRowIndex <> -1 Then
                grdCdx.Select(grdCdx.CurrentRowIndex)
                txtIns.Text = davCdx.Item(grdCdx.CurrentRowIndex).Item("aIns")
                txtDes.Text = davCdx.Item(grdCdx.CurrentRowIndex).Item("aDes")
                txtCant.Text = davCdx.Item(grdCdx.CurrentRowIndex).Item("aCan")
                txtPre.Text = davCdx.Item(grdCdx.CurrentRowIndex).Item("aPreLis")
                txtDsc.Text = davCdx.Item(grdCdx.CurrentRowIndex).Item("aPorDsc")
                txtOrd.Text = davCdx.Item(grdCdx.CurrentRowIndex).Item("aOrd")
                If grdGpo.CurrentRowIndex <> -1 Then grdGpo.UnSelect(grdGpo.CurrentRowIndex)
                intGpo = davCdx.Item(grdCdx.CurrentRowIndex).Item("aGpo")
                Try
                    strDesGpo = davCdx.Item(grdCdx.CurrentRowIndex).Item("aNomGpo").trim
                Catch ex As Exception
                    strDesGpo = ""
                End Try
                Try
                    grdGpo.CurrentRowIndex = intGpo - 1
                    If grdGpo.CurrentRowIndex <> -1 Then grdGpo.Select(intGpo - 1)
                Catch ex As Exception
                End Try
                Exhibe_Total()
                bolGrd = True
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' A double-click deletes the row at once, without asking, then recalculates the totals and
    ''' clears the entry fields.
    ''' </summary>
    Private Sub grdCdx_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick

        Try
            If grdCdx.CurrentRowIndex <> -1 Then
                davCdx.Delete(grdCdx.CurrentRowIndex)
                Calcular_Totales()
                txtIns.Focus()
            End If
            Inicializar_Registro()
        Catch ex As Exception
        End Try
        Beep()

    End Sub

    ''' <summary>
    ''' lblDias shows the whole days between the issue date and the expiry date. With the defaults
    ''' set at load, this is 15.
    ''' </summary>
    Private Sub dtpFecCad_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecCad.ValueChanged

        Try
            lblDias.Text = DateDiff(DateInterval.Day, dtpFecHoy.Value.Date, dtpFecCad.Value.Date).ToString
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The header values are gathered from the form's controls, with each one falling back to "" or
    ''' 0 if it cannot be read. They are then inserted as a single PolCotCot row.
    ''' </summary>
    Private Sub Proceso_GrabarCot()

        ' The timestamp has the form "yyyyMMdd HH:mm:ss", with a 24-hour clock.
        strFechag = Format(Now, "yyyyMMdd HH:mm:ss").ToString
        bolCotGrabada = False
        Try
            strCli = txtCli.Text.Trim
        Catch ex As Exception
            strCli = ""
        End Try
        Try
            strCont = txtCont.Text.Trim
        Catch ex As Exception
            strCont = ""
        End Try
        Try
            strEma = txtCorEle.Text.Trim
        Catch ex As Exception
            strEma = ""
        End Try
        Try
            strTel = txtTel.Text.Trim
        Catch ex As Exception
            strTel = ""
        End Try
        Try
            ' The subtotal and total are parsed back from their display labels, so text that does
            ' not parse is saved as 0.
            decSub = CDec(lblSubTot.Text)
        Catch ex As Exception
            decSub = 0
        End Try
        Try
            decTot = CDec(lblTot.Text)
        Catch ex As Exception
            decTot = 0
        End Try
        Try
            strForPag = txtForPag.Text.Trim
        Catch ex As Exception
            strForPag = ""
        End Try
        strFechaCadg = Format(dtpFecCad.Value.Date, "yyyyMMdd")
        Try
            strFolTxt = lblFolio.Text.Trim
        Catch ex As Exception
            strFolTxt = ""
        End Try
        ' decIva1 comes from lblIva2 and decIva2 from lblIva1, and they are written to the table
        ' in that order. The combined decIva does not depend on this order.
        Try
            decIva1 = CDec(lblIva2.Text)
        Catch ex As Exception
            decIva1 = 0
        End Try
        Try
            decIva2 = CDec(lblIva1.Text)
        Catch ex As Exception
            decIva2 = 0
        End Try
        decIva = decIva1 + decIva2
        Try
            decDsc = CDec(lblDsc.Text)
        Catch ex As Exception
            decDsc = 0
        End Try
        Try
            strObs = txtObs.Text.Trim
        Catch ex As Exception
            strObs = ""
        End Try
        Try
            strRef = txtRef.Text.Trim
        Catch ex As Exception
            strRef = ""
        End Try

        ' VALUES names no columns, so these 18 values must follow the table's column order
        ' exactly. Adding or moving a column in PolCotCot breaks this insert.
        Try
            strCdx = "INSERT INTO PolCotCot VALUES (" & PreparaStr(CStr(intFol)) & "," & _
                                                        PreparaStr(strFechag) & "," & _
                                                        PreparaStr(modClaveUsuarioAcceso) & "," & _
                                                        PreparaStr(strCli) & "," & _
                                                        PreparaStr(strCont) & "," & _
                                                        PreparaStr(strEma) & "," & _
                                                        PreparaStr(strTel) & "," & _
                                                        PreparaStr(CStr(decSub)) & "," & _
                                                        PreparaStr(CStr(decIva)) & "," & _
                                                        PreparaStr(CStr(decTot)) & "," & _
                                                        PreparaStr(strForPag) & "," & _
                                                        PreparaStr(strFechaCadg) & "," & _
                                                        PreparaStr(strFolTxt) & "," & _
                                                        PreparaStr(CStr(decIva1)) & "," & _
                                                        PreparaStr(CStr(decIva2)) & "," & _
                                                        PreparaStr(CStr(decDsc)) & "," & _
                                                        PreparaStr(strObs) & "," & _
                                                        PreparaStr(strRef) & ")"
            dapCdx.InsertCommand = New SqlCommand(strCdx, cnnBDPol)

            strDatos = strCdx
            Actualiza_datos()
            ' Only a completed Actualiza_datos sets the flag. An exception while the statement is
            ' built or run leaves it False, so the Aceptar branch stops before saving the details.
            bolCotGrabada = bolActualizaOk
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' dapCdx is disposed whether or not the insert succeeded.
            dapCdx.Dispose()
        End Try

    End Sub

#End Region

End Class
