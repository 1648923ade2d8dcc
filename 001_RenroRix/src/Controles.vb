' Controles propios que usan las formas: la columna de DataGrid sin celda activa y las cajas de texto
' para cadenas e importes.

''' <summary>Columna de texto de DataGrid que nunca muestra la celda activa (de edición).</summary>
Public Class DataGridTextBoxColumnNoActiveCell
    Inherits DataGridTextBoxColumn

    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal displayText As String, ByVal cellIsVisible As Boolean)
    End Sub

    ' Mono (the runtime here) keeps its own table of a DataGrid's rows and its current cell, and lets them fall
    ' out of step with the grid's list: a list that comes back from no rows has its current cell moved before
    ' its rows are rebuilt, which fails and leaves the grid with no rows and a private mark
    ' (setting_current_cell) that makes it ignore every later CurrentRowIndex; deleting the last row leaves the
    ' current cell past the end. The column puts the rows and the cell in step before the grid moves its cell,
    ' and clears the mark and brings the cell back inside the list after each change, so an empty list has no
    ' current row (CurrentRowIndex -1, as on .NET). On .NET these private members do not exist and nothing is done.
    Private Const Privados As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Private Shared ReadOnly fldMarca As Reflection.FieldInfo = GetType(DataGrid).GetField("setting_current_cell", Privados)
    Private Shared ReadOnly fldCelda As Reflection.FieldInfo = GetType(DataGrid).GetField("current_cell", Privados)
    Private Shared ReadOnly fldFilas As Reflection.FieldInfo = GetType(DataGrid).GetField("rows", Privados)
    Private Shared ReadOnly mtdFilas As Reflection.MethodInfo = GetType(DataGrid).GetMethod("RecreateDataGridRows", Privados)
    Private Shared ReadOnly mtdPosicion As Reflection.MethodInfo = GetType(DataGrid).GetMethod("OnListManagerPositionChanged", Privados)

    Protected Overrides Sub SetDataGridInColumn(ByVal value As DataGrid)
        MyBase.SetDataGridInColumn(value)
        If fldMarca Is Nothing OrElse mtdPosicion Is Nothing OrElse value Is Nothing Then Return
        RemoveHandler value.DataSourceChanged, AddressOf Rejilla_DataSourceChanged
        AddHandler value.DataSourceChanged, AddressOf Rejilla_DataSourceChanged
        Rejilla_DataSourceChanged(value, EventArgs.Empty)
    End Sub

    ' The list each grid's handlers were added for: a grid bound again to the same list keeps them.
    Private Shared ReadOnly Enlazadas As New Runtime.CompilerServices.ConditionalWeakTable(Of DataGrid, Object)

    Private Shared Sub Rejilla_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim grd = CType(sender, DataGrid)
        Dim lst = TryCast(grd.DataSource, ComponentModel.IBindingList)
        If lst Is Nothing OrElse grd.BindingContext Is Nothing Then Return
        Dim objAnt As Object = Nothing
        If Not (Enlazadas.TryGetValue(grd, objAnt) AndAlso objAnt Is lst) Then
            Enlazadas.Remove(grd)
            Enlazadas.Add(grd, lst)
            AddHandler lst.ListChanged, Sub(o, a) If grd.DataSource Is lst Then SueltaRejilla(grd, lst)
            ' The column's handler goes ahead of the grid's own, which is added again after it.
            Dim cm = CType(grd.BindingContext(grd.DataSource, grd.DataMember), CurrencyManager)
            Dim hdlRejilla = CType([Delegate].CreateDelegate(GetType(EventHandler), grd, mtdPosicion), EventHandler)
            RemoveHandler cm.PositionChanged, hdlRejilla
            AddHandler cm.PositionChanged, Sub(o, a) If grd.DataSource Is lst Then PreparaRejilla(grd, cm.Count)
            AddHandler cm.PositionChanged, hdlRejilla
        End If
        SueltaRejilla(grd, lst)
    End Sub

    ' Before the grid moves its cell: as many rows as the list, and a current cell that stands on one of them.
    Private Shared Sub PreparaRejilla(ByVal grd As DataGrid, ByVal intCuenta As Integer)
        If intCuenta = 0 Then Return
        If CType(fldFilas.GetValue(grd), Array).Length < intCuenta Then mtdFilas.Invoke(grd, New Object() {True})
        Dim celda = CType(fldCelda.GetValue(grd), DataGridCell)
        If celda.RowNumber < 0 OrElse celda.RowNumber >= intCuenta Then fldCelda.SetValue(grd, New DataGridCell(0, celda.ColumnNumber))
    End Sub

    ' After each change: the mark cleared, a current cell past the end (none, -1, on an empty list) moved to the last row,
    ' and the grid drawn again, since its rows may have been made before the values of a new row were set.
    Private Shared Sub SueltaRejilla(ByVal grd As DataGrid, ByVal lst As ComponentModel.IBindingList)
        fldMarca.SetValue(grd, False)
        grd.Invalidate()
        Dim celda = CType(fldCelda.GetValue(grd), DataGridCell)
        If celda.RowNumber >= lst.Count Then fldCelda.SetValue(grd, New DataGridCell(lst.Count - 1, celda.ColumnNumber))
    End Sub
End Class

Namespace Global.ControlTextBoxString
    ''' <summary>Caja de texto para cadenas.</summary>
    Public Class clase_TextBoxString
        Inherits TextBox
    End Class
End Namespace

Namespace Global.ControlTextBoxDecimal
    ''' <summary>Caja de texto para importes: acepta dígitos, un punto decimal, comas de miles y el signo.</summary>
    Public Class clase_TextBoxDecimal
        Inherits TextBox

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = ","c OrElse e.KeyChar = "-"c _
                    OrElse (e.KeyChar = "."c AndAlso Not Me.Text.Contains("."))) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub
    End Class
End Namespace
