' Maintains a table of numeric group codes and their descriptions. It lists rows from the vwCotGpo
' view in a grid, and it inserts, updates or deletes rows in PolCotGpo by building SQL text that
' runs on a connection opened and closed for each operation. A code is looked up either by typing
' it or by double-clicking a grid row. The lookup sets bolExiste, which decides whether a later
' save issues UPDATE or INSERT and whether delete is offered. After a save or delete the grid is
' reloaded and the entry fields are reset.
Option Strict Off
Option Explicit On 

Imports System.Drawing.Printing
Imports System.Data.SqlClient
Public Class frmVen_AltaGrupos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every database routine. Each one assigns ConnectionString again before Open,
    ''' because the previous routine closed and disposed the connection in its Finally block.
    ''' </summary>
    Dim cnnBDPol As New SqlConnection
    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim davGpo As New DataView
    Dim datGpo As New DataTable
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    Dim intGpo As Integer
    Dim strCve As String
    Dim strDes As String
    Dim bolExiste As Boolean
    ''' <summary>
    ''' Set only when Leer_Gpo throws. The code KeyDown handler then leaves save and delete disabled
    ''' and keeps the code field editable so the user can retry.
    ''' </summary>
    Dim bolErrLeer As Boolean
    ''' <summary>
    ''' Holds the DialogResult from the delete confirmation. It is compared with MsgBoxResult.Yes,
    ''' which has the same numeric value as DialogResult.Yes.
    ''' </summary>
    Dim Respuesta

    '----------------------------------------------------------------------
    Private Sub frmVen_AltaGrupos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Inicializar_Campos()
        Exhibe_Gpo()
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Button 2 clears the fields for a new entry, button 4 saves and button 6 deletes. Buttons
        ' 4 and 6 are the ones enabled and disabled throughout the form.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Inicializar_Campos()
                txtCve.Focus()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Case 4
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Proceso_grabar()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Case 6
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Proceso_Borrar()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Select
    End Sub

    '----------------------------------------------------------------------
    '--- Validaciones y rutinas generales ---
    '----------------------------------------------------------------------
    Private Sub txtCve_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCve.KeyDown
        Dim strMens As String
        Dim bolBd As Boolean = True
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Len returns the length, and any nonzero length counts as True, so an empty code is
            ' ignored and nothing is looked up.
            If Len(txtCve.Text) Then
                Leer_Gpo()
                If bolErrLeer Then
                    tbaPrincipal.Buttons(4).Enabled = False
                    tbaPrincipal.Buttons(6).Enabled = False
                    Exit Sub
                End If
                ' bolBd is always True, so the second case means the code was found. A new code
                ' can only be saved, while an existing one can be saved or deleted. The code field
                ' is then locked so the key used for the lookup is the one used for the save.
                Select Case bolExiste
                    Case Is = False
                        tbaPrincipal.Buttons(4).Enabled = True
                        tbaPrincipal.Buttons(6).Enabled = False
                    Case Is = bolBd
                        tbaPrincipal.Buttons(4).Enabled = True
                        tbaPrincipal.Buttons(6).Enabled = True
                End Select
                txtCve.Enabled = False
                txtDes.Enabled = True
                txtDes.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    Private Sub txtCve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCve.KeyPress
        ' Enter, Tab and Escape are swallowed here so they insert nothing, while KeyDown still
        ' handles Enter. Digits and other control keys such as Backspace pass through, and all
        ' other characters are dropped.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                'Acepta solo teclas numericas
            Else
                e.Handled = True
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    Private Sub txtDes_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Pressing Enter or Down in the description saves immediately, going through the same
            ' validation as the toolbar button.
            Proceso_grabar()
        End If
    End Sub

    '----------------------------------------------------------------------
    '--- Grid ---
    '----------------------------------------------------------------------
    Private Sub grdGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.Click
        Try
            ' A single click only highlights the row and returns focus to the code field. Loading
            ' a row happens on double-click.
            If grdGpo.CurrentRowIndex <> -1 Then
                'Obtiene renglón
                grdGpo.Select(grdGpo.CurrentRowIndex)
                txtCve.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    '----------------------------------------------------------------------
    Private Sub grdGpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.DoubleClick
        Try
            If grdGpo.CurrentRowIndex <> -1 Then
                'Obtiene renglón
                grdGpo.Select(grdGpo.CurrentRowIndex)
                ' Copies code and description from the bound view at the grid's current index.
                ' bolExiste is set without querying the database, so the next save issues an
                ' UPDATE.
                txtCve.Text = davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve").ToString.Trim
                txtDes.Text = davGpo.Item(grdGpo.CurrentRowIndex).Item("aDes").ToString.Trim
                bolExiste = True
                tbaPrincipal.Buttons(4).Enabled = True
                tbaPrincipal.Buttons(6).Enabled = True
                txtCve.Enabled = False
                txtDes.Enabled = True
                txtDes.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    '----------------------------------------------------------------------
    '--- Procedimientos SQL ---
    '----------------------------------------------------------------------
    Private Sub Exhibe_Gpo()
        'Obtiene los datos de TABLA
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strGpo = "SELECT * FROM vwCotGpo "
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDPol)
            '---Hace la consulta---
            dasGpo = New DataSet
            ' Loads the whole view into table tabGpo, whose default view becomes the grid's data
            ' source. Its aCve and aDes columns are read by the double-click handler.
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
        Try
            ' Takes the code of the current grid row. If there is no row or the value is not
            ' numeric, it falls back to 1. lblGpo then shows the number of rows in the view.
            intGpo = CInt(davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve"))
        Catch ex As Exception
            intGpo = 1
        End Try
        lblGpo.Text = davGpo.Count.ToString
    End Sub

    '----------------------------------------------------------------------
    Private Sub Proceso_grabar()
        Dim strMensaje As String
        ' An invalid description keeps the entered fields and focus so the user can correct them,
        ' and nothing is written.
        If ValidaDesc() = False Then
            txtDes.Focus()
            Exit Sub
        Else
            'Continúa
        End If
        Try
            strDes = txtDes.Text.Trim
        Catch
            strDes = ""
        End Try
        Try
            ' bolExiste, set by the lookup or by double-click, picks the statement. The INSERT
            ' lists no columns, so it depends on PolCotGpo holding exactly the code and then the
            ' description. Actualiza_datos executes whatever text is in strDatos.
            If bolExiste = True Then
                strGpo = "UPDATE PolCotGpo " & _
                    "SET PolCotGpo_Des = " & PreparaStr(strDes) & " " & _
                    "WHERE PolCotGpo_Cve = " & PreparaStr(txtCve.Text)
                dapGpo.UpdateCommand = New SqlCommand(strGpo, cnnBDPol)
                strDatos = strGpo
                Actualiza_datos()
                Beep()
            Else
                bolExiste = True
                strGpo = "INSERT INTO PolCotGpo VALUES (" & _
                    PreparaStr(txtCve.Text) & "," & _
                    PreparaStr(strDes) & ")"
                dapGpo.InsertCommand = New SqlCommand(strGpo, cnnBDPol)
                strDatos = strGpo
                Actualiza_datos()
            End If
            ' Actualiza_datos reports its own errors and does not rethrow. The grid is therefore
            ' reloaded and the fields are reset whether or not the write succeeded.
            Exhibe_Gpo()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapGpo.Dispose()
        End Try
        Inicializar_Campos()
    End Sub

    '----------------------------------------------------------------------
    Private Sub Proceso_Borrar()
        Beep()
        ' No is the default button, so pressing Enter on the dialog does not delete. Chr(13)
        ' starts the extra lines of the message.
        Respuesta = MessageBox.Show("¿ Desea borrar el grupo " & txtCve.Text & " " & txtDes.Text & " ?" & Chr(13) & Chr(13) & "Confirmar...", "Borrar grupo...", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Respuesta = MsgBoxResult.Yes Then
            ' T-SQL accepts DELETE without FROM. Only the row whose code matches the locked code
            ' field is targeted.
            strGpo = "DELETE PolCotGpo " & _
                "WHERE PolCotGpo_Cve = " & PreparaStr(txtCve.Text)
            dapGpo.DeleteCommand = New SqlCommand(strGpo, cnnBDPol)
            strDatos = strGpo
            Actualiza_datos()
            Exhibe_Gpo()
            Beep()
        End If
        Inicializar_Campos()
    End Sub

    '----------------------------------------------------------------------
    Private Sub Leer_Gpo()
        Try
            ' Reset first, so an empty lookup treats the code as new; a failed one is flagged.
            bolErrLeer = False
            bolExiste = False
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strGpo = "SELECT * FROM PolCotGpo " & _
                "WHERE PolCotGpo_Cve = " & PreparaStr(txtCve.Text)
            cmdGpo = New SqlCommand(strGpo, cnnBDPol)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDPol)
            ' Column index 1 is read as the description. A NULL or non-string value makes
            ' GetString throw, and the inner Catch then shows a blank description while the row
            ' still counts as existing. For example, a stored "  Ventas " appears as "Ventas".
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        txtDes.Text = darGpo.GetString(1).Trim
                    Catch
                        txtDes.Text = ""
                    End Try
                    strDes = txtDes.Text
                    bolExiste = True
                End If
            End If
        Catch ex As Exception
            bolErrLeer = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            ' The reader is closed before the connection so the connection can be released. The
            ' Nothing check covers a failure that happens before ExecuteReader returns.
            If Not darGpo Is Nothing Then darGpo.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    '----------------------------------------------------------------------
    Private Sub Actualiza_datos()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            ' Runs the statement left in strDatos by the caller. That field must be set first, or
            ' the previous statement would run again.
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

    '----------------------------------------------------------------------
    Private Function PreparaStr(ByVal strValor As String) As String
        ' A blank or all-space value becomes the unquoted keyword NULL. Otherwise single quotes
        ' are doubled and the trimmed text is quoted: "O'Neil " becomes 'O''Neil'. Trimming
        ' happens after the replacement, so only outer spaces are removed.
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" & strValor.Trim & "'"
        End If
    End Function

    '----------------------------------------------------------------------
    Private Function ValidaDesc() As Boolean
        ' Rejects an empty description or one starting with a space. " abc" is refused, while "abc
        ' " passes and is trimmed before saving. The ErrorProvider message beside the field is
        ' cleared on success.
        If txtDes.Text = "" Or Len(txtDes.Text) = 0 Or Mid(txtDes.Text, 1, 1) = " " Then
            Beep()
            ErrorProv.SetError(txtDes, "Debe ingresar una descripción")
            Return (False)
        Else
            ErrorProv.SetError(txtDes, "")
            Return (True)
        End If
    End Function

    '----------------------------------------------------------------------
    Private Sub Inicializar_Campos()
        ' Returns the form to code-entry state with no pending record. Save and delete stay
        ' disabled until a lookup or double-click enables them again.
        bolExiste = False
        txtCve.Text = ""
        txtDes.Text = ""
        tbaPrincipal.Buttons(4).Enabled = False
        tbaPrincipal.Buttons(6).Enabled = False
        txtCve.Enabled = True
        txtDes.Enabled = False
    End Sub
End Class
