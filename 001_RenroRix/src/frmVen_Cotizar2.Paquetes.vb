' Runs the package, agent, filter and discount actions of a quotation form. A package key typed
' into txtPro loads its rows from vwCotPro. Each row is priced and passed to Registra_Grid, and
' the grid is then sorted and totalled. Other handlers check an agent key against SegUsuarios,
' filter the davIns and davCdx views, apply a percentage discount to davCdx rows, and convert the
' subtotal by an exchange rate. The work passes through form-level fields such as intI, intCan,
' decPre, decTot and decIva rather than parameters, so each field must be set before the method
' that reads it is called.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Imports Microsoft.Win32

Partial Public Class frmVen_Cotizar2
    Inherits System.Windows.Forms.Form

    '
    ' *************************************************************
    '
    '
    ' *************************************************************
    '
    '
    ' *************************************************************
    '
    '
    ' *************************************************************
    '
    '
    ' *************************************************************
    '
    '
    ' *************************************************************
    '

    Private Sub txtPro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPro.TextChanged
        ' The lookup runs only when the key is exactly MaxLength characters long; shorter, partial
        ' input does nothing.
        If Len(txtPro.Text) = txtPro.MaxLength Then
            ' Exhibe_Pro opens and closes its own connection, so cnnBDPol is opened again below
            ' for the per-row work.
            Exhibe_Pro()
            If davPro.Count > 0 Then
                ' The rate combo is reset before the loop, and decPorIva is read from
                ' cmbIva.SelectedItem on each row after Asignar_Iva has run.
                cmbIva.SelectedIndex = 0
                ' The connection stays open for the whole loop, so Leer_CotIns and Asignar_Iva run
                ' against it for every row, and it is closed after the last row.
                cnnBDPol.ConnectionString = modstrcnnBDPol
                cnnBDPol.Open()
                ' intI is a form field, not a local, so any method called inside the loop that
                ' reads intI sees the current row.
                For intI = 0 To davPro.Count - 1
                    Try
                        ' Each column read is wrapped so that a missing or DBNull value falls back
                        ' to an empty string or zero instead of stopping the row.
                        strCveIns = davPro.Item(intI).Item("aIns")
                    Catch ex As Exception
                        strCveIns = ""
                    End Try
                    Leer_CotIns()
                    Asignar_Iva()
                    '
                    ' *******************
                    '
                    Try
                        strDes = davPro.Item(intI).Item("aDes").Trim()
                    Catch ex As Exception
                        strDes = ""
                    End Try
                    Try
                        intCan = davPro.Item(intI).Item("aCan")
                    Catch ex As Exception
                        intCan = 0
                    End Try
                    Try
                        decPre = davPro.Item(intI).Item("aPre")
                    Catch ex As Exception
                        decPre = 0
                    End Try
                    '
                    ' *******************
                    '
                    decPorDsc = 0
                    decTot = CDec(intCan * decPre)
                    decPorIva = CDec(cmbIva.SelectedItem)
                    Try
                        intGpo = davPro.Item(intI).Item("aGpo")
                    Catch ex As Exception
                        intGpo = 0
                    End Try
                    Try
                        intOrd = davPro.Item(intI).Item("aOrd")
                    Catch ex As Exception
                        intOrd = 0
                    End Try
                    decIva = (decTot * decPorIva) / 100
                    decDsc = 0
                    '
                    ' *******************
                    '
                    Try
                        strDesGpo = davPro.Item(intI).Item("aDesGpo").Trim()
                    Catch ex As Exception
                        strDesGpo = ""
                    End Try
                    Try
                        intHwd = davPro.Item(intI).Item("aHwd")
                    Catch ex As Exception
                        intHwd = 0
                    End Try
                    '
                    ' *******************
                    '
                    If strCveIns = strInsInst Then
                        ' txtCant is set to 1 before Exhibe_Total is called, so that call sees the
                        ' forced quantity.
                        txtCant.Text = "1"
                        Exhibe_Total()
                        intCan = 1
                        decPre = decInst
                        decTot = decInst
                        decIva = (decTot * decPorIva) / 100
                        txtDsc.Focus()
                    End If
                    '
                    ' *******************
                    '
                    Registra_Grid()
                Next
                cnnBDPol.Close()
                cnnBDPol.Dispose()
                ' Sorting by aGpo and then aOrd keeps rows grouped and ordered after each
                ' package's rows are appended.
                davCdx.Sort = "aGpo, aOrd"
                ' Clearing the key raises TextChanged again, but with a nonzero MaxLength the
                ' empty text does not start another lookup.
                txtPro.Text = ""
                Calcular_Totales()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads every vwCotPro row whose aCnf equals the typed key, using a parameter, into a new
    ''' DataSet, and exposes it through davPro for txtPro_TextChanged; the Finally block disposes
    ''' the adapter and the DataSet and closes the connection on success or failure.
    ''' </summary>
    Private Sub Exhibe_Pro()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strPro = "SELECT * FROM vwCotPro WHERE aCnf = @aCnf"
            dapPro.SelectCommand = New SqlCommand(strPro, cnnBDPol)
            dapPro.SelectCommand.Parameters.AddWithValue("@aCnf", txtPro.Text)
            dasPro = New DataSet
            dapPro.Fill(dasPro, "tabPro")
            datPro = dasPro.Tables("tabPro")
            If Not dasPro Is Nothing Then
                davPro = New DataView
                davPro = dasPro.Tables("tabPro").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapPro.Dispose()
            dasPro.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the PolCotPrm row with key "0001" and takes columns 4, 5 and 6 by position into
    ''' strInsInst, strInsInst2 and decPorInst. bolExisteIns reports whether the row was found, and
    ''' changing the column order of the table would shift these reads.
    ''' </summary>
    Private Sub Leer_Prm()
        Try
            '
            ' Verificación de existencia 
            '
            bolExisteIns = False
            '
            ' Búsqueda de la existencia
            '
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strIns = "SELECT * FROM PolCotPrm WHERE PolCotPrm_Cve = " & PreparaStr("0001")
            cmdIns = New SqlCommand(strIns, cnnBDPol)
            dapIns.SelectCommand = New SqlCommand(strIns, cnnBDPol)
            darIns = cmdIns.ExecuteReader()
            If darIns.HasRows = True Then
                If darIns.Read() Then
                    Try
                        ' Each column read falls back to an empty string or zero, so a NULL in one
                        ' column does not stop the others from being read.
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
            MessageBox.Show(ex.Message.ToString())
        Finally
            cmdIns.Dispose()
            dapIns.Dispose()
            ' The reader is closed before the connection, and darIns is checked because it stays
            ' unset if the open or the query throws.
            If darIns IsNot Nothing Then darIns.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clicking grdCnf highlights the whole current row, and any error is ignored.
    ''' </summary>
    Private Sub grdPro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCnf.Click
        Try
            If grdCnf.CurrentRowIndex <> -1 Then
                grdCnf.Select(grdCnf.CurrentRowIndex)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Double-click copies the row's aCve into txtPro. If that key is as long as txtPro.MaxLength,
    ''' txtPro_TextChanged loads the whole package before Inicializar_Registro runs.
    ''' </summary>
    Private Sub grdPro_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCnf.DoubleClick
        Try
            If grdCnf.CurrentRowIndex <> -1 Then
                grdCnf.Select(grdCnf.CurrentRowIndex)
            End If
            '
            ' *****************
            '
            bolGpo = True
            '
            ' *****************
            '
            Try
                txtPro.Text = davCnf.Item(grdCnf.CurrentRowIndex).Item("aCve")
            Catch ex As Exception
                txtPro.Text = ""
            End Try
            '
            ' *****************
            '
            Inicializar_Registro()
        Catch ex As Exception
        End Try
        ' The beep sounds on every double-click, including ones where the steps above failed.
        Beep()
    End Sub

    ''' <summary>
    ''' Sums aDscIns over the vwCotCot rows for folio intFol into decSum, then builds strFol2 and
    ''' calls Cargar_Folio to load that folio.
    ''' </summary>
    Private Sub Cargar_Info()
        Cursor.Current = Cursors.WaitCursor
        Try
            cnnBDSum.ConnectionString = modstrcnnBDPol
            cnnBDSum.Open()
            strSum = "SELECT SUM(aDscIns) FROM vwCotCot WHERE aFol = " & PreparaStr(intFol)
            cmdSum = New SqlCommand(strSum, cnnBDSum)
            Try
                Dim objSum As Object = cmdSum.ExecuteScalar()
                ' SUM over no matching rows returns NULL, which is turned into 0 here.
                If IsDBNull(objSum) = True Then
                    decSum = 0
                Else
                    decSum = CType(objSum, Decimal)
                End If
            Catch ex As Exception
                decSum = 0
            End Try
            cnnBDSum.Close()
            cnnBDSum.Dispose()
        Catch ex As Exception
        End Try
        ' strFol2 is set before Cargar_Folio, and that call runs even when the sum above failed.
        strFol2 = "SELECT * FROM vwCotCot WHERE aFol = " & PreparaStr(intFol)
        Cargar_Folio()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click
        Inicializar_Registro()
    End Sub

    Private Sub AltaDeInsumosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltaDeInsumosToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        ' The dialog is modal, so Exhibe_Ins reloads the items only after it closes, which lets
        ' new entries appear.
        Dim m_Act As New frmVen_AltaIns
        m_Act.ShowDialog()
        Exhibe_Ins()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub txtAge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAge.KeyDown
    End Sub

    ''' <summary>
    ''' Enter, Tab and Escape are swallowed; any other key passes only if it is a digit or a control
    ''' character such as Backspace.
    ''' </summary>
    Private Sub txtAge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAge.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or _
                Char.IsControl(e.KeyChar) = True Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtAge_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAge.TextChanged
        ' The agent lookup runs once the key reaches MaxLength; a miss sets an error on txtAge and
        ' keeps focus there, while a hit clears the error and moves to txtIns.
        If Len(txtAge.Text) = txtAge.MaxLength Then
            Leer_Age()
            If bolExisteAge = True Then
                ErrorProv.SetError(txtAge, "")
                txtIns.Focus()
            Else
                Beep()
                ErrorProv.SetError(txtAge, "No existe agente inválido")
                txtAge.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the typed agent key with a parameter, writes column 0 back into txtAge and column 2
    ''' into txtCotPor, and sets bolExisteAge for txtAge_TextChanged.
    ''' </summary>
    Private Sub Leer_Age()
        Try
            '
            ' Verificación de existencia 
            '
            bolExisteAge = False
            '
            ' Búsqueda de la existencia
            '
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            strSeg = "SELECT * FROM SegUsuarios WHERE SegUsuarios_ClaveUsuario = @ClaveUsuario"
            cmdSeg = New SqlCommand(strSeg, cnnBDSeg)
            cmdSeg.Parameters.AddWithValue("@ClaveUsuario", txtAge.Text)
            dapSeg.SelectCommand = New SqlCommand(strSeg, cnnBDSeg)
            dapSeg.SelectCommand.Parameters.AddWithValue("@ClaveUsuario", txtAge.Text)
            darSeg = cmdSeg.ExecuteReader()
            If darSeg.HasRows = True Then
                If darSeg.Read() Then
                    Try
                        modClave = darSeg.GetString(0)
                    Catch ex As Exception
                        modClave = ""
                    End Try
                    ' Assigning txtAge.Text raises TextChanged again only when the stored key
                    ' differs from the typed text.
                    txtAge.Text = modClave
                    '
                    ' *********************************
                    '
                    Try
                        modNol = darSeg.GetString(2).Trim()
                    Catch ex As Exception
                        modNol = ""
                    End Try
                    txtCotPor.Text = modNol
                    bolExisteAge = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        Finally
            cmdSeg.Dispose()
            dapSeg.Dispose()
            ' The reader is closed before the connection, and darSeg is checked because it stays
            ' unset if the query throws.
            If darSeg IsNot Nothing Then darSeg.Close()
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try
    End Sub

    Private Sub ConsultaAgentesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultaAgentesToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim fConsultarUsuarios As New frmVen_ConsultarUsuarios
        fConsultarUsuarios.ShowDialog()
        ' After the modal dialog closes, txtAge takes whatever modClave holds, and a full-length
        ' key then starts the agent lookup through txtAge_TextChanged.
        txtAge.Text = modClave
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub txtBus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        ' bLoad stops the filter from running while the form is still loading.
        If bLoad = False Then
            Procesa_grid()
        End If
    End Sub

    Private Sub Procesa_grid()
        ' Single quotes are doubled so the typed text stays inside the filter literal, and the
        ' stars give a contains match, so "tor" matches "Motor".
        strFiltro = "(aDes LIKE '*" & Replace(txtNombre.Text, "'", "''") & "*')"
        If txtNombre.Text <> "" Then
            strFiltro = strFiltro
        End If
        davIns.RowFilter = strFiltro
        grdIns.DataSource = davIns
        ' The grid moves to the first row only when it already had a current row.
        If grdIns.CurrentRowIndex <> -1 Then
            grdIns.CurrentRowIndex = 0
            grdIns.Select(0)
        End If
        ' The label shows the number of rows left after filtering.
        lblIns.Text = davIns.Count.ToString()
    End Sub

    ''' <summary>
    ''' The cmbSel index chooses the group filter: 0 shows all rows, 1 shows groups 1, 2 and 4, and
    ''' 2 shows groups 3 and 5; totals are recalculated after the filter is applied.
    ''' </summary>
    Private Sub Procesa_grid2()
        intTip = cmbSel.SelectedIndex
        Select Case intTip
            Case 0
                strFilTip = ""
            Case 1
                strFilTip = "(aGpo = '1' OR aGpo = '2' OR aGpo = '4')"
            Case 2
                strFilTip = "(aGpo = '3' OR aGpo = '5')"
        End Select
        strFiltro = ""
        If intTip <> 0 Then
            strFiltro = strFilTip
        End If
        davCdx.RowFilter = strFiltro
        grdCdx.DataSource = davCdx
        If grdCdx.CurrentRowIndex <> -1 Then
            grdCdx.CurrentRowIndex = 0
            grdCdx.Select(0)
        End If
        lblCdx.Text = davCdx.Count.ToString()
        Calcular_Totales()
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        ' Clearing the box raises TextChanged, which applies the filter again with empty text.
        txtNombre.Text = ""
    End Sub

    Private Sub cmbSel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSel.SelectedIndexChanged
        If bLoad = False Then
            Procesa_grid2()
        End If
    End Sub

    ''' <summary>
    ''' Takes the selected group from grdGpo, falling back to group 1, and the percentage from
    ''' txtDscGrl, falling back to 0. After a confirmation that defaults to No, it discounts that
    ''' group's rows of davCdx or all rows.
    ''' </summary>
    Private Sub btnDsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDsc.Click
        '
        ' *****************************************************
        '
        Try
            intGpo = davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve")
        Catch ex As Exception
            intGpo = 1
        End Try
        Try
            strDesGpo = davGpo.Item(grdGpo.CurrentRowIndex).Item("aDes").Trim()
        Catch ex As Exception
            strDesGpo = ""
        End Try
        Try
            decPorDsc = CDec(txtDscGrl.Text)
        Catch ex As Exception
            decPorDsc = 0
        End Try
        '
        ' *****************************************************
        '
        Select Case chkTodoDsc.Checked
            Case False
                Respuesta = MessageBox.Show("Desea aplicar : " + decPorDsc.ToString + "% de descuento" + _
                vbCr + "a todo el grupo " + intGpo.ToString + "  " + strDesGpo + _
                vbCr + "Confirmar...", "Aplicar descuento a grupo...", _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button2)
            Case True
                Respuesta = MessageBox.Show("Desea aplicar : " + decPorDsc.ToString + "% de descuento a todo ?" + _
                vbCr + "Confirmar...", "Aplicar descuento a todo...", _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button2)
        End Select
        '
        ' *****************************************************
        '
        If Respuesta = MsgBoxResult.Yes Then
            Select Case chkTodoDsc.Checked
                Case False
                    ' The loop uses the form field intI because Aplicar_Descuento reads the row
                    ' index from it. davCdx may carry the RowFilter from Procesa_grid2, so only
                    ' rows visible under that filter are counted and changed.
                    For intI = 0 To davCdx.Count - 1
                        If intGpo = davCdx.Item(intI).Item("aGpo") Then
                            Aplicar_Descuento()
                        End If
                    Next
                Case True
                    For intI = 0 To davCdx.Count - 1
                        Aplicar_Descuento()
                    Next
            End Select
            '
            ' *****************************************************
            '
            For intI = 0 To davCdx.Count - 1
                Try
                    intCan = davCdx.Item(intI).Item("aCan")
                Catch ex As Exception
                    decPre = 0
                End Try
            Next
            ' After the discount, totals are recalculated, the grid is rebound, and entry resets
            ' to a new item.
            Calcular_Totales()
            grdCdx.DataSource = davCdx
            Inicializar_Registro()
            txtIns.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes a row's discount, total and IVA from aPreLis, not from the current total, so
    ''' applying 10% twice leaves 10%, not 19%. For example, aCan 2, aPreLis 100, 10% and aPorIva 16
    ''' give decDsc 20, decTot 180 and decIva 180 * 16 / 100 = 28.80.
    ''' </summary>
    Private Sub Aplicar_Descuento()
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
        decDsc = ((intCan * decPre) * decPorDsc / 100)
        '
        decTot = (intCan * decPre)
        decTot = decTot - ((decTot * decPorDsc) / 100)
        '
        Try
            decPorIva = davCdx.Item(intI).Item("aPorIva")
        Catch ex As Exception
            decPorIva = 0
        End Try
        decIva = (((intCan * decPre) - decDsc) * decPorIva / 100)
        '
        decDsc = ((intCan * decPre) * decPorDsc / 100)
        Try
            ' The edited columns are not the sort keys aGpo and aOrd, so row positions in davCdx
            ' do not move while the callers' loops run.
            With davCdx
                .Item(intI).Item("aPorDsc") = decPorDsc
                .Item(intI).Item("aTotal") = decTot
                .Item(intI).Item("aPorIva") = decPorIva
                .Item(intI).Item("aIva") = decIva
                .Item(intI).Item("aDsc") = decDsc
            End With
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub

    Private Sub chkMn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMn.CheckedChanged
        ' Checking chkMn enables txtTca and clears the converted amount until a new rate is
        ' entered; the unchecked state is not handled here.
        If chkMn.Checked = True Then
            txtTca.Enabled = True
            lblPesos.Text = ""
        End If
    End Sub

    Private Sub txtTca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTca.KeyDown
        ' Enter or Down calls Tipo_Cambio and then shows decTca with two decimals. lblPesos is the
        ' subtotal times decTca, so 1,250.00 at 17.50 gives 21,875.00, and a subtotal that cannot
        ' be converted leaves the label unchanged.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Tipo_Cambio()
            txtTca.Text = Format(decTca, "##0.00").ToString()
            '
            ' ********************************************************************
            '
            Try
                lblPesos.Text = Format(CDec(lblSubTot.Text) * decTca, "#,##0.00").ToString()
            Catch ex As Exception

            End Try
            txtDsc.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only digits, control characters, the point and the minus sign reach the rate box, and Enter,
    ''' Tab and Escape are swallowed.
    ''' </summary>
    Private Sub txtTca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTca.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or _
                Char.IsControl(e.KeyChar) = True Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tooltip follows the checkbox so that btnDsc shows whether it will discount one group or
    ''' everything.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTodoDsc.CheckedChanged
        Select Case chkTodoDsc.Checked
            Case False
                ToolTip1.SetToolTip(btnDsc, "Aplicar descuento a grupo seleccionado")
            Case True
                ToolTip1.SetToolTip(btnDsc, "Aplicar descuento a todo")
        End Select

    End Sub

End Class
