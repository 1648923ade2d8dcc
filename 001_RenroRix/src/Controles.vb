' Controles propios que usan las formas: la columna de DataGrid sin celda activa y las cajas de texto
' para cadenas e importes.

''' <summary>Columna de texto de DataGrid que nunca muestra la celda activa (de edición).</summary>
Public Class DataGridTextBoxColumnNoActiveCell
    Inherits DataGridTextBoxColumn

    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal displayText As String, ByVal cellIsVisible As Boolean)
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
