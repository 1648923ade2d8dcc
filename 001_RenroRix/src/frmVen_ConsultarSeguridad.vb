Imports System.Data.SqlClient

''' <summary>
''' Bitácora de seguridad (SegBitacora de BDSeg, lo que escribe Registra_seguridad) por rango de
''' fechas. Se carga una vez y se filtra en memoria. Imprime la bitácora (frmVen_ImpReportes caso 90)
''' y los usuarios (caso 91).
''' </summary>
Public Class frmVen_ConsultarSeguridad
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New claseExhibeLogo
    Dim cnnBDSeg As New SqlConnection
    Dim dapSeg As New SqlDataAdapter
    Dim dasSeg As New DataSet
    Dim strSeg As String
    Dim davSeg As New DataView
    Dim davUsu As New DataView
    ''' <summary>
    ''' bLoad is True while Inicializar_filtros runs, so setting both pickers does not refilter from
    ''' dtpFecha_ValueChanged; Procesa_grid then runs once at the end.
    ''' </summary>
    Dim bLoad As Boolean = True
    Dim datFecha1, datFecha2 As Date

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmVen_ConsultarSeguridad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        Me.PicLogo.Image = claExhibeLogo.clase_imgLogo
        bLoad = True
        Inicializar_filtros()
        bLoad = False
        Me.ToolTip1.SetToolTip(grdSeg, "Click en columna para ordenar")
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Indices con separadores: 2 Exhibe todo, 4 Imprimir bitácora, 6 Imprimir usuarios.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Cursor.Current = Cursors.WaitCursor
                bLoad = True
                Inicializar_filtros()
                bLoad = False
                Cursor.Current = Cursors.Default
            Case 4
                Cursor.Current = Cursors.WaitCursor
                ' The range text comes from the pickers, so it matches the filter on the view
                ' handed to the report, and it is reused in the activity text below.
                modFechas = "Del " & dtpFechaIni.Value.ToShortDateString & " al " & dtpFechaFin.Value.ToShortDateString
                modRep = 90
                Try
                    ' The report gets the filtered view, so it prints only the entries inside the
                    ' chosen dates.
                    modDataView = davSeg
                    Dim frmImp As New frmVen_ImpReportes
                    frmImp.ShowDialog()
                    ' The activity is recorded after the dialog closes. strTipo and strActividad
                    ' must be set before Registra_seguridad. Any exception in this Try is
                    ' swallowed, so a failure leaves no record and shows nothing.
                    strTipo = "R"
                    strActividad = "Reporte: Seguridad. " & modFechas
                    Registra_seguridad()
                Catch ex As Exception
                End Try
                Cursor.Current = Cursors.Default
            Case 6
                Cursor.Current = Cursors.WaitCursor
                modRep = 91
                Try
                    ' Solo clave y nombre: la contraseña no va al reporte.
                    davUsu = Cargar("SELECT SegUsuarios_ClaveUsuario, SegUsuarios_Nombre FROM SegUsuarios ORDER BY SegUsuarios_ClaveUsuario")
                    modDataView = davUsu
                    Dim frmImp As New frmVen_ImpReportes
                    frmImp.ShowDialog()
                    strTipo = "R"
                    strActividad = "Reporte: Usuarios."
                    Registra_seguridad()
                Catch ex As Exception
                End Try
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub grdSeg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSeg.CurrentCellChanged, grdSeg.Click
        ' CurrentRowIndex is -1 when the grid has no current row, for example when the filter
        ' leaves no rows.
        If grdSeg.CurrentRowIndex <> -1 Then
            grdSeg.Select(grdSeg.CurrentRowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Carga toda la bitácora y pone los selectores en su primera y última fecha (hoy si está vacía).
    ''' </summary>
    Private Sub Inicializar_filtros()
        ' Ordering by date and then SegBitacora_Con puts the earliest entry at index 0 and the
        ' latest at the end, which the date defaults below depend on.
        davSeg = Cargar("SELECT * FROM SegBitacora ORDER BY SegBitacora_Fec, SegBitacora_Con")
        datFecha1 = Today
        datFecha2 = Today
        If davSeg.Count > 0 Then
            datFecha1 = davSeg.Item(0).Item("SegBitacora_Fec")
            datFecha2 = davSeg.Item(davSeg.Count - 1).Item("SegBitacora_Fec")
        End If
        ' .Date drops the time, so the start picker covers the whole first day.
        dtpFechaIni.Value = datFecha1.Date
        dtpFechaFin.Value = datFecha2.Date
        Procesa_grid()
    End Sub

    ''' <summary>
    ''' Each call opens the connection and fills a new DataSet table named grdSeg. It returns that
    ''' table's DefaultView. On an error it shows a message and returns an empty view with no Table,
    ''' which Procesa_grid checks before filtering.
    ''' </summary>
    Private Function Cargar(ByVal strSql As String) As DataView
        Dim davRes As New DataView
        Try
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            dapSeg.SelectCommand = New SqlCommand(strSql, cnnBDSeg)
            dasSeg = New DataSet
            dapSeg.Fill(dasSeg, "grdSeg")
            davRes = dasSeg.Tables("grdSeg").DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapSeg.Dispose()
            dasSeg.Dispose()
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try
        Return davRes
    End Function

    Private Sub Procesa_grid()
        ' Las fechas van como literales #MM/dd/yyyy#, que el filtro lee igual en cualquier cultura;
        ' la fecha final cuenta completa.
        If davSeg.Table IsNot Nothing Then
            ' The end bound is the day after the end picker, with a strict less-than. If both
            ' pickers show day D, the window runs from D at 00:00 up to D+1, so an entry at 23:59
            ' on D is included.
            davSeg.RowFilter = "(SegBitacora_Fec >= #" & dtpFechaIni.Value.Date.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) &
                "# AND SegBitacora_Fec < #" & dtpFechaFin.Value.Date.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#)"
        End If
        ' The label and the first-row selection use the filtered count. A start date after the end
        ' date gives 0 rows, not an error.
        grdSeg.DataSource = davSeg
        lblReg.Text = davSeg.Count.ToString
        If davSeg.Count > 0 Then
            grdSeg.Select(0)
        End If
    End Sub

    Private Sub dtpFecha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged, dtpFechaFin.ValueChanged
        ' With both pickers wired here, each user change refilters the view already loaded,
        ' without a new query.
        If bLoad = False Then
            Procesa_grid()
        End If
    End Sub
End Class
