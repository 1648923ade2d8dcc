' Totals a list of supplies and a list of charges and credits into formatted labels, and checks
' the supply total against a grand total shown on the form. Choosing a quote folio in a dialog
' loads its rows through the vwCotCot view, fills the sale, discount and total boxes, and feeds
' each row through Leer_Ins and Registra_EnGridIns into the supply grid. A separate picture click
' copies the buying client into the authorised client of every sale in vwVta. The methods share
' form-level fields such as connections, data views, decimals and loop counters, so each one
' depends on what earlier calls left in them. SQL text is built by concatenation, with values
' quoted through PreparaStr.
Imports System.IO
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class cmnuCli2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the result of the last confirmation box, so the caller can compare it with vbYes.
    ''' </summary>
    Dim Respuesta As Object


    ''' <summary>
    ''' Mid(CurDir(), 1, 2) keeps the drive letter and colon, so a current directory of C:\App gives
    ''' C:\SierraDocs and then C:\SierraDocs\Pedidos. Creation errors are swallowed. strPath keeps
    ''' the last path tried.
    ''' </summary>
    Private Sub Verificar_Carpeta()
        strPath = Mid(CurDir(), 1, 2) + "\SierraDocs" 'C:\
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception
            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) + "\SierraDocs\Pedidos" 'C:\
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception
            End Try
        End If

        ' The server share folders are only created when modCnx is 1. Values 0 and 2 stop after
        ' the local folders.
        Select Case modCnx
            Case 0
                Exit Sub
            Case 2
                Exit Sub
            Case 1
                strPath = "\\" + modNomSvrSql + "\c\SierraDocs"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                strPath = "\\" + modNomSvrSql + "\c\SierraDocs\Pedidos"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Blank or all-space input returns the unquoted word NULL. Anything else has its single quotes
    ''' doubled, then is trimmed and wrapped, so " O'Neil " becomes 'O''Neil'. Numbers passed in are
    ''' converted to text first, so folio 15 becomes '15'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
            Exit Function
        End If

        strValor = Replace(strValor, "'", "''")
        PreparaStr = "'" & strValor.Trim & "'"
    End Function

    ''' <summary>
    ''' With intMensaje 1 the Yes/No answer goes into Respuesta. With 2 the message is only shown.
    ''' Any other value shows nothing and leaves Respuesta as it was.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
    End Sub

    ''' <summary>
    ''' Adds aCan times aImp over every row of davIns. A missing or unreadable value counts as 0, so
    ''' rows (2, 10.50) and (1, 5) give 26.00. Each row is made the grid's current row in turn, so
    ''' the grid ends on the last row.
    ''' </summary>
    Private Sub Calcula_totalIns()
        If davIns.Count > 0 Then
            decInsTot = 0
            For intI = 0 To davIns.Count - 1
                grdIns.CurrentRowIndex = intI
                'Extension
                Try
                    decCan = davIns.Item(grdIns.CurrentRowIndex)("aCan")
                Catch ex As Exception
                    decCan = 0
                End Try

                Try
                    decUni = davIns.Item(grdIns.CurrentRowIndex)("aImp")
                Catch ex As Exception
                    decUni = 0
                End Try
                decExt = decCan * decUni
                'suma extension
                decInsTot = decInsTot + decExt
            Next
        Else
            decInsTot = 0
        End If

        ' Each subtotal is parsed back from the label above it, so every stage is rounded to two
        ' decimals. The chain is list minus decDsc, then plus decInt, then plus decTotIva.
        lblLis.Text = Format(decInsTot, "#,##0.00")
        lblDsc.Text = Format(decDsc, "#,##0.00")
        lblSub1.Text = Format(CDec(lblLis.Text) - decDsc, "#,##0.00")
        lblInt.Text = Format(decInt, "#,##0.00")
        lblSub2.Text = Format(CDec(lblSub1.Text) + decInt, "#,##0.00")
        lblIva.Text = Format(decTotIva, "#,##0.00")
        lblTot.Text = Format(CDec(lblSub2.Text) + decTotIva, "#,##0.00")

        ' Toolbar button 2 stays available only while the supply total is positive.
        If decInsTot > 0 Then
            tbaPrincipal.Buttons(2).Enabled = True
        Else
            tbaPrincipal.Buttons(2).Enabled = False
        End If

        lblReg1.Text = davIns.Count.ToString

        ' If lblGndTot or lblTot cannot be read as a number, the exception leaves lblMsg as it
        ' was.
        Try
            If CDec(lblGndTot.Text) = CDec(lblTot.Text) Then
                lblMsg.ForeColor = Color.Blue
                lblMsg.Text = "SALDOS IGUALES"
            Else
                lblMsg.ForeColor = Color.Red
                lblMsg.Text = "SALDOS DIFERENTES"
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The balance is total charges minus total credits, so 100 in charges and 30 in credits give
    ''' 70.00. With no rows all three totals stay 0.
    ''' </summary>
    Private Sub Calcula_TotalCdx()
        decCarTot = 0
        decAboTot = 0
        decSalTot = 0
        If davCdx.Count > 0 Then
            For intI = 0 To davCdx.Count - 1
                grdCdx.CurrentRowIndex = intI
                'Cargos
                Try
                    decCar = davCdx.Item(grdCdx.CurrentRowIndex)("aCar")
                Catch ex As Exception
                    decCar = 0
                End Try
                'Abonos
                Try
                    decAbo = davCdx.Item(grdCdx.CurrentRowIndex)("aAbo")
                Catch ex As Exception
                    decAbo = 0
                End Try

                decCarTot = decCarTot + decCar
                decAboTot = decAboTot + decAbo
            Next
            decSalTot = decCarTot - decAboTot
        End If

        lblReg2.Text = davCdx.Count.ToString
        lblCar.Text = Format(decCarTot, "#,##0.00")
        lblAbo.Text = Format(decAboTot, "#,##0.00")
        lblSal.Text = Format(decSalTot, "#,##0.00")
    End Sub

    Private Sub PicLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        ' Button2 makes No the default answer, so pressing Enter cancels the process.
        Respuesta = MessageBox.Show("Este proceso asigna cliente que compró a cliente autorizado " & Chr(13), "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If Respuesta = vbYes Then
        Else
            Exit Sub
        End If

        ' Sales are reloaded first, so the loop works on the current contents of vwVta.
        Cargar_Vta()
        Cursor.Current = Cursors.WaitCursor
        cnnBDPol.ConnectionString = modstrcnnBDPol
        cnnBDPol.Open()

        For intI = 0 To davVta.Count - 1
            grdVta.CurrentRowIndex = intI

            strFolio = Convert.ToString(davVta.Item(grdVta.CurrentRowIndex)("aFol"))
            strCli = Convert.ToString(davVta.Item(grdVta.CurrentRowIndex)("aCli"))

            Try

                ' An empty client becomes NULL in PolVta_Aut, and an empty folio makes the WHERE
                ' compare with NULL.
                strCdx = "UPDATE PolVta SET " & _
                        "PolVta_Aut = " & PreparaStr(strCli) & _
                        " WHERE PolVta_Fol = " & PreparaStr(strFolio)
                'Cdx
                dapCdx.InsertCommand = New SqlCommand(strCdx, cnnBDPol)
                ' The statement is stored both in dapCdx.InsertCommand and in strDatos before
                ' Actualiza_datos2 runs. A failing row is skipped, and the loop goes on.
                strDatos = strCdx
                Actualiza_datos2()
            Catch ex As Exception
            End Try
        Next

        ' The shared connection is only closed after every row has been sent.
        cnnBDPol.Close()
        cnnBDPol.Dispose()
        Beep()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' dasVta is cleared before the fill, so repeated loads replace the rows instead of adding to
    ''' them.
    ''' </summary>
    Private Sub Cargar_Vta()
        Try
            dasVta.Clear()
            cnnBDPolVta.ConnectionString = modstrcnnBDPol
            cnnBDPolVta.Open()
            strVta = "SELECT * FROM vwVta "
            dapVta.SelectCommand = New SqlClient.SqlCommand(strVta, cnnBDPolVta)
            dapVta.Fill(dasVta, "tabVta")
            davVta = New DataView
            ' The grid and the PicLogo loop read the same DefaultView, so their row indexes match.
            davVta = dasVta.Tables("tabVta").DefaultView
            grdVta.DataSource = davVta
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapVta.Dispose()
            cnnBDPolVta.Close()
            cnnBDPolVta.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' decSum gets the folio's total aDscIns. No matching rows gives DBNull, and any error gives 0.
    ''' </summary>
    Private Sub Cargar_Info()
        Cursor.Current = Cursors.WaitCursor

        Try

            'suma saldo
            cnnBDSum.ConnectionString = modstrcnnBDPol
            cnnBDSum.Open()
            strSum = "SELECT SUM(aDscIns) FROM vwCotCot " & _
                        "WHERE aFol = " & PreparaStr(mintFol)
            cmdSum = New SqlClient.SqlCommand(strSum, cnnBDSum)
            Try
                Dim obj As Object = cmdSum.ExecuteScalar()
                If IsDBNull(obj) Then
                    decSum = 0
                Else
                    decSum = CDec(obj)
                End If
            Catch ex As Exception
                decSum = 0
            End Try

            cnnBDSum.Close()
            cnnBDSum.Dispose()
        Catch ex As Exception
        End Try

        ' strFol2 filters on the combo's selected index, not on the rate text. It must be set
        ' before Cargar_Folio runs.
        strFol2 = "SELECT * FROM vwCotCot WHERE aFol = " & PreparaStr(mintFol) & _
                                            " AND aTabIva = " & PreparaStr(cmbIva.SelectedIndex)
        Cargar_Folio()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click
        Cursor.Current = Cursors.WaitCursor

        Dim _frmVenCon As New frmVen_ConFolios
        _frmVenCon.ShowDialog()
        _frmVenCon.Dispose()

        Cursor.Current = Cursors.Default

        ' A folio of 0 after the dialog closes means nothing was chosen.
        If mintFol = 0 Then
            Exit Sub
        End If

        Cargar_Info()

        If davFol2.Count > 0 Then
            Try
                txtDes.Text = davFol2.Item(0)("aRef").Trim
            Catch ex As Exception
                txtDes.Text = ""
            End Try
            Try
                txtAse.Text = davFol2.Item(0)("aAge").trim
            Catch ex As Exception
                txtAse.Text = ""
            End Try
            txtMes.Text = "1"
            txtPint.Text = "0.00"

            decVta = 0
            decDsc = 0

            ' For 3 units at 100 with an aDscIns of 20, the sale is 300.00, the discount 20.00 and
            ' the total 280.00. A row that fails is left out of that sum.
            For intJ = 0 To davFol2.Count - 1
                Try
                    decVta = decVta + (davFol2.Item(intJ)("aCan") * davFol2.Item(intJ)("aPreLis"))
                Catch ex As Exception
                End Try
                Try
                    'suma aDscIns a decDsc
                    decDsc = decDsc + davFol2.Item(intJ)("aDscIns")
                Catch ex As Exception
                End Try
            Next

            'si sum decDsc es cero... ponerlo en 0.00
            If decDsc = 0 Then
                ' txtPdsc is only reset when there is no discount. Otherwise it keeps its old
                ' text.
                txtPdsc.Text = "0.00"
            End If

            Try
                txtVta.Text = Format(decVta, "#,##0.00").ToString
            Catch ex As Exception
                txtVta.Text = 0
            End Try
            Try
                txtDsc.Text = Format(decDsc, "#,##0.00").ToString
            Catch ex As Exception
                txtDsc.Text = 0
            End Try
            txtTot.Text = Format(decVta - decDsc, "#,##0.00").ToString

            ' For each row, strClaveIns and txtCan are set before Leer_Ins is called. txtDesIns
            ' and txtUni are filled before Registra_EnGridIns, so these form fields carry the row
            ' into the grid.
            For intJ = 0 To davFol2.Count - 1
                Try
                    'ver si la cotizacion trae num de insumos, si no poner en blanco..(puntos de fidelidad...)
                    strClaveIns = davFol2.Item(intJ)("aIns")
                Catch ex As Exception
                    strClaveIns = ""
                End Try
                Try
                    decCan = (davFol2.Item(intJ)("aCan"))
                Catch ex As Exception
                    decCan = 0
                End Try
                txtCan.Text = decCan.ToString

                Leer_Ins()

                Try
                    strDesIns = davFol2.Item(intJ)("aDes").Trim
                Catch ex As Exception
                    strDesIns = ""
                End Try

                txtDesIns.Text = strDesIns

                Try
                    decUni = davFol2.Item(intJ)("aPreLis")
                Catch ex As Exception
                    decUni = 0
                End Try

                txtUni.Text = Format(decUni, "#,##0.00")

                ' A row is only added when bolExisteIns is true after Leer_Ins.
                If bolExisteIns Then
                    Registra_EnGridIns()
                End If
            Next
            txtCli.Focus()
        Else
            Beep()
            ' The message names the selected rate, which was used as the filter.
            MessageBox.Show("No hay insumos con iva " & Convert.ToString(cmbIva.SelectedItem), "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Items are added without clearing the combo first, so a second call repeats every rate.
    ''' </summary>
    Private Sub Cargar_ComboIva()

        Cargar_Ivas()

        For intI = 0 To davIva.Count - 1
            cmbIva.Items.Add(davIva.Item(intI)("aPor"))
        Next
    End Sub

    Private Sub Cargar_Ivas()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strIva = "SELECT * FROM vwCotIva "

            dapIva.SelectCommand = New SqlClient.SqlCommand(strIva, cnnBDPol)
            ' A new DataSet is made on each call, so earlier rates are not kept.
            dasIva = New DataSet
            dapIva.Fill(dasIva, "tabIva")
            datIva = dasIva.Tables("tabIva")
            If Not dasIva Is Nothing Then
                davIva = New DataView
                davIva = dasIva.Tables("tabIva").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapIva.Dispose()
            dasIva.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen rate's text into the percentage box.
    ''' </summary>
    Private Sub cmbIva_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIva.SelectedIndexChanged
        txtPiva.Text = cmbIva.SelectedItem
    End Sub

#Region " Windows Form Designer generated code "

#End Region

End Class
