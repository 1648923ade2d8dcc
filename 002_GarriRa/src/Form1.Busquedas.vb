Option Explicit On 
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math  'para el uso de funciones matemáticas
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Convert

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub lblFolio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblFolio.Click

        Cursor.Current = Cursors.WaitCursor 'esto es para el reloj, sale el cursor de espera

        'desplegamos la forma de folios seleccionados
        Dim frm As New frmVen_ConFolios
        frm.ShowDialog()
        Cursor.Current = Cursors.Default 'esto coloca el cursor en su estado normal
        ' mintFol is read after the dialog closes; 0 leaves the current quote as it is.
        If mintFol <> 0 Then
            'Asignamos al folio seleccionado a la variable intFol
            intFolAnt = intFol
            intFol = mintFol

            Cargar_Info()

            'Cargamos los datos en los datagrids

            If davFol2.Count > 0 Then 'esto es si está llena la tabla de instalaciones cotizadas
                cmbIva.SelectedIndex = 0
                ' Header fields are taken from the first row only; bolDatGrl is set once they are
                ' filled.
                bolDatGrl = False 'adicionado mes de nov/06 tomando en cuenta que la primera vez se leen datos generales
                bolGpo = True
                bolGrd = False
                'la carga de txtFol, txtcli, cont, tel, formpag, desc, custom
                cnnBDPol.ConnectionString = (modstrcnnBDPol)
                cnnBDPol.Open()
                For intI = 0 To davFol2.Count - 1
                    If bolDatGrl = False Then 'esto es para que sólo lea datos generales una vez
                        Try
                            txtCli.Text = davFol2(intI).Item("aNomCli").Trim
                        Catch ex As Exception
                            txtCli.Text = ""
                        End Try
                        Try
                            txtCont.Text = davFol2(intI).Item("aContacto").Trim
                        Catch ex As Exception
                            txtCont.Text = ""
                        End Try
                        Try
                            txtTel.Text = davFol2(intI).Item("aTelefono").Trim
                        Catch ex As Exception
                            txtTel.Text = ""
                        End Try
                        Try
                            txtCorEle.Text = davFol2(intI).Item("aEmail").Trim
                        Catch ex As Exception
                            txtCorEle.Text = ""
                        End Try
                        Try
                            txtForPag.Text = davFol2(intI).Item("aFormaPago").trim
                        Catch ex As Exception
                            txtForPag.Text = ""
                        End Try

                        Try

                            txtRef.Text = (davFol2(intI).Item("aRef").Trim)
                        Catch ex As Exception
                            txtRef.Text = ""
                        End Try
                        Try
                            txtObs.Text = (davFol2(intI).Item("aObs").trim)
                        Catch ex As Exception
                            txtObs.Text = ""
                        End Try
                        bolDatGrl = True
                    End If
                    ' Every per-row field falls back to a default when reading fails, so a missing
                    ' or null column never carries the previous row's value into Registra_Grid.
                    Try
                        strCveIns = davFol2(intI).Item("aIns")
                    Catch ex As Exception
                        strCveIns = ""
                    End Try
                    Leer_CotIns()
                    'para calcular el iva, si está exento,
                    ' o decidir un yes,no
                    Asignar_Iva()
                    Try
                        strDes = davFol2(intI).Item("aDes").Trim
                    Catch ex As Exception
                        strDes = ""
                    End Try
                    Try
                        intCan = davFol2(intI).Item("aCan")
                    Catch ex As Exception
                        intCan = 0
                    End Try
                    Try
                        decPre = davFol2(intI).Item("aPreLis")
                    Catch ex As Exception
                        decPre = 0
                    End Try
                    Try
                        decPorDsc = davFol2(intI).Item("aPordsc")
                    Catch ex As Exception
                        decPorDsc = 0
                    End Try
                    Try
                        decDsc = davFol2(intI).Item("aDscIns")
                    Catch ex As Exception
                        decDsc = 0
                    End Try
                    ' aDscIns is an amount, not a percentage, and is taken off before tax.
                    ' Example: 3 units at 100 with aDscIns 30 give 270, and a rate of 10 gives
                    ' decIva 27.
                    decTot = (intCan * decPre) - decDsc
                    ' Read for each row, after Asignar_Iva, from the combo that was set to index 0
                    ' before the loop.
                    decPorIva = cmbIva.SelectedItem
                    Try
                        intGpo = davFol2(intI).Item("aGpo")
                    Catch ex As Exception
                        intGpo = 0
                    End Try
                    Try
                        intOrd = davFol2(intI).Item("aOrd")
                    Catch ex As Exception
                        intOrd = 0
                    End Try
                    decIva = (decTot * decPorIva) / 100
                    Try
                        strDesGpo = davFol2(intI).Item("aNomGpo").Trim
                    Catch ex As Exception
                        strDesGpo = ""
                    End Try
                    Try
                        intHwd = davFol2(intI).Item("aHwd")
                    Catch ex As Exception
                        intHwd = 0
                    End Try
                    'carga los datos a colCnt

                    If strCveIns = strInsInst Then
                        'cantidad a 1 para ajustes
                        txtCant.Text = "1"
                        ' Exhibe_Total runs while intCan, decPre and decTot still hold the row
                        ' values; right after, they become a quantity of 1 with decInst as price
                        ' and total, and decIva keeps the value worked out above.
                        Exhibe_Total()
                        intCan = 1
                        decPre = decInst
                        decTot = decInst 'esto mientras se calculan bien los servicios y el descto. por el ahorrador
                        decIva = (decTot * decPorIva) / 100
                        txtDsc.Focus()
                    End If
                    ' Registra_Grid is called with no arguments after the shared fields are set,
                    ' so every one of them must be assigned in this iteration before the call.
                    Registra_Grid()
                Next
                cnnBDPol.Close()
                cnnBDPol.Dispose()
                Calcular_Totales()
            End If
            intFol = intFolAnt
        End If
    End Sub

    Private Sub txtPro_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPro.TextChanged
        'validación de la longitud del número de proyecto
        If Len(txtPro.Text) = txtPro.MaxLength Then
            Exhibe_Pro()

            If davPro.Count > 0 Then 'esto es si hay muestra de instalaciones cotizadas
                cmbIva.SelectedIndex = 0
                bolGrd = False
                'la carga de txtFol, txtcli, cont, tel, formpag, desc, custom
                cnnBDPol.ConnectionString = (modstrcnnBDPol)
                cnnBDPol.Open()
                For intI = 0 To davPro.Count - 1
                    Try
                        strCveIns = davPro(intI).Item("aIns")
                    Catch ex As Exception
                        strCveIns = ""
                    End Try
                    Leer_CotIns()
                    'para calcular el iva, si está exento,
                    ' o decidir un yes,no
                    Asignar_Iva()
                    Try
                        strDes = davPro(intI).Item("aDes").Trim
                    Catch ex As Exception
                        strDes = ""
                    End Try
                    Try
                        intCan = davPro(intI).Item("aCan")
                    Catch ex As Exception
                        intCan = 0
                    End Try
                    Try
                        ' The project view uses the columns aPre and aDesGpo where the quote view
                        ' uses aPreLis and aNomGpo.
                        decPre = davPro(intI).Item("aPre")
                    Catch ex As Exception
                        decPre = 0
                    End Try
                    ' Project rows carry no discount, so the total is quantity times price; 2
                    ' units at 50 give 100.
                    decPorDsc = 0
                    decTot = (intCan * decPre)
                    decPorIva = cmbIva.SelectedItem
                    Try
                        intGpo = davPro(intI).Item("aGpo")
                    Catch ex As Exception
                        intGpo = 0
                    End Try
                    Try
                        intOrd = davPro(intI).Item("aOrd")
                    Catch ex As Exception
                        intOrd = 0
                    End Try
                    decIva = (decTot * decPorIva) / 100
                    decDsc = 0
                    Try
                        strDesGpo = davPro(intI).Item("aDesGpo").Trim
                    Catch ex As Exception
                        strDesGpo = ""
                    End Try
                    Try
                        intHwd = davPro(intI).Item("aHwd")
                    Catch ex As Exception
                        intHwd = 0
                    End Try
                    'carga los datos a colCnt

                    If strCveIns = strInsInst Then
                        'cantidad a 1 para ajustes
                        txtCant.Text = "1"
                        Exhibe_Total()
                        intCan = 1
                        decPre = decInst
                        decTot = decInst 'esto mientras se calculan bien los servicios y el descto. por el ahorrador
                        decIva = (decTot * decPorIva) / 100
                        txtDsc.Focus()
                    End If
                    Registra_Grid()
                Next
                cnnBDPol.Close()
                cnnBDPol.Dispose()
                'establecer el orden por grupos y numero de orden
                davCdx.Sort = "aGpo, aOrd"
                ' Clearing the box fires TextChanged again, but an empty text never reaches
                ' MaxLength, so the project is not loaded twice.
                txtPro.Text = ""
                Calcular_Totales()
            End If
        End If
    End Sub

    Function PruebaConexion_BDSeg(Optional ByVal UserName As String = "", _
                         Optional ByVal Password As String = "", _
                         Optional ByVal DataSource As String = "") As String


        'Función que prueba la conexión a SQL

        If cnnBDSeg.State <> ConnectionState.Open Then
            ' Finally closes the connection on success too, so this only tests that it opens. The
            ' result is "" when it opens or was already open, otherwise the error text.
            Try
                cnnBDSeg.ConnectionString = modstrCnnBDSEG
                cnnBDSeg.Open()

                'Conexion exitosa

                Return ""
            Catch ex As Exception
                MessageBox.Show("No puede abrir la Base de Datos " + Chr(13) + cnnBDSeg.Database + Chr(13) + "Verifique que esté adjuntada.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return ex.Message
            Finally
                cnnBDSeg.Close()
                cnnBDSeg.Dispose()
            End Try
        End If
        Return ""
    End Function

    Function PruebaConexion_BDPol(Optional ByVal UserName As String = "", _
                             Optional ByVal Password As String = "", _
                             Optional ByVal DataSource As String = "") As String
        'Función que prueba la conexión a SQL

        If cnnBDPol.State <> ConnectionState.Open Then
            ' Same rule as PruebaConexion_BDSeg: the connection never stays open, and "" means it
            ' opened or was already open.
            Try

                cnnBDPol.ConnectionString = modstrcnnBDPol
                cnnBDPol.Open()

                'Conexion exitosa

                Return ""
            Catch ex As Exception
                MessageBox.Show("No puede abrir la Base de Datos " + Chr(13) + cnnBDPol.Database + Chr(13) + "Verifique que esté adjuntada.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return ex.Message
            Finally
                cnnBDPol.Close()
                cnnBDPol.Dispose()
            End Try
        End If
        Return ""
    End Function

    Private Sub Exhibe_Pro()
        'se accede por el número de proyecto puesto en txtpro
        Try
            cnnBDPol.ConnectionString = (modstrcnnBDPol)
            cnnBDPol.Open()
            strPro = "SELECT * FROM vwCotPro" & " WHERE aCnf = @aCnf"
            dapPro.SelectCommand = New SqlClient.SqlCommand(strPro, cnnBDPol)
            dapPro.SelectCommand.Parameters.AddWithValue("@aCnf", txtPro.Text)
            dasPro = New DataSet

            dapPro.Fill(dasPro, "tabPro")
            datPro = dasPro.Tables("tabPro")
            If Not dasPro Is Nothing Then
                'este sub muestra el contenido del dstTab
                davPro = New DataView
                davPro = dasPro.Tables("tabPro").DefaultView

            End If
        Catch ex As Exception

            ' On any failure davPro is replaced by an empty view, so the caller's Count check
            ' sees no rows.
            davPro = New DataView
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            dapPro.Dispose()
            dasPro.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles grdCnf.Click
        Try
            If grdCnf.CurrentRowIndex <> -1 Then
                grdCnf.Select(grdCnf.CurrentRowIndex)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grdCnf.DoubleClick
        Try


            If grdCnf.CurrentRowIndex <> -1 Then
                grdCnf.Select(grdCnf.CurrentRowIndex)
            End If
            bolGpo = True
            Try
                ' Setting txtPro raises TextChanged, which loads the project at once if the key
                ' fills MaxLength.
                txtPro.Text = davCnf(grdCnf.CurrentRowIndex).Item("aCve")

            Catch ex As Exception
                txtPro.Text = ""
            End Try

            Inicializar_Registro()

        Catch ex As Exception

        End Try
        Beep()
    End Sub
    Private Sub Cargar_Info()

        Cursor.Current = Cursors.WaitCursor 'esto es para el reloj, sale el cursor de espera
        'Calcula la suma de ajustes para restarle al total del folio
        Try
            cnnBDSum.ConnectionString = (modstrcnnBDPol)
            cnnBDSum.Open()
            strSum = "SELECT SUM(aDscIns)" & _
                " FROM vwCotCot" & _
                " WHERE aFol = " & PreparaStr(intFol)
            cmdSum = New SqlCommand(strSum, cnnBDSum)
            Try
                Dim val = cmdSum.ExecuteScalar
                ' SUM over no matching rows gives DBNull, counted as 0; any query error also
                ' leaves decSum at 0.
                If IsDBNull(val) Then
                    decSum = 0
                Else
                    decSum = CDec(val)

                End If
            Catch ex As Exception
                decSum = 0
            End Try
            cnnBDSum.Close()
            cnnBDSum.Dispose()
        Catch ex As Exception

        End Try
        strFol2 = "SELECT *" & _
            " FROM vwCotCot" & _
            " WHERE aFol = " & PreparaStr(intFol)

        Cargar_Folio()
        Cursor.Current = Cursors.Default 'esto coloca el cursor en su estado normal

    End Sub

    Private Sub Label17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label17.Click
        Inicializar_Registro()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtNombre.TextChanged
        ' Filtering is skipped while bLoad is set.
        If Not bLoad Then
            Procesa_grid()
        End If
    End Sub

    Private Sub Procesa_grid()
        ' The trailing * makes the filter match descriptions that begin with the typed text.
        strFiltro = ("(aDes LIKE " & PreparaStr(EscapaLike(txtNombre.Text) & "*") & ")")
        davIns.RowFilter = strFiltro
        grdIns.DataSource = davIns
        ' CurrentRowIndex is -1 when the view is empty, so the first row is selected only when
        ' there is one.
        If grdIns.CurrentRowIndex <> -1 Then
            grdIns.CurrentRowIndex = 0
            grdIns.Select(0)
        End If
        lblIns.Text = davIns.Count.ToString
    End Sub

    Private Sub Procesa_grid2()
        intTip = cmbSel.SelectedIndex
        Select Case intTip
            Case 0
                strFilTip = "" ' default
            Case 1
                strFilTip = "(aGpo = '1' OR aGpo = '2' OR aGpo = '4')"
            Case 2
                strFilTip = "(aGpo = '3' OR aGpo = '5')"
        End Select
        strFiltro = ""
        ' An index outside 0 to 2, such as -1, keeps strFilTip from the previous call and applies
        ' it.
        If intTip <> 0 Then 'si es la opcion default muestra todos los grupos
            strFiltro = strFilTip
        End If
        davCdx.RowFilter = strFiltro
        grdCdx.DataSource = davCdx
        If grdCdx.CurrentRowIndex <> -1 Then
            grdCdx.CurrentRowIndex = 0
            grdCdx.Select(0)
        End If

        lblCdx.Text = davCdx.Count.ToString
        Calcular_Totales()
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBorrar.Click
        txtNombre.Text = ""
    End Sub

    Private Sub cmbSel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSel.SelectedIndexChanged
        If Not bLoad Then
            Procesa_grid2()
        End If
    End Sub

    Private Sub btnDsc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDsc.Click

        'Se le va a asignar a todo el grupo el mismo descto.
        ' Obtiene el grupo
        Try
            ' With no group row selected, the discount goes to group 1.
            intGpo = davGpo(grdGpo.CurrentRowIndex()).Item("aCve")
        Catch ex As Exception
            intGpo = 1
        End Try
        'vercual es el nombre del grupo
        Try
            strDesGpo = davGpo(grdGpo.CurrentRowIndex()).Item("aDes").Trim
        Catch ex As Exception
            strDesGpo = ""
        End Try
        'obtiene el descto a aplicar
        Try
            ' Text that does not convert to a number, including an empty box, means 0%.
            decPorDsc = txtDscGrl.Text

        Catch ex As Exception
            decPorDsc = 0
        End Try

        'la logica de ajuste, solo aplica descto. sin cambiar iva y sin restituir
        ' campos que graban al ser utilizado el grid
        'al final lee tal cual el datview modificado y salva los datos.

        Respuesta = MessageBox.Show("Desea aplicar : " & decPorDsc.ToString & "% de descuento" & Chr(13) & "a todo el grupo " & intGpo.ToString & "  " & strDesGpo & Chr(13) & "Confirmar...", "Aplicar descuento...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        ' The dialog defaults to No; MsgBoxResult.Yes and DialogResult.Yes share the same value.
        If Respuesta = MsgBoxResult.Yes Then

            'procede a cambiar el descto. en todo el grupo y encontrar sus importes modificados

            For intI = 0 To davCdx.Count - 1
                'encuentra solo los que son del grupo
                If intGpo = davCdx(intI).Item("aGpo") Then
                    Try
                        intCan = davCdx(intI).Item("aCan")
                    Catch ex As Exception
                        intCan = 0
                    End Try
                    'obtiene el precio de lista
                    Try
                        decPre = davCdx(intI).Item("aPreLis")
                    Catch ex As Exception
                        decPre = 0
                    End Try
                    'calcula el decuento del grupo para el item
                    decDsc = (((intCan * decPre) * decPorDsc) / 100)
                    'calcula el total
                    decTot = (intCan * decPre)
                    decTot = decTot - (decTot * decPorDsc) / 100
                    'obtiene el valor original de iva
                    Try
                        decPorIva = davCdx(intI).Item("aPorIva")
                    Catch ex As Exception
                        decPorIva = 0
                    End Try
                    ' calcula el nuevo iva
                    decIva = (((intCan * decPre) - decDsc) * decPorIva) / 100
                    decDsc = ((intCan * decPre) * decPorDsc) / 100  'poner el valor de aDsc de regreso al pi cuando se calcula aTotal
                    ' A row that fails to update shows the error, and the loop goes on with the
                    ' next row.
                    Try ' aqui va los cambios del recalculo
                        davCdx(intI).Item("aPorDsc") = decPorDsc
                        davCdx(intI).Item("aTotal") = decTot
                        davCdx(intI).Item("aPorIva") = decPorIva
                        davCdx(intI).Item("aIva") = decIva
                        davCdx(intI).Item("aDsc") = decDsc
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString)
                    End Try
                End If
            Next
            Calcular_Totales()
            Inicializar_Registro()
            txtIns.Focus()
        End If
    End Sub
End Class
