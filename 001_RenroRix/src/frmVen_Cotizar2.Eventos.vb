' Runs the quotation form's events: loading sets defaults, the toolbar clears or saves the quote,
' and keyboard handlers walk the user through item code, quantity, price and discount. Handlers
' share form-level fields: parsed values go into intCan, decPre and decPorDsc before Exhibe_Total
' is called, and the item's strVec flags decide which fields open up. Saving runs in a fixed
' order: validate, require at least one line, write the quote number, save the header, save the
' lines, print, then refresh and reset. Each keypress handler filters characters, and each keydown
' handler parses the field on Enter or Down before moving focus.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frmVen_Cotizar2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cargar_ComboIva runs before cmbIva.SelectedIndex is set to 0, because the combo needs at
    ''' least one item for that assignment. Exhibe_Gpo also runs before the group grid's current row
    ''' is read.
    ''' </summary>
    Private Sub frmVen_Cotizar2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ex1, ex2 As Exception

        ' On an AMD64 architecture the x86 Program Files folder is used, and on any other value
        ' the plain one; strPF later becomes the root of the path whose file version is shown.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        Cargar_ComboIva()
        ' Zones "001", "002", "005" and "006" select zone index 1, and "003", "004", "007" and
        ' "008" select index 0. Any other code leaves the zone combo unchanged.
        Select Case mZon1
            Case "001", "002", "005", "006"
                cmbZona.SelectedIndex = 1
            Case "003", "004", "007", "008"
                cmbZona.SelectedIndex = 0
            Case Else
        End Select

        dtpFecHoy.Value = Today.Date
        ' The expiry date is the quote date plus 15 days, so day 10 of a month gives day 25.
        dtpFecCad.Value = Today.Date.AddDays(15)

        txtForPag.Text = "50% de anticipo / 50% a la instalación"

        modClave = modClaveUsuarioAcceso
        modNol = modNombreUsuarioAcceso

        txtAge.Text = modClave
        txtCotPor.Text = modNol

        ' The quoting user and the quote date are shown but locked, so only the login and today's
        ' date can be saved.
        txtCotPor.Enabled = False

        dtpFecHoy.Enabled = False


        cmbIva.SelectedIndex = 0

        Exhibe_Ins()
        Exhibe_Gpo()
        Exhibe_Cnf()

        Try
            ' The group key and description come from the current row of davGpo. If that read
            ' throws, for example on an empty grid, they fall back to 1 and an empty string.
            intGpo = CInt(davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve"))
        Catch ex1
            intGpo = 1
        End Try
        Try
            strDesGpo = davGpo.Item(grdGpo.CurrentRowIndex).Item("aDes").Trim
        Catch ex2
            strDesGpo = ""
        End Try

        '~~> Definicion de columnas para insumos = 9
        Exhibe_Cdx()

        chkNoBorrar.Checked = False

        Inicializar_Campos()

        bLoad = False

        Leer_Prm()

        strPath = "\Norte Software\Ventas\"
        strSft = "GarriRa.Exe"
        ' The full path is strPF, then strPath, then the executable name, joined with no separator
        ' added.
        strSft = strPF & strPath & strSft

        ' GetVersionInfo throws if GarriRa.Exe is not under the folder built above, so the version
        ' label is left as it is when the install path differs.
        Try
            lblVer.Text = FileVersionInfo.GetVersionInfo(strSft).FileVersion
        Catch ex As Exception
        End Try

        ' When mMet is 1, the menu item for adding items is disabled.
        If mMet = 1 Then AltaDeInsumosToolStripMenuItem.Enabled = False
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Dim ex As Exception

        ' Branches are chosen by each button's position in the Buttons collection, so reordering
        ' the toolbar changes which action runs. Position 2 currently does nothing.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            '~~> Cons
            Case 2 '~~> Consultas
                '~~> Abrir Form de Consultas
                '~~> Abrir Form de Consultas

            Case 4          '=== Limpiar
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                '~~> Consultar lo almacenado y desplegarlo en el grid
                Exhibe_Cdx()
                ' Clearing refreshes the lines grid first and then resets the entry fields, under
                ' a wait cursor.
                Inicializar_Campos()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Case 6      '=== Grabar
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                '~~> Valida Campos
                If ValidaCampos() = False Then Return

                '~~> Mandamos mensaje y salimos de la rutina si no hay nada
                If davCdx.Count <= 0 Then
                    ' A quote with no lines in davCdx is refused, and the error is pinned to the
                    ' item code box.
                    Beep()
                    ErrorProv.SetError(txtIns, "Debe ingresar insumos.")
                    txtIns.Focus()
                    Return
                Else
                    ErrorProv.SetError(txtIns, "")
                End If

                ' The intFol value written below is whatever is in that field after Leer_Fol
                ' returns.
                Leer_Fol()

                ' The quote number is written back before the quote and its lines are stored. A
                ' failure here is shown and the quote is not saved.
                Try
                    '~~>
                    strCdx = "UPDATE OpeFol" & _
                             " SET" & _
                                        " OpeFol_FolCot = " & PreparaStr(CStr(intFol)) & _
                                    " WHERE OpeFol_Cve = " & PreparaStr("0001")
                    ' The UPDATE text goes both into dapCdx.InsertCommand and into strDatos before
                    ' Actualiza_datos is called. bolActualizaOk is then checked to decide whether
                    ' to continue.
                    dapCdx.InsertCommand = New SqlCommand(strCdx, cnnBDPol)
                    strDatos = strCdx
                    Actualiza_datos()
                Catch ex
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Beep()
                    MsgBox(ex.Message)
                    Return
                End Try
                If Not bolActualizaOk Then
                    ' Each early exit after the wait cursor was set puts the default cursor back
                    ' before returning.
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Return
                End If

                ' The header is saved before the lines. If the header does not save, no lines are
                ' written and nothing is printed.
                Proceso_GrabarCot()
                If Not bolActualizaOk Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Return
                End If
                Proceso_GrabarCdx()

                Beep()

                ' Printing happens after both writes, and then the grid and fields are reset for
                ' the next quote.
                Imprimir_Cot()

                '~~> Consultar lo almacenado y desplegarlo en el grid
                Exhibe_Cdx()
                Inicializar_Campos()

                Beep()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        End Select
    End Sub
    Private Sub txtIns_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIns.TextChanged
        ' Nothing happens until the text reaches MaxLength, so typing shorter codes triggers no
        ' lookup. The connection is opened only around Leer_CotIns; bolExisteIns and strVec are
        ' read after it.
        If Len(txtIns.Text) = txtIns.MaxLength Then
            strCveIns = txtIns.Text

            cnnBDPol.ConnectionString = modstrcnnBDPol

            cnnBDPol.Open()

            Leer_CotIns()

            cnnBDPol.Close()
            cnnBDPol.Dispose()

            If bolExisteIns Then
                ' For a valid item, the code box is locked and the item fields are opened. Price,
                ' description and total start locked, and the line discount starts as the general
                ' discount.
                txtIns.Enabled = False
                ActivarInactivar_Insumo(True)

                txtPre.Enabled = False
                txtDes.Enabled = False
                txtTot.Enabled = False

                txtDsc.Text = txtDscGrl.Text

                ErrorProv.SetError(txtIns, "")

                ErrorProv.SetError(txtCant, "")

                Asignar_Iva()

                ' strVec is read by position. A "1" at character 1 fixes the quantity at 1 and
                ' jumps to the discount. Characters 2 and 3 unlock the description and the price.
                ' For example, "011" unlocks both and focuses the description, while "001" unlocks
                ' only the price but still focuses the quantity.
                If Mid(strVec, 1, 1) = "1" Then
                    txtCant.Text = "1"
                    txtCant.Enabled = False
                    Exhibe_Total()
                    txtDsc.Focus()
                Else
                    If Mid(strVec, 2, 1) = "1" And Mid(strVec, 3, 1) = "1" Then
                        txtDes.Enabled = True
                        txtPre.Enabled = True
                        txtDes.Focus()
                    Else
                        If Mid(strVec, 2, 1) = "1" Then
                            txtDes.Enabled = True
                            txtDes.Focus()
                        Else
                            If Mid(strVec, 3, 1) = "1" Then
                                txtPre.Enabled = True
                                txtCant.Focus()
                            Else
                                txtCant.Focus()
                            End If
                        End If
                    End If
                End If
            Else
                Beep()
                ErrorProv.SetError(txtIns, "Insumo inválido")
            End If
        End If
    End Sub
    Private Sub Asignar_Iva()
        ' Zone index 0 reads strVec character 4 and zone index 1 reads character 5. A "1" picks
        ' IVA item 1, anything else picks item 0, so zone 1 with "00001" picks item 1. With no
        ' zone selected, the IVA combo is left as it is.
        Select Case cmbZona.SelectedIndex
            Case 0
                If Mid(strVec, 4, 1) = "1" Then
                    cmbIva.SelectedIndex = 1
                Else
                    cmbIva.SelectedIndex = 0
                End If
            Case 1
                If Mid(strVec, 5, 1) = "1" Then
                    cmbIva.SelectedIndex = 1
                Else
                    cmbIva.SelectedIndex = 0
                End If
        End Select
    End Sub

    Private Sub txtIns_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIns.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Enter or Down moves on only when the code has exactly 6 characters; otherwise an
            ' error is shown and focus stays on the code box.
            If Len(txtIns.Text) <> 6 Then
                Beep()
                ErrorProv.SetError(txtIns, "Debe ser de 6 dígitos")
                txtIns.Focus()
            Else
                txtDes.Focus()
            End If
        End If
    End Sub
    Private Sub txtIns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIns.KeyPress
        Select Case e.KeyChar
            ' Enter, Tab and Escape are swallowed here so they never reach the text. After that,
            ' only numeric and control characters are let through.
            Case ChrW(13), ChrW(9), ChrW(27)
                e.Handled = True
                Exit Sub
        End Select

        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCant_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCant.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' Text that is empty or does not parse counts as 0. A quantity of 0 shows an error
                ' and keeps focus, so the total is not recomputed.
                intCan = CInt(txtCant.Text)
            Catch ex As Exception
                intCan = 0
            End Try

            If intCan = 0 Then
                Beep()
                ErrorProv.SetError(txtCant, "Debe indicar una cantidad")
                txtCant.Focus()
                Exit Sub
            Else
                ErrorProv.SetError(txtCant, "")

            End If

            Exhibe_Total()

            ' After the quantity, focus goes to the price only when the item unlocked it;
            ' otherwise it goes to the discount.
            If txtPre.Enabled = True Then
                txtPre.Focus()
            Else
                txtDsc.Focus()
            End If
        End If
    End Sub
    Private Sub txtCant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCant.KeyPress
        Select Case e.KeyChar
            Case ChrW(13), ChrW(9), ChrW(27)
                e.Handled = True
                Exit Sub
        End Select

        ' This uses the same filter as the item code: digits and control keys only.
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtPre_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPre.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decPre = CDec(txtPre.Text)
            Catch ex As Exception
                decPre = 0
            End Try

            ' Unlike the quantity, a zero or unparsable price only flags an error. The total is
            ' still recomputed and focus still moves to the discount.
            If decPre = 0 Then
                Beep()
                ErrorProv.SetError(txtPre, "Ingresar un valor")
            Else
                ErrorProv.SetError(txtPre, "")
            End If

            Exhibe_Total()

            txtDsc.Focus()
        End If
    End Sub
    Private Sub txtPre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPre.KeyPress
        Select Case e.KeyChar
            Case ChrW(13), ChrW(9), ChrW(27)
                e.Handled = True
                Exit Sub
        End Select

        ' "." and "-" are allowed anywhere while typing, so text such as "1-2" gets through and is
        ' only turned into 0 when CDec fails on Enter.
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDsc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDsc.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decPorDsc = CDec(txtDsc.Text)
            Catch ex As Exception
                decPorDsc = 0
            End Try

            ' A discount above 100, such as 120, is flagged, but the total is still recomputed and
            ' focus moves on to txtOrd.
            If decPorDsc > 100 Then
                Beep()
                ErrorProv.SetError(txtDsc, "No debe ser mayor a 100.00%")
            Else
                ErrorProv.SetError(txtDsc, "")
            End If

            Exhibe_Total()

            txtOrd.Focus()
        End If
    End Sub
    Private Sub txtDsc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDsc.KeyPress
        Select Case e.KeyChar
            Case ChrW(13), ChrW(9), ChrW(27)
                e.Handled = True
                Exit Sub
        End Select

        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub cmbIva_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbIva.KeyDown
        ' Enter or Down on the IVA combo skips straight to txtOrd.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtOrd.Focus()
        End If
    End Sub


End Class
