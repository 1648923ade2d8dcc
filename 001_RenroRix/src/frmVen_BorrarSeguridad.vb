Imports System.Data.SqlClient

''' <summary>
''' Borra de la bitácora de seguridad (SegBitacora de BDSeg) los registros de un rango de fechas,
''' tras confirmarlo. Muestra los registros del rango antes de borrarlos.
''' </summary>
Public Class frmVen_BorrarSeguridad
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New claseExhibeLogo
    Dim cnnBDSeg As New SqlConnection
    Dim dapSeg As New SqlDataAdapter
    Dim dasSeg As New DataSet
    Dim strSeg As String
    Dim cmdSeg As New SqlCommand
    Dim davSeg As New DataView
    ''' <summary>
    ''' True while Load sets the date pickers, so dtpFecha_ValueChanged does not reload the grid
    ''' once for each picker; Load clears it and then does the one reload itself.
    ''' </summary>
    Dim bLoad As Boolean = True
    Dim Respuesta As Object
    Dim intReg As Integer
    ''' <summary>
    ''' Range text shared by the confirmation question and the security log entry, so both describe
    ''' the same dates.
    ''' </summary>
    Dim strFechas As String

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmVen_BorrarSeguridad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        Me.PicLogo.Image = claExhibeLogo.clase_imgLogo
        bLoad = True
        Limite_Fechas()
        bLoad = False
        Exhibe_grid()
    End Sub

    ''' <summary>
    ''' Pone los selectores en la primera y la última fecha de la bitácora; vacía, hoy.
    ''' </summary>
    Private Sub Limite_Fechas()
        ' Set before querying so that an empty log (MIN and MAX give NULL, CDate throws and the
        ' inner Catch keeps the value) or a failed connection leaves both pickers on today.
        dtpFechaIni.Value = Today
        dtpFechaFin.Value = Today
        Try
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            cmdSeg = New SqlCommand("SELECT MIN(SegBitacora_Fec) FROM SegBitacora", cnnBDSeg)
            Try
                ' .Date drops the time of day; Parametros_Fechas works on whole days either way.
                dtpFechaIni.Value = CDate(cmdSeg.ExecuteScalar).Date
            Catch ex As Exception
            End Try
            cmdSeg = New SqlCommand("SELECT MAX(SegBitacora_Fec) FROM SegBitacora", cnnBDSeg)
            Try
                dtpFechaFin.Value = CDate(cmdSeg.ExecuteScalar).Date
            Catch ex As Exception
            End Try
        Catch ex As Exception
        Finally
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Índice con separadores: 2 Borrar.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                ' Built from the pickers at click time, the same values Parametros_Fechas reads
                ' for the DELETE.
                strFechas = "del " & dtpFechaIni.Value.ToShortDateString & " al " & dtpFechaFin.Value.ToShortDateString
                ' El botón por omisión es No, así que Enter no borra.
                Respuesta = MessageBox.Show("Desea borrar los " & davSeg.Count.ToString & " registros de seguridad " & strFechas & "?",
                    "Confirmar...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
                If Respuesta = vbYes Then
                    Cursor.Current = Cursors.WaitCursor
                    Try
                        cnnBDSeg.ConnectionString = modstrCnnBDSEG
                        cnnBDSeg.Open()
                        strSeg = "DELETE FROM SegBitacora WHERE SegBitacora_Fec >= @Fecha1 AND SegBitacora_Fec < @Fecha2"
                        cmdSeg = New SqlCommand(strSeg, cnnBDSeg)
                        Parametros_Fechas(cmdSeg)
                        ' ExecuteNonQuery returns how many rows were deleted, and that count is
                        ' what the log and the message report. It can differ from the count in the
                        ' question if rows in the range changed after the last reload.
                        intReg = cmdSeg.ExecuteNonQuery()
                        ' Registra_seguridad takes no arguments, so the entry's type and text go
                        ' through these shared values, which must be set before the call.
                        strTipo = "B"
                        strActividad = "Borrado de seguridad " & strFechas & ". Registros: " & intReg.ToString
                        Registra_seguridad()
                        Beep()
                        MessageBox.Show(intReg.ToString & " registros de seguridad borrados.")
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        cnnBDSeg.Close()
                        cnnBDSeg.Dispose()
                    End Try
                    ' Runs whether or not the delete worked, so the grid and lblReg show what is
                    ' left in the range; after a successful delete that is normally no rows.
                    Exhibe_grid()
                    Cursor.Current = Cursors.Default
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Del inicio del día de la fecha inicial al fin del día de la fecha final.
    ''' </summary>
    Private Sub Parametros_Fechas(ByVal cmdFec As SqlCommand)
        ' Example: for days D to E, @Fecha1 is D at 00:00 and @Fecha2 is E+1 at 00:00. With the
        ' strict < in both queries every time of day on E is included.
        cmdFec.Parameters.Add("@Fecha1", SqlDbType.DateTime).Value = dtpFechaIni.Value.Date
        ' If the end date is before the start date, @Fecha2 is not after @Fecha1, so the grid
        ' shows nothing and the DELETE removes nothing.
        cmdFec.Parameters.Add("@Fecha2", SqlDbType.DateTime).Value = dtpFechaFin.Value.Date.AddDays(1)
    End Sub

    ''' <summary>
    ''' Carga los registros del rango, los mismos que borraría el DELETE.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            ' Same WHERE and same parameters as the DELETE, so the rows shown are the ones the
            ' delete would take at that moment.
            strSeg = "SELECT * FROM SegBitacora WHERE SegBitacora_Fec >= @Fecha1 AND SegBitacora_Fec < @Fecha2 ORDER BY SegBitacora_Fec, SegBitacora_Con"
            dapSeg.SelectCommand = New SqlCommand(strSeg, cnnBDSeg)
            Parametros_Fechas(dapSeg.SelectCommand)
            ' A new DataSet on each load keeps rows from an earlier range out of the table.
            dasSeg = New DataSet
            dapSeg.Fill(dasSeg, "grdSeg")
            davSeg = dasSeg.Tables("grdSeg").DefaultView
            grdSeg.DataSource = davSeg
            If davSeg.Count > 0 Then
                grdSeg.Select(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapSeg.Dispose()
            dasSeg.Dispose()
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try
        ' Outside the Try, so it still runs after an error; the count then comes from the view of
        ' the last successful load.
        lblReg.Text = davSeg.Count.ToString
    End Sub

    ''' <summary>
    ''' Handling both events keeps the whole row highlighted whether the cell moves by keyboard or
    ''' by mouse.
    ''' </summary>
    Private Sub grdSeg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSeg.CurrentCellChanged, grdSeg.Click
        If grdSeg.CurrentRowIndex <> -1 Then
            grdSeg.Select(grdSeg.CurrentRowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Each picker change after Load queries the database again for the new range.
    ''' </summary>
    Private Sub dtpFecha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged, dtpFechaFin.ValueChanged
        If bLoad = False Then
            Exhibe_grid()
        End If
    End Sub
End Class
