Option Explicit On


Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Form that lists quotation folios from vwCot, filters them in memory through a DataView, shows
''' running totals, and either returns the chosen folio through mintFol or sends a folio or the
''' whole filtered list to frmVen_ImpReportes.
''' </summary>
Public Class frmVen_ConFolios

    Dim cnnBDPol As New SqlConnection
    Dim cnnBDSum As New SqlConnection
    Dim cnnBDPolFec As New SqlConnection
    Dim cnnBDFol2 As New SqlConnection
    Dim cmdSum As New SqlCommand
    Dim strSum As String
    Dim cmdFec As New SqlCommand
    Dim strFec As String
    Dim davFol As New DataView
    Dim dapFol As New SqlDataAdapter
    Dim dasFol As New DataSet
    Dim datFol As New DataTable
    Dim strFol As String
    Dim cmdFol As New SqlCommand
    Dim darFol As SqlDataReader
    Dim dapFol2 As New SqlDataAdapter
    Dim dasFol2 As New DataSet
    Dim cmdFol2 As New SqlCommand
    Dim strFol2 As String
    Dim davFol2 As New DataView
    Dim datFol2 As New DataTable
    Dim frmImp As New frmVen_ImpReportes
    Dim claRegSeg As New claseRegistraSeguridad

    Dim strFiltro As String
    Dim strFilNombre As String
    Dim strCveAse As String
    Dim strNomAse As String
    Dim strFecha1 As String
    Dim strFecha2 As String
    Dim strFilFecha As String
    Dim strFilAge As String
    Dim strFilUsu As String
    Dim bLoad As Boolean = True
    Dim datFecha1 As Date
    Dim datFecha2 As Date
    Dim strFec1 As String
    Dim strFec2 As String
    Dim strFolTxt As String
    Dim strPsw As String
    Dim decCar As Decimal
    Dim decAbo As Decimal
    Dim decVta As Decimal
    Dim decVtaNet As Decimal
    Dim decSub As Decimal
    Dim decIva As Decimal
    Dim decTot As Decimal
    Dim decDsc As Decimal
    Dim decPorDsc As Decimal
    Dim decSum As Decimal
    Dim intNum As Integer
    Dim intI As Integer
    Dim intFol As Integer

    Private Sub frmVen_ConFolios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset first so a caller reading mintFol after the form closes gets 0 unless a folio was
        ' picked with the select button.
        mintFol = 0
        Exhibe_grid()
        ' bLoad is still True here, so the date pickers changed by Limite_Fechas do not fire
        ' Procesa_grid through their ValueChanged handlers; it becomes False only after the
        ' filters are set.
        Inicializar_Filtros()
        bLoad = False
        txtDes.Focus()
    End Sub


    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick

        ' Button 2 resets the filters and re-filters, 4 returns the current folio and closes, and
        ' 6 prints.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)

            ' With bLoad already False, the picker changes inside Inicializar_Filtros also run
            ' Procesa_grid; the explicit call makes sure the filter is applied even if the dates
            ' did not change.
            Case 2
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Inicializar_Filtros()
                Procesa_grid()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Case 4
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Try
                    ' With no current row, or an index outside the view, the lookup throws and
                    ' mintFol stays 0, so the caller sees no selection.
                    mintFol = CInt(davFol.Item(grdFol.CurrentRowIndex).Item("aFol"))
                Catch ex As Exception
                    mintFol = 0
                End Try
                Me.Close()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Case 6
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                Select Case chkLis.Checked

                    Case False
                        Try
                            ' The folio is read from the filtered and sorted DataView, not the raw
                            ' table, so the grid row index lines up with the view row; on failure
                            ' intFol is 0.
                            intFol = CInt(davFol.Item(grdFol.CurrentRowIndex).Item("aFol"))
                        Catch ex As Exception
                            intFol = 0
                        End Try

                        ' Padding to five digits, for example 42 becomes "00042"; the padded text
                        ' is passed to the report through mFol and modClaveFol.
                        strFolTxt = intFol.ToString.PadLeft(5, "0"c)
                        mFol = strFolTxt
                        Imprimir_Cot()

                    ' When checked, report 39 gets the whole filtered view instead of a single
                    ' folio.
                    Case True
                        modFiltros = ""
                        modRep = 39
                        modDataView = davFol
                        Dim frm As New frmVen_ImpReportes
                        frm.ShowDialog()

                End Select
        End Select
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Loads every row of vwCot once; all later searching only changes davFol.RowFilter on this
    ''' in-memory table and never queries again.
    ''' </summary>
    Private Sub Exhibe_grid()

        If modCnx = 2 Then modSvrSql = "servidor.example,1435"


        modstrBDPol = "BDPol"
        modstrcnnBDPol = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDPol & ";POOLING=FALSE"
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strFol = "SELECT * FROM vwCot"

            dapFol.SelectCommand = New SqlCommand(strFol, cnnBDPol)
            dasFol = New DataSet
            dapFol.Fill(dasFol, "tabFol")
            datFol = dasFol.Tables("tabFol")

            If Not dasFol Is Nothing Then
                davFol = New DataView
                davFol = dasFol.Tables("tabFol").DefaultView

                grdFol.DataSource = davFol
                ' Selecting row 0 highlights the first row when the grid has any rows.
                If grdFol.CurrentRowIndex <> -1 Then grdFol.Select(0)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapFol.Dispose()
            dasFol.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try


        ' LIKE with wildcards on both sides is a substring match, so a user key of 7 also matches
        ' agent values such as 17 or 70.
        strFiltro = "(aAge LIKE '*" & modClaveUsuario & "*')"
        ' strFilUsu is saved as the base clause that Ejecuta_Proceso puts in front of every later
        ' filter.
        strFilUsu = strFiltro
        davFol.RowFilter = strFiltro
        ' The highest folio numbers come first.
        davFol.Sort = "aFol DESC"
        lblReg.Text = davFol.Count.ToString()
        Exhibe_Totales()

    End Sub


    ''' <summary>
    ''' Totals cover only the rows that pass the current RowFilter, because it walks davFol rather
    ''' than the table.
    ''' </summary>
    Private Sub Exhibe_Totales()

        decSub = 0
        decIva = 0
        decTot = 0
        decDsc = 0


        For intI = 0 To davFol.Count - 1
            ' Each column has its own Try, so a null or non-numeric cell drops only that value
            ' from its sum and the other three totals still add up the row.
            Try
                decSub += CDec(davFol.Item(intI).Item("aSub"))
            Catch ex As Exception
            End Try
            Try
                decIva += CDec(davFol.Item(intI).Item("aIva"))
            Catch ex As Exception
            End Try
            Try
                decTot += CDec(davFol.Item(intI).Item("aTot"))
            Catch ex As Exception
            End Try
            Try
                decDsc += CDec(davFol.Item(intI).Item("aDsc"))
            Catch ex As Exception
            End Try
        Next

        Try

            ' The discount share is taken against the amount before discount, for example subtotal
            ' 900 and discount 100 give 100 / 1000, shown as 10.00%. When both are zero, the
            ' decimal division throws and the share becomes 0.
            decPorDsc = decDsc / (decSub + decDsc)
        Catch ex As Exception
            decPorDsc = 0
        End Try

        lblSub.Text = Format(decSub, "#,##0.00").ToString()
        lblIva.Text = Format(decIva, "#,##0.00").ToString()
        lblTot.Text = Format(decTot, "#,##0.00").ToString()
        lbldsc.Text = Format(decDsc, "#,##0.00").ToString()
        lblPor.Text = Format(decPorDsc, "#0.00%").ToString()

    End Sub


    Private Sub dtpFechaIni_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        ' bLoad blocks re-filtering while the form sets the pickers during load.
        If bLoad = False Then Procesa_grid()
    End Sub


    Private Sub dtpFechaFin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If bLoad = False Then Procesa_grid()
    End Sub


    Private Sub txtAge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAge.KeyDown
        ' KeyDown fires before the key reaches the text box, so this pass filters on the text as
        ' it was before the keystroke.
        If bLoad = False Then Procesa_grid()
    End Sub


    Private Sub txtAge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAge.KeyPress

        ' Enter, Tab and Escape are swallowed, and any other character that is neither a digit nor
        ' a control key is rejected, so only digits and editing keys such as Backspace get
        ' through.
        If (e.KeyChar = ChrW(Keys.Enter)) Or _
            (e.KeyChar = ChrW(Keys.Tab)) Or _
            (e.KeyChar = ChrW(Keys.Escape)) Then

            e.Handled = True

        ElseIf Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then

            e.Handled = True

        End If
    End Sub


    Private Sub txtAge_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAge.TextChanged

        ' A filter pass runs here once the agent number reaches the box's maximum length, so the
        ' last digit typed is included.
        If Len(txtAge.Text) = txtAge.MaxLength Then Procesa_grid()
    End Sub


    ''' <summary>
    ''' Rebinds the grid to the refreshed view, recomputes the totals, and puts the selection back
    ''' on the first row.
    ''' </summary>
    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        grdFol.DataSource = davFol
        Exhibe_Totales()

        Try
            If grdFol.CurrentRowIndex <> -1 Then grdFol.Select(0)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub Ejecuta_Proceso()

        strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd")
        strFecha2 = Format(dtpFechaFin.Value.Date, "yyyyMMdd")

        ' The name clause is a prefix match, for example "Ana" gives (aCli LIKE 'Ana*'), and
        ' PreparaStr doubles any single quote.
        strFilNombre = "(aCli LIKE " & PreparaStr(EscapaLike(txtDes.Text) & "*") & ")"
        strFilFecha = "(aFec >= " & PreparaStr(dtpFechaIni.Value.ToShortDateString) & _
                                    " AND aFec <= " & PreparaStr(dtpFechaFin.Value.ToShortDateString) & ")"
        ' Agent matching here is exact, unlike the substring match in the user clause.
        strFilAge = "(aAge = " & PreparaStr(txtAge.Text) & ")"

        strFiltro = ""

        ' The user clause and the date range are always present; the name and agent clauses are
        ' added only when their boxes hold text, because PreparaStr would turn an empty value into
        ' NULL.
        strFiltro = strFilUsu & " AND " & strFilFecha

        If txtDes.Text <> "" Then strFiltro = strFiltro & " AND " & strFilNombre
        If txtAge.Text <> "" Then strFiltro = strFiltro & " AND " & strFilAge


        davFol.RowFilter = strFiltro
        ' modStrFiltro shares the active filter with the rest of the program.
        modStrFiltro = strFiltro
    End Sub


    ''' <summary>
    ''' Sets the pickers to one day before the earliest and one day after the latest quote date, so
    ''' the default range covers every quote.
    ''' </summary>
    Private Sub Limite_Fechas()

        Try

            cnnBDPolFec.ConnectionString = modstrcnnBDPol
            cnnBDPolFec.Open()

            strFec = "SELECT MIN(PolCot_Fec) FROM PolCotCot"
            cmdFec = New SqlCommand(strFec, cnnBDPolFec)
            Try
                ' On an empty table MIN returns NULL, CDate fails, and today's date is used
                ' instead; MAX below works the same way.
                datFecha1 = CDate(cmdFec.ExecuteScalar)
            Catch ex As Exception
                datFecha1 = Today()
            End Try

            strFec = "SELECT MAX(PolCot_Fec) FROM PolCotCot"
            cmdFec = New SqlCommand(strFec, cnnBDPolFec)
            Try
                datFecha2 = CDate(cmdFec.ExecuteScalar)
            Catch ex As Exception
                datFecha2 = Today()
            End Try

            Me.dtpFechaIni.Text = datFecha1.AddDays(-1).ToShortDateString
            Me.dtpFechaFin.Text = datFecha2.AddDays(1).ToShortDateString
        Catch ex As Exception

        Finally
            cnnBDPolFec.Close()
            cnnBDPolFec.Dispose()
        End Try
    End Sub


    Private Sub Inicializar_Filtros()
        Limite_Fechas()
        ' Only the dates and the agent number are reset; the name text in txtDes is kept.
        txtAge.Text = ""
    End Sub


    Private Sub Imprimir_Cot()
        ' This local variable hides the form-level frmImp; each print opens a new report form.
        Dim frmImp As frmVen_ImpReportes
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        modRep = 36

        ' mTip tells the report whether chkNoAgr is ticked (1) or not (0).
        Select Case chkNoAgr.Checked
            Case False
                mTip = 0
            Case True
                mTip = 1
        End Select

        modClaveFol = strFolTxt
        '------------------------------------
        ' Mensaje de Descuento
        '------------------------------------
        Try
            cnnBDSum.ConnectionString = modstrcnnBDPol
            cnnBDSum.Open()

            ' intFol is quoted as a string literal, for example 42 becomes '42'. SUM returns NULL
            ' when the folio has no detail rows, which is treated as 0.
            strSum = "SELECT SUM(aDscIns) FROM vwCotCot WHERE aFol = " & PreparaStr(intFol)
            cmdSum = New SqlCommand(strSum, cnnBDSum)
            Try

                Dim xxx As Object = cmdSum.ExecuteScalar
                If IsDBNull(xxx) Then
                    decSum = 0
                Else
                    decSum = CDec(xxx)
                End If

            Catch ex As Exception
                decSum = 0
            End Try

            mMsgDsc = ""
            ' The discount caption is set only when the folio has a positive instructed discount.
            If decSum > 0 Then mMsgDsc = "Dsc%"
            '------------------------------------
            ' Mensaje de Iva por tasa
            '------------------------------------
            strSum = "SELECT SUM(aIva2) FROM vwCotCot WHERE aFol = " & PreparaStr(intFol)
            cmdSum = New SqlCommand(strSum, cnnBDSum)
            Try
                Dim xxx As Object = cmdSum.ExecuteScalar
                If IsDBNull(xxx) Then
                    decSum = 0
                Else
                    decSum = CDec(xxx)
                End If

            Catch ex As Exception
                decSum = 0
            End Try
            mMsgIva8 = ""
            mMsgIva = ""
            ' The two IVA captions are set only when aIva2 adds up to a positive amount.
            If decSum > 0 Then
                mMsgIva = "Iva%"
                mMsgIva8 = "Iva   8.00%"
            End If


            cnnBDSum.Close()
            cnnBDSum.Dispose()

        Catch ex As Exception
            cnnBDSum.Close()
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End Try

        ' strFol2 must be set before Cargar_Folio, which reads it as its query text.
        strFol2 = "SELECT * FROM vwCotCot WHERE aFol = " & PreparaStr(intFol)
        Cargar_Folio()
        Try
            ' The observation comes from the first detail row; an empty view or a null aObs makes
            ' the lookup throw and leaves mObs empty.
            mObs = CStr((davFol2.Item(0).Item("aObs")).Trim)
        Catch ex As Exception
            mObs = ""
        End Try
        modDataView = davFol2
        frmImp = New frmVen_ImpReportes
        frmImp.ShowDialog()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Fills davFol2 with the rows of the query already placed in strFol2. On failure it shows the
    ''' error and leaves an empty DataView, so the caller's row lookups fail into their own Catch
    ''' blocks.
    ''' </summary>
    Private Sub Cargar_Folio()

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
            System.Windows.Forms.MessageBox.Show(ex.Message.ToString, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        Finally
            dapFol2.Dispose()
            dasFol2.Dispose()
            cnnBDFol2.Close()
            cnnBDFol2.Dispose()
        End Try
    End Sub




    ''' <summary>
    ''' Builds a quoted literal for SQL or RowFilter text: blank or whitespace-only input gives the
    ''' bare word NULL, and anything else has its quotes doubled and is trimmed, for example O'Brien
    ''' gives 'O''Brien'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String

        Dim strTextoR As String
        Dim intLongitud As Long
        Dim intPosicion As Long

        If strValor.Trim() = "" Then
            PreparaStr = "NULL"
            Exit Function
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" & strValor.Trim() & "'"
        End If

    End Function

    Private Sub grdFol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdFol.Click
        Try
            ' Highlights the whole row that was clicked.
            If grdFol.CurrentRowIndex <> -1 Then grdFol.Select(grdFol.CurrentRowIndex)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub txtDes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDes.TextChanged

        ' Runs a filter pass on every change to the name text, with no bLoad guard.
        Procesa_grid()

    End Sub


    ''' <summary>
    ''' After the text entered matches modPswSql, it swaps the user clause for one built from the
    ''' number the user typed.
    ''' </summary>
    Private Sub PicLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        strPsw = InputBox("Para uso exclusivo de Norvalia...", "Clave de acceso...")
        If strPsw <> modPswSql Then
            Beep()
            MessageBox.Show("Contraseña inválida", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        strPsw = InputBox("Número de usuario. Enter = todos.", "Clave de acceso...")
        strFiltro = ""

        ' An empty entry gives '**', which matches every agent; the value is escaped like the name
        ' filter and its quotes are doubled.
        strFiltro = "(aAge LIKE '*" & Replace(EscapaLike(strPsw), "'", "''") & "*')"
        strFilUsu = strFiltro

        ' Only the new user clause is applied here, so the date, name and agent filters stay off
        ' until the next Procesa_grid pass adds them back on top of strFilUsu.
        davFol.RowFilter = strFiltro
        lblReg.Text = davFol.Count.ToString()

        Exhibe_Totales()
    End Sub

End Class
