' Helpers for a quotation form. They load quotation views from SQL Server into data grids, read a
' single item by its key, check the customer fields, reset the form and compute line amounts. The
' methods pass data through form-level variables such as strCveIns, intCan, decPre, decTot and
' intOrd rather than through parameters, so a value one method sets is read later by another. Each
' Exhibe_/Cargar_ loader sets the connection string, opens, fills and then closes and disposes the
' shared cnnBDPol connection. The installation pricing in Exhibe_Total reads davCdx, so Exhibe_Cdx
' must have run first.
Imports System.Data.SqlClient

Partial Public Class frmVen_Cotizar2
    Inherits System.Windows.Forms.Form

    'Declara variables de conexión a la Base de Datos ******************

    Private Sub Leer_CotIns()
        'lee datos de producto
        Try
            ' The flag becomes True only once a row has actually been read. Callers can check it
            ' to see whether the key matched.
            bolExisteIns = False
            ' Keeps the default of "00000" when no row matches or the column cannot be read.
            strVec = "00000"
            strIns = "SELECT * FROM PolCotIns WHERE PolCotIns_Ins = @Ins"
            cmdIns = New SqlCommand(strIns, cnnBDPol)
            ' A blank key is sent as DBNull, and "= NULL" matches no row in SQL, so a blank key
            ' leaves bolExisteIns False.
            If strCveIns.Trim = "" Then
                cmdIns.Parameters.AddWithValue("@Ins", DBNull.Value)
            Else
                cmdIns.Parameters.AddWithValue("@Ins", strCveIns.Trim)
            End If
            dapIns.SelectCommand = New SqlCommand(strIns, cnnBDPol)
            ' This method never opens cnnBDPol itself. ExecuteReader needs the connection to be
            ' open already when this method is called.
            darIns = cmdIns.ExecuteReader
            If darIns.HasRows Then
                If darIns.Read Then
                    Try
                        ' The reads use fixed column positions of SELECT *, so 1, 2, 8 and 9
                        ' depend on the table's column order. A NULL or a mismatched type throws,
                        ' and each Try then falls back to a default.
                        strDes = darIns.GetString(1).Trim
                    Catch ex As Exception
                        strDes = ""
                    End Try
                    txtDes.Text = strDes
                    Try
                        decPre = darIns.GetDecimal(2)
                    Catch ex As Exception
                        decPre = 0
                    End Try
                    ' For example, a price of 1234.5 is shown as "1,234.50".
                    txtPre.Text = Format(decPre, "#,##0.00").ToString
                    Try
                        intHwd = darIns.GetInt32(8)
                    Catch ex As Exception
                        intHwd = 0
                    End Try
                    lblHwd.Text = intHwd.ToString
                    Try
                        strVec = darIns.GetString(9)
                    Catch ex As Exception
                        strVec = "00000"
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
        End Try
    End Sub

    Private Sub Exhibe_Ins()
        'Exhibe Insumos
        Try
            ' The connection string is set again because the previous loader closed and disposed
            ' this same connection object.
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strIns = "SELECT * FROM vwCotIns "
            dapIns.SelectCommand = New SqlCommand(strIns, cnnBDPol)
            dasIns = New DataSet
            dapIns.Fill(dasIns, "tabIns")
            datIns = dasIns.Tables("tabIns")
            If Not dasIns Is Nothing Then
                davIns = New DataView
                davIns = dasIns.Tables("tabIns").DefaultView
                grdIns.DataSource = davIns
                ' Highlights the first row only when the grid has a current row. An empty view
                ' leaves it at -1.
                If grdIns.CurrentRowIndex <> -1 Then
                    grdIns.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapIns.Dispose()
            dasIns.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        ' This runs after Finally, so if the fill failed it shows the count of whatever view
        ' davIns held before.
        lblIns.Text = davIns.Count.ToString
    End Sub

    Private Sub Exhibe_Gpo()
        'Exhibe Grupos
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strGpo = "SELECT * FROM vwCotGpo "
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDPol)
            dasGpo = New DataSet
            dapGpo.Fill(dasGpo, "tabGpo")
            datGpo = dasGpo.Tables("tabGpo")
            If Not dasGpo Is Nothing Then
                davGpo = New DataView
                davGpo = dasGpo.Tables("tabGpo").DefaultView
                grdGpo.DataSource = davGpo
                If grdGpo.CurrentRowIndex <> -1 Then
                    grdGpo.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapGpo.Dispose()
            dasGpo.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        lblGpo.Text = davGpo.Count.ToString
    End Sub

    Private Sub Exhibe_Cnf()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strCnf = "SELECT * FROM vwCotCnf "
            dapCnf.SelectCommand = New SqlCommand(strCnf, cnnBDPol)
            dasCnf = New DataSet
            dapCnf.Fill(dasCnf, "tabCnf")
            datCnf = dasCnf.Tables("tabCnf")
            If Not dasCnf Is Nothing Then
                davCnf = New DataView
                davCnf = dasCnf.Tables("tabCnf").DefaultView
                grdCnf.DataSource = davCnf
                If grdCnf.CurrentRowIndex <> -1 Then
                    grdCnf.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCnf.Dispose()
            dasCnf.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        Try
            ' Stores the key of the configuration row the grid is on. An empty view has no current
            ' row, so the lookup throws and the key becomes "".
            strCvePro = davCnf(grdCnf.CurrentRowIndex)("aCve")
        Catch ex As Exception
            strCvePro = ""
        End Try
    End Sub

    Private Sub Exhibe_Cdx()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            ' PreparaStr(0) turns 0 into "0", which is not blank, so the filter becomes aFol =
            ' '0'.
            strCdx = "SELECT * FROM vwCotCdx WHERE aFol = " & PreparaStr(0)
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDPol)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
            If Not dasCdx Is Nothing Then
                davCdx = New DataView
                davCdx = dasCdx.Tables("tabCdx").DefaultView
                grdCdx.DataSource = davCdx
                If grdCdx.CurrentRowIndex <> -1 Then
                    grdCdx.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        lblCdx.Text = davCdx.Count.ToString
    End Sub

    Private Sub Cargar_ComboIva()
        Cargar_Ivas()
        ' Items are appended without clearing the list, so calling this twice lists each rate
        ' twice.
        For intI = 0 To davIva.Count - 1
            cmbIva.Items.Add(davIva(intI)("aPor"))
        Next intI
    End Sub

    Private Sub Cargar_Ivas()
        'Carga los porcentajes de IVA
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strIva = "SELECT * FROM vwCotIva "
            dapIva.SelectCommand = New SqlCommand(strIva, cnnBDPol)
            dasIva = New DataSet
            dapIva.Fill(dasIva, "tabIva")
            datIva = dasIva.Tables("tabIva")
            If Not dasIva Is Nothing Then
                davIva = New DataView
                davIva = dasIva.Tables("tabIva").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapIva.Dispose()
            dasIva.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    Private Function ValidaCampos() As Boolean
        'Realiza las validaciones de los campos
        If txtCli.Text = "" Or Len(txtCli.Text.Trim) = 0 Then
            Beep()
            ' The checks run in a fixed order and stop at the first empty field, so only that
            ' field gets a marker. Fields checked before it have already had their markers
            ' cleared.
            ErrorProv.SetError(txtCli, "Ingresar nombre de cliente")
            Return False
        Else
            ErrorProv.SetError(txtCli, "")
        End If
        If txtCont.Text = "" Or Len(txtCont.Text.Trim) = 0 Then
            Beep()
            ErrorProv.SetError(txtCont, "Ingresar nombre de contacto")
            Return False
        Else
            ErrorProv.SetError(txtCont, "")
        End If
        If txtTel.Text = "" Or Len(txtTel.Text.Trim) = 0 Then
            Beep()
            ErrorProv.SetError(txtTel, "Ingresar número de teléfono")
            Return False
        Else
            ErrorProv.SetError(txtTel, "")
        End If
        If txtCorEle.Text = "" Or Len(txtCorEle.Text.Trim) = 0 Then
            Beep()
            ErrorProv.SetError(txtCorEle, "Ingresar correo electrónico")
            Return False
        Else
            ErrorProv.SetError(txtCorEle, "")
        End If
        If txtForPag.Text = "" Or Len(txtForPag.Text.Trim) = 0 Then
            Beep()
            ErrorProv.SetError(txtForPag, "Ingresar forma de pago")
            Return False
        Else
            ErrorProv.SetError(txtForPag, "")
        End If
        If txtRef.Text = "" Or Len(txtRef.Text.Trim) = 0 Then
            Beep()
            ErrorProv.SetError(txtRef, "Ingresar referencia de cotización")
            Return False
        Else
            ErrorProv.SetError(txtRef, "")
        End If
        Return True
    End Function

    Private Sub Inicializar_Campos()
        'elimina mensaje de validación de Erroprovider de cada control
        chkTodoDsc.Checked = False
        chkMn.Checked = False
        mMon = 0
        txtTca.Enabled = False
        txtTca.Text = Format(modTca, "#0.00").ToString
        lblPesos.Text = ""
        ' Leer_Fol supplies intFol, which is formatted below.
        Leer_Fol()
        ' Pads the folio to five digits, so 42 becomes "00042". A longer folio is used as it is.
        strFolTxt = intFol.ToString.PadLeft(5, "0"c)
        lblFolio.Text = strFolTxt
        ' With chkNoBorrar checked, the customer fields are kept for the next quotation.
        If chkNoBorrar.Checked = False Then
            txtCli.Text = ""
            txtCont.Text = ""
            txtTel.Text = ""
            txtCorEle.Text = ""
            txtRef.Text = ""
        End If
        bolGrd = False
        bolGpo = False
        ' Set to 0 because Inicializar_Registro adds one, so the first line of a new quotation
        ' gets order 1.
        intOrd = 0
        txtPro.Text = ""
        txtGpo.Text = ""
        txtDesGpo.Text = ""
        lblSubTot.Text = ""
        lblIva1.Text = ""
        lblIva2.Text = ""
        lblTot.Text = ""
        lblPorDsc.Text = ""
        lblHwd.Text = ""
        ' txtRef is cleared here whatever chkNoBorrar says.
        txtRef.Text = ""
        txtObs.Text = ""
        lblDsc.Text = ""
        txtGpo.Enabled = False
        txtDesGpo.Enabled = False
        cmbZona.Enabled = True
        Inicializar_Registro()
        ErrorProv.SetError(txtCli, "")
        ErrorProv.SetError(txtCont, "")
        ErrorProv.SetError(txtTel, "")
        ErrorProv.SetError(txtCorEle, "")
        ErrorProv.SetError(txtRef, "")
        txtNombre.Text = ""
        ' This needs cmbSel to have at least one item, or setting index 0 throws.
        cmbSel.SelectedIndex = 0
        Exit Sub
    End Sub

    Private Sub Inicializar_Registro()
        'elimina mensaje de validación de Erroprovider de cada control
        txtIns.Text = ""
        txtDes.Text = ""
        txtCant.Text = ""
        txtPre.Text = ""
        txtDsc.Text = ""
        txtTot.Text = ""
        lblHwd.Text = ""
        bolGrd = False
        ' Each call moves to the next line number, so txtOrd always shows the order the next line
        ' will get.
        intOrd = intOrd + 1
        txtOrd.Text = intOrd.ToString
        txtIns.Enabled = True
        ' Turns off the detail fields until an item key is entered. txtIns stays enabled.
        ActivarInactivar_Insumo(False)
        ErrorProv.SetError(txtIns, "")
        ErrorProv.SetError(txtDes, "")
        ErrorProv.SetError(txtCant, "")
        ErrorProv.SetError(txtDsc, "")
        ErrorProv.SetError(txtOrd, "")
        Exit Sub
    End Sub

    Private Sub ActivarInactivar_Insumo(ByVal bolValor As Boolean)
        'activa o desactiva los controles de Insumo
        txtDes.Enabled = bolValor
        txtCant.Enabled = bolValor
        txtPre.Enabled = bolValor
        txtDsc.Enabled = bolValor
        ' The VAT combo stays disabled whatever the argument is.
        cmbIva.Enabled = False
        txtTot.Enabled = bolValor
        txtOrd.Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Builds a literal to put straight into SQL text. A blank value gives unquoted NULL. Otherwise
    ''' single quotes are doubled and the trimmed text is wrapped in quotes, so " O'Neil " becomes
    ''' 'O''Neil'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        'para grabar datos tipo carácter drivada de un dato recib
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            'dobla las comillas de comillas sencillas
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function

    Private Sub Exhibe_Total()
        'eXHIBE EL TOTAL
        'Calcula y presenta el monto del registro
        Try
            ' The text is converted implicitly. Text that is empty or not numeric throws, and the
            ' value becomes 0.
            intCan = Me.txtCant.Text
        Catch ex As Exception
            intCan = 0
        End Try
        Try
            decPre = Me.txtPre.Text
        Catch ex As Exception
            decPre = 0
        End Try
        Try
            decPorDsc = Me.txtDsc.Text
        Catch ex As Exception
            decPorDsc = 0
        End Try
        ' Line amount is quantity times price, less the discount percent. For example, 3 × 100
        ' with 10 gives 300 − 30 = 270.00.
        decTot = intCan * decPre
        decTot = decTot - (decTot * decPorDsc / 100)
        txtTot.Text = Format(decTot, "#,##0.00").ToString
        'Determina si es instalación
        decInst = 0
        ' When the current item is the installation item, the amount typed in is replaced by a
        ' percentage of the hardware lines already in the quotation.
        If strCveIns = strInsInst Then
            decTotTot = 0
            'totaliza el equipamiento
            For intI = 0 To davCdx.Count - 1
                ' Only lines flagged aHwd "1" count as hardware. Each adds quantity × list price
                ' less its discount percent, with unreadable fields taken as 0.
                If davCdx(intI)("aHwd") = "1" Then
                    Try
                        intCan = davCdx(intI)("aCan")
                    Catch ex As Exception
                        intCan = 0
                    End Try
                    Try
                        decPre = davCdx(intI)("aPreLis")
                    Catch ex As Exception
                        decPre = 0
                    End Try
                    Try
                        decDsc = davCdx(intI)("aDsc")
                    Catch ex As Exception
                        decDsc = 0
                    End Try
                    Try
                        decPorDsc = davCdx(intI)("aPorDsc")
                    Catch ex As Exception
                        decPorDsc = 0
                    End Try
                    decTot = intCan * decPre
                    decTot = decTot - (decTot * decPorDsc / 100)
                    decTotTot = decTotTot + decTot
                End If
            Next intI
            'calcula el precio de la instalación
            decInst = (decPorInst / 100) * decTotTot
            'muestra el precio de la instalación
            txtCant.Text = Format(1, "#0").ToString
            txtPre.Text = Format(decInst, "#,##0.00").ToString
            txtTot.Text = Format(decInst, "#,##0.00").ToString
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Gathers the line fields into the form-level variables and then calls Registra_Grid. If the
    ''' quantity is 0 or unreadable, it stops early with a marker on txtCant.
    ''' </summary>
    Private Sub Registrar_EnGrid()
        Try
            strCveIns = txtIns.Text
        Catch ex As Exception
            strCveIns = ""
        End Try
        Try
            strDes = Me.txtDes.Text.Trim
        Catch ex As Exception
            strDes = ""
        End Try
        Try
            intCan = Me.txtCant.Text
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
            decPre = Me.txtPre.Text
        Catch ex As Exception
            decPre = 0
        End Try
        Try
            decPorDsc = Me.txtDsc.Text
        Catch ex As Exception
            decPorDsc = 0
        End Try
        ' decDsc is an amount, not a percent. For example, 2 × 50 with 10 % gives 10.
        decDsc = (intCan * decPre) * decPorDsc / 100
        Try
            ' The total is taken from txtTot as shown, not recalculated from the other fields.
            decTot = Me.txtTot.Text
        Catch ex As Exception
            decTot = 0
        End Try
        Try
            ' With no rate selected, SelectedItem is Nothing, which converts to 0.
            decPorIva = Me.cmbIva.SelectedItem
        Catch ex As Exception
            decPorIva = 0
        End Try
        ' VAT applies to the discounted base. Continuing the example, (100 − 10) × 16 / 100 =
        ' 14.4.
        decIva = ((intCan * decPre) - decDsc) * decPorIva / 100
        Try
            intOrd = txtOrd.Text
        Catch ex As Exception
            ' An unreadable order falls back to 1, not 0.
            intOrd = 1
        End Try
        Try
            intHwd = lblHwd.Text
        Catch ex As Exception
            intHwd = 0
        End Try
        Registra_Grid()
        Exit Sub
    End Sub

    'EVENTO DE LA DATAGRID -------------------------------------------------------
    Private Sub grdIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.Click
        If grdIns.CurrentRowIndex <> -1 Then
            ' Selecting the current row highlights the whole row, not just the clicked cell.
            grdIns.Select(grdIns.CurrentRowIndex)
        End If
        Exit Sub
    End Sub

    Private Sub grdIns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.DoubleClick
        'Evento de doble click en la datagrid de insumos
        Try
            If grdIns.CurrentRowIndex <> -1 Then
                grdIns.Select(grdIns.CurrentRowIndex)
            End If
            Try
                ' Copies the key of the double-clicked item into txtIns. If there is no current
                ' row, the key becomes "" and txtIns is cleared.
                strCveIns = davIns(grdIns.CurrentRowIndex)("aIns").ToString.Trim
            Catch ex As Exception
                strCveIns = ""
            End Try
            txtIns.Text = strCveIns
        Catch ex As Exception
        End Try
    End Sub

    'FIN DE EVENTOS DE DATAGRID -------------------------------------------------------

End Class
