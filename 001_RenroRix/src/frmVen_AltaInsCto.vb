' A form that lists the PolCotIns cost rows of the policy database in a grid with their margin,
' and refreshes each cost from the last-purchase data in OpeIns on the operations connection. Load
' and Cancel run Exhibe_Ins to fill davIns. Assign runs Asignar_Costo, which only fills the grid's
' aUltCto, aUltFec, aTca, aDif and aPorInc columns. Save runs Proceso_Grabar, which copies those
' values into aCto and aFec and sends one UPDATE per changed row. Helpers read form-level fields
' such as intI, strCveIns, decUltCto, datFec and the two connections instead of taking parameters,
' so callers must set those first. Save changes nothing unless Assign has put nonzero costs into
' aUltCto.
Imports System.Data.SqlClient
Public Class frmVen_AltaInsCto

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each helper sets ConnectionString just before Open. The row loops open a connection once and
    ''' let the helpers reuse it, while Exhibe_Ins and Actualiza_datos open and dispose cnnBDPol
    ''' themselves.
    ''' </summary>
    Dim cnnBDOpe As New SqlConnection
    Dim cnnBDPol As New SqlConnection

    Dim dapIns As New SqlDataAdapter
    Dim cmdIns As New SqlCommand
    Dim darIns As SqlDataReader
    Dim dasIns As New DataSet
    Dim strIns As String
    Dim davIns As New DataView
    Dim datIns As New DataTable

    Dim dapIns2 As New SqlDataAdapter
    Dim cmdIns2 As New SqlCommand
    Dim darIns2 As SqlDataReader
    Dim dasIns2 As New DataSet
    Dim strIns2 As String
    Dim davIns2 As New DataView
    Dim datIns2 As New DataTable

    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim davGpo As New DataView
    Dim datGpo As New DataTable

    Dim dapIva As New SqlDataAdapter
    Dim cmdIva As New SqlCommand
    Dim darIva As SqlDataReader
    Dim dasIva As New DataSet
    Dim strIva As String
    Dim davIva As New DataView
    Dim datIva As New DataTable

    Dim strDatos As String
    Dim cmdDatos As New SqlCommand

    Dim bolExisteIns As Boolean
    Dim bolOpe As Boolean

    Dim strDesIns As String
    Dim strUni As String
    Dim strCveIns As String
    Dim strFechag As String
    Dim strVec As String

    ''' <summary>
    ''' These are scratch values shared between a loop and its helpers: Leer_ins leaves decCto,
    ''' decTca and datFec here for Asignar_Costo to read right after the call.
    ''' </summary>
    Dim decPre As Decimal
    Dim decCto As Decimal
    Dim decPor As Decimal
    Dim decDif As Decimal
    Dim decTca As Decimal
    Dim decUltCto As Decimal
    Dim decCtoAct As Decimal

    Dim intGpo As Integer
    ''' <summary>
    ''' intI is both the loop counter and the row index that Calcular_decPor reads, so it must point
    ''' at the intended row before that call.
    ''' </summary>
    Dim intI As Integer
    Dim intCan As Integer
    Dim intOrd As Integer
    Dim intMax As Integer

    Dim datFec As Date
    Dim Respuesta As Object

    Private Sub frmVen_AltaInsCto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Exhibe_Ins()
    End Sub
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Buttons are chosen by their position in the toolbar, so adding or reordering buttons
        ' shifts these cases.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2 ' Opcion Grabar
                Respuesta = MessageBox.Show("Desea actualizar los costos ? " & Chr(13) & _
                "Este proceso actualiza el costo y fecha" & Chr(13) & _
                "de la última compra de cada insumo." & Chr(13) & Chr(13), _
                "Confirmar...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button2)
                If Respuesta = vbYes Then
                    Cursor.Current = Cursors.WaitCursor
                    Proceso_Grabar()
                    Cursor.Current = Cursors.Default
                End If
            Case 4 ' Opcion Cancelar
                Cursor.Current = Cursors.WaitCursor
                Exhibe_Ins()
                Cursor.Current = Cursors.Default
            Case 6 ' Opcion Imprimir
            Case 8 ' Opcion Asignar
                Cursor.Current = Cursors.WaitCursor
                Asignar_Costo()
                Cursor.Current = Cursors.Default
        End Select
    End Sub
    ''' <summary>
    ''' Computes a suggested new cost for every grid row from OpeIns without writing to the
    ''' database. cnnBDOpe stays open for the whole loop and Leer_ins reuses it.
    ''' </summary>
    Private Sub Asignar_Costo()
        cnnBDOpe.ConnectionString = modstrcnnBDOpe
        cnnBDOpe.Open()
        intMax = davIns.Count
        Parametros_ProgressBar()
        For intI = 0 To davIns.Count - 1
            PBar1.PerformStep()
            Try
                strCveIns = davIns.Item(intI)("aIns")
            Catch ex As Exception
                strCveIns = ""
            End Try
            ' A row whose key can't be read is skipped and keeps its previous suggested values.
            If strCveIns <> "" Then
                Leer_ins()
                Try
                    davIns.Item(intI)("aTca") = decTca
                Catch ex As Exception

                End Try
                ' The OpeIns cost is divided by the exchange rate: a cost of 150 with aTca 15
                ' gives 10.00. A zero rate throws DivideByZeroException, and the cost falls to 0.
                decUltCto = decCto
                Try
                    decUltCto = decUltCto / decTca
                Catch ex As Exception
                    decUltCto = 0

                End Try
                decUltCto = Math.Round(decUltCto, 2)
                Try
                    davIns.Item(intI)("aUltCto") = decUltCto
                Catch ex As Exception

                End Try
                Try
                    davIns.Item(intI)("aUltFec") = datFec.ToShortDateString
                Catch ex As Exception

                End Try
                Try
                    decCtoAct = davIns.Item(intI)("aCto")
                Catch ex As Exception
                    decCtoAct = 0
                End Try
                ' With no usable new cost the difference is forced to 0, so a missing purchase
                ' doesn't show as a full drop in cost.
                decDif = decUltCto - decCtoAct
                If decUltCto = 0 Then
                    decDif = 0
                End If
                Try
                    decPor = decDif / decCtoAct
                Catch ex As Exception
                    decPor = 0
                End Try
                ' The ratio is rounded to two places before scaling, so the result is a whole
                ' percent: new 10, current 8 gives 2/8 = 0.25, shown as 25. A current cost of 0
                ' throws on division and gives 0.
                decPor = Math.Round(decPor, 2) * 100
                Try
                    davIns.Item(intI)("aDif") = decDif
                Catch ex As Exception

                End Try
                Try
                    davIns.Item(intI)("aPorInc") = decPor
                Catch ex As Exception

                End Try
            End If
        Next intI
        PBar1.Visible = False
        cnnBDOpe.Close()
        cnnBDOpe.Dispose()
    End Sub
    Private Sub Leer_UltCosto()
        Try
            bolExisteIns = False
            strIns2 = "SELECT * FROM vwMov WHERE aIns = " & PreparaStr(strCveIns) & " AND aTip = " & PreparaStr("C") & " ORDER BY aFec DESC"
            dapIns2.SelectCommand = New SqlCommand(strIns2, cnnBDOpe)
            dasIns2 = New DataSet
            dapIns2.Fill(dasIns2, "tabIns2")
            datIns2 = dasIns2.Tables("tabIns2")
            If Not dasIns2 Is Nothing Then
                davIns2 = New DataView
                davIns2 = dasIns2.Tables("tabIns2").DefaultView

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdIns2.Dispose()
            dapIns2.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the suggested costs back. Rows whose aUltCto is 0, as after a plain reload or a
    ''' failed lookup, are left untouched. cnnBDPol stays open across the loop for Actualiza_datos2.
    ''' </summary>
    Private Sub Proceso_Grabar()
        cnnBDPol.ConnectionString = modstrcnnBDPol
        cnnBDPol.Open()
        intMax = davIns.Count
        Parametros_ProgressBar()
        For intI = 0 To davIns.Count - 1
            PBar1.PerformStep()
            Try
                strCveIns = davIns.Item(intI)("aIns")
            Catch ex As Exception
                strCveIns = ""
            End Try
            Try
                decUltCto = davIns.Item(intI)("aUltCto")
            Catch ex As Exception
                decUltCto = 0
            End Try
            ' If aUltFec still holds the '-' placeholder or another non-date, the conversion fails
            ' and today's date is used.
            Try
                datFec = davIns.Item(intI)("aUltFec")
            Catch ex As Exception
                datFec = Today.Date
            End Try
            ' Once the grid row is updated, the difference columns are cleared and the margin is
            ' recomputed for the same intI.
            If decUltCto <> 0 Then
                davIns.Item(intI)("aCto") = decUltCto
                davIns.Item(intI)("aFec") = datFec.ToShortDateString
                davIns.Item(intI)("aDif") = 0
                davIns.Item(intI)("aPorInc") = 0
                Calcular_decPor()
                Grabar_Insumo()
            End If
        Next
        PBar1.Visible = False
        Beep()
        MessageBox.Show("Fin de actualización...", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        cnnBDPol.Close()
        cnnBDPol.Dispose()
    End Sub
    ''' <summary>
    ''' Updates one PolCotIns row from strCveIns, decUltCto and datFec. Errors are reported by
    ''' Actualiza_datos2, and the empty catch here only covers building the text.
    ''' </summary>
    Private Sub Grabar_Insumo()
        ' The yyyyMMdd form keeps the date independent of the machine's regional settings.
        strFechag = Format(datFec.Date, "yyyyMMdd").ToString
        Try
            ' The Decimal becomes quoted text in the invariant number format before
            ' reaching SQL.
            strIns = "UPDATE PolCotIns SET PolCotIns_Cto = " & PreparaStr(decUltCto.ToString(System.Globalization.CultureInfo.InvariantCulture)) & _
            " ,PolCotIns_Fec = " & PreparaStr(strFechag) & _
            " WHERE PolCotIns_Ins = " & PreparaStr(strCveIns)
            ' This adapter property only holds the command. The statement actually runs from
            ' strDatos in Actualiza_datos2.
            dapIns.InsertCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
            strDatos = strIns
            Actualiza_datos2()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Leer_CotIns()
        Try
            bolExisteIns = False
            strVec = "00000"
            cnnBDOpe.ConnectionString = modstrcnnBDPol
            cnnBDOpe.Open()
            strIns = "SELECT * FROM PolCotIns WHERE PolCotIns_Ins = " & PreparaStr(strCveIns)
            cmdIns = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            darIns = cmdIns.ExecuteReader
            If darIns.HasRows Then
                If darIns.Read Then
                    Try
                        strVec = darIns.GetString(9).Trim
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
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reloads all PolCotIns rows into a new DataSet, binds its default view to the grid, then
    ''' fills the margin column and the row count label. Calcular_Porc and the label run even if
    ''' loading failed, using whatever davIns already held.
    ''' </summary>
    Private Sub Exhibe_Ins()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            ' The literal columns create typed placeholder columns in the DataTable so later code
            ' can assign into them. aUltFec starts as '-', which Proceso_Grabar treats as no date.
            strIns = "SELECT PolCotIns_Ins AS aIns, " & _
                "PolCotIns_Des AS aDes, " & _
                "PolCotIns_Cto AS aCto, " & _
                "PolCotIns_Pre AS aPre, " & _
                "0.00 AS aPor, " & _
                "PolCotIns_Fec AS aFec, " & _
                "0.00 AS aUltCto, " & _
                "'-' AS aUltFec, " & _
                "0.0000 AS aTca, " & _
                "0.00 AS aDif, " & _
                "0.00 AS aPorInc " & _
                "FROM PolCotIns ORDER BY aIns"
            dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
            dasIns = New DataSet
            dapIns.Fill(dasIns, "tabIns")
            datIns = dasIns.Tables("tabIns")
            If Not dasIns Is Nothing Then
                davIns = New DataView
                davIns = dasIns.Tables("tabIns").DefaultView
                grdIns.DataSource = davIns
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
        Calcular_Porc()
        lblReg.Text = davIns.Count.ToString
    End Sub
    Private Sub Calcular_Porc()
        For intI = 0 To davIns.Count - 1
            Calcular_decPor()
        Next
    End Sub
    ''' <summary>
    ''' Margin of the row at intI as a percentage of price: price 20 and cost 15 give (20-15)/20*100
    ''' = 25. A zero or null price throws and gives 0, and a null cost counts as 0.
    ''' </summary>
    Private Sub Calcular_decPor()
        Try
            decPre = davIns.Item(intI)("aPre")
        Catch ex As Exception
            decPre = 0
        End Try
        Try
            decCto = davIns.Item(intI)("aCto")
        Catch ex As Exception
            decCto = 0
        End Try
        Try
            decPor = (((decPre - decCto) / decPre) * 100)
        Catch ex As Exception
            decPor = 0
        End Try
        Try
            davIns.Item(intI)("aPor") = decPor
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Self-contained version: it opens and disposes cnnBDPol around a single statement, for
    ''' callers that hold no open connection, such as Borrar_Insumo.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs strDatos on the already open cnnBDPol and leaves it open, so Proceso_Grabar can send
    ''' many updates without reconnecting.
    ''' </summary>
    Private Sub Actualiza_datos2()
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Turns a value into a SQL literal: blank or whitespace gives the keyword NULL, otherwise
    ''' single quotes are doubled and the value is trimmed and quoted, so "AB'C " becomes 'AB''C'. A
    ''' NULL in a WHERE equality matches no rows.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function
    ''' <summary>
    ''' Copies the selected row into form-level fields. Each value has its own Try, so a null or bad
    ''' value falls back to "", 0 or today without stopping the rest.
    ''' </summary>
    Private Sub grdIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.Click
        Try
            bolOpe = False
            If grdIns.CurrentRowIndex <> -1 Then
                grdIns.Select(grdIns.CurrentRowIndex)
            End If

            Try
                strCveIns = davIns.Item(grdIns.CurrentRowIndex)("aIns").ToString.Trim
            Catch ex As Exception
                strCveIns = ""
            End Try

            Try
                strDesIns = davIns.Item(grdIns.CurrentRowIndex)("aDes").ToString.Trim
            Catch ex As Exception
                strDesIns = ""
            End Try

            Try
                decPre = davIns.Item(grdIns.CurrentRowIndex)("aPre")
            Catch ex As Exception
                decPre = 0
            End Try

            Try
                decCto = davIns.Item(grdIns.CurrentRowIndex)("aCto")
            Catch ex As Exception
                decCto = 0
            End Try

            Try
                datFec = davIns.Item(grdIns.CurrentRowIndex)("aFec")
            Catch ex As Exception
                datFec = Today.Date
            End Try
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Double-clicking deletes the current row right away, with no confirmation: first from the
    ''' view, then from the database through Borrar_Insumo.
    ''' </summary>
    Private Sub grdIns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.DoubleClick
        If davIns.Count > 0 Then
            strCveIns = davIns.Item(grdIns.CurrentRowIndex)("aIns").ToString.Trim
            davIns.Delete(grdIns.CurrentRowIndex)
            Borrar_Insumo()
        End If
    End Sub
    ''' <summary>
    ''' Builds the DELETE from strCveIns, runs it on its own connection, and reloads the whole grid
    ''' so it matches the table.
    ''' </summary>
    Private Sub Borrar_Insumo()
        Try
            strIns = "DELETE PolCotIns WHERE PolCotIns_Ins = " & PreparaStr(strCveIns)
            dapIns.DeleteCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
            strDatos = strIns
            Actualiza_datos()
            Exhibe_Ins()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapIns.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' One step per row, with the maximum set to the row count in intMax, so the bar fills exactly
    ''' as the loop finishes.
    ''' </summary>
    Private Sub Parametros_ProgressBar()
        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub
    ''' <summary>
    ''' Reads one OpeIns record for strCveIns on the caller's open cnnBDOpe, leaving the connection
    ''' open.
    ''' </summary>
    Private Sub Leer_ins()
        Try
            bolExisteIns = False
            ' The defaults are set before the query, so a missing record yields cost 0, today's
            ' date and rate 1, which Asignar_Costo turns into no suggested change.
            strVec = "00000"
            decCto = 0
            datFec = Today.Date
            decTca = 1
            strIns = "SELECT * FROM OpeIns WHERE OpeIns_Cve = " & PreparaStr(strCveIns)
            cmdIns = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            darIns = cmdIns.ExecuteReader
            If darIns.HasRows Then
                If darIns.Read Then
                    Try
                        ' The columns are read by position (4 cost, 7 date, 36 rate), so a change
                        ' in the OpeIns column order changes what is read. Each read falls back on
                        ' its own when the value is null or of another type.
                        decCto = darIns.GetDecimal(4)
                    Catch ex As Exception
                        decCto = 0
                    End Try
                    Try
                        datFec = darIns.GetDateTime(7)
                    Catch ex As Exception
                        datFec = Today.Date
                    End Try
                    Try
                        decTca = darIns.GetDecimal(36)
                    Catch ex As Exception
                        decTca = 1
                    End Try
                    bolExisteIns = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdIns.Dispose()
            dapIns.Dispose()
            ' The reader must be closed before the next row's ExecuteReader on the same
            ' connection, which allows only one open reader at a time.
            If darIns IsNot Nothing Then darIns.Close()
        End Try
    End Sub

End Class
