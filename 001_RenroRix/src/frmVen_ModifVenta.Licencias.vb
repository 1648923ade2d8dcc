' Moves a five-character authorization code from every sale folio that carries it to a new code
' when the button is clicked. The handler reads both codes from the text boxes and asks the user
' to confirm. It then checks their length and counts matching folios through the vwVta view, and
' only then rewrites PolVta_Aut in PolVta.
#Region " Imports "

Imports System
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management

#End Region

Partial Public Class frmVen_ModifVenta
    Inherits System.Windows.Forms.Form

#Region " Variables "


#End Region

#Region " Métodos "

    Private Sub btnAct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAct.Click

        Beep()
        ' If reading the box fails, the code becomes empty, which the length check below then
        ' rejects.
        Try
            strLicAct = txtLicAct.Text.Trim
        Catch ex As Exception
            strLicAct = ""
        End Try
        Try
            strLicNva = txtLicNva.Text.Trim
        Catch ex As Exception
            strLicNva = ""
        End Try

        Respuesta = MessageBox.Show("Este proceso cede derechos de software de folios. " & vbCr & vbCr _
                & "Desea ceder derechos de la licencia actual " & strLicAct & vbCr & "a la nueva licencia " & strLicNva & ", en todos los folios ?" & vbCr _
                    , "Confirmar...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        ' The user confirms before the codes are validated, so an approved pair can still be
        ' refused; any answer but Yes leaves the data untouched.
        If Respuesta <> vbYes Then Exit Sub

        ' Only exactly five characters pass; for example "A12" has length 3 and stops here.
        If Len(strLicAct) <> 5 Then
            Beep()
            MessageBox.Show("Debe indicar una licencia actual válida", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLicAct.Focus()
            Exit Sub
        End If

        If Len(strLicNva) <> 5 Then
            Beep()
            MessageBox.Show("Debe indicar una licencia nueva válida", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLicNva.Focus()
            Exit Sub
        End If

        cnnBDSum.ConnectionString = modstrcnnBDPol
        cnnBDSum.Open()
        ' Counting first guards the write: a failed query gives intFol 0, which ends the process
        ' before any update.
        strSum = "SELECT COUNT(aFol) FROM vwVta WHERE aAut = @aAut"
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDSum)
        cmdSum.Parameters.AddWithValue("@aAut", strLicAct)
        Try
            intFol = CInt(cmdSum.ExecuteScalar)
        Catch ex As Exception
            intFol = 0
        End Try
        cnnBDSum.Close()
        cnnBDSum.Dispose()
        If intFol <= 0 Then
            Beep()
            MessageBox.Show("No se localizó ningun folio con licencia autorizada " & strLicAct, "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLicAct.Focus()
            Exit Sub
        End If

        Try
            ' The count came from vwVta, but this updates PolVta, so the reported number is that
            ' count rather than the rows this statement changes.
            strCdx = "UPDATE PolVta SET PolVta_Aut = @LicNva WHERE PolVta_Aut = @LicAct"
            ' The adapter only holds the command here; it is executed directly below.
            dapCdx.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
            dapCdx.InsertCommand.Parameters.AddWithValue("@LicNva", strLicNva)
            dapCdx.InsertCommand.Parameters.AddWithValue("@LicAct", strLicAct)
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            dapCdx.InsertCommand.ExecuteNonQuery()
            Beep()
            MessageBox.Show("Fueron actualizados " & intFol.ToString & " folios", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Emptying both boxes means a repeated click fails the length checks.
            Me.txtLicAct.Text = ""
            Me.txtLicNva.Text = ""
            Me.txtFol.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs whether or not the update threw, so the connection is always closed.
            dapCdx.Dispose()
            cnnBDPol.Close()
        End Try

    End Sub
#End Region

End Class
