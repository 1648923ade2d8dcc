''' <summary>
''' Shows one Crystal report on this form's CrystalReportViewer1, chosen by the shared value modRep
''' when the form loads. Load calls ExhibeReporte. For most reports it copies the shared DataView
''' modDataView into a new DataTable, and for reports with a subreport it copies modDataView2 as
''' well. It hands the table to the chosen report, fills parameters from other shared values such as
''' modNombreEmpresa, and binds the report to the viewer at zoom level 1. Some cases print directly
''' and close the form, and one case also exports a PDF. The caller must set modRep, the data views
''' and the parameter values before opening the form. Four reports then call ConfiguraReporte to
''' hide the viewer's tab strip and status bar.
''' </summary>
Public Class frmVen_ImpReportes

    ''' <summary>
    ''' The designer setup runs first, so CrystalReportViewer1 exists before Load binds a report to
    ''' it. In VB the field initializers below, including every report object, run right after
    ''' MyBase.New and before InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Each field here creates its report object when the form is constructed, so all of these
    ''' classes are instantiated on every opening even though ExhibeReporte uses only one. Cases 21,
    ''' 29, 32, 34, 35, 36, 37 and 38 instead create their report as a local inside the case, so
    ''' those are built only when chosen.
    ''' </summary>
    Dim cyrReporte1 As New cyrEstadoCuenta
    Dim cyrReporte2 As New cyrFolio
    Dim cyrReporte3 As New cyrVta
    Dim cyrReporte4 As New cyrFacturar
    Dim cyrReporte5 As New cyrPedido
    Dim cyrReporte6 As New cyrFacturado
    Dim cyrReporte7 As New cyrEstadoCuenta2
    Dim cyrReporte8 As New CyrPagos
    Dim cyrReporte9 As New cyrAsesores
    Dim cyrReporte10 As New cyrClientes
    Dim cyrReporte11 As New cyrClientes2
    Dim cyrReporte12 As New cyrAgr
    Dim cyrReporte13 As New cyrAgr2
    Dim cyrReporte14 As New cyrAgr3
    Dim cyrReporte15 As New cyrGrupos
    Dim cyrReporte16 As New cyrSelecciones
    Dim cyrReporte17 As New cyrZonas
    Dim cyrReporte18 As New cyrInsumos
    Dim cyrReporte19 As New cyrInsumosSolPre
    Dim cyrReporte20 As New cyrPagosConv
    Dim cyrReporte22 As New cyrEstadoCuenta3
    Dim cyrReporte23 As New cyrVtaGpoAno
    Dim cyrReporte24 As New cyrVtaTotAnu
    Dim cyrReporte25 As New cyrGrafVtas
    Dim cyrReporte26 As New cyrGrafVtasGpo
    Dim cyrReporte27 As New cyrEstadoCuenta3s
    Dim cyrReporte28 As New cyrFolio2
    Dim cyrReporte30 As New cyrGrafVtas2
    Dim cyrReporte31 As New cyrGrafVtaGpo2
    Dim cyrReporte33 As New cyrInsumosSolPre2
    Dim cyrReporte39 As New cyrCotizaciones
    Dim cyrReporte40 As New cyrInsumos2
    Dim cyrReporte90 As New cyrRepSeguridad
    Dim cyrReporte91 As New cyrRepUsuarios
    ''' <summary>
    ''' davCdx is the input that Convierte_DataView_en_Tabla reads. Each case assigns modDataView to
    ''' it just before calling the helper, so the empty DataView created here is replaced before any
    ''' read.
    ''' </summary>
    Dim davCdx As DataView = New DataView
    ''' <summary>
    ''' davCdx2 plays the same role for Convierte_DataView_en_Tabla2. It is set from modDataView2
    ''' only in cases 22 and 27, which feed a subreport.
    ''' </summary>
    Dim davCdx2 As DataView = New DataView
    ''' <summary>
    ''' Each conversion or ToTable call replaces datTabla rather than refilling it, so every report
    ''' gets a table built during this call. The empty table created here is never handed to a
    ''' report as it stands.
    ''' </summary>
    Dim datTabla As DataTable = New DataTable
    ''' <summary>
    ''' datTabla2 receives the subreport rows for cases 22 and 27 and is rebuilt the same way as
    ''' datTabla.
    ''' </summary>
    Dim datTabla2 As DataTable = New DataTable
    Dim datTabla3 As DataTable = New DataTable
    ''' <summary>
    ''' Both conversion helpers share this form-level loop counter. It carries nothing between
    ''' calls, because each loop starts it again at zero.
    ''' </summary>
    Dim intI As Integer
    Dim strMon As String
    Dim strEdoCta As String
    Dim strPF As String
    Dim strFactura As String
    ''' <summary>
    ''' Case 36 stores here the full PDF path it builds from the drive of the current directory and
    ''' mFol, then exports the quotation to that path.
    ''' </summary>
    Dim strReporte As String
    Dim strDirSie As String = "\Altamar Software"
    Dim strDirCxc As String = "\Cuentas Por Cobrar\Reps"
    Dim strDirFac As String = "\Facturación\Reps"
    ''' <summary>
    ''' The whole report setup runs synchronously on the UI thread during Load, before the form is
    ''' first shown, so the viewer already has its source, or the report has been printed, by the
    ''' time anything appears.
    ''' </summary>
    Private Sub frmVen_ImpReportes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' leer programfiles desde variable de sistema
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        ' The wait cursor covers the copy of the data view and the report binding, which grow with
        ' the number of rows in the view. ExhibeReporte also sets and restores the cursor itself.
        Cursor.Current = Cursors.WaitCursor
        ExhibeReporte()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub frmVen_ImpReportes_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim intEstado As Integer = modRep
    End Sub
    ''' <summary>
    ''' Picks the report by modRep, and in nearly every case follows the same order: point davCdx at
    ''' modDataView, copy it into datTabla, call SetDataSource, set the parameters, assign the
    ''' report to the viewer and call Zoom(1). Each case has its own Try. A failure shows a message
    ''' box, and the viewer gets no new source unless the failure came after the assignment. Control
    ''' then continues to the cursor reset at the end of the method.
    ''' </summary>
    Private Sub ExhibeReporte()
        Cursor.Current = Cursors.WaitCursor
        ' The handled values are 1 to 40, 90 and 91. Any other modRep matches no Case, so the form
        ' opens with an empty viewer and no message.
        Select Case modRep
            Case 1 'Reporte de Estados de Cuenta
                Try
                    'cyrReporte6  'Como no hay esta variantes; declaracion, configuracion y exhibicion las efectuaremos aqui
                    davCdx = modDataView
                    ' The helper copies only the rows the view exposes, in the view's sort order,
                    ' into a new table with the same columns. Any RowFilter or Sort the caller put
                    ' on modDataView therefore shapes the report, and the report holds the copy
                    ' rather than the caller's own table.
                    Convierte_DataView_en_Tabla()
                    ' Every report object is cast to ReportDocument before its data source and
                    ' parameters are set. Each report class must therefore derive from
                    ' ReportDocument, or the cast fails into the Catch below.
                    CType(cyrReporte1, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    ' The parameter name must match one defined in the report design. A name the
                    ' report lacks raises an error, which the Catch below turns into a message
                    ' box.
                    CType(cyrReporte1, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' Routing for case 1. When mImpReg is "1", character 1 of mVecPol picks screen
                    ' or no screen. On the screen path the report is shown whatever character 3
                    ' holds. On the no-screen path it is printed and the form closed only if
                    ' character 3 is "1". Any other mImpReg shows the report on screen. So "1x1"
                    ' and "1x0" show it, "0x1" prints it, and "0x0" leaves the viewer empty with no
                    ' message.
                    If mImpReg = "1" Then ' Imprimir a archivo
                        If Mid(mVecPol, 1, 1) = "1" Then 'Desea exhibir en pantalla
                            ' Archive, Exhiba reporte en pantalla
                            If Mid(mVecPol, 3, 1) <> "1" Then 'desea archivar
                                Me.CrystalReportViewer1.ReportSource = cyrReporte1
                                Me.CrystalReportViewer1.Zoom(1)
                            Else
                                Me.CrystalReportViewer1.ReportSource = cyrReporte1
                                Me.CrystalReportViewer1.Zoom(1)
                            End If
                        Else 'No desea exhibirlo en pantalla
                            'Imprime la poliza
                            If Mid(mVecPol, 3, 1) = "1" Then 'desea imprimir directo
                                ' PrintToPrinter(1, False, 0, 0) sends one uncollated copy to the
                                ' printer set in the report's print options. Start and end page 0
                                ' give no page range, so every page prints. The form is then
                                ' closed because nothing is left to show.
                                CType(cyrReporte1, CrystalDecisions.CrystalReports.Engine.ReportDocument).PrintToPrinter(1, False, 0, 0)
                                Me.Close()
                                'Archive, No exhiba reporte en pantalla y no imprima
                            Else
                            End If
                        End If
                    Else  'Desea imprimir directo
                        Me.CrystalReportViewer1.ReportSource = cyrReporte1
                        Me.CrystalReportViewer1.Zoom(1)
                    End If
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            ' The folios report always goes to the viewer and never to the printer. Besides the
            ' company name, it receives the Filtros text from modFiltros.
            Case 2 'Reporte de Folios de Estados de Cuenta
                Try
                    'cyrReporte6  'Como no hay esta variantes; declaracion, configuracion y exhibicion las efectuaremos aqui
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte2, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte2, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CType(cyrReporte2, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Filtros", modFiltros)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte2
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 3 'Reporte de Remesas Sin Factura
                Try
                    ' PONEMOS AQUI LA DECALRACION DEL REPORTE POIR LO DE LAS OPICIONES DE PANTALLA E IMRESORA
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte3, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte3, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' Cases 3, 4 and 5 use a two-level form of the case 1 routing that never
                    ' checks the third character of mVecPol. When mImpReg is "1", a first mVecPol
                    ' character of "1" shows the report, and anything else prints it and closes
                    ' the form. So "1" or "10" shows it and "0" prints it. An empty mVecPol also
                    ' prints, because Mid returns an empty string, which is not "1". An mImpReg
                    ' other than "1" always shows the report.
                    If mImpReg = "1" Then ' Imprimir a archivo
                        If Mid(mVecPol, 1, 1) = "1" Then 'Desea exhibir en pantalla
                            ' Archive, Exhiba reporte en pantalla
                            Me.CrystalReportViewer1.ReportSource = cyrReporte3
                            Me.CrystalReportViewer1.Zoom(1)
                        Else 'No desea exhibirlo en pantalla
                            CType(cyrReporte3, CrystalDecisions.CrystalReports.Engine.ReportDocument).PrintToPrinter(1, False, 0, 0)
                            ' The form is closed right after printing, so it does not stay open
                            ' with a viewer that was never given a source.
                            Me.Close()
                            'Archive, No exhiba reporte en pantalla y no imprima
                        End If
                    Else  'Desea imprimir directo
                        Me.CrystalReportViewer1.ReportSource = cyrReporte3
                        Me.CrystalReportViewer1.Zoom(1)
                    End If
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 4 'Reporte de Facturas a Clientes
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte4, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte4, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' Ajuste is filled from mAju, a value that only this report receives.
                    CType(cyrReporte4, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Ajuste", mAju)
                    If mImpReg = "1" Then ' Imprimir a archivo
                        If Mid(mVecPol, 1, 1) = "1" Then 'Desea exhibir en pantalla
                            ' Archive, Exhiba reporte en pantalla
                            Me.CrystalReportViewer1.ReportSource = cyrReporte4
                            Me.CrystalReportViewer1.Zoom(1)
                        Else 'No desea exhibirlo en pantalla
                            CType(cyrReporte4, CrystalDecisions.CrystalReports.Engine.ReportDocument).PrintToPrinter(1, False, 0, 0)
                            Me.Close()
                            'Archive, No exhiba reporte en pantalla y no imprima
                        End If
                    Else  'Desea imprimir directo
                        Me.CrystalReportViewer1.ReportSource = cyrReporte4
                        Me.CrystalReportViewer1.Zoom(1)
                    End If
                Catch OperationCanceledException As Exception
                    ' This Catch shows the exception's own Message text rather than the Err number
                    ' and description. Cases 12, 16, 17, 18, 23, 24, 25, 26, 30, 31, 37 and 40 do
                    ' the same, and the other cases use the Err form.
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 5 'Re Impresion de Nota para Pedido
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte5, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte5, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' MsgFac passes modMsgFac into the note reprint alongside the company name.
                    CType(cyrReporte5, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("MsgFac", modMsgFac)
                    If mImpReg = "1" Then ' Imprimir a archivo
                        If Mid(mVecPol, 1, 1) = "1" Then 'Desea exhibir en pantalla
                            ' Archive, Exhiba reporte en pantalla
                            Me.CrystalReportViewer1.ReportSource = cyrReporte5
                            Me.CrystalReportViewer1.Zoom(1)
                        Else 'No desea exhibirlo en pantalla
                            CType(cyrReporte5, CrystalDecisions.CrystalReports.Engine.ReportDocument).PrintToPrinter(1, False, 0, 0)
                            Me.Close()
                            'Archive, No exhiba reporte en pantalla y no imprima
                        End If
                    Else  'Desea imprimir directo
                        Me.CrystalReportViewer1.ReportSource = cyrReporte5
                        Me.CrystalReportViewer1.Zoom(1)
                    End If
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 6 'Reporte de Ventas Facturadas
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    ' Only cases 1, 3, 4 and 5 read mImpReg and mVecPol. This case and every later
                    ' one always bind to the viewer and never print directly.
                    CType(cyrReporte6, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte6, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte6
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 7 'Reporte de Estados de Cuenta x Fecha (con dos Fechas de Corte)
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte7, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte7, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte7
                    ' Cases 7, 25 and 30 call Refresh on the viewer between binding and zooming.
                    ' All other cases zoom straight after binding.
                    Me.CrystalReportViewer1.Refresh()
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 8 'Reporte de Pagos 02/05/2013
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte8, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte8, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte8
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 9 'Reporte de Asesores
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte9, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte9, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte9
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 10 'Reporte de Clientes X Zona
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte10, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte10, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' Titulo takes modFiltro. This shared value is separate from the modFiltros
                    ' passed elsewhere as Filtros or Grupo, and only cases 10 and 11 read it.
                    CType(cyrReporte10, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Titulo", modFiltro)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte10
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 11 'Reporte de Clientes X Asesor
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte11, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte11, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CType(cyrReporte11, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Titulo", modFiltro)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte11
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 12 'Reporte de Agr
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte12, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte12, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte12
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 13 'Reporte de Agr2
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte13, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte13, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' Cases 2, 13, 28, 34 and 39 pass modFiltros as Filtros, so the caller must
                    ' set it before opening the form for any of them.
                    CType(cyrReporte13, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Filtros", modFiltros)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte13
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 14 'Reporte de Agr3
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte14, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte14, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte14
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 15 'Reporte de Grupos
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte15, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte15, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte15
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 16 'Reporte de Selecciones
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte16, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte16, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte16
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 17 'Reporte de Zonas
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte17, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte17, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte17
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 18 'Reporte de Insumos
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte18, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte18, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' Tipo, Grupo and NombreGrupo come from modTip2, modGrupo and modNombreGrupo.
                    ' Cases 19, 33 and 40 pass the same three values to their own report classes.
                    CType(cyrReporte18, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Tipo", modTip2)
                    CType(cyrReporte18, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Grupo", modGrupo)
                    CType(cyrReporte18, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreGrupo", modNombreGrupo)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte18
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 19 'Reporte de Insumos Solo Precios
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte19, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte19, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CType(cyrReporte19, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Tipo", modTip2)
                    CType(cyrReporte19, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Grupo", modGrupo)
                    CType(cyrReporte19, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreGrupo", modNombreGrupo)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte19
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 20 'Reporte de Pagos(Convenios) 
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte20, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte20, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte20
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 21 'Reporte de Comisiones
                ' mTip is matched as the text "0" or "1". Any other value, including an empty
                ' string, matches neither branch, so no commission report is built and the viewer
                ' stays empty without a message. Cases 29, 32, 34 and 35 select on mTip the same
                ' way.
                Select Case mTip
                    Case "0"
                        Try
                            ' The report object is local to this branch, so it exists only when
                            ' this variant is chosen. After assignment the viewer keeps a
                            ' reference to it, so it outlives the method.
                            Dim cyrReporte21 As New cyrComision
                            davCdx = modDataView
                            Convierte_DataView_en_Tabla()
                            CType(cyrReporte21, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                            CType(cyrReporte21, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CType(cyrReporte21, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Titulo", modTit)
                            Me.CrystalReportViewer1.ReportSource = cyrReporte21
                            Me.CrystalReportViewer1.Zoom(1)
                        Catch OperationCanceledException As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case "1" 'Comisiones de Televentas
                        Try
                            Dim cyrReporte21T As New cyrComisionTm
                            davCdx = modDataView
                            Convierte_DataView_en_Tabla()
                            CType(cyrReporte21T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                            CType(cyrReporte21T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CType(cyrReporte21T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Titulo", modTit)
                            Me.CrystalReportViewer1.ReportSource = cyrReporte21T
                            Me.CrystalReportViewer1.Zoom(1)
                        Catch OperationCanceledException As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select

            Case 22 'Reporte de Estado de Cuenta3
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte22, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    ' Cases 22 and 27 feed two tables. The main report takes the rows of
                    ' modDataView, and the subreport named "Facturado" takes the rows of
                    ' modDataView2. The caller must set both views before opening the form.
                    davCdx2 = modDataView2
                    Convierte_DataView_en_Tabla2()
                    ' The subreport gets its rows through the main report's Subreports collection,
                    ' looked up by name. The report design must contain a subreport called exactly
                    ' "Facturado", or the call fails into the Catch below.
                    CType(cyrReporte22, CrystalDecisions.CrystalReports.Engine.ReportDocument).Subreports.Item("Facturado").SetDataSource(datTabla2)
                    CType(cyrReporte22, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte22
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 23 'Reporte de Vtas Grupo por Ano
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte23, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte23, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte23
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 24 'Reporte de Total de Vtas por Ano
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte24, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte24, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte24
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 25 'Reporte de Grafica de Vtas
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte25, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte25, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte25
                    Me.CrystalReportViewer1.Refresh()
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                ' ConfiguraReporte sits after the Try, so it runs even when binding failed. Cases
                ' 25, 26, 30 and 31 are the only callers.
                ConfiguraReporte() 'Configura pantalla para que aparezca solo el reporte
            Case 26 'Reporte de Grafica de Vtas Grupo
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte26, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte26, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' Here the Grupo parameter takes modFiltros, the same shared value that other
                    ' cases pass as Filtros.
                    CType(cyrReporte26, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Grupo", modFiltros)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte26
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                ConfiguraReporte() 'Configura pantalla para que aparezca solo el reporte
            Case 27 'Reporte de Estados de Cuenta3s
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte27, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    davCdx2 = modDataView2
                    Convierte_DataView_en_Tabla2()
                    ' Case 27 repeats case 22 step for step with its own report class, so a change
                    ' to the subreport name or to the second view has to be made in both cases.
                    CType(cyrReporte27, CrystalDecisions.CrystalReports.Engine.ReportDocument).Subreports.Item("Facturado").SetDataSource(datTabla2)
                    CType(cyrReporte27, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte27
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 28 'Reporte de Folios de Estados de Cuenta 2
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte28, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte28, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CType(cyrReporte28, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Filtros", modFiltros)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte28
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 29 'Reporte de Comisiones2
                ' Cases 21, 29 and 32 share one shape. mTip "0" or "1" picks between two report
                ' classes, and both take NombreEmpresa and Titulo from modTit.
                Select Case mTip
                    Case "0" 'Match# 1
                        Try
                            Dim cyrReporte29 As New cyrComisiones2
                            davCdx = modDataView
                            Convierte_DataView_en_Tabla()
                            CType(cyrReporte29, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                            CType(cyrReporte29, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CType(cyrReporte29, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Titulo", modTit)
                            Me.CrystalReportViewer1.ReportSource = cyrReporte29
                            Me.CrystalReportViewer1.Zoom(1)
                        Catch OperationCanceledException As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case "1" 'Comisiones de Televentas(Match# 1)
                        Try
                            Dim cyrReporte29T As New cyrComision2Tm
                            davCdx = modDataView
                            Convierte_DataView_en_Tabla()
                            CType(cyrReporte29T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                            CType(cyrReporte29T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CType(cyrReporte29T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Titulo", modTit)
                            Me.CrystalReportViewer1.ReportSource = cyrReporte29T
                            Me.CrystalReportViewer1.Zoom(1)
                        Catch OperationCanceledException As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select
            Case 30 'Reporte de Grafica de Vtas2
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte30, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte30, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte30
                    Me.CrystalReportViewer1.Refresh()
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                ConfiguraReporte() 'Configura pantalla para que aparezca solo el reporte
            Case 31 'Reporte de Grafica de Vtas Grupo2
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte31, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte31, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CType(cyrReporte31, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Grupo", modFiltros)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte31
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                ConfiguraReporte() 'Configura pantalla para que aparezca solo el reporte
            Case 32 'Reporte de Comisiones3
                Select Case mTip
                    Case "0"
                        Try
                            Dim cyrReporte32 As New cyrComisiones3
                            davCdx = modDataView
                            Convierte_DataView_en_Tabla()
                            CType(cyrReporte32, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                            CType(cyrReporte32, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CType(cyrReporte32, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Titulo", modTit)
                            Me.CrystalReportViewer1.ReportSource = cyrReporte32
                            Me.CrystalReportViewer1.Zoom(1)
                        Catch OperationCanceledException As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case "1" 'Comisiones de Televentas
                        Try
                            Dim cyrReporte32T As New cyrComision3Tm
                            davCdx = modDataView
                            Convierte_DataView_en_Tabla()
                            CType(cyrReporte32T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                            CType(cyrReporte32T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CType(cyrReporte32T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Titulo", modTit)
                            Me.CrystalReportViewer1.ReportSource = cyrReporte32T
                            Me.CrystalReportViewer1.Zoom(1)
                        Catch OperationCanceledException As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select
            Case 33 'Reporte de Insumos Solo Precios2
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte33, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte33, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CType(cyrReporte33, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Tipo", modTip2)
                    CType(cyrReporte33, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Grupo", modGrupo)
                    CType(cyrReporte33, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreGrupo", modNombreGrupo)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte33
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 34 'Reporte de Saldos Vencidos
                Select Case mTip
                    Case "0"
                        Dim cyrReporte34 As New cyrSaldosVenc
                        Try
                            davCdx = modDataView
                            Convierte_DataView_en_Tabla()
                            CType(cyrReporte34, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                            CType(cyrReporte34, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            ' Both mTip branches of case 34 pass the company name and modFiltros
                            ' as Filtros, and they differ only in the report class they create.
                            CType(cyrReporte34, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Filtros", modFiltros)
                            Me.CrystalReportViewer1.ReportSource = cyrReporte34
                            Me.CrystalReportViewer1.Zoom(1)
                        Catch OperationCanceledException As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case "1" 'Saldos de Televentas
                        Dim cyrReporte34t As New cyrSaldosVenc2
                        Try
                            davCdx = modDataView
                            Convierte_DataView_en_Tabla()
                            CType(cyrReporte34t, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                            CType(cyrReporte34t, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CType(cyrReporte34t, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Filtros", modFiltros)
                            Me.CrystalReportViewer1.ReportSource = cyrReporte34t
                            Me.CrystalReportViewer1.Zoom(1)
                        Catch OperationCanceledException As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select
            Case 35 'Reporte de Vtas por Cliente (Match# 5)----------------------------------
                Select Case mTip
                    Case "0"
                        Try
                            Dim cyrReporte35 As New cyrComisiones4
                            davCdx = modDataView
                            Convierte_DataView_en_Tabla()
                            CType(cyrReporte35, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                            CType(cyrReporte35, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CType(cyrReporte35, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Titulo", modTit)
                            ' SaldoAnt, DscTot and PdscTot come from mSalAnt, mDscTot and
                            ' mPdscTot, which the caller must set along with modTit. Both mTip
                            ' branches pass the same five parameters, so only the report class
                            ' differs.
                            CType(cyrReporte35, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("SaldoAnt", mSalAnt)
                            CType(cyrReporte35, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("DscTot", mDscTot)
                            CType(cyrReporte35, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("PdscTot", mPdscTot)
                            Me.CrystalReportViewer1.ReportSource = cyrReporte35
                            Me.CrystalReportViewer1.Zoom(1)
                        Catch OperationCanceledException As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Case "1" 'Comisiones de Televentas

                        Try
                            Dim cyrReporte35T As New cyrComision4Tm
                            davCdx = modDataView
                            Convierte_DataView_en_Tabla()
                            CType(cyrReporte35T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                            CType(cyrReporte35T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                            CType(cyrReporte35T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Titulo", modTit)
                            CType(cyrReporte35T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("SaldoAnt", mSalAnt)
                            CType(cyrReporte35T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("DscTot", mDscTot)
                            CType(cyrReporte35T, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("PdscTot", mPdscTot)
                            Me.CrystalReportViewer1.ReportSource = cyrReporte35T
                            Me.CrystalReportViewer1.Zoom(1)
                        Catch OperationCanceledException As Exception
                            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select


            Case 36 'Reporte de Cotizaciones Farmacia
                ' strReporte joins the first two characters of CurDir with a fixed folder, then
                ' mFol and ".pdf". With the current directory at D:\Work and mFol 512, Mid gives
                ' "D:", and the file is 512.pdf in that folder on drive D. Nothing here creates
                ' the folder, so the export relies on it already existing.
                strReporte = Mid(CurDir(), 1, 2) & "\AltamarDocs\Cotizaciones\" & mFol & ".pdf"
                Try
                    ' Here mTip and mMon are matched against the numbers 0 and 1, not the strings
                    ' used by cases 21 to 35. mTip picks the quotation layout and mMon picks the
                    ' currency, so the four combinations choose among three report classes. Any
                    ' other value in either one skips the report with no message.
                    Select Case mTip
                        Case 0 ' Farmacia
                            Select Case mMon
                                Case 0 'Pesos
                                    Dim cyrCotiza2g As New cyrCotiza2g
                                    davCdx = modDataView
                                    Convierte_DataView_en_Tabla()
                                    CType(cyrCotiza2g, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                                    CType(cyrCotiza2g, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                                    ' ahora agregamos los parametros del reporte
                                    CType(cyrCotiza2g, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Dsc", mMsgDsc)
                                    ' Together with Dsc, these parameters take mMsgDsc, mObs,
                                    ' mMsgIva8 and mMsgIva. All four branches pass the same set.
                                    CType(cyrCotiza2g, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Observaciones", mObs)
                                    CType(cyrCotiza2g, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Iva8", mMsgIva8)
                                    CType(cyrCotiza2g, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("MsgIva", mMsgIva)
                                    Me.CrystalReportViewer1.ReportSource = cyrCotiza2g
                                    Me.CrystalReportViewer1.Zoom(1)
                                    ' Ahora vamos a exportar el reporte a un archivo de pdf
                                    CType(cyrCotiza2g, CrystalDecisions.CrystalReports.Engine.ReportDocument).ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, strReporte)
                                Case 1 ' Dolares
                                    Dim cyrCotiza2dp As New cyrCotiza2gp
                                    davCdx = modDataView
                                    Convierte_DataView_en_Tabla()
                                    CType(cyrCotiza2dp, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                                    CType(cyrCotiza2dp, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                                    ' ahora agregamos los parametros del reporte
                                    CType(cyrCotiza2dp, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Dsc", mMsgDsc)
                                    CType(cyrCotiza2dp, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Observaciones", mObs)
                                    CType(cyrCotiza2dp, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Iva8", mMsgIva8)
                                    CType(cyrCotiza2dp, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("MsgIva", mMsgIva)
                                    Me.CrystalReportViewer1.ReportSource = cyrCotiza2dp
                                    Me.CrystalReportViewer1.Zoom(1)
                                    ' Ahora vamos a exportar el reporte a un archivo de pdf
                                    CType(cyrCotiza2dp, CrystalDecisions.CrystalReports.Engine.ReportDocument).ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, strReporte)
                            End Select

                        Case 1 ' Atencion medica
                            Select Case mMon
                                Case 0 'Pesos
                                    Dim cyrCotiza2 As New cyrCotiza2
                                    davCdx = modDataView
                                    Convierte_DataView_en_Tabla()
                                    CType(cyrCotiza2, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                                    CType(cyrCotiza2, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                                    ' ahora agregamos los parametros del reporte
                                    CType(cyrCotiza2, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Dsc", mMsgDsc)
                                    CType(cyrCotiza2, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Observaciones", mObs)
                                    CType(cyrCotiza2, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Iva8", mMsgIva8)
                                    CType(cyrCotiza2, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("MsgIva", mMsgIva)
                                    Me.CrystalReportViewer1.ReportSource = cyrCotiza2
                                    Me.CrystalReportViewer1.Zoom(1)
                                    ' Ahora vamos a exportar el reporte a un archivo de pdf
                                    CType(cyrCotiza2, CrystalDecisions.CrystalReports.Engine.ReportDocument).ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, strReporte)
                                Case 1 ' Dolares
                                    Dim cyrCotiza2d As New cyrCotiza2
                                    davCdx = modDataView
                                    Convierte_DataView_en_Tabla()
                                    CType(cyrCotiza2d, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                                    CType(cyrCotiza2d, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                                    ' ahora agregamos los parametros del reporte
                                    CType(cyrCotiza2d, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Dsc", mMsgDsc)
                                    CType(cyrCotiza2d, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Observaciones", mObs)
                                    CType(cyrCotiza2d, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Iva8", mMsgIva8)
                                    CType(cyrCotiza2d, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("MsgIva", mMsgIva)
                                    Me.CrystalReportViewer1.ReportSource = cyrCotiza2d
                                    Me.CrystalReportViewer1.Zoom(1)
                                    ' Ahora vamos a exportar el reporte a un archivo de pdf
                                    CType(cyrCotiza2d, CrystalDecisions.CrystalReports.Engine.ReportDocument).ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, strReporte)
                            End Select
                    End Select
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 37 'Reporte de Precios1
                Dim cyrReporte37 As New cyrPrecios1
                Try
                    ' Cases 37, 38 and 39 build the table with DataView.ToTable instead of the
                    ' copy helper. ToTable likewise returns a new table that holds only the rows
                    ' the view exposes, in view order, and it leaves davCdx untouched.
                    datTabla = modDataView.ToTable
                    CType(cyrReporte37, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte37, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte37
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 38 'Reporte de Precios2
                Dim cyrReporte38 As New cyrPrecios2
                Try
                    datTabla = modDataView.ToTable
                    CType(cyrReporte38, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte38, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte38
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 39 'Reporte de Cotizaciones 
                Try
                    datTabla = modDataView.ToTable
                    CType(cyrReporte39, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte39, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CType(cyrReporte39, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Filtros", modFiltros)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte39
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 40 'Reporte de Insumos X grupo
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte40, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte40, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CType(cyrReporte40, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Tipo", modTip2)
                    CType(cyrReporte40, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("Grupo", modGrupo)
                    CType(cyrReporte40, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreGrupo", modNombreGrupo)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte40
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show(OperationCanceledException.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 90 'Reporte de Seguridad
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte90, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte90, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' RangoFechas takes modFechas, the only parameter this report receives besides
                    ' the company name.
                    CType(cyrReporte90, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("RangoFechas", modFechas)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte90
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 91 'Reporte de Usuarios
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    CType(cyrReporte91, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetDataSource(datTabla)
                    CType(cyrReporte91, CrystalDecisions.CrystalReports.Engine.ReportDocument).SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    Me.CrystalReportViewer1.ReportSource = cyrReporte91
                    Me.CrystalReportViewer1.Zoom(1)
                Catch OperationCanceledException As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
        End Select
        ' Reached once any case's Try has finished, including cases that printed and closed the
        ' form and cases whose error was caught, so the default cursor comes back on those paths.
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Clone copies the source table's columns and constraints but none of its rows. ImportRow then
    ''' copies each row the view exposes, keeping its values and row state. If modDataView has 10
    ''' rows and a RowFilter that leaves 3, datTabla ends with those 3 in view order. An empty view
    ''' yields an empty table with the full schema. Each call replaces datTabla, so nothing from an
    ''' earlier call remains.
    ''' </summary>
    Private Sub Convierte_DataView_en_Tabla()
        datTabla = davCdx.Table.Clone
        ' The bound is Count - 1, so for a view with zero rows the loop body never runs and no row
        ' is read.
        For intI = 0 To davCdx.Count - 1
            datTabla.ImportRow(davCdx.Item(intI).Row)
        Next
    End Sub
    ''' <summary>
    ''' Does the same copy as Convierte_DataView_en_Tabla, but from davCdx2 into datTabla2, for the
    ''' subreport in cases 22 and 27. It never touches datTabla, so the two helpers can run in
    ''' either order.
    ''' </summary>
    Private Sub Convierte_DataView_en_Tabla2()
        datTabla2 = davCdx2.Table.Clone
        For intI = 0 To davCdx2.Count - 1
            datTabla2.ImportRow(davCdx2.Item(intI).Row)
        Next
    End Sub
    ''' <summary>
    ''' Walks the viewer's direct child controls, hides the status bar, and finds the PageView to
    ''' reach the TabControl that holds its pages. It then squeezes that control's tab headers into
    ''' a one-pixel fixed strip drawn as buttons, so the report page fills the view. If no PageView
    ''' child is found, ctlctls stays the new TabControl made with its declaration, which is
    ''' attached to nothing, and the With block has no visible effect.
    ''' </summary>
    Private Sub ConfiguraReporte()
        'deshabilita la parte que muestra los grupos, etc. y hace que aparezca solo la pagina con los reportes
        Dim objCtl As Object
        Dim diviewer As CrystalDecisions.Windows.Forms.PageView
        Dim ctlctls As System.Windows.Forms.TabControl = New System.Windows.Forms.TabControl
        For Each objCtl In Me.CrystalReportViewer1.Controls
            ' GetType.Name gives the class name without its namespace, and UCase makes the match
            ' ignore letter case. A child matches the cases below whatever the capitalisation of
            ' its class name.
            Select Case UCase(objCtl.GetType.Name)
                Case "PAGEVIEW"  ' Guardar una nueva referencia
                    diviewer = CType(objCtl, CrystalDecisions.Windows.Forms.PageView)
                    ' The PageView's first child is cast to TabControl. If some other control
                    ' comes first, CType raises an InvalidCastException, and this method has no
                    ' Try of its own.
                    ctlctls = CType(diviewer.Controls(0), System.Windows.Forms.TabControl)
                ' Only the status bar's visibility changes. It stays in the viewer's Controls and
                ' could be shown again.
                Case "STATUSBAR"
                    'Ocultar la barra de estado
                    CType(objCtl, System.Windows.Forms.StatusBar).Visible = False
            End Select
        Next
        'Se trata del TabControl
        'Ocultamos la barra de etiquetas
        With ctlctls
            ' An ItemSize of width 0 and height 1, with SizeMode set to Fixed, makes every tab
            ' header the same one-pixel strip. Fixed mode applies the given size to every tab,
            ' whereas Normal mode would size tabs to their text. Buttons appearance draws the
            ' headers as buttons instead of raised tabs.
            .ItemSize = New System.Drawing.Size(0, 1)
            .SizeMode = TabSizeMode.Fixed
            .Appearance = TabAppearance.Buttons
        End With
    End Sub
End Class
