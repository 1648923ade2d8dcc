''' <summary>
''' Shows annual sales by group, read from the view vwVtaGpoAno, in a grid. The user can narrow the
''' grid by a group-key prefix and an exact year, then print either the filtered list or a
''' monthly-average report for one group. On load, Exhibe_grid fills dasFol, the view is sorted by
''' group and year, and Cargar_Vista writes each row's monthly average into it. Typing in txtGpo or
''' txtAno rebuilds the DataView RowFilter through Ejecuta_Proceso, and a three-character key is
''' checked against OpeGpo by Leer_Gpo, which unlocks the average report. Reports receive davFol
''' through the shared modDataView, and each one that returns without error is logged through
''' Registra_seguridad.
''' </summary>
Public Class frmVen_ConGpoVta
    Inherits System.Windows.Forms.Form

#Region " Declara constantes y variables generales"

    Dim claExhibeLogo As New claseExhibeLogo      'Declara clase que exhibe logo

    Dim cnnBDOpe As New SqlClient.SqlConnection  'Declara conexion a bd de Operaciones maestros
    Dim cnnBDPol As New SqlClient.SqlConnection  'Declara conexion a bd de Políticas
    Dim cnnBDPol2 As New SqlClient.SqlConnection  'Declara conexion a bd de Políticas
    Dim cnnBDFol As New SqlClient.SqlConnection  'Declara conexion a bd de Operaciones folios para datagrid
    Dim cnnBDFol2 As New SqlClient.SqlConnection  'Declara conexion a bd de Operaciones folios para datagrid
    Dim cnnBDOpeCdxIns As New SqlClient.SqlConnection  'Declara conexion a bd de Operaciones maestros para carga de productos
    Dim cnnBDOpeCdx As New SqlClient.SqlConnection  'Declara conexion a bd de Operaciones maestros para grid de productos
    Dim cnnBDOpeGpo As New SqlClient.SqlConnection  'Declara conexion a bd de Operaciones maestros grupos
    Dim cnnBDOpeSel As New SqlClient.SqlConnection  'Declara conexion a bd de Operaciones maestros selecciones

    Dim strDatos As String
    Dim cmdDatos As New SqlClient.SqlCommand        'Declara comando para llenar tablas

    ''' <summary>
    ''' Objects behind the main grid: Exhibe_grid replaces davFol with the DefaultView of table
    ''' tabFol, and its RowFilter and Sort decide what the grid shows and what the reports receive.
    ''' </summary>
    Dim dapFol As New SqlClient.SqlDataAdapter
    Dim dasFol As New DataSet
    Dim cmdFol As New SqlClient.SqlCommand
    Dim strFol As String
    Dim davFol As New DataView
    Dim datFol As New DataTable

    ''' <summary>
    ''' Second set of data objects: Cargar_Folio fills it from the query in strFol2, and Carga_Vista
    ''' prices its lines.
    ''' </summary>
    Dim dapFol2 As New SqlClient.SqlDataAdapter
    Dim dasFol2 As New DataSet
    Dim cmdFol2 As New SqlClient.SqlCommand
    Dim strFol2 As String
    Dim davFol2 As New DataView
    Dim datFol2 As New DataTable

    ''' <summary>
    ''' Objects used by Leer_Gpo for the single-row lookup of a group key in OpeGpo.
    ''' </summary>
    Dim dapGpo As New SqlClient.SqlDataAdapter
    Dim cmdGpo As New SqlClient.SqlCommand
    Dim darGpo As SqlClient.SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim dapSel As New SqlClient.SqlDataAdapter
    Dim cmdSel As New SqlClient.SqlCommand
    Dim darSel As SqlClient.SqlDataReader
    Dim dasSel As New DataSet
    Dim strSel As String

    Dim dapCdxIns As New SqlClient.SqlDataAdapter
    Dim dasCdxIns As New DataSet
    Dim cmdCdxIns As New SqlClient.SqlCommand
    Dim strCdxIns As String
    Dim davCdxIns As New DataView
    Dim datCdxIns As New DataTable
    Dim frmImp As New frmVen_ImpReportes
    Dim claRegSeg As New claseRegistraSeguridad     'Declara clase para registrar en bitácora

    Dim Respuesta As Object
    Dim dr1, dr2 As DataRow
    Dim bolExisteFol As Boolean     'Bandera para determinar si existe el folio
    Dim BolExisteBas As Boolean     'Bandera para determinar si existe el folio en la base 
    Dim bolExisteGpo As Boolean     'Bandera para determinar si existe el grupo
    Dim bolExisteSel As Boolean     'Bandera para determinar si existe la selección
    Dim intI As Integer    'Contador para el grid
    Dim intJ As Integer    'Contador para el grid
    Dim intReg As Integer  'Contador para el grid
    ''' <summary>
    ''' Row index that Exhibe_grid moves the grid to after reloading; set to 0 on load.
    ''' </summary>
    Dim intCRI As Integer  'Contador para el grid
    ''' <summary>
    ''' While True, the TextChanged handlers of txtGpo and txtAno do nothing, so clearing the fields
    ''' during load does not trigger filtering or database lookups.
    ''' </summary>
    Dim bLoad As Boolean = True ' Bandera para determinar si se esta cargando el formulario
    Dim decCan As Decimal  'Declara variable decimal para las cantidades
    Dim decImp As Decimal  'Declara variable decimal para los importes
    Dim decExt As Decimal  'Declara variable decimal para los importes extendidos
    Dim decPdsc As Decimal  'Declara variable decimal para el porcentaje de descuento
    Dim decDif As Decimal
    Dim decSub As Decimal  'Declara variable decimal para el subtotal
    Dim decVta As Decimal
    Dim decTca As Decimal
    Dim strGpoDes As String
    Dim strSelDes As String

    Dim strNomImg As String
    Dim strCveFol As String
    Dim strSta As String
    Dim strI As String
    Dim fs As System.IO.FileStream
    Dim br As System.IO.BinaryReader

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

    ''' <summary>
    ''' Last group key tried by Leer_Gpo and the name it found (empty if not found); both go into
    ''' the heading of the average report as modFiltros.
    ''' </summary>
    Dim strGpoX As String
    Dim strNomGpoX As String

#End Region

    Private Sub frmVen_ConGpoVta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo

        ' Clears the shared folio key that Asigna_campos fills from the selected row.
        modClaveFol = ""

        ' Inicializar_filtros changes the text boxes, so bLoad is raised around it to keep their
        ' TextChanged handlers from filtering a grid that has no data yet.
        bLoad = True
        Inicializar_filtros()
        bLoad = False

        intCRI = 0

        Exhibe_grid()
        ' Sorts by group, then year; filters applied later keep this order.
        davFol.Sort = "aGpo, aAno"
        ' Must run after Exhibe_grid and before any filter is set, because it walks the table rows
        ' by the view's count, and the two counts match only while the view is unfiltered.
        Cargar_Vista()
        Procesa_grid()
        Tool_tips()

        modStrSort = ""

        strGpoDes = ""
        strSelDes = ""

        ' When the shared modStaRep is 1, the general print button stays disabled; the average
        ' report button is still governed by the group lookup.
        If modStaRep = 1 Then
            tbaPrincipal.Buttons(4).Enabled = False
        End If
        txtGpo.Focus()
    End Sub

#Region " Menús"

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2   'Exhibe todos los registros
                Cursor.Current = Cursors.WaitCursor
                ' Clearing the text boxes here runs their TextChanged handlers (bLoad is False),
                ' which also disable the average button and clear the group error.
                Inicializar_filtros()
                Procesa_grid()
                txtGpo.Focus()
                Cursor.Current = Cursors.Default

            Case 4     'Imprimir
                Cursor.Current = Cursors.WaitCursor
                modRep = 23
                Try
                    modDataView = davFol
                    frmImp.ShowDialog()
                    strTipo = "R"
                    strActividad = "Reporte: " & "Ventas anuales por grupo "
                    ' The print is logged only after the dialog returns without an exception; a
                    ' failure is shown and not logged.
                    Registra_seguridad()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Cursor.Current = Cursors.Default
            Case 6     'Imprime venta_promedio
                Cursor.Current = Cursors.WaitCursor
                ' The group is looked up again on click, so the report heading carries the name as
                ' currently stored in OpeGpo.
                Leer_Gpo()
                If bolExisteGpo = False Then
                    Beep()
                    ErrorProv.SetError(txtGpo, "No existe el grupo")
                    Exit Sub
                Else
                    ErrorProv.SetError(txtGpo, "")
                    Try
                        ' Heading for the report, for example key "A01" and name "Ferretería" give
                        ' "A01 Ferretería".
                        modFiltros = strGpoX & " " & strNomGpoX
                        ' chkPrm chooses between report layouts 31 and 26; both receive the same
                        ' filtered view.
                        If chkPrm.Checked = True Then
                            modRep = 31
                        Else
                            modRep = 26
                        End If
                        modDataView = davFol
                        frmImp.ShowDialog()
                        strTipo = "R"
                        strActividad = "Reporte: " & "Ventas anuales por grupo "
                        Registra_seguridad()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                Cursor.Current = Cursors.Default
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Looks up the key typed in txtGpo in OpeGpo and leaves the result in bolExisteGpo and
    ''' strNomGpoX. The flag becomes True only when a row is read and its second column reads as a
    ''' string; a null name keeps it False. Database errors are shown in a message box, and the flag
    ''' stays False.
    ''' </summary>
    Private Sub Leer_Gpo()
        strGpoX = txtGpo.Text
        strNomGpoX = ""
        bolExisteGpo = False
        Try
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = @Clave"
            cmdGpo = New SqlClient.SqlCommand(strGpo, cnnBDOpeGpo)
            ' A blank key is sent as DBNull; SQL equality with NULL is never true, so no row comes
            ' back and the group counts as missing.
            If strGpoX.Trim = "" Then
                cmdGpo.Parameters.AddWithValue("@Clave", DBNull.Value)
            Else
                cmdGpo.Parameters.AddWithValue("@Clave", strGpoX.Trim)
            End If
            dapGpo.SelectCommand = New SqlClient.SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader()
            If darGpo.HasRows Then
                'Verifica que vengan datos
                If darGpo.Read Then
                    'Lee el query
                    Try
                        ' Column index 1 is taken as the group name, so the query depends on the
                        ' column order of OpeGpo.
                        strNomGpoX = darGpo.GetString(1).Trim
                        bolExisteGpo = True
                    Catch ex As Exception
                        strNomGpoX = ""
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close() 'cierra el datareader
            cnnBDOpeGpo.Close()  'Cierra la conexión a la base de datos.
            cnnBDOpeGpo.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a monthly average to every row: aVta is divided by 12 for past years, and by the number
    ''' of the current month for the current year. For example, 120000 in a past year gives 10000,
    ''' while 120000 in the current year when today is in month 3 gives 40000. Rows are read from
    ''' the table by position, not through the sorted view.
    ''' </summary>
    Private Sub Cargar_Vista()
        'En la impresión exhibe el promedio por mes
        If davFol.Count > 0 Then
            For intI = 0 To davFol.Count - 1
                Try
                    dr1 = dasFol.Tables("tabFol").Rows(intI)
                    Try
                        Try
                            ' A null or non-numeric sale counts as zero, so the row still gets an
                            ' average of 0.
                            decImp = dr1("aVta")
                        Catch ex As Exception
                            decImp = 0
                        End Try

                        Try
                            strAno = dr1("aAno").ToString
                        Catch ex As Exception
                            ' A missing year falls back to "1900", which is never the current
                            ' year, so such a row is divided by 12.
                            strAno = "1900"
                        End Try

                        If strAno = Today.Year.ToString Then
                            decImp = decImp / Month(Today.Date)
                        Else
                            decImp = decImp / 12
                        End If

                        ' Writes the year as text and the average into aAnoS and aPrm; if either
                        ' column is missing or the write fails, the empty Catch skips the row
                        ' silently.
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
    ''' Copies the fields of the grid's current row into form variables, and falls back to an empty
    ''' string, today or zero for each value that cannot be read. This includes a missing row, where
    ''' CurrentRowIndex is -1.
    ''' </summary>
    Private Sub Asignar_Registro()
        Try
            strFolio = davFol(grdFol.CurrentRowIndex)("aFol")
        Catch ex As Exception
            strFolio = ""
        End Try
        Try
            datFec = davFol(grdFol.CurrentRowIndex)("aFec")
        Catch ex As Exception
            datFec = Today
        End Try
        Try
            strCveCli = davFol(grdFol.CurrentRowIndex)("aCli")
        Catch ex As Exception
            strCveCli = ""
        End Try
        Try
            strNomCli = davFol(grdFol.CurrentRowIndex)("aNomCli")
        Catch ex As Exception
            strNomCli = ""
        End Try
        Try
            strNomCom = davFol(grdFol.CurrentRowIndex)("aNomCom")
        Catch ex As Exception
            strNomCom = ""
        End Try
        Try
            strCveAge = davFol(grdFol.CurrentRowIndex)("aAge")
        Catch ex As Exception
            strCveAge = ""
        End Try
        Try
            strNomAge = davFol(grdFol.CurrentRowIndex)("aNomAge")
        Catch ex As Exception
            strNomAge = ""
        End Try
        Try
            decVta = davFol(grdFol.CurrentRowIndex)("aSub2")
        Catch ex As Exception
            decVta = 0
        End Try
        Try
            strDesc = davFol(grdFol.CurrentRowIndex)("aDes")
        Catch ex As Exception
            strDesc = ""
        End Try
    End Sub

    ''' <summary>
    ''' Runs the statement held in strDatos against the Políticas database, with no parameters; the
    ''' caller must set strDatos first. Errors are only shown.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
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
    ''' Selects the whole row whenever the user clicks or the current cell moves, so the highlighted
    ''' row and CurrentRowIndex stay the same.
    ''' </summary>
    Private Sub grdFol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdFol.Click, grdFol.CurrentCellChanged
        If grdFol.CurrentRowIndex <> -1 Then
            grdFol.Select(grdFol.CurrentRowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause; when wired up, it refilters the grid except while the form is
    ''' loading.
    ''' </summary>
    Private Sub cmbTip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not bLoad Then
            Procesa_grid()
        End If
    End Sub

    Private Sub Inactivar_campos()
        grdFol.Enabled = False
        tbaPrincipal.Buttons(2).Enabled = False     'Exhibir todos
        tbaPrincipal.Buttons(4).Enabled = False     'Imprimir
    End Sub

    ''' <summary>
    ''' Needs a current row: aFol and aNomCli are read without a guard, so a CurrentRowIndex of -1
    ''' raises an exception. The folio is placed in the shared modClaveFol for other forms.
    ''' </summary>
    Private Sub Asigna_campos()

        modClaveFol = davFol(grdFol.CurrentRowIndex)("aFol").ToString.Trim
        strNomCli = davFol(grdFol.CurrentRowIndex)("aNomCli").ToString.Trim
        Try
            decVta = davFol(grdFol.CurrentRowIndex)("aSub2")
        Catch ex As Exception
            decVta = 0
        End Try
        strNomCli = davFol(grdFol.CurrentRowIndex)("aNomCli").ToString.Trim
    End Sub

#Region " Inicializar valores "

    Private Sub Inicializar_filtros()
        txtGpo.Text = ""
        txtAno.Text = ""
        ' The average report stays off until a valid three-character group is typed.
        tbaPrincipal.Buttons(6).Enabled = False
    End Sub

#End Region

#Region " Procesa grid por parámetros de búsqueda "

    ''' <summary>
    ''' Applies the filter, rebinds the grid, shows the visible row count, and selects the first row
    ''' when the grid has one.
    ''' </summary>
    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        grdFol.DataSource = davFol
        lblReg.Text = davFol.Count.ToString
        If grdFol.CurrentRowIndex <> -1 Then
            grdFol.Select(0)
        End If
    End Sub

    ''' <summary>
    ''' Builds a DataView filter from the two text boxes: a prefix match on the group and an exact
    ''' match on the year, joined with AND when both are filled. For example, group "A0" and an
    ''' empty year give (aGpo LIKE 'A0*'). An empty filter shows all rows. The result is also stored
    ''' in modStrFiltro for other code.
    ''' </summary>
    Private Sub Ejecuta_Proceso()
        'Construye el filtro para el dataview del grid
        strFilGpo = "(aGpo LIKE " & PreparaStr(txtGpo.Text & "*") & ")"
        ' Built even when txtAno is blank (PreparaStr would then give NULL), but used only when
        ' the box has text.
        strFilAno = "(aAno = " & PreparaStr(txtAno.Text) & ")"

        strFiltro = ""
        If txtGpo.Text <> "" Then
            strFiltro = strFilGpo
        End If
        If txtAno.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilAno
            Else
                strFiltro = strFiltro & " AND " & strFilAno
            End If
        End If

        davFol.RowFilter = strFiltro
        modStrFiltro = strFiltro

    End Sub

    ''' <summary>
    ''' Applies each line's discount percent to its price and rebuilds the extended amount, adding
    ''' it to decSub. For example, price 100, discount 15 and quantity 3 give 85.00 and 255.00. aImp
    ''' is overwritten with the discounted price, so the prices in dasFol2 must be undiscounted on
    ''' entry. Run it after Cargar_Folio.
    ''' </summary>
    Private Sub Carga_Vista()
        If davFol2.Count > 0 Then
            decSub = 0
            For intI = 0 To davFol2.Count - 1
                Try
                    dr1 = dasFol2.Tables("tabFol2").Rows(intI)
                    Try
                        Try
                            decPdsc = dr1("aPdsc")
                        Catch ex As Exception
                            decPdsc = 0
                        End Try
                        Try
                            decCan = dr1("aCan")
                        Catch ex As Exception
                            decCan = 0
                        End Try
                        Try
                            decImp = dr1("aImp")
                        Catch ex As Exception
                            decImp = 0
                        End Try
                        decImp = Math.Round(decImp * (1 - (decPdsc / 100)), 2)
                        dr1("aImp") = decImp
                        decExt = Math.Round((decCan * decImp), 2)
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
    ''' Reloads every row of vwVtaGpoAno into a new DataSet and binds its default view to the grid.
    ''' Sort and filter must be set again afterwards, because davFol is a new view. The connection
    ''' string is modstrcnnBDPol even though the connection field is cnnBDOpe.
    ''' </summary>
    Private Sub Exhibe_grid()

        Try
            dasFol.Clear()
            cnnBDOpe.ConnectionString = modstrcnnBDPol
            cnnBDOpe.Open()

            strFol = "SELECT * FROM vwVtaGpoAno "
            dapFol.SelectCommand = New SqlClient.SqlCommand(strFol, cnnBDOpe)

            dasFol = New DataSet
            dapFol.Fill(dasFol, "tabFol")
            datFol = dasFol.Tables("tabFol")

            If Not dasFol Is Nothing Then
                davFol = New DataView
                davFol = dasFol.Tables("tabFol").DefaultView
                grdFol.DataSource = davFol

                ' Moves the grid back to row intCRI only when the reload produced a current row.
                If grdFol.CurrentRowIndex <> -1 Then
                    grdFol.CurrentRowIndex = intCRI
                    grdFol.Select(intCRI)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapFol.Dispose()
            dasFol.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try

        ' Runs after Finally, so the count is shown even if loading failed; it is then the count
        ' of the previous view.
        lblReg.Text = davFol.Count.ToString
    End Sub

    ''' <summary>
    ''' Fills dasFol2 with the query the caller has placed in strFol2. On failure, davFol2 becomes
    ''' an empty view, so Carga_Vista finds no rows.
    ''' </summary>
    Private Sub Cargar_Folio()

        Try
            cnnBDFol2.ConnectionString = modstrcnnBDPol
            cnnBDFol2.Open()

            dapFol2.SelectCommand = New SqlClient.SqlCommand(strFol2, cnnBDFol2)
            dasFol2 = New DataSet
            dapFol2.Fill(dasFol2, "tabFol2")
            datFol2 = dasFol2.Tables("tabFol2")

            If Not dasFol2 Is Nothing Then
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
    ''' Turns text into a DataView filter literal: blank input gives NULL, single quotes are
    ''' doubled, and the value is trimmed and quoted. For example, O'Hara becomes 'O''Hara'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdFol, "Doble click en registro para insertar" & vbCr & "Click en columna para ordenar")
    End Sub

#End Region

    ''' <summary>
    ''' Refilters on every keystroke. Only when the trimmed key has exactly three characters is
    ''' OpeGpo queried, so typing "A", "A0", "A01" hits the database once. Any other length disables
    ''' the average report and clears the error mark.
    ''' </summary>
    Private Sub txtGpo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        If bLoad = False Then
            Procesa_grid()
            'Verifica que exista el grupo
            If Len(txtGpo.Text.Trim) = 3 Then
                Leer_Gpo()
                If bolExisteGpo = True Then
                    tbaPrincipal.Buttons(6).Enabled = True
                    ErrorProv.SetError(Me.txtGpo, "")
                Else
                    Beep()
                    ErrorProv.SetError(Me.txtGpo, "No existe el grupo")
                    tbaPrincipal.Buttons(6).Enabled = False
                End If
            Else
                tbaPrincipal.Buttons(6).Enabled = False
                ErrorProv.SetError(Me.txtGpo, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refilters only when the year has exactly four characters; deleting characters leaves the
    ''' previous year filter on the grid until the next Procesa_grid.
    ''' </summary>
    Private Sub txtAno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAno.TextChanged
        If bLoad = False Then
            Try
                If Len(txtAno.Text) = 4 Then
                    Procesa_grid()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If
    End Sub

End Class
