' Lists sales folios in a grid loaded from vwVta, filters them in memory by document date, client,
' agent, group and status, and shows totals of net sale, discount and commission for the visible
' rows. Exhibe_grid fills davFol from the database, Ejecuta_Proceso sets its RowFilter and
' Calcular_Totales sums what passes; Procesa_grid runs the last two and follows every filter
' change. The toolbar copies the current row into modClaveFol and related fields, loads that
' folio's detail rows into davFol2 through Cargar_Folio, and opens frmImp with modRep and
' modDataView set for the chosen report. It can also delete a folio from four tables, change its
' status by double click, and total the inventory cost of the listed folios. Most fields are
' shared scratch state, so each routine relies on the one before it having set strFol2, strDatos
' or the current grid row.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Management

Public Class frmVen_ConsultarFol

    Dim claExhibeLogo As New claseExhibeLogo
    Dim proLoc As New Process
    Dim cnnBDOpe As New SqlConnection
    Dim cnnBDPol As New SqlConnection
    Dim cnnBDSum As New SqlConnection
    Dim cnnBDPolFec As New SqlConnection
    Dim cnnBDPol2 As New SqlConnection
    Dim cnnBDFol As New SqlConnection
    Dim cnnBDFol2 As New SqlConnection
    Dim cnnBDOpeCdxIns As New SqlConnection
    Dim cnnBDOpeCdx As New SqlConnection
    Dim cnnBDOpeGpo As New SqlConnection
    Dim cnnBDOpeSel As New SqlConnection
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    Dim cmdFec As New SqlCommand
    Dim strFec As String
    Dim cmdSum As New SqlCommand
    Dim strSum As String
    ''' <summary>
    ''' dapFol, dasFol and davFol hold the folio list from vwVta; Exhibe_grid replaces them on each
    ''' reload and davFol is the grid's DataSource, so its RowFilter decides which rows the grid,
    ''' the totals, the cost sum and report 0 see.
    ''' </summary>
    Dim dapFol As New SqlDataAdapter
    Dim dasFol As New DataSet
    Dim cmdFol As New SqlCommand
    Dim strFol As String
    Dim davFol As New DataView
    Dim datFol As New DataTable
    ''' <summary>
    ''' The Fol2 set holds detail rows of one folio; Cargar_Folio replaces it from whatever query is
    ''' in strFol2, so a view that must outlive a second load has to be captured first, as report 6
    ''' does with modDataView.
    ''' </summary>
    Dim dapFol2 As New SqlDataAdapter
    Dim dasFol2 As New DataSet
    Dim cmdFol2 As New SqlCommand
    Dim strFol2 As String
    Dim davFol2 As New DataView
    Dim datFol2 As New DataTable
    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim dapSel As New SqlDataAdapter
    Dim cmdSel As New SqlCommand
    Dim darSel As SqlDataReader
    Dim dasSel As New DataSet
    Dim strSel As String
    Dim dapCdxIns As New SqlDataAdapter
    Dim dasCdxIns As New DataSet
    Dim cmdCdxIns As New SqlCommand
    Dim strCdxIns As String
    Dim davCdxIns As New DataView
    Dim datCdxIns As New DataTable
    Dim frmImp As New frmVen_ImpReportes
    Dim frmConCli As New frmVen_ConsultarClientes
    Dim frmConAse As New frmVen_ConsultarAsesores
    Dim frmConGpo As New frmVen_ConsultarGrupos
    Dim claRegSeg As New claseRegistraSeguridad
    Dim Respuesta As Object
    Dim dr1 As DataRow
    Dim dr2 As DataRow
    Dim bolExisteFol As Boolean
    Dim BolExisteBas As Boolean
    Dim bolExisteGpo As Boolean
    Dim bolExisteSel As Boolean
    Dim intI As Integer
    Dim intJ As Integer
    Dim intReg As Integer
    ''' <summary>
    ''' Grid row that Exhibe_grid selects again after a reload; the double-click status change
    ''' stores the edited row here, and Load resets it to 0.
    ''' </summary>
    Dim intCRI As Integer
    ''' <summary>
    ''' Row count handed to Parametros_ProgressBar as the bar's Maximum.
    ''' </summary>
    Dim intMax As Integer
    Dim intKont As Integer
    Dim intDias As Integer
    ''' <summary>
    ''' Stays True while Load sets up the filters so the combo and date-picker change handlers skip
    ''' Procesa_grid; afterwards it is False and every such change refilters the grid.
    ''' </summary>
    Dim bLoad As Boolean = True
    Dim decCan As Decimal
    Dim decImp As Decimal
    Dim decExt As Decimal
    Dim decPdsc As Decimal
    Dim decDif As Decimal
    Dim decSub As Decimal
    Dim decVta As Decimal
    Dim decTca As Decimal
    Dim decCar As Decimal
    Dim decAbo As Decimal
    Dim decSaldo As Decimal

    Dim strGpoDes As String
    Dim strSelDes As String
    Dim strNomImg As String
    Dim strCveFol As String
    Dim strSta As String
    Dim strI As String
    Dim strFiltro As String
    Dim strFilTip As String
    Dim strFilGpo As String
    Dim strFilSel As String
    Dim strMsg As String
    Dim strNomCli As String
    Dim strFechaG As String
    Dim strNum As String
    Dim strNom As String
    Dim strPF As String 'program files variable
    Dim strFecha1, strFecha2 As String
    Dim strFilFecha As String
    Dim strNumPre, strCveCli, strNomCom, strDesc As String
    Dim strCveAge, strNomAge, strFolio, strFilCli, strFilAse As String
    Dim strArch As String
    Dim strLinea As String

    '-- variables de calculo de importes de venta neta 
    Dim decVtaNet, decTotCar, decTotAbo, decCtoTot, decVtaTot As Decimal
    Dim decVtaNeta As Decimal
    Dim DecDsc As Decimal
    Dim decPorDsc As Decimal
    Dim decCms As Decimal
    Dim decPorCms As Decimal
    Dim datFec As Date
    Dim fs As FileStream
    Dim br As BinaryReader

    'variables para fechas limite
    Dim datFecha1, datFecha2 As Date
    Dim strDirUti As String = "\Utilerias Ejemplo\Utilerias de Base de datos SQL"

    Private Sub frmVen_ConsultarFol_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '' para exhibir el logo 
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo

        ' Cleared so it holds a folio only once Asigna_campos picks one.
        modClaveFol = ""

        bLoad = True

        ' Runs with bLoad True, so the date limits, the load and the filter happen once here
        ' instead of again from each control's change event.
        Inicializar_filtros()

        bLoad = False
        intCRI = 0

        Tool_tips()
        modStrSort = ""
        strGpoDes = ""
        strSelDes = ""

        ' With modStaRep = 1, button 4 (pick the folio and close) is disabled.
        If modStaRep = 1 Then
            tbaPrincipal.Buttons(4).Enabled = False
        End If

        ' mImp selects the initial report; 7 opens on index 6, the same report as 6, and any other
        ' value is used directly as the index.
        If mImp = 7 Then

            cmbRep.SelectedIndex = 6
        Else
            cmbRep.SelectedIndex = mImp
        End If

        ' fraTc and chkExhTc are shown only when mImp is 6; chkExhTc chooses between modRep 22 and
        ' 27 in report 6.
        If mImp = 6 Then

            fraTc.Visible = True
            chkExhTc.Visible = True

        Else

            fraTc.Visible = False
            chkExhTc.Visible = False
        End If

        ' Button 8, which deletes the current folio, is shown only when mBor = 1.
        If mBor = 1 Then
            tbaPrincipal.Buttons(8).Visible = True
        Else
            tbaPrincipal.Buttons(8).Visible = False
        End If

        ' On a 64-bit processor architecture the 32-bit Program Files folder is used, otherwise
        ' the normal Program Files variable.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")

        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        ' The eighth character of modOpciones decides whether fraSta is shown: only when it is
        ' "1".
        If Mid(modOpciones, 8, 1) = "1" Then
            fraSta.Visible = True
        Else
            fraSta.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked button's index: 2 resets filters, 4 picks the current folio and
    ''' closes, 6 prints the report chosen in cmbRep, 8 deletes the current folio and 10 totals
    ''' inventory cost.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Dim strI As String

        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)

            Case 2
                ''Exhibe todo
                Cursor.Current = Cursors.WaitCursor

                Inicializar_filtros()

                Cursor.Current = Cursors.Default

            Case 4
                'moverse a la ventana de impresión
                Try

                    ' Asigna_campos throws when no row is current, and the empty Catch then leaves
                    ' the form open.
                    Asigna_campos()
                    Me.Close()

                Catch ex As Exception

                End Try

            Case 6
                Cursor.Current = Cursors.WaitCursor

                ' proceso para imprimir de acuerdo al tipo de reporte que se requiera
                Select Case cmbRep.SelectedIndex

                    ' Report 0 prints the filtered list itself (davFol), not one folio; modFiltros
                    ' collects the active filters as text, leaving out empty client, agent and
                    ' group labels.
                    Case Is = 0
                        'REPORTE DE RELACION DE FOLIOS
                        modFiltros = ""

                        modFiltros = "Del " & dtpFechaIni.Value.ToShortDateString & " al " & dtpFechaFin.Value.ToShortDateString

                        modFiltros = modFiltros & "  " & cmbTip.SelectedItem

                        If lblCli.Text <> "" Then
                            modFiltros = modFiltros & "   Cli:" & lblCli.Text
                        End If


                        If lblAse.Text <> "" Then
                            modFiltros = modFiltros & "   Ase:" & lblAse.Text
                        End If

                        If lblGpo.Text <> "" Then
                            modFiltros = modFiltros & "   Gpo:" & lblGpo.Text
                        End If

                        ' chkRep picks layout 2 when checked, 28 otherwise.
                        If chkRep.Checked = True Then
                            modRep = 2
                        Else : modRep = 28
                        End If
                        '' para imprimir el documento 
                        Try
                            modDataView = davFol

                            frmImp.ShowDialog()

                            strTipo = "R"
                            strActividad = "Reporte: Relación de Folios "
                            Call Registra_seguridad()
                        Catch ex As Exception
                        End Try

                    Case Is = 1
                        'REPORTE DE VENTA
                        Cursor.Current = Cursors.WaitCursor

                        modRep = 3

                        '' para imprimir 
                        Try
                            ' Each single-folio report keeps this order: Asigna_campos sets
                            ' modClaveFol, strFol2 is built from it, Cargar_Folio loads davFol2,
                            ' and only then is modDataView assigned; if Asigna_campos throws,
                            ' nothing is loaded or printed.
                            Asigna_campos()

                            strFol2 = "SELECT * FROM vwVtaIns WHERE aFol = " & PreparaStr(modClaveFol)
                            Cargar_Folio()

                            modDataView = davFol2

                            frmImp.ShowDialog()

                            strTipo = "R"
                            strActividad = "Reporte: Venta.  Folio " & modClaveFol & " " & Format(decVta, "#,##0.00") & " " & strNomCli.Trim
                            Call Registra_seguridad()

                        Catch ex As Exception

                        End Try

                        Cursor.Current = Cursors.Default

                    Case Is = 2
                        'REPORTE DE ESTADO DE CUENTA

                        Cursor.Current = Cursors.WaitCursor

                        modRep = 1


                        '' para imprimir 
                        Try
                            Asigna_campos()

                            strFol2 = "SELECT * FROM vwVtaCdx WHERE aFol = " & PreparaStr(modClaveFol) & " ORDER BY aFecVen, aTip"
                            Cargar_Folio()

                            modDataView = davFol2

                            frmImp.ShowDialog()

                            strTipo = "R"
                            strActividad = "Reporte: Estado de Cuenta. Folio " & modClaveFol & " " & Format(decVta, "#,##0.00") & " " & strNomCli.Trim
                            Call Registra_seguridad()

                        Catch ex As Exception

                        End Try

                    Case Is = 3
                        'REPORTE FACTURACION

                        Cursor.Current = Cursors.WaitCursor

                        modRep = 4

                        '' para imprimir 
                        Try
                            Asigna_campos()

                            strFol2 = "SELECT * FROM vwVtaIns WHERE aFol = " & PreparaStr(modClaveFol)
                            Cargar_Folio()

                            ' Carga_Vista nets each line's discount into aImp and aExt and leaves
                            ' their sum in decSub; mAju is the gap between the folio's aSub2 and
                            ' that sum, e.g. decVta 300 and lines summing 255 give mAju 45.
                            Carga_Vista()
                            mAju = decVta - decSub

                            modDataView = davFol2

                            frmImp.ShowDialog()

                            strTipo = "R"
                            strActividad = "Reporte: Facturación. Folio " & modClaveFol & " " & Format(decVta, "#,##0.00") & " " & strNomCli.Trim
                            Call Registra_seguridad()

                        Catch ex As Exception

                        End Try

                        Cursor.Current = Cursors.Default

                    Case Is = 4
                        'REPORTE DE PEDIDO
                        Cursor.Current = Cursors.WaitCursor

                        modMsgFac = ""

                        modRep = 5


                        '' para imprimir 
                        Try
                            Asigna_campos()

                            strFol2 = "SELECT * FROM vwVtaIns WHERE aFol = " & PreparaStr(modClaveFol)
                            Cargar_Folio()

                            modDataView = davFol2

                            frmImp.ShowDialog()

                            strTipo = "R"
                            strActividad = "Reporte: Pedido.  Folio " & modClaveFol & " " & Format(decVta, "#,##0.00") & " " & strNomCli.Trim
                            Call Registra_seguridad()


                        Catch ex As Exception

                        End Try

                        Cursor.Current = Cursors.Default

                    Case Is = 5
                        ' REPORTE DEL FACTURADO
                        Cursor.Current = Cursors.WaitCursor

                        modRep = 6

                        '' para imprimir 
                        Try
                            Asigna_campos()

                            strFol2 = "SELECT * FROM vwFdo WHERE aFol = " & PreparaStr(modClaveFol) & " ORDER BY aFec, aFac"
                            Cargar_Folio()

                            modDataView = davFol2

                            frmImp.ShowDialog()

                            strTipo = "R"
                            strActividad = "Reporte: Facturado.  Folio " & modClaveFol & " " & Format(decVta, "#,##0.00") & " " & strNomCli.Trim
                            Call Registra_seguridad()

                        Catch ex As Exception

                        End Try

                        Cursor.Current = Cursors.Default

                    Case Is = 6
                        'REPORTE DE ESTADO DE CUENTA CON FACTURADO

                        Cursor.Current = Cursors.WaitCursor

                        modFiltros = ""

                        modFiltros = "Del " & dtpFechaIni.Value.ToShortDateString & " al " & dtpFechaFin.Value.ToShortDateString

                        modFiltros = modFiltros & "  " & cmbTip.SelectedItem

                        If lblCli.Text <> "" Then
                            modFiltros = modFiltros & "   Cli:" & lblCli.Text
                        End If

                        If lblAse.Text <> "" Then
                            modFiltros = modFiltros & "   Ase:" & lblAse.Text
                        End If

                        If lblGpo.Text <> "" Then
                            modFiltros = modFiltros & "   Gpo:" & lblGpo.Text
                        End If

                        ' chkExhTc, visible only when the form opened with mImp = 6, selects
                        ' layout 22 when checked and 27 otherwise.
                        If chkExhTc.Checked = True Then
                            modRep = 22
                        Else
                            modRep = 27
                        End If


                        '' para imprimir 
                        Try
                            Asigna_campos()
                            strFol2 = "SELECT * FROM vwVtaCdx WHERE aFol = " & PreparaStr(modClaveFol) & " ORDER BY aFecVen, aTip"
                            Cargar_Folio()

                            strI = davFol2.Count.ToString

                            ' modDataView keeps the vwVtaCdx view because the second Cargar_Folio
                            ' below replaces davFol2 with the vwFdo rows, which go to
                            ' modDataView2.
                            modDataView = davFol2

                            'ejecuta las funciones para calcular el saldo vencido del folio actual -------

                            cnnBDSum.ConnectionString = modstrcnnBDPol
                            cnnBDSum.Open()
                            ' Today as yyyyMMdd, so only charges with aFecVen up to today count as
                            ' due.
                            strFechaG = Format(Today.Date, "yyyyMMdd").ToString

                            '-- cargos ya vencidos

                            strSum = "SELECT SUM(aCar) FROM vwVtaCdx WHERE aFol = " &
                                PreparaStr(modClaveFol) &
                                " AND aFecVen <= " &
                                PreparaStr(strFechaG)

                            cmdSum = New SqlCommand(strSum, cnnBDSum)

                            Try
                                ' SUM over no matching rows returns DBNull, which cannot convert
                                ' to Decimal, so the Catch turns both an empty result and a query
                                ' error into 0.
                                decCar = cmdSum.ExecuteScalar
                            Catch exCar As Exception
                                decCar = 0.0
                            End Try

                            '-- abonos del folio

                            strSum = "SELECT SUM(aAbo) FROM vwVtaCdx WHERE aFol = " &
                                PreparaStr(modClaveFol)

                            cmdSum = New SqlCommand(strSum, cnnBDSum)

                            Try
                                decAbo = cmdSum.ExecuteScalar
                            Catch exAbo As Exception
                                decAbo = 0.0
                            End Try

                            ' Payments minus charges already due: charges due 1000 and payments
                            ' 600 give -400, so a negative value means the due charges exceed the
                            ' payments.
                            mDecSalVenc = decAbo - decCar

                            cnnBDSum.Close()
                            cnnBDSum.Dispose()

                            strFol2 = "SELECT * FROM vwFdo WHERE aFol = " & PreparaStr(modClaveFol) & " ORDER BY aFec, aFac"
                            Cargar_Folio()
                            ' Cargar_Vista fills aDls on the vwFdo rows before they are handed
                            ' over as modDataView2.
                            Cargar_Vista()
                            strI = davFol2.Count.ToString

                            ' The Try ends here; the report dialog after it is shown outside the
                            ' Try, so it opens even when a step above failed, with whatever views
                            ' were set.
                            modDataView2 = davFol2
                        Catch ex As Exception
                        End Try
                        '' para imprimir 
                        frmImp.ShowDialog()

                        strTipo = "R"
                        strActividad = "Reporte: Estado de Cuenta. Folio " & modClaveFol & " " & Format(decVta, "#,##0.00") & " " & strNomCli.Trim
                        Call Registra_seguridad()

                        Cursor.Current = Cursors.Default

                End Select

                Cursor.Current = Cursors.Default

            Case 8

                'Aquí va lo de borrar
                Cursor.Current = Cursors.WaitCursor

                ' The message defaults to No, so pressing Enter keeps the folio.
                Asignar_Registro()
                Respuesta = MessageBox.Show("Desea Borrar el folio " & strFolio & " del " &
                            datFec.ToShortDateString & "?" &
                            vbCr &
                            vbCr & "Cliente:  " & strCveCli & " " & strNomCli.Trim &
                            vbCr & "                           " & strNomCom.Trim &
                            vbCr & "Agente:    " & strCveAge & " " & strNomAge.Trim &
                            vbCr &
                            vbCr & "Importe:             " & Format(decVta, "#,##0.00") &
                            vbCr & "Descripción:      " & strDesc.Trim & "",
                           "Confirmar...",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
                ' The folio's rows are deleted from PolVta, PolIns, PolCdx and PolCms in that
                ' order, each statement on its own connection through Actualiza_datos, so a
                ' failure shows its error and the remaining deletes still run.
                If Respuesta = vbYes Then

                    'borra de polvta
                    strFol = "DELETE PolVta WHERE PolVta_Fol = " & PreparaStr(strFolio)

                    dapFol.DeleteCommand = New SqlCommand(strFol, cnnBDPol)

                    strDatos = strFol

                    Actualiza_datos()

                    'borra de polins
                    strFol = "DELETE PolIns WHERE PolIns_Fol = " & PreparaStr(strFolio)

                    dapFol.DeleteCommand = New SqlCommand(strFol, cnnBDPol)

                    strDatos = strFol

                    Actualiza_datos()

                    'borra de polcdx
                    strFol = "DELETE PolCdx WHERE PolCdx_Fol = " & PreparaStr(strFolio)

                    dapFol.DeleteCommand = New SqlCommand(strFol, cnnBDPol)

                    strDatos = strFol

                    Actualiza_datos()

                    'borra de polcms
                    strFol = "DELETE PolCms WHERE PolCms_Fol = " & PreparaStr(strFolio)

                    dapFol.DeleteCommand = New SqlCommand(strFol, cnnBDPol)

                    strDatos = strFol

                    Actualiza_datos()

                    Beep()
                    MessageBox.Show("Folio " & strFolio & " borrado.")

                    ' Reloading and refiltering drops the deleted folio from the grid and the
                    ' totals.
                    Exhibe_grid()
                    Procesa_grid()

                End If

                Cursor.Current = Cursors.Default

            Case 10

                Cursor.Current = Cursors.WaitCursor

                Exhibir_Costo()

                Cursor.Current = Cursors.Default

        End Select


    End Sub

    ''' <summary>
    ''' Converts each detail line to aDls as aImp divided by aTca: aImp 2000 with aTca 20 gives 100.
    ''' A zero rate copies aImp unchanged, and a missing or non-numeric aTca counts as 1. Table rows
    ''' are indexed by the loop counter taken from the view's count, and a row that fails is skipped
    ''' silently.
    ''' </summary>
    Private Sub Cargar_Vista()

        If davFol2.Count > 0 Then
            intMax = davFol2.Count

            Parametros_ProgressBar()

            '' para calculo de los importes 
            decSub = 0.0

            For intI = 0 To davFol2.Count - 1

                PBar1.PerformStep()


                Try

                    dr1 = dasFol2.Tables("tabFol2").Rows(intI)


                    Try
                        decImp = dr1("aImp")
                    Catch ex As Exception
                        decImp = 0.0
                    End Try

                    Try

                        decTca = dr1("aTca")

                    Catch ex As Exception
                        decTca = 1.0

                    End Try

                    If decTca = 0.0 Then

                        decSub = decImp

                    Else

                        decSub = decImp / decTca

                    End If

                    ' Writing aDls changes the loaded table, so the value is seen through davFol2
                    ' and through any report that receives it.
                    dr1("aDls") = decSub

                Catch ex As Exception

                End Try

            Next
            ' The bar shown by Parametros_ProgressBar is hidden again after the last row.
            PBar1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the fields used by the delete confirmation; each read has
    ''' its own Try, so a missing column or null value gives "", 0 or today for that field alone.
    ''' </summary>
    Private Sub Asignar_Registro()

        Try
            strFolio = davFol.Item(grdFol.CurrentRowIndex())("aFol")
        Catch ex As Exception
            strFolio = ""
        End Try
        '
        Try
            datFec = davFol.Item(grdFol.CurrentRowIndex())("aFec")
        Catch ex As Exception
            datFec = Today
        End Try
        '
        Try
            strCveCli = davFol.Item(grdFol.CurrentRowIndex())("aCli")
        Catch ex As Exception
            strCveCli = ""
        End Try
        '
        Try
            strNomCli = davFol.Item(grdFol.CurrentRowIndex())("aNomCli")
        Catch ex As Exception
            strNomCli = ""
        End Try
        '
        Try
            strNomCom = davFol.Item(grdFol.CurrentRowIndex())("aNomCom")
        Catch ex As Exception
            strNomCom = ""
        End Try
        '
        Try
            strCveAge = davFol.Item(grdFol.CurrentRowIndex())("aAge")
        Catch ex As Exception
            strCveAge = ""
        End Try
        '
        Try
            strNomAge = davFol.Item(grdFol.CurrentRowIndex())("aNomAge")
        Catch ex As Exception
            strNomAge = ""
        End Try
        '
        Try
            decVta = davFol.Item(grdFol.CurrentRowIndex())("aSub2")
        Catch ex As Exception
            decVta = 0.0
        End Try
        '
        Try
            strDesc = davFol.Item(grdFol.CurrentRowIndex())("aDes")
        Catch ex As Exception
            strDesc = ""
        End Try

    End Sub

    ''' <summary>
    ''' Runs the statement the caller left in strDatos, opening and disposing cnnBDPol around that
    ''' one command; an error is shown in a message box and not raised, so callers carry on.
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
    ''' Walks every row of the filtered view and adds, for its aFolPre, the SUM of aExtCto in
    ''' vwPreCto for group "001" up to the end date, then shows the total. Costs of 100, none and
    ''' 250 give 350, since a folio without cost rows adds 0 through the inner Catch. It queries
    ''' modstrcnnBDOpe, unlike the other queries here.
    ''' </summary>
    Private Sub Exhibir_Costo()

        If davFol.Count > 0 Then
            intMax = davFol.Count
            Parametros_ProgressBar()

            decSub = 0.0
            cnnBDSum.ConnectionString = modstrcnnBDOpe
            cnnBDSum.Open()

            For intI = 0 To davFol.Count - 1
                PBar1.PerformStep()
                ' The row is read from davFol through the grid's current index, so the grid must
                ' stay bound to davFol in the same order.
                grdFol.CurrentRowIndex = intI
                grdFol.UnSelect(grdFol.CurrentRowIndex)
                grdFol.Select(grdFol.CurrentRowIndex)

                Try
                    'Buscar el registro de DetPre
                    Try
                        strNumPre = davFol.Item(grdFol.CurrentRowIndex())("aFolPre").ToString.Trim
                    Catch ex As Exception
                        strNumPre = ""
                    End Try
                    strFechaG = Format(dtpFechaFin.Value.Date, "yyyyMMdd").ToString

                    strSum = "SELECT SUM(aExtCto) FROM vwPreCto WHERE aPre = " &
                        PreparaStr(strNumPre) & " AND aGpo = " &
                        PreparaStr("001") &
                        " AND aFec <= " &
                        PreparaStr(strFechaG)

                    cmdSum = New SqlCommand(strSum, cnnBDSum)

                    Try
                        decCar = cmdSum.ExecuteScalar
                    Catch ex As Exception
                        decCar = 0.0
                    End Try

                    decSub = decSub + decCar
                Catch ex As Exception

                End Try

                grdFol.UnSelect(grdFol.CurrentRowIndex)

            Next
            cnnBDSum.Close()
            cnnBDSum.Dispose()
            Beep()

            PBar1.Visible = False

            MessageBox.Show("   " & Format(decSub, "#,###.00").ToString, "Costo del inventario por facturar...", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Afterwards the selection returns to the first row.
            If grdFol.CurrentRowIndex <> -1 Then
                grdFol.CurrentRowIndex = 0
                grdFol.Select(0)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Fires on click and on every current-cell change so the whole current row stays highlighted.
    ''' </summary>
    Private Sub grdFol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdFol.CurrentCellChanged, grdFol.Click
        If grdFol.CurrentRowIndex <> -1 Then
            grdFol.Select(grdFol.CurrentRowIndex)
        End If

    End Sub

    Private Sub grdFol_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdFol.DoubleClick

        ' With chkSta or chkInc checked a double click toggles the status; otherwise it inserts the
        ' folio, as the grid's tooltip says.
        If grdFol.CurrentRowIndex <> -1 And (chkSta.Checked Or chkInc.Checked) Then
            ' Try para capturar la clave del folio
            Try

                modClaveFol = davFol.Item(grdFol.CurrentRowIndex())("aFol").ToString.Trim

            Catch ex As Exception
                modClaveFol = ""
            End Try

            Try
                strSta = davFol.Item(grdFol.CurrentRowIndex())("aSta").ToString.Trim
            Catch ex As Exception
                ' A missing status reads as "0", so the toggle then sets 1 or 2.
                strSta = "0"
            End Try

            ' With chkSta, a status of 0 becomes 1 and any other becomes 0. With chkInc, 0 becomes
            ' 2 and any other becomes 0.
            If chkSta.Checked = True Then
                If strSta = "0" Then
                    strSta = "1"
                Else
                    strSta = "0"
                End If

            ElseIf chkInc.Checked = True Then
                If strSta = "0" Then
                    strSta = "2"

                Else
                    strSta = "0"

                End If

            End If
            ' The new status is written with one UPDATE on PolVta, then the grid is reloaded and
            ' refiltered.
            Try
                cnnBDPol2.ConnectionString = modstrcnnBDPol
                cnnBDPol2.Open()

                strFol2 = "UPDATE PolVta SET PolVta_Sta = " & PreparaStr(strSta) & " WHERE PolVta_Fol = " & PreparaStr(modClaveFol)

                cmdDatos = New SqlCommand(strFol2, cnnBDPol2)

                cmdDatos.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cmdDatos.Dispose()
                cnnBDPol2.Close()
                cnnBDPol2.Dispose()

            End Try
            MessageBox.Show("Folio " & modClaveFol & " actualizado.", "Status...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Stored before the reload for Exhibe_grid to select.
            intCRI = grdFol.CurrentRowIndex

            Exhibe_grid()

            Procesa_grid()
        Else
            ' With neither box checked, a double click picks the row into modClaveFol and closes
            ' the form, as button 4 does.
            Try
                Asigna_campos()
                Me.Close()
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Changing the status combo refilters the loaded rows only; nothing is queried again.
    ''' </summary>
    Private Sub cmbTip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTip.SelectedIndexChanged
        If bLoad = False Then

            Procesa_grid()

        End If
    End Sub

    Private Sub Inactivar_campos()

        '' para inactivar los campos
        grdFol.Enabled = False
        tbaPrincipal.Buttons(2).Enabled = False
        tbaPrincipal.Buttons(4).Enabled = False


    End Sub

    ''' <summary>
    ''' Sets modClaveFol, strNomCli and decVta from the current grid row for the reports and for
    ''' closing with a pick. The aFol and aNomCli reads are not guarded, so with no current row they
    ''' throw and the caller's Catch ends its step; only aSub2 falls back to 0.
    ''' </summary>
    Private Sub Asigna_campos()

        ' para capturar la clave del folio
        modClaveFol = davFol.Item(grdFol.CurrentRowIndex())("aFol").ToString.Trim

        '' para capturar el nombre del cliente
        strNomCli = davFol.Item(grdFol.CurrentRowIndex())("aNomCli").ToString.Trim
        '--
        Try
            decVta = davFol.Item(grdFol.CurrentRowIndex())("aSub2")
        Catch ex As Exception
            decVta = 0.0
        End Try

        '' para capturar el nombre del cliente
        strNomCli = davFol.Item(grdFol.CurrentRowIndex())("aNomCli").ToString.Trim

    End Sub

    ''' <summary>
    ''' Resets status to index 0, clears client, agent and group, sets the date range to the full
    ''' span of PolVta, then reloads and refilters. Outside Load, changing the combo and the date
    ''' pickers raises their change handlers, which also run Procesa_grid before the reload here.
    ''' </summary>
    Private Sub Inicializar_filtros()

        cmbTip.SelectedIndex = 0

        lblCli.Text = ""
        lblAse.Text = ""
        lblGpo.Text = ""

        Limite_Fechas()

        Exhibe_grid()
        Procesa_grid()

    End Sub

    ''' <summary>
    ''' Applies the filter to the already loaded davFol, rebinds it and recomputes totals without
    ''' querying the database, so Exhibe_grid must have loaded davFol first.
    ''' </summary>
    Private Sub Procesa_grid()

        Ejecuta_Proceso()
        grdFol.DataSource = davFol

        Calcular_Totales()

        If grdFol.CurrentRowIndex <> -1 Then
            grdFol.Select(0)

        End If


    End Sub

    ''' <summary>
    ''' Sums aSub1, aVtaDls, aDsc and aCms over the rows that pass the filter, stepping the grid's
    ''' current row to each; a null or missing value is skipped for that column only. Discount
    ''' percent is aDsc over aSub1 and commission percent aCms over aVtaDls: 150 over 1000 shows
    ''' 15.0% and 60 over 800 shows 7.5%. A zero Decimal divisor throws and the label is left blank.
    ''' </summary>
    Private Sub Calcular_Totales()
        'APARTIR DE AQUI CALCULO DE LA VENTA TOTAL

        decVtaNeta = 0.0
        decVtaTot = 0.0
        decCms = 0.0
        DecDsc = 0.0

        For intI = 0 To davFol.Count - 1
            grdFol.CurrentRowIndex = intI
            grdFol.UnSelect(grdFol.CurrentRowIndex)
            Try
                decVtaTot = decVtaTot + davFol.Item(grdFol.CurrentRowIndex())("aSub1")
            Catch ex As Exception
            End Try
            Try
                decVtaNeta = decVtaNeta + davFol.Item(grdFol.CurrentRowIndex())("aVtaDls")
            Catch ex As Exception
            End Try

            Try

                DecDsc = DecDsc + davFol.Item(grdFol.CurrentRowIndex())("aDsc")
            Catch ex As Exception
            End Try
            Try
                decCms = decCms + davFol.Item(grdFol.CurrentRowIndex())("aCms")
            Catch ex As Exception

            End Try

        Next

        lblReg.Text = davFol.Count.ToString

        lblVtaNet.Text = Format(decVtaNeta, "#,##0.00").ToString
        lblDsc.Text = Format(DecDsc, "#,##0.00").ToString
        lblCms.Text = Format(decCms, "#,##0.00").ToString

        Try
            lblPorcDsc.Text = Format(DecDsc / decVtaTot, "##0.0%").ToString
        Catch ex As Exception
            lblPorcDsc.Text = ""
        End Try


        Try
            lblPorcCms.Text = Format(decCms / decVtaNeta, "##0.0%").ToString
        Catch ex As Exception
            lblPorcCms.Text = ""
        End Try

        If grdFol.CurrentRowIndex <> -1 Then
            grdFol.CurrentRowIndex = 0
            grdFol.Select(0)
        End If
    End Sub

    ''' <summary>
    ''' Builds a DataView RowFilter, not SQL. The date clause is always present, so each optional
    ''' clause is joined with AND, and the status clause is left out for index 3. For client C01 and
    ''' status index 1 the filter reads (aFecDoc &gt;= 'start' AND aFecDoc &lt;= 'end') AND (aCli =
    ''' 'C01') AND (aSta = '1').
    ''' </summary>
    Private Sub Ejecuta_Proceso()
        '' para filtrar el contenido del grid
        '' filtrar tipo de folio 
        '0=pendiente
        '1=facturado
        '2=incobrable
        '3=todos


        strFilTip = "(aSta = " & PreparaStr((cmbTip.SelectedIndex).ToString) & ")"
        strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd")
        strFecha2 = Format(dtpFechaFin.Value.Date, "yyyyMMdd")
        strFilFecha = "(aFecDoc >= " & PreparaStr(dtpFechaIni.Value.ToShortDateString) & " AND aFecDoc <= " & PreparaStr(dtpFechaFin.Value.ToShortDateString) & ")"

        ' These clauses are built even for empty labels, where PreparaStr yields NULL, but are
        ' added below only when the label is not empty.
        strFilCli = "(aCli = " & PreparaStr(lblCli.Text) & ")"
        strFilAse = "(aAge = " & PreparaStr(lblAse.Text) & ")"
        strFilGpo = "(aGpo = " & PreparaStr(lblGpo.Text) & ")"


        strFiltro = ""
        '
        strFiltro = strFilFecha
        '
        If lblCli.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilCli
            Else
                strFiltro = strFiltro & " AND " & strFilCli
            End If
        End If
        '
        If lblAse.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilAse
            Else
                strFiltro = strFiltro & " AND " & strFilAse
            End If
        End If
        '
        If lblGpo.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilGpo
            Else
                strFiltro = strFiltro & " AND " & strFilGpo
            End If
        End If
        '
        If cmbTip.SelectedIndex <> 3 Then
            If strFiltro = "" Then
                strFiltro = strFilTip
            Else
                strFiltro = strFiltro & " AND " & strFilTip
            End If
        End If

        davFol.RowFilter = strFiltro
        modStrFiltro = strFiltro

        davFol.RowFilter = strFiltro
        modStrFiltro = strFiltro


    End Sub

    ''' <summary>
    ''' Prices each detail line net of its own aPdsc and rewrites aImp and aExt in the loaded table:
    ''' aImp 100 with aPdsc 15 becomes 85.00, and with aCan 3 aExt becomes 255.00. decSub ends as
    ''' the sum of aExt, each line rounded to two places first, and a missing value counts as 0.
    ''' Since aImp is overwritten, a second run on the same table would discount again; report 3
    ''' calls it once right after Cargar_Folio.
    ''' </summary>
    Private Sub Carga_Vista()

        If davFol2.Count > 0 Then

            '' para calculo de los importes 
            decSub = 0.0

            For intI = 0 To davFol2.Count - 1

                Try
                    dr1 = dasFol2.Tables("tabFol2").Rows(intI)

                    Try
                        decPdsc = dr1("aPdsc")
                    Catch ex As Exception
                        decPdsc = 0.0
                    End Try

                    Try

                        decCan = (dr1("aCan"))
                    Catch ex As Exception
                        decCan = 0.0

                    End Try
                    Try

                        decImp = dr1("aImp")
                    Catch ex As Exception
                        decImp = 0.0
                    End Try

                    decImp = Math.Round(decImp * (1 - (decPdsc / 100)), 2)

                    dr1("aImp") = decImp


                    '' para la partida extendida 
                    decExt = Math.Round(decCan * decImp, 2)

                    dr1("aExt") = decExt

                    '' para los importes subtotales 
                    decSub = decSub + decExt

                Catch ex As Exception

                End Try

            Next
        End If
    End Sub

    ''' <summary>
    ''' Queries vwVta into a new dasFol, rebinds the grid to its default view and runs
    ''' Calcular_Totales on the unfiltered rows; callers follow with Procesa_grid, which applies the
    ''' filter and recomputes. When mZon is "1" only rows whose aZon equals one of mZon1 to mZon8
    ''' are loaded, and an empty zone value becomes NULL through PreparaStr.
    ''' </summary>
    Private Sub Exhibe_grid()
        '' para cargar el resultado de la consulta
        Try

            dasFol.Clear()

            cnnBDOpe.ConnectionString = modstrcnnBDPol

            cnnBDOpe.Open()

            If mZon = "1" Then
                strFol = "SELECT * FROM vwVta WHERE aZon = " & PreparaStr(mZon1) &
                    " OR aZon = " & PreparaStr(mZon2) &
                    " OR aZon = " & PreparaStr(mZon3) &
                    " OR aZon = " & PreparaStr(mZon4) &
                    " OR aZon = " & PreparaStr(mZon5) &
                    " OR aZon = " & PreparaStr(mZon6) &
                    " OR aZon = " & PreparaStr(mZon7) &
                    " OR aZon = " & PreparaStr(mZon8)
            Else
                strFol = "SELECT * FROM vwVta "
            End If

            dapFol.SelectCommand = New SqlCommand(strFol, cnnBDOpe)

            dasFol = New DataSet
            dapFol.Fill(dasFol, "tabFol")


            datFol = dasFol.Tables("tabFol")

            If dasFol IsNot Nothing Then

                davFol = New DataView
                davFol = dasFol.Tables("tabFol").DefaultView

                grdFol.DataSource = davFol
                ' The remembered index intCRI is selected again when the new view has a current
                ' row.
                If grdFol.CurrentRowIndex <> -1 Then

                    grdFol.CurrentRowIndex = intCRI
                    grdFol.Select(intCRI)

                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapFol.Dispose()
            dasFol.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try

        Calcular_Totales()

    End Sub

    ''' <summary>
    ''' Callers set strFol2 first. The results replace dasFol2 and davFol2, and on an error davFol2
    ''' is left as an empty view.
    ''' </summary>
    Private Sub Cargar_Folio()

        ' se cargan los datos de las facturas de venta 
        Try
            cnnBDFol2.ConnectionString = modstrcnnBDPol
            cnnBDFol2.Open()

            dapFol2.SelectCommand = New SqlCommand(strFol2, cnnBDFol2)

            dasFol2 = New DataSet
            ' Each call builds a fresh DataSet, so columns written by Carga_Vista or Cargar_Vista
            ' on an earlier load are gone.
            dapFol2.Fill(dasFol2, "tabFol2")


            datFol2 = dasFol2.Tables("tabFol2")

            If dasFol2 IsNot Nothing Then

                davFol2 = New DataView
                davFol2 = dasFol2.Tables("tabFol2").DefaultView
            End If
        Catch ex As Exception
            davFol2 = New DataView
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapFol2.Dispose()
            dasFol2.Dispose()
            cnnBDFol2.Close()
            cnnBDFol2.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Turns a value into a quoted literal used in both SQL text and RowFilter expressions: single
    ''' quotes are doubled and the result trimmed, so " AB'C " becomes 'AB''C'. Blank or all-space
    ''' input gives the bare word NULL.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String

        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" & strValor.Trim & "'"
        End If

    End Function

    ''' <summary>
    ''' chkSta and chkInc exclude each other: checking one clears the other, and the tooltip tells
    ''' which double-click action is active.
    ''' </summary>
    Private Sub chkSta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSta.CheckedChanged
        If chkSta.Checked = True Then
            chkInc.Checked = False
            ToolTip1.SetToolTip(grdFol, "Doble click en registro para modificar status de facturado." &
             Chr(13) & "Click en columna para ordenar")
        Else
            ToolTip1.SetToolTip(grdFol, "Doble click en registro para insertar" &
             Chr(13) & "Click en columna para ordenar")
        End If
    End Sub

    ''' <summary>
    ''' Same as chkSta_CheckedChanged, for the status that the double click sets to 2.
    ''' </summary>
    Private Sub chkInc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInc.CheckedChanged
        If chkInc.Checked = True Then
            chkSta.Checked = False
            ToolTip1.SetToolTip(grdFol, "Doble click en registro para modificar status de incobrable." &
             Chr(13) & "Click en columna para ordenar")
        Else
            ToolTip1.SetToolTip(grdFol, "Doble click en registro para insertar" &
             Chr(13) & "Click en columna para ordenar")
        End If
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdFol, "Doble click en registro para insertar" &
             Chr(13) & "Click en columna para ordenar")

    End Sub

    ''' <summary>
    ''' Bounds both pickers by the earliest and latest PolVta_FecVta and sets them to that full
    ''' range. An empty table returns DBNull, which fails the Date conversion, so both limits fall
    ''' back to today; any other error is swallowed by the outer empty Catch.
    ''' </summary>
    Private Sub Limite_Fechas()

        'obtiene la fecha de venta minima y maxima para limitar los rangos de fechas

        Try

            cnnBDPolFec.ConnectionString = modstrcnnBDPol
            cnnBDPolFec.Open()


            strFec = "SELECT MIN(PolVta_FecVta) FROM PolVta"

            cmdFec = New SqlCommand(strFec, cnnBDPolFec)

            Try

                datFecha1 = cmdFec.ExecuteScalar

            Catch exFec As Exception

                datFecha1 = Today

            End Try

            strFec = "SELECT MAX(PolVta_FecVta) FROM PolVta"

            cmdFec = New SqlCommand(strFec, cnnBDPolFec)

            Try

                datFecha2 = cmdFec.ExecuteScalar

            Catch exFec2 As Exception

                datFecha2 = Today

            End Try

            ' Setting Text changes each picker's value, which runs Procesa_grid through
            ' ValueChanged whenever bLoad is False.
            dtpFechaIni.MinDate = datFecha1
            dtpFechaIni.MaxDate = datFecha2

            dtpFechaFin.MinDate = datFecha1
            dtpFechaFin.MaxDate = datFecha2
            dtpFechaIni.Text = datFecha1.ToShortDateString
            dtpFechaFin.Text = datFecha2.ToShortDateString


        Catch Ex As Exception

        Finally

            cnnBDPolFec.Close()
            cnnBDPolFec.Dispose()

        End Try

    End Sub

    Private Sub dtpFechaIni_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        If bLoad = False Then

            Procesa_grid()

        End If
    End Sub

    Private Sub dtpFechaFin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If bLoad = False Then

            Procesa_grid()

        End If
    End Sub

    ''' <summary>
    ''' The lookup dialog leaves its choice in modClaveCli; an empty value keeps the current client
    ''' filter and only moves focus, otherwise the key becomes the filter and the grid is
    ''' refiltered.
    ''' </summary>
    Private Sub ConsultarClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarClientesToolStripMenuItem.Click

        frmConCli.ShowDialog()
        If modClaveCli = "" Then
            lblCli.Focus()
        Else
            lblCli.Text = modClaveCli
            Procesa_grid()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with modClaveAse and lblAse.
    ''' </summary>
    Private Sub ConsultarAgentesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarAgentesToolStripMenuItem.Click

        frmConAse.ShowDialog()
        If modClaveAse = "" Then
            lblAse.Focus()
        Else
            lblAse.Text = modClaveAse
            Procesa_grid()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with modClaveGpo and lblGpo.
    ''' </summary>
    Private Sub ConsultarGruposToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarGruposToolStripMenuItem.Click

        frmConGpo.ShowDialog()

        If modClaveGpo = "" Then
            lblGpo.Focus()
        Else
            lblGpo.Text = modClaveGpo
            Procesa_grid()
        End If

    End Sub

    ''' <summary>
    ''' Sizes the bar so one PerformStep per row reaches intMax, which the caller sets to the row
    ''' count first.
    ''' </summary>
    Private Sub Parametros_ProgressBar()

        PBar1.Visible = True
        '' para los parámetros del progressbar
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1

    End Sub

End Class
