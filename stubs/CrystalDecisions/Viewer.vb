' Stand-in for Crystal Reports (CrystalDecisions.Windows.Forms), which can't be had here.
' The viewer renders no report layout: it shows the report's data table in a plain read-only grid
' and its parameters (name = value) in a small list above it, so what the code computed can be seen.
' Its children are a PageView (whose first child is a TabControl) and a StatusBar, the controls
' that frmVen_ImpReportes.ConfiguraReporte looks for by type name.
Imports System.Collections
Imports System.Linq
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _pagina As New PageView()
        Private ReadOnly _barra As New StatusBar()
        Private _fuente As Object

        Public Sub New()
            _pagina.Dock = DockStyle.Fill
            Controls.Add(_pagina)
            Controls.Add(_barra)
        End Sub

        Public Property ReportSource As Object
            Get
                Return _fuente
            End Get
            Set(ByVal value As Object)
                _fuente = value
                Mostrar()
            End Set
        End Property

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean = True
        Public Property SelectionFormula As String = ""
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowGroupTreeButton As Boolean = True
        Public Property ShowRefreshButton As Boolean = True
        Public Property ViewTimeSelectionFormula As String = ""

        ''' <summary>The grid has no zoom; the level is ignored.</summary>
        Public Sub Zoom(ByVal zoomLevel As Integer)
        End Sub

        Public Overrides Sub Refresh()
            Mostrar()
            MyBase.Refresh()
        End Sub

        Private Sub Mostrar()
            Dim pestanas = _pagina.Pestanas
            For Each pestana As TabPage In pestanas.TabPages.Cast(Of TabPage)().ToList()
                pestanas.TabPages.Remove(pestana)
                pestana.Dispose()
            Next
            Dim informe = TryCast(_fuente, ReportDocument)
            If informe Is Nothing Then
                _barra.Text = ""
                Return
            End If
            pestanas.TabPages.Add(CrearPestana(informe.GetType().Name, informe))
            For Each par In informe.Subreports.Lista
                pestanas.TabPages.Add(CrearPestana("Subinforme " & par.Key, par.Value))
            Next
            _barra.Text = "Crystal Reports (stand-in): " & informe.GetType().Name & ", " &
                If(informe.TablaDatos Is Nothing, 0, informe.TablaDatos.Rows.Count) & " filas"
        End Sub

        Private Shared Function CrearPestana(ByVal titulo As String, ByVal informe As ReportDocument) As TabPage
            Dim pestana As New TabPage(titulo)
            Dim rejilla As New DataGridView() With {
                .Dock = DockStyle.Fill, .ReadOnly = True,
                .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells,
                .DataSource = informe.TablaDatos}
            Dim lista As New ListBox() With {.Dock = DockStyle.Top, .IntegralHeight = False}
            For Each par As DictionaryEntry In informe.Parametros
                lista.Items.Add(CStr(par.Key) & " = " & Convert.ToString(par.Value))
            Next
            lista.Height = Math.Min(Math.Max(lista.Items.Count, 1), 8) * lista.ItemHeight + 6
            pestana.Controls.Add(rejilla)
            pestana.Controls.Add(lista)
            rejilla.BringToFront()
            Return pestana
        End Function
    End Class

    ''' <summary>The viewer's page area; its first child is the TabControl holding one page per report and subreport.</summary>
    Public Class PageView
        Inherits Control

        Friend ReadOnly Pestanas As New TabControl() With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(Pestanas)
        End Sub
    End Class

End Namespace
