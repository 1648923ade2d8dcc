' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine), which can't be had here.
' ReportDocument renders no layout: it keeps what the code hands it (data table, parameters,
' subreports) so the stand-in viewer can show it and ExportToDisk can write it.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Collections.Specialized
Imports System.Data
Imports System.IO
Imports System.Linq
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Private _tabla As DataTable
        Private ReadOnly _parametros As New OrderedDictionary(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _subinformes As New Global.CrystalDecisions.CrystalReports.Engine.Subreports()

        ''' <summary>Keeps the data: a DataTable as is, a DataSet's first table, a DataView's table of its visible rows.</summary>
        Public Sub SetDataSource(ByVal dataSet As Object)
            If TypeOf dataSet Is DataTable Then
                _tabla = DirectCast(dataSet, DataTable)
            ElseIf TypeOf dataSet Is DataSet Then
                Dim dst = DirectCast(dataSet, DataSet)
                _tabla = If(dst.Tables.Count > 0, dst.Tables(0), Nothing)
            ElseIf TypeOf dataSet Is DataView Then
                _tabla = DirectCast(dataSet, DataView).ToTable()
            Else
                _tabla = Nothing
            End If
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            _parametros(name) = val
        End Sub

        Public ReadOnly Property Subreports As Global.CrystalDecisions.CrystalReports.Engine.Subreports
            Get
                Return _subinformes
            End Get
        End Property

        ''' <summary>Stand-in for the printer (a device): prints nothing, only lets the code go on.</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
        End Sub

        ''' <summary>
        ''' Writes the file at fileName. It is NOT a real PDF (whatever formatType says): plain UTF-8
        ''' text with the parameters (name = value), then the rows as tab-separated lines (first
        ''' line the column names), then each subreport the same way. Creates no folder.
        ''' </summary>
        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            Dim sb As New StringBuilder()
            EscribirTexto(sb)
            For Each par In _subinformes.Lista
                sb.AppendLine().AppendLine("[Subinforme " & par.Key & "]")
                par.Value.EscribirTexto(sb)
            Next
            File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(False))
        End Sub

        ' Lo que el codigo entrego, para el visor del stand-in y las pruebas.
        Public ReadOnly Property TablaDatos As DataTable
            Get
                Return _tabla
            End Get
        End Property

        Public ReadOnly Property Parametros As OrderedDictionary
            Get
                Return _parametros
            End Get
        End Property

        Private Sub EscribirTexto(ByVal sb As StringBuilder)
            For Each par As DictionaryEntry In _parametros
                sb.AppendLine(CStr(par.Key) & " = " & Convert.ToString(par.Value))
            Next
            If _tabla Is Nothing Then Return
            sb.AppendLine()
            sb.AppendLine(String.Join(vbTab, _tabla.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
            For Each fila As DataRow In _tabla.Rows
                If fila.RowState = DataRowState.Deleted Then Continue For
                sb.AppendLine(String.Join(vbTab, fila.ItemArray.Select(Function(v) Convert.ToString(v))))
            Next
        End Sub
    End Class

    ''' <summary>The report's subreports by name; Item(name) makes an empty one the first time a name is asked for.</summary>
    Public Class Subreports
        Private ReadOnly _informes As New Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal subreportName As String) As ReportDocument
            Get
                Dim informe As ReportDocument = Nothing
                If Not _informes.TryGetValue(subreportName, informe) Then
                    informe = New ReportDocument()
                    _informes.Add(subreportName, informe)
                End If
                Return informe
            End Get
        End Property

        Friend ReadOnly Property Lista As Dictionary(Of String, ReportDocument)
            Get
                Return _informes
            End Get
        End Property
    End Class

End Namespace
