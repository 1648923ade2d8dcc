' Windows form for editing one parameter row of PolCotPrm, the row whose key is '0001'. Leer_Prm
' loads three of its columns into txtIns1, txtIns2 and txtPor on load and on Cancel.
' Proceso_grabar runs on Save or Enter in txtPor: it reads and validates the boxes into strIns1,
' strIns2 and decPor, builds an UPDATE into strDatos, and Actualiza_datos runs it using those
' fields as parameters. Both database routines set the connection string from modstrcnnBDPol, open
' the shared cnnBDPol, and close and dispose it in their own Finally blocks.
Option Strict Off

Imports System.Data.SqlClient

Public Class frmVen_AltaInsPrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by Leer_Prm and Actualiza_datos. Each sets ConnectionString before Open and closes
    ''' the connection when done, so neither leaves it open for the other.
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
    Dim strIns1 As String
    Dim strIns2 As String
    Dim bolExiste As Boolean
    Dim Respuesta
    Dim decPor As Decimal

    Private Sub frmVen_AltaInsPrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Leer_Prm()

        txtIns1.Focus()
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Only button positions 2 and 4 do anything; a click on any other index is ignored.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2 'Cancelar
                Cursor.Current = Cursors.WaitCursor
                Leer_Prm()
                txtIns1.Focus()
                Cursor.Current = Cursors.Default

            Case 4 'Grabar
                Cursor.Current = Cursors.WaitCursor
                Proceso_grabar() 'rutina que manda guardar el registro.
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub txtIns1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIns1.KeyDown
        ' Enter or Down moves focus txtIns1 → txtIns2 → txtPor, and the same keys in txtPor save.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtIns2.Focus()
        End If
    End Sub

    Private Sub txtIns1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIns1.KeyPress
        ' Enter, Tab and Escape are swallowed here so no character reaches the box; navigation for
        ' Enter is done in KeyDown.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        ' Digits and control characters such as Backspace pass. Char.IsNumber also accepts other
        ' Unicode numeric characters.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then Exit Sub
        e.Handled = True
    End Sub

    Private Sub txtIns2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIns2.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtPor.Focus()
        End If
    End Sub

    Private Sub txtIns2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIns2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then Exit Sub
        e.Handled = True
    End Sub

    Private Sub txtPor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPor.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Proceso_grabar()
        End If
    End Sub

    Private Sub txtPor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPor.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        ' '.' and '-' are accepted anywhere in the text, so input like "1-2" gets past this filter
        ' and is rejected by CDec when saving.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then Exit Sub
        e.Handled = True
    End Sub

    Private Sub Proceso_grabar()

        Try
            ' A blank box becomes "", which Actualiza_datos sends as NULL.
            strIns1 = txtIns1.Text.Trim
        Catch ex As Exception
            strIns1 = ""
        End Try
        Try
            strIns2 = txtIns2.Text.Trim
        Catch ex As Exception
            strIns2 = ""
        End Try

        Try
            ' Text CDec cannot convert, including an empty box, is not saved.
            decPor = CDec(txtPor.Text)
        Catch ex As Exception
            ' CDec on a string follows the current culture's decimal separator.
            MessageBox.Show("Porcentaje no válido", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPor.Focus()
            Exit Sub
        End Try

        Try
            ' The edited values travel as parameters; only the fixed key is inlined, and
            ' PreparaStr("0001") yields '0001'.
            strGpo = "UPDATE PolCotPrm SET " & _
                        "PolCotPrm_InsInst = @InsInst" & _
                        " ,PolCotPrm_InsInst2 = @InsInst2" & _
                        " ,PolCotPrm_PorInst = @PorInst" & _
                        " WHERE PolCotPrm_Cve = " & PreparaStr("0001")

            dapGpo.UpdateCommand = New SqlCommand(strGpo, cnnBDPol)
            ' strDatos carries the SQL text to Actualiza_datos, which reads it together with
            ' strIns1, strIns2 and decPor.
            strDatos = strGpo
            Actualiza_datos()

        Catch ex As System.Exception
        End Try

        ' Beeps after any save attempt that passed validation, also when Actualiza_datos has just
        ' shown an error, since it catches its own exceptions.
        Beep()

    End Sub

    Private Sub Leer_Prm()

        Try

            ' Set True only after a row is read; stays False when no row matches or the query
            ' fails.
            bolExiste = False

            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()

            strGpo = "SELECT * FROM PolCotPrm WHERE PolCotPrm_Cve = " & PreparaStr("0001")
            cmdGpo = New SqlCommand(strGpo, cnnBDPol)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDPol)

            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        ' Columns are read by position in the SELECT * result: 4, 5 and 6.
                        ' GetString throws on a NULL column, and the box is then left empty.
                        txtIns1.Text = darGpo.GetString(4).Trim
                    Catch ex As Exception
                        txtIns1.Text = ""
                    End Try
                    strIns1 = txtIns1.Text
                    Try
                        txtIns2.Text = darGpo.GetString(5).Trim
                    Catch ex As Exception
                        txtIns2.Text = ""
                    End Try
                    strIns1 = txtIns1.Text
                    Try
                        ' A NULL or non-decimal value falls back to 0.
                        decPor = darGpo.GetDecimal(6)
                    Catch ex As Exception
                        decPor = 0
                    End Try
                    ' Shows two decimals, e.g. 7.5 → "7.50" and 0 → "0.00".
                    txtPor.Text = Format(decPor, "#0.00").ToString()
                    bolExiste = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try

    End Sub

    Private Sub Actualiza_datos()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()

            cmdDatos = New SqlCommand(strDatos, cnnBDPol)
            ' An empty string is stored as NULL rather than as empty text.
            cmdDatos.Parameters.AddWithValue("@InsInst", If(strIns1 = "", CObj(DBNull.Value), strIns1))
            cmdDatos.Parameters.AddWithValue("@InsInst2", If(strIns2 = "", CObj(DBNull.Value), strIns2))
            cmdDatos.Parameters.AddWithValue("@PorInst", decPor)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            ' The error is shown here and not rethrown, so the caller continues to Beep.
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    Private Function PreparaStr(ByVal strValor As String) As String
        ' Blank or whitespace-only input gives the unquoted SQL keyword NULL. Otherwise single
        ' quotes are doubled and the trimmed text is wrapped, e.g. a'b → 'a''b'.
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function

End Class
