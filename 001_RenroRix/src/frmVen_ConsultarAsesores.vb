' Lists the rows of the vwAse view in a grid, narrows them by a name prefix, and either returns
' the chosen row's aCve through modClaveAse or prints reports. On load and on the refresh button,
' Inicializar_filtros clears the name box, bounds both date pickers to the oldest and newest
' PolVta sale dates, reloads the grid and reapplies the filter. When mCms is "1", printing reads
' the selected row's key and name, computes totals in Calcular_SalAnt, loads the period's vwCms
' rows in Carga_Cdx and hands that view to frmImp; otherwise it prints the asesor view itself.
' Results travel through shared module variables (modRep, modDataView, mSalAnt and others), so
' they must all be set before the report dialog opens. Each value placed into SQL text goes
' through PreparaStr.
Imports System.Data.SqlClient

Public Class frmVen_ConsultarAsesores
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New RenroRix.claseExhibeLogo
    ''' <summary>
    ''' Every connection uses modstrcnnBDPol and is opened, used and disposed inside a single
    ''' method.
    ''' </summary>
    Dim cnnBDPol, cnnBDPolFec, cnnBDCdx, cnnBDSum As New SqlConnection
    Dim cmdFec As New SqlCommand
    Dim strFec As String
    Dim dapAse As New SqlDataAdapter
    Dim dasAse As New DataSet
    Dim cmdAse As New SqlCommand
    Dim strAse As String
    ''' <summary>
    ''' Replaced in Exhibe_grid by the loaded table's DefaultView; the grid binding, the name
    ''' filter, row selection and the asesor report all work on this one view.
    ''' </summary>
    Dim davAse As New DataView
    Dim datAse As New DataTable
    Dim cmdSum As New SqlCommand
    Dim strSum As String
    ''' <summary>
    ''' Holds the vwCms rows for the commission report, which reach frmImp through modDataView.
    ''' </summary>
    Dim davCdx2 As New DataView
    Dim dapCdx2 As New SqlDataAdapter
    Dim dasCdx2 As New DataSet
    Dim datCdx2 As New DataTable
    Dim strCdx2 As String
    Dim cmdCdx2 As New SqlCommand
    Dim darCdx2 As SqlDataReader
    Dim frmImp As New RenroRix.frmVen_ImpReportes
    Dim claRegSeg As New RenroRix.claseRegistraSeguridad
    Dim strFiltro As String
    Dim strFilNombre As String
    Dim strCveAse, strNomAse As String
    Dim strFecha1 As String
    Dim strFecha2 As String
    Dim strFilFecha As String
    Dim bLoad As Boolean = True
    ''' <summary>
    ''' Earliest and latest PolVta_FecVta, or today if a query fails; Calcular_SalAnt uses datFecha1
    ''' as the start of the prior-balance range.
    ''' </summary>
    Dim datFecha1 As Date
    Dim datFecha2 As Date
    Dim strFec1 As String
    Dim strFec2 As String
    ''' <summary>
    ''' Commission and payment totals before the chosen start date, whose difference becomes
    ''' mSalAnt.
    ''' </summary>
    Dim decCar, decAbo As Decimal
    Dim decDsc, decVta, decVtaNet As Decimal
    Dim intNum As Integer
#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#End Region

    Private Sub frmVen_ConsultarAsesores_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        Me.PicLogo.Image = claExhibeLogo.clase_imgLogo
        ' Cleared first so a caller sees an empty key if the form closes without a selection.
        modClaveAse = ""
        bLoad = True
        Inicializar_filtros()
        bLoad = False
        Exhibe_grid()
        Tool_tips()
        modStrSort = ""
        Me.txtNombre.Focus()
        ' Only toolbar button 4 (select and close) is disabled; a double-click on the grid still
        ' calls Asigna_campos.
        If modStaRep = 1 Then
            tbaPrincipal.Buttons(4).Enabled = False
        End If
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Button index 2 refreshes, 4 selects and closes, 6 prints; any other index does nothing.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Inicializar_filtros()
                Procesa_grid()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Case 4
                Try
                    ' With no current row Asigna_campos throws, the exception is swallowed, and
                    ' Close is skipped, so the form stays open.
                    Asigna_campos()
                    Me.Close()
                Catch ex As Exception
                End Try
            Case 6
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                If mCms = "1" Then
                    modTit = "Del " & dtpFechaIni.Value.ToShortDateString & " al " & dtpFechaFin.Value.ToShortDateString
                    ' chkCms with chkCms2 gives report 35; chkCms alone gives 32 regardless of
                    ' chkRep; otherwise chkRep gives 29 and neither gives 21.
                    If chkCms.Checked Then
                        If chkCms2.Checked = False Then
                            modRep = 32
                        Else
                            modRep = 35
                        End If
                    ElseIf chkRep.Checked = True Then
                        modRep = 29
                    Else
                        modRep = 21
                    End If
                    If chkTotMes.Checked = False Then
                        mTip = "0"
                    Else
                        mTip = "1"
                    End If
                    Try
                        ' With no current row the index is -1 and the lookup throws, so the key
                        ' falls back to empty, which PreparaStr later turns into an unquoted NULL
                        ' in the queries.
                        strCveAse = davAse.Item(grdAse.CurrentRowIndex).Item("aCve").ToString.Trim()
                    Catch ex As Exception
                        strCveAse = ""
                    End Try
                    Try
                        strNomAse = davAse.Item(grdAse.CurrentRowIndex).Item("aNol").ToString.Trim()
                    Catch ex As Exception
                        strNomAse = ""
                    End Try
                    Try
                        ' Calcular_SalAnt must run first because it fills the module totals the
                        ' report reads; it overwrites strFecha1, strFecha2 and strFilFecha, which
                        ' Carga_Cdx rebuilds from the pickers. If either throws, no dialog opens
                        ' and nothing is logged.
                        Calcular_SalAnt()
                        Carga_Cdx()
                        modDataView = davCdx2
                        frmImp.ShowDialog()
                        ' The activity is recorded only after the report dialog returns.
                        strTipo = "R"
                        strActividad = "Reporte: Comisiones.  Asesor " & strCveAse & " " & strNomAse
                        Registra_seguridad()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    Try
                        ' Prints the asesor view as currently filtered; modStrFiltro carries the
                        ' same filter text.
                        modRep = 9
                        modDataView = davAse
                        frmImp.ShowDialog()
                        strTipo = "R"
                        strActividad = "Reporte: Asesores."
                        Registra_seguridad()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Select
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        ' Each keystroke only reapplies a RowFilter in memory; the database is not queried again.
        Procesa_grid()
    End Sub

    ''' <summary>
    ''' Also handles CurrentCellChanged so keyboard movement highlights the whole row, not just the
    ''' cell.
    ''' </summary>
    Private Sub grdAse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAse.CurrentCellChanged, grdAse.Click
        If grdAse.CurrentRowIndex <> -1 Then
            grdAse.Select(grdAse.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdAse_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAse.DoubleClick
        If grdAse.CurrentRowIndex <> -1 Then
            Asigna_campos()
            Me.Close()
        End If
    End Sub
    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        grdAse.DataSource = davAse
        lblReg.Text = davAse.Count.ToString
        If grdAse.CurrentRowIndex <> -1 Then
            grdAse.Select(0)
        End If
    End Sub
    Private Sub Ejecuta_Proceso()
        ' A prefix match: typing O'Br gives (aNol LIKE 'O''Br*'), the quote doubled by PreparaStr.
        ' Empty text leaves the filter empty, which shows every row.
        strFilNombre = "(aNol LIKE " & PreparaStr(txtNombre.Text & "*") & ")"
        strFiltro = ""
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        End If
        davAse.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub
    Private Sub Inactivar_campos()
        grdAse.Enabled = False
        tbaPrincipal.Buttons(2).Enabled = False
        tbaPrincipal.Buttons(4).Enabled = False
    End Sub
    Private Sub Asigna_campos()
        ' The grid row index is used directly as the index into davAse, the view the grid is bound
        ' to; an index of -1 throws.
        modClaveAse = davAse.Item(grdAse.CurrentRowIndex).Item("aCve").ToString.Trim()
    End Sub
    Private Sub Tool_tips()
        Me.ToolTip1.SetToolTip(grdAse, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub
    Private Sub Exhibe_grid()
        ' Fills a fresh DataSet with every vwAse row; on failure a message box appears and davAse
        ' keeps its previous rows, so the count below reflects whatever view remains.
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strAse = "SELECT * FROM vwAse "
            dapAse.SelectCommand = New SqlClient.SqlCommand(strAse, cnnBDPol)
            dasAse = New DataSet
            dapAse.Fill(dasAse, "grdAse")
            datAse = dasAse.Tables("grdAse")
            If Not dasAse Is Nothing Then
                davAse = New DataView()
                davAse = dasAse.Tables("grdAse").DefaultView
                grdAse.DataSource = davAse
                If grdAse.CurrentRowIndex <> -1 Then
                    grdAse.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapAse.Dispose()
            dasAse.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        lblReg.Text = davAse.Count.ToString
    End Sub
    Private Sub Carga_Cdx()
        ' Days are written as eight digits, year then month then day, so the text comparison on
        ' aFec follows calendar order, both ends inclusive.
        strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd").ToString
        strFecha2 = Format(dtpFechaFin.Value.Date, "yyyyMMdd").ToString
        strFilFecha = "(aFec >= " & PreparaStr(strFecha1) & " AND aFec <= " & PreparaStr(strFecha2) & ")"
        Try
            cnnBDCdx.ConnectionString = modstrcnnBDPol
            cnnBDCdx.Open()
            ' Only chkCms checked with chkCms2 unchecked adds the aTip = '0' condition; the other
            ' two branches build the same query.
            If chkCms.Checked Then
                If chkCms2.Checked Then
                    strCdx2 = "SELECT * FROM vwCms WHERE aAge = " & PreparaStr(strCveAse) & " AND " & strFilFecha & " ORDER BY aFec"
                Else
                    strCdx2 = "SELECT * FROM vwCms WHERE aAge = " & PreparaStr(strCveAse) & " AND " & strFilFecha & " AND aTip = " & PreparaStr("0") & " ORDER BY aFec"
                End If
            Else
                strCdx2 = "SELECT * FROM vwCms WHERE aAge = " & PreparaStr(strCveAse) & " AND " & strFilFecha & " ORDER BY aFec"
            End If
            dapCdx2.SelectCommand = New SqlClient.SqlCommand(strCdx2, cnnBDCdx)
            dasCdx2 = New DataSet
            dapCdx2.Fill(dasCdx2, "tblCdx2")
            datCdx2 = dasCdx2.Tables("tblCdx2")
            If Not dasCdx2 Is Nothing Then
                davCdx2 = New DataView()
                davCdx2 = dasCdx2.Tables("tblCdx2").DefaultView
            End If
        Catch ex As Exception
            ' Rethrown so the print handler shows the message; Finally still releases the adapter
            ' and connection.
            Throw
        Finally
            dapCdx2.Dispose()
            dasCdx2.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub
    Private Sub Inicializar_filtros()
        Me.txtNombre.Text = ""
        Limite_Fechas()
        Exhibe_grid()
        Procesa_grid()
    End Sub
    Private Function PreparaStr(ByVal strValor As String) As String
        ' Blank input becomes an unquoted NULL. Otherwise quotes are doubled before trimming, so "
        ' ab'c " becomes 'ab''c'.
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function
    Private Sub Limite_Fechas()
        Try
            cnnBDPolFec.ConnectionString = modstrcnnBDPol
            cnnBDPolFec.Open()
            strFec = "SELECT MIN(PolVta_FecVta) FROM PolVta"
            cmdFec = New SqlClient.SqlCommand(strFec, cnnBDPolFec)
            ' Any failure, including a NULL result from an empty table that cannot convert to
            ' Date, falls back to today.
            Try
                datFecha1 = cmdFec.ExecuteScalar
            Catch ex As Exception
                datFecha1 = Today
            End Try
            strFec = "SELECT MAX(PolVta_FecVta) FROM PolVta"
            cmdFec = New SqlClient.SqlCommand(strFec, cnnBDPolFec)
            Try
                datFecha2 = cmdFec.ExecuteScalar
            Catch ex As Exception
                datFecha2 = Today
            End Try
            ' An error while setting these limits is swallowed by the outer Catch, leaving the
            ' pickers as they were.
            Me.dtpFechaIni.MinDate = datFecha1
            Me.dtpFechaIni.MaxDate = datFecha2
            Me.dtpFechaFin.MinDate = datFecha1
            Me.dtpFechaFin.MaxDate = datFecha2
            ' Start goes to the oldest sale and end to the newest, so the default range spans all
            ' recorded sales.
            Me.dtpFechaIni.Text = datFecha1.ToShortDateString
            Me.dtpFechaFin.Text = datFecha2.ToShortDateString
        Catch ex As Exception
        Finally
            cnnBDPolFec.Close()
            cnnBDPolFec.Dispose()
        End Try
    End Sub
    Private Sub Calcular_SalAnt()
        cnnBDSum.ConnectionString = modstrcnnBDPol
        cnnBDSum.Open()
        ' A period starting at the oldest sale has nothing before it, so the prior balance is zero
        ' and no queries run.
        If datFecha1 = Me.dtpFechaIni.Value.Date Then
            mSalAnt = 0
        Else
            strFecha1 = Format(datFecha1.Date, "yyyyMMdd").ToString
            ' The prior range ends the day before the chosen start so it does not overlap the
            ' report period.
            strFecha2 = Format(Me.dtpFechaIni.Value.AddDays(-1), "yyyyMMdd").ToString
            strFilFecha = "(aFec >= " & PreparaStr(strFecha1) & " AND aFec <= " & PreparaStr(strFecha2) & ")"
            strSum = "SELECT SUM(aCmsDls) FROM vwCms WHERE aAge = " & PreparaStr(strCveAse) & " AND " & strFilFecha
            cmdSum = New SqlClient.SqlCommand(strSum, cnnBDSum)
            Try
                ' A NULL sum when no rows match cannot convert to Decimal, so the catch turns it
                ' into 0.
                decCar = cmdSum.ExecuteScalar
            Catch ex As Exception
                decCar = 0
            End Try
            strSum = "SELECT SUM(aPagDls) FROM vwCms WHERE aAge = " & PreparaStr(strCveAse) & " AND " & strFilFecha
            cmdSum = New SqlClient.SqlCommand(strSum, cnnBDSum)
            Try
                decAbo = cmdSum.ExecuteScalar
            Catch ex As Exception
                decAbo = 0
            End Try
            ' For example commissions of 500 and payments of 320 before the period leave mSalAnt
            ' at 180.
            mSalAnt = decCar - decAbo
        End If
        strFecha1 = Format(Me.dtpFechaIni.Value.Date, "yyyyMMdd").ToString
        strFecha2 = Format(Me.dtpFechaFin.Value.Date, "yyyyMMdd").ToString
        strFilFecha = "(aFec >= " & PreparaStr(strFecha1) & " AND aFec <= " & PreparaStr(strFecha2) & ")"
        strSum = "SELECT SUM(aVtaDls) FROM vwCms WHERE aAge = " & PreparaStr(strCveAse) & " AND " & strFilFecha
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDSum)
        Try
            decVtaNet = cmdSum.ExecuteScalar
        Catch ex As Exception
            decVtaNet = 0
        End Try
        strSum = "SELECT SUM(aVta) FROM vwCms WHERE aAge = " & PreparaStr(strCveAse) & " AND " & strFilFecha
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDSum)
        Try
            decVta = cmdSum.ExecuteScalar
        Catch ex As Exception
            decVta = 0
        End Try
        ' Discount is gross aVta minus net aVtaDls; with decVta 1000 and decVtaNet 850, mDscTot is
        ' 150 and mPdscTot 15. The decVta > 0 guard avoids dividing by zero.
        mDscTot = decVta - decVtaNet
        If decVta > 0 Then
            mPdscTot = (mDscTot / decVta) * 100
        Else
            mPdscTot = 0
        End If
        cnnBDSum.Close()
        cnnBDSum.Dispose()
    End Sub
End Class
