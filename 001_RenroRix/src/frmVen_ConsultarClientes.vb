Imports System.Data.SqlClient

''' <summary>
''' Client lookup. Lists OpeCli (BDOpe) and hands the picked client key back in modClaveCli, which
''' stays "" when the form is closed without a choice.
''' </summary>
Public Class frmVen_ConsultarClientes
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New RenroRix.claseExhibeLogo
    Dim cnnBDOpe As New SqlConnection
    Dim dapCli As New SqlDataAdapter
    Dim dasCli As New DataSet
    Dim strCli As String
    ''' <summary>
    ''' Default view of the table Exhibe_grid loads. Ejecuta_Proceso only changes its RowFilter, so
    ''' typing filters in memory without going back to the database.
    ''' </summary>
    Dim davCli As New DataView
    Dim datCli As New DataTable
    Dim strFiltro As String
#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmVen_ConsultarClientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        Me.PicLogo.Image = claExhibeLogo.clase_imgLogo
        ' Cleared first so that closing without picking a client leaves no key behind.
        modClaveCli = ""
        ' Order matters: the box is cleared first, then Exhibe_grid loads the table and
        ' Procesa_grid applies the now empty filter to it.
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
                ' With no current row Asigna_campos throws; the form stays open and modClaveCli empty.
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

    Private Sub grdCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCli.CurrentCellChanged, grdCli.Click
        ' The upper bound keeps Select from getting a row the filtered view no longer has after
        ' the text narrows it.
        If grdCli.CurrentRowIndex <> -1 And grdCli.CurrentRowIndex < davCli.Count Then
            grdCli.Select(grdCli.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdCli_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCli.DoubleClick
        ' The Count check stops Asigna_campos from reading a row of an empty view.
        If grdCli.CurrentRowIndex <> -1 And davCli.Count > 0 Then
            Asigna_campos()
            Me.Close()
        End If
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        ' The label shows the filtered count, not the number of rows loaded.
        lblReg.Text = davCli.Count.ToString
        If davCli.Count > 0 Then
            ' Moving to the first row makes Insertar or Enter take the top match, not a row index
            ' left over from a wider filter.
            grdCli.CurrentRowIndex = 0
            grdCli.Select(0)
        End If
    End Sub

    Private Sub Ejecuta_Proceso()
        ' The typed text is looked for anywhere in the name or the trade name. An empty box shows
        ' every client.
        strFiltro = ""
        If txtNombre.Text <> "" Then
            ' Example: typing ab'c gives (aNom LIKE '*ab''c*' OR aNomCom LIKE '*ab''c*'). The
            ' doubled quote keeps the text inside the literal, and * is the DataView wildcard.
            strFiltro = "(aNom LIKE " & PreparaStr("*" & txtNombre.Text & "*") & " OR aNomCom LIKE " & PreparaStr("*" & txtNombre.Text & "*") & ")"
        End If
        davCli.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub

    Private Sub Asigna_campos()
        ' The grid is bound to davCli, so its current row index addresses the same row of the
        ' filtered view.
        modClaveCli = davCli.Item(grdCli.CurrentRowIndex).Item("aCve").ToString.Trim()
    End Sub

    Private Sub Tool_tips()
        Me.ToolTip1.SetToolTip(grdCli, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            ' The aliases aCve, aNom and aNomCom are the names the filter and Asigna_campos use;
            ' renaming one means changing them too.
            strCli = "SELECT OpeCli_Cve AS aCve, OpeCli_Nom AS aNom, OpeCli_NomCom AS aNomCom, " & _
                     "OpeCli_Ciu AS aCiu, OpeCli_Gpo AS aGpo, OpeCli_Zon AS aZon FROM OpeCli ORDER BY OpeCli_Cve"
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpe)
            dasCli = New DataSet
            dapCli.Fill(dasCli, "grdCli")
            datCli = dasCli.Tables("grdCli")
            If Not dasCli Is Nothing Then
                davCli = New DataView()
                davCli = dasCli.Tables("grdCli").DefaultView
                grdCli.DataSource = davCli
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli.Dispose()
            dasCli.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        ' Outside the Try, so after a failed load it reports the count of the view from before.
        lblReg.Text = davCli.Count.ToString
    End Sub

    Private Sub Inicializar_filtros()
        Me.txtNombre.Text = ""
        Exhibe_grid()
        Procesa_grid()
    End Sub

    Private Function PreparaStr(ByVal strValor As String) As String
        ' Callers here always pass the text wrapped in *, so the NULL branch is not reached from
        ' this form. Trim then leaves spaces typed inside the pattern alone.
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function
End Class
