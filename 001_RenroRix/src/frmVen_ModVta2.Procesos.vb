' Holds the procedures behind one sales-record form: deleting the record with a confirmation and
' an audit entry, validating the header fields, loading and totalling two detail grids, and
' emailing a file. SQL is passed as text through form-level fields (strDatos, strIns, strCdx), and
' each field must be set before the matching Actualiza_* or Exhibe_* call. Actualiza_datos,
' Actualiza_datosOpe and the Exhibe_* loaders open and close their own connection.
' Actualiza_datos2 and Actualiza_datosOpe2 expect the connection to be open already.
' Calcula_totalIns and Calcula_TotalCdx write totals into labels that ValidaCampos later parses
' back to compare balances. Enviar_Correo wraps Enviar_Email with a status window and a failure
' notice.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail

Partial Public Class frmVen_ModVta2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Actualiza_datos sets this to True only when its statement ran without an exception.
    ''' Proceso_borrar reads it to decide whether to write the audit entry.
    ''' </summary>
    Private bolActualizaOk As Boolean

    Sub Proceso_borrar()
        ' Message 1 is the yes/no delete prompt, and the user's answer is stored in Respuesta.
        intMensaje = 1
        Exhibe_mensaje()
        If Respuesta = MsgBoxResult.Yes Then
            Try
                ' PreparaStr quotes and escapes the key, and a blank key turns into the literal
                ' NULL.
                strHoj = "DELETE PolVta WHERE PolVta_Cve = " & PreparaStr(strClave)
                dapHoj.DeleteCommand = New SqlClient.SqlCommand(strHoj, cnnBDPol)
                ' The statement actually runs through Actualiza_datos, which reads strDatos, not
                ' through the adapter's DeleteCommand.
                strDatos = strHoj
                ' Actualiza_datos shows its own error and does not rethrow; the audit entry
                ' below is written only when the delete ran.
                Actualiza_datos()
                If Not bolActualizaOk Then
                    Exit Try
                End If
                ' The audit type code is set before Registra_seguridad is called.
                strTipo = "B"
                ' The activity text is cut to its first 200 characters, e.g. a 250-character text
                ' keeps characters 1 to 200.
                If Len(strActividad) > 200 Then
                    strActividad = Mid(strActividad, 1, 200)
                End If
                Registra_seguridad()
                Beep()
            Catch exc As Exception
                MessageBox.Show(exc.Message.ToString)
            Finally
                dapHoj.Dispose()
            End Try
        End If
        ' Proceso_cancelar runs on every path, including a No answer and a failed delete.
        Proceso_cancelar()
    End Sub
    Sub Actualiza_datos()
        ' This is cleared first, so a failed open or execute leaves it False.
        bolActualizaOk = False
        Try
            ' The connection string is reassigned on every call because the connection is disposed
            ' in Finally.
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
            ' This is reached only after ExecuteNonQuery returns; the number of affected rows is
            ' not looked at.
            bolActualizaOk = True
        Catch exc As Exception
            ' Errors are shown here and not rethrown, so callers learn of a failure only through
            ' bolActualizaOk.
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.ERROR)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub
    Sub Actualiza_datosOpe()
        Try
            ' Works like Actualiza_datos but against modstrcnnBDOpe, reusing the cnnBDPol object,
            ' and it sets no success flag.
            cnnBDPol.ConnectionString = modstrcnnBDOpe
            cnnBDPol.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.ERROR)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub
    Sub Actualiza_datosOpe2()
        Try
            ' Runs strDatos on cnnBDOpe as it stands; the caller opens and closes that connection.
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.ERROR)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub
    Sub Actualiza_datos2()
        Try
            ' Works like Actualiza_datosOpe2 but on cnnBDPol, which must already be open; only the
            ' command is disposed.
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.ERROR)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub
    Sub Msg_Error()
        ' Fills MsgErr indexes 0 to 7 with the validation texts.
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Solo números"
        MsgErr(3) = "Solo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub
    ''' <summary>
    ''' The checks run in order and stop at the first failure, so only one error icon is set per
    ''' call. Exit Function returns the Boolean default False, and the function returns True only
    ''' when every check passes.
    ''' </summary>
    Function ValidaCampos() As Boolean

        ' Left-pads the client key with zeros to five characters, e.g. "42" becomes "00042".
        txtCli.Text = StrDup(5 - Len(txtCli.Text), "0") & txtCli.Text
        If Not bolExisteCli Then
            Beep()
            ErrorProv.SetError(txtCli, "No existe el cliente")
            Exit Function
        Else
            ErrorProv.SetError(txtCli, "")
        End If

        ' Pads the agent key to four characters, e.g. "7" becomes "0007".
        txtAse.Text = StrDup(4 - Len(txtAse.Text), "0") & txtAse.Text
        If Not bolExisteAse Then
            Beep()
            ErrorProv.SetError(txtAse, "No existe el agente")
            Exit Function
        Else
            ErrorProv.SetError(txtAse, "")
        End If

        If txtDes.Text = "" Then
            Beep()
            ErrorProv.SetError(txtDes, "Debe indicar una descripción")
            Exit Function
        Else
            ErrorProv.SetError(txtDes, "")
        End If

        ' The labels hold formatted text such as "1,234.50", and text that CDec cannot convert
        ' counts as 0.
        Try
            decGndTot = CDec(lblGndTot.Text)
        Catch ex As Exception
            decGndTot = 0
        End Try

        Try
            decTotIns = CDec(lblTot.Text)
        Catch ex As Exception
            decTotIns = 0
        End Try

        Try
            decCarTot = CDec(lblCar.Text)
        Catch ex As Exception
            decCarTot = 0
        End Try

        ' With chkIns checked, the grand total must equal lblTot as computed by Calcula_totalIns.
        If chkIns.Checked Then
            If Not decGndTot = decTotIns Then
                Beep()
                ErrorProv.SetError(lblTot, "Saldos diferentes")
                Exit Function
            Else
                ErrorProv.SetError(lblTot, "")
            End If
        End If

        ' With chkCxc checked, the grand total must equal the aCar sum, and the error icon goes on
        ' the balance label.
        If chkCxc.Checked Then
            If Not decGndTot = decCarTot Then
                Beep()
                ErrorProv.SetError(lblSal, "Saldos diferentes")
                Exit Function
            Else
                ErrorProv.SetError(lblSal, "")
            End If
        End If

        Return True
    End Function
    Sub Exhibe_Ins()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            ' strIns must already hold the query when this runs.
            dapIns.SelectCommand = New SqlClient.SqlCommand(strIns, cnnBDPol)
            dasIns = New DataSet()
            dapIns.Fill(dasIns, "tabIns")
            datIns = dasIns.Tables("tabIns")
            If Not dasIns Is Nothing Then
                davIns = New DataView()
                davIns = dasIns.Tables("tabIns").DefaultView
                grdIns.DataSource = davIns
                ' Selects the first row only when the grid has a current row, that is, when the
                ' result is not empty.
                If grdIns.CurrentRowIndex <> -1 Then
                    grdIns.Select(0)
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapIns.Dispose()
            dasIns.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        ' Runs after Finally, using the view kept from the fill.
        lblReg1.Text = davIns.Count.ToString
    End Sub
    Sub Exhibe_AgrIns()
        Try
            cnnBDAgr.ConnectionString = modstrcnnBDOpe
            cnnBDAgr.Open()
            ' Filters vwStk by modClaveGpo through PreparaStr, so a blank group key becomes NULL.
            strAgr = "SELECT * FROM vwStk WHERE aGpo = " & PreparaStr(modClaveGpo)
            dapAgr.SelectCommand = New SqlClient.SqlCommand(strAgr, cnnBDAgr)
            dasAgr = New DataSet()
            dapAgr.Fill(dasAgr, "tabAgr")
            datAgr = dasAgr.Tables("tabAgr")
            If Not dasAgr Is Nothing Then
                davAgr = New DataView()
                davAgr = dasAgr.Tables("tabAgr").DefaultView
                grdAgr.DataSource = davAgr
                If grdAgr.CurrentRowIndex <> -1 Then
                    grdAgr.Select(0)
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapAgr.Dispose()
            dasAgr.Dispose()
            cnnBDAgr.Close()
            cnnBDAgr.Dispose()
        End Try
    End Sub
    Sub Exhibe_Cdx()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
            dasCdx = New DataSet()
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
            If Not dasCdx Is Nothing Then
                davCdx = New DataView()
                davCdx = dasCdx.Tables("tabCdx").DefaultView
                grdCdx.DataSource = davCdx
                If grdCdx.CurrentRowIndex <> -1 Then
                    grdCdx.Select(0)
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        ' Shows the row count of the loaded view.
        lblReg2.Text = davCdx.Count.ToString
    End Sub
    Sub Enviar_Correo()
        ' Cleared here so that only a successful send inside Enviar_Email sets it back to True.
        bolInter = False
        modNombreEmpresa = modNombreEmpresa.Trim
        ' The status window paints before the send blocks the UI thread.
        frmVen_MsgConecSql.Show("Enviando Email...")
        Enviar_Email()
        mMsgEmi = mMsgEmi.Trim
        If Not bolInter Then
            Beep()
            MessageBox.Show("Hay problemas con el internet." & Chr(13) & "No se envió el correo electrónico.", "Correo electrónico no enviado...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The failure text is kept in strMensaje.
            strMensaje = "No se envió correo.  Error en internet - Pol."
        End If
        frmVen_MsgConecSql.Hide()
    End Sub
    Private Sub Enviar_Email()
        Dim Anexo As System.Net.Mail.Attachment
        Dim objMessage As System.Net.Mail.MailMessage
        Dim objCliente As System.Net.Mail.SmtpClient
        Dim exc1 As Exception
        Dim exc2 As Exception
        Dim exc3 As Exception
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            bolInter = False
            modNombreEmpresa = modNombreEmpresa.Trim
            ' mSegSmtp selects SSL: 0 turns it on, 1 turns it off, and any other number turns it
            ' on. A non-numeric value throws, and the outer handler catches it.
            intSsl = CInt(mSegSmtp)
            Select Case intSsl
                Case 0
                    bolSsl = True
                Case 1
                    bolSsl = False
                Case Else
                    bolSsl = True
            End Select
            ' The attachment is opened from strPath1 before the client exists, so if the file is
            ' missing the outer handler shows the error and nothing is sent.
            Anexo = New System.Net.Mail.Attachment(strPath1)
            Try
                objCliente = New System.Net.Mail.SmtpClient()
                objMessage = New System.Net.Mail.MailMessage()
                objCliente.Credentials = New System.Net.NetworkCredential(mDeEmi, mPswEmi)
                objCliente.Port = CInt(mPtoSmtp)
                objCliente.Host = mSvrSmtp
                objCliente.EnableSsl = bolSsl
                objMessage = New System.Net.Mail.MailMessage()
                With objMessage
                    .From = New MailAddress(mDeEmi)
                    .To.Add(strEmail1)
                    .Body = "Notificación de envio de documento"
                    .Attachments.Add(Anexo)
                End With
                ' A send failure is shown here and bolInter stays False, so Enviar_Correo reports
                ' it.
                Try
                    objCliente.Send(objMessage)
                    bolInter = True
                    ' The attachments are disposed after a successful send, which releases
                    ' the file.
                    objMessage.Attachments.Dispose()
                Catch exc1
                    MessageBox.Show(exc1.Message.ToString)
                End Try
            Catch exc2
                MessageBox.Show(exc2.Message.ToString)
            Finally
                ' The message, client and attachment are disposed on every path once the
                ' attachment exists.
                If objMessage IsNot Nothing Then objMessage.Dispose()
                If TypeOf objCliente Is IDisposable Then DirectCast(objCliente, IDisposable).Dispose()
                Anexo.Dispose()
            End Try
        Catch exc3
            MessageBox.Show(exc3.Message.ToString)
        End Try
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Sub Verificar_Carpeta()
        ' Mid(CurDir(), 1, 2) takes the current drive, e.g. "D:" from "D:\Apps", so the folders
        ' are made at that drive's root.
        strPath = Mid(CurDir(), 1, 2) & "\SierraDocs"
        If Not Directory.Exists(strPath) Then
            ' Creation errors are swallowed without any message.
            Try
                Directory.CreateDirectory(strPath)
            Catch IOExc As Exception
            End Try
        End If
        strPath = Mid(CurDir(), 1, 2) & "\SierraDocs\Pedidos"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch IOExc As Exception
            End Try
        End If
        ' Modes "0" and "2" stop after the local folders. Mode "1" also creates the folders on the
        ' server's c share, and any other value ends after the local folders.
        Select Case modCnx
            Case "0"
                Exit Sub
            Case "2"
                Exit Sub
            Case "1"
                strPath = "\\" & modNomSvrSql & "\c\SierraDocs"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch IOExc As Exception
                    End Try
                End If
                strPath = "\\" & modNomSvrSql & "\c\SierraDocs\Pedidos"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch IOExc As Exception
                    End Try
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Returns a SQL literal. Blank or whitespace input gives the unquoted word NULL; otherwise
    ''' single quotes are doubled and the trimmed text is wrapped, e.g. " O'Hara " gives 'O''Hara'.
    ''' </summary>
    Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return ("'" & strValor.Trim & "'")
    End Function
    Private Sub Exhibe_mensaje()
        ' Codes other than 1 and 2 show nothing and leave Respuesta unchanged.
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
    End Sub
    Private Sub Calcula_totalIns()
        ' Sums aCan × aImp over every row by moving the grid's current row, e.g. 2 × 10.50 and 1 ×
        ' 4.00 give 25.00. A value that cannot be converted counts as 0.
        If davIns.Count > 0 Then
            decInsTot = 0
            For intI = 0 To davIns.Count - 1
                grdIns.CurrentRowIndex = intI
                Try
                    decCan = CDec(davIns.Item(grdIns.CurrentRowIndex).Item("aCan"))
                Catch exc As Exception
                    decCan = 0
                End Try
                Try
                    decUni = CDec(davIns.Item(grdIns.CurrentRowIndex).Item("aImp"))
                Catch exc2 As Exception
                    decUni = 0
                End Try
                decExt = decCan * decUni
                decInsTot = decInsTot + decExt
            Next
        Else
            decInsTot = 0
        End If
        ' Each step reads the previous label back, so every subtotal is rounded to two decimals
        ' along the chain: list − decDsc, then + decTotInt, then + decTotIva gives lblTot.
        lblLis.Text = Format(decInsTot, "#,##0.00")
        lblDsc.Text = Format(decDsc, "#,##0.00")
        lblSub1.Text = Format(CDec(lblLis.Text) - decDsc, "#,##0.00")
        lblInt.Text = Format(decTotInt, "#,##0.00")
        lblSub2.Text = Format(CDec(lblSub1.Text) + decTotInt, "#,##0.00")
        lblIva.Text = Format(decTotIva, "#,##0.00")
        lblTot.Text = Format(CDec(lblSub2.Text) + decTotIva, "#,##0.00")
        ' Toolbar button 2 is enabled only when the detail total is positive.
        If decInsTot > 0 Then
            tbaPrincipal.Buttons(2).Enabled = True
        Else
            tbaPrincipal.Buttons(2).Enabled = False
        End If
        lblReg1.Text = davIns.Count.ToString
        ' A blank or non-numeric lblGndTot counts as 0 here, as in ValidaCampos.
        Dim decGnd As Decimal = 0
        Try
            decGnd = CDec(lblGndTot.Text)
        Catch exc3 As Exception
            decGnd = 0
        End Try
        ' Compares the grand total with the freshly computed lblTot and shows the result in blue
        ' or red.
        If decGnd = CDec(lblTot.Text) Then
            lblMsg.ForeColor = Color.Blue
            lblMsg.Text = "SALDOS IGUALES"
        Else
            lblMsg.ForeColor = Color.Red
            lblMsg.Text = "SALDOS DIFERENTES"
        End If

    End Sub
    Private Sub Calcula_TotalCdx()
        ' The totals are reset first, so an empty view shows 0.00 in all three labels.
        decCarTot = 0
        decAboTot = 0
        decSalTot = 0
        If davCdx.Count > 0 Then
            For intI = 0 To davCdx.Count - 1
                grdCdx.CurrentRowIndex = intI
                Try
                    decCar = CDec(davCdx.Item(grdCdx.CurrentRowIndex).Item("aCar"))
                Catch exc As Exception
                    decCar = 0
                End Try
                Try
                    decAbo = CDec(davCdx.Item(grdCdx.CurrentRowIndex).Item("aAbo"))
                Catch exc2 As Exception
                    decAbo = 0
                End Try
                decCarTot = decCarTot + decCar
                decAboTot = decAboTot + decAbo
            Next
            ' The balance is the aCar sum minus the aAbo sum, e.g. 500.00 − 200.00 = 300.00.
            decSalTot = decCarTot - decAboTot
        End If
        lblReg2.Text = davCdx.Count.ToString
        lblCar.Text = Format(decCarTot, "#,##0.00")
        lblAbo.Text = Format(decAboTot, "#,##0.00")
        lblSal.Text = Format(decSalTot, "#,##0.00")
    End Sub

End Class
