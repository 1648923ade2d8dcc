Imports System.Data.SqlClient

''' <summary>
''' Item lookup. Lists OpeIns (BDOpe) and hands the picked item key back in modClaveIns, which
''' stays "" when the form is closed without a choice. The key is the one-digit item type followed
''' by the item number, as the callers split it.
''' The caller sets before opening it: modTip (item type to list; a value outside 0-3, such as the
''' 4 used when no type was typed, lists every type), modStaRep (1 = list for display and pick) and
''' modRep (0 = the cost column is shown as well).
''' </summary>
Public Class frmVen_ConsultarInsumos
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New RenroRix.claseExhibeLogo
    Dim cnnBDOpe As New SqlConnection
    Dim dapIns As New SqlDataAdapter
    Dim dasIns As New DataSet
    Dim strIns As String
    Dim davIns As New DataView
    Dim datIns As New DataTable
    Dim strFiltro As String
    Dim strFilTip As String
#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmVen_ConsultarInsumos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        Me.PicLogo.Image = claExhibeLogo.clase_imgLogo
        ' Cleared first so that closing without picking an item leaves no key behind.
        modClaveIns = ""
        ' Only types 0 to 3 exist; any other value lists all of them.
        Select Case modTip
            Case 0, 1, 2, 3
                strFilTip = "(aCve LIKE '" & modTip.ToString & "*')"
            Case Else
                strFilTip = ""
        End Select
        ' modRep 0 asks for the cost as well as the price.
        If modRep = 0 Then
            CtoIns.Width = 100
        Else
            CtoIns.Width = 0
        End If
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
                ' With no current row Asigna_campos throws; the form stays open and modClaveIns empty.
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

    Private Sub grdIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.CurrentCellChanged, grdIns.Click
        If grdIns.CurrentRowIndex <> -1 And grdIns.CurrentRowIndex < davIns.Count Then
            grdIns.Select(grdIns.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdIns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.DoubleClick
        If grdIns.CurrentRowIndex <> -1 And davIns.Count > 0 Then
            Asigna_campos()
            Me.Close()
        End If
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        lblReg.Text = davIns.Count.ToString
        If davIns.Count > 0 Then
            grdIns.CurrentRowIndex = 0
            grdIns.Select(0)
        End If
    End Sub

    Private Sub Ejecuta_Proceso()
        ' The type filter always applies; the typed text is looked for anywhere in the description.
        strFiltro = strFilTip
        If txtNombre.Text <> "" Then
            If strFiltro <> "" Then strFiltro = strFiltro & " AND "
            strFiltro = strFiltro & "(aDes LIKE " & PreparaStr("*" & txtNombre.Text & "*") & ")"
        End If
        davIns.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub

    Private Sub Asigna_campos()
        modClaveIns = davIns.Item(grdIns.CurrentRowIndex).Item("aCve").ToString.Trim()
    End Sub

    Private Sub Tool_tips()
        Me.ToolTip1.SetToolTip(grdIns, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strIns = "SELECT OpeIns_Cve AS aCve, OpeIns_Des AS aDes, OpeIns_Uni AS aUni, " & _
                     "OpeIns_Pre AS aPre, OpeIns_Cto AS aCto FROM OpeIns ORDER BY OpeIns_Cve"
            dapIns.SelectCommand = New SqlCommand(strIns, cnnBDOpe)
            dasIns = New DataSet
            dapIns.Fill(dasIns, "grdIns")
            datIns = dasIns.Tables("grdIns")
            If Not dasIns Is Nothing Then
                davIns = New DataView()
                davIns = dasIns.Tables("grdIns").DefaultView
                grdIns.DataSource = davIns
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapIns.Dispose()
            dasIns.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        lblReg.Text = davIns.Count.ToString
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
