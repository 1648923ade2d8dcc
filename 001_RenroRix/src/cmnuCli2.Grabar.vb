Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Management
Partial Public Class cmnuCli2
    Inherits System.Windows.Forms.Form

    Private bolVtaGrabada As Boolean

    ''' <summary>
    ''' Grabar_Vta writes one sale row into PolVta. It takes the values from the form controls and
    ''' from class-level totals, places the statement text in strDatos, attaches it to dapCdx on
    ''' cnnBDPol, and leaves the execution to Actualiza_datos.
    ''' </summary>
    Private Sub Grabar_Vta()
        ' Each picker text becomes an eight-digit yyyyMMdd string. These conversions run before
        ' the Try, so a date text that CDate cannot parse raises out of this method instead of
        ' showing the error box.
        strFechaG = Format(CDate(dtpFec.Text), "yyyyMMdd").ToString
        strfechaG2 = Format(CDate(dtpFecAnt.Text), "yyyyMMdd").ToString
        strFechaG3 = Format(CDate(dtpFecPri.Text), "yyyyMMdd").ToString
        bolExisteFol = False
        ' A zero exchange rate is stored as 1, so the tca column never receives 0.
        If decTca = 0 Then
            decTca = 1
        End If
        strAutDoc = ""
        ' Empty position and remission boxes become "0" because CInt("") throws when the INSERT is
        ' built. Text that is present but not numeric still throws, and that exception is caught
        ' inside the Try.
        If Len(txtPos.Text) = 0 Then
            txtPos.Text = "0"
        End If
        If Len(txtRem.Text) = 0 Then
            txtRem.Text = "0"
        End If

        ' The discount percentage, advance percentage and commission are rounded to two decimals
        ' before CStr formats them into the statement.
        decPdsc = Math.Round(decPdsc, 2)
        decPant = Math.Round(decPant, 2)
        decCms = Math.Round(decCms, 2)
        Try

            ' Values are positional, so their order must match the column order of PolVta exactly;
            ' adding a column means adding a value at the right place. decTot is written twice, as
            ' the 15th and 31st values, and strAutDoc is always empty here because of the
            ' assignment above.
            strCdx = "INSERT INTO PolVta VALUES (" & _
                    PreparaStr(txtFol.Text) & "," & _
                PreparaStr(strFechaG) & "," & _
                PreparaStr(txtCli.Text) & "," & _
                PreparaStr(lblCli.Text) & "," & _
                PreparaStr(lblNomCom.Text) & "," & _
                PreparaStr(lblNomCiu.Text) & "," & _
                PreparaStr(txtAse.Text) & "," & _
                PreparaStr(lblAse.Text) & "," & _
                PreparaStr(CStr(CInt(txtPos.Text))) & "," & _
                PreparaStr(CStr(CInt(txtRem.Text))) & "," & _
                PreparaStr(txtDes.Text) & "," & _
                PreparaStr(CStr(decVta)) & "," & _
                PreparaStr(CStr(decPdsc)) & "," & _
                PreparaStr(CStr(decDsc)) & "," & _
                PreparaStr(CStr(decTot)) & "," & _
                PreparaStr(CStr(decMes)) & "," & _
                PreparaStr(CStr(decPint)) & "," & _
                PreparaStr(CStr(decInt)) & "," & _
                PreparaStr(CStr(decTotTot)) & "," & _
                PreparaStr(CStr(decPiva)) & "," & _
                PreparaStr(CStr(decTotIva)) & "," & _
                PreparaStr(CStr(decGndTot)) & "," & _
                PreparaStr(CStr(decPant)) & "," & _
                PreparaStr(CStr(decAnt)) & "," & _
                PreparaStr(CStr(decAntIva)) & "," & _
                PreparaStr(CStr(decImpMes)) & "," & _
                PreparaStr(CStr(decPagMesIva)) & "," & _
                PreparaStr(strfechaG2) & "," & _
                PreparaStr(strFechaG3) & "," & _
                PreparaStr(CStr(decTca)) & "," & _
                PreparaStr(CStr(decTot)) & "," & _
                PreparaStr(CStr(decTotPes)) & "," & _
                PreparaStr(CStr(decCms)) & "," & _
                PreparaStr(strFolioPre) & "," & _
                PreparaStr("0") & "," & _
                PreparaStr(strGpoC) & "," & _
                PreparaStr(strNomGpoC) & "," & _
                PreparaStr(strZonC) & "," & _
                PreparaStr(strNomZonC) & "," & _
                PreparaStr(txtCli2.Text) & "," & _
                PreparaStr(strAutDoc) & _
                ")"
            ' Building the command does not run it. Actualiza_datos performs the insert using
            ' strDatos, and its result comes back in bolActualizaOk.
            dapCdx.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)

            strDatos = strCdx
            Actualiza_datos()
            ' The flag is updated only when no exception occurs. After a failure it keeps whatever
            ' value it had before.
            bolVtaGrabada = bolActualizaOk
            Beep()
        Catch err As Exception
            MessageBox.Show(err.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' dapCdx is disposed on success and on failure alike. Later methods assign a new
            ' InsertCommand to the same adapter.
            dapCdx.Dispose()

        End Try
    End Sub


    ''' <summary>
    ''' Grabar_Pre writes a budget header into OpePre and records an "A" security entry. It then
    ''' calls Grabar_CdxPre for the detail rows, but only when the header insert reports success and
    ''' nothing threw.
    ''' </summary>
    Private Sub Grabar_Pre()
        Try
            ' An IVA percentage or amount that cannot be converted falls back to 0 instead of
            ' stopping the save.
            decPiva = CDec(txtPiva.Text)
        Catch ex As Exception
            decPiva = 0
        End Try
        Try
            decTotIva = CDec(txtIva.Text)
        Catch ex As Exception
            decTotIva = 0
        End Try

        ' The IVA amount is converted with decTca before the zero-to-one check below. Example: 160
        ' at rate 20 becomes 3200, but a rate of 0 at this point yields 0.
        decTotIva = decTotIva * decTca

        strFechaG = Format(CDate(dtpFec.Text), "yyyyMMdd").ToString

        strMon = "0"
        strCc = "1"

        ' The check box sets staFac to "1"/"0", and that flag is stored in the header. modMsgFac
        ' carries the matching text.
        If chkFac.Checked = False Then
            staFac = "0"
            modMsgFac = ""
        Else
            staFac = "1"
            modMsgFac = "FACTURAR"
        End If
        ' The second date and the delivery date come from today's date, not from the date picker.
        strfechaG2 = Format(CDate(Today.Date.ToShortDateString), "yyyyMMdd").ToString

        If decTca = 0 Then
            decTca = 1
        End If

        strdesEsp = ""
        strDesLey = ""
        strHorEnt = ""
        strFechaEntG = Format(CDate(Today.Date.ToShortDateString), "yyyyMMdd").ToString

        Try
            ' These values are positional for OpePre and include the fixed "SIERRA", currency "0"
            ' and cc "1". Several columns are written as "0" or empty strings.
            strCompras = "INSERT INTO OpePre VALUES (" & _
                PreparaStr(strClavePre) & "," & _
                PreparaStr(txtCli.Text.Trim) & "," & _
                PreparaStr(strFechaG) & "," & _
                PreparaStr(CStr(decTca)) & "," & _
                PreparaStr(CStr(decPiva)) & "," & _
                PreparaStr(CStr(decTotIva)) & "," & _
                PreparaStr(strMon) & "," & _
                PreparaStr(strTabIva) & "," & _
                PreparaStr("0") & "," & _
                PreparaStr(txtFol.Text) & "," & _
                PreparaStr("SIERRA") & "," & _
                PreparaStr(txtAse.Text) & "," & _
                PreparaStr(strCc) & "," & _
                PreparaStr(staFac) & "," & _
                PreparaStr("0") & "," & _
                PreparaStr(strfechaG2) & "," & _
                PreparaStr(CStr(0)) & "," & _
                PreparaStr(CStr(0)) & "," & _
                PreparaStr(strdesEsp) & "," & _
                PreparaStr(strDesLey) & "," & _
                PreparaStr(strFechaEntG) & "," & _
                PreparaStr(strHorEnt) & "," & _
                PreparaStr(CStr(0)) & _
                ")"


            dapCompras.InsertCommand = New SqlClient.SqlCommand(strCompras, cnnBDOpe)

            strDatos = strCompras

            ' If Actualiza_datosOpe reports failure, the method returns before the security log
            ' and before any detail rows are written.
            Actualiza_datosOpe()
            If Not bolActualizaOk Then Exit Sub
            strTipo = "A"
            ' The activity text combines the budget folio, the picker date, and the client code
            ' and name for Registra_seguridad.
            strActividad = "Alta: Presupuesto " & Me.strFolioPre.Trim + ", " + Me.dtpFec.Value.ToShortDateString + ", VENTAS  " + Me.txtCli.Text.Trim + "  " + Me.lblCli.Text.Trim
            Registra_seguridad()
        Catch ex As Exception
            ' The message reads the VB Err object rather than the caught exception.
            MessageBox.Show("Error al grabar cliente: " & CStr(Err.Number) & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Exit Sub skips Grabar_CdxPre, but Finally still disposes dapCompras first.
            Exit Sub
        Finally
            dapCompras.Dispose()

        End Try
        Grabar_CdxPre()
    End Sub

    ''' <summary>
    ''' Grabar_CdxPre reprices the rows with Carga_VistaPre and then inserts one OpeMpr row per row
    ''' of davIns. Each row is linked to the header through strClavePre.
    ''' </summary>
    Private Sub Grabar_CdxPre()
        '//*Agrego Articulos
        Carga_VistaPre()

        ' The connection is opened once for the whole loop and is closed and disposed after the
        ' last row.
        cnnBDOpe.ConnectionString = modstrcnnBDOpe
        cnnBDOpe.Open()

        For intI = 0 To davIns.Count - 1
            ' The grid's current row is moved to intI and then used as the index, so the value
            ' read is always row intI of davIns.
            grdIns.CurrentRowIndex = intI

            Try
                ' A missing or unreadable cell yields an empty string or 0 instead of aborting the
                ' row.
                strCveIns = davIns(grdIns.CurrentRowIndex)("aIns").ToString.Trim
            Catch ex As Exception
                strCveIns = ""
            End Try
            Try
                strDesc = davIns(grdIns.CurrentRowIndex)("aDes").ToString.Trim
            Catch ex As Exception
                strDesc = ""
            End Try
            Try
                decCan = CDec(davIns(grdIns.CurrentRowIndex)("aCan"))
            Catch ex As Exception
                decCan = 0
            End Try
            Try
                decImp = CDec(davIns(grdIns.CurrentRowIndex)("aImp"))
            Catch ex As Exception
                decImp = 0
            End Try

            ' The unit price is converted by decTca, and IVA is quantity × converted price ×
            ' percentage / 100. Example: 2 units at 50, rate 1, 16% gives decImpMn 50 and decIva
            ' 16.
            decImpMn = decImp * decTca

            ' The surcharge is always written as 0.
            decSur = 0

            decIva = decCan * decImpMn * decPiva / 100

            strCdx = "INSERT INTO OpeMpr VALUES (" & _
            PreparaStr(Me.strClavePre) & "," & _
            PreparaStr(strCveIns) & "," & _
            PreparaStr(CStr(decCan)) & "," & _
            PreparaStr(CStr(decImpMn)) & "," & _
            PreparaStr(CStr(decSur)) & "," & _
            PreparaStr(CStr(decIva)) & "," & _
            PreparaStr(strDesc) & _
            ")"

            dapCdx.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDOpe)

            strDatos = strCdx
            Actualiza_datosOpe2()

        Next
        cnnBDOpe.Close()
        cnnBDOpe.Dispose()

    End Sub

    ''' <summary>
    ''' Carga_VistaPre applies the discount percentage decPdsc to each row of table tabIns. It
    ''' writes the discounted price back into aImp, stores aExt, and accumulates the extensions into
    ''' decSub. Because aImp is overwritten, each call discounts the price again.
    ''' </summary>
    Private Sub Carga_VistaPre()
        If davIns.Count > 0 Then
            decSub = 0
            For intI = 0 To davIns.Count - 1
                Try
                    ' Rows are read by position from the table, while the loop count comes from
                    ' davIns.
                    dr1 = dasIns.Tables("tabIns").Rows(intI)

                    Try
                        decCan = CDec(dr1("aCan"))
                    Catch ex As Exception
                        decCan = 0
                    End Try
                    Try
                        decImp = CDec(dr1("aImp"))
                    Catch ex As Exception
                        decImp = 0
                    End Try
                    ' Example: aImp 100 with a 10% discount becomes 90.00, and with aCan 3 the
                    ' extension aExt is 270.00.
                    decImp = Math.Round(decImp * (1 - (decPdsc / 100)), 2)
                    dr1("aImp") = decImp

                    decExt = Math.Round(decCan * decImp, 2)
                    dr1("aExt") = decExt

                    ' A row that throws is skipped by the empty Catch and contributes nothing to
                    ' decSub.
                    decSub = decSub + decExt

                Catch
                End Try
            Next

        End If
    End Sub

    ''' <summary>
    ''' Grabar_CdxPre2 inserts the OpeMpr rows through dapIns.Update instead of building one
    ''' statement per row. Each parameter is bound to a tabIns column, and the key parameter holds
    ''' one fixed value for every row.
    ''' </summary>
    Private Sub Grabar_CdxPre2()
        Try
            cnnBDOpeCdx.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCdx.Open()

            Dim strfechaGIns As String = Format(Today, "yyyyMMdd").ToString
            Dim cmdIns As New SqlClient.SqlCommand("Insert OpeMpr (OpeMpr_Cve,OpeMpr_Ins,OpeMpr_Can,OpeMpr_Uni,OpeMpr_Sur,OpeMpr_Iva,OpeMpr_Txt) values (@aCve,@aIns,@aCan,@aUni,@aSur,@aIva,@aTxt)")
            ' If(strClavePre, "") sends an empty string when strClavePre is Nothing.
            cmdIns.Parameters.AddWithValue("@aCve", If(strClavePre, ""))
            cmdIns.Parameters.Add("@aIns", SqlDbType.Char, 6, "aIns")
            cmdIns.Parameters.Add("@aCan", SqlDbType.Decimal, 9, "aCan")
            ' The unit-price parameter reads the aImp column, so it receives the price as
            ' Carga_VistaPre left it.
            cmdIns.Parameters.Add("@aUni", SqlDbType.Decimal, 9, "aImp")
            cmdIns.Parameters.Add("@aSur", SqlDbType.Decimal, 9, "aSur")
            cmdIns.Parameters.Add("@aIva", SqlDbType.Decimal, 9, "aIva")
            cmdIns.Parameters.Add("@aTxt", SqlDbType.Char, 250, "aDes")
            cmdIns.Connection = cnnBDOpeCdx

            dapIns.InsertCommand = cmdIns
            ' Update runs the InsertCommand once for each row whose RowState is Added. Unchanged
            ' rows are not sent.
            dapIns.Update(dasIns, "tabIns")

        Catch err As Exception
            MessageBox.Show(err.Message.ToString)
        Finally
            dapIns.Dispose()
            cnnBDOpeCdx.Close()
            cnnBDOpeCdx.Dispose()

        End Try

    End Sub


    ''' <summary>
    ''' Genera_folioOpe runs the strIncFolio command and converts the first column of the first
    ''' result row into intFolio.
    ''' </summary>
    Private Sub Genera_folioOpe()
        Try
            cnnBDCntFolio.ConnectionString = modstrcnnBDOpe
            cnnBDCntFolio.Open()
            cmdFolio = New SqlClient.SqlCommand(strIncFolio, cnnBDCntFolio)
            ' A null result or a failed query raises, the error is shown, and intFolio keeps its
            ' previous value.
            intFolio = CInt(cmdFolio.ExecuteScalar())
        Catch err As Exception
            MessageBox.Show(err.Message.ToString)
        Finally
            cmdFolio.Dispose()
            cnnBDCntFolio.Close()
            cnnBDCntFolio.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Grabar_Ins writes one PolIns row per davIns row under the sale folio txtFol.Text. It opens
    ''' cnnBDPol itself and closes and disposes it after the loop.
    ''' </summary>
    Private Sub Grabar_Ins()
        cnnBDPol.ConnectionString = modstrcnnBDPol
        cnnBDPol.Open()
        strFechaG = Format(CDate(dtpFec.Text), "yyyyMMdd").ToString
        For intI = 0 To davIns.Count - 1
            grdIns.CurrentRowIndex = intI
            Try
                strIns = CStr(davIns(grdIns.CurrentRowIndex)("aIns"))
            Catch
                strIns = ""
            End Try
            Try
                ' Any failure reading the description or unit, including a null cell, falls back
                ' to an empty string.
                strDesIns = CStr(davIns(grdIns.CurrentRowIndex)("aDes").Trim)
            Catch
                strDesIns = ""
            End Try
            Try
                strUni = CStr(davIns(grdIns.CurrentRowIndex)("aUni").Trim)
            Catch
                strUni = ""
            End Try

            Try
                decCan = CDec(davIns(grdIns.CurrentRowIndex)("aCan"))
            Catch
                decCan = 0
            End Try
            Try
                decImp = CDec(davIns(grdIns.CurrentRowIndex)("aImp"))
            Catch
                decImp = 0
            End Try
            ' The series is reset to empty for every row, so PolIns_Ser is always blank on this
            ' path.
            strSerie = ""
            strCdx = "INSERT INTO PolIns VALUES (" & _
                        PreparaStr(txtFol.Text) & "," & _
                    PreparaStr(strIns) & "," & _
                    PreparaStr(strDesIns) & "," & _
                    PreparaStr(strUni) & "," & _
                    PreparaStr(CStr(decCan)) & "," & _
                    PreparaStr(CStr(decImp)) & "," & _
                    PreparaStr(strSerie) & _
                    ")"
            ' Each row gets a new command on the shared dapCdx. Actualiza_datos2 performs the
            ' insert from strDatos.
            dapCdx.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)
            strDatos = strCdx
            Actualiza_datos2()

        Next
        cnnBDPol.Close()
        cnnBDPol.Dispose()
    End Sub

    ''' <summary>
    ''' Grabar_Ins2 is the parameterized route for the same PolIns rows. dapCdx.Update inserts the
    ''' Added rows of table tabIns in dasCdx, with the folio taken from txtFol.Text for every row.
    ''' </summary>
    Private Sub Grabar_Ins2()
        Try
            cnnBDIns.ConnectionString = modstrcnnBDPol
            cnnBDIns.Open()

            Dim strfechaGIns As String = Format(CDate(dtpFec.Text), "yyyyMMdd").ToString
            Dim cmdIns As New SqlClient.SqlCommand("Insert PolIns (PolIns_Fol,PolIns_Ins,PolIns_Des,PolIns_Uni,PolIns_Can,PolIns_Imp,PolIns_Ser) values (@aFol,@aIns,@aDes,@aUni,@aCan,@aImp,@aSer)")
            cmdIns.Parameters.AddWithValue("@aFol", txtFol.Text)
            cmdIns.Parameters.Add("@aIns", SqlDbType.Char, 6, "aIns")
            cmdIns.Parameters.Add("@aDes", SqlDbType.Char, 80, "aDes")
            cmdIns.Parameters.Add("@aUni", SqlDbType.Char, 8, "aUni")
            cmdIns.Parameters.Add("@aCan", SqlDbType.Decimal, 9, "aCan")
            cmdIns.Parameters.Add("@aImp", SqlDbType.Decimal, 9, "aImp")
            ' The series is sent as a Text parameter read from each row's aSer column.
            cmdIns.Parameters.Add("@aSer", SqlDbType.Text).SourceColumn = "aSer"

            cmdIns.Connection = cnnBDIns

            dapCdx.InsertCommand = cmdIns
            dapCdx.Update(dasCdx, "tabIns")

        Catch err As Exception
            MessageBox.Show(err.Message.ToString)
        Finally
            dapIns.Dispose()
            cnnBDIns.Close()
            cnnBDIns.Dispose()

        End Try

    End Sub

End Class
