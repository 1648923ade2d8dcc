' Loads startup parameters for the main menu form from two SQL Server parameter tables into shared
' module-level fields, reports whether the receivables interface is usable, and writes one flag
' string back. Leer_ParametrosCnt reads the CntPrm row keyed by strClaveCnt and Leer_ParametrosOpe
' reads the OpePrm row keyed by strClave; each opens its connection, reads only the first returned
' row and releases everything in Finally. Conexion_a_Cxc combines a live connection test with
' character 32 of modVecFac, so its result reflects the stored row only after Leer_ParametrosOpe
' has run. Grabar_parametros stores modVecFac back and passes the SQL text to
' Actualiza_datosOpePrm through strDatos.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Array
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Text
Imports System.Security.Permissions
Imports sc = System.Collections
Imports System.Management

Partial Public Class frmVen_MenuPrincipal
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Fills modVecAud from the CntPrm row and signals success through bolExisteRegistro, which
    ''' callers can check after the call.
    ''' </summary>
    Private Sub Leer_ParametrosCnt()
        Try
            ' Cleared first so that no row, a failed open or an unreadable column all leave the
            ' flag False.
            bolExisteRegistro = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strPrm = "SELECT * FROM CntPrm WHERE CntPrm_Cve = " & PreparaStr(strClaveCnt)
            cmdCnt = New SqlCommand(strPrm, cnnBDCnt)
            ' The adapter gets its own command with the same text, but the rows are read through
            ' cmdCnt's reader below.
            dapCnt.SelectCommand = New SqlCommand(strPrm, cnnBDCnt)
            darCnt = cmdCnt.ExecuteReader()

            If darCnt.HasRows Then
                ' Only the first matching row is used; any further rows with the same key are
                ' ignored.
                If darCnt.Read Then
                    Try
                        ' Column 2 is read by position, so the CntPrm column order must not
                        ' change; a NULL there throws, is reported and leaves bolExisteRegistro
                        ' False.
                        modVecAud = darCnt.GetString(2)
                        bolExisteRegistro = True
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and failure alike; the reader is closed before the connection so the
            ' connection can be closed and disposed cleanly.
            cmdCnt.Dispose()
            dapCnt.Dispose()
            If darCnt IsNot Nothing Then darCnt.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sets staCnxCxc to "1" or "0" and copies it to modStaCnxCxc, updating the label text, color
    ''' and tooltip to match.
    ''' </summary>
    Private Sub Conexion_a_Cxc()
        'No cargar, esto solo sucede cuando no existe la base Cxc correspondiente a la operación
        If PruebaConexion_BDCxc("", "", "") <> "" Then
            lblMsgBDCxc.ForeColor = Color.Red
            lblMsgBDCxc.Text = "Interfase a Cuentas por Cobrar Inactivada.  " & modstrBDCxc & " sin conexión."
            ToolTip2.SetToolTip(lblMsgBDCxc, "Interfase a Cuentas por Cobrar Inactivada." & Chr(13) & "Sin conexión a la Base de Datos.")
            staCnxCxc = "0"
        Else
            lblMsgBDCxc.ForeColor = Color.Blue
            lblMsgBDCxc.Text = "Interfase a Cuentas por Cobrar Activada.  " & modstrBDCxc & " con conexión."
            ToolTip2.SetToolTip(lblMsgBDCxc, "Interfase a Cuentas por Cobrar Activada." & Chr(13) & "Con conexión a la Base de Datos.")
            staCnxCxc = "1"
        End If
        'Verificar parametro
        If Mid(modVecFac, 32, 1) = "0" Then
            lblMsgBDCxc.ForeColor = Color.Red
            lblMsgBDCxc.Text = "Interfase a Cuentas por Cobrar Inactivada. m " & modstrBDCxc & " sin conexión."
            ToolTip2.SetToolTip(lblMsgBDCxc, "Interfase a Cuentas por Cobrar Inactivada." & Chr(13) & "La conexión a la Base de Datos está " & Chr(13) & "inactivada en forma manual." & Chr(13) & "Opción en parámetros.")
            staCnxCxc = "0"
        End If
        'Validar robustesa de la interfaz de facturacion
        modStaCnxCxc = staCnxCxc
    End Sub

    ''' <summary>
    ''' Copies one OpePrm row into many module fields, reading every column by ordinal. Each column
    ''' has its own Try, so a NULL or wrong-typed value only replaces that field with its fallback
    ''' instead of aborting the rest of the load.
    ''' </summary>
    Private Sub Leer_ParametrosOpe()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            ' The key is embedded in the SQL text through PreparaStr rather than passed as a
            ' parameter.
            strPrm = "SELECT * FROM OpePrm WHERE OpePrm_Cve = " & PreparaStr(strClave)
            cmdOpe = New SqlCommand(strPrm, cnnBDOpe)
            dapOpe.SelectCommand = New SqlCommand(strPrm, cnnBDOpe)
            darOpe = cmdOpe.ExecuteReader()
            ' When no row matches, nothing below runs, so every field keeps whatever value it held
            ' before this call.
            If darOpe.HasRows Then
                If darOpe.Read Then
                    Try
                        ' Left-pads to two characters: "3" becomes "03", "" becomes "00", and "12"
                        ' stays as is because StrDup(0) is empty. A value longer than two gives
                        ' StrDup a negative count, which throws and falls back to "01".
                        modMesOpe = darOpe.GetString(7).Trim : modMesOpe = StrDup(2 - Len(modMesOpe.Trim), "0") & modMesOpe.Trim
                    Catch ex As Exception
                        modMesOpe = "01"
                    End Try
                    Try
                        modDom = darOpe.GetString(9).Trim
                    Catch ex As Exception
                        modDom = ""
                    End Try
                    Try
                        modCol = darOpe.GetString(10).Trim
                    Catch ex As Exception
                        modCol = ""
                    End Try
                    Try
                        modCiu = darOpe.GetString(11).Trim
                    Catch ex As Exception
                        modCiu = ""
                    End Try
                    Try
                        modRfc = darOpe.GetString(12).Trim
                    Catch ex As Exception
                        modRfc = ""
                    End Try
                    Try
                        ' Column 91 is also read into modCodPos further down, so both fields end
                        ' up with the same value.
                        modCp = darOpe.GetString(91).Trim
                    Catch ex As Exception
                        modCp = ""
                    End Try
                    Try
                        ' Numeric columns must really be decimal in the database; GetDecimal does
                        ' not convert other types and the catch then supplies 1.
                        modTca = darOpe.GetDecimal(13)
                    Catch ex As Exception
                        modTca = 1D
                    End Try
                    Try
                        modMensaje = darOpe.GetString(14).Trim
                    Catch ex As Exception
                        modMensaje = ""
                    End Try
                    Try
                        modInteres = darOpe.GetDecimal(15)
                    Catch ex As Exception
                        modInteres = 0D
                    End Try
                    Try
                        modRevAut = darOpe.GetString(16).Trim
                    Catch ex As Exception
                        modRevAut = ""
                    End Try
                    Try
                        modAlmCom = darOpe.GetString(18)
                    Catch ex As Exception
                        modAlmCom = "001"
                    End Try
                    Try
                        modAlmVta = darOpe.GetString(19)
                    Catch ex As Exception
                        modAlmVta = "001"
                    End Try
                    Try
                        modAdu = darOpe.GetString(20)
                    Catch ex As Exception
                        modAdu = ""
                    End Try
                    Try
                        modCtaIva = darOpe.GetString(21)
                    Catch ex As Exception
                        modCtaIva = ""
                    End Try
                    Try
                        modNomCtaIva = darOpe.GetString(22)
                    Catch ex As Exception
                        modNomCtaIva = ""
                    End Try
                    Try
                        modTipo = darOpe.GetString(23)
                    Catch ex As Exception
                        modTipo = ""
                    End Try
                    Try
                        modCtaComPrv = darOpe.GetString(24)
                    Catch ex As Exception
                        modCtaComPrv = ""
                    End Try
                    Try
                        modNomComPrv = darOpe.GetString(25)
                    Catch ex As Exception
                        modNomComPrv = ""
                    End Try
                    Try
                        modVecCom = darOpe.GetString(26)
                    Catch ex As Exception
                        ' A missing flag vector becomes 250 "0" characters, so Mid lookups by
                        ' position, such as position 32 in Conexion_a_Cxc, still find a character.
                        modVecCom = StrDup(250, "0")
                    End Try
                    Try
                        modCtaIvaF = darOpe.GetString(27)
                    Catch ex As Exception
                        modCtaIvaF = ""
                    End Try
                    Try
                        modNomCtaIvaF = darOpe.GetString(28)
                    Catch ex As Exception
                        modNomCtaIvaF = ""
                    End Try
                    Try
                        modTipoF = darOpe.GetString(29)
                    Catch ex As Exception
                        modTipoF = ""
                    End Try
                    Try
                        modCtaComCliF = darOpe.GetString(30)
                    Catch ex As Exception
                        modCtaComCliF = ""
                    End Try
                    Try
                        modNomComCliF = darOpe.GetString(31)
                    Catch ex As Exception
                        modNomComCliF = ""
                    End Try
                    Try
                        modVecFac = darOpe.GetString(32)
                    Catch ex As Exception
                        ' Same 250-zero fallback as modVecCom; this string is what
                        ' Grabar_parametros later writes back.
                        modVecFac = StrDup(250, "0")
                    End Try
                    Try
                        modCtaVta = darOpe.GetString(33)
                    Catch ex As Exception
                        modCtaVta = ""
                    End Try
                    Try
                        modCtaVtaNom = darOpe.GetString(34)
                    Catch ex As Exception
                        modCtaVtaNom = ""
                    End Try
                    Try : modLugExp = darOpe.GetString(39).Trim : Catch ex As Exception : modLugExp = "" : End Try
                    Try : modMensaje2 = darOpe.GetString(40).Trim : Catch ex As Exception : modMensaje2 = "" : End Try
                    Try : modImpNot = darOpe.GetString(41).Trim : Catch ex As Exception : modImpNot = "" : End Try
                    Try : modCliPub = darOpe.GetString(42).Trim : Catch ex As Exception : modCliPub = "" : End Try
                    Try : modComent = darOpe.GetString(43).Trim : Catch ex As Exception : modComent = "" : End Try
                    Try : modForFac = darOpe.GetString(44).Trim : Catch ex As Exception : modForFac = "" : End Try
                    Try : modForPre = darOpe.GetString(45).Trim : Catch ex As Exception : modForPre = "" : End Try
                    Try : modForNot = darOpe.GetString(46).Trim : Catch ex As Exception : modForNot = "" : End Try
                    Try : modAge = darOpe.GetString(47).Trim : Catch ex As Exception : modAge = "" : End Try
                    Try : modCarlin = darOpe.GetString(64).Trim : Catch ex As Exception : modCarlin = "" : End Try
                    ' Set once reading has reached this point in the row; it is not cleared at the
                    ' start of this method, so a missing row leaves its earlier value in place.
                    bolExisteRegistro = True
                    Try : modLinFac = darOpe.GetString(65).Trim : Catch ex As Exception : modLinFac = "" : End Try
                    ' An integer column read with GetInt32; if it is NULL or of another type the
                    ' fallback is 8.
                    Try : modintDigFac = darOpe.GetInt32(72) : Catch ex As Exception : modintDigFac = 8 : End Try
                    Try : mFeSer = darOpe.GetString(82).Trim : Catch ex As Exception : mFeSer = "" : End Try
                    Try : mFeRutSel = darOpe.GetString(83).Trim : Catch ex As Exception : mFeRutSel = "" : End Try
                    Try : mFeSelPsw = darOpe.GetString(84).Trim : Catch ex As Exception : mFeSelPsw = "" : End Try
                    Try : mFeRutCer = darOpe.GetString(85).Trim : Catch ex As Exception : mFeRutCer = "" : End Try
                    Try : mFeNumCer = darOpe.GetString(86).Trim : Catch ex As Exception : mFeNumCer = "" : End Try
                    Try : mFeCadCer = darOpe.GetString(87).Trim : Catch ex As Exception : mFeCadCer = "" : End Try
                    Try : mFeNumApr = darOpe.GetString(88).Trim : Catch ex As Exception : mFeNumApr = "" : End Try
                    Try : mFeAnoApr = darOpe.GetString(89).Trim : Catch ex As Exception : mFeAnoApr = "" : End Try
                    Try : modNum = darOpe.GetString(90).Trim : Catch ex As Exception : modNum = "" : End Try
                    Try : modCodPos = darOpe.GetString(91).Trim : Catch ex As Exception : modCodPos = "" : End Try
                    Try : modMun = darOpe.GetString(92).Trim : Catch ex As Exception : modMun = "" : End Try
                    ' The city key is stored in both strCveCiu and modCveCiu before Leer_Ciudad is
                    ' called. If the column or Leer_Ciudad throws, modCiu, modEdo and modPai are
                    ' all blanked, replacing the modCiu value read from column 11.
                    Try : strCveCiu = darOpe.GetString(93).Trim : modCveCiu = strCveCiu : Leer_Ciudad() : Catch ex As Exception : strCveCiu = "" : modCiu = "" : modEdo = "" : modPai = "" : End Try
                    ' The SMTP settings fall back to a fixed host, security flag "0" and port
                    ' "587" when their columns cannot be read.
                    Try : mSvrSmtp = darOpe.GetString(94).Trim : Catch ex As Exception : mSvrSmtp = "smtp.live.com" : End Try
                    Try : mCveSmtp = darOpe.GetString(95).Trim : Catch ex As Exception : mCveSmtp = "" : End Try
                    Try : mSegSmtp = darOpe.GetString(96).Trim : Catch ex As Exception : mSegSmtp = "0" : End Try
                    Try : mPtoSmtp = darOpe.GetString(97).Trim : Catch ex As Exception : mPtoSmtp = "587" : End Try
                    Try : mDeEmi = darOpe.GetString(98).Trim : Catch ex As Exception : mDeEmi = "" : End Try
                    Try : mPswEmi = darOpe.GetString(99).Trim : Catch ex As Exception : mPswEmi = "" : End Try
                    Try : mAsuEmi = darOpe.GetString(100).Trim : Catch ex As Exception : mAsuEmi = "" : End Try
                    Try : mMsgEmi = darOpe.GetString(101).Trim : Catch ex As Exception : mMsgEmi = "" : End Try
                    Try : mCopia = darOpe.GetString(102).Trim : Catch ex As Exception : mCopia = "" : End Try
                    ' Four decimal columns with fallbacks 16, 11, 0 and 0 in that order.
                    Try : mIva0 = darOpe.GetDecimal(103) : Catch ex As Exception : mIva0 = 16D : End Try
                    Try : mIva1 = darOpe.GetDecimal(104) : Catch ex As Exception : mIva1 = 11D : End Try
                    Try : mIva2 = darOpe.GetDecimal(105) : Catch ex As Exception : mIva2 = 0D : End Try
                    Try : mIva3 = darOpe.GetDecimal(106) : Catch ex As Exception : mIva3 = 0D : End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Cleanup mirrors Leer_ParametrosCnt: the reader is closed only if it was created,
            ' then the connection is closed and disposed.
            cmdOpe.Dispose()
            dapOpe.Dispose()
            If darOpe IsNot Nothing Then darOpe.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Persists only the VecFac flag string for the current strClave; every other parameter column
    ''' is left untouched.
    ''' </summary>
    Private Sub Grabar_parametros()
        Try
            strPrm = "UPDATE OpePrm SET OpePrm_VecFac = " & PreparaStr(modVecFac) & " WHERE OpePrm_Cve = " & PreparaStr(strClave)
            dapOpe.UpdateCommand = New SqlCommand(strPrm, cnnBDOpe)
            ' The statement is executed through strDatos, which is the hand-off to
            ' Actualiza_datosOpePrm.
            strDatos = strPrm
            Actualiza_datosOpePrm()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs whatever SQL text is in strDatos against the operations database on the separate
    ''' connection cnnBDOpePrm, so callers must set strDatos first.
    ''' </summary>
    Private Sub Actualiza_datosOpePrm()
        Try
            cnnBDOpePrm.ConnectionString = modstrcnnBDOpe
            'Creo conexion
            cnnBDOpePrm.Open()
            'Preparo la cadena
            cmdDatos = New SqlCommand(strDatos, cnnBDOpePrm)
            'Ejecuto la cadena
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            ' Inside the Catch, Err.Number and Err.Description describe the exception just caught;
            ' the failure is shown to the user and not rethrown, so the caller cannot tell the
            ' update failed.
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            'descargo el comando
            cmdDatos.Dispose()
            'Cierro la conexion
            cnnBDOpePrm.Close()
            ' cnnBDOpePrm is closed but not disposed here, unlike the connections in the two read
            ' methods.
            cmdDatos.Dispose()
        End Try
    End Sub
End Class
