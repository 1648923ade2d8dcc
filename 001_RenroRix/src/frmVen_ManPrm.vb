' Maintains one parameter row in each of two tables and shows whether the accounting and
' receivables interfaces are active. On load it reads row "0001" of PolPrm and row "0001" of
' OpePrm. The values go into text boxes, check boxes and globals declared outside this class, and
' then each external database is probed. The LostFocus handlers keep decimal fields in step with
' their text boxes. Saving writes those fields back to PolPrm, packs check box states into the
' character vectors modVecFac and mVecPol, stores both vectors and logs the change. Every database
' method opens its connection, runs the SQL placed in the shared strPrm/strDatos strings and
' closes the connection, so the calls run strictly one after another. Clicking the logo starts a
' separate pass that fills or zero-pads the Ase and Ser codes of every PolHse row.
Imports System.Data.SqlClient

''' <summary>
''' The names with a mod or m prefix (modVecFac, modMesOpe, mVecPol, mHorSis and others) are
''' declared outside this class, so values set here stay visible after the form closes.
''' </summary>
Public Class frmVen_ManPrm
    Private claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Each connection is configured, opened and closed inside the method that uses it, and the
    ''' same object is reused on the next call by reassigning ConnectionString before Open.
    ''' </summary>
    Private cnnBDPol As New SqlConnection, cnnBDOpe As New SqlConnection
    Private cnnBDCnt As New SqlConnection, cnnBDCxc As New SqlConnection
    Private dapOpe As New SqlDataAdapter, darOpe As SqlDataReader, cmdOpe As New SqlCommand
    Private dapHse As New SqlDataAdapter, dasHse As New DataSet, cmdHse As New SqlCommand
    ''' <summary>
    ''' Cargar_Hs fills these, and PicLogo_Click reads them once Cargar_Hs has returned.
    ''' </summary>
    Private strHse As String, davHse As New DataView, datHse As New DataTable
    Private dapCnt As New SqlDataAdapter, darCnt As SqlDataReader, cmdCnt As New SqlCommand
    Private dapPrm As New SqlDataAdapter, cmdPrm As New SqlCommand, darPrm As SqlDataReader, dasPrm As New DataSet
    Private strPrm As String
    ''' <summary>
    ''' Holds the statement for Actualiza_datos, Actualiza_datos2 and Actualiza_datosOpe, so callers
    ''' set it immediately before each call.
    ''' </summary>
    Private strDatos As String
    Private cmdDatos As New SqlCommand
    Private intMensaje As Integer
    Private Respuesta As Object
    ''' <summary>
    ''' bolExisteRegistro is reset to False at the start of each read and set True only when a row
    ''' was actually read; Leer_Parametros and Leer_ParametrosCnt both write it, so it reflects
    ''' whichever ran last.
    ''' </summary>
    Private bolError As Boolean, bolExisteRegistro As Boolean
    Private strTemporal As String
    Private staCnxCxc As String, staCnx As String
    Private MsgErr(10) As String
    ''' <summary>
    ''' intI is a form-level loop counter used by both Carga_Cmb and PicLogo_Click.
    ''' </summary>
    Private intI As Integer, intJ As Integer, intAno As Integer
    ''' <summary>
    ''' Every parameter table is keyed by the single row "0001". strCvePrm keys the main PolPrm read
    ''' and update, strClave keys OpePrm and the PolPrm vector update, and strClaveCnt keys CntPrm.
    ''' </summary>
    Private strCvePrm As String = "0001", strClave As String = "0001", strClaveCnt As String = "0001"
    ''' <summary>
    ''' These are the working values behind the nine numeric text boxes: the LostFocus handlers and
    ''' Leer_ParametrosPol write them, and Proceso_grabar saves these fields rather than the text
    ''' box contents.
    ''' </summary>
    Private DecPos As Decimal
    Private decMp As Decimal
    Private decCpu As Decimal
    Private decImp As Decimal
    Private decSis As Decimal
    Private decSop As Decimal
    Private decCap As Decimal
    Private decSmm As Decimal
    Private decTca As Decimal
    ''' <summary>
    ''' strVecSeg is a copy of modVecFac taken when OpePrm is read, used after saving to detect
    ''' whether the accounting switch at position 10 changed.
    ''' </summary>
    Private strMsg As String, strVecSeg As String
    Private strCveAse As String, strCveSer As String
    Private dr1 As DataRow, dr2 As DataRow, dr3 As DataRow
    Private claRegSeg As New claseRegistraSeguridad

    ''' <summary>
    ''' The load order matters: the year list must exist before Leer_ParametrosPol sets its
    ''' SelectedIndex, both vectors must be loaded before Exhibe_parametros sets the check boxes,
    ''' and Conexion_a_Contabilidad needs modMesOpe and modVecFac from Leer_Parametros.
    ''' </summary>
    Private Sub frmVen_ManPrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        modClaveDep = ""
        Call Carga_Cmb()
        Call Inicializar_camposTxt()
        Call Leer_Parametros()
        Call Leer_ParametrosPol()
        Call Exhibe_parametros()
        ' The connection probes run last so the status labels take into account the manual
        ' switches just loaded.
        Call Conexion_a_Contabilidad()
        Call Conexion_a_Cxc()
        txtPos.Focus()
    End Sub

    Private Sub frmVen_ManPrm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Clears the same numeric boxes that Load starts from.
        Call Inicializar_camposTxt()
        txtPos.Focus()
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Only the button at index 2 is handled; clicks on other buttons do nothing.
        Dim intIndiceBoton As Integer = tbaPrincipal.Buttons.IndexOf(e.Button)
        Select Case intIndiceBoton
            Case 2
                ' Proceso_grabar rewrites modVecFac through Grabar_parametros, so the comparison
                ' below sees the switch state just saved.
                Call Proceso_grabar()
                strMsg = ""
                ' Compares the saved accounting switch with the load-time snapshot; for example, a
                ' change from "0" to "1" appends ", CnxCnt1" to the logged activity.
                If Mid(modVecFac, 10, 1) <> Mid(strVecSeg, 10, 1) Then
                    strMsg &= ", CnxCnt" & Mid(modVecFac, 10, 1)
                End If
                strTipo = "M" : strActividad = "Modificación parámetros" & strMsg
                ' Caps the activity text at 200 characters before it is logged.
                strActividad = Mid(strActividad, 1, 200).Trim
                Call Registra_seguridad()
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Each LostFocus handler parses its box with CDec, falls back to 0 on empty or unparsable
    ''' text, and writes the value back with two decimals and group separators; 1500 becomes
    ''' "1,500.00" under a culture using comma and period.
    ''' </summary>
    Private Sub txtPos_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPos.LostFocus
        Try
            DecPos = CDec(txtPos.Text)
        Catch ex As Exception
            DecPos = 0
        End Try
        txtPos.Text = Format(DecPos, "#,##0.00")
    End Sub

    Private Sub txtMp_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMp.LostFocus
        Try
            decMp = CDec(txtMp.Text)
        Catch ex As Exception
            decMp = 0
        End Try
        txtMp.Text = Format(decMp, "#,##0.00")
    End Sub

    Private Sub txtCpu_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCpu.LostFocus
        Try
            decCpu = CDec(txtCpu.Text)
        Catch ex As Exception
            decCpu = 0
        End Try
        txtCpu.Text = Format(decCpu, "#,##0.00")
    End Sub

    Private Sub txtImp_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImp.LostFocus
        Try
            decImp = CDec(txtImp.Text)
        Catch ex As Exception
            decImp = 0
        End Try
        txtImp.Text = Format(decImp, "#,##0.00")
    End Sub

    Private Sub txtSis_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSis.LostFocus
        Try
            decSis = CDec(txtSis.Text)
        Catch ex As Exception
            decSis = 0
        End Try
        txtSis.Text = Format(decSis, "#,##0.00")
    End Sub

    Private Sub txtSop_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSop.LostFocus
        Try
            decSop = CDec(txtSop.Text)
        Catch ex As Exception
            decSop = 0
        End Try
        txtSop.Text = Format(decSop, "#,##0.00")
    End Sub

    Private Sub txtSmm_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSmm.LostFocus
        Try
            decSmm = CDec(txtSmm.Text)
        Catch ex As Exception
            decSmm = 0
        End Try
        txtSmm.Text = Format(decSmm, "#,##0.00")
    End Sub

    Private Sub txtCap_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCap.LostFocus
        Try
            decCap = CDec(txtCap.Text)
        Catch ex As Exception
            decCap = 0
        End Try
        txtCap.Text = Format(decCap, "#,##0.00")
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, an unreadable exchange value falls back to 1 instead of 0 and is
    ''' shown with four decimals, so "abc" becomes "1.0000".
    ''' </summary>
    Private Sub txtTca_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTca.LostFocus
        Try
            decTca = CDec(txtTca.Text)
        Catch ex As Exception
            decTca = 1
        End Try
        txtTca.Text = Format(decTca, "##0.0000")
    End Sub

    ''' <summary>
    ''' Only the eight numeric boxes are cleared: txtTca and txtEma keep their text, and the backing
    ''' decimal fields keep their values.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        txtPos.Text = ""
        txtMp.Text = ""
        txtCpu.Text = ""
        txtImp.Text = ""
        txtSis.Text = ""
        txtSop.Text = ""
        txtSmm.Text = ""
        txtCap.Text = ""
    End Sub

    ''' <summary>
    ''' Reads the PolPrm row by column position, not by name, so ordinals 1 to 12 must follow the
    ''' table's column order. Each value has its own Try, so a null or mistyped column falls back to
    ''' a default without stopping the rest.
    ''' </summary>
    Private Sub Leer_ParametrosPol()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strPrm = "SELECT * FROM PolPrm WHERE PolPrm_Cve = " & PreparaStr(strCvePrm)
            cmdPrm = New SqlCommand(strPrm, cnnBDPol)
            ' The adapter's SelectCommand is set, but the data comes from the reader on cmdPrm.
            dapPrm.SelectCommand = New SqlClient.SqlCommand(strPrm, cnnBDPol)
            darPrm = cmdPrm.ExecuteReader
            ' If no row matches "0001", nothing is loaded and the fields and boxes keep whatever
            ' they held.
            If darPrm.HasRows = True Then
                If darPrm.Read = True Then
                    Try
                        DecPos = darPrm.GetDecimal(2)
                    Catch ex As Exception
                        DecPos = 0
                    End Try
                    txtPos.Text = Format(DecPos, "#,##0.00")
                    Try
                        decMp = darPrm.GetDecimal(3)
                    Catch ex As Exception
                        decMp = 0
                    End Try
                    txtMp.Text = Format(decMp, "#,##0.00")
                    Try
                        decCpu = darPrm.GetDecimal(4)
                    Catch ex As Exception
                        decCpu = 0
                    End Try
                    txtCpu.Text = Format(decCpu, "#,##0.00")
                    Try
                        decImp = darPrm.GetDecimal(5)
                    Catch ex As Exception
                        decImp = 0
                    End Try
                    txtImp.Text = Format(decImp, "#,##0.00")
                    Try
                        ' The two hour values are also stored in mHorSis and mHorSop, so they stay
                        ' available outside this form.
                        mHorSis = darPrm.GetDecimal(6)
                    Catch ex As Exception
                        mHorSis = 0
                    End Try
                    ' decSis mirrors the loaded value, so a save without editing writes the same
                    ' number back.
                    decSis = mHorSis
                    txtSis.Text = Format(decSis, "#,##0.00")
                    Try
                        mHorSop = darPrm.GetDecimal(7)
                    Catch ex As Exception
                        mHorSop = 0
                    End Try
                    decSop = mHorSop
                    txtSop.Text = Format(decSop, "#,##0.00")
                    Try
                        decCap = darPrm.GetDecimal(8)
                    Catch ex As Exception
                        decCap = 0
                    End Try
                    txtCap.Text = Format(decCap, "#,##0.00")
                    Try
                        ' Column 1 feeds txtSmm even though it is read after columns 2 to 8.
                        decSmm = darPrm.GetDecimal(1)
                    Catch ex As Exception
                        decSmm = 0
                    End Try
                    txtSmm.Text = Format(decSmm, "#,##0.00")
                    Try
                        ' The stored year is a combo index, not a year: index 0 is 2000, so 25
                        ' selects "2025". A value outside 0 to 100 raises an error and falls back
                        ' to the first entry.
                        cmbAno.SelectedIndex = darPrm.GetInt32(9)
                    Catch ex As Exception
                        cmbAno.SelectedIndex = 0
                    End Try
                    Try
                        meMail = darPrm.GetString(10).Trim
                    Catch ex As Exception
                        meMail = ""
                    End Try
                    txtEma.Text = meMail
                    Try
                        ' mVecPol is a string of "0"/"1" flags; if the column can't be read it
                        ' becomes 100 zeros, which gives Grabar_parametros positions 1 to 5 to
                        ' overwrite.
                        mVecPol = darPrm.GetString(11).Trim
                    Catch ex As Exception
                        mVecPol = StrDup(100, "0")
                    End Try
                    Try
                        ' A missing exchange value defaults to 1, the same as txtTca_LostFocus.
                        decTca = darPrm.GetDecimal(12)
                    Catch ex As Exception
                        decTca = 1
                    End Try
                    txtTca.Text = Format(decTca, "##0.0000").ToString
                End If
            End If
        Catch ex As Exception
            ' Connection or query failures are only shown, and the form continues with defaults.
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' The Finally releases command, adapter, reader and connection on every path; the
            ' reader is checked first because the failure may come before ExecuteReader.
            cmdPrm.Dispose()
            dapPrm.Dispose()
            If darPrm IsNot Nothing Then darPrm.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the decimal fields and the e-mail text to PolPrm row "0001", logs the change, then
    ''' hands off to Grabar_parametros for the flag vectors.
    ''' </summary>
    Private Sub Proceso_grabar()
        meMail = txtEma.Text.Trim
        Try
            ' Every value passes through PreparaStr, so zero is sent as '0' and only a blank
            ' string becomes NULL; the year is sent as the combo index, not as a year.
            strPrm = "UPDATE PolPrm SET PolPrm_Smm = " & PreparaStr(CStr(decSmm)) & " ,PolPrm_SerPos = " & PreparaStr(CStr(DecPos)) & " ,PolPrm_SerMp = " & PreparaStr(CStr(decMp)) & _
                   " ,PolPrm_SerCpu = " & PreparaStr(CStr(decCpu)) & " ,PolPrm_SerImp = " & PreparaStr(CStr(decImp)) & " ,PolPrm_HorSis = " & PreparaStr(CStr(decSis)) & _
                   " ,PolPrm_HorSop = " & PreparaStr(CStr(decSop)) & " ,PolPrm_Cap = " & PreparaStr(CStr(decCap)) & " ,PolPrm_Ano = " & PreparaStr(CStr(cmbAno.SelectedIndex)) & " ,PolPrm_Email = " & PreparaStr(meMail) & _
                   " ,PolPrm_Tca = " & PreparaStr(CStr(decTca)) & _
                   " WHERE PolPrm_Cve = " & PreparaStr(strCvePrm)
            ' UpdateCommand is assigned, but the statement actually runs through Actualiza_datos
            ' from strDatos.
            dapPrm.UpdateCommand = New SqlClient.SqlCommand(strPrm, cnnBDPol)
            ' Actualiza_datos shows its own errors, so a failed update is reported there and
            ' Registra_seguridad and Grabar_parametros still run.
            strDatos = strPrm : Call Actualiza_datos()
            strTipo = "M" : strActividad = "Modificación: Parametros."
            Call Registra_seguridad()

            Call Grabar_parametros()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapPrm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Packs check box states into fixed positions of the two vectors: modVecFac position 10 holds
    ''' the accounting switch and position 32 the receivables switch, and mVecPol positions 1 to 5
    ''' hold the other five boxes. These positions must match those read by Exhibe_parametros.
    ''' </summary>
    Private Sub Grabar_parametros()
        If chkIntCnt.Checked = True Then
            ' Mid used as a statement replaces one character in place and keeps the vector's
            ' length; for example, a string of zeros gets a "1" as its tenth character.
            Mid(modVecFac, 10, 1) = "1"
        Else
            Mid(modVecFac, 10, 1) = "0"
        End If
        If chkIntCxc.Checked = True Then
            Mid(modVecFac, 32, 1) = "1"
        Else
            Mid(modVecFac, 32, 1) = "0"
        End If
        If chkExh.Checked = True Then
            Mid(mVecPol, 1, 1) = "1"
        Else
            Mid(mVecPol, 1, 1) = "0"
        End If
        If chkImpVta.Checked = True Then
            Mid(mVecPol, 2, 1) = "1"
        Else
            Mid(mVecPol, 2, 1) = "0"
        End If
        If chkImpEdoCta.Checked = True Then
            Mid(mVecPol, 3, 1) = "1"
        Else
            Mid(mVecPol, 3, 1) = "0"
        End If
        If chkImpFac.Checked = True Then
            Mid(mVecPol, 4, 1) = "1"
        Else
            Mid(mVecPol, 4, 1) = "0"
        End If
        If chkImpPed.Checked = True Then
            Mid(mVecPol, 5, 1) = "1"
        Else
            Mid(mVecPol, 5, 1) = "0"
        End If

        ' Each vector is saved in its own Try, so a failure on OpePrm does not prevent the PolPrm
        ' update.
        Try
            strPrm = "UPDATE OpePrm SET OpePrm_VecFac = " & PreparaStr(modVecFac) & _
                   " WHERE OpePrm_Cve = " & PreparaStr(strClave)
            strDatos = strPrm : Call Actualiza_datosOpe()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Try
            ' This update is keyed by strClave rather than strCvePrm; both hold "0001", so it
            ' reaches the same PolPrm row as Proceso_grabar.
            strPrm = "UPDATE PolPrm SET PolPrm_Vec = " & PreparaStr(mVecPol) & _
                   " WHERE PolPrm_Cve = " & PreparaStr(strClave)
            strDatos = strPrm : Call Actualiza_datos()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Beep()
    End Sub

    ''' <summary>
    ''' Opens a fresh PolPrm connection, runs strDatos and closes the connection again, whether or
    ''' not the statement succeeded.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike Actualiza_datos, it neither opens nor closes cnnBDPol, so the caller must already
    ''' have opened it; PicLogo_Click does this once around its whole loop.
    ''' </summary>
    Private Sub Actualiza_datos2()
        Try
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Works like Actualiza_datos but against the OpePrm database, and reports the failure through
    ''' the Err object instead of ex.
    ''' </summary>
    Private Sub Actualiza_datosOpe()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the year list with 101 entries, 2000 through 2100, so each entry's index is its year
    ''' minus 2000.
    ''' </summary>
    Private Sub Carga_Cmb()
        'AÑO
        cmbAno.Items.Clear()
        For intI = 0 To 100
            intAno = 2000 + intI
            cmbAno.Items.Add(intAno.ToString)
        Next
    End Sub

    ''' <summary>
    ''' Builds a SQL literal: blank or whitespace-only input becomes the unquoted keyword NULL;
    ''' otherwise single quotes are doubled and the trimmed text is quoted, so " O'Hara " gives
    ''' 'O''Hara'. A Nothing argument raises an error at Trim.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function

    ''' <summary>
    ''' Loads OpePrm row "0001" by column position into outside globals, each with its own fallback,
    ''' and takes the modVecFac snapshot used at save time.
    ''' </summary>
    Private Sub Leer_Parametros()
        Try
            bolExisteRegistro = False
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strPrm = "SELECT * FROM OpePrm WHERE OpePrm_Cve = " & PreparaStr(strClave)
            cmdOpe = New SqlCommand(strPrm, cnnBDOpe)
            dapOpe.SelectCommand = New SqlClient.SqlCommand(strPrm, cnnBDOpe)
            darOpe = cmdOpe.ExecuteReader
            If darOpe.HasRows = True Then
                If darOpe.Read = True Then
                    Try
                        modMesOpe = darOpe.GetString(7)
                        ' Left-pads the month to two digits, so "3" becomes "03"; a value longer
                        ' than two characters gives StrDup a negative count, which fails and falls
                        ' back to "01".
                        modMesOpe = StrDup(2 - Len(modMesOpe.Trim), "0") & modMesOpe.Trim
                    Catch ex As Exception
                        modMesOpe = "01"
                    End Try
                    Try
                        modTca = darOpe.GetDecimal(13)
                    Catch ex As Exception
                        modTca = 1
                    End Try
                    Try
                        modInteres = darOpe.GetDecimal(15)
                    Catch ex As Exception
                        modInteres = 0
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
                        ' Both vectors default to 250 zeros when unreadable, which keeps positions
                        ' 10 and 32 addressable.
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
                        modVecFac = StrDup(250, "0")
                    End Try
                    ' .NET strings are immutable, so later Mid assignments to modVecFac leave this
                    ' snapshot unchanged.
                    strVecSeg = modVecFac
                    Try
                        modLugExp = darOpe.GetString(39).Trim
                    Catch ex As Exception
                        modLugExp = ""
                    End Try
                    Try
                        modImpNot = darOpe.GetString(41).Trim
                    Catch ex As Exception
                        modImpNot = ""
                    End Try
                    Try
                        modCliPub = darOpe.GetString(42).Trim
                    Catch ex As Exception
                        modCliPub = ""
                    End Try
                    Try
                        modComent = darOpe.GetString(43).Trim
                    Catch ex As Exception
                        modComent = ""
                    End Try
                    Try
                        modForFac = darOpe.GetString(44).Trim
                    Catch ex As Exception
                        modForFac = ""
                    End Try
                    Try
                        modForPre = darOpe.GetString(45).Trim
                    Catch ex As Exception
                        modForPre = ""
                    End Try
                    Try
                        modForNot = darOpe.GetString(46).Trim
                    Catch ex As Exception
                        modForNot = ""
                    End Try
                    Try
                        modAge = darOpe.GetString(47).Trim
                    Catch ex As Exception
                        modAge = ""
                    End Try
                    bolExisteRegistro = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdOpe.Dispose()
            dapOpe.Dispose()
            If darOpe IsNot Nothing Then darOpe.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reverses Grabar_parametros: any character other than "1", including a position beyond the
    ''' string's end where Mid returns "", leaves the box unchecked.
    ''' </summary>
    Private Sub Exhibe_parametros()
        If Mid(modVecFac, 10, 1) = "1" Then
            chkIntCnt.Checked = True
        Else
            chkIntCnt.Checked = False
        End If
        If Mid(modVecFac, 32, 1) = "1" Then
            chkIntCxc.Checked = True
        Else
            chkIntCxc.Checked = False
        End If

        If Mid(mVecPol, 1, 1) = "1" Then
            chkExh.Checked = True
        Else
            chkExh.Checked = False
        End If
        If Mid(mVecPol, 2, 1) = "1" Then
            chkImpVta.Checked = True
        Else
            chkImpVta.Checked = False
        End If

        If Mid(mVecPol, 3, 1) = "1" Then
            chkImpEdoCta.Checked = True
        Else
            chkImpEdoCta.Checked = False
        End If
        If Mid(mVecPol, 4, 1) = "1" Then
            chkImpFac.Checked = True
        Else
            chkImpFac.Checked = False
        End If
        If Mid(mVecPol, 5, 1) = "1" Then
            chkImpPed.Checked = True
        Else
            chkImpPed.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Decides the accounting interface state in three steps, each later one overriding the
    ''' earlier: a failed connection probe disables it, an audited current month disables it, and a
    ''' "0" at modVecFac position 10 disables it even when the database is reachable. The result is
    ''' published as modStaCnx.
    ''' </summary>
    Private Sub Conexion_a_Contabilidad()
        'VERIFICA SI TRABAJARA CON LA INTERFASE A CONTABILIDAD
        If PruebaConexion_BDCnt() <> "" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "Sin conexión a la Base de Datos.")
            staCnx = "0"
        Else
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " & modstrBDCnt & " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." & vbCr & "Con conexión a la Base de Datos.")
            staCnx = "1"
            ' The audit vector is read only when the probe succeeded; otherwise modVecAud keeps
            ' its previous value.
            Call Leer_ParametrosCnt()
            'LEE VECTOR DE AUDITADO DE CONTABILIDAD
            If Mid(modVecAud, CInt(modMesOpe), 1) = "1" Then
                lblMsgBD.ForeColor = Color.Red
                lblMsgBD.Text = "Interfase a Contabilidad Inactivada. a " & modstrBDCnt & " sin conexión."
                ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "Si hay conexión a la Base de Datos, " & vbCr & "pero no se permiten movimientos porque" & vbCr & "el mes contable está auditado.")
                staCnx = "0"
            End If
        End If
        ' This runs after the probe so the manual switch wins regardless of connectivity.
        If Mid(modVecFac, 10, 1) = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "La conexión a la Base de Datos está " & vbCr & "inactivada en forma manual." & vbCr & "Opción en parámetros.")
            staCnx = "0"
        End If

        ' Only this value leaves the form; the labels are display only.
        modStaCnx = staCnx

    End Sub

    ''' <summary>
    ''' Reads the audit vector from column 2 of CntPrm row "0001"; if that read fails, modVecAud
    ''' keeps its previous value and the error is shown.
    ''' </summary>
    Private Sub Leer_ParametrosCnt()
        Try
            bolExisteRegistro = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strPrm = "SELECT * FROM CntPrm WHERE CntPrm_Cve = " & PreparaStr(strClaveCnt)
            cmdCnt = New SqlCommand(strPrm, cnnBDCnt)
            dapCnt.SelectCommand = New SqlClient.SqlCommand(strPrm, cnnBDCnt)
            darCnt = cmdCnt.ExecuteReader
            If darCnt.HasRows = True Then
                If darCnt.Read = True Then
                    Try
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
            cmdCnt.Dispose()
            dapCnt.Dispose()
            If darCnt IsNot Nothing Then darCnt.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the accounting pattern without the audit step: a failed probe or a "0" at modVecFac
    ''' position 32 marks receivables inactive, and only the label and staCnxCxc are set.
    ''' </summary>
    Private Sub Conexion_a_Cxc()
        'VERIFICA SI TRABAJARA CON LA INTERFASE A CUENTAS POR COBRAR
        If PruebaConexion_BDCxc() <> "" Then
            lblMsgBDCxc.ForeColor = Color.Red
            lblMsgBDCxc.Text = "Interfase a Cuentas por Cobrar Inactivada.  " & modstrBDCxc & " sin conexión."
            ToolTip2.SetToolTip(lblMsgBDCxc, "Interfase a Contabilidad Inactivada." & vbCr & "Sin conexión a la Base de Datos.")
            staCnxCxc = "0"
        Else
            lblMsgBDCxc.ForeColor = Color.Blue
            lblMsgBDCxc.Text = "Interfase a Cuentas por Cobrar Activada.  " & modstrBDCxc & " con conexión."
            ToolTip2.SetToolTip(lblMsgBDCxc, "Interfase a Cuentas por Cobrar Activada." & vbCr & "Con conexión a la Base de Datos.")
            staCnxCxc = "1"
        End If
        If Mid(modVecFac, 32, 1) = "0" Then
            lblMsgBDCxc.ForeColor = Color.Red
            lblMsgBDCxc.Text = "Interfase a Cuentas por Cobrar Inactivada. m " & modstrBDCxc & " sin conexión."
            ToolTip2.SetToolTip(lblMsgBDCxc, "Interfase a Cuentas por Cobrar Inactivada." & vbCr & "La conexión a la Base de Datos está " & vbCr & "inactivada en forma manual." & vbCr & "Opción en parámetros.")
            staCnxCxc = "0"
        End If

    End Sub

    ''' <summary>
    ''' Returns an empty string when the connection is already open or opens successfully, and the
    ''' error text otherwise; callers test for "". After an open attempt, the Finally closes and
    ''' disposes the connection even on success, so the check leaves nothing open.
    ''' </summary>
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", _
                                      Optional ByVal DataSource As String = "") As String
        If cnnBDCnt.State = ConnectionState.Open Then
            Return ""
        Else
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                Return ""
            Catch ex As Exception
                Return ex.Message
            Finally
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
        End If
    End Function

    ''' <summary>
    ''' Performs the same probe as PruebaConexion_BDCnt for the receivables connection.
    ''' </summary>
    Public Function PruebaConexion_BDCxc(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", _
                                      Optional ByVal DataSource As String = "") As String

        If cnnBDCxc.State = ConnectionState.Open Then
            Return ""
        Else
            Try
                cnnBDCxc.ConnectionString = modstrcnnBDCxc
                cnnBDCxc.Open()
                Return ""
            Catch ex As Exception
                Return ex.Message
            Finally
                cnnBDCxc.Close()
                cnnBDCxc.Dispose()
            End Try
        End If
    End Function

    ''' <summary>
    ''' Normalizes every PolHse row: an empty Ase code becomes "0001", a shorter one is left-padded
    ''' to four digits, and an empty Ser code becomes "002". One connection stays open for the whole
    ''' loop, and each update is sent separately through Actualiza_Hse.
    ''' </summary>
    Private Sub PicLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        Cursor.Current = Cursors.WaitCursor
        ' Cargar_Hs must run first to fill dasHse and davHse.
        Call Cargar_Hs()

        ' The repair keys its updates by its own strClave, so the field that keys the saved flags
        ' stays "0001".
        Dim strClave As String
        If davHse.Count > 0 Then
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            ' Rows come from the table by position while the loop is bounded by the view's count;
            ' the view is the table's unfiltered default view, so the two counts agree.
            For intI = 0 To davHse.Count - 1
                Try
                    dr1 = dasHse.Tables("grdHse").Rows(intI)
                    Try
                        ' A row without a readable key gets "", which PreparaStr turns into NULL,
                        ' and a comparison with NULL matches no row.
                        strClave = CStr(dr1("PolHse_Cve"))
                    Catch ex As Exception
                        strClave = ""
                    End Try
                    Try
                        ' Trim is called late-bound on the column value, so a DBNull raises an
                        ' error here and the code is treated as empty.
                        strCveAse = CStr(dr1("PolHse_Ase").Trim)
                    Catch ex As Exception
                        strCveAse = ""
                    End Try
                    If Len(strCveAse) = 0 Then
                        strCveAse = "0001"
                        strPrm = "UPDATE PolHse SET PolHse_Ase = " & PreparaStr(strCveAse) & " WHERE PolHse_Cve = " & PreparaStr(strClave)
                        Call Actualiza_Hse()
                    ElseIf Len(strCveAse) <> 4 Then
                        ' For example, "12" becomes "0012"; a code longer than four characters
                        ' gives StrDup a negative count, the error goes to the row's outer Catch,
                        ' and that row's Ser step is skipped.
                        strCveAse = StrDup(4 - Len(strCveAse.Trim), "0") & strCveAse.Trim
                        strPrm = "UPDATE PolHse SET PolHse_Ase = " & PreparaStr(strCveAse) & " WHERE PolHse_Cve = " & PreparaStr(strClave)
                        Call Actualiza_Hse()
                    End If

                    Try
                        strCveSer = CStr(dr1("PolHse_Ser").Trim)
                    Catch ex As Exception
                        strCveSer = ""
                    End Try
                    If Len(strCveSer) = 0 Then
                        ' Only empty Ser codes are filled; non-empty ones are left as they are,
                        ' without padding.
                        strCveSer = "002"
                        strPrm = "UPDATE PolHse SET PolHse_Ser = " & PreparaStr(strCveSer) & " WHERE PolHse_Cve = " & PreparaStr(strClave)
                        Call Actualiza_Hse()
                    End If

                Catch ex As Exception
                    ' An error on one row is shown and the loop moves on to the next row.
                    MessageBox.Show(ex.Message.ToString)
                End Try
            Next
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End If

        ' The closing message appears whether or not any row changed or an error occurred.
        MessageBox.Show("Fin de Actualizacion...", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs the statement in strPrm on the already open cnnBDPol; the UpdateCommand assignment does
    ''' not execute anything, and Actualiza_datos2 does the actual run.
    ''' </summary>
    Private Sub Actualiza_Hse()
        Try
            dapPrm.UpdateCommand = New SqlClient.SqlCommand(strPrm, cnnBDPol)
            strDatos = strPrm : Call Actualiza_datos2()
        Catch ex As Exception
            strCveAse = ""
        End Try
    End Sub

    ''' <summary>
    ''' Loads every PolHse row into table "grdHse" of a new DataSet and points davHse at that
    ''' table's default view; the connection is closed again before PicLogo_Click reopens it for the
    ''' updates.
    ''' </summary>
    Private Sub Cargar_Hs()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strHse = "SELECT * FROM PolHse "
            dapHse.SelectCommand = New SqlClient.SqlCommand(strHse, cnnBDPol)
            dasHse = New DataSet
            dapHse.Fill(dasHse, "grdHse")
            datHse = dasHse.Tables("grdHse")
            If dasHse IsNot Nothing Then
                davHse = New DataView
                davHse = dasHse.Tables("grdHse").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapHse.Dispose()
            dasHse.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

End Class
