' Maintains configuration records (a key and a description) in the PolCotCnf table and lists them
' from the vwCotCnf view in a grid. A key is looked up when typed to full length or confirmed with
' Enter/Down, or taken from a grid double-click. Either way bolExiste is set, and Proceso_grabar
' uses it to choose UPDATE or INSERT. The toolbar buttons at indexes 2, 4 and 6 clear, save and
' delete. Every database method reuses the shared connection, opening it and then closing and
' disposing it in its Finally block, so these methods must run one at a time.
Imports System.Data.SqlClient
Public Class frmVen_AltaConfig
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared by Exhibe_Gpo, Leer_Gpo and Actualiza_datos; each one resets ConnectionString from
    ''' modstrcnnBDPol before opening.
    ''' </summary>
    Dim cnnBDPol As New SqlConnection
    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim davGpo As New DataView
    Dim datGpo As New DataTable
    ''' <summary>
    ''' SQL text that Actualiza_datos executes; callers assign it just before calling.
    ''' </summary>
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    Dim intGpo As Integer
    Dim strCve As String
    Dim strDes As String
    ''' <summary>
    ''' True when the key exists in PolCotCnf or was picked from the grid; decides UPDATE versus
    ''' INSERT and whether Delete is enabled.
    ''' </summary>
    Dim bolExiste As Boolean
    Dim Respuesta
    ''' <summary>
    ''' Set by Leer_Gpo on any read failure; Proceso_LeerCnf then disables Save and Delete.
    ''' </summary>
    Dim bolErrLeer As Boolean
    ''' <summary>
    ''' Set by Actualiza_datos when its statement fails; Proceso_Borrar checks it between its two
    ''' deletes.
    ''' </summary>
    Dim bolErrDatos As Boolean
    Private Sub frmVen_AltaConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Inicializar_Campos()
        Exhibe_Gpo()
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Buttons are chosen by position; indexes other than 2, 4 and 6 do nothing.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Cursor.Current = Cursors.WaitCursor
                Inicializar_Campos()
                txtCve.Focus()
                Cursor.Current = Cursors.Default
            Case 4
                Cursor.Current = Cursors.WaitCursor
                Proceso_grabar()
                Cursor.Current = Cursors.Default
            Case 6
                Cursor.Current = Cursors.WaitCursor
                Proceso_Borrar()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub txtCve_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCve.TextChanged
        ' The lookup fires on its own once the key reaches MaxLength; with MaxLength 3, typing the
        ' third character reads the record.
        If Len(txtCve.Text) = txtCve.MaxLength Then
            Proceso_LeerCnf()
        End If
    End Sub
    Private Sub txtCve_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCve.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Proceso_LeerCnf()
        End If
    End Sub
    Private Sub Proceso_LeerCnf()
        Leer_Gpo()
        ' On a read error the key box stays enabled, so the user can retype the key.
        If bolErrLeer = True Then
            tbaPrincipal.Buttons(4).Enabled = False
            tbaPrincipal.Buttons(6).Enabled = False
            Exit Sub
        End If
        ' A new key allows only Save; an existing one allows Save and Delete.
        Select Case bolExiste
            Case False
                tbaPrincipal.Buttons(4).Enabled = True
                tbaPrincipal.Buttons(6).Enabled = False
            Case True
                tbaPrincipal.Buttons(4).Enabled = True
                tbaPrincipal.Buttons(6).Enabled = True
        End Select
        ' Locks the key so the @Cve sent by Actualiza_datos is the key that was just looked up.
        txtCve.Enabled = False
        txtDes.Enabled = True
        txtDes.Focus()
    End Sub

    Private Sub txtDes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Proceso_grabar()
        End If
    End Sub

    Private Sub grdGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.Click
        Try
            ' CurrentRowIndex is -1 when the grid has no current row.
            If grdGpo.CurrentRowIndex <> -1 Then
                grdGpo.Select(grdGpo.CurrentRowIndex)
                txtCve.Focus()
            End If
        Catch Excep As Exception

        End Try
    End Sub

    Private Sub grdGpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.DoubleClick
        Try
            If grdGpo.CurrentRowIndex <> -1 Then
                grdGpo.Select(grdGpo.CurrentRowIndex)
                ' Takes the row from davGpo, the view bound to the grid. If the key fills
                ' MaxLength, the assignment fires TextChanged and a database lookup before the
                ' description is overwritten.
                txtCve.Text = davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve").ToString.Trim
                txtDes.Text = davGpo.Item(grdGpo.CurrentRowIndex).Item("aDes").ToString.Trim
                ' The row came from the table, so the record is treated as existing without
                ' re-reading it.
                bolExiste = True
                tbaPrincipal.Buttons(4).Enabled = True
                tbaPrincipal.Buttons(6).Enabled = True
                txtCve.Enabled = False
                txtDes.Enabled = True
                txtDes.Focus()
            End If
        Catch Excep As Exception

        End Try
    End Sub
    Private Sub Exhibe_Gpo()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()

            ' Reloads every row on each call; the grid shows the whole view.
            strGpo = "SELECT * FROM vwCotCnf "

            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDPol)
            dasGpo = New DataSet
            dapGpo.Fill(dasGpo, "tabGpo")
            datGpo = dasGpo.Tables("tabGpo")
            If Not dasGpo Is Nothing Then
                davGpo = New DataView
                davGpo = dasGpo.Tables("tabGpo").DefaultView
                grdGpo.DataSource = davGpo
                ' Selects the first row only when the new binding left a current row.
                If grdGpo.CurrentRowIndex <> -1 Then
                    grdGpo.Select(0)
                End If
            End If
        Catch Excep As Exception
            MessageBox.Show(Excep.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapGpo.Dispose()
            dasGpo.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        Try
            ' When there are no rows (index -1) or the key is not numeric, the conversion throws
            ' and intGpo falls back to 1.
            intGpo = CInt(davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve"))
        Catch Excep As Exception
            intGpo = 1
        End Try
        ' The label shows how many rows are listed.
        lblGpo.Text = davGpo.Count.ToString
    End Sub

    Private Sub Proceso_grabar()
        ' Validation runs first, so no SQL is issued with a blank or space-led description.
        If ValidaDesc() = False Then
            txtDes.Focus()
            Exit Sub
        End If
        Try
            strDes = txtDes.Text.Trim
        Catch Excep As Exception
            strDes = ""
        End Try
        Try
            If bolExiste = True Then
                strGpo = "UPDATE PolCotCnf " & _
                   "SET PolCotCnf_Des = @Des " & _
                   "WHERE PolCotCnf_Cve = @Cve"
                dapGpo.UpdateCommand = New SqlCommand(strGpo, cnnBDPol)
                strDatos = strGpo
                Actualiza_datos()
                Beep()
            Else
                bolExiste = True
                ' Values are positional: key first, then description.
                strGpo = "INSERT INTO PolCotCnf VALUES (" & _
                                     "@Cve" & "," & _
                                     "@Des" & _
                                     ")"
                dapGpo.InsertCommand = New SqlCommand(strGpo, cnnBDPol)
                strDatos = strGpo
                Actualiza_datos()
            End If
            ' Actualiza_datos shows its own errors without rethrowing, so the grid reloads and
            ' Beep runs even after a failed write.
            Exhibe_Gpo()
            Beep()
        Catch Excep As Exception
            MessageBox.Show(Excep.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapGpo.Dispose()
        End Try
        ' The form returns to key entry whether or not the save succeeded.
        Inicializar_Campos()
    End Sub

    Private Sub Proceso_Borrar()
        Beep()
        ' Button2 (No) is the default, so pressing Enter does not delete.
        Respuesta = MessageBox.Show("¿ Desea borrar la configuración " & txtCve.Text & " " & txtDes.Text & " ?" & Chr(13) & Chr(13) & "Confirmar...", "Borrar configuración...", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Respuesta = MsgBoxResult.Yes Then
            ' The configuration row is deleted first, then its products in PolCotPro. Each delete
            ' opens its own connection, and Actualiza_datos shows its own error without
            ' rethrowing and flags it, so the second delete runs only if the first one succeeds.
            strGpo = "DELETE PolCotCnf " & _
                "WHERE PolCotCnf_Cve = @Cve"
            dapGpo.DeleteCommand = New SqlCommand(strGpo, cnnBDPol)
            strDatos = strGpo
            Actualiza_datos()
            If bolErrDatos = False Then
                strGpo = "DELETE PolCotPro " & _
                  "WHERE PolCotPro_Cnf = @Cve"
                dapGpo.DeleteCommand = New SqlCommand(strGpo, cnnBDPol)
                strDatos = strGpo
                Actualiza_datos()
            End If
            Exhibe_Gpo()
            Beep()
        End If
        ' Runs on both Yes and No, so cancelling also clears the form.
        Inicializar_Campos()
    End Sub

    Private Sub Leer_Gpo()
        Try
            ' Both flags are reset so a stale result from an earlier key is never reused.
            bolErrLeer = False
            bolExiste = False
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strGpo = "SELECT * FROM PolCotCnf WHERE PolCotCnf_Cve = @Cve"
            cmdGpo = New SqlCommand(strGpo, cnnBDPol)
            ' A blank key becomes DBNull, and WHERE ... = NULL matches no row under standard SQL
            ' comparison, so bolExiste stays False.
            cmdGpo.Parameters.AddWithValue("@Cve", PreparaStr(txtCve.Text))
            dapGpo.SelectCommand() = New SqlCommand(strGpo, cnnBDPol)
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows = True Then
                If darGpo.Read = True Then
                    Try
                        ' Column 1 is read as the description; a NULL or non-string value throws,
                        ' and the box is left blank.
                        txtDes.Text = darGpo.GetString(1).Trim
                    Catch Excep As Exception
                        txtDes.Text = ""
                    End Try
                    ' Keeps strDes in step with the box for a later save.
                    strDes = txtDes.Text
                    bolExiste = True
                End If
            End If
        Catch Excep As Exception
            bolErrLeer = True
            MessageBox.Show(Excep.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            ' Guarded because the reader may not exist if the failure happened before
            ' ExecuteReader.
            If Not darGpo Is Nothing Then darGpo.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    Private Sub Actualiza_datos()
        Try
            ' Cleared on every call so that the flag reflects only this statement.
            bolErrDatos = False
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDPol)
            ' Both parameters are added to every statement; DELETE statements ignore @Des.
            cmdDatos.Parameters.AddWithValue("@Cve", PreparaStr(txtCve.Text))
            cmdDatos.Parameters.AddWithValue("@Des", PreparaStr(strDes))
            cmdDatos.ExecuteNonQuery()
        Catch Excep As Exception
            bolErrDatos = True
            MessageBox.Show(Excep.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Trims the text and returns DBNull for Nothing or whitespace: "  AB " gives "AB", and "   "
    ''' gives DBNull.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As Object
        If strValor Is Nothing OrElse strValor.Trim = "" Then
            PreparaStr = DBNull.Value
        Else
            PreparaStr = strValor.Trim
        End If
    End Function

    Private Function ValidaDesc() As Boolean
        ' Rejects an empty description or one starting with a space: " Ventas" fails, while
        ' "Ventas " passes and is trimmed later.
        If txtDes.Text = "" Or Len(txtDes.Text) = 0 Or Mid$(txtDes.Text, 1, 1) = " " Then
            Beep()
            ErrorProv.SetError(txtDes, "Debe ingresar una descripción")
            ValidaDesc = False
        Else
            ErrorProv.SetError(txtDes, "")
            ValidaDesc = True
        End If
    End Function

    ''' <summary>
    ''' Puts the form back in key-entry state: no existing record, Save and Delete disabled, only
    ''' the key editable.
    ''' </summary>
    Private Sub Inicializar_Campos()
        bolExiste = False
        txtCve.Text = ""
        txtDes.Text = ""
        tbaPrincipal.Buttons(4).Enabled = False
        tbaPrincipal.Buttons(6).Enabled = False
        txtCve.Enabled = True
        txtDes.Enabled = False
    End Sub
End Class
