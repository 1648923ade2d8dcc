' Controles propios que usan las formas: la columna de DataGrid sin celda activa y las cajas de texto
' para cadenas e importes.

''' <summary>Columna de texto de DataGrid que nunca muestra la celda activa (de edición).</summary>
Public Class DataGridTextBoxColumnNoActiveCell
    Inherits DataGridTextBoxColumn

    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal displayText As String, ByVal cellIsVisible As Boolean)
    End Sub

    ' Mono (the runtime here): when a row is added to a grid's view, its DataGrid fails while moving the
    ' current cell and keeps its private mark setting_current_cell set, so it ignores every later
    ' CurrentRowIndex and the forms' totals read row 0 again and again. The column clears that mark each
    ' time the grid's list changes. On .NET the field does not exist and nothing is done.
    Private Shared ReadOnly fldMarca As Reflection.FieldInfo = GetType(DataGrid).GetField("setting_current_cell", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
    Private Shared ReadOnly fldCelda As Reflection.FieldInfo = GetType(DataGrid).GetField("current_cell", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

    Protected Overrides Sub SetDataGridInColumn(ByVal value As DataGrid)
        MyBase.SetDataGridInColumn(value)
        If fldMarca Is Nothing OrElse value Is Nothing Then Return
        RemoveHandler value.DataSourceChanged, AddressOf Rejilla_DataSourceChanged
        AddHandler value.DataSourceChanged, AddressOf Rejilla_DataSourceChanged
        Rejilla_DataSourceChanged(value, EventArgs.Empty)
    End Sub

    Private Shared Sub Rejilla_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim grd = CType(sender, DataGrid)
        Dim lst = TryCast(grd.DataSource, ComponentModel.IBindingList)
        If lst Is Nothing Then Return
        Dim hdl As ComponentModel.ListChangedEventHandler = Sub(o, a) SueltaRejilla(grd, lst)
        AddHandler lst.ListChanged, hdl
        SueltaRejilla(grd, lst)
    End Sub

    ' An empty list has no current row (CurrentRowIndex -1, as on .NET), so the forms select none.
    Private Shared Sub SueltaRejilla(ByVal grd As DataGrid, ByVal lst As ComponentModel.IBindingList)
        fldMarca.SetValue(grd, False)
        If lst.Count = 0 Then fldCelda.SetValue(grd, New DataGridCell(-1, 0))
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
