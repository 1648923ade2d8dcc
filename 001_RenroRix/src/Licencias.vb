Public Class claseLicenciamiento
    Public ClaveLicencia, NombreFiscal, Codigo As String
    Public Sistema As Integer
    Public bolAutorizaLicencia As Boolean
    Public Sub Leer_servidor()
    End Sub
    Public Sub Autoriza_Licencia()
    End Sub
End Class
Public Class claseValidaUtiKeyDoc
    Public Sub ValidarUtiKeyDoc()
    End Sub
End Class
Public Class claseValidarFormatoFecha
    Public bolAutorizaFecha As Boolean
    Public Sub ValidaFormatoFecha()
    End Sub
End Class
Public Class claseLeerSSkey
    Public Sub LeerSSkey()
    End Sub
End Class
Public Class claseLeerLicMacAdr
    Public Sub Leer_LicenciaMac()
    End Sub
End Class
Public Class claseInstalaLicencia
    Public Sub Instala_licencia()
    End Sub
End Class
Public Class claseVersionAutorizada
    Public Sub Validar_VersionAut()
    End Sub
End Class
Public Class claseMacAdr
    Public Sub Licencia_MacAdr()
    End Sub
End Class
Public Class claseMacAdrVista
    Public Sub Licencia_MacAdrVista()
    End Sub
End Class
Public Class claseLicsServidor
End Class
Public Class EncDecMD5
    Public Function DecryptPassword(ByVal strTexto As String) As String
        Return ""
    End Function
End Class
Namespace Global.dllActualizaSsDat
    Public Class claActSsDat
        Public Sub Instalar_SsDat()
        End Sub
    End Class
End Namespace
Namespace Global.dllActualizaSsKey
    Public Class claActSsKey
        Public Sub AutSsKey(ByVal strKey As String, ByVal strAccBD As String, ByVal strLicencia As String, ByVal strSvr As String)
        End Sub
    End Class
End Namespace
Namespace Global.dllActualizaBDPol
    Public Class claActBDPol
    End Class
End Namespace
Namespace Global.dllActualizaBDOpe
    Public Class claActBDOpe
        Public Function AutVerOpe(ByVal strCnnCnt As String, ByVal strCnnOpe As String) As Boolean
            Return True
        End Function
    End Class
End Namespace
Namespace Global.dllInstServSierra
    Public Class claInstServSierra
        Public Sub Instalar_ServicioSierra()
        End Sub
    End Class
End Namespace
