''' <summary>
''' Maintains the PolCotIns item list, showing every item from vwCotIns in a grid with a group grid
''' (vwCotGpo), two rate combos (vwCotIva) and edit fields for one item at a time. When a code in
''' txtIns reaches MaxLength, or comes from a click on the grid or the lookup form, the form reads
''' its PolCotIns flags. For a code not in the grid it also takes its description and price from
''' OpeIns on the other database, and Exhibe_Campos then unlocks the edit fields. Saving, from the
''' toolbar or by Enter on the price, re-reads PolCotIns to choose between INSERT and UPDATE, writes
''' the values into the grid's view and then the table, and resets the form. Most methods talk
''' through form-level fields: intI is the row Calcular_decPor works on, bolOpe records whether the
''' code came from the grid, and bolExisteIns, set by each read, picks insert or update.
''' </summary>
Public Class frmVen_AltaIns
    '28-Dic-2008    Con hwd 1
    '13-Jul-2011    Se agregó campo de Mn

    '----------------------------------------------------------------------------
    Dim cnnBDOpe As New SqlClient.SqlConnection
    ''' <summary>
    ''' cnnBDOpe serves both databases: Leer_Ins opens it on modstrcnnBDOpe for OpeIns and
    ''' Leer_CotIns on modstrcnnBDPol for PolCotIns, while cnnBDPol is used for grid loads and
    ''' writes. Each user sets ConnectionString, opens, and closes in Finally, so no connection
    ''' stays open between calls.
    ''' </summary>
    Dim cnnBDPol As New SqlClient.SqlConnection
    '-----------------
    Dim dapIns As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' cmdIns and cmdDatos are replaced with a New command before each statement is built, so the
    ''' parameters PreparaPrm adds belong only to that statement.
    ''' </summary>
    Dim cmdIns As New SqlClient.SqlCommand
    Dim darIns As SqlClient.SqlDataReader
    Dim dasIns As New DataSet
    Dim strIns As String
    ''' <summary>
    ''' davIns is the DefaultView of tabIns bound to grdIns; every read or write of an item row by
    ''' grid index goes through it, and its aPor and aDif values are computed here in memory.
    ''' </summary>
    Dim davIns As New DataView
    Dim datIns As New DataTable
    '-----------------
    Dim dapGpo As New SqlClient.SqlDataAdapter
    Dim cmdGpo As New SqlClient.SqlCommand
    Dim darGpo As SqlClient.SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim davGpo As New DataView
    Dim datGpo As New DataTable
    '-----------------
    Dim dapIva As New SqlClient.SqlDataAdapter
    Dim cmdIva As New SqlClient.SqlCommand
    Dim darIva As SqlClient.SqlDataReader
    Dim dasIva As New DataSet
    Dim strIva As String
    Dim davIva As New DataView
    Dim datIva As New DataTable
    '----------------------------------------------------------------------------
    Dim strDatos As String
    Dim cmdDatos As New SqlClient.SqlCommand
    ''' <summary>
    ''' Set by Leer_Ins and Leer_CotIns when the key is found; its last value decides whether
    ''' Registra_EnGridIns adds or edits a grid row and whether Grabar_Insumo inserts or updates.
    ''' </summary>
    Dim bolExisteIns As Boolean
    ''' <summary>
    ''' True after Inicializa_Campos, when a code is typed or comes from the lookup form, and False
    ''' once a grid row is clicked; txtIns_TextChanged branches on it.
    ''' </summary>
    Dim bolOpe As Boolean
    '----------------------------------------------------------------------------
    Dim strDesIns As String
    Dim strUni As String
    Dim strCveIns As String
    Dim strFechag As String
    ''' <summary>
    ''' Five '0'/'1' characters: positions 1 to 3 mirror chkVec1 to chkVec3, and positions 4 and 5
    ''' hold the selected index of cmbIvaInt and cmbIvaFro. It is stored in PolCotIns_Vec and
    ''' defaults to "00000".
    ''' </summary>
    Dim strVec As String
    Dim decPre As Decimal
    Dim decCto As Decimal
    Dim decPor As Decimal
    Dim decDif As Decimal
    ''' <summary>
    ''' When its text cannot be converted, decTc falls back to 1 and the other amounts fall back to
    ''' 0.
    ''' </summary>
    Dim decTc As Decimal
    Dim decMn As Decimal
    '------------------
    Dim intGpo As Integer
    ''' <summary>
    ''' Shared loop counter: the For Me.intI loops leave it on a row, and Calcular_decPor uses it as
    ''' the row to work on, so no other loop may run between setting it and calling Calcular_decPor.
    ''' </summary>
    Dim intI As Integer
    Dim intCan As Integer   '-- Número de registros
    '-------------------
    Dim intOrd As Integer   '-- Número de orden      Sin uso
    ''' <summary>
    ''' Copied from the row's aHwd by grdIns_Click and applied by Exhibe_Campos as cmbHwd's
    ''' SelectedIndex; the index is what gets saved.
    ''' </summary>
    Dim intHwd As Integer
    ''' <summary>
    ''' Date that Exhibe_Porc writes into dtpFec; grdIns_Click loads it from aFec, and the cost and
    ''' price KeyDown handlers load it from the picker.
    ''' </summary>
    Dim datFec As Date
    '----------------------------------------------------------------------------

    Private Sub frmVen_AltaIns_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-- Cargar fecha
        dtpFec.Value = Today.Date
        '-- Carga Combo Iva
        Cargar_ComboIva()
        '-- Valores del combo Hwd
        cmbHwd.SelectedIndex = 0
        '--- Inicializar forma
        Inicializa_Campos()
        '--- Exhibir insumos
        Exhibe_Ins()
        '--- Exhibir grupos
        Exhibe_Gpo()
    End Sub

    ''' <summary>
    ''' Dispatches by toolbar button position: 2 saves, 4 clears the form, 6 prints the grid, and 8
    ''' to 16 open modal maintenance forms. Button 2 is enabled only while Exhibe_Campos has the
    ''' edit fields open.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Dim bolAnaClads As Boolean = True '-- Variable local para selección de impresión
        Dim frmImpReportes As frmVen_ImpReportes '-- Despliege de impresión
        Dim exaCve As System.Exception
        Dim exaPre As System.Exception
        Dim exaCto As System.Exception
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2  '--Grabar
                Cursor.Current = Cursors.WaitCursor
                '--- Grabar
                Proceso_Grabar()
                ' After saving, focus returns to txtIns, the only box Inicializa_Campos leaves
                ' enabled.
                txtIns.Focus()
                Cursor.Current = Cursors.Default
            Case 4  '-- Cancelar
                Cursor.Current = Cursors.WaitCursor
                '--- Inicializar forma
                Inicializa_Campos()
                Cursor.Current = Cursors.Default
            Case 6  '-- Imprimir
                Cursor.Current = Cursors.WaitCursor
                '--- Imprimir
                frmImpReportes = New RenroRix.frmVen_ImpReportes
                ' Unchecked gives report 38; checked matches bolAnaClads (True) and gives 37.
                Select Case chkAnaPre.Checked
                    Case False
                        modRep = 38
                    Case bolAnaClads
                        modRep = 37
                End Select
                ' Before printing, every row gets aDif = aPre - aCto and aPor = aDif / aPre × 100,
                ' with 0 when the price is 0. For example, aPre 120 and aCto 90 give aDif 30 and
                ' aPor 25. An unreadable column falls back to an empty key or to 0.
                For Me.intI = 0 To davIns.Count - 1
                    Try
                        strCveIns = davIns(intI)("aIns")
                    Catch exaCve
                        strCveIns = ""
                    End Try
                    Try
                        decPre = davIns(intI)("aPre")
                    Catch exaPre
                        decPre = 0
                    End Try
                    Try
                        decCto = davIns(intI)("aCto")
                    Catch exaCto
                        decCto = 0
                    End Try
                    decDif = decPre - decCto
                    If decPre = 0 Then
                        decPor = 0
                    Else
                        decPor = (decDif / decPre) * 100
                    End If
                    davIns(intI)("aPor") = decPor
                    davIns(intI)("aDif") = decDif
                Next
                ' The report form receives the grid's own view through modDataView, including the
                ' values just written.
                modDataView = davIns
                frmImpReportes.ShowDialog()
                Cursor.Current = Cursors.Default
            Case 8  '---> PROTOTIPOS
                Cursor.Current = Cursors.WaitCursor
                Dim frm As New frmVen_AltaInsPro
                frm.ShowDialog()
                Cursor.Current = Cursors.Default
            Case 10 '---> Grupos
                Cursor.Current = Cursors.WaitCursor
                Dim frm As New frmVen_AltaGrupos
                frm.ShowDialog()
                Cursor.Current = Cursors.Default
            Case 12 '-- Ivas
                Cursor.Current = Cursors.WaitCursor
                Dim frm As New frmVen_AltaIvas
                frm.ShowDialog()
                Cursor.Current = Cursors.Default
            Case 14 '-- Parámetros
                Cursor.Current = Cursors.WaitCursor
                Dim frm As New frmVen_AltaInsPrm
                frm.ShowDialog()
                Cursor.Current = Cursors.Default
            Case 16 '-- Costo segun ix
                Cursor.Current = Cursors.WaitCursor
                Dim frm As New frmVen_AltaInsCto
                frm.ShowDialog()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Opens the item lookup form. On return, a non-blank modClaveIns is written to txtIns, which
    ''' fires txtIns_TextChanged with bolOpe True and runs the normal lookup.
    ''' </summary>
    Private Sub ConsultarInsumosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarInsumosToolStripMenuItem.Click
        modTip = 1      '-- USV
        modStaRep = 1   '-- Listado para despliegue
        modRep = 0      '-- Cualquier valor apra que entre al SELECT CASE
        bolOpe = True   '-- OpeIns
        Cursor.Current = Cursors.WaitCursor
        Dim frm As New frmVen_ConsultarInsumos
        Cursor.Current = Cursors.Default
        frm.ShowDialog()
        If modClaveIns = "" Then
            txtIns.Focus()
        Else
            txtIns.Text = modClaveIns
        End If
    End Sub

    Private Sub txtIns_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIns.KeyDown
        ' Enter or Down moves on only when the code has exactly 6 characters; otherwise the error
        ' provider marks txtIns and focus stays there.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            If Len(txtIns.Text) <> 6 Then
                Beep()
                ErrorProv.SetError(txtIns, "Debe ser de 6 dígitos")
                txtIns.Focus()
            Else
                txtDes.Focus()
            End If
        End If
    End Sub

    Private Sub txtIns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIns.KeyPress
        ' Enter, Tab and Escape are control characters, so this test must come before the
        ' IsControl test to swallow them. Digits and other control keys such as Backspace pass,
        ' and anything else is dropped.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The lookup runs only when the text reaches MaxLength, so partial entry and the clearing in
    ''' Inicializa_Campos do nothing.
    ''' </summary>
    Private Sub txtIns_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIns.TextChanged
        '-- txtIns Donde se teclea la clave
        If Len(txtIns.Text) <> txtIns.MaxLength Then
        Else
            strCveIns = txtIns.Text
            ' False means grdIns_Click wrote the text, so only the PolCotIns flags are read here,
            ' and the click handler fills in the rest.
            Select Case bolOpe
                Case False
                    strIns = "SELECT * FROM PolCotIns WHERE PolCotIns_Ins = " & PreparaStr(strCveIns)
                    Leer_CotIns()
                Case True
                    ' Linear search of the view. When nothing matches, the loop ends with intI
                    ' equal to davIns.Count, which the test below uses to tell found from not
                    ' found.
                    For Me.intI = 0 To davIns.Count - 1
                        If davIns(intI)("aIns").ToString.Trim = strCveIns Then Exit For
                    Next
                    If intI < davIns.Count Then
                        ' A code already in the grid loads its own row, as a click on it does.
                        Leer_CotIns()
                        grdIns.CurrentRowIndex = intI
                        ' grdIns_Click sets bolOpe False before writing txtIns.Text, so if that
                        ' write fires this handler again, it takes the False branch instead of
                        ' re-entering here.
                        grdIns_Click(grdIns, e)
                    Else
                        ' For a code not in the grid, the description and price come from OpeIns
                        ' as starting values for a new item.
                        Leer_Ins()
                    End If
            End Select
            '--- Campos para captura
            Exhibe_Campos()
            txtDes.Focus()
        End If
    End Sub

    Private Sub txtDes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            txtTc.Focus()
        End If
    End Sub

    Private Sub txtTc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTc.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            Try
                ' Tc is shown with four decimals, so 17.5 becomes 17.5000; text that CDec cannot
                ' read is left as typed.
                txtTc.Text = Format(CDec(txtTc.Text), "##0.0000").ToString
            Catch exa As Exception
            End Try
            txtMn.Focus()
        End If
    End Sub

    Private Sub txtTc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTc.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtMn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMn.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            Try
                ' Mn, cost and price use two decimals, and unreadable text is left unchanged.
                txtMn.Text = Format(CDec(txtMn.Text), "##0.00").ToString
            Catch exa As Exception
            End Try
            txtCto.Focus()
        End If
    End Sub

    Private Sub txtMn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMn.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCto.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            Try
                txtCto.Text = Format(CDec(txtCto.Text), "##0.00").ToString
            Catch exa As Exception
            End Try
            ' The picker date is copied into datFec first because Exhibe_Porc writes datFec back
            ' into dtpFec and would otherwise restore an older date.
            datFec = dtpFec.Value.Date
            Exhibe_Porc()
            txtUnit.Focus()
        End If
    End Sub

    Private Sub txtCto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCto.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUnit.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            Try
                txtUnit.Text = Format(CDec(txtUnit.Text), "##0.00").ToString
            Catch exa As Exception
            End Try
            datFec = dtpFec.Value.Date
            Exhibe_Porc()
            ' Enter or Down on the price refreshes the margin label and then saves at once.
            Proceso_Grabar()
        End If
    End Sub

    Private Sub txtUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnit.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves in this order: re-read PolCotIns so that bolExisteIns reflects that table (Leer_Ins
    ''' may have set it from OpeIns), update the grid view, write the table, then clear the form.
    ''' Registra_EnGridIns and Grabar_Insumo both branch on bolExisteIns, so the re-read must come
    ''' first.
    ''' </summary>
    Private Sub Proceso_Grabar()
        '--- txtIns Texto de la clave
        '--- txtDes Texto de la descripción
        '--- txtUnit Texto del Precio unitario
        '--- dtpFec DateTimePicker de la fecha
        '--- decPre Variable decimal precio unitario
        '--- decCto Variable decimal costo unitario
        '--- datFec Variable tipo Date DateTime de la fecha
        strIns = "SELECT * FROM PolCotIns WHERE PolCotIns_Ins = " & PreparaStr(strCveIns)
        Leer_CotIns()
        ' These writes go to the grid's current row, so only for an item that exists; a new item
        ' keeps the margin Exhibe_Porc worked out. Any failure is ignored and saving carries on.
        If bolExisteIns Then
            ' intI is set to the current row so that Calcular_decPor below works on it.
            intI = grdIns.CurrentRowIndex
            Try
                davIns(intI)("aPre") = decPre
            Catch exa As Exception
            End Try
            ' Leer_CotIns has just reloaded strVec from the table; this call overlays the current
            ' checkbox and combo states.
            Asignar_strvec()
            Try
                davIns(intI)("aVec") = strVec
            Catch exa As Exception
            End Try
            Try
                davIns(intI)("aCto") = decCto
            Catch exa As Exception
            End Try

            Calcular_decPor()
        End If
        Registra_EnGridIns()
        Grabar_Insumo()
        Inicializa_Campos()
    End Sub

    ''' <summary>
    ''' Writes each control's state into its own character of strVec, in place, with the Mid
    ''' statement. A combo at an index other than 0 or 1 leaves its character unchanged. For
    ''' example, chkVec1 and chkVec3 checked, cmbIvaInt at 1 and cmbIvaFro at 0 turn "00000" into
    ''' "10110".
    ''' </summary>
    Private Sub Asignar_strvec()
        If chkVec1.Checked = True Then
            Mid(strVec, 1, 1) = "1"
        Else
            Mid(strVec, 1, 1) = "0"
        End If

        If chkVec2.Checked = True Then
            Mid(strVec, 2, 1) = "1"
        Else
            Mid(strVec, 2, 1) = "0"
        End If

        If chkVec3.Checked = True Then
            Mid(strVec, 3, 1) = "1"
        Else
            Mid(strVec, 3, 1) = "0"
        End If

        Select Case cmbIvaInt.SelectedIndex
            Case 0
                Mid(strVec, 4, 1) = "0"
            Case 1
                Mid(strVec, 4, 1) = "1"
        End Select

        Select Case cmbIvaFro.SelectedIndex
            Case 0
                Mid(strVec, 5, 1) = "0"
            Case 1
                Mid(strVec, 5, 1) = "1"
        End Select

    End Sub

    ''' <summary>
    ''' Reverse of Asignar_strvec: a '1' checks the box or selects combo index 1, and any other
    ''' character clears the box or selects index 0.
    ''' </summary>
    Private Sub Exhibir_strvec()
        If Mid(strVec, 1, 1) = "1" Then
            chkVec1.Checked = True
        Else
            chkVec1.Checked = False
        End If

        If Mid(strVec, 2, 1) = "1" Then
            chkVec2.Checked = True
        Else
            chkVec2.Checked = False
        End If

        If Mid(strVec, 3, 1) = "1" Then
            chkVec3.Checked = True
        Else
            chkVec3.Checked = False
        End If

        If Mid(strVec, 4, 1) = "1" Then
            cmbIvaInt.SelectedIndex = 1
        Else
            cmbIvaInt.SelectedIndex = 0
        End If

        If Mid(strVec, 5, 1) = "1" Then
            cmbIvaFro.SelectedIndex = 1
        Else
            cmbIvaFro.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Reads the item by key from OpeIns on the Ope database, taking the description from column
    ''' ordinal 1 and the price from ordinal 23. It fills txtDes, txtUnit, strDesIns and decPre, and
    ''' sets bolExisteIns True only when a row is found. Errors are shown in a message box.
    ''' </summary>
    Private Sub Leer_Ins()
        Try
            bolExisteIns = False
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdIns = New SqlClient.SqlCommand
            strIns = "SELECT * FROM OpeIns WHERE OpeIns_Cve = " & PreparaPrm(cmdIns, "@Cve", strCveIns)
            cmdIns.CommandText = strIns
            cmdIns.Connection = cnnBDOpe
            dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            darIns = cmdIns.ExecuteReader
            If darIns.HasRows Then
                If darIns.Read Then
                    ' A column that cannot be read as a string or decimal makes GetString or
                    ' GetDecimal throw, so each read falls back to empty or 0.
                    Try
                        strDesIns = darIns.GetString(1).Trim
                    Catch exa As Exception
                        strDesIns = ""
                    End Try
                    txtDes.Text = strDesIns
                    Try
                        decPre = darIns.GetDecimal(23)
                    Catch exa As Exception
                        decPre = 0
                    End Try
                    txtUnit.Text = Format(decPre, "#,##0.00")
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
    ''' Checks PolCotIns for the key, using cnnBDOpe opened on the Pol connection string. It sets
    ''' bolExisteIns and loads strVec from column ordinal 9, keeping "00000" when there is no row or
    ''' the column cannot be read.
    ''' </summary>
    Private Sub Leer_CotIns()
        Try
            bolExisteIns = False
            '--Carga set por default
            strVec = "00000"
            cnnBDOpe.ConnectionString = modstrcnnBDPol
            cnnBDOpe.Open()
            cmdIns = New SqlClient.SqlCommand
            strIns = "SELECT * FROM PolCotIns WHERE PolCotIns_Ins = " & PreparaPrm(cmdIns, "@Ins", strCveIns)
            cmdIns.CommandText = strIns
            cmdIns.Connection = cnnBDOpe
            dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            darIns = cmdIns.ExecuteReader
            If darIns.HasRows Then
                If darIns.Read Then
                    Try
                        strVec = darIns.GetString(9).Trim
                    Catch exa As Exception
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
    ''' Reloads the whole item grid from vwCotIns ordered by aIns, replacing davIns with the new
    ''' table's DefaultView and rebinding grdIns. It then computes aPor for every row and shows the
    ''' row count in lblReg. It runs at load and after each delete.
    ''' </summary>
    Private Sub Exhibe_Ins()
        Try
            '-- Establecer la conexión a la base de datos
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            '-- Creamos la cadena de la sentencia SELECT
            strIns = "SELECT * FROM vwCotIns ORDER BY aIns"
            '-- Asociamos a la sentencia SELECT el objeto command
            dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
            '-- Limpiamos la tabla
            dasIns = New DataSet
            ' Filling a fresh DataSet keeps a reload from adding rows to the previous table.
            dapIns.Fill(dasIns, "tabIns")
            '-- Enlazamos el repetidor con los datos del DataSet
            datIns = dasIns.Tables("tabIns")
            If Not dasIns Is Nothing Then
                '-- Definimos la vista
                davIns = New DataView
                davIns = dasIns.Tables("tabIns").DefaultView
                '-- Asociamos la vista al grid
                grdIns.DataSource = davIns
                '-- seleccionar el primer registro
                If grdIns.CurrentRowIndex <> -1 Then
                    ' CurrentRowIndex is -1 for an empty view, and only then is the selection
                    ' skipped.
                    grdIns.Select(0)
                End If
            End If

        Catch ex As Exception
            '-- Si hay algún error lo mostramos
            Dim er As String = ex.Message.ToString()
            MessageBox.Show(er, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '-- Cerramos la conexión
            dapIns.Dispose()
            dasIns.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        '-------------
        Calcular_Porc()
        ' This runs after the Try, so after a load error the count comes from whatever davIns
        ' already held.
        lblReg.Text = davIns.Count.ToString
    End Sub

    Private Sub Calcular_Porc()
        For Me.intI = 0 To davIns.Count - 1
            Calcular_decPor()
        Next
    End Sub

    ''' <summary>
    ''' Computes the margin for row intI as (aPre - aCto) / aPre × 100, stores it in the row's aPor
    ''' and leaves it in decPor. Unreadable columns become 0, and a 0 price makes the Decimal
    ''' division throw, which gives 0. For example, aPre 200 and aCto 150 give 25, and a cost above
    ''' the price gives a negative margin.
    ''' </summary>
    Private Sub Calcular_decPor()
        Try
            decPre = davIns(intI)("aPre")
        Catch exa As Exception
            decPre = 0
        End Try
        Try
            decCto = davIns(intI)("aCto")
        Catch exa As Exception
            decCto = 0
        End Try

        Try
            decPor = ((decPre - decCto) / decPre) * 100
        Catch exa As Exception
            decPor = 0
        End Try
        Try
            davIns(intI)("aPor") = decPor
        Catch exa As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the edit fields into the shared variables and then into the grid view. An item not in
    ''' PolCotIns gets a new row; otherwise the current grid row is edited. Unreadable text becomes
    ''' 0, except Tc, which becomes 1. Finally, the row's aPor is recomputed from the row's own
    ''' price and cost.
    ''' </summary>
    Private Sub Registra_EnGridIns()
        Dim exaInsCve As System.Exception
        Dim exaInsDes As System.Exception
        Dim exaPre As System.Exception
        Dim exaTc As System.Exception
        Dim exaMn As System.Exception
        Dim exaCto As System.Exception
        Dim exaFec As System.Exception
        '----------------------------------------------------
        '--- strCveIns Texto de la clave
        '--- strDesIns Texto de la descripción
        '--- decPre Variable decimal precio unitario
        '--- decCto Variable decimal costo unitario
        '--- datFec Variable tipo Date DateTime de la fecha
        Try
            strCveIns = txtIns.Text
        Catch exaInsCve
            strCveIns = ""
        End Try
        Try
            strDesIns = txtDes.Text.Trim
        Catch exaInsDes
            strDesIns = ""
        End Try
        Try
            decPre = txtUnit.Text
        Catch exaPre
            decPre = 0
        End Try
        Try
            decTc = txtTc.Text
        Catch exaTc
            decTc = 1
        End Try
        Try
            decMn = txtMn.Text
        Catch exaMn
            decMn = 0
        End Try
        Try
            decCto = txtCto.Text
        Catch exaCto
            decCto = 0
        End Try
        Try
            datFec = dtpFec.Value.Date
        Catch exaFec
            datFec = Today.Date
        End Try
        ' This must run after the controls are read and before the rows are written, because aVec
        ' takes strVec.
        Asignar_strvec()
        If bolExisteIns = False Then
            Dim vwFila As DataRowView
            Try
                vwFila = davIns.AddNew()
                vwFila.BeginEdit()
                vwFila("aIns") = strCveIns
                vwFila("aDes") = strDesIns
                vwFila("aPre") = decPre
                vwFila("aGpo") = intGpo
                vwFila("aCto") = decCto
                vwFila("aFec") = datFec
                ' decPor is still the value last computed by Exhibe_Porc or Calcular_decPor;
                ' Calcular_decPor below replaces it from the row.
                vwFila("aPor") = decPor
                vwFila("aHwd") = cmbHwd.SelectedIndex
                vwFila("aVec") = strVec
                vwFila("aTc") = decTc
                vwFila("aMn") = decMn
                vwFila.EndEdit()
                ' Calcular_decPor below reads the new row, wherever the view's sort has put it.
                For Me.intI = 0 To davIns.Count - 1
                    If davIns(intI).Row Is vwFila.Row Then Exit For
                Next
            Catch exa As Exception
                MessageBox.Show(exa.Message.ToString)
            End Try
        Else
            Try
                ' Edits the row at grdIns.CurrentRowIndex, so the grid must still be on the row
                ' whose key is being saved.
                davIns(grdIns.CurrentRowIndex)("aIns") = strCveIns
                davIns(grdIns.CurrentRowIndex)("aDes") = strDesIns
                davIns(grdIns.CurrentRowIndex)("aPre") = decPre
                davIns(grdIns.CurrentRowIndex)("aGpo") = intGpo
                davIns(grdIns.CurrentRowIndex)("aCto") = decCto
                davIns(grdIns.CurrentRowIndex)("aFec") = datFec
                davIns(grdIns.CurrentRowIndex)("aPor") = decPor
                davIns(grdIns.CurrentRowIndex)("aHwd") = cmbHwd.SelectedIndex
                davIns(grdIns.CurrentRowIndex)("aVec") = strVec
                davIns(grdIns.CurrentRowIndex)("aTc") = decTc
                davIns(grdIns.CurrentRowIndex)("aMn") = decMn
            Catch exa As Exception
                MessageBox.Show(exa.Message.ToString)
            End Try
        End If
        Try
            decPre = txtUnit.Text
        Catch exaPre
            decPre = 0
        End Try
        Try
            decCto = txtCto.Text
        Catch exaCto
            decCto = 0
        End Try
        ' Works on intI, which is either the new row's index found above or the current row set in
        ' Proceso_Grabar.
        Calcular_decPor()
    End Sub

    ''' <summary>
    ''' Writes the shared variables to PolCotIns: INSERT when bolExisteIns is False, otherwise
    ''' UPDATE by key. Values go through PreparaPrm on a fresh cmdDatos, so blank ones become a
    ''' literal NULL and the others become named parameters. Actualiza_datos then runs the text on
    ''' cnnBDPol.
    ''' </summary>
    Private Sub Grabar_Insumo()
        Dim exaAlt As System.Exception
        Dim exaCam As System.Exception
        '------------------------------------------------------------------------------------------------
        With Me
            ' The date is stored as eight-digit yyyyMMdd text, not as a date value.
            strFechag = Format(.dtpFec.Value.Date, "yyyyMMdd").ToString
        End With
        '-- strCveIns Texto de la clave
        '-- strDesIns Texto de la descripción
        '-- decPre Variable decimal precio unitario
        '-- decCto Variable decimal costo unitario
        '-- datFec Variable tipo Date DateTime de la fecha
        '---------------------
        If bolExisteIns = False Then
            Try
                '-- Registro nuevo
                With Me
                    cmdDatos = New SqlClient.SqlCommand
                    ' The INSERT is positional with twelve values, so their order must match
                    ' PolCotIns's column order: key, description, price, an always-blank value
                    ' (sent as NULL), group, 0, cost, date text, cmbHwd index, strVec, Tc, Mn.
                    .strIns = "INSERT INTO PolCotIns VALUES (" & _
                    PreparaPrm(cmdDatos, "@Ins", strCveIns) & "," & _
                    PreparaPrm(cmdDatos, "@Des", strDesIns) & "," & _
                    PreparaPrm(cmdDatos, "@Pre", CStr(decPre)) & "," & _
                    PreparaPrm(cmdDatos, "@Uni", "") & "," & _
                    PreparaPrm(cmdDatos, "@Gpo", CStr(intGpo)) & "," & _
                    PreparaPrm(cmdDatos, "@Ord", CStr(0)) & "," & _
                    PreparaPrm(cmdDatos, "@Cto", CStr(decCto)) & "," & _
                    PreparaPrm(cmdDatos, "@Fec", strFechag) & "," & _
                    PreparaPrm(cmdDatos, "@Hwd", CStr(cmbHwd.SelectedIndex)) & "," & _
                    PreparaPrm(cmdDatos, "@Vec", strVec) & "," & _
                    PreparaPrm(cmdDatos, "@Tc", CStr(decTc)) & "," & _
                    PreparaPrm(cmdDatos, "@Mn", CStr(decMn)) & _
                    ")"
                    dapIns.InsertCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
                    strDatos = strIns
                    Actualiza_datos()
                    ' Actualiza_datos handles its own errors, so this beep also sounds when
                    ' execution failed.
                    Beep()
                End With
            Catch exaAlt
                MessageBox.Show(exaAlt.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapIns.Dispose()
            End Try
        Else
            Try
                '-- Registro existente; cambiar
                With Me
                    cmdDatos = New SqlClient.SqlCommand
                    ' The UPDATE sets every column that the INSERT fills except the key, which
                    ' appears only in WHERE, and the blank and zero values in positions four and
                    ' six.
                    .strIns = "UPDATE PolCotIns SET PolCotIns_Des = " & PreparaPrm(cmdDatos, "@Des", strDesIns) & _
                    " ,PolCotIns_Pre = " & PreparaPrm(cmdDatos, "@Pre", CStr(decPre)) & _
                    " ,PolCotIns_Gpo = " & PreparaPrm(cmdDatos, "@Gpo", CStr(intGpo)) & _
                    " ,PolCotIns_Cto = " & PreparaPrm(cmdDatos, "@Cto", CStr(decCto)) & _
                    " ,PolCotIns_Fec = " & PreparaPrm(cmdDatos, "@Fec", strFechag) & _
                    " ,PolCotIns_Hwd = " & PreparaPrm(cmdDatos, "@Hwd", CStr(cmbHwd.SelectedIndex)) & _
                    " ,PolCotIns_Vec = " & PreparaPrm(cmdDatos, "@Vec", strVec) & _
                    " ,PolCotIns_Tc = " & PreparaPrm(cmdDatos, "@Tc", CStr(decTc)) & _
                    " ,PolCotIns_Mn = " & PreparaPrm(cmdDatos, "@Mn", CStr(decMn)) & _
                    " WHERE PolCotIns_Ins = " & PreparaPrm(cmdDatos, "@Ins", strCveIns)
                    dapIns.InsertCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
                    strDatos = strIns
                    Actualiza_datos()
                    Beep()
                End With
            Catch exaCam
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Executes strDatos as a non-query on cmdDatos, keeping the parameters PreparaPrm attached,
    ''' over a newly opened cnnBDPol. It shows any error, then disposes the command and closes the
    ''' connection, so cmdDatos must be rebuilt before the next call.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            '-- Establecer la conexión a la base de datos
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos.CommandText = strDatos
            cmdDatos.Connection = cnnBDPol
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            '-- Si hay algún error lo mostramos
            Dim er As String = ex.Message.ToString()
            MessageBox.Show(er, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '-- Cerramos la conexión
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to code entry. It clears the boxes and checkboxes, locks every edit control
    ''' and the save button, leaves only txtIns open, and sets bolOpe True so the next code typed is
    ''' searched in the grid first. Clearing txtIns starts no lookup because its length is below
    ''' MaxLength. Shared amounts such as decTc keep their values.
    ''' </summary>
    Private Sub Inicializa_Campos()
        '-- Inicializa los campos
        txtIns.Text = ""
        txtDes.Text = ""
        txtUnit.Text = ""
        txtTc.Text = ""
        txtMn.Text = ""
        txtCto.Text = ""
        lblPor.Text = ""
        dtpFec.Value = Now
        txtIns.Enabled = True
        tbaPrincipal.Buttons(2).Enabled = False
        txtDes.Enabled = False
        txtUnit.Enabled = False
        txtTc.Enabled = False
        txtMn.Enabled = False
        txtCto.Enabled = False
        dtpFec.Enabled = False
        cmbHwd.Enabled = False
        cmbIvaInt.Enabled = False
        cmbIvaFro.Enabled = False
        chkVec1.Enabled = False
        chkVec2.Enabled = False
        chkVec3.Enabled = False
        '--
        bolOpe = True
        chkVec1.Checked = False
        chkVec2.Checked = False
        chkVec3.Checked = False
    End Sub

    ''' <summary>
    ''' Opposite of Inicializa_Campos: it locks txtIns so the key cannot change during editing,
    ''' unlocks the other controls and the save button, and shows the shared variables. Exhibe_Porc
    ''' then re-reads the boxes just formatted, and Exhibir_strvec sets the checkboxes and combos
    ''' from strVec.
    ''' </summary>
    Private Sub Exhibe_Campos()
        tbaPrincipal.Buttons(2).Enabled = True
        '-- Clave de insumo
        txtIns.Enabled = False
        txtDes.Enabled = True
        txtUnit.Enabled = True
        txtTc.Enabled = True
        txtMn.Enabled = True
        txtCto.Enabled = True
        dtpFec.Enabled = True
        cmbHwd.Enabled = True
        cmbIvaInt.Enabled = True
        cmbIvaFro.Enabled = True
        chkVec1.Enabled = True
        chkVec2.Enabled = True
        chkVec3.Enabled = True


        txtDes.Text = strDesIns
        txtUnit.Text = Format(decPre, "#,##0.00").ToString
        txtTc.Text = Format(decTc, "#,##0.0000").ToString
        txtMn.Text = Format(decMn, "#,##0.00").ToString
        txtCto.Text = Format(decCto, "#,##0.00").ToString
        cmbHwd.SelectedIndex = intHwd
        Exhibe_Porc()

        Exhibir_strvec()
    End Sub

    ''' <summary>
    ''' Recomputes the margin from the text boxes, not from the grid. Unreadable price or cost
    ''' becomes 0, Tc becomes 1, and a 0 price gives 0%; for example, price 80.00 and cost 60.00
    ''' show 25.00. It also refreshes decPre, decCto, decTc and decMn, which the save reads later.
    ''' </summary>
    Private Sub Exhibe_Porc()
        '-- Calcula el porcentaje
        Dim exaFec As System.Exception
        Dim exaPre As System.Exception
        Dim exaCto As System.Exception
        Dim exaTc As System.Exception
        Dim exaMn As System.Exception
        Dim exaPor As System.Exception
        '--
        Try
            ' datFec holds the last grid row clicked, or the picker's date once Enter is pressed on
            ' cost or price. For a code typed by hand it keeps whatever date it held before.
            dtpFec.Value = datFec.Date
        Catch exaFec
            dtpFec.Value = Today.Date
        End Try
        Try
            decPre = txtUnit.Text
        Catch exaPre
            decPre = 0
        End Try
        Try
            decTc = txtTc.Text
        Catch exaTc
            decTc = 1
        End Try
        Try
            decMn = txtMn.Text
        Catch exaMn
            decMn = 0
        End Try
        Try
            decCto = txtCto.Text
        Catch exaCto
            decCto = 0
        End Try
        Try
            decPor = ((decPre - decCto) / decPre) * 100
        Catch exaPor
            decPor = 0
        End Try
        lblPor.Text = (Format(decPor, "##0.00").ToString)
    End Sub

    ''' <summary>
    ''' Builds a quoted SQL literal: blank input gives the word NULL; otherwise single quotes are
    ''' doubled and the trimmed text is wrapped in quotes, so AB'C becomes 'AB''C'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" & strValor.Trim & "'"
        End If
    End Function

    Private Function PreparaPrm(ByVal cmdSql As SqlClient.SqlCommand, ByVal strNombre As String, ByVal strValor As String) As String
        If strValor.Trim = "" Then
            PreparaPrm = "NULL"
        Else
            cmdSql.Parameters.AddWithValue(strNombre, strValor.Trim)
            PreparaPrm = strNombre
        End If
    End Function

    ''' <summary>
    ''' Loads the clicked row into the shared variables and the edit fields. bolOpe is set False
    ''' before txtIns.Text is written, so the TextChanged lookup that the write triggers only reads
    ''' the PolCotIns flags. Unreadable columns fall back to blank or 0, with Tc 1 and today's date,
    ''' and any other error is ignored.
    ''' </summary>
    Private Sub grdIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.Click
        '-- Click del grid de insumos
        Dim exaCve As System.Exception
        Dim exaDes As System.Exception
        Dim exaPre As System.Exception
        Dim exaTc As System.Exception
        Dim exaMn As System.Exception
        Dim exaCto As System.Exception
        Dim exaFec As System.Exception
        Dim exaHwd As System.Exception
        Dim exaGpo As System.Exception
        Dim exaCeldaGpo As System.Exception
        Dim exa As System.Exception
        Try
            '-- Se está introduciendo el cursor al grid
            bolOpe = False
            If grdIns.CurrentRowIndex <> -1 Then
                '-- Seleccionar un renglón en el grid
                grdIns.Select(grdIns.CurrentRowIndex)
            End If
            '-- txtIns clave
            Try
                strCveIns = davIns(grdIns.CurrentRowIndex)("aIns").ToString.Trim
            Catch exaCve
                strCveIns = ""
            End Try
            txtIns.Text = strCveIns
            '-- strDesIns descripción
            Try
                strDesIns = davIns(grdIns.CurrentRowIndex)("aDes").ToString.Trim
            Catch exaDes
                strDesIns = ""
            End Try
            '-- decPre,  precio
            Try
                decPre = davIns(grdIns.CurrentRowIndex)("aPre")
            Catch exaPre
                decPre = 0
            End Try
            '-- decTc
            Try
                decTc = davIns(grdIns.CurrentRowIndex)("aTc")
            Catch exaTc
                decTc = 1
            End Try
            '-- decMn
            Try
                decMn = davIns(grdIns.CurrentRowIndex)("aMn")
            Catch exaMn
                decMn = 0
            End Try
            '-- decCto, Variable decimal costo unitario
            Try
                decCto = davIns(grdIns.CurrentRowIndex)("aCto")
            Catch exaCto
                decCto = 0
            End Try
            '-- datFec, Variable tipo Date DateTime de la fecha
            Try
                datFec = davIns(grdIns.CurrentRowIndex)("aFec")
            Catch exaFec
                datFec = Today.Date
            End Try
            '-------------
            If grdGpo.CurrentRowIndex <> -1 Then
                '-- Deselecciona un renglón en el grid
                grdGpo.UnSelect(grdGpo.CurrentRowIndex)
            End If
            '--
            Try
                intHwd = davIns(grdIns.CurrentRowIndex)("aHwd")
            Catch exaHwd
                intHwd = 0
            End Try
            '--
            Try
                intGpo = davIns(grdIns.CurrentRowIndex)("aGpo")
            Catch exaGpo
                intGpo = 0
            End Try
            Try
                ' Moves the group grid to row intGpo - 1, which assumes group key n sits at row n
                ' - 1 of vwCotGpo; any error here is ignored.
                grdGpo.CurrentRowIndex = intGpo - 1
                If grdGpo.CurrentRowIndex <> -1 Then
                    grdGpo.Select(intGpo - 1)
                End If
            Catch exaCeldaGpo

            End Try
            '--- Campos para captura
            Exhibe_Campos()
        Catch exa
        End Try

    End Sub

    ''' <summary>
    ''' A double-click deletes the current item. The key is read before the row leaves the view,
    ''' because afterwards the index points at another row; Borrar_Insumo then deletes the key in
    ''' PolCotIns.
    ''' </summary>
    Private Sub grdIns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.DoubleClick
        If davIns.Count > 0 Then
            '-- txtIns clave
            strCveIns = davIns(grdIns.CurrentRowIndex)("aIns").ToString.Trim
            '-- Borrar de la tabla
            davIns.Delete(grdIns.CurrentRowIndex)
            '-- Borrar de la base
            Borrar_Insumo()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the key in strCveIns from PolCotIns, then reloads the grid with Exhibe_Ins so the
    ''' view matches the table again.
    ''' </summary>
    Private Sub Borrar_Insumo()
        Try
            cmdDatos = New SqlClient.SqlCommand
            strIns = "DELETE PolCotIns WHERE PolCotIns_Ins = " & PreparaPrm(cmdDatos, "@Ins", strCveIns)
            dapIns.DeleteCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
            '-- Actualizar tabla
            strDatos = strIns
            Actualiza_datos()
            Exhibe_Ins()
            Beep()
        Catch exa As Exception
            MessageBox.Show(exa.Message.ToString)
        Finally
            dapIns.Dispose()
        End Try
    End Sub
    '****************************************************************************
    '-----------------------------------------------------------------------------
    Private Sub Exhibe_Gpo()
        ' Fills the group grid from vwCotGpo, then sets intGpo from the current group's aCve, or
        ' to 1 when there is no group or it cannot be read.
        Try
            '-- Establecer la conexión a la base de datos
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            '-- Creamos la cadena de la sentencia SELECT
            strGpo = "SELECT * FROM vwCotGpo "
            '-- Asociamos a la sentencia SELECT el objeto command
            dapGpo.SelectCommand = New SqlClient.SqlCommand(strGpo, cnnBDPol)
            '-- Limpiamos la tabla
            dasGpo = New DataSet
            dapGpo.Fill(dasGpo, "tabGpo")
            '-- Enlazamos el repetidor con los datos del DataSet
            datGpo = dasGpo.Tables("tabGpo")
            If Not dasGpo Is Nothing Then
                '-- Definimos la vista
                davGpo = New DataView
                davGpo = dasGpo.Tables("tabGpo").DefaultView
                '-- Asociamos la vista al grid
                grdGpo.DataSource = davGpo
                '-- seleccionar el primer registro
                '-- seleccionar el primer registro
                If grdGpo.CurrentRowIndex <> -1 Then
                    grdGpo.Select(0)
                End If
            End If
        Catch ex As Exception
            '-- Si hay algún error lo mostramos
            Dim er As String = ex.Message.ToString()
            MessageBox.Show(er, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '-- Cerramos la conexión
            dapGpo.Dispose()
            dasGpo.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        '---
        Try
            intGpo = davGpo(grdGpo.CurrentRowIndex)("aCve")
        Catch exa As Exception
            intGpo = 1
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a group changes only intGpo, and the item takes that value when it is saved.
    ''' </summary>
    Private Sub grdGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.Click
        Dim exaGpo As System.Exception
        Dim exa As System.Exception
        Try
            If grdGpo.CurrentRowIndex <> -1 Then
                '-- Seleccionar un renglón en el grid
                grdGpo.Select(grdGpo.CurrentRowIndex)
            End If
            Try
                intGpo = davGpo(grdGpo.CurrentRowIndex)("aCve")
            Catch exaGpo
                intGpo = 1
            End Try
        Catch exa
        End Try
    End Sub

    ''' <summary>
    ''' Adds each vwCotIva row's aPor to both combos in the same order, so indexes 0 and 1 in
    ''' Asignar_strvec and Exhibir_strvec refer to the first two rates. Load calls this before any
    ''' Exhibir_strvec, which needs the items to be present.
    ''' </summary>
    Private Sub Cargar_ComboIva()
        '--- Se colocan los registros de la tabla en los combobox
        Cargar_Ivas()
        For Me.intI = 0 To davIva.Count - 1
            '------------------------------------------------------------------
            cmbIvaInt.Items.Add(davIva(intI)("aPor"))
            cmbIvaFro.Items.Add(davIva(intI)("aPor"))
            '------------------------------------------------------------------
        Next
    End Sub

    ''' <summary>
    ''' Loads vwCotIva into davIva for Cargar_ComboIva to read, rebuilding the DataSet first so a
    ''' repeat call starts from an empty table.
    ''' </summary>
    Private Sub Cargar_Ivas()
        Try
            '-- Establecer la conexión a la base de datos
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            '-- Creamos la cadena de la sentencia SELECT
            strIva = "SELECT * FROM vwCotIva "
            '-- Asociamos a la sentencia SELECT el objeto command
            dapIva.SelectCommand = New SqlClient.SqlCommand(strIva, cnnBDPol)
            '-- Limpiamos la tabla
            dasIva = New DataSet
            dapIva.Fill(dasIva, "tabIva")
            '-- Enlazamos el repetidor con los datos del DataSet
            datIva = dasIva.Tables("tabIva")
            If Not dasIva Is Nothing Then
                '-- Definimos la vista
                davIva = New DataView
                davIva = dasIva.Tables("tabIva").DefaultView
            End If
        Catch ex As Exception
            '-- Si hay algún error lo mostramos
            Dim er As String = ex.Message.ToString()
            MessageBox.Show(er, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '-- Cerramos la conexión
            dapIva.Dispose()
            dasIva.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

End Class
