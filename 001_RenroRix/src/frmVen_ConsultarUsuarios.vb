Imports System.Data.SqlClient

''' <summary>
''' Agent lookup for frmVen_Cotizar2. Lists the users of SegUsuarios (BDSeg) and hands the picked key
''' back in modClave. Cotizar2 copies modClave into txtAge after the dialog and keeps modClave equal to
''' its agent box, so modClave is not cleared here: closing without a choice leaves the agent as it was.
''' </summary>
Public Class frmVen_ConsultarUsuarios
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New RenroRix.claseExhibeLogo
    Dim cnnBDSeg As New SqlConnection
    Dim dapUsu As New SqlDataAdapter
    Dim dasUsu As New DataSet
    Dim strUsu As String
    Dim davUsu As New DataView
    Dim datUsu As New DataTable
    Dim strFiltro As String
#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmVen_ConsultarUsuarios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        Me.PicLogo.Image = claExhibeLogo.clase_imgLogo
        Inicializar_filtros()
        Tool_tips()
        Me.txtNombre.Focus()
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Button indexes count the separators: 2 is ExhibeTodo and 4 is Insertar.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Inicializar_filtros()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Case 4
                ' With no current row Asigna_campos throws; the form stays open and modClave unchanged.
                Try
                    Asigna_campos()
                    Me.Close()
                Catch ex As Exception
                End Try
        End Select
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Procesa_grid()
    End Sub

    Private Sub grdUsu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdUsu.CurrentCellChanged, grdUsu.Click
        If grdUsu.CurrentRowIndex <> -1 And grdUsu.CurrentRowIndex < davUsu.Count Then
            grdUsu.Select(grdUsu.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdUsu_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdUsu.DoubleClick
        If grdUsu.CurrentRowIndex <> -1 And davUsu.Count > 0 Then
            Asigna_campos()
            Me.Close()
        End If
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        lblReg.Text = davUsu.Count.ToString
        If davUsu.Count > 0 Then
            grdUsu.CurrentRowIndex = 0
            grdUsu.Select(0)
        End If
    End Sub

    Private Sub Ejecuta_Proceso()
        ' The typed text is looked for anywhere in the name. An empty box shows every row.
        strFiltro = ""
        If txtNombre.Text <> "" Then
            strFiltro = "(aNom LIKE " & PreparaStr("*" & txtNombre.Text & "*") & ")"
        End If
        davUsu.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub

    Private Sub Asigna_campos()
        modClave = davUsu.Item(grdUsu.CurrentRowIndex).Item("aCve").ToString.Trim()
    End Sub

    Private Sub Tool_tips()
        Me.ToolTip1.SetToolTip(grdUsu, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            ' The password column is not read.
            strUsu = "SELECT SegUsuarios_ClaveUsuario AS aCve, SegUsuarios_Nombre AS aNom FROM SegUsuarios ORDER BY SegUsuarios_ClaveUsuario"
            dapUsu.SelectCommand = New SqlCommand(strUsu, cnnBDSeg)
            dasUsu = New DataSet
            dapUsu.Fill(dasUsu, "grdUsu")
            datUsu = dasUsu.Tables("grdUsu")
            If Not dasUsu Is Nothing Then
                davUsu = New DataView()
                davUsu = dasUsu.Tables("grdUsu").DefaultView
                grdUsu.DataSource = davUsu
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapUsu.Dispose()
            dasUsu.Dispose()
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try
        lblReg.Text = davUsu.Count.ToString
    End Sub

    Private Sub Inicializar_filtros()
        Me.txtNombre.Text = ""
        Exhibe_grid()
        Procesa_grid()
    End Sub

    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function
End Class
