Imports System.IO
Partial Public Class frmVen_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Start-up runs as a chain of gates: each failed check shows a message or not, closes the form
    ''' and leaves, so every later step relies on globals set by the earlier ones.
    ''' modAccesoAutorizado is set True only after the entry record is written near the end, and the
    ''' Closed handler below logs the exit only when that flag is True.
    ''' </summary>
    Private Sub frmVen_MenuPrincipal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ''==============================================================================
        ''Leer Módulo
        Leer_mMet()

        '''Si ya hay uno en ejecucion se sale de esta instancia
        If File.Exists(strPathDocs & "\valdora.txt") = False Then
            ' GetProcessesByName counts every process with this executable's name, including this
            ' one, so a length above 1 means another copy is running. The check is skipped
            ' whenever the marker text file exists under strPathDocs, which lets several copies
            ' run side by side.
            Dim p() As Process = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
            If p.Length > 1 Then
                Beep()
                MessageBox.Show("Este sistema ya está en ejecución...", "Ventas", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If

        ''==============================================================================
        ''Validar Version instalada de software
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        ' A 32-bit process on 64-bit Windows sees "x86" here and takes the Else branch, where
        ' programfiles already points to the 32-bit folder. Only a 64-bit process gets "AMD64" and
        ' asks for programfiles(x86) explicitly, so both cases resolve to the same base folder.
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        ' ValidarUtiKeyDoc reports through mBolValUtiKeyDoc; a True value after the call ends
        ' start-up at once, without any message from this method.
        claValUtiKeyDoc.ValidarUtiKeyDoc()
        If mBolValUtiKeyDoc = True Then
            Me.Close()
            Exit Sub
        End If

        InstServSierra.Instalar_ServicioSierra()


        ''Definición de Url de trabajo 
        mPathUrl = "http://" & mSvr

        ' nom later receives the full path of the main executable, once for the display step and
        ' again before its version is read.
        Dim nom As String

        ''==================================================================================================
        ''VERSIONES DE ST
        ActualizaSsDat.Instalar_SsDat()
        ' The ss.dat checks below read mPswUsr and mFecVal as they stand after Instalar_SsDat and
        ' Leer_SsDat, so these two calls must come first.
        Leer_SsDat()

        ''=================================================================================================================================
        ''Verificacion de la existencia del archivo ss.dat
        ''si no cuenta con ese archivo NO PUEDE OPERAR
        ''se verifica la fecha en pc y la fecha de vencimiento
        strPathSsDat = strPF & strDirUti & "ss.dat"
        ' strPathSsDat is built from strPF, so it depends on the Program Files choice made above.
        If File.Exists(strPathSsDat) = False Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & "Comuniquese a Valdora...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        Else
            'Esta bloqueado?
            If mPswUsr = "" Then
                ' An empty mPswUsr is treated as a blocked installation and gets the same message
                ' as a missing ss.dat.
                Beep()
                MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & "Comuniquese a Valdora...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
            '
            'Si pc menor que variable es que sta desactivado reloj de PC
            Dim dtFecPc As Date
            ' If mFecVal cannot become a Date, the fallback is today, so the clock check below
            ' passes instead of failing.
            Try
                dtFecPc = mFecVal
            Catch ex As Exception
                dtFecPc = Today.Date
            End Try
            ' A stored date later than the PC date means the clock was set back. Example: mFecVal
            ' is 15 March and the PC says 10 March; 10 < 15, so the program refuses to start.
            If Today.Date < dtFecPc Then
                Beep()
                MessageBox.Show("La fecha de su computadora es incorrecta..." & Chr(13) & "Comuniquese a Valdora...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If

        ''==================================
        ''Definir Ambiente de Trabajo
        windir = Environment.GetEnvironmentVariable("windir")
        ' Only the major part of the OS version is kept in strVerSO.
        strVerSO = System.Environment.OSVersion.Version.Major

        ''==================================================================================================
        ''Clave del año
        strClaveAnos = "0001"

        ''==================================================================================================
        ''Se crea la variable de Años en ejecución
        modVectorAnos = Space(200)

        ''=================================================================================================================================
        ''Definicion de coneccion con SQL
        Define_conexion()

        '==============================================================================
        'Valida que no se haya alterado la fecha de la pc
        claValFormatoFecha.ValidaFormatoFecha()
        bolAutorizafecha = claValFormatoFecha.bolAutorizaFecha
        ' ValidaFormatoFecha leaves its verdict in bolAutorizaFecha; False ends start-up without a
        ' message from this method.
        If bolAutorizafecha = False Then
            Me.Close()
            Exit Sub
        End If


        'Reviso si no se desactivo el acceso
        If PruebaConexion_BDSeg("", "", "") <> "" Then modAccesoAutorizado = False : Me.Close() : Exit Sub

        ''==================================================================================================
        ''Carga parametros de imagenes
        Carga_ParametrosImagenes()
        Leer_LicenciaTemporal()

        ''Lectura de licencia ss key
        Leer_Licencia_SSkey()
        ' Leer_Licencia_SSkey must set mExisteLicSs; False closes the form.
        If mExisteLicSs = False Then
            Me.Close()
            Exit Sub
        End If

        ' The key joins the licence code and the PC licence with an underscore, e.g. "0005" and
        ' "ABC" give "0005_ABC".
        strKey = modClaveLicencia & "_" & modLicPc

        ActualizaSskey.AutSsKey(strKey, modAccBD, modClaveLicencia, modNomSvrSql)

        claLeerSSkey.LeerSSkey()
        'Actualización de autorizaciones
        modAutorizaciones = strAutorizacionesSS

        InstalaLicencia.Instala_licencia()

        'Prueba de autorizacion para poder seguir usando el software
        strCnx = modCnx
        ' modCnx is saved in strCnx and restored after the block. mSta starts at "1", so if the
        ' status cannot be read the licence counts as active.
        mSta = "1"
        Try
            ' The status server uses a fixed address with the sa login and modPswSql; only the
            ' catalog BDAut is read here.
            strCnnBDAut = "Data Source=valdoraserver.example,1433;User ID=sa;Password=" & modPswSql & ";Initial Catalog=BDAut"
            cnnBDAut.ConnectionString = strCnnBDAut

            ' Any failure from Open onward jumps to the empty Catch, so Verificar_Uso and the
            ' later Close calls are skipped and start-up simply continues.
            cnnBDAut.Open()
            Leer_StatusActivo()
            'Si la licencia no esta activa no abre
            If mSta = "0" Then
                ' The connection is closed and disposed before leaving, because the normal Close
                ' at the end of the Try is never reached on this path.
                MessageBox.Show("Su licencia no está activa." & Chr(13) & "Comuniquese a Valdora Soft...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cnnBDAut.Close()
                cnnBDAut.Dispose()
                Me.Close()
                Exit Sub
            End If
            ''==============================================================================
            ''se agregado la función de Verificar_Uso para obtener su ip
            Verificar_Uso()

            cnnBDAut.Close()
            cnnBDAut.Dispose()
        Catch ex As Exception
        End Try
        'Se regresa la conexión
        modCnx = strCnx
        ' modCnx is recomputed from the access code right after being restored, so the restored
        ' value is overwritten. Unknown codes fall back to 0. Later, 0 and 2 select local document
        ' folders, 1 selects a server share, and 2 also changes the entry activity word.
        Select Case modAccBD
            Case "010010"
                modCnx = 0
            Case "010110"
                modCnx = 1
            Case "011010"
                modCnx = 2
            Case Else
                modCnx = 0
        End Select
        ' Leer_LicenciaMac fills the values compared below; any difference between mLicPc and
        ' mLicAutPc blocks this PC and shows its licence id.
        claLeerLicmacAdr.Leer_LicenciaMac()
        'Validar la licencia 
        If mLicPc <> mLicAutPc Then
            MessageBox.Show("Este sistema no está autorizado" & Chr(13) & "para operar en esta pc." & Chr(13) & "La licencia de esta pc es " & mLicPc.ToString & "", "Sistema no autorizado ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        ' Panel 6 of the status bar shows the PC licence id.
        sbaPrincipal.Panels(6).Text = mLicPc

        ''Definir Ambiente de Trabajo
        modAutorizaLicencia = False
        ' All four properties must be set before Autoriza_Licencia, and the verdict is then read
        ' from bolAutorizaLicencia.
        claLic.ClaveLicencia = modClaveLicencia
        claLic.NombreFiscal = modNombreEmpresa
        claLic.Codigo = modCodigo
        claLic.Sistema = modSistema
        claLic.Autoriza_Licencia()

        bolAutorizaLicencia = claLic.bolAutorizaLicencia
        If bolAutorizaLicencia = False Then
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        'Mando a validar su version autorizada
        claVersionAut.Validar_VersionAut()
        ' Validar_VersionAut reports only through modAccesoAutorizado, so the flag has to be
        ' tested right after the call.
        If modAccesoAutorizado = False Then
            Me.Close()
            Exit Sub
        End If

        'Inicio
        frmSplash.ShowDialog()
        ' The splash and the login dialog are modal, so modPassword is read only after the user
        ' closes the login form. It must hold a value CBool can convert, since CBool throws on
        ' text such as an empty string.
        frmAcceso.ShowDialog()

        '========================================================
        ' Acceso por contraseña
        '========================================================
        If CBool(modPassword) = False Then
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        ' Timer2 is started only once the password is accepted.
        Timer2.Enabled = True

        ''Se localizó la clase y se envian archivos para que sean asignados a las imagenes
        claExhibeLogo.clase_ExhibeLogo()
        ' The same logo image goes to both picture boxes.
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        PicLogoF.Image = claExhibeLogo.clase_imgLogo
        PicSierra.Image = claExhibeLogo.clase_imgSierra
        picNet.Image = claExhibeLogo.clase_imgSierraNet

        ''=================================================================================================================================================================================================
        '' III_1. Programa principal
        '' Sección de exhibición del software
        ''=================================================================================================================================================================================================
        ''3.- Identificar los datos de la empresa licenciataria y del usuario de entrada
        sbaPrincipal.Panels(0).Text = modClaveLicencia
        ' Status bar panels 0 to 3 show licence code, company name, user code and user name, in
        ' that order.
        sbaPrincipal.Panels(1).Text = modNombreEmpresa
        sbaPrincipal.Panels(2).Text = modClaveUsuarioAcceso
        sbaPrincipal.Panels(3).Text = modNombreUsuarioAcceso

        ''4.- Programa principal
        strPath = "\Valdora Soft\Ventas\"
        nom = "RenroRix.Exe"
        nom = strPF & strPath & nom

        '======================================================
        ''Registro de inicio de actividades del usuario
        '======================================================
        strUsuarioSistema = modClaveUsuario & modSistema

        '1.- Realizar la autorización de opciones permitidas por considerar
        Leer_Opciones()
        ' intOpc of zero means no options assigned, and the user is turned away.
        If intOpc = 0 Then
            MessageBox.Show("No tiene opciones asignadas." & Chr(13) & "El supervisor debe autorizarle opciones, " & Chr(13) & "en el Sistema de Seguridad.", "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        modstrBDSEG = "BDSeg"
        ' The security database connection string turns pooling off, as do the other connection
        ' strings built here.
        modstrCnnBDSEG = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDSEG & ";POOLING=FALSE"

        ' Strings are immutable, so the Mid edit below changes only strVectorOpciones and leaves
        ' modOpciones as it was.
        strVectorOpciones = modOpciones
        '
        ''2.- Ubicación del año de operación
        Leer_VectorAnos()

        ' Each system owns four characters of strVectorAnos. Example: modSistema 3 starts at 4*2+1
        ' = 9 and takes characters 9 to 12.
        modAno = Mid(strVectorAnos, 4 * (modSistema - 1) + 1, 4)

        '3.- Establecer Bases de Datos
        '    a.- Definir bases
        '*BaseDot
        modstrBDDot = "BDDot_" & modClaveLicencia
        ' Database names combine the licence code and, for the yearly ones, the year. Example:
        ' "0005" and "2024" give BDOpe_0005_2024.
        modstrcnnBDDot = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDDot & ";POOLING=FALSE"

        '*BasePol
        modstrBDPol = "BDPol"
        modstrcnnBDPol = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDPol & ";POOLING=FALSE"

        '*BaseOpe
        modstrBDOpe = "BDOpe_" & modClaveLicencia & "_" & modAno
        modstrcnnBDOpe = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDOpe & ";POOLING=FALSE"

        '*BaseCxc
        modstrBDCxc = "BDCxc_" & modClaveLicencia & "_" & modAno
        modstrcnnBDCxc = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCxc & ";POOLING=FALSE"

        '*BaseCnt
        modstrBDCnt = "BDCnt_" & modClaveLicencia & "_" & modAno
        modstrcnnBDCnt = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCnt & ";POOLING=FALSE"

        ''Seleccion del Año de trabajo
        If mMet = 1 Then
            ' When mMet is 1 the multi-year flag at position intAA is cleared, so the year dialog
            ' below is skipped.
            Mid(strVectorOpciones, intAA, 1) = "0"
        End If

        'Si esta habilitado el modulo de uso de regiones anuales 
        'e=1 multiregion sino=0
        If Mid(strVectorOpciones, intAA, 1) = "1" Then
            '==================================================================================
            'Define el año de trabajo
            '==================================================================================
            frmAnoOperacion.ShowDialog()

            ' The three yearly connection strings are rebuilt from the current database names, so
            ' any name change made while the year dialog was open takes effect.
            modstrcnnBDOpe = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDOpe & ";POOLING=FALSE"

            modstrcnnBDCxc = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCxc & ";POOLING=FALSE"

            modstrcnnBDCnt = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCnt & ";POOLING=FALSE"


        End If

        '===================================================================================
        'Verificar conexión de Base de Datos
        '===================================================================================
        If Me.PruebaConexion_BDOpe("", "", "") <> "" Then frmMsgConecSql.Close() : modAccesoAutorizado = False : Me.Close() : Exit Sub
        ' Each test returns a non-empty string on failure; the connection message form is closed
        ' before the menu closes.
        If Me.PruebaConexion_BDCxc("", "", "") <> "" Then frmMsgConecSql.Close() : modAccesoAutorizado = False : Me.Close() : Exit Sub
        If Me.PruebaConexion_BDCnt("", "", "") <> "" Then frmMsgConecSql.Close() : modAccesoAutorizado = False : Me.Close() : Exit Sub

        '=============================================================
        'Saber si todos los bd han sido actualizados

        bolError = ActualizaBDope.AutVerOpe(modstrcnnBDCnt, modstrcnnBDOpe)
        ' AutVerOpe returns True when the databases do not match this software, and start-up
        ' stops.
        If bolError = True Then Beep() : MessageBox.Show("La versión instalada de su software no puede operar con esta Base de Datos." & Chr(13) & "Instale la versión mas actualizada de software.", "Versión de software no compatible") : Me.Close() : Exit Sub

        'Carga Controles
        Carga_controles()

        ' Options are authorised only after Carga_controles, so the controls exist when they are
        ' enabled or disabled.
        Autoriza_Opciones()
        'Acul
        strTipo = "E"
        'Entradas-Aperturas
        If modCnx = 2 Then strActividad = "Entradas" Else strActividad = "Entrada"
        'Llamada al procedimiento que registra los datos al archivo de seguridad
        Registra_seguridad()

        '================================================================================================================================================================================================
        ' 5_Autorizar el acceso
        ' Una vez que el control ha sido pasado con éxito, ya se puede acceder al programa
        '================================================================================================================================================================================================
        modAccesoAutorizado = True

        '========================================================
        ' Actualiza información
        '========================================================
        Leer_Parametros()
        ' The parameter readers run after the connection strings and modAno are final, since they
        ' depend on them.
        Leer_ParametrosOpe()
        Leer_ParametrosPol()
        Nombre_Mes()
        Calcular_UltDia()
        Autoriza_botones()

        ' modNomMes is displayed after Nombre_Mes has been called.
        lblNomMes.Text = modNomMes

        ' strPF is recomputed with the same rule used earlier; the architecture is kept in strPF2,
        ' which the DLL step below tests.
        strPF2 = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF2 = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        '20160831
        'Verificar si tiene acceso a las bases de datos de contabilidad
        Conexion_a_Contabilidad()
        'Verificar si tiene acceso a las bases de datos de cuentas por cobrar
        Conexion_a_Cxc()
        ' mSta is reset to "0" after the licence status is no longer needed.
        mSta = "0"

        Validar_CarpetaFe()

        'Permitir uso de facturacion electronica
        If Mid(modAutorizaciones, 35, 1) = "1" Then
            ' Position 56 of modVecFac mirrors position 35 of modAutorizaciones, and
            ' Grabar_parametros is then called with the updated vector.
            Mid(modVecFac, 56, 1) = "1"
        Else
            Mid(modVecFac, 56, 1) = "0"
        End If
        'Grabar
        Grabar_parametros()

        ' The DLL is looked for in the Windows system folder; the repair below runs only when it
        ' is absent there.
        strPath = Environment.GetFolderPath(Environment.SpecialFolder.System) & "\diCrPKI.dll"
        If File.Exists(strPath) = False Then

            'intentar renombrar
            If strPF2 = "AMD64" Then
                'Si se detecta la versión de windows 64 Bit
                Try
                    ' On 64-bit the 32-bit copy is deleted and the 64-bit copy renamed to the
                    ' plain name. Each step swallows its own error, so an already missing file
                    ' does not stop the next step.
                    Kill(strPF & "\Valdora Soft\Control de Servicios\diCrPKI32.dll")
                Catch ex As Exception
                End Try
                Try
                    Rename(strPF & "\Valdora Soft\Control de Servicios\diCrPKI64.dll", strPF & "\Valdora Soft\Control de Servicios\diCrPKI.dll")
                Catch ex As Exception
                End Try

            Else

                'Si se detecta la versión de windows 32 Bit
                Try
                    ' On 32-bit the same happens the other way round: the 64-bit copy is deleted
                    ' and the 32-bit one renamed.
                    Kill(strPF & "\Valdora Soft\Control de Servicios\diCrPKI64.dll")
                Catch ex As Exception
                End Try
                Try
                    Rename(strPF & "\Valdora Soft\Control de Servicios\diCrPKI32.dll", strPF & "\Valdora Soft\Control de Servicios\diCrPKI.dll")
                Catch ex As Exception
                End Try
            End If

            Try
                'Copiar diCrPKI.dll
                strFue = strPF & "\Valdora Soft\Control de Servicios\diCrPKI.dll"
                strDes = Environment.GetFolderPath(Environment.SpecialFolder.System) & "\diCrPKI.dll"
                ' A failed copy, for example without rights to the system folder, is ignored; the
                ' check below makes the final decision.
                FileCopy(strFue, strDes)
            Catch ex As Exception
            End Try

            ' strPath still holds the system-folder path, so this asks whether the copy actually
            ' arrived.
            If File.Exists(strPath) = False Then
                Beep()
                MessageBox.Show("El Sistema de Facturación Electrónica," & Chr(13) & "Requiere del archivo diCrPKI.dll." & Chr(13) & Chr(13) & "Se cerrará la aplicación.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
                Exit Sub
            End If
        End If

        '20160207
        Select Case modCnx
            Case 0, 2
                ' Mid$(CurDir(), 1, 2) keeps the drive letter and colon, e.g. "D:\Apps" gives
                ' "D:". The Pdf, Cfd and Imce folders also get the year folder.
                mPathPdf = Mid$(CurDir(), 1, 2) & "\ValdoraDocs\FE\Ventas\Pdf\" & modAno & "\"
                mPathCfd = Mid$(CurDir(), 1, 2) & "\ValdoraDocs\FE\Ventas\Cfd\" & modAno & "\"
                mPathImce = Mid$(CurDir(), 1, 2) & "\ValdoraDocs\FE\Ventas\Imce\" & modAno & "\"
                mPathCer = Mid$(CurDir(), 1, 2) & "\ValdoraDocs\FE\Ventas\Cer\"
                mPathRpt = Mid$(CurDir(), 1, 2) & "\ValdoraDocs\HojasDeServicio"
                mPathCot = Mid$(CurDir(), 1, 2) & "\ValdoraDocs\Cotizaciones"
            Case 1
                ' Here paths point to the share named c on the SQL server machine. There is no
                ' Case Else; modCnx holds only 0, 1 or 2 after the step above.
                mPathPdf = "\\" & modNomSvrSql & "\c\ValdoraDocs\FE\Ventas\Pdf\" & modAno & "\"
                mPathCfd = "\\" & modNomSvrSql & "\c\ValdoraDocs\FE\Ventas\Cfd\" & modAno & "\"
                mPathImce = "\\" & modNomSvrSql & "\c\ValdoraDocs\FE\Ventas\Imce\" & modAno & "\"
                mPathCer = "\\" & modNomSvrSql & "\c\ValdoraDocs\FE\Ventas\Cer\"
                mPathRpt = "\\" & modNomSvrSql & "\c\ValdoraDocs\HojasDeServicio"
                mPathCot = "\\" & modNomSvrSql & "\c\ValdoraDocs\Cotizaciones"
        End Select

        '20151126
        If modintDigFac < 6 Or modintDigFac > 12 Then
            ' Values outside 6 to 12 become 8, e.g. 5 or 13 is replaced, while 10 is kept.
            modintDigFac = 8
        End If

        ''Lectura de la version del programa
        ''4.- Programa principal
        strPath = "\Valdora Soft\Ventas\"
        nom = "RenroRix.Exe"
        nom = strPF & strPath & nom
        ' GetVersionInfo throws FileNotFoundException if the executable is not at this path, and
        ' this call is not inside a Try.
        lblVer.Text = FileVersionInfo.GetVersionInfo(nom).FileVersion

        '20190811
        If mMet = 1 Then
            ' With mMet set to 1, the quote form opens modally in place of the menu, and the menu
            ' closes once it returns.
            Cursor.Current = Cursors.WaitCursor
            Dim ClaFacVen As New frmVen_Cotizar2
            ClaFacVen.ShowDialog()
            Cursor.Current = Cursors.Default
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' The exit is logged only for sessions that reached full authorisation; the menu is hidden
    ''' before the closing form is shown modally.
    ''' </summary>
    Private Sub frmVen_MenuPrincipal_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        'Regitrar salida 

        'Acul
        If modAccesoAutorizado = True Then
            strTipo = "S"
            'Entradas-Aperturas
            strActividad = "Salida"
            'Llamada al procedimiento que registra los datos al archivo de seguridad
            Registra_seguridad()
        End If
        Me.Visible = False
        frmfin.ShowDialog()
        Beep()
    End Sub

    ''' <summary>
    ''' The first character of modOpciones enables or disables toolbar button 2, the one that opens
    ''' client registration in the click handler.
    ''' </summary>
    Private Sub Autoriza_botones()

        'Verifica el caso para autorización de opciones
        If Mid$(modOpciones, 1, 1) = "1" Then
            tbaPrincipal.Buttons(2).Enabled = True
        Else
            tbaPrincipal.Buttons(2).Enabled = False

        End If

    End Sub



    ''' <summary>
    ''' Buttons are matched by their position in the toolbar, so reordering or inserting buttons
    ''' changes which action runs.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        'Definir numerodel boton
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                ''Alta a Clientes
                Cursor.Current = Cursors.WaitCursor
                Dim claAltCte As New cmnuCli2
                ' mImpReg is set to 1 for client registration, while the menu forms below all set
                ' it to 0 before opening.
                mImpReg = 1
                claAltCte.ShowDialog()
                Cursor.Current = Cursors.Default
            Case 4
                'Calculadora
                strPathCalc = strPF & strDirSie & "\Control de Servicios\Calc.exe"
                Try

                    ' A missing or failing calculator only shows the exception message; the menu
                    ' stays open.
                    Process.Start(strPathCalc)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 6
                'Llamar al sistema multimedia SieWcm
                Try
                    ' Grabar_IntSel runs before the launch, and WaitForExit blocks this form until
                    ' the external program ends.
                    Grabar_IntSel()
                    proProc = New Process()
                    proProc.StartInfo.FileName = strPF & modPathDirUti & "\SieWcm"
                    proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal ' Normal
                    proProc.Start()
                    proProc.WaitForExit()
                    proProc.Close()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString & Chr(13) & "Aplicación no instalada ", "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Case 8
                Cursor.Current = Cursors.WaitCursor
                Try
                    ' Errors from the user manual are ignored, and the cursor is reset in either
                    ' case.
                    Proc_ManualUsuario()
                Catch ex As Exception
                End Try
                Cursor.Current = Cursors.Default
            Case 10
                Cursor.Current = Cursors.WaitCursor
                Try
                    frmAcercaDe.ShowDialog()
                Catch ex As Exception
                End Try
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Same action as toolbar button 2, including mImpReg = 1.
    ''' </summary>
    Private Sub mnuAltVta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltVta.Click

        'Alta a Clientes
        Cursor.Current = Cursors.WaitCursor
        Dim claAltCte As New cmnuCli2
        mImpReg = 1
        claAltCte.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub mnuAltPag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltPag.Click
        'Llamada a la apertura de los registros de cuentas por cobraR
        Cursor.Current = Cursors.WaitCursor
        ' Each of these menu handlers creates a new instance of the form and shows it modally, so
        ' it is closed before the menu can be used again.
        Dim ALTPAGO As New frmVen_AltaPagosReal
        mImpReg = 0
        ALTPAGO.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub mnuAltPagConv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltPagConv.Click
        'Llamada a la apertura de los registros de cuentas por cobraR
        Cursor.Current = Cursors.WaitCursor
        Dim ALTPAGO As New frmVen_AltaPagosConv
        mImpReg = 0
        ALTPAGO.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub mnuAltSer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltSer.Click
        Cursor.Current = Cursors.WaitCursor
        Dim ALTPAGO As New frmVen_ModifVenta
        mImpReg = 0
        ALTPAGO.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub mnuCmsGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCmsGen.Click
        Cursor.Current = Cursors.WaitCursor
        Dim ALTPAGO As New frmVen_AltComisGen
        mImpReg = 0
        ALTPAGO.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub mnuCmsPag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCmsPag.Click
        Cursor.Current = Cursors.WaitCursor
        Dim ALTPAGO As New frmVen_AltComis
        mImpReg = 0
        ALTPAGO.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub mnuAltFac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltFac.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmVen_AltaFacturas As New frmVen_AltaFacturado
        mImpReg = 0
        frmVen_AltaFacturas.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

End Class
