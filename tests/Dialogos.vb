' Ayuda de las pruebas: cierra solos los cuadros de mensaje (MsgBox) y los diálogos que abren las formas,
' guardando su texto, para que una prueba no se quede esperando a una persona.
Imports System.Collections.Generic
Imports System.Linq

Public Module Dialogos
    Public Mensajes As New List(Of String)
    Public FormasCerradas As New List(Of Form)
    ''' <summary>Respuesta que reciben los mensajes que preguntan (Sí/No).</summary>
    Public Respuesta As DialogResult = DialogResult.Yes
    Private tmrRevisa As Timer
    Private arrTipos As String()

    ''' <summary>Desde ahora cierra cada MsgBox y cada forma modal cuyo tipo se nombre (p. ej. "frmVen_ImpReportes").</summary>
    Public Sub CierraMensajes(ByVal ParamArray tipos As String())
        Mensajes.Clear() : FormasCerradas.Clear() : Respuesta = DialogResult.Yes : arrTipos = tipos
        If tmrRevisa Is Nothing Then
            tmrRevisa = New Timer With {.Interval = 100}
            AddHandler tmrRevisa.Tick, AddressOf Revisa
        End If
        tmrRevisa.Start()
    End Sub

    Private Sub Revisa(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Mensajes.Add(If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                Dim bolPregunta = f.GetType().GetField("msgbox_buttons", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                f.DialogResult = If(bolPregunta IsNot Nothing AndAlso CInt(bolPregunta.GetValue(f)) >= 3, Respuesta, DialogResult.OK)
            ElseIf f.Modal AndAlso arrTipos IsNot Nothing AndAlso arrTipos.Contains(f.GetType().Name) Then
                FormasCerradas.Add(f) : f.Close()
            End If
        Next
    End Sub

    ''' <summary>Deja correr los eventos pendientes unos instantes.</summary>
    Public Sub Espera(Optional ByVal intMs As Integer = 300)
        Dim fin = DateTime.Now.AddMilliseconds(intMs)
        Do While DateTime.Now < fin
            Application.DoEvents() : Threading.Thread.Sleep(20)
        Loop
    End Sub
End Module
