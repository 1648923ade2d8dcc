' Holds the form's data routines for building a quote. Lookup views for items, groups,
' configuration, quote lines and tax rates are read through cnnBDPol into DataSets, and their
' DefaultViews are bound to grids. Single items are read by key, the header fields are validated,
' and the quote lines in davCdx are saved as PolCotCdx rows. Most routines open and close the
' shared cnnBDPol from modstrcnnBDPol themselves, and they pass values through form-level
' variables such as strCveIns, decPre, intOrd and intFol. Exhibe_Gpo has to fill davGpo before
' Proceso_GrabarCdx runs, because the save looks up group names in it.
Imports System.Data.SqlClient
Imports System.Data
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Procedimientos privados"

    ''' <summary>
    ''' Copies each davCdx row's columns into the form-level variables, one field at a time. A
    ''' missing, DBNull or non-convertible column makes the Catch fall back to "" or 0. Each row is
    ''' then inserted under the current intFol with the access user's name. An error on one row is
    ''' shown in a message box, and the loop goes on to the next row.
    ''' </summary>
    Private Sub Proceso_GrabarCdx()
        For intI = 0 To davCdx.Count - 1 Step 1
            Try
                strCveIns = davCdx(intI).Item("aIns")
            Catch ex As Exception
                strCveIns = ""
            End Try
            Try
                strDes = davCdx(intI).Item("aDes").Trim
            Catch ex As Exception
                strDes = ""
            End Try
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

                decIva = davCdx(intI).Item("aIva")
            Catch ex As Exception
                decIva = 0
            End Try
            Try

                intGpo = davCdx(intI).Item("aGpo")
            Catch ex As Exception
                intGpo = 0
            End Try
            Try

                intOrd = davCdx(intI).Item("aOrd")
            Catch ex As Exception
                intOrd = 0
            End Try
            Try

                intTabIva = davCdx(intI).Item("aTabIva")
            Catch ex As Exception
                intTabIva = 0
            End Try
            Try

                decPorDsc = davCdx(intI).Item("aPorDsc")
            Catch ex As Exception
                decPorDsc = 0
            End Try
            Try

                decDsc = davCdx(intI).Item("aDsc")
            Catch ex As Exception
                decDsc = 0
            End Try
            Try

                decPorIva = davCdx(intI).Item("aPorIva")
            Catch ex As Exception
                decPorIva = 0
            End Try
            Try

                decTot = davCdx(intI).Item("aTotal")
            Catch ex As Exception
                decTot = 0
            End Try
            Try

                strDesGpo = davCdx(intI).Item("aNomGpo").Trim
            Catch ex As Exception
                strDesGpo = ""
            End Try
            ' Linear scan over the loaded groups: when several davGpo rows share the key, the last
            ' match wins. When none match, the aNomGpo value read above (or "") is kept.
            For intJ = 0 To davGpo.Count - 1 Step 1
                If intGpo = davGpo(intJ).Item("aCve") Then
                    strDesGpo = davGpo(intJ).Item("aDes").Trim()
                End If
            Next intJ
            Try

                ' The INSERT names no columns, so the fifteen parameters must follow PolCotCdx's
                ' column order exactly. Any change to that table's columns changes what this
                ' statement needs.
                strCdx = "INSERT INTO PolCotCdx VALUES (@Fol,@Ins,@Des,@Can,@Pre,@Iva,@Gpo,@Ord,@TabIva,@PorDsc,@Dsc,@PorIva,@Tot,@DesGpo,@Usu)"
                dapCdx.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
                With dapCdx.InsertCommand.Parameters
                    .AddWithValue("@Fol", intFol)
                    ' ValorParametro stores blank text as NULL rather than an empty string, so a
                    ' row without an item key or description gets NULL columns.
                    .AddWithValue("@Ins", ValorParametro(strCveIns))
                    .AddWithValue("@Des", ValorParametro(strDes))
                    .AddWithValue("@Can", intCan)
                    .AddWithValue("@Pre", decPre)
                    .AddWithValue("@Iva", decIva)
                    .AddWithValue("@Gpo", intGpo)
                    .AddWithValue("@Ord", intOrd)
                    .AddWithValue("@TabIva", intTabIva)
                    .AddWithValue("@PorDsc", decPorDsc)
                    .AddWithValue("@Dsc", decDsc)
                    .AddWithValue("@PorIva", decPorIva)
                    .AddWithValue("@Tot", decTot)
                    .AddWithValue("@DesGpo", ValorParametro(strDesGpo))
                    .AddWithValue("@Usu", ValorParametro(modNombreUsuarioAcceso))
                End With
                ' strDatos only matters to the parameterless Actualiza_datos. The overload called
                ' next runs the prepared command and ignores strDatos.
                strDatos = strCdx
                Actualiza_datos(dapCdx.InsertCommand)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapCdx.Dispose()
            End Try
        Next intI
    End Sub

    ''' <summary>
    ''' Set only by the parameterless Actualiza_datos, and True only after ExecuteNonQuery returned
    ''' without an exception; the overload taking a command leaves it unchanged.
    ''' </summary>
    Private bolActualizaOk As Boolean

    ''' <summary>
    ''' Runs the raw SQL text that the caller has already put in strDatos, on a connection opened
    ''' from modstrcnnBDPol for this call alone. The connection is closed in Finally whether or not
    ''' the statement succeeds.
    ''' </summary>
    Private Sub Actualiza_datos()
        bolActualizaOk = False
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
            bolActualizaOk = True
        Catch e As Exception
            MessageBox.Show(e.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Attaches cnnBDPol to an already-built command and executes it. Success is not reported, and
    ''' errors only show a message box. The command is disposed here, so the caller cannot reuse it.
    ''' </summary>
    Private Sub Actualiza_datos(ByVal cmdComando As SqlCommand)
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdComando.Connection = cnnBDPol
            cmdComando.ExecuteNonQuery()
        Catch e As Exception
            MessageBox.Show(e.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdComando.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Blank-to-NULL mapping for parameters, traced: "  A1 " gives "A1", while "   " and Nothing
    ''' both give DBNull.Value.
    ''' </summary>
    Private Function ValorParametro(ByVal strValor As String) As Object
        If strValor Is Nothing OrElse strValor.Trim = "" Then
            Return DBNull.Value
        End If
        Return strValor.Trim
    End Function

    ''' <summary>
    ''' Reads the first PolCotIns row whose key equals the trimmed strCveIns into txtDes, txtPre and
    ''' lblHwd. Columns are taken by position (1 text, 2 decimal, 8 integer, 9 text), so the table's
    ''' column order matters. bolExisteIns tells the caller whether a row was found, and strVec
    ''' stays "00000" when none is found or its column is null.
    ''' </summary>
    Private Sub Leer_CotIns()
        Try
            bolExisteIns = False
            strVec = "00000"
            strIns = "SELECT * FROM PolCotIns WHERE PolCotIns_Ins = @Ins"
            cmdIns = New SqlClient.SqlCommand(strIns, cnnBDPol)
            ' A blank key is sent as NULL. Under SQL Server's default ANSI null handling, "= NULL"
            ' matches no row, so bolExisteIns stays False.
            If strCveIns.Trim = "" Then
                cmdIns.Parameters.AddWithValue("@Ins", DBNull.Value)
            Else
                cmdIns.Parameters.AddWithValue("@Ins", strCveIns.Trim)
            End If
            dapIns.SelectCommand = New SqlCommand(strIns, cnnBDPol)
            darIns = cmdIns.ExecuteReader
            If darIns.HasRows Then
                ' Only the first matching row is used; any further rows with the same key are
                ' ignored.
                If darIns.Read Then
                    Try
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
                    ' Shows the price with grouping and two decimals: 1234.5 displays as
                    ' "1,234.50", with separators taken from the current culture.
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
            MessageBox.Show(ex.Message.ToString())
        Finally
            cmdIns.Dispose()
            dapIns.Dispose()
            ' Closing the reader in Finally frees the connection for the next command even after
            ' an error. The Nothing check covers darIns never having been assigned.
            If darIns IsNot Nothing Then darIns.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the whole vwCotIns view into table tabIns and binds its DefaultView to grdIns. If the
    ''' grid has a current row, it moves to the first row, and the row count goes into lblIns.
    ''' davIns is also the source that grdIns_DoubleClick reads item keys from.
    ''' </summary>
    Private Sub Exhibe_Ins()
        Try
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
                If grdIns.CurrentRowIndex <> -1 Then grdIns.Select(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapIns.Dispose()
            dasIns.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        lblIns.Text = davIns.Count.ToString
    End Sub

    ''' <summary>
    ''' Same load-and-bind pattern for vwCotGpo. The resulting davGpo is the group list that
    ''' Proceso_GrabarCdx searches when it names each saved line's group.
    ''' </summary>
    Private Sub Exhibe_Gpo()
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
                If grdGpo.CurrentRowIndex <> -1 Then grdGpo.Select(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapGpo.Dispose()
            dasGpo.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        lblGpo.Text = davGpo.Count.ToString
    End Sub

    ''' <summary>
    ''' Same pattern for vwCotCnf, with one extra step: the aCve of the grid's current row is kept
    ''' in strCvepro.
    ''' </summary>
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
                If grdCnf.CurrentRowIndex <> -1 Then grdCnf.Select(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCnf.Dispose()
            dasCnf.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        ' With no current row (index -1), or with a missing or null aCve, the exception is caught
        ' and strCvepro becomes "".
        Try
            strCvepro = davCnf(grdCnf.CurrentRowIndex).Item("aCve")
        Catch ex As Exception
            strCvepro = ""
        End Try
    End Sub

    ''' <summary>
    ''' Fills davCdx and grdCdx with the quote lines from vwCotCdx and shows their count in lblCdx.
    ''' davCdx is the collection that Proceso_GrabarCdx later walks to write PolCotCdx rows.
    ''' </summary>
    Private Sub Exhibe_Cdx()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            ' PreparaStr receives the integer 0 as the string "0" and returns "'0'", so the view
            ' is filtered on aFol = '0'.
            strCdx = "SELECT * FROM vwCotCdx WHERE aFol = " & PreparaStr(0)
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDPol)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
            If Not dasCdx Is Nothing Then
                davCdx = New DataView
                davCdx = dasCdx.Tables("tabCdx").DefaultView
                grdCdx.DataSource = davCdx
                If grdCdx.CurrentRowIndex <> -1 Then grdCdx.Select(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        lblCdx.Text = davCdx.Count.ToString
    End Sub

    ''' <summary>
    ''' Appends every aPor value from vwCotIva to cmbIva. Existing items are not cleared, so each
    ''' extra call repeats the whole list.
    ''' </summary>
    Private Sub Cargar_ComboIva()
        Cargar_Ivas()
        For intI = 0 To davIva.Count - 1 Step 1
            cmbIva.Items.Add(davIva(intI).Item("aPor"))
        Next intI
    End Sub

    ''' <summary>
    ''' Loads vwCotIva into davIva without binding a grid; Cargar_ComboIva reads it straight
    ''' afterwards.
    ''' </summary>
    Private Sub Cargar_Ivas()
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
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapIva.Dispose()
            dasIva.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Checks six text boxes in a fixed order and stops at the first blank one; text with only
    ''' spaces counts as blank. That box is marked in ErrorProv with a beep. Boxes checked before it
    ''' have their marks cleared, while later boxes keep any earlier mark. Returns True only when
    ''' all six have text.
    ''' </summary>
    Private Function ValidaCampos() As Boolean
        If (txtCli.Text = "") Or (Len(txtCli.Text.Trim) = 0) Then
            Beep()
            ErrorProv.SetError(txtCli, "Ingresar nombre de cliente")
            Return False
        Else : ErrorProv.SetError(txtCli, "")
        End If
        If (txtCont.Text = "") Or (Len(txtCont.Text.Trim) = 0) Then
            Beep()
            ErrorProv.SetError(txtCont, "Ingresar nombre de contacto")
            Return False
        Else : ErrorProv.SetError(txtCont, "")
        End If
        If (txtTel.Text = "") Or (Len(txtTel.Text.Trim) = 0) Then
            Beep()
            ErrorProv.SetError(txtTel, "Ingresar número de teléfono")
            Return False
        Else : ErrorProv.SetError(txtTel, "")
        End If
        If (txtCorEle.Text = "") Or (Len(txtCorEle.Text.Trim) = 0) Then
            Beep()
            ErrorProv.SetError(txtCorEle, "Ingresar correo electrónico")
            Return False
        Else : ErrorProv.SetError(txtCorEle, "")
        End If
        If (txtForPag.Text = "") Or (Len(txtForPag.Text.Trim) = 0) Then
            Beep()
            ErrorProv.SetError(txtForPag, "Ingresar forma de pago")
            Return False
        Else : ErrorProv.SetError(txtForPag, "")
        End If
        If (txtRef.Text = "") Or (Len(txtRef.Text.Trim) = 0) Then
            Beep()
            ErrorProv.SetError(txtRef, "Ingresar referencia de cotización")
            Return False
        Else : ErrorProv.SetError(txtRef, "")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Gets the form ready for a new quote: a folio comes from Leer_Fol, customer fields are
    ''' cleared unless chkNoBorrar is checked, and the totals and the entry of the first line are
    ''' reset.
    ''' </summary>
    Private Sub Inicializar_Campos()
        Leer_Fol()
        ' Pads the folio to five digits, e.g. 42 becomes "00042". A longer folio is used as it is.
        strFolTxt = intFol.ToString.PadLeft(5, "0"c)
        lblFolio.Text = strFolTxt
        If Not chkNoBorrar.Checked Then
            txtCli.Text = "" : txtCont.Text = "" : txtTel.Text = "" : txtCorEle.Text = "" : txtRef.Text = ""
        End If
        ' intOrd is set to 0 here because Inicializar_Registro adds one, so the first line is
        ' shown as order 1.
        bolGrd = False : bolGpo = False : intOrd = 0
        txtPro.Text = "" : txtGpo.Text = "" : txtDesGpo.Text = "" : lblSubTot.Text = "" : lblIva1.Text = ""
        ' txtRef is cleared here even when chkNoBorrar keeps the other customer fields.
        lblIva2.Text = "" : lblTot.Text = "" : lblPorDsc.Text = "" : lblHwd.Text = "" : txtRef.Text = ""
        txtObs.Text = "" : lblDsc.Text = ""
        txtGpo.Enabled = False : txtDesGpo.Enabled = False : cmbZona.Enabled = True
        Inicializar_Registro()
        ErrorProv.SetError(txtCli, "") : ErrorProv.SetError(txtCont, "") : ErrorProv.SetError(txtTel, "")
        ErrorProv.SetError(txtCorEle, "") : ErrorProv.SetError(txtRef, "")
        ' Setting SelectedIndex to 0 needs cmbSel to hold at least one item, or it throws.
        txtNombre.Text = "" : cmbSel.SelectedIndex = 0
    End Sub
    Private Sub Inicializar_Registro()
        txtIns.Text = "" : txtDes.Text = "" : txtCant.Text = ""
        txtPre.Text = "" : txtDsc.Text = "" : txtTot.Text = ""
        lblHwd.Text = "" : bolGrd = False : intOrd += 1 : txtOrd.Text = intOrd.ToString
        txtIns.Enabled = True : ActivarInactivar_Insumo(False)
        ErrorProv.SetError(txtIns, "") : ErrorProv.SetError(txtDes, "") : ErrorProv.SetError(txtCant, "")
        ErrorProv.SetError(txtDsc, "") : ErrorProv.SetError(txtOrd, "")
    End Sub
    ''' <summary>
    ''' cmbIva is disabled whatever bolValor is, and txtIns is not changed here.
    ''' </summary>
    Private Sub ActivarInactivar_Insumo(ByVal bolValor As Boolean)
        txtDes.Enabled = bolValor : txtCant.Enabled = bolValor : txtPre.Enabled = bolValor
        txtDsc.Enabled = bolValor : cmbIva.Enabled = False : txtTot.Enabled = bolValor : txtOrd.Enabled = bolValor
    End Sub
    ''' <summary>
    ''' Builds a quoted SQL literal. Blank input gives the unquoted word NULL. Otherwise single
    ''' quotes are doubled, and the text is trimmed and wrapped: " O'Neil " becomes "'O''Neil'".
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return ("NULL")
            Exit Function
        End If
        strValor = Replace(strValor, "'", "''")
        Return ("'" + strValor.Trim + "'")
    End Function
#End Region

#Region "grdInsumos"
    ''' <summary>
    ''' Highlights the clicked row as a full selection, not just the current cell.
    ''' </summary>
    Private Sub grdIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.Click
        If grdIns.CurrentRowIndex <> -1 Then grdIns.Select(grdIns.CurrentRowIndex)
    End Sub

    ''' <summary>
    ''' Copies the trimmed aIns of the double-clicked row into txtIns, using the grid row index as
    ''' the position in davIns, the view bound to grdIns. Any failure is swallowed by the outer Try
    ''' without a message.
    ''' </summary>
    Private Sub grdIns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.DoubleClick
        Try
            If grdIns.CurrentRowIndex <> -1 Then grdIns.Select(grdIns.CurrentRowIndex)
            Try
                strCveIns = davIns(grdIns.CurrentRowIndex).Item("aIns").ToString.Trim
            Catch ex As Exception
                strCveIns = ""
            End Try
            txtIns.Text = strCveIns
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
