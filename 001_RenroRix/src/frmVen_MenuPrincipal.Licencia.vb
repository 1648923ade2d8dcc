#Region "Imports"
Imports Crystal
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Management
Imports System.Object
#End Region

Partial Public Class frmVen_MenuPrincipal
    Inherits System.Windows.Forms.Form

    'codigo para leer el numero de folio

    'ciudades

    Dim strClaveLicencia, strLicencia, strLicenciaSS, strNombreFiscalSS, strCodigoSS, strClaveSS, strAutorizacionesSS, _
        strStatusPruebaSS, strFechaPruebaSS, strNumeroAutSS, strNumeroStaSS As String

    'histórico

    'histórico
    Private Sub Leer_Ciudad()
        ' Looks up the OpeCiu row keyed by strCveCiu and copies columns 1, 2 and 3 into modCiu,
        ' modEdo and modPai. bolExisteRegistro is reset first and becomes True only when a row is
        ' read, so callers can test it afterwards. Leer_ParametrosOpe calls this while its own
        ' reader on cnnBDOpe is still open, so this lookup runs on its own connection,
        ' cnnBDOpeCiu.
        Try
            'Buscar si existe el registro
            bolExisteRegistro = False
            ' The connection string is assigned before every Open because the Finally block
            ' disposes this connection, and the next call reuses the same field.
            cnnBDOpeCiu.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCiu.Open()

            ' The query uses SELECT *, so the ordinals 1 to 3 read below depend on the column
            ' order of OpeCiu.
            strCiudades = "SELECT * FROM OpeCiu WHERE OpeCiu_Cve = " + PreparaStr(strCveCiu)

            cmdCiudades = New SqlCommand(strCiudades, cnnBDOpeCiu)
            dapCiudades.SelectCommand = New SqlCommand(strCiudades, cnnBDOpeCiu)
            darCiudades = cmdCiudades.ExecuteReader()

            ' With no matching row, HasRows is False and the three fields keep whatever values
            ' they held before the call.
            If darCiudades.HasRows = True Then
                If darCiudades.Read() Then
                    ' Each column has its own Try, so a null or non-text column becomes an empty
                    ' string without stopping the others. For example, a row with the city filled
                    ' and the state null gives a filled modCiu and an empty modEdo.
                    Try
                        modCiu = darCiudades.GetString(1).Trim()
                    Catch ex As Exception
                        modCiu = ""
                    End Try

                    Try
                        modEdo = darCiudades.GetString(2).Trim()
                    Catch ex As Exception
                        modEdo = ""
                    End Try

                    Try
                        modPai = darCiudades.GetString(3).Trim()
                    Catch ex As Exception
                        modPai = ""
                    End Try

                    bolExisteRegistro = True
                End If
            End If

        Catch ex As Exception
            ' Errors are shown to the user and are not rethrown, so a caller such as
            ' Leer_ParametrosOpe carries on with bolExisteRegistro still False.
            MessageBox.Show(ex.Message.ToString())
        Finally
            ' Cleanup runs on success and on failure. The reader is closed only if it was created,
            ' and then the connection is closed and disposed.
            cmdCiudades.Dispose()
            dapCiudades.Dispose()
            If darCiudades IsNot Nothing Then darCiudades.Close()
            cnnBDOpeCiu.Close()
            cnnBDOpeCiu.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Writes five single-record files into strPathDocs. Temp1 to Temp5 receive
    ''' modPathSvrSieSqlHtp, modPathCarpPcHtp, modPathCarpSvrSieHtp, modArchHtp and modTitHtp, in
    ''' that order. The work goes through the shared fields strTem and strArch, which must both be
    ''' set before each Grabar_Temp call. Borrar_Temp removes the same five names.
    ''' </summary>
    Private Sub Crear_Temps()
        ' ChDir makes the bare names Temp1.dat to Temp5.dat resolve inside strPathDocs, because
        ' Grabar_Temp and Borra use only the file name.
        ChDir(strPathDocs)

        strTem = "Temp1.dat"
        strArch = modPathSvrSieSqlHtp

        Grabar_Temp()

        strTem = "Temp2.dat"
        strArch = modPathCarpPcHtp

        Grabar_Temp()

        strTem = "Temp3.dat"
        strArch = modPathCarpSvrSieHtp
        Grabar_Temp()

        strTem = "Temp4.dat"
        strArch = modArchHtp

        Grabar_Temp()

        strTem = "Temp5.dat"
        strArch = modTitHtp

        Grabar_Temp()
    End Sub
    ''' <summary>
    ''' Replaces the file named by strTem with a single 128-byte random-access record that holds
    ''' strArch. The old file is deleted first so that no earlier records remain after record 1.
    ''' When the file does not exist, Kill throws and the empty Catch ignores it.
    ''' </summary>
    Private Sub Grabar_Temp()
        Try
            Kill(strTem)
        Catch ex As Exception
        End Try

        strRegTem.RegTem = strArch

        Try
            ' File number 1 is hard-coded. Any error while opening, writing or closing is
            ' swallowed, so the caller gets no sign that the file was not written.
            FileOpen(1, strTem, OpenMode.Random, , , 128)
            FilePut(1, strRegTem)
            FileClose(1)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the five files that Crear_Temps writes, using the same directory and names. Borra
    ''' ignores each file that is missing.
    ''' </summary>
    Private Sub Borrar_Temp()
        ChDir(strPathDocs)

        strTem = "Temp1.dat"
        Borra()
        strTem = "Temp2.dat"
        Borra()
        strTem = "Temp3.dat"
        Borra()
        strTem = "Temp4.dat"
        Borra()
        strTem = "Temp5.dat"
        Borra()
    End Sub
    ''' <summary>
    ''' Deletes whatever name strTem holds and ignores the error when the file does not exist, so
    ''' callers do not have to check first.
    ''' </summary>
    Private Sub Borra()
        Try
            Kill(strTem)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes strTipDat as record 1 of file strTip2 in strPathDocs. The record length is
    ''' Len(RegCarpeta), so record 1 is overwritten in place and any later records stay. Unlike
    ''' Grabar_Temp, these calls have no Try, so an I/O error reaches the caller.
    ''' </summary>
    Private Sub Grabar_IntSel()
        ChDir(strPathDocs)

        FileOpen(1, strTip2, OpenMode.Random, , , Len(RegCarpeta))
        RegCarpeta.Linea = strTipDat
        FilePut(1, RegCarpeta, 1)
        FileClose(1)
    End Sub
    ''' <summary>
    ''' Reads the first line of a fixed key file in the WinLic folder of the current drive, decrypts
    ''' it and slices it by position. Mid(CurDir(), 1, 2) keeps only the drive, so a current
    ''' directory of C:\Apps gives C:\WinLic\SS000000.key.
    ''' </summary>
    Private Sub Leer_LicenciaTemporal()
        strLicencia = Mid(CurDir(), 1, 2) + "\WinLic\" + "SS000000" + ".key"

        Try
            objStreamReader = New StreamReader(strLicencia)
            strLinea = objStreamReader.ReadLine

            ' The decrypted line is positional: characters 1 to 6 go to modClaveLicencia, 7 to 86
            ' to modNombreEmpresa and 87 to 94 to modCodigo. A shorter line does not throw,
            ' because Mid just returns shorter or empty pieces.
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString

            modClaveLicencia = Mid(strLinea, 1, 6).Trim
            modNombreEmpresa = Mid(strLinea, 7, 80).Trim
            modCodigo = Mid(strLinea, 87, 8).Trim

            objStreamReader.Close()
        Catch ex As Exception
            If objStreamReader IsNot Nothing Then
                objStreamReader.Close()
            End If
            ' If opening, reading or decrypting fails before the slicing, the three fields keep
            ' their earlier values. The message adds a fixed note after a carriage return.
            MessageBox.Show(ex.Message.ToString() & Chr(13) & "Licencia temporal.", "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The file name is built from modClaveLicencia, so that field must already be set, for example
    ''' by Leer_LicenciaTemporal. A key of 123456 with modPathLics set to D:\Lics gives
    ''' D:\Lics\SS123456.key. mExisteLicSs reports whether the read and the decryption finished.
    ''' </summary>
    Private Sub Leer_Licencia_SSkey()
        strClaveLicencia = modClaveLicencia
        strLicencia = modPathLics & "\SS" & strClaveLicencia & ".key"

        Try
            objStreamReader = New StreamReader(strLicencia)

            strLinea = objStreamReader.ReadLine

            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString

            ' The decrypted line is a fixed-width record. Its fields sit at 1-6, 7-86, 87-94,
            ' 95-102, 103-152, 153-202 and 203-702, then two 2-character fields at 703 and 705, a
            ' 3-character field at 707 and a 6-character field at 710. Every slice is trimmed.
            strLicenciaSS = Mid(strLinea, 1, 6).Trim
            strNombreFiscalSS = Mid(strLinea, 7, 80).Trim
            strCodigoSS = Mid(strLinea, 87, 8).Trim
            strClaveSS = Mid(strLinea, 95, 8).Trim
            strAutorizacionesSS = Mid(strLinea, 103, 50).Trim
            strStatusPruebaSS = Mid(strLinea, 153, 50).Trim
            strFechaPruebaSS = Mid(strLinea, 203, 500).Trim
            strNumeroAutSS = Mid(strLinea, 703, 2).Trim
            strNumeroStaSS = Mid(strLinea, 705, 2).Trim

            ' Characters 710 to 715 are copied into both mLicAutPc and modLicPc. Leer_StatusActivo
            ' appends modLicPc to modClaveLicencia, and Verificar_Uso uses it on its own as a key.
            mLicAutPc = Mid(strLinea, 710, 6).Trim
            modLicPc = Mid(strLinea, 710, 6).Trim

            ' These lines repeat slices taken above (positions 103, 153, 87 and 95) into separate
            ' fields. A change to the record layout must be made in both places.
            modAutorizaciones = Mid(strLinea, 103, 50).Trim
            modAutorizacionesDemo = Mid(strLinea, 153, 50).Trim
            modCnr = Mid(strLinea, 707, 3).Trim

            mCod = Mid(strLinea, 87, 8).Trim
            mCve = Mid(strLinea, 95, 8).Trim

            objStreamReader.Close()
            ' This is set True only when every step above has finished. Any exception sets it
            ' False, but fields assigned before the failure keep their new values.
            mExisteLicSs = True
        Catch ex As Exception
            mExisteLicSs = False
            MessageBox.Show(ex.Message.ToString(), "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Clears six password fields, then reads ss.dat, decrypts its first line and slices nine
    ''' 10-character fields from positions 1 to 90. mPswBd, mPswSrv and mFecVal are not cleared
    ''' first, so after a failure they keep their earlier values while the six cleared ones stay
    ''' empty.
    ''' </summary>
    Private Sub Leer_SsDat()
        mPswUsr = ""
        mPswDoc = ""
        mPswSft = ""
        mPswUti = ""
        mPswSql = ""
        mPswLic = ""

        ' No separator is added between strPF, strDirUti and the file name, so any backslashes
        ' needed must already be part of those values.
        strVerSft = strPF + strDirUti + "ss.dat"

        Try
            objStreamReader = New StreamReader(strVerSft)
            strLinea = objStreamReader.ReadLine
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString

            mPswUsr = Mid(strLinea, 1, 10).Trim
            mPswDoc = Mid(strLinea, 11, 10).Trim
            mPswSft = Mid(strLinea, 21, 10).Trim
            mPswUti = Mid(strLinea, 31, 10).Trim
            mPswSql = Mid(strLinea, 41, 10).Trim
            mPswBd = Mid(strLinea, 51, 10).Trim
            mPswSrv = Mid(strLinea, 61, 10).Trim
            mPswLic = Mid(strLinea, 71, 10).Trim
            mFecVal = Mid(strLinea, 81, 10).Trim

            ' Both strings place the user name and a password before the host mSvr, in the form
            ' user, colon, password, at-sign, host. They differ only in the password used, mPswSft
            ' or mPswDoc, so mSvr must be set before this runs.
            mstrPathSvrSqlSft = "http://" & mPswUsr & ":" & mPswSft & "@" & mSvr
            mstrUrl = "http://" & mPswUsr & ":" & mPswDoc & "@" & mSvr

            objStreamReader.Close()
        Catch ex As Exception
            If objStreamReader IsNot Nothing Then
                objStreamReader.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reads the status of the AutLicencias row whose key is modClaveLicencia followed by modLicPc;
    ''' for example, 123456 and 000001 give 123456000001. bolError starts True and turns False only
    ''' when a row is read. The method uses cnnBDAut without opening it, so the caller must have
    ''' that connection open.
    ''' </summary>
    Private Sub Leer_StatusActivo()
        bolError = True
        ' strSvrSqlCnx receives mSvr with port 1433 appended in host,port form. This method does
        ' not use it further.
        strSvrSqlCnx = mSvr & ",1433"

        ' Leer el status del usuario
        Try
            strLic = "SELECT * FROM AutLicencias WHERE AutLicencias_Cve = " + PreparaStr(modClaveLicencia + modLicPc)

            cmdLic = New SqlCommand(strLic, cnnBDAut)
            dapLic.SelectCommand = New SqlCommand(strLic, cnnBDAut)
            darLic = cmdLic.ExecuteReader()

            If darLic.HasRows = True Then
                If darLic.Read() Then
                    Try
                        ' GetInt16 needs a smallint column. A null or another type falls back to
                        ' "0", and bolError still becomes False because the row exists.
                        mSta = darLic.GetInt16(1).ToString
                    Catch ex As Exception
                        mSta = "0"
                    End Try
                    bolError = False
                End If
            End If

        Catch ex As Exception
        Finally
            ' Query errors are swallowed and leave bolError True. The reader is closed, but
            ' cnnBDAut stays open.
            cmdLic.Dispose()
            dapLic.Dispose()
            darLic.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Records that system strSis is used under this license pair, in AutUso. A select checks for
    ''' an existing row, and then either an INSERT adds one or an UPDATE refreshes its timestamp.
    ''' Everything runs on cnnBDAut, which must already be open. The reader is closed in Finally
    ''' because the connection cannot run the next command while a reader is still open on it.
    ''' </summary>
    Private Sub Verificar_Uso()
        bolexisteUso = False

        Try
            strLic = "SELECT * FROM AutUso WHERE AutUso_LicSie = " + PreparaStr(modClaveLicencia) _
                + " AND AutUso_LicPc = " + PreparaStr(modLicPc) _
                + " AND AutUso_Sis = " + PreparaStr(strSis)

            cmdLic = New SqlCommand(strLic, cnnBDAut)
            dapLic.SelectCommand = New SqlCommand(strLic, cnnBDAut)
            darLic = cmdLic.ExecuteReader()

            ' If the select fails, bolexisteUso stays False and the code goes on to the INSERT.
            If darLic.HasRows = True Then
                If darLic.Read() Then
                    bolexisteUso = True
                End If
            End If
        Catch ex As Exception
        Finally
            cmdLic.Dispose()
            dapLic.Dispose()
            darLic.Close()
        End Try

        Select Case bolexisteUso
            Case False
                Try
                    ' The INSERT names no columns, so it depends on AutUso having exactly four
                    ' columns in the order modClaveLicencia, modLicPc, strSis and timestamp. The
                    ' timestamp is text: the year, month and day digits, a space, then hours,
                    ' minutes and seconds in 24-hour form.
                    strLic = "INSERT INTO AutUso VALUES (" _
                        + PreparaStr(modClaveLicencia) _
                        + "," + PreparaStr(modLicPc) _
                        + "," + PreparaStr(strSis) _
                        + "," + PreparaStr(Format(Now, "yyyyMMdd HH:mm:ss").ToString) _
                        + ")"

                    dapLic.InsertCommand = New SqlCommand(strLic, cnnBDAut)
                    cmdLic = New SqlCommand(strLic, cnnBDAut)
                    cmdLic.ExecuteNonQuery()
                Catch ex As Exception
                Finally
                    ' Any error from the insert is swallowed.
                    dapLic.Dispose()
                End Try

            ' When the row exists, only AutUso_Fec changes. The row is matched on the same three
            ' keys as the select above.
            Case True
                Try
                    strLic = "UPDATE AutUso SET AutUso_Fec = " + PreparaStr(Format(Now, "yyyyMMdd HH:mm:ss").ToString) _
                        + " WHERE AutUso_LicSie = " + PreparaStr(modClaveLicencia) _
                        + " AND AutUso_LicPc = " + PreparaStr(modLicPc) _
                        + " AND AutUso_Sis = " + PreparaStr(strSis)

                    dapLic.UpdateCommand = New SqlCommand(strLic, cnnBDAut)
                    cmdLic = New SqlCommand(strLic, cnnBDAut)
                    cmdLic.ExecuteNonQuery()
                Catch ex As Exception
                    dapLic.Dispose()
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Opens frmVen_Cotizar2 as a modal dialog. The wait cursor covers building the form and is
    ''' reset once ShowDialog returns.
    ''' </summary>
    Private Sub mnuCotizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCotizar.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmVen_Cotizar2 As New frmVen_Cotizar2
        frmVen_Cotizar2.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs the query already stored in strFol2 against the connection string modstrcnnBDPol and
    ''' exposes the result through datFol2 and davFol2. strFol2 must be set first. On error, davFol2
    ''' becomes an empty DataView, so bound code still has a view to use.
    ''' </summary>
    Private Sub Cargar_Folio()
        Try
            cnnBDFol2.ConnectionString = modstrcnnBDPol
            cnnBDFol2.Open()
            dapFol2.SelectCommand = New SqlCommand(strFol2, cnnBDFol2)

            dasFol2 = New DataSet()
            dapFol2.Fill(dasFol2, "tabFol2")
            datFol2 = dasFol2.Tables("tabFol2")

            If dasFol2 IsNot Nothing Then
                davFol2 = New DataView()
                ' The DefaultView replaces the DataView created just before. Disposing the DataSet
                ' in Finally does not clear its tables, so datFol2 and davFol2 still hold the
                ' loaded rows.
                davFol2 = dasFol2.Tables("tabFol2").DefaultView
            End If

        Catch ex As Exception
            davFol2 = New DataView
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapFol2.Dispose()
            dasFol2.Dispose()
            cnnBDFol2.Close()
            cnnBDFol2.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmVen_AltaIns as a modal dialog, showing the wait cursor until it closes.
    ''' </summary>
    Private Sub mnuAltIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltIns.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmVen_AltaIns As New frmVen_AltaIns
        frmVen_AltaIns.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Asks for a password and goes on only if it equals modPswSql. After a Yes confirmation, each
    ''' CREATE TABLE and CREATE VIEW statement is placed in strVersion and passed to
    ''' Actualiza_BDPol, and then Alta_Prm and Alta_Ivas run.
    ''' </summary>
    Private Sub PicLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        strPsw = InputBox("Para uso exclusivo de Contoso...", "Clave de acceso...")
        ' The empty Case modPswSql branch lets a match fall through to the confirmation. Any other
        ' input beeps, shows the error and exits.
        Select Case strPsw
            Case modPswSql
            Case Else
                Beep()
                MessageBox.Show("Contraseña inválida", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
        End Select

        Respuesta = MessageBox.Show("Este proceso crea las tablas y vistas del " + Chr(13) + "Sistema de cotizaciones." + Chr(13) + Chr(13) + "Confirmar...", "Crear tablas...", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        ' Choosing No skips every statement below and both Alta calls.
        If Respuesta = vbYes Then
            ' The tables are created before the views that read them. PolCotCdx has an identity
            ' key, and PolCotCot, PolCotGpo and PolCotCnf have explicit keys. PolCotIns,
            ' PolCotIva, PolCotPrm and PolCotPro are created without a primary key.
            strVersion = _
            "CREATE TABLE PolCotCdx (" + _
            "PolCotCdx_Con int PRIMARY KEY IDENTITY, " + _
            "PolCotCdx_Fol int, " + _
            "PolCotCdx_Ins char(6), " + _
            "PolCotCdx_Des text, " + _
            "PolCotCdx_Can int, " + _
            "PolCotCdx_PreLis decimal(18, 2), " + _
            "PolCotCdx_Iva decimal(18, 2), " + _
            "PolCotCdx_Gpo int, " + _
            "PolCotCdx_Ord int, " + _
            "PolCotCdx_TabIva int, " + _
            "PolCotCdx_PorDsc decimal(18, 2), " + _
            "PolCotCdx_Dsc decimal(18, 2), " + _
            "PolCotCdx_PorIva decimal(18, 2), " + _
            "PolCotCdx_Tot decimal(18, 2), " + _
            "PolCotCdx_NomGpo char(40), " + _
            "PolCotCdx_NomAge char(40))"
            Actualiza_BDPol()

            'COTIZACIONES
            strVersion = _
            "CREATE TABLE PolCotCot (" + _
            "PolCot_Fol int NOT NULL, " + _
            "PolCot_Fec datetime, " + _
            "PolCot_Age char(4), " + _
            "PolCot_NomCli char(80), " + _
            "PolCot_Contacto char(80), " + _
            "PolCot_Email char(80), " + _
            "PolCot_Telefono char(80), " + _
            "PolCot_Sub decimal(18, 2), " + _
            "PolCot_Iva decimal(18, 2), " + _
            "PolCot_Tot decimal(18, 2), " + _
            "PolCot_FormaPago char(80), " + _
            "PolCot_FecCad datetime, " + _
            "PolCot_Foltxt char(8), " + _
            "PolCot_Iva1 decimal(18, 2), " + _
            "PolCot_Iva2 decimal(18, 2), " + _
            "PolCot_Dsc decimal(18, 2), " + _
            "PRIMARY KEY (PolCot_Fol))"
            Actualiza_BDPol()

            'GRUPOS
            strVersion = _
            "CREATE TABLE PolCotGpo (" + _
            "PolCotGpo_Cve int NOT NULL, " + _
            "PolCotGpo_Des char(80), " + _
            "PRIMARY KEY (PolCotGpo_Cve))"
            Actualiza_BDPol()

            'INSUMOS
            strVersion = _
            "CREATE TABLE PolCotIns (" + _
            "PolCotIns_Ins char(6), " + _
            "PolCotIns_Des text, " + _
            "PolCotIns_Pre decimal(18, 2), " + _
            "PolCotIns_Img char(80), " + _
            "PolCotIns_Gpo int, " + _
            "PolCotIns_TabIva int, " + _
            "PolCotIns_Cto decimal(18, 2), " + _
            "PolCotIns_Fec datetime, " + _
            "PolCotIns_Hwd int)"
            ' PolCotIns has no key. If an item code appears twice, the joins in vwCotCdx, vwCotCot
            ' and vwCotPro return one row for each match.
            Actualiza_BDPol()

            'IVAS
            strVersion = _
            "CREATE TABLE PolCotIva (" + _
            "PolCotIva_Cve int, " + _
            "PolCotIva_Por decimal(18, 2))"

            Actualiza_BDPol()

            'PARAMETROS
            strVersion = _
            "CREATE TABLE PolCotPrm (" + _
            "PolCotPrm_Cve char(4), " + _
            "PolCotPrm_Iva1 decimal(18, 2), " + _
            "PolCotPrm_Iva2 decimal(18, 2), " + _
            "PolCotPrm_Fol int, " + _
            "PolCotPrm_InsInst char(6))"
            Actualiza_BDPol()

            'PRODUCTOS
            strVersion = _
            "CREATE TABLE PolCotPro (" + _
            "PolCotPro_Cnf char(3), " + _
            "PolCotPro_Ins char(6), " + _
            "PolCotPro_Can int, " + _
            "PolCotPro_Gpo int, " + _
            "PolCotPro_Ord int)"
            Actualiza_BDPol()

            'CONFIGURACIONES
            strVersion = _
            "CREATE TABLE PolCotCnf (" + _
            "PolCotCnf_Cve int NOT NULL, " + _
            "PolCotCnf_Des char(40), " + _
            "PRIMARY KEY (PolCotCnf_Cve))"
            Actualiza_BDPol()

            'VISTAS DE COTIZACIONES

            strVersion = _
            "CREATE VIEW vwCotCdx AS " + _
            "SELECT " + _
            "PolCotCot.PolCot_Fol AS aFol, " + _
            "PolCotCot.PolCot_Fec AS aFec, " + _
            "PolCotCot.PolCot_Age AS aAge, " + _
            "PolCotCot.PolCot_NomCli AS aNomCli, " + _
            "PolCotCot.PolCot_Contacto AS aContacto, " + _
            "PolCotCot.PolCot_Telefono AS aTelefono, " + _
            "PolCotCot.PolCot_Email AS aEmail, " + _
            "PolCotCot.PolCot_Sub AS aSub, " + _
            "PolCotCot.PolCot_Iva AS aIva, " + _
            "PolCotCot.PolCot_Tot AS aTot, " + _
            "PolCotCdx.PolCotCdx_Ins AS aIns, " + _
            "PolCotCdx.PolCotCdx_Des AS aDes, " + _
            "PolCotCdx.PolCotCdx_Can AS aCan, " + _
            "PolCotIns.PolCotIns_Img AS aImg, " + _
            "PolCotCot.PolCot_FormaPago AS aFormaPago, " + _
            "PolCotCot.PolCot_FecCad AS aFecCad, " + _
            "PolCotCot.PolCot_FolTxt AS aFolTxt, " + _
            "PolCotCot.PolCot_Iva1 AS aIva1, " + _
            "PolCotCot.PolCot_Iva2 AS aIva2, " + _
            "PolCotCot.PolCot_Dsc AS aDsc, " + _
            "PolCotCdx.PolCotCdx_PreLis AS aPreLis, " + _
            "PolCotCdx.PolCotCdx_Iva AS aIvaCdx, " + _
            "PolCotCdx.PolCotCdx_Gpo AS aGpo, " + _
            "PolCotCdx.PolCotCdx_Ord AS aOrd, " + _
            "PolCotCdx.PolCotcdx_TabIva AS aTabIva, " + _
            "PolCotCdx.PolCotCdx_PorDsc AS aPordsc, " + _
            "PolCotCdx.PolCotCdx_Dsc AS aDscIns, " + _
            "PolCotCdx.PolCotCdx_PorIva AS aPorIva, " + _
            "PolCotCdx.PolCotCdx_Tot AS aTotal, " + _
            "PolCotCdx.PolCotCdx_NomGpo AS aNomGpo, " + _
            "PolCotCdx.PolCotCdx_NomAge AS aNomAge, " + _
            "PolCotIns.PolCotIns_Hwd AS aHwd " + _
            "FROM    PolCotCot LEFT OUTER " + _
            "JOIN PolCotCdx LEFT OUTER " + _
            "JOIN PolCotIns ON PolCotCdx.PolCotCdx_Ins = PolCotIns.PolCotIns_Ins " + _
            "ON PolCotCot.PolCot_Fol = PolCotCdx.PolCotCdx_Fol"
            ' The nested LEFT OUTER JOIN in vwCotCdx keeps headers that have no lines, and lines
            ' whose item code has no PolCotIns row. The missing columns come back as null.
            Actualiza_BDPol()

            ' vwCotCot uses the same joins as vwCotCdx but has no aTotal column. It also exposes
            ' PolCotCdx_NomAge as aNol instead of aNomAge, so code written against one view needs
            ' adjusting for the other.
            strVersion = _
            "CREATE VIEW vwCotCot AS " + _
            "SELECT " + _
            "PolCotCot.PolCot_Fol AS aFol, " + _
            "PolCotCot.PolCot_Fec AS aFec, " + _
            "PolCotCot.PolCot_Age AS aAge, " + _
            "PolCotCot.PolCot_NomCli AS aNomCli, " + _
            "PolCotCot.PolCot_Contacto AS aContacto, " + _
            "PolCotCot.PolCot_Telefono AS aTelefono, " + _
            "PolCotCot.PolCot_Email AS aEmail, " + _
            "PolCotCot.PolCot_Sub AS aSub, " + _
            "PolCotCot.PolCot_Iva AS aIva, " + _
            "PolCotCot.PolCot_Tot AS aTot, " + _
            "PolCotCdx.PolCotCdx_Ins AS aIns, " + _
            "PolCotCdx.PolCotCdx_Des AS aDes, " + _
            "PolCotCdx.PolCotCdx_Can AS aCan, " + _
            "PolCotIns.PolCotIns_Img AS aImg, " + _
            "PolCotCot.PolCot_FormaPago AS aFormaPago, " + _
            "PolCotCot.PolCot_FecCad AS aFecCad, " + _
            "PolCotCot.PolCot_FolTxt AS aFolTxt, " + _
            "PolCotCot.PolCot_Iva1 AS aIva1, " + _
            "PolCotCot.PolCot_Iva2 AS aIva2, " + _
            "PolCotCot.PolCot_Dsc AS aDsc, " + _
            "PolCotCdx.PolCotCdx_PreLis AS aPreLis, " + _
            "PolCotCdx.PolCotCdx_Iva AS aIvaCdx, " + _
            "PolCotCdx.PolCotCdx_Gpo AS aGpo, " + _
            "PolCotCdx.PolCotCdx_Ord AS aOrd, " + _
            "PolCotCdx.PolCotcdx_TabIva AS aTabIva, " + _
            "PolCotCdx.PolCotCdx_PorDsc AS aPordsc, " + _
            "PolCotCdx.PolCotCdx_Dsc AS aDscIns, " + _
            "PolCotCdx.PolCotCdx_PorIva AS aPorIva, " + _
            "PolCotCdx.PolCotCdx_NomGpo AS aNomGpo, " + _
            "PolCotCdx.PolCotCdx_NomAge AS aNol, " + _
            "PolCotIns.PolCotIns_Hwd AS aHwd " + _
            "FROM    PolCotCot LEFT OUTER " + _
            "JOIN PolCotCdx LEFT OUTER " + _
            "JOIN PolCotIns ON PolCotCdx.PolCotCdx_Ins = PolCotIns.PolCotIns_Ins " + _
            "ON PolCotCot.PolCot_Fol = PolCotCdx.PolCotCdx_Fol"
            Actualiza_BDPol()

            'GRUPOS
            strVersion = _
            "CREATE VIEW vwCotGpo AS " + _
            "SELECT " + _
            "PolCotGpo_Cve AS aCve, " + _
            "PolCotGpo_Des AS aDes " + _
            "FROM PolCotGpo"
            Actualiza_BDPol()

            'INSUMOS
            strVersion = _
            "CREATE VIEW vwCotIns AS " + _
            "SELECT PolCotIns_Ins AS aIns, " + _
            "PolCotIns_Des AS aDes, " + _
            "PolCotIns_Pre AS aPre, " + _
            "PolCotIns_Gpo AS aGpo, " + _
            "PolCotIns_TabIva AS aTabIva, " + _
            "PolCotIns_Img AS aImg, " + _
            "PolCotIns_Cto AS aCto, " + _
            "PolCotIns_Fec AS aFec, 0.00 AS aPor, " + _
            "PolCotIns_Hwd AS aHwd " + _
            "FROM   PolCotIns"
            ' vwCotIns adds a constant aPor column of 0.00 that has no counterpart in PolCotIns.
            Actualiza_BDPol()

            'IVAS
            strVersion = _
            "CREATE VIEW vwCotIva AS " + _
            "SELECT PolCotIva_Cve AS aCve, " + _
            "PolCotIva_Por AS aPor " + _
            "FROM PolCotIva"
            Actualiza_BDPol()

            'PRODUCTOS
            strVersion = _
            "CREATE VIEW vwCotPro AS " + _
            "SELECT PolCotPro.PolCotPro_Cnf AS aCnf, " + _
            "PolCotPro.PolCotPro_Ins AS aIns, " + _
            "PolCotIns.PolCotIns_Des AS aDes, " + _
            "PolCotPro.PolCotPro_Can AS aCan, " + _
            "PolCotIns.PolCotIns_Pre AS aPre, " + _
            "PolCotPro.PolCotPro_Gpo AS aGpo, " + _
            "PolCotPro.PolCotPro_Ord AS aOrd, " + _
            "PolCotIns.PolCotIns_Hwd AS aHwd, " + _
            "PolCotGpo.PolCotGpo_Des AS aDesGpo " + _
            "FROM    PolCotPro INNER JOIN PolCotIns " + _
            "ON PolCotPro.PolCotPro_Ins = PolCotIns.PolCotIns_Ins " + _
            "INNER JOIN PolCotGpo " + _
            "ON PolCotPro.PolCotPro_Gpo = PolCotGpo.PolCotGpo_Cve"
            ' vwCotPro uses INNER JOINs, so a product row whose item is missing from PolCotIns, or
            ' whose group is missing from PolCotGpo, does not appear in the view.
            Actualiza_BDPol()

            'CONFIGURACIONES
            strVersion = _
            "CREATE VIEW vwCotCnf AS " + _
            "SELECT PolCotCnf_Cve AS aCve, " + _
            "PolCotCnf_Des AS aDes " + _
            "FROM PolCotCnf"
            Actualiza_BDPol()

            ' Alta_Prm and Alta_Ivas are reached only on the Yes path, after every table and view
            ' statement has been issued.
            Alta_Prm()
            Alta_Ivas()
        End If

    End Sub
End Class
