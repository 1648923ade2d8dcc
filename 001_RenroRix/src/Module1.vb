' Registros de archivo de acceso aleatorio del menú principal (FileOpen/FilePut de longitud fija).
Module Module1
    ' Renglón de la llave SS de licencia (frmVen_MenuPrincipal.Licencia.vb Leer_Licencia_SSkey).
    Public Structure RegistroLicencia
        <VBFixedString(6)> Public Licencia As String
        <VBFixedString(80)> Public NombreFiscal As String
        <VBFixedString(8)> Public Codigo As String
        <VBFixedString(8)> Public Clave As String
    End Structure
    ' Renglón de la licencia temporal SS000000.key (Leer_LicenciaTemporal).
    Public Structure LicenciaTemporal
        <VBFixedString(6)> Public Licencia As String
        <VBFixedString(80)> Public NombreFiscal As String
        <VBFixedString(8)> Public Codigo As String
    End Structure
    ' Datos del servidor SQL (Servidor.ini, claseLicenciamiento.Leer_servidor).
    Public Structure RegistroServidor
        <VBFixedString(60)> Public Servidor As String
        <VBFixedString(6)> Public AccesoBD As String
        <VBFixedString(60)> Public NombreServidor As String
    End Structure
    ' Renglón de los archivos Temp1..5.dat (Grabar_Temp: registro de 128 bytes).
    Public Structure RegistroTem
        <VBFixedString(128)> Public RegTem As String
    End Structure
End Module
