Module Module1
    Public Structure RegistroLicencia
    End Structure
    Public Structure LicenciaTemporal
    End Structure
    Public Structure RegistroServidor
    End Structure
    Public Structure RegistroTem
        <VBFixedString(128)> Public RegTem As String
    End Structure
End Module
