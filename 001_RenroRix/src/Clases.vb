Imports System.Data.SqlClient

''' <summary>Importe a letra de los documentos impresos; las formas sólo crean la instancia.</summary>
Public Class claseImporteAtexto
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
