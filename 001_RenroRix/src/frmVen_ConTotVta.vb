' Shows yearly sales totals from the vwVtaTotAno view in a grid and opens reports built on them.
' On load the form fills a dataset and sorts its view by year. It then adds to each row a monthly
' average (aPrm) and a year text (aAnoS). Toolbar buttons pass that same sorted view to a shared
' report dialog through the module-level modDataView and modRep values, then record the activity.
' A second dataset (tabFol2) has its own loader, Cargar_Folio, which must run before Carga_Vista
' applies line discounts and totals them. Each data routine opens, uses and disposes its own
' connection, and most per-value reads fall back to defaults instead of failing.
Imports System.Data.SqlClient
Public Class frmVen_ConTotVta
    Inherits System.Windows.Forms.Form

#Region "Variables"
    Dim claExhibeLogo As New claseExhibeLogo
    'Conexión con la base de datos
    Dim cnnBDOpe As New SqlConnection
    Dim cnnBDPol As New SqlConnection
    Dim cnnBDPol2 As New SqlConnection
    Dim cnnBDFol As New SqlConnection
    Dim cnnBDFol2 As New SqlConnection
    Dim cnnBDOpeCdxIns As New SqlConnection
    Dim cnnBDOpeCdx As New SqlConnection
    Dim cnnBDOpeGpo As New SqlConnection
    Dim cnnBDOpeSel As New SqlConnection
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    'Para el grid de folios
    Dim dapFol As New SqlDataAdapter
    Dim dasFol As New DataSet
    Dim cmdFol As New SqlCommand
    Dim strFol As String
    ''' <summary>
    ''' Default view of tabFol, bound to grdFol, sorted by aAno on load and handed to the report
    ''' dialog as modDataView.
    ''' </summary>
    Dim davFol As New DataView
    Dim datFol As New DataTable
    Dim dapFol2 As New SqlDataAdapter
    Dim dasFol2 As New DataSet
    Dim cmdFol2 As New SqlCommand
    Dim strFol2 As String
    Dim davFol2 As New DataView
    Dim datFol2 As New DataTable
    'Para los grupos
    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim dapSel As New SqlDataAdapter
    Dim cmdSel As New SqlCommand
    Dim darSel As SqlDataReader
    Dim dasSel As New DataSet
    Dim strSel As String
    Dim dapCdxIns As New SqlDataAdapter
    Dim dasCdxIns As New DataSet
    Dim cmdCdxIns As New SqlCommand
    Dim strCdxIns As String
    Dim davCdxIns As New DataView
    Dim datCdxIns As New DataTable
    ''' <summary>
    ''' One dialog instance is reused for every report, so modRep and modDataView must be set before
    ''' each ShowDialog.
    ''' </summary>
    Dim frmImp As New frmVen_ImpReportes
    'Clase de registro de seguridad
    Dim claRegSeg As New claseRegistraSeguridad
    Dim Respuesta As Object
    Dim dr1 As DataRow
    Dim dr2 As DataRow
    'Booleana para saber si existe un folio 
    Dim bolExisteFol As Boolean
    Dim BolExisteBas As Boolean
    Dim bolExisteGpo As Boolean
    Dim bolExisteSel As Boolean
    Dim intI As Integer
    Dim intJ As Integer
    Dim intReg As Integer
    ''' <summary>
    ''' Row index that Exhibe_grid reselects after a reload; Load sets it to 0.
    ''' </summary>
    Dim intCRI As Integer
    ''' <summary>
    ''' True only while Load runs Inicializar_filtros.
    ''' </summary>
    Dim bLoad As Boolean = True
    Dim decCan As Decimal
    'Totales de impuesto
    Dim decImp As Decimal
    Dim decExt As Decimal
    Dim decPdsc As Decimal
    Dim decDif As Decimal
    ''' <summary>
    ''' Running total of extended amounts, built by Carga_Vista.
    ''' </summary>
    Dim decSub As Decimal
    Dim decVta As Decimal
    Dim decTca As Decimal
    Dim strGpoDes As String
    Dim strSelDes As String
    Dim strNomImg As String
    Dim strCveFol As String
    Dim strSta As String
    Dim strI As String
    '*Variables para filtros
    Dim strFiltro As String
    Dim strFilTip As String
    Dim strFilGpo As String
    Dim strFilSel As String
    Dim strMsg As String
    Dim strNomCli As String
    Dim strCveCli As String
    Dim strNomCom As String
    Dim strDesc As String
    Dim strCveAge As String
    Dim strNomAge As String
    Dim strFolio As String
    Dim strFilAno As String
    Dim strAno As String
    Dim datFec As Date
    Dim fs As System.IO.FileStream
    Dim br As System.IO.BinaryReader
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmVen_ConTotVta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Exhibir logo
        claExhibeLogo.clase_ExhibeLogo()
        Me.PicLogo.Image = claExhibeLogo.clase_imgLogo

        modClaveFol = ""
        bLoad = True
        Inicializar_filtros()
        bLoad = False
        intCRI = 0
        ' Must come before the sort and Cargar_Vista, because it replaces dasFol and davFol with
        ' new objects.
        Exhibe_grid()
        ' Sorting by year orders the grid and also the rows the reports receive.
        davFol.Sort = "aAno"
        Cargar_Vista()
        Tool_tips()
        'Inicializa variables de ordenamiento
        modStrSort = ""
        strGpoDes = ""
        strSelDes = ""
        'Inicializamos variable para modo solo lectura
        If modStaRep = 1 Then
            ' In read-only mode the print button is disabled; button 6 stays enabled.
            Me.tbaPrincipal.Buttons(4).Enabled = False
        End If
    End Sub

#Region " Eventos botones de la barra de botones "
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Positions in the button collection, not names, pick the action: 2 resets filters, 4
        ' prints, 6 draws the chart.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Cursor.Current = Cursors.WaitCursor
                Inicializar_filtros()
                Cursor.Current = Cursors.Default
            Case 4
                'Impresión del reporte de ventas anuales
                Cursor.Current = Cursors.WaitCursor
                ' modRep tells the shared dialog which report to build from modDataView.
                modRep = 24
                Try
                    modDataView = davFol
                    frmImp.ShowDialog()
                    strTipo = "R"
                    strActividad = "Reporte: Ventas anuales por grupo "
                    ' The activity is recorded only after the dialog closes without an exception.
                    ' On a failure the error is shown to the user and nothing is recorded.
                    Registra_seguridad()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Cursor.Current = Cursors.Default
            Case 6
                'Gráfica de ventas
                Cursor.Current = Cursors.WaitCursor
                Try
                    ' The checkbox picks the chart report, 30 when checked and 25 otherwise;
                    ' recording follows the same rule as button 4.
                    If chkPrm.Checked Then
                        modRep = 30
                    Else
                        modRep = 25
                    End If
                    modDataView = davFol
                    frmImp.ShowDialog()
                    strTipo = "R"
                    strActividad = "Reporte: Gráfica de ventas totales - Barras"
                    Registra_seguridad()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Cursor.Current = Cursors.Default
        End Select
    End Sub
#End Region

#Region " Procedimientos "
    ''' <summary>
    ''' Adds a year string and a monthly average to every row of tabFol after Exhibe_grid has filled
    ''' it. The loop count comes from the view, but rows are read from the table by position, so the
    ''' sort order does not change which rows are updated. A row that fails at any step is skipped
    ''' silently.
    ''' </summary>
    Private Sub Cargar_Vista()
        If davFol.Count > 0 Then
            For intI = 0 To davFol.Count - 1
                Try
                    dr1 = dasFol.Tables("tabFol").Rows(intI)
                    Try
                        Try
                            decImp = CDec(dr1("aVta"))
                        Catch ex As Exception
                            decImp = 0
                        End Try
                        Try
                            strAno = dr1("aAno").ToString()
                        Catch ex As Exception
                            strAno = "1900"
                        End Try
                        'El año en curso se promedia entre los meses transcurridos
                        If strAno = Today.Year.ToString() Then
                            ' Month(Today.Date) is 1 to 12, so the divisor is never zero; in
                            ' April, a current-year total of 60000 gives 15000.
                            decImp = decImp / Month(Today.Date)
                        Else
                            ' Past years, and rows whose year could not be read (taken as 1900),
                            ' average over 12: 120000 gives 10000.
                            decImp = decImp / 12
                        End If
                        dr1("aAnoS") = strAno
                        dr1("aPrm") = decImp
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies the grid's current row from davFol into form variables. Each read has its own
    ''' fallback (empty text, today's date or zero), so a missing column or null value affects only
    ''' that variable.
    ''' </summary>
    Private Sub Asignar_Registro()
        Try
            strFolio = CStr(davFol(grdFol.CurrentRowIndex)("aFol"))
        Catch ex As Exception
            strFolio = ""
        End Try
        Try
            datFec = CDate(davFol(grdFol.CurrentRowIndex)("aFec"))
        Catch ex As Exception
            datFec = Today
        End Try
        Try
            strCveCli = CStr(davFol(grdFol.CurrentRowIndex)("aCli"))
        Catch ex As Exception
            strCveCli = ""
        End Try
        Try
            strNomCli = CStr(davFol(grdFol.CurrentRowIndex)("aNomCli"))
        Catch ex As Exception
            strNomCli = ""
        End Try
        Try
            strNomCom = CStr(davFol(grdFol.CurrentRowIndex)("aNomCom"))
        Catch ex As Exception
            strNomCom = ""
        End Try
        Try
            strCveAge = CStr(davFol(grdFol.CurrentRowIndex)("aAge"))
        Catch ex As Exception
            strCveAge = ""
        End Try
        Try
            strNomAge = CStr(davFol(grdFol.CurrentRowIndex)("aNomAge"))
        Catch ex As Exception
            strNomAge = ""
        End Try
        Try
            decVta = CDec(davFol(grdFol.CurrentRowIndex)("aSub2"))
        Catch ex As Exception
            decVta = 0
        End Try
        Try
            strDesc = CStr(davFol(grdFol.CurrentRowIndex)("aDes"))
        Catch ex As Exception
            strDesc = ""
        End Try
    End Sub

    ''' <summary>
    ''' Runs whatever SQL statement strDatos holds as a non-query on the modstrcnnBDPol database, so
    ''' the caller must set strDatos first. Errors are shown in a message box and not rethrown, so
    ''' the caller cannot tell success from failure.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Handles both clicks and current-cell changes, so the whole row is highlighted however the
    ''' row changes; -1 means no current row.
    ''' </summary>
    Private Sub grdFol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdFol.CurrentCellChanged, grdFol.Click
        If grdFol.CurrentRowIndex <> -1 Then
            grdFol.Select(grdFol.CurrentRowIndex)
        End If
    End Sub

    Private Sub Inactivar_campos()
        grdFol.Enabled = False
        tbaPrincipal.Buttons(2).Enabled = False
        tbaPrincipal.Buttons(4).Enabled = False
    End Sub

    ''' <summary>
    ''' Copies the current row's folio into the module-level modClaveFol. The aFol and aNomCli reads
    ''' are outside any Try, so a bad row index raises to the caller, while null values become empty
    ''' strings.
    ''' </summary>
    Private Sub Asigna_campos()
        modClaveFol = davFol(grdFol.CurrentRowIndex)("aFol").ToString().Trim()
        strNomCli = davFol(grdFol.CurrentRowIndex)("aNomCli").ToString().Trim()
        Try
            decVta = CDec(davFol(grdFol.CurrentRowIndex)("aSub2"))
        Catch ex As Exception
            decVta = 0
        End Try
        strNomCli = davFol(grdFol.CurrentRowIndex)("aNomCli").ToString().Trim()
    End Sub

    ''' <summary>
    ''' The body is empty, so the load-time call and toolbar button 2 leave the grid unchanged.
    ''' </summary>
    Private Sub Inicializar_filtros()
    End Sub

    ''' <summary>
    ''' Applies each line's percent discount to its unit price and extends it by quantity, after
    ''' Cargar_Folio has filled tabFol2. decSub is reset only when rows exist, so an empty view
    ''' leaves the previous total. The discounted price overwrites aImp, so a second run on the same
    ''' rows discounts again.
    ''' </summary>
    Private Sub Carga_Vista()
        If davFol2.Count > 0 Then
            decSub = 0
            For intI = 0 To davFol2.Count - 1
                Try
                    dr1 = dasFol2.Tables("tabFol2").Rows(intI)
                    Try
                        Try
                            decPdsc = CDec(dr1("aPdsc"))
                        Catch ex As Exception
                            decPdsc = 0
                        End Try
                        Try
                            decCan = CDec(dr1("aCan"))
                        Catch ex As Exception
                            decCan = 0
                        End Try
                        Try
                            decImp = CDec(dr1("aImp"))
                        Catch ex As Exception
                            decImp = 0
                        End Try
                        'Calculo de descuento e importe
                        decImp = Math.Round(decImp * (1 - decPdsc / 100), 2)
                        dr1("aImp") = decImp
                        decExt = Math.Round(decCan * decImp, 2)
                        dr1("aExt") = decExt
                        decSub = decSub + decExt
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reloads every row of vwVtaTotAno into a new tabFol, rebinds the grid to its default view and
    ''' shows the row count in lblReg. Errors are shown in a message box and not rethrown.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            dasFol.Clear()
            cnnBDOpe.ConnectionString = modstrcnnBDPol
            cnnBDOpe.Open()
            strFol = "SELECT * FROM vwVtaTotAno "
            dapFol.SelectCommand = New SqlCommand(strFol, cnnBDOpe)
            dasFol = New DataSet
            dapFol.Fill(dasFol, "tabFol")
            datFol = dasFol.Tables("tabFol")
            If Not dasFol Is Nothing Then
                davFol = New DataView
                davFol = dasFol.Tables("tabFol").DefaultView
                grdFol.DataSource = davFol
                ' The saved row intCRI is restored only when the freshly bound grid has a current
                ' row, so an empty result leaves no selection.
                If grdFol.CurrentRowIndex <> -1 Then
                    grdFol.CurrentRowIndex = intCRI
                    grdFol.Select(intCRI)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapFol.Dispose()
            dasFol.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        ' Outside the Try, so a count is shown even after a failed load.
        lblReg.Text = davFol.Count.ToString()
    End Sub

    ''' <summary>
    ''' Fills tabFol2 with the query in strFol2, which the caller must set first, and points davFol2
    ''' at its default view.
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
            ' On failure davFol2 becomes a new view with no table, replacing the old rows.
            davFol2 = New DataView
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapFol2.Dispose()
            dasFol2.Dispose()
            cnnBDFol2.Close()
            cnnBDFol2.Dispose()
        End Try
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdFol, "Doble click en registro para insertar" & vbCr & "Click en columna para ordenar")
    End Sub
#End Region

#Region " Funciones"
    ''' <summary>
    ''' Prepares a value for direct insertion into SQL text. Blank or whitespace input gives the
    ''' unquoted keyword NULL. Otherwise single quotes are doubled and the trimmed value is quoted:
    ''' " O'Neil " becomes 'O''Neil'. A Nothing argument fails at Trim.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim() = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim() & "'"
    End Function
#End Region
End Class
