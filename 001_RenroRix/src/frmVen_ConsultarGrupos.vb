Imports System.Data.SqlClient

''' <summary>
''' Group lookup. Lists OpeGpo (BDOpe) and hands the picked group key back in modClaveGpo, which
''' stays "" when the form is closed without a choice.
''' </summary>
Public Class frmVen_ConsultarGrupos
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New RenroRix.claseExhibeLogo
    Dim cnnBDOpe As New SqlConnection
    Dim dapGpo As New SqlDataAdapter
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim davGpo As New DataView
    Dim datGpo As New DataTable
    Dim strFiltro As String
#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmVen_ConsultarGrupos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        Me.PicLogo.Image = claExhibeLogo.clase_imgLogo
        ' Cleared first so that closing without picking a group leaves no key behind.
        modClaveGpo = ""
        ' Clears the box, loads OpeGpo and applies the empty filter, in that order, so the grid
        ' opens with every group.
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
                    ' Reached only when Asigna_campos did not throw, so the form closes only with
                    ' a key in modClaveGpo.
                    Me.Close()
                Catch ex As Exception
                End Try
        End Select
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Procesa_grid()
    End Sub

    Private Sub grdGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.CurrentCellChanged, grdGpo.Click
        ' The upper bound keeps Select within the filtered view when typing has left fewer rows
        ' than the grid's old position.
        If grdGpo.CurrentRowIndex <> -1 And grdGpo.CurrentRowIndex < davGpo.Count Then
            grdGpo.Select(grdGpo.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdGpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.DoubleClick
        ' A double click on an empty grid does nothing and keeps the form open with no key.
        If grdGpo.CurrentRowIndex <> -1 And davGpo.Count > 0 Then
            Asigna_campos()
            Me.Close()
        End If
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        lblReg.Text = davGpo.Count.ToString
        If davGpo.Count > 0 Then
            ' Resetting to the first row makes a later Insertar take the top match of the current
            ' filter.
            grdGpo.CurrentRowIndex = 0
            grdGpo.Select(0)
        End If
    End Sub

    Private Sub Ejecuta_Proceso()
        ' The typed text is looked for anywhere in the name. An empty box shows every row.
        strFiltro = ""
        If txtNombre.Text <> "" Then
            ' Example: typing ab'c gives (aNom LIKE '*ab''c*'); the doubled quote stays inside the
            ' literal and * matches any text on either side.
            strFiltro = "(aNom LIKE " & PreparaStr("*" & txtNombre.Text & "*") & ")"
        End If
        davGpo.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub

    Private Sub Asigna_campos()
        ' The grid is bound to davGpo, so its row index points into the filtered view; the key is
        ' trimmed before it is handed back.
        modClaveGpo = davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve").ToString.Trim()
    End Sub

    Private Sub Tool_tips()
        Me.ToolTip1.SetToolTip(grdGpo, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            ' aCve and aNom are the names Ejecuta_Proceso and Asigna_campos look up; this lists
            ' every group, unlike the grouper lookup.
            strGpo = "SELECT OpeGpo_Clave AS aCve, OpeGpo_Nom AS aNom FROM OpeGpo ORDER BY OpeGpo_Clave"
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpe)
            dasGpo = New DataSet
            dapGpo.Fill(dasGpo, "grdGpo")
            datGpo = dasGpo.Tables("grdGpo")
            If Not dasGpo Is Nothing Then
                davGpo = New DataView()
                davGpo = dasGpo.Tables("grdGpo").DefaultView
                grdGpo.DataSource = davGpo
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapGpo.Dispose()
            dasGpo.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        ' Set after the Finally, so a failed load still leaves a count on the label, that of the
        ' previous view.
        lblReg.Text = davGpo.Count.ToString
    End Sub

    Private Sub Inicializar_filtros()
        Me.txtNombre.Text = ""
        Exhibe_grid()
        Procesa_grid()
    End Sub

    Private Function PreparaStr(ByVal strValor As String) As String
        ' Only reached here with text wrapped in *, so it never returns NULL from this form;
        ' single quotes are doubled for the filter literal.
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function
End Class
