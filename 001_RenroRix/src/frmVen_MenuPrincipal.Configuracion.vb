' Sets up the main form's working environment: the folder tree for electronic invoices and quotes,
' the SQL Server connection strings, the menu lookup table and the status of the link to the
' accounting database. Define_conexion builds the connection strings from the server and password
' fields, then calls Asigna_modCnx, whose modCnx value Validar_CarpetaFe reads to decide whether
' to also build the folder tree on the server share. Connection strings are built once from
' modPswSql, so changing that field does not reach them until Define_conexion runs again.
' Conexion_a_Contabilidad tests the accounting database, applies the audit and manual-switch
' flags, and publishes the outcome in modStaCnx.
Imports System.Data
Imports System.Data.SqlClient
Imports ClaseLicencias
Imports System.IO
Imports Comunes.clsLeeINIString
Imports Comunes.Fg
Imports Microsoft.Win32
Imports ClsAdmGrales

Partial Public Class frmVen_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the local folder tree for sales and purchase files and quotes, and copies it onto the
    ''' server share when modCnx is "1". Parents are listed before their children. Year folders come
    ''' from modAno, so a new year value gets its own Cfd and Pdf subfolders on the next call. The
    ''' shared field strPath is left holding the last path attempted.
    ''' </summary>
    Private Sub Validar_CarpetaFe()
        ' Mid(CurDir(), 1, 2) keeps only the drive and colon, so a current folder of "D:\Apps\Sie"
        ' gives "D:\SybeDex". Each folder has its own Try, so a failure is ignored and the next
        ' folder is still attempted.
        strPath = Mid(CurDir(), 1, 2) & "\SybeDex"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Ventas"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Ventas\Cer"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If
        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Ventas\Cfd"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If

        ' Per-year folder. If modAno is empty the path ends in a backslash and names the Cfd
        ' folder itself, so the existence check simply passes.
        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Ventas\Cfd\" & modAno

        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Ventas\Pdf"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If
        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Ventas\Pdf\" & modAno
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If

        'Reportes independientes de los SAP
        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Ventas\Imce"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If


        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Compras"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Compras\Cer"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If
        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Compras\Cfd"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If
        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Compras\Cfd\" & modAno
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Compras\Pdf"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\FE\Compras\Pdf\" & modAno
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) & "\SybeDex\Cotizaciones"
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If

        ' Only modCnx "1" adds the remote copy. Cases "0" and "2" and any other value create
        ' nothing more. The remote root is the share named "c" on the host in modNomSvrSql: a host
        ' "SRV1" gives "\\SRV1\c\SybeDex". A missing share or denied access fails silently in each
        ' Try, the same as locally.
        Select Case modCnx
            Case "0"
                'Nada
            Case "2"
                'Nada
            Case "1"
                strPath = "\\" & modNomSvrSql & "\c\SybeDex"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If

                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If

                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Ventas"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If

                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Ventas\Cer"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If
                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Ventas\Cfd"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If
                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Ventas\Cfd\" & modAno
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If
                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Ventas\Pdf"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If
                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Ventas\Pdf\" & modAno
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If

                'Reportes independientes de los SAP
                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Ventas\Imce"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If

                ' Purchases mirror the sales layout (Cer, Cfd and Pdf with year subfolders) but
                ' have no Imce folder.
                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Compras"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If

                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Compras\Cer"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If
                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Compras\Cfd"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If
                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Compras\Cfd\" & modAno
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If
                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Compras\Pdf"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If
                strPath = "\\" & modNomSvrSql & "\c\SybeDex\FE\Compras\Pdf\" & modAno
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If

                strPath = "\\" & modNomSvrSql & "\c\SybeDex\Cotizaciones"
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Fills ctrlMenu with the menu items in a fixed order from 1 to 24. Index 0 is never assigned,
    ''' so anything that walks the array by these positions must start at 1 and keep this order.
    ''' </summary>
    Private Sub Carga_controles()
        ctrlMenu(1) = mnuAltVta
        ctrlMenu(2) = mnuAltPagConv
        ctrlMenu(3) = mnuAltPag
        ctrlMenu(4) = mnuAltFac
        ctrlMenu(5) = mnuAltSer
        ctrlMenu(6) = mnuCmsGen
        ctrlMenu(7) = mnuCmsPag
        ctrlMenu(8) = mnuStaFac
        ctrlMenu(9) = mnuRepFol
        ctrlMenu(10) = mnuRepVta
        ctrlMenu(11) = mnuRepEdoCta
        ctrlMenu(12) = mnuRepFac
        ctrlMenu(13) = mnuRepPag
        ctrlMenu(14) = mnuRepEdoCtaRes
        ctrlMenu(15) = mnuRepPed
        ctrlMenu(16) = mnuSalVenc
        ctrlMenu(17) = mnuRepCms
        ctrlMenu(18) = mnuRepVtaMes
        ctrlMenu(19) = mnuRepVtaAnu
        ctrlMenu(20) = mnuManPar
        ctrlMenu(21) = mnuBorFol
        ctrlMenu(22) = mnuVta
        ctrlMenu(23) = mnuConSeg
        ctrlMenu(24) = mnuBorSeg
    End Sub

    ''' <summary>
    ''' Reads the server settings through claLic, then builds three connection strings that all
    ''' share the same server, the sa login and modPswSql. Call it again after the server or
    ''' password fields change, because the strings are plain text built here and do not follow
    ''' those fields.
    ''' </summary>
    Private Sub Define_conexion()

        claLic.Leer_servidor()
        ' When mMet is 1 and the access code is the one Asigna_modCnx treats as Internet, a fixed
        ' host and port replace whatever server Leer_servidor supplied.
        If mMet = 1 Then
            If modAccBD = "011010" Then
                modSvrSql = "dbserver.example,1435"
            End If
        End If
        '-------------------------------------------BDSeg
        modstrBDSEG = "BDSeg"
        ' POOLING=FALSE means each Open makes a new physical connection and each Close ends it, so
        ' the methods below can open and close freely.
        modstrCnnBDSEG = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql _
                    & ";Initial Catalog=" & modstrBDSEG & ";POOLING=FALSE"

        '-------------------------------------------BDPol
        modstrBDPol = "BDPol"
        modstrcnnBDPol = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql _
        & ";Initial Catalog=" & modstrBDPol & ";POOLING=FALSE"

        '-------------------------------------------BDOpe
        modstrBDOpe = "BDOpe_" & modClaveLicencia & "_" & modAno
        modstrcnnBDOpe = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql _
        & ";Initial Catalog=" & modstrBDOpe & ";POOLING=FALSE"

        ' Must run before the status bar update, because it sets strNomSvr, which is shown in
        ' panel 4.
        Asigna_modCnx()

        sbaPrincipal.Panels(4).Text = strNomSvr
        sbaPrincipal.Panels(5).Text = modSvrSql

    End Sub

    ''' <summary>
    ''' Maps the six-character access code to the connection mode and its label: 0 Local, 1 Red, 2
    ''' Internet. Any unknown code, including an empty one, falls back to Local.
    ''' </summary>
    Private Sub Asigna_modCnx()


        Select Case modAccBD
            Case "010010"
                modCnx = 0
                strNomSvr = "Local"
            Case "010110"
                modCnx = 1
                strNomSvr = "Red"
            Case "011010"
                modCnx = 2
                strNomSvr = "Internet"
            Case Else
                modCnx = 0
                strNomSvr = "Local"
        End Select

    End Sub

    ''' <summary>
    ''' Rereads the server settings and then puts the new password into modPswSql. The assignment
    ''' comes second so the value read by Leer_servidor does not overwrite it. The existing
    ''' connection strings still hold the old password.
    ''' </summary>
    Private Sub Modifica_LicSvr()

        claLic.Leer_servidor()
        modPswSql = modPswSqlNew


    End Sub

    ''' <summary>
    ''' Creates two fixed folders on drive C. CreateDirectory also creates the missing parent
    ''' "c:\Prueba2". There is no Try, so a failure goes up to the caller.
    ''' </summary>
    Private Sub Crear_carpeta()
        If Not Directory.Exists("c:\Prueba") Then
            Directory.CreateDirectory("c:\Prueba")
        End If
        If Not Directory.Exists("c:\Prueba2\SubPrueba") Then
            Directory.CreateDirectory("c:\Prueba2\SubPrueba")
        End If

    End Sub

    ''' <summary>
    ''' Changes the SQL login password on the server by running sp_password with the old password,
    ''' the new one and the login name in modSa, in that order. It connects with modstrcnnBDOpe,
    ''' which still carries the old password, so it has to run before the connection strings are
    ''' rebuilt with the new one.
    ''' </summary>
    Private Sub ModificaPasswordSql()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strParametros = "EXEC sp_password " & PreparaStr(modPswSql) & ", " & PreparaStr(modPswSqlNew) & ", " & PreparaStr(modSa)
            cmdParametros = New SqlCommand(strParametros, cnnBDOpe)
            dapParametros.UpdateCommand = New SqlCommand(strParametros, cnnBDOpe)
            cmdParametros.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' Finally runs on success and on failure. The connection is disposed here, so a later
            ' caller has to set ConnectionString again before it calls Open, as this method does.
            dapParametros.Dispose()
            cmdParametros.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Reads the policy parameters for the key in strClave. Only the first matching row is used,
    ''' and columns are read by position from SELECT *, so a change in the PolPrm column order
    ''' shifts these fields. With no matching row, none of the four fields is touched and they keep
    ''' their previous values.
    ''' </summary>
    Private Sub Leer_ParametrosPol()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strPrm = "SELECT * FROM PolPrm WHERE PolPrm_Cve = " & PreparaStr(strClave)
            cmdPrm = New SqlCommand(strPrm, cnnBDPol)
            dapPrm.SelectCommand = New SqlCommand(strPrm, cnnBDPol)
            darPrm = cmdPrm.ExecuteReader()

            If darPrm.HasRows Then
                If darPrm.Read Then
                    ' Each column has its own Try, so a NULL or a wrong type in one column sets
                    ' only that field to its default, and the other fields are still read.
                    Try
                        mHorSis = darPrm.GetDecimal(6)
                    Catch ex As Exception
                        mHorSis = 0
                    End Try
                    Try
                        mHorSop = darPrm.GetDecimal(7)
                    Catch ex As Exception
                        mHorSop = 0
                    End Try
                    Try
                        meMail = darPrm.GetString(10)
                    Catch ex As Exception
                        meMail = ""
                    End Try
                    Try
                        mVecPol = darPrm.GetString(11).Trim 'mVecPol
                    Catch ex As Exception
                        ' The default policy vector is 100 "0" characters, so later position
                        ' checks with Mid still find a character up to position 100.
                        mVecPol = StrDup(100, "0")
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdPrm.Dispose()
            dapPrm.Dispose()
            ' The reader is closed only if ExecuteReader got far enough to create it.
            If darPrm IsNot Nothing Then darPrm.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only input returns the literal text NULL, to be placed in SQL without
    ''' quotes. Other input loses every single quote and is trimmed: " O'Neil " becomes "ONeil".
    ''' </summary>
    Private Function EliminaComillas(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            Return Replace(strValor, "'", "").Trim
        End If
    End Function

    ''' <summary>
    ''' Only checks whether the accounting database can be opened. It returns "" on success and the
    ''' error text on failure. The three parameters are not used. If the connection is already open
    ''' it returns "" and leaves the connection alone. Otherwise Finally closes and disposes it even
    ''' when the test succeeds.
    ''' </summary>
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        If cnnBDCnt.State = ConnectionState.Open Then Return ""
        Try
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()

            Return ""
        Catch ex As Exception
            ' Database comes from the connection string, so the message names the catalog that
            ' could not be opened.
            MessageBox.Show("No puede abrir la Base de Datos " & vbCr & cnnBDCnt.Database & vbCr & "Verifique que esté adjuntada.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return ex.Message
        Finally
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Works out whether accounting entries are allowed and shows the reason in lblMsgBD. Later
    ''' checks can only turn staCnx from "1" to "0", and the manual switch is checked last, so it
    ''' wins over a working connection.
    ''' </summary>
    Private Sub Conexion_a_Contabilidad()

        If PruebaConexion_BDCnt() <> "" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. " & " " & modstrBDCnt & " sin conexión."
            Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr _
            & "Sin conexión a la Base de Datos.")
            staCnx = "0"
        Else
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada. " & " " & modstrBDCnt & " con conexión."
            Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad Activada." & vbCr _
                & "Con conexión a la Base de Datos.")
            staCnx = "1"
            Leer_ParametrosCnt()
            ' modVecAud holds one flag per month, and modMesOpe picks the position. With month "3"
            ' and modVecAud "001000000000", the third character is "1", so the month counts as
            ' audited and the link is turned off even though the connection works.
            If Mid$(modVecAud, Val(modMesOpe), 1) = "1" Then
                lblMsgBD.ForeColor = Color.Red
                lblMsgBD.Text = "Interfase a Contabilidad Inactivada. " & "a " & modstrBDCnt & " sin conexión."
                Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr _
                  & "Si hay conexión a la Base de Datos, " & vbCr _
                  & "pero no se permiten movimientos porque" & vbCr _
                  & "el mes contable está auditado.")
                staCnx = "0"
            End If

        End If

        ' Position 10 of modVecFac is the manual on/off switch for the interface. "0" turns it off
        ' whatever the connection test found.
        If Mid$(modVecFac, 10, 1) = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. " & "m " & modstrBDCnt & " sin conexión."
            Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr _
            & "La conexión a la Base de Datos está " & vbCr _
            & "inactivada en forma manual." & vbCr _
            & "Opción en parámetros.")
            staCnx = "0"
        End If
        ' modStaCnx receives the final state only after every check has run.
        modStaCnx = staCnx

    End Sub


End Class
