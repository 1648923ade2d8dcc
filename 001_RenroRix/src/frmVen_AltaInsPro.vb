' Lets the user choose a configuration and keep its list of supply lines in the PolCotPro table,
' showing them in grdIns. Loading fills four grids from the views vwCotPro, vwCotIns, vwCotGpo and
' vwCotCnf, then resets the entry boxes. When txtPro reaches its MaxLength and Leer_Pro finds the
' key in PolCotCnf, the lines are shown and the supply key box opens. A full-length key in txtIns
' is looked up in PolCotIns to fill description, price and lblHwd; quantity and order follow, and
' Enter in txtOrd runs Proceso_Grabar. That method writes the line into the bound view and then
' inserts or updates PolCotPro, while every lookup reports through the shared flag bolExisteIns.
Imports System.Data
Imports System.Text
Imports System.Windows.Forms
Public Class frmVen_AltaInsPro
    ''' <summary>
    ''' Both connections are reused by every query method. Each method assigns ConnectionString and
    ''' opens the connection, then closes and disposes it in its Finally block. Because the earlier
    ''' call disposed it, the string is always set again before Open.
    ''' </summary>
    Dim cnnBDOpe As New SqlClient.SqlConnection
    Dim cnnBDPol As New SqlClient.SqlConnection
    Dim dapIns As New SqlClient.SqlDataAdapter
    Dim cmdIns As New SqlClient.SqlCommand
    Dim darIns As SqlClient.SqlDataReader
    ''' <summary>
    ''' dasIns is rebuilt by each Exhibe_Ins call. davIns is its default view and is bound to
    ''' grdIns, so grid row indexes and view indexes line up. All line edits, additions and
    ''' deletions go through davIns, and lblIns shows its count.
    ''' </summary>
    Dim dasIns As New DataSet
    Dim strIns As String
    Dim davIns As New DataView
    Dim datIns As New DataTable
    Dim dapCat As New SqlClient.SqlDataAdapter
    Dim cmdCat As New SqlClient.SqlCommand
    Dim darCat As SqlClient.SqlDataReader
    Dim dasCat As New DataSet
    Dim strCat As String
    Dim davCat As New DataView
    Dim datCat As New DataTable
    Dim dapGpo As New SqlClient.SqlDataAdapter
    Dim cmdGpo As New SqlClient.SqlCommand
    Dim darGpo As SqlClient.SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim davGpo As New DataView
    Dim datGpo As New DataTable
    Dim dapPro As New SqlClient.SqlDataAdapter
    Dim cmdPro As New SqlClient.SqlCommand
    Dim darPro As SqlClient.SqlDataReader
    Dim dasPro As New DataSet
    Dim strPro As String
    Dim davPro As New DataView
    Dim datPro As New DataTable
    Dim strDatos As String
    Dim cmdDatos As New SqlClient.SqlCommand
    ''' <summary>
    ''' Result of the most recent lookup among Leer_Pro, Leer_CotIns and Leer_CotProIns. Each of
    ''' them sets it to False first, so a caller must read it right after its own call, before
    ''' another lookup overwrites it.
    ''' </summary>
    Dim bolExisteIns As Boolean
    Dim bolOpe As Boolean
    Dim bolGrd As Boolean
    Dim strDesIns As String
    Dim strUni As String
    Dim strCveIns As String
    Dim strFechag As String
    Dim strCveCnf As String
    Dim strCvePro As String
    Dim strVec As String
    ''' <summary>
    ''' Shared price value. Leer_CotIns sets it from the catalog, Registra_EnGridIns sets it from
    ''' txtUnit, and Calcular_Porc leaves it at the last grid row's aPre. txtCant_KeyDown multiplies
    ''' whichever value was set last.
    ''' </summary>
    Dim decPre As Decimal
    Dim decCto As Decimal
    Dim decPor As Decimal
    Dim decTot As Decimal
    ''' <summary>
    ''' Group key from the selected grdGpo row, column aCve. It falls back to 1 when no row can be
    ''' read and is written into every line saved afterwards.
    ''' </summary>
    Dim intGpo As Integer
    Dim intI As Integer
    Dim intCan As Integer
    ''' <summary>
    ''' Order number for the line being entered. Inicializar_Registro adds 1 to it and shows the
    ''' result in txtOrd, so the next line proposes the order after the last one parsed or proposed.
    ''' </summary>
    Dim intOrd As Integer
    ''' <summary>
    ''' Value read from column 8 of PolCotIns. It is shown in lblHwd and copied into the aHwd column
    ''' of grid rows.
    ''' </summary>
    Dim intHwd As Integer
    Dim datFec As Date
    ''' <summary>
    ''' The order matters. Inicializa_Campos clears the boxes first, then the grids are filled.
    ''' Inicializar_Registro then raises intOrd from 0 to 1, so the first proposed order is 1.
    ''' </summary>
    Private Sub frmVen_AltaInsPro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblHwd.Text = ""
        Me.grdCat.Enabled = False
        Inicializa_Campos()
        ' txtPro is still empty here, so PreparaStr yields NULL. Under SQL Server's default null
        ' handling, aCnf = NULL matches no row, so grdIns starts bound but empty.
        Exhibe_Ins()
        Exhibe_Cat()
        Exhibe_Gpo()
        Exhibe_Pro()
        Inicializar_Registro()
        Me.txtIns.Enabled = False
        Me.txtPro.Focus()
    End Sub
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Cases are chosen by the button's position in the toolbar's Buttons collection, so moving
        ' a button changes which branch runs.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2 'Grabar
                Cursor.Current = Cursors.WaitCursor
                Proceso_Grabar()
                Me.txtIns.Focus()
                Cursor.Current = Cursors.Default
            Case 4 'Cancelar
                Cursor.Current = Cursors.WaitCursor
                ' Cancel discards the current entry and reloads grdIns for the now empty txtPro,
                ' which shows no lines. It reopens txtPro so another configuration can be chosen.
                ' Inicializar_Registro raises intOrd once more.
                Inicializa_Campos()
                Inicializar_Registro()
                Me.txtPro.Text = ""
                Exhibe_Ins()
                Me.txtIns.Enabled = False
                Me.grdCat.Enabled = False
                Me.txtPro.Text = ""
                Me.txtPro.Enabled = True
                Me.txtPro.Focus()
                Cursor.Current = Cursors.Default
            Case 6 'Imprimir
                Cursor.Current = Cursors.WaitCursor
                Cursor.Current = Cursors.Default
        End Select
    End Sub
    Private Sub txtIns_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIns.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' The supply key must be exactly 6 characters long. A shorter key stays in the box
            ' with an error marker.
            If Len(Me.txtIns.Text) <> 6 Then
                Beep()
                Me.ErrorProv.SetError(Me.txtIns, "Debe ser de 6 dígitos")
                Me.txtIns.Focus()
            Else
                Me.txtDes.Focus()
            End If
        End If
    End Sub
    Private Sub txtIns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIns.KeyPress
        ' Enter, Tab and Escape are swallowed so they add nothing to the text; KeyDown handles
        ' Enter. Digits and other control characters such as Backspace pass, and every other key
        ' is blocked.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtIns_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIns.TextChanged
        ' The lookup fires only when the length equals MaxLength. That includes text set in code
        ' by grdCat_DoubleClick and grdIns_Click, while clearing the box to "" does not reach it.
        If Len(Me.txtIns.Text) = Me.txtIns.MaxLength Then
            Me.strCveIns = Me.txtIns.Text
            ' Leer_CotIns also fills txtDes, txtUnit and lblHwd from the catalog row. On success,
            ' Exhibe_Campos locks the key and opens quantity and order.
            Leer_CotIns()
            If Not bolExisteIns Then
                Beep()
                Me.ErrorProv.SetError(Me.txtIns, "No existe")
                Exit Sub
            End If
            Me.ErrorProv.SetError(Me.txtIns, "")
            Exhibe_Campos()
            Me.txtCant.Focus()
        End If
    End Sub
    Private Sub txtDes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Me.txtUnit.Focus()
        End If
    End Sub
    Private Sub txtUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUnit.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Me.txtUnit.Text = Format(CDec(Me.txtUnit.Text), "##0.00").ToString
            Proceso_Grabar()
        End If
    End Sub
    Private Sub txtUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnit.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Or e.KeyChar = Chr(46) Or e.KeyChar = Chr(45) Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Proceso_Grabar()
        Me.strIns = "SELECT * FROM PolCotPro WHERE PolCotPro_Cnf = " + PreparaStr(Me.txtPro.Text) + _
                    " AND PolCotPro_Ins = " + PreparaStr(Me.strCveIns)
        ' Rereading the catalog by strCveIns confirms the key and refreshes the description, price
        ' and intHwd. Registra_EnGridIns then copies those values into the grid. A missing key
        ' stops here, so neither the grid nor the table changes.
        Leer_CotIns()
        If Not bolExisteIns Then
            Beep()
            Me.ErrorProv.SetError(Me.txtIns, "No existe")
            Exit Sub
        End If
        ' The grid row is written before the database row. A failed statement in Grabar_InsumoPro
        ' does not undo the in-memory change.
        Registra_EnGridIns()
        Grabar_InsumoPro()
        ' Inicializa_Campos clears only the key, description, price and total and resets bolGrd.
        ' txtCant and txtOrd keep their values until Inicializar_Registro runs.
        Inicializa_Campos()
    End Sub
    Private Sub Leer_Ins()
        Try
            bolExisteIns = False
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            Me.strIns = "SELECT * FROM OpeIns WHERE OpeIns_Cve = " + PreparaStr(Me.strCveIns)
            Me.cmdIns = New SqlClient.SqlCommand(Me.strIns, cnnBDOpe)
            Me.dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            darIns = cmdIns.ExecuteReader()
            If darIns.HasRows Then
                If darIns.Read Then
                    Try
                        Me.strDesIns = darIns.GetString(1).Trim
                    Catch ex As Exception
                        Me.strDesIns = ""
                    End Try
                    Me.txtDes.Text = Me.strDesIns
                    Try
                        Me.decPre = darIns.GetDecimal(23)
                    Catch ex As Exception
                        Me.decPre = Nothing
                    End Try
                    Me.txtUnit.Text = Format(Me.decPre, "#,##0.00")
                    bolExisteIns = True
                End If
            Else
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        Finally
            Me.cmdIns.Dispose()
            Me.dapIns.Dispose()
            If Me.darIns IsNot Nothing Then Me.darIns.Close()
            Me.cnnBDOpe.Close()
            Me.cnnBDOpe.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Checks whether the pair strCveCnf and strCveIns already has a PolCotPro row, without reading
    ''' any column. Grabar_InsumoPro uses the answer to choose between INSERT and UPDATE.
    ''' </summary>
    Private Sub Leer_CotProIns()
        Try
            bolExisteIns = False
            cnnBDOpe.ConnectionString = modstrcnnBDPol
            cnnBDOpe.Open()
            'Crea el objeto SELECT para leer el Insumo
            Me.strIns = "SELECT * FROM PolCotPro WHERE PolCotPro_Cnf = " + PreparaStr(Me.strCveCnf) + " AND PolCotPro_Ins = " + PreparaStr(Me.strCveIns)
            Me.cmdIns = New SqlClient.SqlCommand(Me.strIns, cnnBDOpe)
            Me.dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            darIns = cmdIns.ExecuteReader()
            If darIns.HasRows Then
                If darIns.Read Then
                    bolExisteIns = True
                End If
            Else
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        Finally
            Me.cmdIns.Dispose()
            Me.dapIns.Dispose()
            If Me.darIns IsNot Nothing Then Me.darIns.Close()
            Me.cnnBDOpe.Close()
            Me.cnnBDOpe.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Checks that strCveCnf exists in PolCotCnf and reports the result only through bolExisteIns.
    ''' </summary>
    Private Sub Leer_Pro()
        Try
            bolExisteIns = False
            cnnBDOpe.ConnectionString = modstrcnnBDPol
            cnnBDOpe.Open()
            Me.strIns = "SELECT * FROM PolCotCnf WHERE PolCotCnf_Cve = " + PreparaStr(Me.strCveCnf)
            Me.cmdIns = New SqlClient.SqlCommand(Me.strIns, cnnBDOpe)
            Me.dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            darIns = cmdIns.ExecuteReader()
            If darIns.HasRows Then
                If darIns.Read Then
                    bolExisteIns = True
                End If
            Else
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        Finally
            Me.cmdIns.Dispose()
            Me.dapIns.Dispose()
            If Me.darIns IsNot Nothing Then Me.darIns.Close()
            Me.cnnBDOpe.Close()
            Me.cnnBDOpe.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Columns are read by position: 1 is the description, 2 the price, 8 the value shown in lblHwd
    ''' and 9 strVec, so the column order of PolCotIns matters. Only the first matching row is used.
    ''' </summary>
    Private Sub Leer_CotIns()
        Try
            bolExisteIns = False
            Me.strVec = "00000"
            cnnBDOpe.ConnectionString = modstrcnnBDPol
            cnnBDOpe.Open()
            Me.strIns = "SELECT * FROM PolCotIns WHERE PolCotIns_Ins = " + PreparaStr(Me.strCveIns)
            Me.cmdIns = New SqlClient.SqlCommand(Me.strIns, cnnBDOpe)
            Me.dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDOpe)
            darIns = cmdIns.ExecuteReader()
            If darIns.HasRows Then
                If darIns.Read Then
                    Try
                        Me.strDesIns = darIns.GetString(1).Trim
                    Catch ex As Exception
                        Me.strDesIns = ""
                    End Try
                    Me.txtDes.Text = Me.strDesIns
                    Try
                        ' Each field falls back on its own. A NULL or non-decimal price makes
                        ' GetDecimal throw, so decPre becomes 0 and txtUnit shows 0.00 while the
                        ' row still counts as found.
                        Me.decPre = darIns.GetDecimal(2)
                    Catch ex As Exception
                        Me.decPre = Nothing
                    End Try
                    Me.txtUnit.Text = Format(Me.decPre, "#,##0.00")
                    Try
                        Me.intHwd = darIns.GetInt32(8)
                    Catch ex As Exception
                        Me.intHwd = Nothing
                    End Try
                    Me.lblHwd.Text = Me.intHwd.ToString
                    Try
                        Me.strVec = darIns.GetString(9)
                    Catch ex As Exception
                        Me.strVec = "00000"
                    End Try
                    bolExisteIns = True
                End If
            Else
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        Finally
            Me.cmdIns.Dispose()
            Me.dapIns.Dispose()
            If Me.darIns IsNot Nothing Then Me.darIns.Close()
            Me.cnnBDOpe.Close()
            Me.cnnBDOpe.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Each call builds a new DataSet, so in-memory edits not yet saved are replaced by what
    ''' vwCotPro returns for the key in txtPro. The rows come sorted by aCnf, aGpo and aOrd.
    ''' </summary>
    Private Sub Exhibe_Ins()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            Me.strIns = "SELECT * FROM vwCotPro WHERE aCnf = " + PreparaStr(Me.txtPro.Text) + " ORDER BY aCnf, aGpo, aOrd"
            Me.dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
            Me.dasIns = New DataSet
            Me.dapIns.Fill(dasIns, "tabIns")
            Me.datIns = Me.dasIns.Tables("tabIns")
            If Not Me.dasIns Is Nothing Then
                Me.davIns = New DataView
                Me.davIns = Me.dasIns.Tables("tabIns").DefaultView
                Me.grdIns.DataSource = Me.davIns
                ' CurrentRowIndex is -1 when the grid is empty, so the first row is selected only
                ' when one exists.
                If Me.grdIns.CurrentRowIndex <> -1 Then
                    Me.grdIns.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.dapIns.Dispose()
            Me.dasIns.Dispose()
            Me.cnnBDPol.Close()
            Me.cnnBDPol.Dispose()
        End Try
        ' These lines run after the Try block, so they also run when the fill failed, over
        ' whatever davIns then holds.
        Calcular_Porc()
        Me.lblIns.Text = Me.davIns.Count.ToString
    End Sub
    ''' <summary>
    ''' Fills the supply catalog ordered by aIns. grdCat stays disabled until a configuration is
    ''' accepted, and a double-click then copies a key into txtIns.
    ''' </summary>
    Private Sub Exhibe_Cat()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            Me.strCat = "SELECT * FROM vwCotIns ORDER BY aIns"
            Me.dapCat.SelectCommand = New SqlClient.SqlCommand(strCat, cnnBDPol)
            Me.dasCat = New DataSet
            Me.dapCat.Fill(dasCat, "tabCat")
            Me.datCat = Me.dasCat.Tables("tabCat")
            If Not Me.dasCat Is Nothing Then
                Me.davCat = New DataView
                Me.davCat = Me.dasCat.Tables("tabCat").DefaultView
                Me.grdCat.DataSource = Me.davCat
                If Me.grdCat.CurrentRowIndex <> -1 Then
                    Me.grdCat.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.dapCat.Dispose()
            Me.dasCat.Dispose()
            Me.cnnBDPol.Close()
            Me.cnnBDPol.Dispose()
        End Try
        Me.lblCat.Text = Me.davCat.Count.ToString
    End Sub
    ''' <summary>
    ''' The field intI serves as the loop counter because Calcular_decPor reads it to pick the row,
    ''' so nothing inside may change intI.
    ''' </summary>
    Private Sub Calcular_Porc()
        For intI = 0 To davIns.Count - 1
            Calcular_decPor()
        Next
    End Sub
    ''' <summary>
    ''' Computes the margin as a percentage of price, (aPre - aCto) / aPre * 100, and stores it in
    ''' the row's aPor column in memory only. For example, aPre 200 and aCto 150 give (50 / 200) *
    ''' 100 = 25.
    ''' </summary>
    Private Sub Calcular_decPor()
        Try
            decPre = CDec(Me.davIns(intI).Item("aPre"))
        Catch ex As Exception
            decPre = 0
        End Try
        Try
            decCto = CDec(Me.davIns(intI).Item("aCto"))
        Catch ex As Exception
            decCto = 0
        End Try
        Try
            ' When aPre is 0, Decimal division throws DivideByZeroException and the margin becomes
            ' 0. A DBNull or non-numeric value already became 0 in the reads above.
            decPor = ((decPre - decCto) / decPre) * 100
        Catch ex As Exception
            decPor = 0
        End Try
        Try
            ' If the view has no writable aPor column, the assignment fails quietly and the row
            ' keeps its old value.
            Me.davIns(intI).Item("aPor") = decPor
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the form into the shared fields and then into davIns. Defaults apply when text does
    ''' not convert: quantity 1, price 0 and order 1. The empty-txtPro check only sets the error
    ''' marker; the method goes on and writes the row.
    ''' </summary>
    Private Sub Registra_EnGridIns()
        Try
            strCveCnf = Me.txtPro.Text
        Catch ex As Exception
            strCveCnf = ""
        End Try
        If Me.txtPro.Text = "" Then
            Beep()
            Me.ErrorProv.SetError(Me.txtPro, "Ingrese una configuración.")
        Else
            Me.ErrorProv.SetError(Me.txtPro, "")
        End If
        Try
            strCveIns = Me.txtIns.Text
        Catch ex As Exception
            strCveIns = ""
        End Try
        Try
            strDesIns = Me.txtDes.Text.Trim
        Catch ex As Exception
            strDesIns = ""
        End Try
        Try
            intCan = CInt(Me.txtCant.Text)
        Catch ex As Exception
            intCan = 1
        End Try
        Try
            decPre = CDec(Me.txtUnit.Text)
        Catch ex As Exception
            decPre = 0
        End Try
        Try
            intOrd = CInt(Me.txtOrd.Text)
        Catch ex As Exception
            intOrd = 1
        End Try
        ' Looks for a line with the same supply key, comparing trimmed text, so "001234 " matches
        ' "001234". A match becomes the grid's current row and switches to overwrite mode. If
        ' several rows match, the last one wins.
        If Not bolGrd Then
            For intK As Integer = 0 To Me.davIns.Count - 1
                If Me.davIns(intK).Item("aIns").ToString.Trim = strCveIns.Trim Then
                    Me.grdIns.CurrentRowIndex = intK
                    bolGrd = True
                End If
            Next
        End If
        ' bolGrd is True after a click on grdIns or when the supply is already a line. Then the
        ' current grid row is overwritten; otherwise a new row is appended. Both reset methods set
        ' it back to False.
        If Not bolGrd Then
            Try
                ' AddNew creates the row in the view, and EndEdit commits it to the underlying
                ' table. Every column named here must exist in the vwCotPro result.
                With Me.davIns.AddNew
                    .BeginEdit()
                    .Item("aCnf") = strCveCnf
                    .Item("aIns") = strCveIns
                    .Item("aDes") = strDesIns
                    .Item("aCan") = intCan
                    .Item("aPre") = decPre
                    .Item("aGpo") = intGpo
                    .Item("aOrd") = intOrd
                    .Item("aHwd") = intHwd
                    .EndEdit()
                End With
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString())
            End Try
        Else
            Try
                ' Writes into the view row at the grid's current index. This works because grdIns
                ' is bound directly to davIns, so both use the same row order.
                Me.davIns(Me.grdIns.CurrentRowIndex).Item("aCnf") = strCveCnf
                Me.davIns(Me.grdIns.CurrentRowIndex).Item("aIns") = strCveIns
                Me.davIns(Me.grdIns.CurrentRowIndex).Item("aDes") = strDesIns
                Me.davIns(Me.grdIns.CurrentRowIndex).Item("aCan") = intCan
                Me.davIns(Me.grdIns.CurrentRowIndex).Item("aPre") = decPre
                Me.davIns(Me.grdIns.CurrentRowIndex).Item("aGpo") = intGpo
                Me.davIns(Me.grdIns.CurrentRowIndex).Item("aOrd") = intOrd
                Me.davIns(Me.grdIns.CurrentRowIndex).Item("aHwd") = intHwd
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString())
            End Try
        End If
        Try
            decPre = CDec(Me.txtUnit.Text)
        Catch ex As Exception
            decPre = 0
        End Try
        Me.lblIns.Text = Me.davIns.Count.ToString
    End Sub
    Private Sub Grabar_Insumo()
        If Not bolExisteIns Then
            Try
                Me.strIns = "INSERT INTO PolCotPro VALUES (" + _
                            PreparaStr(strCveCnf) + "," + _
                            PreparaStr(strCveIns) + "," + _
                            PreparaStr((intCan)) + "," + _
                            PreparaStr((intGpo)) + "," + _
                            PreparaStr(intOrd) + ")"
                Me.dapIns.InsertCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
                Me.strDatos = strIns
                Actualiza_datos()
                Beep()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.dapIns.Dispose()
            End Try
        Else
            Try
                Me.strIns = "UPDATE PolCotPro SET PolCotIns_Cnf = " + PreparaStr(strCveCnf) + _
                                             " ,PolCotIns_Ins = " + PreparaStr(strCveIns) + _
                                             " ,PolCotIns_Can = " + PreparaStr((intCan)) + _
                                             " ,PolCotIns_Gpo = " + PreparaStr((intGpo)) + _
                                             " ,PolCotIns_Ord = " + PreparaStr(intOrd) + _
                            " WHERE PolCotIns_Ins = " + PreparaStr(strCveIns)
                Me.dapIns.InsertCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
                Me.strDatos = strIns
                Actualiza_datos()
                Beep()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Quantity and order are parsed again with default 1. An empty txtCant is therefore stored as
    ''' 1.
    ''' </summary>
    Private Sub Grabar_InsumoPro()
        Try
            intCan = CInt(Me.txtCant.Text)
        Catch ex As Exception
            intCan = 1
        End Try
        Try
            intOrd = CInt(Me.txtOrd.Text)
        Catch ex As Exception
            intOrd = 1
        End Try
        ' Leer_CotProIns replaces the True left by Leer_CotIns. From here on, bolExisteIns means
        ' the configuration and supply pair is already in PolCotPro.
        Call Leer_CotProIns()
        If Not bolExisteIns Then
            Try
                ' The INSERT lists no columns, so its five values must follow the table's column
                ' order: configuration, supply, quantity, group, order. Integers reach PreparaStr
                ' through implicit conversion, so a quantity of 3 becomes '3'.
                Me.strIns = "INSERT INTO PolCotPro VALUES (" + _
                            PreparaStr(strCveCnf) + "," + _
                            PreparaStr(strCveIns) + "," + _
                            PreparaStr((intCan)) + "," + _
                            PreparaStr((intGpo)) + "," + _
                            PreparaStr(intOrd) + ")"
                Me.dapIns.InsertCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
                Me.strDatos = strIns
                Actualiza_datos()
                Beep()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.dapIns.Dispose()
            End Try
        Else
            Try
                ' The UPDATE targets the single configuration and supply pair. Errors raised while
                ' building it are dropped, while Actualiza_datos reports its own errors.
                Me.strIns = "UPDATE PolCotPro SET PolCotPro_Ins = " + PreparaStr(strCveIns) + _
                                             " ,PolCotPro_Can = " + PreparaStr((intCan)) + _
                                             " ,PolCotPro_Gpo = " + PreparaStr((intGpo)) + _
                                             " ,PolCotPro_Ord = " + PreparaStr(intOrd) + _
                            " WHERE PolCotPro_Cnf = " + PreparaStr(strCveCnf) + _
                            " AND PolCotPro_Ins = " + PreparaStr(strCveIns)
                Me.dapIns.InsertCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
                Me.strDatos = strIns
                Actualiza_datos()
                Beep()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs the text in strDatos as a non-query on a fresh open of cnnBDPol. Errors appear in a
    ''' message box and are not raised again, so the calling method continues, and its Beep sounds
    ''' either way.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            Me.cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            Me.cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.cmdDatos.Dispose()
            Me.cnnBDPol.Close()
            Me.cnnBDPol.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form after a save or on cancel. The save button, index 2, is disabled until
    ''' Exhibe_Campos enables it again after a successful key lookup. grdPro is enabled again here.
    ''' </summary>
    Private Sub Inicializa_Campos()
        Me.grdPro.Enabled = True
        Me.txtIns.Text = ""
        Me.txtDes.Text = ""
        Me.txtUnit.Text = ""
        Me.lblTot.Text = ""
        bolGrd = False
        Me.txtIns.Enabled = True
        Me.tbaPrincipal.Buttons(2).Enabled = False
        Me.txtDes.Enabled = False
        Me.txtUnit.Enabled = False
        bolOpe = True
    End Sub
    ''' <summary>
    ''' Called once a catalog supply is found. It locks the key and price and opens only quantity
    ''' and order for editing.
    ''' </summary>
    Private Sub Exhibe_Campos()
        Me.tbaPrincipal.Buttons(2).Enabled = True
        Me.txtIns.Enabled = False
        Me.txtDes.Enabled = False
        Me.txtCant.Enabled = True
        Me.txtUnit.Enabled = False
        Me.txtOrd.Enabled = True
    End Sub
    ''' <summary>
    ''' Turns text into a SQL literal. Blank or whitespace-only text becomes unquoted NULL.
    ''' Otherwise single quotes are doubled and the value is trimmed and quoted, for example "  AB'C
    ''' " becomes 'AB''C'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return "'" + strValor.Trim + "'"
    End Function
    ''' <summary>
    ''' Loads the clicked line into the boxes for editing. Setting txtIns to a full-length key fires
    ''' txtIns_TextChanged, which rereads the catalog price and opens quantity and order. bolGrd
    ''' then makes the next save overwrite this row. Any conversion error, such as a DBNull cell, is
    ''' ignored.
    ''' </summary>
    Private Sub grdIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.Click
        Try
            If grdIns.CurrentRowIndex <> -1 Then
                grdIns.Select(Me.grdIns.CurrentRowIndex)
                Me.txtIns.Text = Me.davIns(Me.grdIns.CurrentRowIndex).Item("aIns")
                Me.txtDes.Text = Me.davIns(Me.grdIns.CurrentRowIndex).Item("aDes")
                Me.txtCant.Text = Me.davIns(Me.grdIns.CurrentRowIndex).Item("aCan")
                Me.txtOrd.Text = Me.davIns(Me.grdIns.CurrentRowIndex).Item("aOrd")
                bolGrd = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Double-click deletes the line. The key is read before Delete because the row cannot be read
    ''' afterwards. Borrar_Insumo then removes it from PolCotPro and reloads the grid.
    ''' </summary>
    Private Sub grdIns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.DoubleClick
        If Me.davIns.Count > 0 Then
            Me.strCveIns = Me.davIns(Me.grdIns.CurrentRowIndex).Item("aIns").ToString.Trim
            Me.davIns.Delete(Me.grdIns.CurrentRowIndex)
            Borrar_Insumo()
            Inicializar_Registro()
        End If
    End Sub
    Private Sub Borrar_Insumo()
        Try
            ' The delete is keyed on the configuration in txtPro and the supply key captured
            ' above, so only that one pair is removed.
            Me.strIns = "DELETE PolCotPro WHERE PolCotPro_Cnf = " + PreparaStr(Me.txtPro.Text) + _
                        " AND PolCotPro_Ins = " + PreparaStr(Me.strCveIns)
            Me.dapIns.DeleteCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
            Me.strDatos = strIns
            Actualiza_datos()
            Me.Exhibe_Ins()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        Finally
            Me.dapIns.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the group grid and takes intGpo from its current row. When the view is empty,
    ''' CurrentRowIndex is -1, the read throws, and intGpo falls back to 1.
    ''' </summary>
    Private Sub Exhibe_Gpo()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            Me.strGpo = "SELECT * FROM vwCotGpo "
            Me.dapGpo.SelectCommand = New SqlClient.SqlCommand(strGpo, cnnBDPol)
            Me.dasGpo = New DataSet
            Me.dapGpo.Fill(dasGpo, "tabGpo")
            Me.datGpo = Me.dasGpo.Tables("tabGpo")
            If Not Me.dasGpo Is Nothing Then
                Me.davGpo = New DataView
                Me.davGpo = Me.dasGpo.Tables("tabGpo").DefaultView
                Me.grdGpo.DataSource = Me.davGpo
                If Me.grdGpo.CurrentRowIndex <> -1 Then
                    Me.grdGpo.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.dapGpo.Dispose()
            Me.dasGpo.Dispose()
            Me.cnnBDPol.Close()
            Me.cnnBDPol.Dispose()
        End Try
        Try
            intGpo = CInt(Me.davGpo(Me.grdGpo.CurrentRowIndex).Item("aCve"))
        Catch ex As Exception
            intGpo = 1
        End Try
        Me.lblGpo.Text = Me.davGpo.Count.ToString
    End Sub
    ''' <summary>
    ''' Fills the configuration grid and remembers the current row's aCve in strCvePro, or "" when
    ''' nothing can be read.
    ''' </summary>
    Private Sub Exhibe_Pro()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            Me.strPro = "SELECT * FROM vwCotCnf "
            Me.dapPro.SelectCommand = New SqlClient.SqlCommand(strPro, cnnBDPol)
            Me.dasPro = New DataSet
            Me.dapPro.Fill(dasPro, "tabPro")
            Me.datPro = Me.dasPro.Tables("tabPro")
            If Not Me.dasPro Is Nothing Then
                Me.davPro = New DataView
                Me.davPro = Me.dasPro.Tables("tabPro").DefaultView
                Me.grdPro.DataSource = Me.davPro
                If Me.grdPro.CurrentRowIndex <> -1 Then
                    Me.grdPro.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.dapPro.Dispose()
            Me.dasPro.Dispose()
            Me.cnnBDPol.Close()
            Me.cnnBDPol.Dispose()
        End Try
        Try
            Me.strCvePro = CStr(Me.davPro(Me.grdPro.CurrentRowIndex).Item("aCve"))
        Catch ex As Exception
            Me.strCvePro = ""
        End Try
    End Sub
    ''' <summary>
    ''' Choosing a group changes intGpo only for lines saved afterwards. Lines already in the grid
    ''' or the table keep their group.
    ''' </summary>
    Private Sub grdGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.Click
        Try
            If grdGpo.CurrentRowIndex <> -1 Then
                grdGpo.Select(Me.grdGpo.CurrentRowIndex)
            End If
            Try
                intGpo = CInt(Me.davGpo(Me.grdGpo.CurrentRowIndex).Item("aCve"))
            Catch ex As Exception
                intGpo = 1
            End Try
        Catch ex As Exception
        End Try
    End Sub
    Private Sub grdCat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCat.Click
        If grdCat.CurrentRowIndex <> -1 Then
            grdCat.Select(Me.grdCat.CurrentRowIndex)
        End If
    End Sub
    ''' <summary>
    ''' Copies the catalog key into txtIns. The lookup runs only when the trimmed key's length
    ''' equals txtIns.MaxLength.
    ''' </summary>
    Private Sub grdCat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCat.DoubleClick
        Try
            If grdCat.CurrentRowIndex <> -1 Then
                grdCat.Select(Me.grdCat.CurrentRowIndex)
            End If
            Try
                Me.strCveIns = Me.davCat(Me.grdCat.CurrentRowIndex).Item("aIns").ToString.Trim
            Catch ex As Exception
                Me.strCveIns = ""
            End Try
            Me.txtIns.Text = Me.strCveIns
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Quantity 0, or text that does not convert, is rejected here. Otherwise the total shown is
    ''' quantity times decPre: 3 and 12.50 give 37.50, and 100 and 12.50 give 1,250.00.
    ''' </summary>
    Private Sub txtCant_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCant.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                intCan = CInt(Me.txtCant.Text)
            Catch ex As Exception
                intCan = 0
            End Try
            If intCan = 0 Then
                Beep()
                Me.ErrorProv.SetError(Me.txtCant, "Debe indicar una cantidad")
                Me.txtCant.Focus()
            Else
                Me.ErrorProv.SetError(Me.txtCant, "")
                decTot = CDec(intCan) * decPre
                Me.lblTot.Text = Format(CDec(decTot), "#,##0.00").ToString
                Me.txtOrd.Focus()
            End If
        End If
    End Sub
    Private Sub txtCant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCant.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter in the order box is the main save path. It needs a configuration in txtPro and a
    ''' quantity other than 0.
    ''' </summary>
    Private Sub txtOrd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrd.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Me.txtPro.Text = "" Then
                Beep()
                Me.ErrorProv.SetError(Me.txtPro, "Asignar una configuración")
            Else
                Me.ErrorProv.SetError(Me.txtPro, "")
                Try
                    intOrd = CInt(Me.txtOrd.Text)
                Catch ex As Exception
                    intOrd = 1
                End Try
                ' Unlike txtCant_KeyDown, an empty or non-numeric quantity here becomes 1 and
                ' passes. Only a typed 0 is rejected.
                Try
                    intCan = CInt(Me.txtCant.Text)
                Catch ex As Exception
                    intCan = 1
                End Try
                If intCan = 0 Then
                    Beep()
                    Me.ErrorProv.SetError(Me.txtCant, "Debe indicar una cantidad")
                    Me.txtCant.Focus()
                    Exit Sub
                End If
                Proceso_Grabar()
                Try
                    ' Sorting by group and order moves the new or changed row to its place in
                    ' grdIns. A sort error is ignored.
                    Me.davIns.Sort = "aGpo, aOrd"
                Catch ex As Exception
                End Try
                If intCan = 0 Then
                    Me.txtCant.Focus()
                Else
                    Inicializar_Registro()
                    Me.txtIns.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub txtOrd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrd.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Clears every entry box and resets bolGrd, then proposes the next order. After saving order
    ''' 10, intOrd becomes 11 and txtOrd shows 11. The detail boxes stay disabled until a key lookup
    ''' enables them.
    ''' </summary>
    Private Sub Inicializar_Registro()
        Me.txtIns.Text = ""
        Me.txtDes.Text = ""
        Me.txtCant.Text = ""
        Me.txtUnit.Text = ""
        Me.lblTot.Text = ""
        bolGrd = False
        intOrd += 1
        Me.txtOrd.Text = intOrd.ToString
        Me.txtIns.Enabled = True
        Me.ActivarInactivar_Insumo(False)
    End Sub
    ''' <summary>
    ''' Enables or disables description, quantity, price and order together.
    ''' </summary>
    Private Sub ActivarInactivar_Insumo(ByVal bolValor As Boolean)
        Me.txtDes.Enabled = bolValor
        Me.txtCant.Enabled = bolValor
        Me.txtUnit.Enabled = bolValor
        Me.txtOrd.Enabled = bolValor
    End Sub
    Private Sub txtPro_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPro.TextChanged
        ' The configuration is checked only at full MaxLength length. strCveCnf set here is the
        ' key that Leer_CotProIns later matches against.
        If Len(Me.txtPro.Text) = Me.txtPro.MaxLength Then
            Me.strCveCnf = Me.txtPro.Text
            Leer_Pro()
            If Not bolExisteIns Then
                Beep()
                Me.ErrorProv.SetError(Me.txtPro, "No existe")
                Exit Sub
            Else
                Me.ErrorProv.SetError(Me.txtPro, "")
            End If
            ' Once the configuration is accepted, its lines are loaded and the configuration box
            ' is locked, while the catalog and supply key are unlocked. To switch configuration,
            ' Cancel clears txtPro and enables it again.
            Exhibe_Ins()
            Me.txtPro.Enabled = False
            grdPro.Enabled = False
            Me.grdCat.Enabled = True
            Me.txtIns.Enabled = True
            Me.txtIns.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Opens the new-configuration form modally and refills grdPro after it closes, so a
    ''' configuration just added can be chosen.
    ''' </summary>
    Private Sub AltaPrototipoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltaPrototipoToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmNvo As New frmVen_AltaConfig
        frmNvo.ShowDialog()
        Me.Exhibe_Pro()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub grdPro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPro.Click
        Try
            If grdPro.CurrentRowIndex <> -1 Then
                grdPro.Select(Me.grdPro.CurrentRowIndex)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the chosen configuration key into txtPro. This triggers txtPro_TextChanged, which
    ''' validates it only when its length equals txtPro.MaxLength.
    ''' </summary>
    Private Sub grdPro_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPro.DoubleClick
        If Me.davPro.Count > 0 Then
            Me.strCvePro = Me.davPro(Me.grdPro.CurrentRowIndex).Item("aCve").ToString.Trim
            Me.txtPro.Text = Me.strCvePro
        End If
    End Sub
End Class
