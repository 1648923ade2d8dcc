' Maintains a table of VAT (IVA) keys and percentages stored in PolCotIva, with a grid listing the
' vwCotIva view. The user types a numeric key, which Leer_Gpo looks up, or double-clicks a grid
' row; either way the key box is locked and the percentage box is opened. Saving or deleting
' builds a SQL string in strDatos for Actualiza_datos to run, then reloads the grid with
' Exhibe_Gpo and returns the form to key entry with Inicializar_Campos. The flag bolExiste, set by
' the lookup or the double-click, decides between UPDATE and INSERT, and whether Delete is
' enabled.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Security
Public Class frmVen_AltaIvas
    Inherits System.Windows.Forms.Form
    '---
    'Conexion a la base de datos
    '---
    Private cnnBDPol As New SqlConnection()
    Private dapGpo As New SqlDataAdapter()
    Private cmdGpo As New SqlCommand
    Private darGpo As SqlDataReader
    Private dasGpo As New DataSet()
    Private strGpo As String
    ''' <summary>
    ''' View the grid is bound to; the double-click handler reads the clicked row from it by grid
    ''' row index.
    ''' </summary>
    Private davGpo As New DataView()
    Private datGpo As New DataTable()
    Private strDatos As String  'Guarda la comadna de actualizacion 
    Private cmdDatos As New SqlCommand  'Comando para la actualizacion
    Private intGpo As Integer
    Private strCve As String
    ''' <summary>
    ''' True when the current key already exists in PolCotIva; Proceso_grabar uses it to choose
    ''' UPDATE over INSERT.
    ''' </summary>
    Private bolExiste As Boolean
    ''' <summary>
    ''' Set by Leer_Gpo when the lookup throws, so the key handler can stop before unlocking the
    ''' percentage box.
    ''' </summary>
    Private bolErrLeer As Boolean
    Private Respuesta
    Dim decPor As Decimal

    Private Sub frmVen_AltaIvas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Inicializar_Campos()
        Call Exhibe_Gpo()
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Indexes 4 and 6 are the same Save and Delete buttons that the other handlers enable and
        ' disable.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2  'Nuevo
                Cursor.Current = Cursors.WaitCursor
                Call Inicializar_Campos()
                txtCve.Focus()
                Cursor.Current = Cursors.Default
            Case 4  'Grabar
                Cursor.Current = Cursors.WaitCursor
                Call Proceso_grabar()
                Cursor.Current = Cursors.Default
            Case 6  'Borrar
                Cursor.Current = Cursors.WaitCursor
                Call Proceso_Borrar()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub txtCve_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCve.KeyDown
        Dim bolOk As Boolean = True
        If e.KeyCode = Keys.Enter Or (e.KeyCode = Keys.Down) Then
            ' An empty key does nothing, so the percentage box stays locked until a key has been
            ' looked up.
            If Len(txtCve.Text) <> 0 Then
                Call Leer_Gpo()
                ' After a failed lookup, Save and Delete are disabled and the key box stays
                ' editable, so the user can try again.
                If bolErrLeer Then
                    tbaPrincipal.Buttons(4).Enabled = False
                    tbaPrincipal.Buttons(6).Enabled = False
                    Exit Sub
                End If
                ' The second Case compares against bolOk, which is always True, so a found key
                ' enables both Save and Delete and a new key enables only Save.
                Select Case bolExiste
                    Case Is = False
                        tbaPrincipal.Buttons(4).Enabled = True
                        tbaPrincipal.Buttons(6).Enabled = False
                    Case bolOk
                        tbaPrincipal.Buttons(4).Enabled = True
                        tbaPrincipal.Buttons(6).Enabled = True
                End Select
                txtCve.Enabled = False
                txtPor.Enabled = True
                txtPor.Focus()
            End If
        End If

    End Sub

    Private Sub txtCve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCve.KeyPress
        ' Enter, Tab and Escape are consumed here, while the KeyDown handler acts on Enter.
        If (e.KeyChar = ChrW(Keys.Enter)) Or (e.KeyChar = ChrW(Keys.Tab)) _
        Or (e.KeyChar = ChrW(Keys.Escape)) Then
            e.Handled = True
            Return
        End If
        'Permite controlar las telas de borrado
        If Char.IsNumber(e.KeyChar) = False _
        And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtPor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPor.KeyDown
        ' Saves straight from the percentage box; text that is not a number is saved as 0 by
        ' Proceso_grabar.
        If e.KeyCode = Keys.Enter Or (e.KeyCode = Keys.Down) Then
            Call Proceso_grabar()
        End If
    End Sub


    Private Sub grdGpo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdGpo.KeyPress
    End Sub

    Private Sub grdGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.Click
        ' Errors are swallowed, so a click on an empty grid does nothing.
        Try
            If grdGpo.CurrentRowIndex <> -1 Then
                grdGpo.Select(grdGpo.CurrentRowIndex)
                txtCve.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the fields from the loaded view without querying the database, and marks the key as
    ''' existing so Save updates it; the percentage is shown with two decimals, for example 16
    ''' becomes 16.00.
    ''' </summary>
    Private Sub grdGpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.DoubleClick
        Try
            If grdGpo.CurrentRowIndex <> -1 Then
                grdGpo.Select(grdGpo.CurrentRowIndex)
                txtCve.Text = davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve").ToString.Trim
                txtPor.Text = Format(CDec(davGpo.Item(grdGpo.CurrentRowIndex).Item("aPor")), "#0.00").ToString
                bolExiste = True
                txtCve.Enabled = False
                txtPor.Enabled = True
                tbaPrincipal.Buttons(4).Enabled = True
                tbaPrincipal.Buttons(6).Enabled = True
                txtPor.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Exhibe_Gpo()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strGpo = "SELECT * FROM vwCotIva "
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDPol)
            dasGpo = New DataSet()
            ' The rows are loaded into the table tabGpo, and its default view becomes the grid's
            ' data source.
            dapGpo.Fill(dasGpo, "tabGpo")
            datGpo = dasGpo.Tables("tabGpo")
            If dasGpo IsNot Nothing Then
                davGpo = New DataView()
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
        ' Takes the key of the current grid row; with no rows the index is -1, the lookup throws,
        ' and intGpo falls back to 1.
        Try
            intGpo = CInt(davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve"))
        Catch ex As Exception
            intGpo = 1  'Iva
        End Try
    End Sub

    Private Sub Proceso_grabar()
        Try
            ' Text that cannot be converted, including an empty box, is saved as 0.
            decPor = CDec(txtPor.Text)
        Catch ex As Exception
            decPor = 0
        End Try
        Try
            If bolExiste Then
                ' decPor is turned into text using the invariant culture's decimal separator before
                ' it is quoted.
                strGpo = "UPDATE PolCotIva SET PolCotIva_Por = " + PreparaStr(decPor.ToString(System.Globalization.CultureInfo.InvariantCulture)) + _
                         " WHERE PolCotIva_Cve = " + PreparaStr(txtCve.Text)
                dapGpo.UpdateCommand = New SqlCommand(strGpo, cnnBDPol)
                ' Only the text copied into strDatos is executed, through Actualiza_datos.
                strDatos = strGpo  'Gurada la instrucción para enviarla al módulo de actualización
                Call Actualiza_datos()
                Beep()
            Else
                bolExiste = True
                ' Relies on PolCotIva having key and percentage as its first two columns, in that
                ' order.
                strGpo = "INSERT INTO PolCotIva VALUES (" + PreparaStr(txtCve.Text) + "," + PreparaStr(decPor.ToString(System.Globalization.CultureInfo.InvariantCulture)) + ")"
                dapGpo.InsertCommand = New SqlCommand(strGpo, cnnBDPol)
                strDatos = strGpo  'Gurada la instrucción para enviarla al módulo de actualización
                Call Actualiza_datos()
            End If
            ' Actualiza_datos shows its own errors and does not rethrow, so the grid is reloaded
            ' and the fields are reset even when the write failed.
            Call Exhibe_Gpo()
            Call Inicializar_Campos()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapGpo.Dispose()
        End Try
        ' Runs after the Finally as well, so the form returns to key entry even when an exception
        ' was shown.
        Call Inicializar_Campos()
    End Sub

    Private Sub Proceso_Borrar()
        Beep()
        ' Chr(13) twice leaves a blank line before the prompt; Button2 makes No the default
        ' answer.
        Respuesta = MessageBox.Show("¿ Desea borrar la tabla de iva " + txtCve.Text + " " + txtPor.Text + " ?" + Chr(13) + Chr(13) + "Confirmar...", _
            "Borrar tabla de iva...", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Respuesta = vbYes Then
            strGpo = "DELETE PolCotIva WHERE PolCotIva_Cve = " + PreparaStr(txtCve.Text)
            dapGpo.DeleteCommand = New SqlCommand(strGpo, cnnBDPol)
            strDatos = strGpo  'Gurada la instrucción para enviarla al módulo de actualización
            Call Actualiza_datos()
            Call Exhibe_Gpo()
            Call Inicializar_Campos()
            Beep()
        End If
        ' Resets the fields whether or not the user confirmed.
        Call Inicializar_Campos()
    End Sub

    Private Sub Leer_Gpo()
        Try
            ' Both flags are cleared first, so bolExiste ends True only when a row was actually
            ' read.
            bolErrLeer = False
            bolExiste = False
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strGpo = "SELECT * FROM PolCotIva WHERE PolCotIva_Cve = " + PreparaStr(txtCve.Text)
            cmdGpo = New SqlCommand(strGpo, cnnBDPol)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDPol)
            darGpo = cmdGpo.ExecuteReader()
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        ' Reads the second column as the percentage; a null or non-decimal value
                        ' is shown as 0.00.
                        decPor = darGpo.GetDecimal(1)
                    Catch ex As Exception
                        decPor = 0
                    End Try
                    txtPor.Text = Format(decPor, "#0.00").ToString
                    bolExiste = True
                End If
            End If
        Catch ex As Exception
            bolErrLeer = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            ' The reader is closed before the connection it uses.
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs whatever statement the caller left in strDatos; errors are shown in a message box and
    ''' not passed back to the caller.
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
    ''' Builds a quoted SQL literal: a blank or all-space value becomes the unquoted word NULL;
    ''' otherwise single quotes are doubled and the value is trimmed, so " 05 " becomes '05'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function

    ''' <summary>
    ''' Returns to key-entry state: key box open, percentage box locked, Save and Delete disabled,
    ''' bolExiste cleared.
    ''' </summary>
    Private Sub Inicializar_Campos()
        bolExiste = False
        txtCve.Text = ""
        txtPor.Text = ""
        txtCve.Enabled = True
        txtPor.Enabled = False
        tbaPrincipal.Buttons(4).Enabled = False  'Grabar
        tbaPrincipal.Buttons(6).Enabled = False  'Borrar
    End Sub


End Class
