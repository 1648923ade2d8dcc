Imports System.Data.SqlClient
Partial Public Class cmnuCli2
    Inherits System.Windows.Forms.Form
#Region " Procedimientos "
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        'Borra renglón de insumo
        'VERIFICA QUE HAY UN REGISTRO PARA BORRAR
        If grdIns.CurrentRowIndex = -1 Then 'NO HAY RENGLON ACTUAL
        Else
            ' Delete takes the grid's row index, which assumes the grid shows davIns in the same
            ' order.
            davIns.Delete(grdIns.CurrentRowIndex)
            Calcula_totalIns()
            btnBorrar.Visible = False
            btnGrabar.Visible = False
            Inicializar_Insumo()
            txtTipIns.Focus()
        End If

        ' These run whether or not a row was deleted, so the next save always adds a new row.
        ActivarInactivar_Insumo(False)
        bolNvoIns = True
        txtTipIns.Focus()

    End Sub
    Private Sub btnGrabar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar2.Click
        'Asigna valores de la interfaz variables de decisión
        datFec = dtpFecP.Value.Date
        Try
            decCar = CDec(txtCarP.Text)
        Catch eLeer As Exception
            decCar = 0
        End Try
        Try
            decAbo = CDec(txtAboP.Text)
        Catch eLeer As Exception
            decAbo = 0
        End Try
        strDesc = txtDesP.Text.Trim
        'REGISTRA RENGLON COXC EN GRID
        'VERIFICA SI ES RENGLON NUEVO O MODIFICADO
        Registra_EnGridCdx()
        'DESPUES DE REGISTRAR LA ENTRADA ACTUALIZAR EXISTENCIAS
        Calcula_TotalCdx()
        btnBorrar2.Visible = False
        btnGrabar2.Visible = False
        Inicializar_Cdx()

        ActivarInactivar_Cdx(False)
        bolNvoCdx = True
        dtpFecP.Focus()
    End Sub
    Private Sub btnBorrar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar2.Click
        'Borra renglón de cuentas por cobrar
        'VERIFICA QUE HAY UN REGISTRO PARA BORRAR
        If grdCdx.CurrentRowIndex = -1 Then 'NO HAY RENGLON ACTUAL
        Else
            davCdx.Delete(grdCdx.CurrentRowIndex)
            Calcula_TotalCdx()
            btnBorrar2.Visible = False
            btnGrabar2.Visible = False
            Inicializar_Cdx()
            dtpFecP.Focus()
        End If

        ' As with items, the next save always appends a new receivable row.
        ActivarInactivar_Cdx(False)
        bolNvoCdx = True
        dtpFecP.Focus()
    End Sub
    Private Sub ConsultarClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarClientesToolStripMenuItem.Click
        frmConCli.ShowDialog()
        If modClaveCli = "" Then
            txtCli.Focus()
        Else
            txtCli.Text = modClaveCli
        End If
    End Sub
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        frmConCli.ShowDialog()
        If modClaveCli = "" Then
            txtCli2.Focus()
        Else
            txtCli2.Text = modClaveCli
        End If
    End Sub
    Private Sub mnuConAse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConAse.Click
        'Cuando es llamado de otra consulta (Debe mandaar mCms con valor "1")
        mCms = "0"
        frmConAse.ShowDialog()
        If modClaveAse = "" Then
            txtAse.Focus()
        Else
            txtAse.Text = modClaveAse
        End If
    End Sub
    Private Sub mstConIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstConIns.Click
        'DEFINE TIPO DE INSUMO
        If Len(txtTipIns.Text) = 0 Then
            modTip = 4
        Else
            ' Val yields 0 for non-numeric text instead of throwing.
            modTip = Val(txtTipIns.Text)
        End If


        'ASIGNAR STATUS 1 VIGENTE
        modStaRep = 1
        'ASIGNA COSTO PARA CONSULTA
        modRep = 0
        frmConIns.ShowDialog()
        If modClaveIns = "" Then
            txtIns.Focus()
        Else
            ' The returned key is the one-character item type followed by the item code.
            txtTipIns.Text = Mid(modClaveIns, 1, 1)
            txtIns.Text = Mid(modClaveIns, 2)
            txtDesIns.Focus()
        End If

    End Sub
    Private Sub mnConFol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnConFol.Click
        'Define puntero a caja de desplazamiento
        Cursor.Current = Cursors.WaitCursor
        Dim frmConFol As New frmVen_ConsultarFol
        'Inicializa variable para impresión
        mImp = 0
        'Asigna a variable de impresión el puntero de registro del preimpreso
        mImpReg = 0
        'Inicializa valor de bola de borrar
        mBor = 0
        frmConFol.ShowDialog()
        frmConFol.Dispose()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub cmsConAgr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsConAgr.Click

        frmConAgr.ShowDialog()
        If modClaveGpo = "" Then
            txtTipIns.Focus()
        Else
            'LEE ENCABEZADO POL AGRUPADOR
            Leer_Grupo()
            'MUESTRA RENGLONES EN GRID
            Exhibe_AgrIns()
            If davAgr.Count > 0 Then
                For intJ = 0 To davAgr.Count - 1
                    'Asigna valores del renglón del pol a las variables de decisión

                    dr4 = dasAgr.Tables("tabAgr").Rows(intJ)
                    strClaveIns = CStr(dr4("aIns"))
                    decCan = dr4("aCan")

                    'LEE INSUMO
                    Leer_Ins()
                    ' Items not found are skipped. Registra_EnGridIns sets bolNvoIns back to True,
                    ' so every group line is appended.
                    If bolExisteIns Then
                        Registra_EnGridIns()
                    Else

                    End If

                Next
            Else

            End If

            txtTipIns.Focus()
        End If

    End Sub
    Private Sub Verifica_insumo()
        Try
            decVta = CDec(txtVta.Text)
        Catch ex As Exception
            decVta = 0
        End Try

        ' Item entry is allowed only after a positive sale amount. Unreadable text counts as 0.
        If decVta > 0 Then
            txtTipIns.Enabled = True
            txtIns.Enabled = True
        Else
            txtTipIns.Enabled = False
            txtIns.Enabled = False
        End If
    End Sub
    Private Sub Grabar_Movs()

        'SI LA CANTIDAD DE PAGÉS DE MESES ES CERO, LA ASIGNA. 
        intDocs = CInt(txtMes.Text) + 1

        If decAnt > 0 Then
            Respuesta = MessageBox.Show("Esta solicitando registrar " & intDocs & " Movimientos:" & vbCr & vbCr & _
                                txtCli.Text & " " & lblCli.Text & "  -  " & dtpFec.Value.ToShortDateString & _
                                vbCr & "Anticipo por " & lblAnt.Text & ", con vencimiento el " & dtpFecAnt.Value.ToShortDateString & ", y" & _
                                vbCr & txtMes.Text & " Pagos de " & lblPagMes.Text & ", con vencimientos a partir del " & dtpFecPri.Value.ToShortDateString & "." _
                                , "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        Else
            ' With no down payment, the sale is presented as a single cash payment for the monthly
            ' amount.
            intDocs = 1
            Respuesta = MessageBox.Show("Esta solicitando registrar 1 Movimiento:" & vbCr & vbCr & _
                txtCli.Text & " " & lblCli.Text & "  -  " & dtpFec.Value.ToShortDateString & _
                vbCr & "Pago de contado por " & lblPagMes.Text & ", con vencimiento el " & dtpFecAnt.Value.ToShortDateString & "" _
                 , "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        End If

        If Respuesta = vbYes Then
            'BUSCAR DATOS

            'TRANSFIERE ANTICIPO
            bolNvoCdx = True
            'CONTIENE LOS ANTICIPOS EN SU COMPONENTE DE REGISTROS
            intDocs = CInt(txtMes.Text)
            'INTERVIENE EL VALOR DEL ANTICIPO SI ES QUE LA VENTA ES A CREDITO CREANDO ESTA DEUDA.
            '0 INDICA QUE LA FACTURA SE LIQUIDO DE UNA SOLA VEZ TODO EL IMPORTE E INDICA QUE DEL ANTCIPO SI ES A CREDITO. 
            datFec = dtpFecAnt.Value.Date
            ' Both amounts come back from the labels, which hold the VAT-inclusive figures
            ' formatted with thousands separators. CDec reads them using the current culture.
            decCar = CDec(lblAnt.Text)
            decAbo = 0
            strDesc = "Anticipo      " & txtFol.Text & " " & dtpFec.Value.ToShortDateString
            ' The down payment row is added only when there is a down payment.
            If decAnt <> 0 Then
                Registra_EnGridCdx()
            End If
            'REGISTRA PAGO MENSUAL SI ES QUE LA VENTA TUVO CREDITO
            bolNvoCdx = True
            decCar = CDec(lblPagMes.Text)
            decAbo = 0
            datTem = dtpFecPri.Value.Date
            For intDoc = 1 To intDocs 'CONSIDERA EL NÚMERO DE DOCUMENTOS (1 ES POR EL ANTICIPO

                Select Case intDoc
                    'Define la fecha de inicio de pagarés
                    Case 1
                        datFec = dtpFecPri.Value.Date
                    Case Else
                        ' Each date is counted from the first due date rather than from the
                        ' previous one, so month-end days don't drift. AddMonths clamps to the
                        ' last day of a shorter month, so 31 Jan gives 28/29 Feb and then 31 Mar
                        ' again.
                        datFec = datTem.AddMonths(intDoc - 1)
                End Select
                'ASIGNA CONCEPTO
                strDesc = "Pagaré " & StrDup(2 - Len((intDoc.ToString.Trim)), "0") & intDoc.ToString.Trim & "/" & intDocs.ToString & " " & txtFol.Text & " " & dtpFec.Value.ToShortDateString
                'REGISTRA PAGOS
                Registra_EnGridCdx()
            Next

            'CALCULA EL TOTAL DE CARGOS Y ABONOS PARA CONTROL
            Calcula_TotalCdx()
            btnBorrar2.Visible = False
            btnGrabar2.Visible = False
            'INICIALIZAR VARIABLES DE CUENTAS POR COBRAR
            Inicializar_Cdx()
            ActivarInactivar_Cdx(False)
            bolNvoCdx = True
            txtTipIns.Focus()
            ' Stays disabled while the schedule has rows (see Habilitar_btnCxc), so the schedule
            ' is built once unless its rows are deleted.
            btnCrearCxc.Enabled = False
        End If
    End Sub
    Private Sub Leer_Cdx()
        'Inicializa variables
        bolExisteCdx = False
        Try
            'LEE DATOS DEL FOLIO
            cnnBDCdx.ConnectionString = modstrcnnBDPol
            cnnBDCdx.Open()
            'Asignando el CommandText y la Connection a un Objeto SqlCommand
            cmdCdx = New SqlCommand(strCdx, cnnBDCdx)
            'Creando un objeto SqlDataAdapter y asignando la propiedad SelectCommand
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCdx)
            'Creando un DataReader y ejecutándolos
            darCdx = cmdCdx.ExecuteReader()
            ' Only existence is checked here. The row's fields are not read.
            If darCdx.HasRows Then
                If darCdx.Read() Then
                    bolExisteCdx = True
                Else
                    'NO EXISTE REGISTRO SOLICITADO
                End If
            End If
        Catch eEnviar As Exception
            'Cuando hay error
            MessageBox.Show(eEnviar.Message.ToString)
        Finally
            cmdCdx.Dispose()
            dapCdx.Dispose()
            If darCdx IsNot Nothing Then darCdx.Close()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub
    Private Sub Leer_Ins()
        'INICIALIZAR VARIABLES DE INSUMOS
        bolExisteIns = False
        Try
            'LEE DATOS DEL FOLIO
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            'LEE DATOS DEL INSUMO
            strIns = "SELECT * FROM OpeIns WHERE OpeIns_Cve = @Cve"
            'Asignando el CommandText y la Connection a un Objeto SqlCommand
            cmdIns = New SqlCommand(strIns, cnnBDOpe)
            ' If turns a Nothing key into "" so the parameter always has a value.
            cmdIns.Parameters.AddWithValue("@Cve", If(strClaveIns, ""))
            'Creando un objeto SqlDataAdapter y asignando la propiedad SelectCommand
            dapIns.SelectCommand = New SqlCommand(strIns, cnnBDOpe)
            dapIns.SelectCommand.Parameters.AddWithValue("@Cve", If(strClaveIns, ""))
            'Creando un DataReader y ejecutándolos
            darIns = cmdIns.ExecuteReader()
            If darIns.HasRows Then
                If darIns.Read Then
                    Try
                        ' Reads by column position from SELECT *, so these depend on OpeIns column
                        ' order. A NULL makes GetString/GetDecimal throw, and the fallback is used
                        ' instead.
                        strDesIns = darIns.GetString(1).Trim
                    Catch ex As Exception
                        strDesIns = ""
                    End Try
                    txtDesIns.Text = strDesIns
                    Try
                        strUni = darIns.GetString(2).Trim
                    Catch ex As Exception
                        strUni = ""
                    End Try
                    lblUni.Text = strUni
                    Try
                        decUni = darIns.GetDecimal(23)
                    Catch ex As Exception
                        decUni = 0
                    End Try
                    txtUni.Text = Format(decUni, "#,##0.00")
                    ' The quantity defaults to 1 for a freshly read item.
                    txtCan.Text = "1"
                    bolExisteIns = True

                Else    'No hay registro de descripcion
                    txtDesIns.Text = ""
                    txtCan.Text = ""
                    lblUni.Text = ""
                    txtUni.Text = ""
                End If
            Else    'No hay registro de descripcion
                txtDesIns.Text = ""
                txtCan.Text = ""
                lblUni.Text = ""
                txtUni.Text = ""
            End If
        Catch eEnviar As Exception
            'Cuando hay error
            MessageBox.Show(eEnviar.Message.ToString)
        Finally
            cmdIns.Dispose()
            dapIns.Dispose()
            If darIns IsNot Nothing Then darIns.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub
    Private Sub Registra_EnGridIns()
        'REGISTRA RENGLON INSUMO EN GRID
        'DETERMINAR EL IMPORTE
        decExt = decCan * decUni
        'VERIFICA SI ES RENGLON NUEVO O MODIFICADO
        If bolNvoIns Then
            'AGREGA RENGLÓN
            Try
                Dim drvAux As DataRowView = davIns.AddNew
                drvAux.BeginEdit()
                'CAPTURA DATOS EN EL RENGLON
                drvAux("aIns") = strClaveIns.Trim
                drvAux("aDes") = strDesIns.Trim
                drvAux("aCan") = decCan
                drvAux("aUni") = strUni.Trim
                ' aImp holds the unit price, and aTot holds the extension.
                drvAux("aImp") = decUni
                drvAux("aTot") = decExt
                drvAux.EndEdit()
            Catch eEnviar2 As Exception
                MessageBox.Show(eEnviar2.Message.ToString)
            End Try
        Else    'RENGLON EXISTE O SE MODIFICO
            'MODIFICA DATOS EN EL RENGLON
            Try
                davIns(grdIns.CurrentRowIndex).Item("aIns") = strClaveIns.Trim
                davIns(grdIns.CurrentRowIndex).Item("aDes") = strDesIns.Trim
                davIns(grdIns.CurrentRowIndex).Item("aCan") = decCan
                davIns(grdIns.CurrentRowIndex).Item("aUni") = strUni.Trim
                davIns(grdIns.CurrentRowIndex).Item("aImp") = decUni
                davIns(grdIns.CurrentRowIndex).Item("aTot") = decExt
            Catch eEnviar2 As Exception
                MessageBox.Show(eEnviar2.Message.ToString)
            End Try
        End If
        'DESPUES DE REGISTRAR LA ENTRADA ACTUALIZAR EXISTENCIAS
        Calcula_totalIns()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        'INICIALIZAR VARIABLES DE ENTRADA
        Inicializar_Insumo()

        ActivarInactivar_Insumo(False)
        bolNvoIns = True
        txtTipIns.Focus()
    End Sub
    Private Sub Registra_EnGridCdx()

        'VERIFICA SI ES RENGLON NUEVO O MODIFICADO
        If bolNvoCdx Then
            'AGREGA RENGLÓN
            Try
                Dim drvAux As DataRowView = davCdx.AddNew
                drvAux.BeginEdit()
                'CAPTURA DATOS EN EL RENGLON
                drvAux("aFecVen") = datFec.ToShortDateString
                drvAux("aCar") = decCar
                drvAux("aAbo") = decAbo
                drvAux("aDes") = strDesc
                drvAux.EndEdit()
            Catch eEnviar2 As Exception
                MessageBox.Show(eEnviar2.Message.ToString)
            End Try
        Else    'RENGLON EXISTE O SE MODIFICO
            'MODIFICA DATOS EN EL RENGLON
            Try
                ' The edit path writes to grdCdx.CurrentRowIndex, so a current row must exist when
                ' bolNvoCdx is False.
                davCdx(grdCdx.CurrentRowIndex).Item("aFecVen") = datFec.ToShortDateString
                davCdx(grdCdx.CurrentRowIndex).Item("aCar") = decCar
                davCdx(grdCdx.CurrentRowIndex).Item("aAbo") = decAbo
                davCdx(grdCdx.CurrentRowIndex).Item("aDes") = strDesc
            Catch eEnviar2 As Exception
                MessageBox.Show(eEnviar2.Message.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Order matters: each step reads values set by the ones before it. The discount needs the sale
    ''' amount and percent, the total needs the discount, and the commission and down payment need
    ''' the total. The instalment needs the down payment, months and rate, and the VAT and interest
    ''' steps need the instalment.
    ''' </summary>
    Private Sub Calcular_Credito()
        'Calcula TOTA A CUENTA POR COBRAR
        Asignar_decVta()
        Asignar_decPcms()
        Asignar_decPdsc()
        Calcular_decDsc()
        Asignar_decPiva()
        Calcular_decTot()
        Calcular_decPcms()
        Asignar_decPant()
        Calcular_DecAnt()
        Asignar_decMes()
        Asignar_decPint()
        Calcular_decAntIva()
        Calcular_decImpMes()
        Calcular_decPagMesIva()
        Calcular_decInt()
        Calcular_DecTotTot()
        Calcular_DecTotIva()
        Calcular_decGndTot()
        ActivarInactivar()
    End Sub
    Private Sub Asignar_decVta()
        'Recibe de KeyPress El valor convertido de txtVta
        Try
            decVta = CDec(txtVta.Text)
        Catch ex As Exception
            decVta = 0
        End Try
    End Sub
    Private Sub Asignar_decPcms()
        'Recibe de KeyPress El valor convertido de txtPcms
        Try
            decPcms = CDec(txtPcms.Text)
        Catch ex As Exception
            decPcms = 0
        End Try
    End Sub
    Private Sub Calcular_decCms()
        'CALCULA COMISIÓN
        decCms = ((decTot * decPcms) / 100)
        lblCms.Text = Format(decCms, "#,##0.00")
    End Sub
    Private Sub Calcular_decDsc()
        'CALCULA EL DESCUENTO
        decDsc = Math.Round(((decVta * decPdsc) / 100), 2)
        txtDsc.Text = Format(decDsc, "#,##0.00")
    End Sub
    Private Sub Calcular_decTot()
        'CALCULA TOTAL MN
        decTot = Math.Round((decVta - decDsc), 2)
        txtTot.Text = Format(decTot, "#,##0.00")
        ' Converts the total with modTca.
        decTotPes = decTot * modTca
        lblTotPes.Text = Format(decTotPes, "#,##0.00")
        decIvaPre = Math.Round(((decTotPes * decPiva) / 100), 2)
        lblSubTot.Text = Format(decTot, "#,##0.00")
    End Sub
    Private Sub Habilitar_btnCxc()

        'VERIFICA SI HAY IMPORTES PARA INSTALAR DATOS EN CREAR CUENTAS POR COBRAR
        If decVta > 0 Then 'Puede instalar datos
            ' Creating the schedule is allowed only with a positive sale amount and an empty
            ' schedule grid.
            If davCdx.Count > 0 Then
                btnCrearCxc.Enabled = False
            Else
                btnCrearCxc.Enabled = True
            End If
        Else
            btnCrearCxc.Enabled = False
        End If
    End Sub
    Private Sub Asignar_decPdsc()
        'Recibe de KeyPress El valor convertido de txtPdsc
        Try
            decPdsc = CDec(txtPdsc.Text)
        Catch ex As Exception
            decPdsc = 0

        End Try

    End Sub
    Private Sub Calcular_decPcms()

        ' Each discount point above 10% takes half a point off the 5% commission. For example, a
        ' 14% discount gives 3%. The result overwrites txtPcms, so a percent typed there is
        ' replaced whenever this runs.
        If decPdsc > 10 Then
            decDscAdi = ((decPdsc - 10) / 2)
        Else
            decDscAdi = 0
        End If

        'CALCULA EL PORCENTAJE DE COMISIÓN
        decPcms = 5 - decDscAdi

        'CALCULA NO PERMITE MENOR A 2%
        If decPcms < 2 Then decPcms = 2
        txtPcms.Text = Format(decPcms, "##0.00")

        'CALCULA COMISIÓN
        decCms = ((decTot * decPcms) / 100)
        lblCms.Text = Format(decCms, "#,##0.00")
    End Sub
    Private Sub Asignar_decPant()
        'Recibe de KeyPress El valor convertido de txtPant
        Try
            decPant = CDec(txtPant.Text)
        Catch ex As Exception
            decPant = 0
        End Try
    End Sub
    Private Sub Calcular_DecAnt()
        'CALCULA EL IMPORTE DEL ANTICIPO
        decAnt = Math.Round((((decTot * decPant)) / 100), 2)
        txtAnt.Text = Format(decAnt, "#,##0.00")
    End Sub
    Private Sub Asignar_decMes()
        'Recibe de KeyPress El valor convertido de txtMes
        Try
            decMes = CDec(txtMes.Text)
        Catch ex As Exception
            ' Unreadable text defaults to 1 month, but "0" parses to 0 and reaches the division
            ' below.
            decMes = 1
        End Try
    End Sub
    Private Sub Asignar_decPint()
        'Recibe de KeyPress El valor convertido de txtPint
        Try
            decPint = CDec(txtPint.Text)
        Catch ex As Exception
            decPint = 0
        End Try
    End Sub
    Private Sub Asignar_decPiva()
        'Recibe de KeyPress El valor convertido de txtPiva
        Try
            decPiva = CDec(txtPiva.Text)
        Catch ex As Exception
            decPiva = 0
        End Try
    End Sub
    Private Sub Calcular_decAntIva()
        'CALCULA EL IMPORTE DEL ANTICIPO MÁS IVA
        decAntIva = Math.Round((decAnt * (1 + (decPiva / 100))), 2)
        lblAnt.Text = Format(decAntIva, "#,##0.00")
    End Sub
    Private Sub Calcular_decImpMes()
        'CALCULA EL IMPORTE DE LOS PAGOS MENSUALES
        Try
            ' Simple interest over the whole term, spread evenly. For example, total 10000, down
            ' payment 2000, 24% a year and 12 months gives 8000 × (1 + 0.02 × 12) / 12 = 826.67.
            ' Zero months divides by zero and lands in the Catch, giving 0.
            decImpMes = Math.Round((((decTot - decAnt) * (1 + (((decPint / 100) / 12) * decMes))) / decMes), 2)
        Catch ex As Exception
            decImpMes = 0
        End Try
        txtImpMes.Text = Format(decImpMes, "#,##0.00")
    End Sub
    Private Sub Calcular_decPagMesIva()
        'CALCULA EL IMPORTE DE LOS PAGOS MENSUALES MÁS IVA
        decPagMesIva = Math.Round((decImpMes * (1 + (decPiva / 100))), 2)
        lblPagMes.Text = Format(decPagMesIva, "#,##0.00")
    End Sub
    Private Sub Calcular_decInt()
        'CALCULA IMPORTE TOTAL DE INTERESES
        decInt = Math.Round((decAnt + (decMes * decImpMes)) - decTot, 2)
        txtInt.Text = Format(decInt, "#,##0.00")
    End Sub
    Private Sub Calcular_DecTotTot()
        'CALCULA EL IMPORTE A CUENTA POR COBRAR
        decTotTot = Math.Round((decTot + decInt), 2)
        lblTotTot.Text = Format(decTotTot, "#,##0.00")
    End Sub
    Private Sub Calcular_DecTotIva()
        'CALCULA EL IMPORTE DE IVA
        decTotIva = Math.Round(((decTotTot * decPiva) / 100), 2)
        txtIva.Text = Format(decTotIva, "#,##0.00")
    End Sub
    Private Sub Calcular_decGndTot()
        'CALCULA EL IMPORTE TOTAL INCLUYENDO IVA
        decGndTot = Math.Round(decTotTot + decTotIva, 2)
        lblGndTot.Text = Format(decGndTot, "#,##0.00")
    End Sub
    Private Sub ActivarInactivar()
        ActivarInactivar_Insumo(False)
        Habilitar_btnCxc()
        Calcula_totalIns()
    End Sub
    Private Sub Leer_Cli()
        'INICIALIZAR VARIABLES DEL CLIENTE
        bolExisteCli = False


        Try
            'LEE DATOS DEL CLIENTE
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = @Cve"
            'Asignando el CommandText y la Connection a un Objeto SqlCommand
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            cmdCli.Parameters.AddWithValue("@Cve", txtCli.Text)
            'Creando un objeto SqlDataAdapter y asignando la propiedad SelectCommand
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpeCli)
            dapCli.SelectCommand.Parameters.AddWithValue("@Cve", txtCli.Text)
            'Creando un DataReader y ejecutándolos
            darCli = cmdCli.ExecuteReader()
            If darCli.HasRows Then
                If darCli.Read Then
                    'LEE NOMBRE DEL CLIENTE
                    Try
                        ' Column positions 2, 25, 5, 12 and 24 depend on OpeCli column order. Each
                        ' read falls back to "" on NULL.
                        lblCli.Text = darCli.GetString(2).Trim
                    Catch ex As Exception
                        lblCli.Text = ""
                    End Try
                    'LEE NOMBRE COMERCIAL
                    Try
                        lblNomCom.Text = darCli.GetString(25).Trim
                    Catch ex As Exception
                        lblNomCom.Text = ""
                    End Try
                    'LEE CIUDAD
                    Try
                        strCveCiu = darCli.GetString(5).Trim
                    Catch ex As Exception
                        strCveCiu = ""
                    End Try
                    'LEER CLAVE DE CIUDAD
                    Leer_Ciudad()
                    lblCiu.Text = strCveCiu
                    ' Must stay after Leer_Ciudad, because it reads lblNomCiu and strEdo after
                    ' that call.
                    lblNomCiu.Text = lblNomCiu.Text.Trim & ", " & strEdo
                    strNomCiu = lblNomCiu.Text.Trim

                    'DESCRIPCION DEL GRUPO
                    Try
                        lblGpo.Text = darCli.GetString(12).Trim
                    Catch ex As Exception
                        lblGpo.Text = ""
                    End Try
                    'LEER CLAVE DEL GRUPO
                    strGpoC = lblGpo.Text.Trim
                    Leer_Gpo()
                    strNomGpoC = lblNomGpo.Text.Trim
                    'LEE ZONA DEL CLIENTE
                    Try
                        lblZon.Text = darCli.GetString(24).Trim
                    Catch ex As Exception
                        lblZon.Text = ""
                    End Try
                    strZonC = lblZon.Text.Trim
                    Leer_Zona()
                    strNomZonC = lblNomZon.Text.Trim

                    bolExisteCli = True

                End If
            End If
        Catch eEnviar As Exception
            'Cuando hay error
            MessageBox.Show(eEnviar.Message.ToString)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            If darCli IsNot Nothing Then darCli.Close()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try
    End Sub
#End Region 'Metodos propios
End Class
