Imports System.Data.SqlClient

''' <summary>
''' Saldos vencidos de las ventas: por folio, los cargos de vwVtaCdx ya vencidos (aFecVen hasta hoy)
''' menos los abonos, con los datos de vwVta. Se carga una vez y se filtra en memoria por fechas,
''' cliente y asesor, como frmVen_ConsultarFol. Imprime por frmVen_ImpReportes caso 34.
''' </summary>
Public Class frmVen_ConsultarSaldosVencidos
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' cnnBDPolFec serves only Limite_Fechas and cnnBDPol only Exhibe_grid.
    ''' </summary>
    Dim cnnBDPol, cnnBDPolFec As New SqlConnection
    Dim cmdFec As New SqlCommand
    Dim strFec As String
    Dim dapSal As New SqlDataAdapter
    Dim dasSal As New DataSet
    Dim strSal As String
    Dim davSal As New DataView
    ''' <summary>
    ''' Lookup forms are created once with this form and reused by each menu choice; their result
    ''' comes back through modClaveCli and modClaveAse.
    ''' </summary>
    Dim frmConCli As New frmVen_ConsultarClientes
    Dim frmConAse As New frmVen_ConsultarAsesores
    Dim strFiltro, strFilFecha, strFilCli, strFilAse As String
    ''' <summary>
    ''' True while Inicializar_filtros sets the pickers, so dtpFecha_ValueChanged does not filter a
    ''' view that Exhibe_grid is about to replace.
    ''' </summary>
    Dim bLoad As Boolean = True
    Dim datFecha1, datFecha2 As Date
    Dim decSalVen As Decimal
    Dim intI As Integer

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmVen_ConsultarSaldosVencidos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        Me.PicLogo.Image = claExhibeLogo.clase_imgLogo
        bLoad = True
        Inicializar_filtros()
        bLoad = False
        Me.ToolTip1.SetToolTip(grdSal, "Click en columna para ordenar")
        modStrSort = ""
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Indices con separadores: 2 Exhibe todo, 4 Imprimir.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Cursor.Current = Cursors.WaitCursor
                bLoad = True
                Inicializar_filtros()
                bLoad = False
                Cursor.Current = Cursors.Default
            Case 4
                Cursor.Current = Cursors.WaitCursor
                ' Report header text, e.g. "Del D1 al D2   Cli:C1   Ase:A1"; the client and agent
                ' parts appear only when one was picked.
                modFiltros = "Del " & dtpFechaIni.Value.ToShortDateString & " al " & dtpFechaFin.Value.ToShortDateString
                If lblCli.Text <> "" Then
                    modFiltros = modFiltros & "   Cli:" & lblCli.Text
                End If
                If lblAse.Text <> "" Then
                    modFiltros = modFiltros & "   Ase:" & lblAse.Text
                End If
                ' chkRep elige el reporte de televentas (cyrSaldosVenc2).
                If chkRep.Checked = True Then
                    mTip = "1"
                Else
                    mTip = "0"
                End If
                modRep = 34
                Try
                    ' modDataView is handed the view the grid shows, with its current filter and
                    ' sort.
                    modDataView = davSal
                    Dim frmImp As New frmVen_ImpReportes
                    frmImp.ShowDialog()
                    strTipo = "R"
                    strActividad = "Reporte: Saldos Vencidos. " & modFiltros
                    ' Only runs if the report dialog returned without an exception; the empty
                    ' Catch skips the log entry on failure without a message.
                    Registra_seguridad()
                Catch ex As Exception
                End Try
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub grdSal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSal.CurrentCellChanged, grdSal.Click
        If grdSal.CurrentRowIndex <> -1 Then
            grdSal.Select(grdSal.CurrentRowIndex)
        End If
    End Sub

    Private Sub Inicializar_filtros()
        lblCli.Text = ""
        lblAse.Text = ""
        Limite_Fechas()
        Exhibe_grid()
        Procesa_grid()
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            ' Cargo vencido: el de fecha de vencimiento hasta hoy, como el saldo vencido del estado
            ' de cuenta en frmVen_ConsultarFol. Solo folios con saldo vencido mayor que cero.
            strSal = "SELECT vwVta.aFol, vwVta.aFecDoc, vwVta.aCli, vwVta.aNomCli, vwVta.aAge, vwVta.aSub2, " &
                "Cdx.aCar, Cdx.aAbo, Cdx.aCar - Cdx.aAbo AS aSalVen FROM vwVta INNER JOIN " &
                "(SELECT aFol, COALESCE(SUM(CASE WHEN aFecVen <= @Fecha THEN aCar ELSE 0 END), 0) AS aCar, " &
                "COALESCE(SUM(aAbo), 0) AS aAbo FROM vwVtaCdx GROUP BY aFol) AS Cdx ON Cdx.aFol = vwVta.aFol " &
                "WHERE Cdx.aCar - Cdx.aAbo > 0 ORDER BY vwVta.aCli, vwVta.aFol"
            dapSal.SelectCommand = New SqlCommand(strSal, cnnBDPol)
            dapSal.SelectCommand.Parameters.AddWithValue("@Fecha", Format(Today.Date, "yyyyMMdd"))
            dasSal = New DataSet
            dapSal.Fill(dasSal, "grdSal")
            davSal = dasSal.Tables("grdSal").DefaultView
            grdSal.DataSource = davSal
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapSal.Dispose()
            dasSal.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        grdSal.DataSource = davSal
        ' Totals the filtered rows only. A row whose aSalVen cannot be added, such as a null, is
        ' skipped by the empty Catch.
        decSalVen = 0
        For intI = 0 To davSal.Count - 1
            Try
                decSalVen = decSalVen + davSal.Item(intI).Item("aSalVen")
            Catch ex As Exception
            End Try
        Next
        lblReg.Text = davSal.Count.ToString
        lblSalVen.Text = Format(decSalVen, "#,##0.00")
        If davSal.Count > 0 Then
            grdSal.Select(0)
        End If
    End Sub

    Private Sub Ejecuta_Proceso()
        ' Las fechas van como literales #MM/dd/yyyy#, que el filtro lee igual en cualquier cultura.
        strFilFecha = "(aFecDoc >= " & FechaFiltro(dtpFechaIni.Value) & " AND aFecDoc < " & FechaFiltro(dtpFechaFin.Value.AddDays(1)) & ")"
        ' Both parts are always built but only appended when a key was picked; with an empty label
        ' PreparaStr gives NULL and the part is left out.
        strFilCli = "(aCli = " & PreparaStr(lblCli.Text) & ")"
        strFilAse = "(aAge = " & PreparaStr(lblAse.Text) & ")"
        strFiltro = strFilFecha
        If lblCli.Text <> "" Then
            strFiltro = strFiltro & " AND " & strFilCli
        End If
        If lblAse.Text <> "" Then
            strFiltro = strFiltro & " AND " & strFilAse
        End If
        davSal.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub

    Private Function FechaFiltro(ByVal datFecha As Date) As String
        ' Month first, then day and year with slashes, whatever the user's culture; .Date drops
        ' the time so the bound falls at midnight.
        Return "#" & datFecha.Date.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#"
    End Function

    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function

    ''' <summary>
    ''' Los selectores toman la primera y la última fecha de venta; sin ventas, hoy.
    ''' </summary>
    Private Sub Limite_Fechas()
        Try
            cnnBDPolFec.ConnectionString = modstrcnnBDPol
            cnnBDPolFec.Open()
            strFec = "SELECT MIN(PolVta_FecVta) FROM PolVta"
            cmdFec = New SqlCommand(strFec, cnnBDPolFec)
            Try
                ' On an empty PolVta MIN returns NULL; converting it to Date throws and the Catch
                ' puts today instead.
                datFecha1 = cmdFec.ExecuteScalar
            Catch ex As Exception
                datFecha1 = Today
            End Try
            strFec = "SELECT MAX(PolVta_FecVta) FROM PolVta"
            cmdFec = New SqlCommand(strFec, cnnBDPolFec)
            Try
                datFecha2 = cmdFec.ExecuteScalar
            Catch ex As Exception
                datFecha2 = Today
            End Try
            ' Set only after both queries; if the connection fails the outer Catch leaves the
            ' pickers as they were.
            Me.dtpFechaIni.Value = datFecha1.Date
            Me.dtpFechaFin.Value = datFecha2.Date
        Catch ex As Exception
        Finally
            cnnBDPolFec.Close()
            cnnBDPolFec.Dispose()
        End Try
    End Sub

    Private Sub dtpFecha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged, dtpFechaFin.ValueChanged
        If bLoad = False Then
            ' Filters the loaded view in memory; it does not query the database again.
            Procesa_grid()
        End If
    End Sub

    Private Sub ConsultarClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarClientesToolStripMenuItem.Click
        frmConCli.ShowDialog()
        ' An empty key means the lookup closed without a pick, so the current client filter and
        ' grid stay as they were.
        If modClaveCli <> "" Then
            lblCli.Text = modClaveCli
            Procesa_grid()
        End If
    End Sub

    Private Sub ConsultarAgentesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarAgentesToolStripMenuItem.Click
        frmConAse.ShowDialog()
        ' Same rule as the client lookup: no pick, no change to the agent filter.
        If modClaveAse <> "" Then
            lblAse.Text = modClaveAse
            Procesa_grid()
        End If
    End Sub
End Class
