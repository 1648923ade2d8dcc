Imports System.Data.SqlClient

''' <summary>
''' Convierte un importe a letra para los documentos impresos (recibos de pagos y comisiones):
''' 1,234.50 da "MIL DOSCIENTOS TREINTA Y CUATRO PESOS 50/100 M.N.".
''' </summary>
Public Class claseImporteAtexto
    Private strUnidades() As String = {"", "UN", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE", _
        "DIEZ", "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISÉIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE", _
        "VEINTE", "VEINTIÚN", "VEINTIDÓS", "VEINTITRÉS", "VEINTICUATRO", "VEINTICINCO", "VEINTISÉIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
    Private strDecenas() As String = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
    Private strCentenas() As String = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", _
        "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}

    Public Function clase_ImporteAtexto(ByVal decImporte As Decimal) As String
        Dim lngPesos As Long, intCentavos As Integer, strMoneda As String
        decImporte = Math.Round(decImporte, 2, MidpointRounding.AwayFromZero)
        lngPesos = CLng(Decimal.Truncate(decImporte))
        intCentavos = CInt((decImporte - lngPesos) * 100)
        If lngPesos = 1 Then
            strMoneda = " PESO "
        ElseIf lngPesos > 0 And lngPesos Mod 1000000 = 0 Then
            strMoneda = " DE PESOS "
        Else
            strMoneda = " PESOS "
        End If
        Return If(lngPesos = 0, "CERO", Letras(lngPesos)) & strMoneda & Format(intCentavos, "00") & "/100 M.N."
    End Function

    Private Function Letras(ByVal lngNumero As Long) As String
        Dim strTexto As String, lngResto As Long
        If lngNumero >= 1000000 Then
            strTexto = If(lngNumero \ 1000000 = 1, "UN MILLÓN", Letras(lngNumero \ 1000000) & " MILLONES")
            lngResto = lngNumero Mod 1000000
        ElseIf lngNumero >= 1000 Then
            strTexto = If(lngNumero \ 1000 = 1, "MIL", Letras(lngNumero \ 1000) & " MIL")
            lngResto = lngNumero Mod 1000
        ElseIf lngNumero = 100 Then
            Return "CIEN"
        ElseIf lngNumero > 100 Then
            strTexto = strCentenas(lngNumero \ 100)
            lngResto = lngNumero Mod 100
        ElseIf lngNumero >= 30 Then
            Return strDecenas(lngNumero \ 10) & If(lngNumero Mod 10 > 0, " Y " & strUnidades(lngNumero Mod 10), "")
        Else
            Return strUnidades(lngNumero)
        End If
        If lngResto > 0 Then strTexto &= " " & Letras(lngResto)
        Return strTexto
    End Function
End Class

''' <summary>Carga las imágenes del logo (rutas del módulo) para el menú y las formas.</summary>
Public Class claseExhibeLogo
    Public clase_imgLogo, clase_imgSierra, clase_imgSierraNet As Image

    Public Sub clase_ExhibeLogo()
        clase_imgLogo = Carga_Imagen(modLogoChico)
        clase_imgSierra = Carga_Imagen(modLogoSierra)
        clase_imgSierraNet = Carga_Imagen(modSierraNet)
    End Sub

    ''' <summary>Una imagen que falta se exhibe en blanco.</summary>
    Private Function Carga_Imagen(ByVal strRuta As String) As Image
        Try
            Return Image.FromFile(strRuta.Replace("\"c, IO.Path.DirectorySeparatorChar))
        Catch ex As Exception
            Return New Bitmap(1, 1)
        End Try
    End Function
End Class

''' <summary>Registra la actividad del usuario en la bitácora de seguridad (BDSeg, SegBitacora).</summary>
Public Class claseRegistraSeguridad
    Public Sub Registrar(ByVal strTipo As String, ByVal strActividad As String)
        Dim cnnBDSeg As New SqlConnection
        Try
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            Dim cmdSeg As New SqlCommand("INSERT INTO SegBitacora (SegBitacora_Fec, SegBitacora_Usu, SegBitacora_Nom, SegBitacora_Sis, SegBitacora_Tip, SegBitacora_Act) " & _
                "VALUES (@Fec, @Usu, @Nom, @Sis, @Tip, @Act)", cnnBDSeg)
            cmdSeg.Parameters.AddWithValue("@Fec", Now)
            cmdSeg.Parameters.AddWithValue("@Usu", If(modClaveUsuario, ""))
            cmdSeg.Parameters.AddWithValue("@Nom", If(modNombreUsuarioAcceso, ""))
            cmdSeg.Parameters.AddWithValue("@Sis", CStr(modSistema))
            cmdSeg.Parameters.AddWithValue("@Tip", If(strTipo, ""))
            cmdSeg.Parameters.AddWithValue("@Act", Mid(If(strActividad, ""), 1, 250))
            cmdSeg.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDSeg.Close()
        End Try
    End Sub
End Class
