' Event handlers of a quotation form edit line items in a grid bound to davCdx and group names in
' davGpo, then save the quotation header and each line to the database. Pressing Enter in txtOrd
' calls Registrar_EnGrid, re-sorts lines by group and order, recalculates totals and resets the
' entry fields; clicking a line loads it back into the fields, and double-clicking deletes it.
' Proceso_GrabarCot reads header values from text boxes and labels, and Proceso_GrabarCdx walks
' every davCdx row. Both build a parameterized INSERT with Marcadores and Parametros and run it
' through Actualiza_datos, which opens and closes cnnBDPol for each statement. Form fields such as
' intFol, intGpo, intCan and strDatos carry values between these steps.
Imports System.Data.SqlClient

Partial Public Class frmVen_Cotizar2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Enter or Down arrow ends entry of the order number; an empty or non-numeric txtOrd falls
    ''' back to order 1.
    ''' </summary>
    Private Sub txtOrd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrd.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                intOrd = CInt(txtOrd.Text)
            Catch ex As Exception
                intOrd = 1
            End Try

            Registrar_EnGrid()

            Try
                ' Sorting by group and then order keeps lines of one group together; a failed sort
                ' is ignored and the view keeps its previous order.
                davCdx.Sort = "aGpo, aOrd"
            Catch ex As Exception
            End Try


            ' If intCan is still zero after Registrar_EnGrid, focus returns to the quantity field
            ' and totals are not recalculated or the entry reset.
            If intCan = 0 Then
                txtCant.Focus()
                Exit Sub
            End If

            Calcular_Totales()

            Inicializar_Registro()
            txtIns.Focus()
        End If
    End Sub

    Private Sub txtOrd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrd.KeyPress
        ' Enter, Tab and Escape are consumed here, and their action is taken in KeyDown.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Records the clicked group's key and name in intGpo and strDesGpo. A missing or null value
    ''' falls back to group 1 and an empty name.
    ''' </summary>
    Private Sub grdGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.Click
        Try
            If grdGpo.CurrentRowIndex <> -1 Then
                grdGpo.Select(grdGpo.CurrentRowIndex)

                Try
                    intGpo = CInt(davGpo(grdGpo.CurrentRowIndex).Item("aCve"))
                Catch ex As Exception
                    intGpo = 1
                End Try

                Try
                    strDesGpo = davGpo(grdGpo.CurrentRowIndex).Item("aDes").Trim
                Catch ex As Exception
                    strDesGpo = ""
                End Try
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Opens the clicked group's name for editing in txtDesGpo. If no row is current, the davGpo
    ''' lookup fails and defaults apply: group 1 and an empty name.
    ''' </summary>
    Private Sub grdGpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.DoubleClick
        Try
            txtDesGpo.Enabled = True
            If grdGpo.CurrentRowIndex <> -1 Then
                grdGpo.Select(grdGpo.CurrentRowIndex)
            End If

            Try
                intGpo = CInt(davGpo(grdGpo.CurrentRowIndex).Item("aCve"))
            Catch ex As Exception
                intGpo = 1
            End Try

            txtGpo.Text = intGpo

            Try
                strDesGpo = davGpo(grdGpo.CurrentRowIndex).Item("aDes").ToString.Trim
            Catch ex As Exception
                strDesGpo = ""
            End Try

            txtDesGpo.Text = strDesGpo
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtDesGpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesGpo.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                strDesGpo = txtDesGpo.Text.Trim
            Catch ex As Exception
                strDesGpo = ""
            End Try
            ' The edited name is written into the davGpo row. Proceso_GrabarCdx later reads it by
            ' key, so renaming a group here changes the name saved on all of its lines.
            davGpo.Item(grdGpo.CurrentRowIndex).Item("aDes") = strDesGpo

            txtGpo.Text = ""

            txtDesGpo.Text = ""
            txtDesGpo.Enabled = False

            txtIns.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked line into the entry fields so it can be edited and entered again.
    ''' </summary>
    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click
        Try
            If grdCdx.CurrentRowIndex <> -1 Then
                grdCdx.Select(grdCdx.CurrentRowIndex)

                txtIns.Text = davCdx(grdCdx.CurrentRowIndex).Item("aIns")
                txtDes.Text = davCdx(grdCdx.CurrentRowIndex).Item("aDes")
                txtCant.Text = davCdx(grdCdx.CurrentRowIndex).Item("aCan")
                txtPre.Text = davCdx(grdCdx.CurrentRowIndex).Item("aPreLis")
                txtDsc.Text = davCdx(grdCdx.CurrentRowIndex).Item("aPorDsc")
                txtOrd.Text = davCdx(grdCdx.CurrentRowIndex).Item("aOrd")

                If Me.grdGpo.CurrentRowIndex <> -1 Then
                    Me.grdGpo.UnSelect(Me.grdGpo.CurrentRowIndex)
                End If

                intGpo = davCdx(grdCdx.CurrentRowIndex).Item("aGpo")

                Try
                    strDesGpo = davCdx(grdCdx.CurrentRowIndex).Item("aNomGpo").trim
                Catch ex As Exception
                    strDesGpo = ""
                End Try


                Try
                    ' Group key N is assumed to sit at row N-1 of grdGpo, so aGpo 3 selects row 2.
                    ' An index out of range is swallowed and leaves the group grid unselected.
                    Me.grdGpo.CurrentRowIndex = intGpo - 1
                    If Me.grdGpo.CurrentRowIndex <> -1 Then
                        Me.grdGpo.Select(intGpo - 1)
                    End If
                Catch ex As Exception
                End Try

                Exhibe_Total()
                bolGrd = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Double-clicking a line deletes it from the view and recalculates totals. The entry fields
    ''' are reset and a beep sounds even when no row was current.
    ''' </summary>
    Private Sub grdCdx_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick
        Try
            If grdCdx.CurrentRowIndex <> -1 Then
                davCdx.Delete(grdCdx.CurrentRowIndex)
                Calcular_Totales()
                txtIns.Focus()

            End If
            Inicializar_Registro()
        Catch ex As Exception
        End Try
        Beep()
    End Sub
    Private Sub dtpFecCad_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecCad.ValueChanged
        Try
            ' Shows whole days from today's date to the expiry date. For example, the 10th to the
            ' 25th gives 15, and an earlier expiry gives a negative count. The week arguments do
            ' not affect a day interval.
            lblDias.Text = DateDiff(DateInterval.Day, dtpFecHoy.Value.Date, dtpFecCad.Value.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1).ToString
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Gathers header values from the form and inserts one PolCotCot row. Unreadable text falls
    ''' back to empty strings or zero.
    ''' </summary>
    Private Sub Proceso_GrabarCot()

        strFechag = Format(Now(), "yyyyMMdd HH:mm:ss").ToString

        Try
            strCli = txtCli.Text.Trim
        Catch ex As Exception
            strCli = ""
        End Try

        Try
            strCont = txtCont.Text.Trim
        Catch ex As Exception
            strCont = ""
        End Try

        Try
            strEma = txtCorEle.Text.Trim
        Catch ex As Exception
            strEma = ""
        End Try

        Try
            strTel = txtTel.Text.Trim
        Catch ex As Exception
            strTel = ""
        End Try

        Try
            ' The label text is converted implicitly to Decimal; text that does not parse gives 0.
            decSub = lblSubTot.Text
        Catch ex As Exception
            decSub = 0
        End Try

        Try
            decTot = lblTot.Text
        Catch ex As Exception
            decTot = 0
        End Try

        Try
            strForPag = txtForPag.Text.Trim
        Catch ex As Exception
            strForPag = ""
        End Try

        strFechaCadg = Format(dtpFecCad.Value.Date, "yyyyMMdd")

        Try
            strFolTxt = lblFolio.Text.Trim
        Catch ex As Exception
            strFolTxt = ""
        End Try

        Try
            ' decIva1 is read from lblIva2 and decIva2 from lblIva1. Both are saved separately,
            ' and their sum is saved as decIva.
            decIva1 = lblIva2.Text
        Catch ex As Exception
            decIva1 = 0
        End Try

        Try
            decIva2 = lblIva1.Text
        Catch ex As Exception
            decIva2 = 0
        End Try

        decIva = decIva1 + decIva2

        Try
            decDsc = lblDsc.Text
        Catch ex As Exception
            decDsc = 0
        End Try

        Try
            strObs = txtObs.Text.Trim
        Catch ex As Exception
            strObs = ""
        End Try

        Try
            strRef = txtRef.Text.Trim
        Catch ex As Exception
            strRef = ""
        End Try

        Tipo_Cambio()

        strTca = Format(decTca, "#0.00").ToString

        Try
            ' Left-pads the rate to 5 characters, so 9.5 becomes "9.50" and then " 9.50". A rate
            ' longer than 5 characters makes StrDup fail, and it is kept unpadded.
            strTca = StrDup(5 - Len(strTca), " ") + strTca
        Catch ex As Exception
        End Try

        Try
            ' The prefix added below is "D " or "P ", the 5-character rate and a space, which is 8
            ' characters. Cutting from character 9 strips a prefix left by an earlier save, so "D
            ' 17.25 ABC" becomes "ABC" and prefixes do not stack.
            Select Case Mid(strRef, 1, 1)
                Case "D", "P"
                    strRef = Mid(strRef, 9)
            End Select
        Catch ex As Exception
        End Try

        ' Unchecked chkMn tags the reference with D and sets mMon to 0; checked tags it with P and
        ' sets mMon to 1.
        Select Case chkMn.Checked
            Case False
                strRef = "D " + strTca + " " + strRef
                mMon = 0
            Case True
                strRef = "P " + strTca + " " + strRef
                mMon = 1
        End Select

        ' The reference is cut to 40 characters, which can drop the end of the user's text but
        ' never the prefix.
        If Len(strRef) > 40 Then
            strRef = Mid(strRef, 1, 40)
        End If

        Try
            ' The INSERT has no column list, so these 18 values must stay in PolCotCot's column
            ' order; they bind to @p0 through @p17.
            Dim valoresCot As String() = {CStr(intFol), strFechag, _
                     modClaveUsuarioAcceso, strCli, strCont, _
                     strEma, strTel, CStr(decSub), _
                     CStr(decIva), CStr(decTot), strForPag, _
                     strFechaCadg, strFolTxt, CStr(decIva1), _
                     CStr(decIva2), CStr(decDsc), _
                     strObs, strRef}
            strCdx = "INSERT INTO PolCotCot VALUES (" + Marcadores(valoresCot.Length) + ")"


            dapCdx.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)

            strDatos = strCdx
            Actualiza_datos(Parametros(valoresCot))
        Catch exCot As Exception
            MessageBox.Show(exCot.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Inserts one PolCotCdx row per line in davCdx's current sorted order. Each row's values pass
    ''' through shared form fields such as intCan, decIva and decTot, so those fields hold the last
    ''' row's values afterwards.
    ''' </summary>
    Private Sub Proceso_GrabarCdx()
        For intI = 0 To davCdx.Count - 1
            Try
                strCveIns = davCdx(intI).Item("aIns").Trim
            Catch ex As Exception
                strCveIns = ""
            End Try
            Try
                strDes = davCdx(intI).Item("aDes").Trim
            Catch ex As Exception
                strDes = ""
            End Try
            Try
                intCan = davCdx(intI).Item("aCan")
            Catch ex As Exception
                intCan = 0
            End Try
            Try
                decPre = davCdx(intI).Item("aPreLis")
            Catch ex As Exception
                decPre = 0
            End Try
            Try
                decIva = davCdx(intI).Item("aIva")
            Catch ex As Exception
                decIva = 0
            End Try
            Try
                intGpo = davCdx(intI).Item("aGpo")
            Catch ex As Exception
                intGpo = 0
            End Try
            Try
                intOrd = davCdx(intI).Item("aOrd")
            Catch ex As Exception
                intOrd = 0
            End Try
            Try
                intTabIva = davCdx(intI).Item("aTabIva")
            Catch ex As Exception
                intTabIva = 0
            End Try
            Try
                decPorDsc = davCdx(intI).Item("aPorDsc")
            Catch ex As Exception
                decPorDsc = 0
            End Try
            Try
                decDsc = davCdx(intI).Item("aDsc")
            Catch ex As Exception
                decDsc = 0
            End Try
            Try
                decPorIva = davCdx(intI).Item("aPorIva")
            Catch ex As Exception
                decPorIva = 0
            End Try
            Try
                decTot = davCdx(intI).Item("aTotal")
            Catch ex As Exception
                decTot = 0
            End Try
            Try
                strDesGpo = davCdx(intI).Item("aNomGpo").Trim
            Catch ex As Exception
                strDesGpo = ""
            End Try
            ' The group name saved comes from the davGpo row whose aCve matches the line's group,
            ' which overrides aNomGpo. If several rows match, the last one wins; if none match,
            ' aNomGpo is kept.
            For intJ = 0 To davGpo.Count - 1
                If intGpo = davGpo(intJ).Item("aCve") Then
                    strDesGpo = davGpo(intJ).Item("aDes").Trim
                End If
            Next


            Try
                ' The 15 values follow PolCotCdx's column order, and intFol ties each line to its
                ' header. A failing row shows its error and the loop goes on with the next row.
                Dim valoresCdx As String() = {CStr(intFol), strCveIns, strDes, _
                         CStr(intCan), CStr(decPre), CStr(decIva), CStr(intGpo), CStr(intOrd), _
                         CStr(intTabIva), CStr(decPorDsc), CStr(decDsc), CStr(decPorIva), _
                         CStr(decTot), _
                         strDesGpo, modNol}
                strCdx = "INSERT INTO PolCotCdx VALUES (" + Marcadores(valoresCdx.Length) + ")"

                dapCdx.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDPol)

                strDatos = strCdx
                Actualiza_datos(Parametros(valoresCdx))
            Catch exCdx As Exception
                MessageBox.Show(exCdx.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapCdx.Dispose()
            End Try
        Next
    End Sub

    Private Function Marcadores(ByVal intNum As Integer) As String
        Dim strMar(intNum - 1) As String
        For intK As Integer = 0 To intNum - 1
            strMar(intK) = "@p" & intK.ToString()
        Next
        Return String.Join(",", strMar)
    End Function

    ''' <summary>
    ''' Parameter names follow the same index scheme as Marcadores. Nothing entries become empty
    ''' strings, and every value is passed as text for the server to convert to each column's type.
    ''' </summary>
    Private Function Parametros(ByVal valores As String()) As SqlParameter()
        Dim parDatos(valores.Length - 1) As SqlParameter
        For intK As Integer = 0 To valores.Length - 1
            parDatos(intK) = New SqlParameter("@p" & intK.ToString(), CObj(If(valores(intK), String.Empty)))
        Next
        Return parDatos
    End Function

    ''' <summary>
    ''' True only when the most recent Actualiza_datos call executed its statement without an
    ''' exception.
    ''' </summary>
    Private bolActualizaOk As Boolean

    ''' <summary>
    ''' Runs strDatos without parameters.
    ''' </summary>
    Private Sub Actualiza_datos()
        Actualiza_datos(New SqlParameter() {})
    End Sub

    ''' <summary>
    ''' Each call opens the connection with modstrcnnBDPol and closes and disposes it in Finally.
    ''' strDatos must hold the statement before the call. Errors are shown here and not rethrown, so
    ''' the caller's Catch never sees them; bolActualizaOk tells whether the statement ran.
    ''' </summary>
    Private Sub Actualiza_datos(ByVal parDatos As SqlParameter())
        ' Cleared first, so any failure below leaves it False.
        bolActualizaOk = False
        Try
            ' The connection string is assigned on every call, since each call ends by disposing
            ' cnnBDPol.
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDPol)
            ' Parametros makes new SqlParameter objects on each call. That matters because a
            ' parameter already held by another command's collection cannot be added again.
            cmdDatos.Parameters.AddRange(parDatos)
            cmdDatos.ExecuteNonQuery()
            bolActualizaOk = True
        Catch exDatos As Exception
            MessageBox.Show(exDatos.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub


End Class
