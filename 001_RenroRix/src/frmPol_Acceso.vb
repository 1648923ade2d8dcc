Imports System.Data.SqlClient

''' <summary>
''' Acceso al sistema: revisa usuario y contraseña en BDSeg (SegUsuarios). Deja modPassword = True y
''' los datos del usuario sólo si la contraseña es la del usuario.
''' </summary>
Public Class frmPol_Acceso

    ''' <summary>
    ''' Loading clears modPassword and both boxes, so a caller that reads modPassword after the form
    ''' closes sees False unless a login was accepted.
    ''' </summary>
    Private Sub frmPol_Acceso_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modPassword = False
        txtUsuario.Text = ""
        txtPassword.Text = ""
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim strUsuario As String = txtUsuario.Text.Trim
        Dim strPassword, strNombre As String

        ' Reset before any check, so every early exit (blank user, query error, wrong password)
        ' leaves modPassword False.
        modPassword = False
        If strUsuario = "" Then
            MessageBox.Show("Capture su clave de usuario.", "Acceso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtUsuario.Focus()
            Exit Sub
        End If

        ' strPassword stays Nothing when no SegUsuarios row has this key, and the comparison below
        ' treats that as a failed login.
        strPassword = Nothing
        strNombre = ""
        Try
            Using cnnBDSEG As New SqlConnection(modstrCnnBDSEG)
                cnnBDSEG.Open()
                Using cmdUsuario As New SqlCommand("SELECT * FROM SegUsuarios WHERE SegUsuarios_ClaveUsuario = @Usuario", cnnBDSEG)
                    cmdUsuario.Parameters.AddWithValue("@Usuario", strUsuario)
                    Using darUsuario As SqlDataReader = cmdUsuario.ExecuteReader
                        If darUsuario.Read Then
                            ' Columns are read by position, with ordinal 1 as the password and
                            ' ordinal 2 as the name; a NULL in either becomes an empty string.
                            strPassword = If(darUsuario.IsDBNull(1), "", darUsuario.GetString(1).Trim)
                            strNombre = If(darUsuario.IsDBNull(2), "", darUsuario.GetString(2).Trim)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The stored password is trimmed but the typed one is not, and the match is exact and
        ' case-sensitive: stored "abc " matches typed "abc", while typed "abc " does not.
        If strPassword Is Nothing OrElse strPassword <> txtPassword.Text Then
            MessageBox.Show("Usuario o contraseña incorrectos.", "Acceso no autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If

        ' The same key is copied into two globals; the name goes only into modNombreUsuarioAcceso.
        modClaveUsuario = strUsuario
        modClaveUsuarioAcceso = strUsuario
        modNombreUsuarioAcceso = strNombre
        modPassword = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        modPassword = False
        Me.Close()
    End Sub

End Class
