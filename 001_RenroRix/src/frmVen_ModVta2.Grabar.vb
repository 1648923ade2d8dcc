Imports System.Data.SqlClient
Partial Public Class frmVen_ModVta2
    Inherits System.Windows.Forms.Form

#Region "Rutinas del Programador"
    Private Sub Inicializar_Insumo()
        txtTipIns.Text = ""
        txtIns.Text = ""
        txtDesIns.Text = ""
        txtCan.Text = ""
        lblUni.Text = ""
        txtUni.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the charge and credit boxes and also the decCar and decAbo amounts, so the next grid
    ''' row cannot reuse the previous entry's amounts.
    ''' </summary>
    Private Sub Inicializar_Cdx()
        txtCarP.Text = ""
        txtAboP.Text = ""
        txtDesP.Text = ""
        decCar = 0
        decAbo = 0
    End Sub

    ''' <summary>
    ''' Sets the down-payment date to today and the first payment one month later. AddMonths moves
    ''' to the last valid day, so the 31st becomes the 30th or the end of February.
    ''' </summary>
    Private Sub Inicializar_FecAnt()
        dtpFecAnt.Value = Today.ToShortDateString
        dtpFecPri.Value = dtpFecAnt.Value.AddMonths(1)
    End Sub
    ''' <summary>
    ''' Enables or disables the sale header and credit fields together. The folio box is always
    ''' disabled and product entry is always locked, whatever bolValor is, so Proceso_cancelar must
    ''' re-enable the folio itself.
    ''' </summary>
    Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)
        txtFol.Enabled = False
        dtpFec.Enabled = bolValor
        txtCli.Enabled = bolValor
        txtAse.Enabled = bolValor
        txtPos.Enabled = bolValor
        txtRem.Enabled = bolValor
        txtDes.Enabled = bolValor
        txtVta.Enabled = bolValor
        txtDsc.Enabled = bolValor
        chkIva.Enabled = bolValor
        txtTot.Enabled = bolValor
        txtPant.Enabled = bolValor
        txtAnt.Enabled = bolValor
        txtMes.Enabled = bolValor
        txtInt.Enabled = bolValor
        txtImpMes.Enabled = bolValor
        ActivarInactivar_Insumo(False)

    End Sub

    ''' <summary>
    ''' Covers the same header fields as ActivarInactivar_campos, plus commission, exchange rate and
    ''' both credit dates. It leaves the folio box and product entry as they are.
    ''' </summary>
    Private Sub ActivarInactivar_Campos2(ByVal bolValor As Boolean)
        dtpFec.Enabled = bolValor
        txtCli.Enabled = bolValor
        txtAse.Enabled = bolValor
        txtPos.Enabled = bolValor
        txtRem.Enabled = bolValor
        txtDes.Enabled = bolValor
        txtVta.Enabled = bolValor
        txtDsc.Enabled = bolValor
        chkIva.Enabled = bolValor
        txtTot.Enabled = bolValor
        txtPant.Enabled = bolValor
        txtAnt.Enabled = bolValor
        txtMes.Enabled = bolValor
        txtInt.Enabled = bolValor
        txtImpMes.Enabled = bolValor
        txtPcms.Enabled = bolValor
        txtTca.Enabled = bolValor
        dtpFecAnt.Enabled = bolValor
        dtpFecPri.Enabled = bolValor


    End Sub

    ''' <summary>
    ''' Verifica_insumo runs on every enable or disable, before the product boxes change state.
    ''' </summary>
    Private Sub ActivarInactivar_Insumo(ByVal bolValor As Boolean)
        Verifica_insumo()
        txtDesIns.Enabled = bolValor
        txtCan.Enabled = bolValor
        txtUni.Enabled = bolValor
    End Sub

    ''' <summary>
    ''' The down-payment date picker is enabled whether bolValor is True or False. Only the three
    ''' charge and credit boxes follow the argument.
    ''' </summary>
    Private Sub ActivarInactivar_Cdx(ByVal bolValor As Boolean)
        dtpFecAnt.Enabled = True
        txtCarP.Enabled = bolValor
        txtAboP.Enabled = bolValor
        txtDesP.Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Shows or hides the delete and save buttons of the product grid. ActivarInactivar_CdxAct does
    ''' the same for the charges grid.
    ''' </summary>
    Private Sub ActivarInactivar_InsumoAct(ByVal bolValor As Boolean)
        btnBorrar.Visible = bolValor
        btnGrabar.Visible = bolValor
    End Sub

    Private Sub ActivarInactivar_CdxAct(ByVal bolValor As Boolean)
        btnBorrar2.Visible = bolValor
        btnGrabar2.Visible = bolValor
    End Sub

    ''' <summary>
    ''' Looks up the group name for the key in lblGpo. bolExisteGpo is True only when a row was read
    ''' and its second column read as text. If that column cannot be read, the key label is cleared
    ''' and the flag stays False.
    ''' </summary>
    Private Sub Leer_Gpo()
        bolExisteGpo = False
        Try

            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()

            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " + PreparaStr(lblGpo.Text)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try

                        lblNomGpo.Text = darGpo.GetString(1).Trim

                        bolExisteGpo = True
                    Catch ex As Exception
                        lblGpo.Text = ""

                    End Try

                End If
            End If

        Catch vError As Exception
            MessageBox.Show(vError.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the zone name and its tax key. Column 4 is the key that Leer_Iva uses, with "0"
    ''' when it cannot be read. The lookup runs on its own connection, so its reader stays open
    ''' while Leer_Iva uses cnnBDOpe.
    ''' </summary>
    Private Sub Leer_Zona()
        bolExisteZon = False
        Try
            cnnBDOpeZon.ConnectionString = modstrcnnBDOpe
            cnnBDOpeZon.Open()

            strZon = "SELECT * FROM OpeZon WHERE OpeZon_Cve = " + PreparaStr(lblZon.Text)
            cmdZon = New SqlCommand(strZon, cnnBDOpeZon)
            dapZon.SelectCommand = New SqlCommand(strZon, cnnBDOpeZon)
            darZon = cmdZon.ExecuteReader
            If darZon.HasRows Then
                If darZon.Read Then
                    Try

                        lblNomZon.Text = darZon.GetString(1).Trim
                    Catch ex As Exception
                        lblNomZon.Text = ""
                    End Try
                    Try
                        strTabIva = darZon.GetString(4).Trim
                    Catch ex As Exception
                        strTabIva = "0"
                    End Try

                    ' Leer_Iva reads strTabIva, so it must run after the key is set. bolExisteZon
                    ' becomes True even if the tax lookup finds no row.
                    Leer_Iva()
                    bolExisteZon = True
                End If
            End If

        Catch vError As Exception
            MessageBox.Show(vError.Message.ToString)
        Finally
            cmdZon.Dispose()
            dapZon.Dispose()
            If darZon IsNot Nothing Then darZon.Close()
            cnnBDOpeZon.Close()
            cnnBDOpeZon.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the tax percentage for strTabIva into decPiva and txtPiva. If the rate column cannot
    ''' be read, both keep their previous values, yet bolExisteIva is still set because a row
    ''' exists.
    ''' </summary>
    Private Sub Leer_Iva()

        Try
            bolExisteIva = False
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strIva = "SELECT * FROM OpeIva WHERE OpeIva_Clave = " + PreparaStr(strTabIva)
            cmdIva = New SqlCommand(strIva, cnnBDOpe)
            dapIva.SelectCommand = New SqlCommand(strIva, cnnBDOpe)
            darIva = cmdIva.ExecuteReader
            If darIva.HasRows Then
                If darIva.Read Then
                    Try
                        decPiva = darIva.GetDecimal(1)
                        txtPiva.Text = Format(decPiva, "#0.00")
                    Catch ex As Exception

                    End Try
                    bolExisteIva = True

                End If
            End If

        Catch vError As Exception
            MessageBox.Show(vError.Message.ToString)
        Finally
            cmdIva.Dispose()
            dapIva.Dispose()
            If darIva IsNot Nothing Then darIva.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the edited sale in this order: validation, the PolVta update, the commission row (only
    ''' when the sale saved and the commission is positive), then a security log entry. strFolio is
    ''' set first because Grabar_Vta and Leer_Cms both key on it.
    ''' </summary>
    Private Sub Proceso_grabar()
        bolVtaGrabada = False
        If ValidaCampos() = False Then
            Exit Sub
        End If
        strFolio = txtFol.Text
        Grabar_Vta()
        If bolVtaGrabada = False Then
            Exit Sub
        End If
        Try
            ' lblCms holds the commission that Calcular_Credito formatted with thousands
            ' separators, and CDec accepts that text. An empty or unconvertible label gives 0,
            ' which skips Grabar_Cms.
            decCms = CDec(lblCms.Text)

        Catch ex As Exception
            decCms = 0
        End Try

        If decCms > 0 Then
            Grabar_Cms()
        End If

        strTipo = "M"
        ' The log uses decVta, the amount before discount, formatted like 12,345.00.
        strActividad = "Modificación: Venta.  Folio " + txtFol.Text + " " + Format(decVta, "#,##0.00") + " " + lblCli.Text.Trim
        Registra_seguridad()
    End Sub


    ''' <summary>
    ''' Set False at the start of Proceso_grabar and then from bolActualizaOk after Grabar_Vta, so a
    ''' validation stop or a failed update leaves it False.
    ''' </summary>
    Private bolVtaGrabada As Boolean

    ''' <summary>
    ''' Builds one UPDATE of the PolVta row for strFolio from the amounts Calcular_Credito left in
    ''' the module fields and the names loaded by Leer_Cli. The statement goes to Actualiza_datos
    ''' through strDatos, and the result comes back in bolActualizaOk.
    ''' </summary>
    Private Sub Grabar_Vta()
        ' Dates are written as yyyyMMdd text. These conversions sit before the Try, so an
        ' unreadable date leaves the method with an exception rather than the message box.
        strFechaG = Format(CDate(dtpFec.Text), "yyyyMMdd").ToString

        strfechaG2 = Format(CDate(dtpFecAnt.Text), "yyyyMMdd").ToString

        strFechaG3 = Format(CDate(dtpFecPri.Text), "yyyyMMdd").ToString
        bolExisteFol = False

        ' An exchange rate of 0 is stored as 1.
        If decTca = 0 Then
            decTca = 1
        End If

        Try

            ' CInt on the position and remission boxes throws on empty or non-integer text. The
            ' catch then shows the error, and bolVtaGrabada stays False. PolVta_Sub2 and
            ' PolVta_VtaDls both receive decTot.
            strCdx = "UPDATE PolVta SET PolVta_FecVta = " + PreparaStr(strFechaG) + " ," + _
            "PolVta_Cli = " + PreparaStr(txtCli.Text) + " ," + _
            "PolVta_NomCli = " + PreparaStr(lblCli.Text) + " ," + _
            "PolVta_NomCom = " + PreparaStr(lblNomCom.Text) + " ," + _
            "PolVta_NomCiu = " + PreparaStr(lblNomCiu.Text) + " ," + _
            "PolVta_Age = " + PreparaStr(txtAse.Text) + " ," + _
            "PolVta_NomAge = " + PreparaStr(lblAse.Text) + " ," + _
            "PolVta_Pos = " + PreparaStr(CInt(txtPos.Text)) + " ," + _
            "PolVta_Rem = " + PreparaStr(CInt(txtRem.Text)) + " ," + _
            "PolVta_DesVta = " + PreparaStr(txtDes.Text) + " ," + _
            "PolVta_Sub1 = " + PreparaStr(CStr(decVta)) + " ," + _
             "PolVta_Pdsc = " + PreparaStr(CStr(decPdsc)) + " ," + _
             "PolVta_Dsc = " + PreparaStr(CStr(decDsc)) + " ," + _
             "PolVta_Sub2 = " + PreparaStr(CStr(decTot)) + " ," + _
             "PolVta_Mes = " + PreparaStr(CStr(decMes)) + " ," + _
              "PolVta_Pint = " + PreparaStr(CStr(decInt)) + " ," + _
              "PolVta_Int = " + PreparaStr(CStr(decTotInt)) + " ," + _
              "PolVta_Sub3 = " + PreparaStr(CStr(decTotTot)) + " ," + _
              "PolVta_Piva = " + PreparaStr(CStr(decPiva)) + " ," + _
              "PolVta_Iva = " + PreparaStr(CStr(decTotIva)) + " ," + _
              "PolVta_Tot = " + PreparaStr(CStr(decGndTot)) + " ," + _
              "PolVta_Pant = " + PreparaStr(CStr(decPant)) + " ," + _
              "PolVta_Ant = " + PreparaStr(CStr(decAnt)) + " ," + _
              "PolVta_AntIva = " + PreparaStr(CStr(decAntIva)) + " ," + _
              "PolVta_ImpMes = " + PreparaStr(CStr(decImpMes)) + " ," + _
              "PolVta_PagMesIva = " + PreparaStr(CStr(decPagMesIva)) + " ," + _
              "PolVta_FecAnt = " + PreparaStr(strfechaG2) + " ," + _
              "PolVta_FecPri = " + PreparaStr(strFechaG3) + " ," + _
              "PolVta_Tca = " + PreparaStr(CStr(decTca)) + " ," + _
              "PolVta_VtaDls = " + PreparaStr(CStr(decTot)) + " ," + _
              "PolVta_VtaPes = " + PreparaStr(CStr(decTotPes)) + " ," + _
              "PolVta_Cms = " + PreparaStr(CStr(decCms)) + " ," + _
              "PolVta_Gpo = " + PreparaStr(strGpoC) + " ," + _
             "PolVta_NomGpo = " + PreparaStr(strNomGpoC) + " ," + _
             "PolVta_Zon = " + PreparaStr(strZonC) + " ," + _
             "PolVta_NomZon = " + PreparaStr(strNomZonC) + _
             " WHERE PolVta_Fol = " + PreparaStr(strFolio)

            dapCdx.InsertCommand = New SqlCommand(strCdx, cnnBDPol)
            strDatos = strCdx
            Actualiza_datos()
            ' The save result comes only from Actualiza_datos. The Beep that follows sounds either
            ' way.
            bolVtaGrabada = bolActualizaOk
            Beep()

        Catch vError As Exception
            MessageBox.Show(vError.Message.ToString, "Error", MessageBoxButtons.OK, _
         MessageBoxIcon.Error)


        Finally
            dapCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the commission row for the sale. Leer_Cms runs first: it decides between update and
    ''' insert and supplies intCon, the key of the existing row.
    ''' </summary>
    Private Sub Grabar_Cms()
        Leer_Cms()

        ' The description uses the trade name, or the client name when the trade name is empty,
        ' followed by a comma, two spaces and the sale description.
        If Len(lblNomCom.Text) = 0 Then
            strDesc = lblCli.Text.Trim + ",  " + txtDes.Text.Trim
        Else
            strDesc = lblNomCom.Text.Trim + ",  " + txtDes.Text.Trim
        End If

        If decTca = 0 Then
            decTca = 1
        End If

        If bolExisteCms = True Then
            strCdx = "UPDATE PolCms SET PolCms_Fec = " + PreparaStr(strFechaG) + " ," + _
  "PolCms_VtaDls = " + PreparaStr(CStr(decTot)) + " ," + _
  "PolCms_CmsDls = " + PreparaStr(CStr(decCms)) + " ," + _
  "PolCms_Tca = " + PreparaStr(CStr(decTca)) + " ," + _
  "PolCms_Des = " + PreparaStr(strDesc) + _
   " WHERE PolCms_Con = " + PreparaStr(CStr(intCon))
        Else
            ' Values are listed by position, so their order must match the column order of PolCms.
            ' The first value is "0", and two later columns are stored as 0.
            strCdx = "INSERT INTO PolCms VALUES (" + PreparaStr("0") + "," + _
              PreparaStr(strFolio) + "," + _
              PreparaStr(strFechaG) + "," + _
              PreparaStr(txtAse.Text) + "," + _
              PreparaStr(lblAse.Text.Trim) + "," + _
              PreparaStr(txtCli.Text) + "," + _
              PreparaStr(lblCli.Text.Trim) + "," + _
              PreparaStr(lblNomCom.Text.Trim) + "," + _
              PreparaStr(CStr(decTot)) + "," + _
              PreparaStr(CStr(decCms)) + "," + _
              PreparaStr(CStr(0)) + "," + _
              PreparaStr(CStr(0)) + "," + _
              PreparaStr(CStr(decTca)) + "," + _
              PreparaStr(strDesc) + ")"
        End If
        ' Proceso_grabar goes on to the security log whatever this update returns.
        dapCdx.InsertCommand = New SqlCommand(strCdx, cnnBDPol)
        strDatos = strCdx
        Actualiza_datos()

    End Sub

    ''' <summary>
    ''' Finds the commission row for strFolio and reads only the first match. Its first column
    ''' becomes intCon, or 0 if it is not an integer. bolExisteCms is True whenever a row exists.
    ''' </summary>
    Private Sub Leer_Cms()
        Try
            bolExisteCms = False
            cnnBDCms.ConnectionString = modstrcnnBDPol
            cnnBDCms.Open()


            strCms = "SELECT * FROM PolCms WHERE PolCms_Fol = " + PreparaStr(strFolio)
            cmdCms = New SqlCommand(strCms, cnnBDCms)
            dapCms.SelectCommand = New SqlCommand(strCms, cnnBDCms)
            darCms = cmdCms.ExecuteReader
            If darCms.HasRows Then
                If darCms.Read Then
                    Try

                        intCon = darCms.GetInt32(0)

                    Catch ex As Exception
                        intCon = 0

                    End Try

                    bolExisteCms = True

                End If
            End If

        Catch vError As Exception
            MessageBox.Show(vError.Message.ToString)
        Finally
            cmdCms.Dispose()
            dapCms.Dispose()
            If darCms IsNot Nothing Then darCms.Close()
            cnnBDCms.Close()
            cnnBDCms.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the sale with the folio in txtFol into the form. Columns are read by position from
    ''' SELECT *, so each ordinal depends on the column order of PolVta. An unreadable value falls
    ''' back to empty text, 0, 1 or today.
    ''' </summary>
    Private Sub Leer_Folio()

        Try

            bolExisteFol = False
            cnnBDFol.ConnectionString = modstrcnnBDPol
            cnnBDFol.Open()


            strFol = "SELECT * FROM PolVta WHERE PolVta_Fol = " + PreparaStr(txtFol.Text)
            cmdFol = New SqlCommand(strFol, cnnBDFol)
            dapFol.SelectCommand = New SqlCommand(strFol, cnnBDFol)
            darFol = cmdFol.ExecuteReader
            If darFol.HasRows Then
                If darFol.Read Then
                    Try

                        ' Converting through ToShortDateString and CDate drops the time of day
                        ' from the stored date.
                        dtpFec.Value = CDate(darFol.GetDateTime(1).ToShortDateString)

                    Catch ex As Exception
                        dtpFec.Value = Today

                    End Try
                    Try

                        txtCli.Text = darFol.GetString(2).Trim
                    Catch ex As Exception
                        txtCli.Text = ""

                    End Try
                    Try
                        txtAse.Text = darFol.GetString(6).Trim
                    Catch ex As Exception
                        txtAse.Text = ""
                    End Try
                    Try

                        decSub2 = darFol.GetDecimal(14)


                    Catch ex As Exception
                        decSub2 = 0

                    End Try

                    Try
                        decCms = darFol.GetDecimal(32)

                    Catch ex As Exception
                        decCms = 0
                    End Try

                    ' The commission share is a plain ratio, not multiplied by 100. For example, a
                    ' commission of 450 on a subtotal of 9,000 gives 0.05, shown as "0.05". A
                    ' subtotal of zero or less gives 0, which avoids dividing by zero.
                    If decSub2 > 0 Then
                        decPcms = decCms / decSub2
                    Else
                        decPcms = 0
                    End If


                    txtPcms.Text = Format(decPcms, "#0.00")

                    Try
                        ' The integer is converted implicitly to text for the box.
                        txtPos.Text = darFol.GetInt32(8)


                    Catch ex As Exception
                        txtPos.Text = 0

                    End Try
                    Try
                        txtRem.Text = darFol.GetInt32(9)
                    Catch ex As Exception
                        txtRem.Text = 0
                    End Try

                    Try
                        txtDes.Text = darFol.GetString(10).Trim
                    Catch ex As Exception
                        txtDes.Text = ""
                    End Try

                    Try
                        decVta = darFol.GetDecimal(11)
                    Catch ex As Exception
                        decVta = 0
                    End Try

                    txtVta.Text = Format(decVta, "#,##0.00")

                    Try
                        decPdsc = darFol.GetDecimal(12)
                    Catch ex As Exception
                        decPdsc = 0

                    End Try
                    txtPdsc.Text = Format(decPdsc, "#0.00")

                    Try
                        decDsc = darFol.GetDecimal(13)
                    Catch ex As Exception
                        decDsc = 0
                    End Try
                    txtDsc.Text = Format(decDsc, "#,##0.00")

                    Try
                        decPant = darFol.GetDecimal(22)
                    Catch ex As Exception
                        decPant = 0
                    End Try
                    txtPant.Text = Format(decPant, "#0.00")

                    ' A month count that cannot be read defaults to 1, since Calcular_Credito
                    ' divides by it.
                    Try
                        decMes = darFol.GetDecimal(15)
                    Catch ex As Exception
                        decMes = 1
                    End Try
                    txtMes.Text = Format(decMes, "#0")

                    Try
                        decInt = darFol.GetDecimal(16)
                    Catch ex As Exception
                        decInt = 0
                    End Try
                    txtInt.Text = Format(decInt, "#0.00")

                    Try
                        ' The exchange rate defaults to 1 and is shown with four decimals.
                        decTca = darFol.GetDecimal(29)

                    Catch ex As Exception
                        decTca = 1

                    End Try
                    txtTca.Text = Format(decTca, "##0.0000")

                    Try
                        dtpFecAnt.Value = CDate(darFol.GetDateTime(27).ToShortDateString)

                    Catch ex As Exception
                        dtpFecAnt.Value = Today

                    End Try

                    Try
                        dtpFecPri.Value = CDate(darFol.GetDateTime(28).ToShortDateString)

                    Catch ex As Exception
                        dtpFecPri.Value = Today

                    End Try


                    ' bolExisteFol is True only when a row was actually read.
                    bolExisteFol = True

                End If
            End If

        Catch vError As Exception
            MessageBox.Show(vError.Message.ToString)
        Finally
            cmdFol.Dispose()
            dapFol.Dispose()
            If darFol IsNot Nothing Then darFol.Close()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the sale header into the m-prefixed fields and then opens frmImp modally. strClave,
    ''' decImp and meMail must already hold this sale's values.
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
        mMail = "Documento PDF enviado a: " + strEmail1.Trim

        frmImp.ShowDialog()
    End Sub

#End Region
#Region "Rutinas del Diseñador"
    ''' <summary>
    ''' Resets the form for a new folio. Inicializar_camposTxt disables txtFol through
    ''' ActivarInactivar_campos, so enabling and focusing it must come after all the resets.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        Inicializar_Insumo()
        Inicializar_Cdx()
        Inicializar_FecAnt()

        txtFol.Enabled = True
        txtFol.Focus()
    End Sub

#End Region


End Class
