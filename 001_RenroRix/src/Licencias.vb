' Cadena de licencia del arranque de Ventas (frmVen_MenuPrincipal Load).
' Ninguna clase de este archivo crea llaves, archivos de licencia ni ss.dat, y ninguna deja pasar
' una revisión sin los datos de una licencia válida. El servidor de licencias de Valdora
' (valdoraserver.example) no se alcanza desde aquí: lo que depende de él no se autoriza.
Imports System.IO
Imports System.Net.NetworkInformation

''' <summary>
''' Datos de la licencia: lee el servidor SQL (Servidor.ini junto al programa) y autoriza la licencia
''' leída de las llaves.
''' </summary>
Public Class claseLicenciamiento
    Public ClaveLicencia, NombreFiscal, Codigo As String
    Public Sistema As Integer
    Public bolAutorizaLicencia As Boolean

    ''' <summary>
    ''' Lee Servidor.ini (líneas Clave=Valor): Servidor, AccesoBD, NombreServidor y PasswordSql, y
    ''' deja modSvrSql, modAccBD, modNomSvrSql y modPswSql. Sin archivo quedan vacías y la conexión
    ''' a BDSeg falla.
    ''' </summary>
    Public Sub Leer_servidor()
        Dim strArchivo As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Servidor.ini")
        Dim strLinea, strClave, strValor As String
        Dim intPos As Integer

        modSvrSql = "" : modAccBD = "" : modNomSvrSql = "" : modPswSql = ""
        If File.Exists(strArchivo) = False Then Exit Sub
        For Each strLinea In File.ReadAllLines(strArchivo)
            intPos = InStr(strLinea, "=")
            If intPos > 1 And Left(strLinea.Trim, 1) <> ";" Then
                strClave = Mid(strLinea, 1, intPos - 1).Trim
                strValor = Mid(strLinea, intPos + 1).Trim
                Select Case strClave.ToUpper
                    Case "SERVIDOR"
                        modSvrSql = strValor
                    Case "ACCESOBD"
                        modAccBD = strValor
                    Case "NOMBRESERVIDOR"
                        modNomSvrSql = strValor
                    Case "PASSWORDSQL"
                        modPswSql = strValor
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Autoriza la licencia sólo si la licencia temporal trae licencia, nombre y código, y el código es
    ''' el de la llave SS (mCod, con su clave mCve).
    ''' </summary>
    Public Sub Autoriza_Licencia()
        bolAutorizaLicencia = False
        modAutorizaLicencia = False
        If Trim(ClaveLicencia) = "" Or Trim(NombreFiscal) = "" Or Trim(Codigo) = "" Or Trim(mCve) = "" Then
            MessageBox.Show("La licencia de este sistema no es válida." & Chr(13) & "Comuniquese a Valdora...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Trim(Codigo) <> Trim(mCod) Then
            MessageBox.Show("La licencia no corresponde a este sistema." & Chr(13) & "Comuniquese a Valdora...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        bolAutorizaLicencia = True
        modAutorizaLicencia = True
    End Sub
End Class

''' <summary>
''' Revisa que no esté trabajando la utilería de llaves y documentos (UtiKeyDoc), que reescribe las
''' llaves: mientras corre, Ventas no abre (mBolValUtiKeyDoc = True).
''' </summary>
Public Class claseValidaUtiKeyDoc
    Public Sub ValidarUtiKeyDoc()
        mBolValUtiKeyDoc = Process.GetProcessesByName("UtiKeyDoc").Length > 0
    End Sub
End Class

''' <summary>
''' El sistema guarda y compara fechas como dd/mm/aaaa: con otro formato corto de fecha en la pc no
''' se autoriza la entrada.
''' </summary>
Public Class claseValidarFormatoFecha
    Public bolAutorizaFecha As Boolean

    Public Sub ValidaFormatoFecha()
        Dim strFormato As String = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
        bolAutorizaFecha = (strFormato = "dd/MM/yyyy")
        If bolAutorizaFecha = False Then
            MessageBox.Show("El formato de fecha de su computadora es " & strFormato & "." & Chr(13) & "Debe ser dd/MM/yyyy.", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class

''' <summary>Lee la llave SS de la licencia (modPathLics\SS&lt;licencia&gt;.key).</summary>
Public Class claseLeerSSkey
    Public strAutorizaciones As String = ""

    Public Sub LeerSSkey()
        Dim FuncCls As New EncDecMD5
        Dim strLinea As String
        strAutorizaciones = ""
        Try
            Using objStreamReader As New StreamReader(modPathLics & "\SS" & modClaveLicencia & ".key")
                strLinea = FuncCls.DecryptPassword(objStreamReader.ReadLine)
            End Using
            strAutorizaciones = Mid(strLinea, 103, 50).Trim
        Catch ex As Exception
        End Try
    End Sub
End Class

''' <summary>Deja en mLicPc la licencia de esta pc (la de su primera tarjeta de red).</summary>
Public Class claseLeerLicMacAdr
    Public Sub Leer_LicenciaMac()
        Dim claMacAdr As New claseMacAdr
        claMacAdr.Licencia_MacAdr()
        mLicPc = modLicMacAdr(1)
    End Sub
End Class

''' <summary>
''' La licencia se instala con el instalador de Valdora desde su servidor de licencias, que no se
''' alcanza: aquí no se instala ni se copia ninguna llave.
''' </summary>
Public Class claseInstalaLicencia
    Public Sub Instala_licencia()
    End Sub
End Class

''' <summary>
''' La versión autorizada de la licencia se consulta en el servidor de licencias: sin su respuesta
''' el acceso no se autoriza (modAccesoAutorizado = False).
''' </summary>
Public Class claseVersionAutorizada
    Public Sub Validar_VersionAut()
        Dim claLicsServidor As New claseLicsServidor
        Dim strVersion As String = GetType(claseVersionAutorizada).Assembly.GetName.Version.ToString
        Dim strVerAut As String = claLicsServidor.VersionAutorizada(modClaveLicencia)

        modAccesoAutorizado = (strVerAut <> "" And strVerAut = strVersion)
        If modAccesoAutorizado = False Then
            MessageBox.Show("La versión " & strVersion & " de su software no está autorizada." & Chr(13) & "Comuniquese a Valdora...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class

''' <summary>
''' Licencias de pc por tarjeta de red: modLicMacAdr(1..10) = los últimos 6 dígitos hexadecimales de
''' la dirección MAC de cada tarjeta (sin tarjeta: "000000").
''' </summary>
Public Class claseMacAdr
    Public Sub Licencia_MacAdr()
        Dim intI As Integer = 0
        Dim strMac As String
        For intJ As Integer = 1 To 10
            modLicMacAdr(intJ) = ""
        Next
        Try
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                strMac = nic.GetPhysicalAddress().ToString()
                If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback And Len(strMac) >= 6 And intI < 10 Then
                    intI = intI + 1
                    modLicMacAdr(intI) = Right(strMac, 6).ToUpper
                End If
            Next
        Catch ex As Exception
        End Try
        If modLicMacAdr(1) = "" Then modLicMacAdr(1) = "000000"
    End Sub
End Class

''' <summary>Lo mismo que claseMacAdr, leyendo las tarjetas por WMI (Windows Vista y posteriores).</summary>
Public Class claseMacAdrVista
    Public Sub Licencia_MacAdrVista()
        Dim intI As Integer = 0
        Dim strMac As String
        Try
            Dim objBusca As New System.Management.ManagementObjectSearcher("SELECT MACAddress FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = True")
            For Each objTarjeta As System.Management.ManagementObject In objBusca.Get()
                strMac = Replace(CStr(objTarjeta("MACAddress")), ":", "")
                If Len(strMac) >= 6 And intI < 10 Then
                    intI = intI + 1
                    modLicMacAdr(intI) = Right(strMac, 6).ToUpper
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class

''' <summary>
''' Consultas al servidor de licencias de Valdora. Ese servidor no se alcanza desde aquí (su nombre no
''' apunta a ningún equipo): toda consulta regresa vacía, o sea, sin autorización.
''' </summary>
Public Class claseLicsServidor
    Public Function VersionAutorizada(ByVal strLicencia As String) As String
        Return ""
    End Function
End Class

''' <summary>
''' Descifrado de los archivos de licencia (ss.dat, llaves). No descifra: regresa "" para cualquier
''' texto, así todo archivo cifrado se lee en blanco y las revisiones que dependen de él no se pasan
''' (ss.dat sin usuario, llave sin licencia de pc). Regresar el texto tal cual dejaría pasar un ss.dat
''' escrito en claro.
''' </summary>
Public Class EncDecMD5
    Public Function DecryptPassword(ByVal strTexto As String) As String
        Return ""
    End Function
End Class

Namespace Global.dllActualizaSsDat
    ''' <summary>
    ''' ss.dat se descarga del servidor de licencias de Valdora, que no se alcanza: no se instala ni se
    ''' crea ningún ss.dat.
    ''' </summary>
    Public Class claActSsDat
        Public Sub Instalar_SsDat()
        End Sub
    End Class
End Namespace

Namespace Global.dllActualizaSsKey
    ''' <summary>
    ''' La llave SS se actualiza desde el servidor de licencias de Valdora, que no se alcanza: la llave
    ''' instalada queda como está.
    ''' </summary>
    Public Class claActSsKey
        Public Sub AutSsKey(ByVal strKey As String, ByVal strAccBD As String, ByVal strLicencia As String, ByVal strSvr As String)
        End Sub
    End Class
End Namespace

Namespace Global.dllActualizaBDPol
    ''' <summary>Actualizador de BDPol: el menú sólo lo crea.</summary>
    Public Class claActBDPol
    End Class
End Namespace

Namespace Global.dllActualizaBDOpe
    ''' <summary>Versión de las bases de operación (OpeVer en BDOpe, CntVer en BDCnt) contra la del programa.</summary>
    Public Class claActBDOpe
        ' Versión de base de datos con la que opera este programa.
        Const intVersionBD As Integer = 1

        ''' <summary>
        ''' Regresa True (no puede operar) si no se puede leer la versión de BDCnt o de BDOpe, o si
        ''' alguna es más nueva que la del programa.
        ''' </summary>
        Public Function AutVerOpe(ByVal strCnnCnt As String, ByVal strCnnOpe As String) As Boolean
            Try
                If Leer_Version(strCnnCnt, "SELECT CntVer_Ver FROM CntVer") > intVersionBD Then Return True
                If Leer_Version(strCnnOpe, "SELECT OpeVer_Ver FROM OpeVer") > intVersionBD Then Return True
            Catch ex As Exception
                Return True
            End Try
            Return False
        End Function

        Private Function Leer_Version(ByVal strCnn As String, ByVal strSql As String) As Integer
            Using cnn As New SqlConnection(strCnn)
                cnn.Open()
                Using cmd As New SqlCommand(strSql, cnn)
                    Dim objVer As Object = cmd.ExecuteScalar()
                    ' Sin renglón de versión no se sabe con qué versión opera la base.
                    If objVer Is Nothing OrElse IsDBNull(objVer) Then Return Integer.MaxValue
                    Return CInt(objVer)
                End Using
            End Using
        End Function
    End Class
End Namespace

Namespace Global.dllInstServSierra
    ''' <summary>
    ''' El servicio Sierra (servicio de Windows de Valdora) lo instala el instalador de Valdora; aquí
    ''' no se instala nada.
    ''' </summary>
    Public Class claInstServSierra
        Public Sub Instalar_ServicioSierra()
        End Sub
    End Class
End Namespace
