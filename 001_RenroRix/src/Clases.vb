Public Class claseImporteAtexto
End Class
Public Class claseExhibeLogo
    Public clase_imgLogo, clase_imgSierra, clase_imgSierraNet As Image
    Public Sub clase_ExhibeLogo()
    End Sub
End Class
Public Class claseRegistraSeguridad
    Public Sub Registrar(ByVal strTipo As String, ByVal strActividad As String)
    End Sub
End Class
