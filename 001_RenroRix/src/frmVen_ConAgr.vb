Imports System.Data.SqlClient

''' <summary>
''' Item grouper lookup. Lists the groups of OpeGpo (BDOpe) that have item rows in OpeStk and hands
''' the picked group key back in modClaveGpo, which stays "" when the form is closed without a choice.
''' </summary>
Public Class frmVen_ConAgr
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New RenroRix.claseExhibeLogo
    Dim cnnBDOpe As New SqlConnection
    Dim dapAgr As New SqlDataAdapter
    Dim dasAgr As New DataSet
    Dim strAgr As String
    Dim davAgr As New DataView
    Dim datAgr As New DataTable
    Dim strFiltro As String
#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmVen_ConAgr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        Me.PicLogo.Image = claExhibeLogo.clase_imgLogo
        ' Cleared first so that closing without picking a group leaves no key behind.
        modClaveGpo = ""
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
                ' With no current row Asigna_campos throws; the form stays open and modClaveGpo empty.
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

    Private Sub grdAgr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAgr.CurrentCellChanged, grdAgr.Click
        If grdAgr.CurrentRowIndex <> -1 And grdAgr.CurrentRowIndex < davAgr.Count Then
            grdAgr.Select(grdAgr.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdAgr_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAgr.DoubleClick
        If grdAgr.CurrentRowIndex <> -1 And davAgr.Count > 0 Then
            Asigna_campos()
            Me.Close()
        End If
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        lblReg.Text = davAgr.Count.ToString
        If davAgr.Count > 0 Then
            grdAgr.CurrentRowIndex = 0
            grdAgr.Select(0)
        End If
    End Sub

    Private Sub Ejecuta_Proceso()
        ' The typed text is looked for anywhere in the name. An empty box shows every row.
        strFiltro = ""
        If txtNombre.Text <> "" Then
            strFiltro = "(aNom LIKE " & PreparaStr("*" & txtNombre.Text & "*") & ")"
        End If
        davAgr.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub

    Private Sub Asigna_campos()
        modClaveGpo = davAgr.Item(grdAgr.CurrentRowIndex).Item("aCve").ToString.Trim()
    End Sub

    Private Sub Tool_tips()
        Me.ToolTip1.SetToolTip(grdAgr, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            ' Only the groups that have item rows in OpeStk (the ones vwStk lists) are groupers.
            strAgr = "SELECT OpeGpo_Clave AS aCve, OpeGpo_Nom AS aNom, COUNT(OpeStk_Ins) AS aIns " & _
                     "FROM OpeGpo INNER JOIN OpeStk ON OpeStk_Gpo = OpeGpo_Clave " & _
                     "GROUP BY OpeGpo_Clave, OpeGpo_Nom ORDER BY OpeGpo_Clave"
            dapAgr.SelectCommand = New SqlCommand(strAgr, cnnBDOpe)
            dasAgr = New DataSet
            dapAgr.Fill(dasAgr, "grdAgr")
            datAgr = dasAgr.Tables("grdAgr")
            If Not dasAgr Is Nothing Then
                davAgr = New DataView()
                davAgr = dasAgr.Tables("grdAgr").DefaultView
                grdAgr.DataSource = davAgr
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapAgr.Dispose()
            dasAgr.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        lblReg.Text = davAgr.Count.ToString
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
