Imports System.Data.SqlClient

Partial Public Class cmnuCli2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by Actualiza_datos and Actualiza_datosOpe: it is false before the statement runs and
    ''' true only if ExecuteNonQuery finished without an exception; Proceso_borrar reads it to stop
    ''' before logging.
    ''' </summary>
    Private bolActualizaOk As Boolean

    ''' <summary>
    ''' Writes one PolCdx row for each row of davCdx, keyed by the current folio. It opens cnnBDPol
    ''' itself and keeps it open through the whole loop, because Actualiza_datos2 runs each insert
    ''' on that connection without opening or closing it.
    ''' </summary>
    Private Sub Grabar_Cdx()
        cnnBDPol.ConnectionString = modstrcnnBDPol
        cnnBDPol.Open()
        'Grabar tabla detalle de condiciones
        strfechaG2 = Format(Today.Date, "yyyyMMdd").ToString
        For intI = 0 To davCdx.Count - 1
            ' The grid's current row is moved to intI and then used as the index into davCdx, so
            ' the view is read one row at a time.
            grdCdx.CurrentRowIndex = intI
            'Recupera fecha vto
            Try
                ' Each cell is read in its own Try: an unreadable due date becomes today and
                ' unreadable amounts become 0, so a bad cell still produces a row instead of
                ' stopping the loop.
                datFec = CDate(davCdx(grdCdx.CurrentRowIndex).Item("aFecVen"))
            Catch ex As Exception
                datFec = Today.Date
            End Try
            ' After the loop, strFechaG still holds the last row's due date, and Grabar_Cms uses
            ' that value later.
            strFechaG = Format(datFec, "yyyyMMdd").ToString
            'Recupera cargo
            Try
                decCar = CDec(davCdx(grdCdx.CurrentRowIndex).Item("aCar"))
            Catch ex As Exception
                decCar = 0
            End Try
            'Recupera abono
            Try
                decAbo = CDec(davCdx(grdCdx.CurrentRowIndex).Item("aAbo"))
            Catch ex As Exception
                decAbo = 0
            End Try
            'Recupera descripcion
            Try
                strDes = davCdx(grdCdx.CurrentRowIndex).Item("aDes").Trim()
            Catch ex As Exception
                strDes = ""
            End Try
            'Calcula importes
            If decTca = 0 Then
                decTca = 1
            End If
            ' Converts the charge with the exchange rate, so 100 at 17.5 gives 1750; the matching
            ' credit amount is always written as 0.
            decCarPes = decCar * decTca
            decAboPes = 0
            ' Values are listed by position, so their order must match the PolCdx columns; the due
            ' date is written three times, twice as yyyyMMdd text and once as a short date string.
            strCdx = "INSERT INTO PolCdx VALUES (" & PreparaStr(txtFol.Text) & "," & PreparaStr(strFechaG) & "," & PreparaStr(decCar) & "," _
            & PreparaStr(decAbo) & "," & PreparaStr(strDes) & "," _
            & PreparaStr("0") & "," & PreparaStr(decTca) & "," _
            & PreparaStr(decCarPes) & "," & PreparaStr(decAboPes) & "," _
            & PreparaStr(0) & "," & PreparaStr(strFechaG) & "," _
            & PreparaStr("") & "," & PreparaStr(datFec.ToShortDateString) & _
            ")"
            dapCdx.InsertCommand = New SqlCommand(strCdx, cnnBDPol)
            strDatos = strCdx
            ' A failed insert shows a message inside Actualiza_datos2, and the loop goes on with
            ' the next row.
            Actualiza_datos2()
        Next intI
        cnnBDPol.Close()
        cnnBDPol.Dispose()
    End Sub

    ''' <summary>
    ''' Writes a single PolCms row with the policy total from lblTot and the commission from lblCms;
    ''' the description uses the commercial name when one is shown, otherwise the client name,
    ''' followed by txtDes.
    ''' </summary>
    Private Sub Grabar_Cms()
        'Renglon simulado de condiciones comerciales
        Try 'Recupera total de la poliza
            decTot = CDec(lblTot.Text)
        Catch ex As Exception
            decTot = 0
        End Try
        Try 'Recupera monto de la comision
            decCms = CDec(lblCms.Text)
        Catch ex As Exception
            decCms = 0
        End Try
        If Len(lblNomCom.Text) = 0 Then
            strDesc = lblCli.Text.Trim & ",  " & txtDes.Text.Trim
        Else
            strDesc = lblNomCom.Text.Trim & ",  " & txtDes.Text.Trim
        End If
        If decTca = 0 Then
            decTca = 1
        End If
        ' strFechaG is not set in this method; it holds the date left by the last Grabar_Cdx row
        ' or by any earlier assignment.
        strCdx = "INSERT INTO PolCms VALUES (" & PreparaStr("0") & "," _
        & PreparaStr(txtFol.Text) & "," & PreparaStr(strFechaG) & "," _
        & PreparaStr(txtAse.Text) & "," & PreparaStr(lblAse.Text.Trim) & "," _
        & PreparaStr(txtCli.Text) & "," & PreparaStr(lblCli.Text.Trim) & "," _
        & PreparaStr(lblNomCom.Text.Trim) & "," _
        & PreparaStr(decTot) & "," & PreparaStr(decCms) & "," _
        & PreparaStr(0) & "," & PreparaStr(0) & "," _
        & PreparaStr(decTca) & "," & PreparaStr(strDesc) & ")"

        dapCdx.InsertCommand = New SqlCommand(strCdx, cnnBDPol)
        strDatos = strCdx
        ' Actualiza_datos opens and closes its own connection, unlike Actualiza_datos2.
        Actualiza_datos()
    End Sub

    Private Sub Grabar_Cdx2()
        Try
            cnnBDCdx.ConnectionString = modstrcnnBDOpe
            cnnBDCdx.Open()
            Dim strFeca As String
            strFeca = CDate(dtpFec.Text).ToString("yyyyMMdd")

            Dim cmdCdx As New SqlCommand("Insert PolCdx (PolCdx_Cve,PolCdx_Ins,PolCdx_Can,PolCdx_Uni,PolCdx_Cto,PolCdx_Iva,PolCdx_Pes,PolCdx_Txt) values (" _
            & "@aFol,@aFecVen,@aCar,@aAbo,@aDes,@aTip,@aFac,@aFecFac,@aImpFac,@aTca,@aCarPes,@aAboPes)")
            cmdCdx.Parameters.AddWithValue("@aFol", txtFol.Text)
            cmdCdx.Parameters.Add("@aFecVen", SqlDbType.Char, 6, "aFecVen")
            cmdCdx.Parameters.Add("@aCar", SqlDbType.Decimal, 9, "aCar")
            cmdCdx.Parameters.Add("@aAbo", SqlDbType.Decimal, 9, "aAbo")
            cmdCdx.Parameters.Add("@aDes", SqlDbType.Decimal, 9, "aDes")
            cmdCdx.Parameters.Add("@aTip", SqlDbType.Decimal, 9, "aTip")
            cmdCdx.Parameters.Add("@aFac", SqlDbType.Decimal, 9, "aFac")
            cmdCdx.Parameters.Add("@aFecFac", SqlDbType.Char, 250, "aFecFac")
            cmdCdx.Parameters.Add("@aImpFac", SqlDbType.Char, 250, "aImpFac")
            cmdCdx.Parameters.Add("@aTca", SqlDbType.Char, 250, "aTca")
            cmdCdx.Parameters.Add("@aCarPes", SqlDbType.Char, 250, "aCarPes")
            cmdCdx.Parameters.Add("@aAboPes", SqlDbType.Char, 250, "aAboPes")

            cmdCdx.Connection = cnnBDCdx
            dapCdx.InsertCommand = cmdCdx
            dapCdx.Update(dasCdx, "tabCdx")
        Catch Ex As Exception
            MessageBox.Show(Ex.Message.ToString())
            Exit Sub
        Finally
            dapCdx.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Shows the next folio, which is the last value stored in OpeFol plus one, padded to eight
    ''' digits, in a disabled box.
    ''' </summary>
    Private Sub Asigna_Folio()
        Leer_Folio()
        strFolio = (intFolio + 1).ToString.Trim
        strFolio = StrDup(8 - Len(strFolio), "0") & strFolio
        txtFol.Text = strFolio
        txtFol.Enabled = False
    End Sub

    ''' <summary>
    ''' Reads the last folio number from column 2 of the OpeFol row for strClaveFol into intFolio; a
    ''' null value gives 0, and when no row matches, intFolio keeps whatever value it had.
    ''' </summary>
    Private Sub Leer_Folio()
        'Recupera existencia anterior
        Try
            cnnBDFolio.ConnectionString = modstrcnnBDPol
            cnnBDFolio.Open()
            ' strFolio is reused here for the query text, so callers rebuild it from intFolio
            ' afterwards.
            strFolio = "SELECT * FROM OpeFol WHERE OpeFol_Cve = " & PreparaStr(strClaveFol)
            cmdFolio = New SqlCommand(strFolio, cnnBDFolio)
            dapFolio.SelectCommand = New SqlCommand(strFolio, cnnBDFolio)
            darFolio = cmdFolio.ExecuteReader
            If darFolio.HasRows Then
                If darFolio.Read Then
                    Try
                        intFolio = darFolio.GetInt32(2)
                    Catch ex As Exception
                        intFolio = 0
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
            Exit Sub
        Finally
            cmdFolio.Dispose()
            dapFolio.Dispose()
            If darFolio IsNot Nothing Then darFolio.Close()
            cnnBDFolio.Close()
            cnnBDFolio.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the statement the caller left in strFolio and stores the first column of the first
    ''' returned row in intFolio; on an error, intFolio keeps its previous value.
    ''' </summary>
    Private Sub Genera_folio()
        Try
            cnnBDFolio.ConnectionString = modstrcnnBDPol
            cnnBDFolio.Open()
            cmdFolio = New SqlCommand(strFolio, cnnBDFolio)
            intFolio = cmdFolio.ExecuteScalar
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
            Exit Sub
        Finally
            cmdFolio.Dispose()
            cnnBDFolio.Close()
            cnnBDFolio.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Copies the shown sale data and the recipient address into module-level fields, all of which
    ''' are set before the print form opens modally.
    ''' </summary>
    Private Sub Proceso_Imprimir()
        mFol = strClave
        mAse = lblAse.Text.Trim
        mCli = lblCli.Text.Trim
        mCom = lblNomCom.Text.Trim
        mFec = dtpFec.Value.ToShortDateString
        mDes = txtDes.Text.Trim
        mCto = decImp
        strEmail1 = meMail
        mMail = "Documento PDF enviado a: " & strEmail1.Trim

        frmImp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns the form to a blank new sale by resetting the fields, product inputs, term inputs
    ''' and dates, then puts focus on the client box.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        Inicializar_Insumo()
        Inicializar_Cdx()
        Inicializar_FecAnt()
        txtCli.Focus()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes the PolVta row keyed by strClave and logs a "B" action. The
    ''' form is reset afterwards in both cases, whether the user confirms or declines, except when
    ''' the delete fails, where the method returns first.
    ''' </summary>
    Private Sub Proceso_borrar()
        'Pide confirmación
        intMensaje = 1
        Exhibe_mensaje()
        If Respuesta = vbYes Then
            Try
                strHoj = "DELETE PolVta WHERE PolVta_Cve = " & PreparaStr(strClave)
                ' The statement is run by Actualiza_datos from strDatos; the command assigned to
                ' the adapter is not executed.
                dapHoj.DeleteCommand = New SqlCommand(strHoj, cnnBDPol)
                strDatos = strHoj
                Actualiza_datos()
                If Not bolActualizaOk Then Exit Sub
                ' The activity text is cut to its first 200 characters before logging.
                strTipo = "B" : If Len(strActividad) > 200 Then
                    strActividad = Mid(strActividad, 1, 200)
                End If
                Registra_seguridad()
                Beep()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString())
            Finally
                dapHoj.Dispose()
            End Try
        End If
        Proceso_cancelar()
    End Sub

    ''' <summary>
    ''' Runs strDatos against the Pol connection string on a connection it opens and closes itself,
    ''' recording success in bolActualizaOk; errors are shown in a message box and go no further.
    ''' </summary>
    Private Sub Actualiza_datos()
        bolActualizaOk = False
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
            bolActualizaOk = True
        Catch Ex As Exception
            MessageBox.Show(Ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same as Actualiza_datos but with the Ope connection string, while still using the cnnBDPol
    ''' object, so it must not be called while cnnBDPol is in use elsewhere.
    ''' </summary>
    Private Sub Actualiza_datosOpe()
        bolActualizaOk = False
        Try
            cnnBDPol.ConnectionString = modstrcnnBDOpe
            cnnBDPol.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
            bolActualizaOk = True
        Catch Ex As Exception
            MessageBox.Show(Ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs strDatos on cnnBDOpe, which the caller must have opened; it neither opens nor closes
    ''' the connection and leaves bolActualizaOk untouched.
    ''' </summary>
    Private Sub Actualiza_datosOpe2()
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch Ex As Exception
            MessageBox.Show(Ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Same as Actualiza_datosOpe2 but on cnnBDPol, which Grabar_Cdx keeps open around its loop.
    ''' </summary>
    Private Sub Actualiza_datos2()
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch Ex As Exception
            MessageBox.Show(Ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills entries 0 to 7 of MsgErr with the validation texts.
    ''' </summary>
    Private Sub Msg_Error()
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
    ''' Pads the key boxes with leading zeros, so client "12" becomes "00012" and agent "7" becomes
    ''' "0007". It then checks, in order, the lookup flags, the description and the totals; the
    ''' first failure marks its control and returns False.
    ''' </summary>
    Private Function ValidaCampos() As Boolean
        txtCli.Text = StrDup(5 - Len(txtCli.Text), "0") & txtCli.Text
        ' The flag comes from the last lookup, not from the padded text, so the lookup must have
        ' run after the user's last edit.
        If bolExisteCli = False Then
            Beep()
            ErrorProv.SetError(Me.txtCli, "No existe el cliente")
            Return False
        Else
            ErrorProv.SetError(Me.txtCli, "")
        End If
        txtCli2.Text = StrDup(5 - Len(txtCli2.Text), "0") & txtCli2.Text
        If bolExisteCli2 = False Then
            Beep()
            ErrorProv.SetError(Me.txtCli2, "No existe el cliente")
            Return False
        Else
            ErrorProv.SetError(Me.txtCli2, "")
        End If
        txtAse.Text = StrDup(4 - Len(txtAse.Text), "0") & txtAse.Text
        If bolExisteAse = False Then
            Beep()
            ErrorProv.SetError(Me.txtAse, "No existe el agente")
            Return False
        Else
            ErrorProv.SetError(Me.txtAse, "")
        End If
        If txtDes.Text = "" Then
            Beep()
            ErrorProv.SetError(Me.txtDes, "Debe indicar una descripción")
            Return False
        Else
            ErrorProv.SetError(Me.txtDes, "")
        End If

        ' A label that is empty or not numeric counts as 0, so two empty totals compare as equal.
        Try 'Recupera total de la poliza
            decGndTot = CDec(lblGndTot.Text)
        Catch ex As Exception
            decGndTot = 0
        End Try
        Try 'Recupera total de la poliza
            decTotIns = CDec(lblTot.Text)
        Catch ex As Exception
            decTotIns = 0
        End Try
        Try 'Recupera total de la poliza
            decCarTot = CDec(lblCar.Text)
        Catch ex As Exception
            decCarTot = 0
        End Try
        ' With products selected, the grand total must equal lblTot exactly; with receivables
        ' selected, it must equal lblCar. For example, a grand total of 1000 against a charge
        ' total of 999.99 fails the second check.
        If chkIns.Checked = True Then
            If decGndTot <> decTotIns Then
                Beep()
                ErrorProv.SetError(Me.lblTot, "Saldos diferentes")
                Return False
            Else
                ErrorProv.SetError(Me.lblTot, "")
            End If
        End If
        If chkCxc.Checked = True Then
            If decGndTot <> decCarTot Then
                Beep()
                ErrorProv.SetError(Me.lblSal, "Saldos diferentes")
                Return False
            Else
                ErrorProv.SetError(Me.lblSal, "")
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Binds grdIns to vwIns filtered on a fixed literal key rather than a folio, then shows the
    ''' view's row count in lblReg1.
    ''' </summary>
    Private Sub Exhibe_Ins()
        ' Procedimiento para visualizar los datos
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strIns = "SELECT * FROM vwIns WHERE aIns = " & PreparaStr("AAAAAA")
            dapIns.SelectCommand = New SqlCommand(strIns, cnnBDPol)
            dasIns = New DataSet
            dapIns.Fill(dasIns, "tabIns")
            datIns = dasIns.Tables("tabIns")
            If dasIns Is Nothing Then
            Else
                davIns = New DataView
                davIns = dasIns.Tables("tabIns").DefaultView
                grdIns.DataSource = davIns
                ' The first row is selected only when the grid has a current row.
                If (Not grdIns.CurrentRowIndex = -1) Then
                    grdIns.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapIns.Dispose()
            dasIns.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        lblReg1.Text = davIns.Count.ToString
    End Sub

    ''' <summary>
    ''' Fills grdAgr from vwStk for the group in modClaveGpo, on its own connection that uses the
    ''' Ope connection string.
    ''' </summary>
    Private Sub Exhibe_AgrIns()
        ' Procedimiento para visualizar los datos
        Try
            cnnBDAgr.ConnectionString = modstrcnnBDOpe
            cnnBDAgr.Open()
            strAgr = "SELECT * FROM vwStk WHERE aGpo = " & PreparaStr(modClaveGpo)
            dapAgr.SelectCommand = New SqlCommand(strAgr, cnnBDAgr)
            dasAgr = New DataSet
            dapAgr.Fill(dasAgr, "tabAgr")
            datAgr = dasAgr.Tables("tabAgr")
            If dasAgr Is Nothing Then
            Else
                davAgr = New DataView
                davAgr = dasAgr.Tables("tabAgr").DefaultView
                grdAgr.DataSource = davAgr
                If (Not grdAgr.CurrentRowIndex = -1) Then
                    grdAgr.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapAgr.Dispose()
            dasAgr.Dispose()
            cnnBDAgr.Close()
            cnnBDAgr.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Works like Exhibe_Ins for the vwCdx grid, with an eight-character literal key, and puts the
    ''' count in lblReg2.
    ''' </summary>
    Private Sub Exhibe_Cdx()
        ' Procedimiento para visualizar los datos
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strCdx = "SELECT * FROM vwCdx WHERE aFol = " & PreparaStr("AAAAAAAA")
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDPol)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
            If dasCdx Is Nothing Then
            Else
                davCdx = New DataView
                davCdx = dasCdx.Tables("tabCdx").DefaultView
                grdCdx.DataSource = davCdx
                If (Not grdCdx.CurrentRowIndex = -1) Then
                    grdCdx.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        lblReg2.Text = davCdx.Count.ToString
    End Sub

    ''' <summary>
    ''' Shows a waiting notice and sends the PDF through Enviar_Email; if bolInter is still false
    ''' afterwards, it tells the user and records the failure text in strMensaje.
    ''' </summary>
    Private Sub Enviar_Correo()
        bolInter = False
        modNombreEmpresa = modNombreEmpresa.Trim
        'Presenta aviso de envio de correo
        frmVen_MsgConecSql.Show("Enviando Email...")

        Enviar_Email()

        mMsgEmi = mMsgEmi.Trim
        If bolInter = False Then
            Beep()
            MessageBox.Show("Hay problemas con el internet." & Chr(13) _
            & "No se envió el correo electrónico.", "Correo electrónico no enviado...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            strMensaje = "No se envió correo.  Error en internet - Pol."
        End If
        frmVen_MsgConecSql.Hide()
    End Sub


    ''' <summary>
    ''' Sends the file at strPath1 as an attachment to strEmail1, using the SMTP server, port,
    ''' account and password held in module fields; bolInter becomes true only after Send returns.
    ''' </summary>
    Private Sub Enviar_Email()
        Dim varFilePdf As System.Net.Mail.Attachment
        Dim eMailMsg As System.Net.Mail.MailMessage
        Dim objSMTPMail As System.Net.Mail.SmtpClient

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            bolInter = False
            modNombreEmpresa = modNombreEmpresa.Trim
            intSsl = CInt(mSegSmtp)
            ' mSegSmtp "1" turns SSL off, while "0" and any other number turn it on; a non-numeric
            ' value makes CInt throw, and the outer Catch reports it.
            Select Case intSsl
                Case 0
                    bolSsl = True
                Case 1
                    bolSsl = False
                Case Else
                    bolSsl = True
            End Select

            ' The attachment is created outside the inner Try, so a missing file goes to the outer
            ' Catch and the SMTP objects are never created.
            varFilePdf = New System.Net.Mail.Attachment(strPath1)
            Try
                objSMTPMail = New System.Net.Mail.SmtpClient
                eMailMsg = New System.Net.Mail.MailMessage

                objSMTPMail.Credentials = New System.Net.NetworkCredential(mDeEmi, mPswEmi)
                objSMTPMail.Port = CInt(mPtoSmtp)
                objSMTPMail.Host = mSvrSmtp
                objSMTPMail.EnableSsl = bolSsl
                eMailMsg = New System.Net.Mail.MailMessage
                With eMailMsg
                    .From = New System.Net.Mail.MailAddress(mDeEmi)
                    .To.Add(strEmail1)
                    .Body = "Notificación de envio de documento"
                    .Attachments.Add(varFilePdf)
                End With

                Try
                    objSMTPMail.Send(eMailMsg)
                    bolInter = True
                    eMailMsg.Attachments.Dispose()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            Finally
                ' The message, the client and the attachment are disposed in Finally whether or
                ' not sending succeeded.
                If eMailMsg IsNot Nothing Then eMailMsg.Dispose()
                If objSMTPMail IsNot Nothing Then objSMTPMail.Dispose()
                varFilePdf.Dispose()
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        ' The wait cursor is restored after every outcome, because the outer Try catches every
        ' error above.
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub


End Class
