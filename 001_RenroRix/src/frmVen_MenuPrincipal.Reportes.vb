' Handles this form's report, maintenance, security and help menu items, and holds helpers that
' load shared data from the security database. Most menu handlers set shared flags (mOpc, mImp,
' mImpReg, mBor or mCms) and then open a dialog modally, so the flags are already set while that
' dialog runs. The wait cursor is restored only after the dialog closes. Proc_ManualUsuario opens
' a local PDF or offers to download it through Traer_Documento, which uses the strDoc path set
' just before. The remaining routines read the years and options vectors into shared strings, run
' SQL text held in strDatos, check the PC license list and derive month data from modMesOpe and
' modAno.
Option Strict Off
Option Explicit On
Imports System.Security.Permissions
Imports Microsoft
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Management
Partial Public Class frmVen_MenuPrincipal
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------
    ' 03 feb 2006
    '----------------------------------------------------------------- 

#Region "Menu Reportes"

    ''' <summary>
    ''' Query mode (mOpc = 0) with mImp = 7; every other frmVen_ConsultarFol entry in the reports
    ''' menu uses mOpc = 1 and a distinct mImp from 0 to 6.
    ''' </summary>
    Private Sub mnuStaFac_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStaFac.Click

        ' The cursor is set before the dialog is built, so any slow setup while the form is
        ' created shows the wait cursor.
        Cursor.Current = Cursors.WaitCursor
        mOpc = 0 ' Consulta
        ' The flags below are assigned after the form is constructed but before ShowDialog, so
        ' they are in place once the dialog starts running.
        Dim frmVen_ConsultarFolA As New frmVen_ConsultarFol
        mImp = 7
        mImpReg = 0
        mBor = 0
        frmVen_ConsultarFolA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuRepFol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRepFol.Click

        Cursor.Current = Cursors.WaitCursor
        mOpc = 1 ' Reportes
        Dim frmVen_ConsultarFolA As New frmVen_ConsultarFol
        mImp = 0
        mImpReg = 0
        mBor = 0
        frmVen_ConsultarFolA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuRepVta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRepVta.Click

        Cursor.Current = Cursors.WaitCursor
        mOpc = 1 ' Reportes
        Dim frmVen_ConsultarFolA As New frmVen_ConsultarFol
        mImp = 1
        mImpReg = 0
        mBor = 0
        frmVen_ConsultarFolA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuRepEdoCta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRepEdoCta.Click

        Cursor.Current = Cursors.WaitCursor
        mOpc = 1 ' Reportes
        Dim frmVen_ConsultarFolA As New frmVen_ConsultarFol
        mImp = 2
        mImpReg = 0
        mBor = 0
        frmVen_ConsultarFolA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuRepFac_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRepFac.Click

        Cursor.Current = Cursors.WaitCursor
        mOpc = 1 ' Reportes
        Dim frmVen_ConsultarFolA As New frmVen_ConsultarFol
        mImp = 3
        mImpReg = 0
        mBor = 0
        frmVen_ConsultarFolA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuRepPed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRepPed.Click

        Cursor.Current = Cursors.WaitCursor
        mOpc = 1 ' Reportes
        Dim frmVen_ConsultarFolA As New frmVen_ConsultarFol
        mImp = 4
        mImpReg = 0
        mBor = 0
        frmVen_ConsultarFolA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Unlike the frmVen_ConsultarFol handlers, this one leaves mOpc as the last handler set it and
    ''' only resets mImp, mImpReg and mBor.
    ''' </summary>
    Private Sub mnuSalVenc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSalVenc.Click

        Cursor.Current = Cursors.WaitCursor
        Dim frmVen_ConsultarSaldosVencidosA As New frmVen_ConsultarSaldosVencidos
        mImp = 4
        mImpReg = 0
        mBor = 0
        frmVen_ConsultarSaldosVencidosA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuRepCms_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRepCms.Click

        Cursor.Current = Cursors.WaitCursor
        Dim frmVen_ConsultarAsesoresA As New frmVen_ConsultarAsesores
        ' ShowDialog blocks, so mCms stays "1" for the whole life of the dialog and goes back to
        ' "0" only after it closes.
        mCms = "1" ' Genera Reportes y consultas
        frmVen_ConsultarAsesoresA.ShowDialog()
        mCms = "0" ' restaura valor por default
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuRepVtaMes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRepVtaMes.Click

        Cursor.Current = Cursors.WaitCursor
        Dim frmVen_ConGpoVtaA As New frmVen_ConGpoVta
        frmVen_ConGpoVtaA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuRepVtaAnu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRepVtaAnu.Click

        Cursor.Current = Cursors.WaitCursor
        Dim frmVen_ConTotVtaA As New frmVen_ConTotVta
        frmVen_ConTotVtaA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuRepPag_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRepPag.Click

        Cursor.Current = Cursors.WaitCursor
        mOpc = 1 ' Reportes
        Dim frmVen_ConsultarFolA As New frmVen_ConsultarFol
        mImp = 5
        mImpReg = 0
        mBor = 0
        frmVen_ConsultarFolA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuRepEdoCtaRes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRepEdoCtaRes.Click

        Cursor.Current = Cursors.WaitCursor
        mOpc = 1 ' Reportes
        Dim frmVen_ConsultarFolA As New frmVen_ConsultarFol
        mImp = 6
        mImpReg = 0
        mBor = 0
        frmVen_ConsultarFolA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub
#End Region
#Region "Menu Mantenimiento"
    ''' <summary>
    ''' The two connection routines run after the parameters dialog closes, so they pick up any
    ''' values it changed in shared state.
    ''' </summary>
    Private Sub mnuManPar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuManPar.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmVen_ManPrmA As New frmVen_ManPrm

        frmVen_ManPrmA.ShowDialog()
        Conexion_a_Contabilidad()
        Conexion_a_Cxc()

        Cursor.Current = Cursors.Default

    End Sub

#End Region
#Region "Menu Mtto. de Ventas"
    ''' <summary>
    ''' Same entry as the folio reports with mImp = 0, but mBor = 1 marks the deletion variant of
    ''' the dialog.
    ''' </summary>
    Private Sub mnuBorFol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBorFol.Click

        Cursor.Current = Cursors.WaitCursor
        mOpc = 1
        Dim frmVen_ConsultarFolA As New frmVen_ConsultarFol
        mImp = 0
        mImpReg = 0
        mBor = 1
        frmVen_ConsultarFolA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuVta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVta.Click

        Cursor.Current = Cursors.WaitCursor
        Dim frmVen_ModifVentaA As New frmVen_ModVta2
        frmVen_ModifVentaA.ShowDialog()
        Cursor.Current = Cursors.Default

    End Sub
#End Region
#Region "Seguridad"
    Private Sub mnuConSeg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuConSeg.Click
        Cursor.Current = Cursors.WaitCursor
        Dim mWfrmVen_ConsultarSeguridad As New frmVen_ConsultarSeguridad
        mWfrmVen_ConsultarSeguridad.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub mnuBorSeg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBorSeg.Click
        Cursor.Current = Cursors.WaitCursor
        Dim mwfrmVen_BorrarSeguridad As New frmVen_BorrarSeguridad
        mwfrmVen_BorrarSeguridad.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

#End Region
#Region " Acerca de "

    Private Sub mnuAcercaDe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAcercaDe.Click
        Cursor.Current = Cursors.WaitCursor
        frmAcercaDe.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

#End Region
#Region " Manual del Usuario "

    ''' <summary>
    ''' Opens the user manual PDF, or offers to download it when the documentation folder exists but
    ''' the file does not.
    ''' </summary>
    Private Sub Proc_ManualUsuario()

        ' A missing documentation folder stops here, before the download offer, since there would
        ' be no folder to save the file into.
        ExisteCarpeta = Directory.Exists(strPathDocs)
        If ExisteCarpeta = False Then
            MessageBox.Show("No tiene instalado SierraDocs.", "SierraDocs no instalado...", _
                     MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' The current directory is changed so that the bare file name given to the process below
        ' resolves inside modPathPdf.
        ChDir(modPathPdf)
        strDoc = modPathPdf + "\" + strManualSis
        If File.Exists(strDoc) = False Then
            ' Button2 (No) is the default, so pressing Enter does not start a download.
            Respuesta = MessageBox.Show("Desea instalarlo del Servidor Sierra?" + Chr(13) + _
                                    "Nota: Requiere servicio de internet" + Chr(13) + _
                                    "Confirmar...", _
                                    "Documento no disponible...", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
                                    MessageBoxDefaultButton.Button2)
            ' DialogResult.Yes and MsgBoxResult.Yes share the value 6, and Option Strict Off
            ' allows the comparison.
            If Respuesta = MsgBoxResult.Yes Then
                Try
                    ' The file is already known to be missing here, so Kill usually throws, and
                    ' the empty Catch makes that harmless.
                    Kill(strDoc)
                Catch ex As Exception
                End Try

                Traer_Documento()
            End If
        Else
            Try

                ' WaitForExit keeps this menu handler blocked until the PDF viewer process ends.
                proProc = New System.Diagnostics.Process
                proProc.StartInfo.FileName = strManualSis
                proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proProc.Start()
                proProc.WaitForExit()
                proProc.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Downloads the manual to strDoc, so callers must set strDoc first, and deletes the local copy
    ''' when the transfer is cancelled or fails.
    ''' </summary>
    Private Sub Traer_Documento()
        ' 26 ene 06
        strFue = mPathUrl & strPathManOtr & strManualSis ' mtodo en Modulo General
        strDes = strDoc
        Try
            ' Arguments: user name and password, progress UI shown, a 500 ms connection timeout,
            ' overwrite an existing file, and throw if the user cancels, which sends a cancel into
            ' the Catch below.
            My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, _
                    mPswDoc, True, 500, True, _
                    Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)

            ' Dir returns an empty string when the file does not exist, so this checks that the
            ' download actually produced a file.
            If Dir(strDes) = "" Then
                MessageBox.Show("No localizó el documento solicitado..." + Chr(13) + _
                "El documento no está disponible, o" + Chr(13) + _
                "No se estableció comunicación con el Servidor Sierra.", "Status", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Documento instalado" + Chr(13) + _
                "Ya puede consultarlo", "Satus", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            bolError = False
        Catch ex As Exception

            MessageBox.Show("Operación cancelada...", "Status...")

            bolError = True
        End Try

        ' Cleanup runs outside the Try so that a partial file left by a cancelled or failed
        ' download is removed.
        If bolError = True Then
            Try
                Kill(strDes) ' Query de borrado archivo si hubo cancelación
            Catch ex As Exception
            End Try

        End If

    End Sub

#End Region
#Region " Tranferir a PC  "

    ''' <summary>
    ''' Creates temporary files, runs an external transfer program from modPathCarpPcHtp and waits
    ''' for it, then removes the temporaries.
    ''' </summary>
    Private Sub Traer_Archivo_Http()

        '--------------------------------[ Crear Temporales ]--------------------------------
        Call Crear_Temps()
        '------------------------------------------------------------------------------------

        ' Inicia tranferencia 
        ChDir(modPathCarpPcHtp)
        'Datos tomados de PC local, por ende no se agrega strLetraDriveDestino a strSistema
        strSistema = strPF + "\Utilerias SIERRA\Utilerias de Base de Datos SQL\TrfHtp.exe"

        ' Errors are only reported, not rethrown, so Borrar_Temp below runs whether or not the
        ' program started.
        Try
            proLoc = New System.Diagnostics.Process

            proLoc.StartInfo.FileName = strSistema
            proLoc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proLoc.Start()
            proLoc.WaitForExit()
            proLoc.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString & Chr(13) & strMensaje, "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

        Call Borrar_Temp() 'Con ella elimina temporales

    End Sub

#End Region
#Region " Lee/actual/arma vectores "

    ''' <summary>
    ''' Loads the years vector for strClaveAnos from SegAnos into both strVectorAnos and
    ''' modVectorAnos.
    ''' </summary>
    Private Sub Leer_VectorAnos()

        Try
            ' The connection string is assigned on each call before Open, because the Finally
            ' block disposes the connection at the end of every call.
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            strAnos = "SELECT * FROM SegAnos WHERE SegAnos_Clave = @Clave"
            cmdDatos = New SqlCommand(strAnos, cnnBDSEG)
            ' A blank key becomes DBNull, and "= NULL" matches no row under standard SQL null
            ' rules, so a blank key ends in the "No existe" branch.
            cmdDatos.Parameters.AddWithValue("@Clave", If(strClaveAnos.ToString.Trim = "", CObj(DBNull.Value), strClaveAnos.ToString.Trim))
            darTemp = cmdDatos.ExecuteReader
            If darTemp.HasRows Then
                If darTemp.Read = True Then
                    ' Column 1 must hold a non-null string, otherwise GetString throws and the
                    ' Catch reports it.
                    strVectorAnos = darTemp.GetString(1)
                    modVectorAnos = strVectorAnos
                Else
                    MessageBox.Show("Error al leer registro: " + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show("No existe: " & Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al leer registro: " + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            ' The reader is closed before the connection it uses.
            If darTemp IsNot Nothing Then darTemp.Close()
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Runs the statement text in strDatos against the security database; the caller builds that
    ''' text, often with PreparaStr.
    ''' </summary>
    Private Sub Actualiza_datos()

        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDSEG)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDSEG.Close()
            cmdDatos.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Same as Actualiza_datos but against the operations database connection.
    ''' </summary>
    Private Sub Actualiza_datosOpe()

        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cmdDatos.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Makes a SQL literal: a blank or all-space value gives unquoted NULL; otherwise single quotes
    ''' are doubled and the trimmed text is wrapped in quotes, e.g. " O'Neil " becomes 'O''Neil'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String

        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If

    End Function
    ''' <summary>
    ''' Builds full image file paths from modPathImag; nothing here checks that the files exist.
    ''' </summary>
    Private Sub Carga_ParametrosImagenes()

        modLogoChico = modPathImag + "\Sierra1x.png"
        modLogoGrande = modPathImag + "\Sierra1.png"
        modLogoSolo = modPathImag + "\Sierra6.jpg"
        modLogoSierra = modPathImag + "\Sierra4.jpg"
        modSierraNet = modPathImag + "\SierraNet.png"

    End Sub
    ''' <summary>
    ''' Sets bolExisteLicPc by looking for mLicPc among entries 1 to 10 of modLicMacAdr; when modCnx
    ''' is 1 the check is skipped and the flag is set directly.
    ''' </summary>
    Private Sub Leer_mLicPc()

        bolExisteLicPc = False

        '----------------------------------[ ConexionExterna ]-----------------------------
        'modConexionExterna:
        '       1 = Oficina 
        '       2 = HOME
        '       3 = Donde cliente                        

        If modCnx <> 1 Then ' Check de clientes 
            ' The call comes before the loop because the loop reads modLicMacAdr right after it.
            claLicMacAdr.Licencia_MacAdr()
            For intI = 1 To 10
                If modLicMacAdr(intI) = mLicPc Then ' mLicPc es setteada en PideLicenciaMacAdr.vb
                    bolExisteLicPc = True
                    Exit For
                End If
            Next intI

            If bolExisteLicPc = True Then
            ElseIf strVerSO >= "6" Then ' Check de lic de PC
                claLicMacAdrVista.Licencia_MacAdrVista()
                For intI = 1 To 10
                    If modLicMacAdr(intI) = mLicPc Then ' mLicPc es setteada en PideLicenciaMacAdr.vb
                        bolExisteLicPc = True
                        Exit For
                    End If
                Next intI
            End If
        Else
            bolExisteLicPc = True
        End If

    End Sub

    ''' <summary>
    ''' Loads the signed-on user's name and options vector from SegOpciones, counts the enabled
    ''' options into intOpc, and publishes the vector in modOpciones.
    ''' </summary>
    Private Sub Leer_Opciones()

        Try

            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            strOpciones = "SELECT * FROM SegOpciones WHERE SegOpciones_ClaveUsuarioSistema = @Usuario"
            cmdDatos = New SqlCommand(strOpciones, cnnBDSEG)
            cmdDatos.Parameters.AddWithValue("@Usuario", If(strUsuarioSistema.ToString.Trim = "", CObj(DBNull.Value), strUsuarioSistema.ToString.Trim))
            darTemp = cmdDatos.ExecuteReader

            If darTemp.HasRows Then
                If darTemp.Read = True Then
                    strNombre = darTemp.GetString(1).Trim
                    strVectorOpciones = darTemp.GetString(2)
                    intOpc = 0
                    For intI = 1 To intMaxOpc
                        ' Val of each character adds 1 for "1" and 0 for "0", a blank or a
                        ' non-digit; e.g. "1011" with intMaxOpc = 4 gives intOpc = 3.
                        intOpc = intOpc + Val(Mid(strVectorOpciones, intI, 1))
                    Next intI
                Else
                    MessageBox.Show("Error al leer registro: " + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                ' No row for the user leaves intOpc at 0, and strNombre keeps whatever value it
                ' held before this call.
                intOpc = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            If darTemp IsNot Nothing Then darTemp.Close()
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try


        ' An empty name counts as no record, and all 100 options become "0", so Autoriza_Opciones
        ' then disables every menu whose index is within the vector.
        If strNombre = "" Then
            bolExisteRegistro = False
            strVectorOpciones = StrDup(100, "0")
        Else
            bolExisteRegistro = True
            If strVectorOpciones = "" Then
                strVectorOpciones = StrDup(100, "0")
            End If
        End If

        modOpciones = strVectorOpciones

    End Sub

    ''' <summary>
    ''' Maps Val(modMesOpe) to a Spanish month name, e.g. "03" gives 3 and "Marzo"; values outside 1
    ''' to 12 leave modNomMes unchanged.
    ''' </summary>
    Private Sub Nombre_Mes()

        Select Case Val(modMesOpe) ' Nombre del mes
            Case 1
                modNomMes = "Enero"
            Case 2
                modNomMes = "Febrero"
            Case 3
                modNomMes = "Marzo"
            Case 4
                modNomMes = "Abril"
            Case 5
                modNomMes = "Mayo"
            Case 6
                modNomMes = "Junio"
            Case 7
                modNomMes = "Julio"
            Case 8
                modNomMes = "Agosto"
            Case 9
                modNomMes = "Septiembre"
            Case 10
                modNomMes = "Octubre"
            Case 11
                modNomMes = "Noviembre"
            Case 12
                modNomMes = "Diciembre"
        End Select

    End Sub

    ''' <summary>
    ''' Sets modDia to the last day of month modMesOpe; months outside 1 to 12 leave modDia
    ''' unchanged.
    ''' </summary>
    Private Sub Calcular_UltDia()

        Select Case Val(modMesOpe) ' Calculo ultimo dia
            Case 1, 3, 5, 7, 8, 10, 12
                modDia = 31
            Case 4, 6, 9, 11
                modDia = 30
            Case 2
                ' Subtracting 1900 does not change the remainder by 4, so the rule is "year
                ' divisible by 4", e.g. modAno "1996" gives 96 Mod 4 = 0 and 29 days.
                If (Val(modAno) - 1900) Mod 4 = 0 Then
                    modDia = 29
                Else
                    modDia = 28
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Enables ctrlMenu(j) only when character j of strVectorOpciones is "1", so Leer_Opciones must
    ''' run first; positions beyond the vector's length make Mid return "", which disables that
    ''' menu.
    ''' </summary>
    Private Sub Autoriza_Opciones()


        For intJ = 1 To intMaxOpc
            If Mid(strVectorOpciones, intJ, 1) = "1" Then ' Check de autorizacion
                ctrlMenu(intJ).Enabled = True
            Else
                ctrlMenu(intJ).Enabled = False
            End If
        Next intJ

    End Sub
#End Region
End Class
