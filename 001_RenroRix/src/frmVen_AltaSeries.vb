Imports System.Data.SqlClient

''' <summary>
''' Serial numbers of a sale's items (toolbar of frmVen_ModVta2 and frmVen_ModifVenta). The folio is
''' typed as in frmVen_AltaPagosConv; the sale's items (vwIns) are listed and the serial number of
''' the clicked item is written to PolIns_Ser, the column that the sale's INSERT leaves NULL.
''' </summary>
Partial Public Class frmVen_AltaSeries
    Inherits System.Windows.Forms.Form

    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Each connection gets its string and is opened inside the method that uses it, then closed
    ''' and disposed in that method's Finally.
    ''' </summary>
    Dim cnnBDFol, cnnBDIns, cnnBDPol As New SqlConnection
    Dim cmdFol As New SqlCommand
    Dim darFol As SqlDataReader
    Dim strFol As String
    Dim dapIns As New SqlDataAdapter
    Dim dasIns As New DataSet
    Dim datIns As New DataTable
    Dim davIns As New DataView
    Dim strIns As String
    Dim cmdSer As New SqlCommand
    Dim strSer As String
    ''' <summary>
    ''' Set by Leer_Folio and read right after it by txtFol_TextChanged to choose between the error
    ''' icon and listing the items.
    ''' </summary>
    Dim bolExisteFol As Boolean
    ''' <summary>
    ''' Row index of the item last clicked; Grabar_Serie uses it after the reload to move to the
    ''' following row.
    ''' </summary>
    Dim intCRI As Integer

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Ending in Proceso_cancelar means the form opens with an empty folio, no grid rows and the
    ''' serial box disabled.
    ''' </summary>
    Private Sub frmVen_AltaSeries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Manda a traer el logotipo de la empresa 
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        Proceso_cancelar()
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Button 2 (after two separators) is Cancelar.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Proceso_cancelar()
        End Select
    End Sub

    Private Sub txtFol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFol.TextChanged
        ' The folio is read once it has its eight digits.
        If Len(txtFol.Text) = txtFol.MaxLength Then
            Leer_Folio()
            ' A missing folio leaves the box enabled for correction, while a found one is locked
            ' so the folio that Grabar_Serie writes to cannot change until Cancelar.
            If Not bolExisteFol Then
                Beep()
                ErrorProv.SetError(txtFol, "No existe el folio")
                txtFol.Focus()
            Else
                ErrorProv.SetError(txtFol, "")
                txtFol.Enabled = False
                Exhibe_Ins()
                grdIns.Focus()
            End If
        End If
    End Sub

    Private Sub txtFol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFol.KeyDown
        ' With eight digits already typed StrDup gets 0 and the text is unchanged, so the folio is
        ' not read again.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtFol.Text) <> 0 Then
                ' "123" becomes "00000123", which reaches MaxLength and fires TextChanged.
                txtFol.Text = StrDup(8 - Len(txtFol.Text), "0") & txtFol.Text
            End If
        End If
    End Sub

    Private Sub txtFol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFol.KeyPress
        ' Enter, Tab and Esc are swallowed, other control keys such as Backspace pass, and any
        ' non-digit is dropped.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The handler serves both Click and DoubleClick.
    ''' </summary>
    Private Sub grdIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIns.Click, grdIns.DoubleClick
        ' Asigna insumo
        If davIns.Count > 0 And grdIns.CurrentRowIndex <> -1 Then
            intCRI = grdIns.CurrentRowIndex
            grdIns.Select(intCRI)
            lblIns.Text = davIns.Item(intCRI)("aIns").ToString.Trim
            ' A NULL serial turns into an empty string here, so the box opens blank for an item
            ' without a serial.
            txtSer.Text = davIns.Item(intCRI)("aSer").ToString.Trim
            ActivarInactivar_Serie(True)
            txtSer.Focus()
        End If
    End Sub

    Private Sub txtSer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSer.KeyDown
        If e.KeyCode = Keys.Enter Then
            Grabar_Serie()
        End If
    End Sub

    ''' <summary>
    ''' Enter is already handled in KeyDown; swallowing its character keeps it from also reaching
    ''' the text box.
    ''' </summary>
    Private Sub txtSer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSer.KeyPress
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Grabar_Serie()
    End Sub

    ''' <summary>
    ''' Writes txtSer to every PolIns row of the folio with the clicked item code (an empty box writes
    ''' NULL), reloads the list and moves on to the next item.
    ''' </summary>
    Private Sub Grabar_Serie()
        ' With no item clicked there is nothing to update.
        If lblIns.Text = "" Then Exit Sub
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strSer = "UPDATE PolIns SET PolIns_Ser = @Ser WHERE PolIns_Fol = @Fol AND PolIns_Ins = @Ins"
            cmdSer = New SqlCommand(strSer, cnnBDPol)
            If txtSer.Text.Trim = "" Then
                cmdSer.Parameters.AddWithValue("@Ser", DBNull.Value)
            Else
                cmdSer.Parameters.AddWithValue("@Ser", txtSer.Text.Trim)
            End If
            ' @Fol is the zero-padded folio text, the same value Leer_Folio and Exhibe_Ins
            ' searched by.
            cmdSer.Parameters.AddWithValue("@Fol", txtFol.Text)
            cmdSer.Parameters.AddWithValue("@Ins", lblIns.Text)
            cmdSer.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Exit Sub runs after Finally, so a failed update writes no audit entry and keeps the
            ' item and box as they were for another try.
            Exit Sub
        Finally
            cmdSer.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        ' strTipo and strActividad are read by Registra_seguridad, so they must be set just before
        ' that call.
        strTipo = "M"
        strActividad = "Modificación: Series.  Folio " & txtFol.Text & " Insumo " & lblIns.Text & " Serie " & txtSer.Text.Trim
        Registra_seguridad()
        ' The reload shows the new serial, and Inicializar_Serie clears and disables the box
        ' before the next row re-enables it.
        Exhibe_Ins()
        Inicializar_Serie()
        ' The next item is made current so the series can be typed one after another.
        If intCRI + 1 < davIns.Count Then
            ' Calling the click handler directly loads that row's item and serial and focuses
            ' txtSer; after the last row the box stays disabled.
            grdIns.CurrentRowIndex = intCRI + 1
            grdIns_Click(grdIns, EventArgs.Empty)
        End If
    End Sub

    Private Sub Leer_Folio()
        ' The flag and labels are cleared first, so a folio that is not found, or a failed query,
        ' leaves them blank and False.
        bolExisteFol = False
        lblFec.Text = ""
        lblCli.Text = ""
        lblNomCli.Text = ""
        Try
            cnnBDFol.ConnectionString = modstrcnnBDPol
            cnnBDFol.Open()
            strFol = "SELECT PolVta_FecVta, PolVta_Cli, PolVta_NomCli FROM PolVta WHERE PolVta_Fol = @Fol"
            cmdFol = New SqlCommand(strFol, cnnBDFol)
            cmdFol.Parameters.AddWithValue("@Fol", txtFol.Text)
            darFol = cmdFol.ExecuteReader
            If darFol.Read Then
                Try
                    ' An unreadable date leaves lblFec blank, but the folio still counts as found.
                    lblFec.Text = darFol.GetDateTime(0).ToShortDateString
                Catch ex As Exception
                End Try
                lblCli.Text = darFol(1).ToString.Trim
                lblNomCli.Text = darFol(2).ToString.Trim
                bolExisteFol = True
            End If
            If darFol IsNot Nothing Then darFol.Close()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdFol.Dispose()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A new DataSet on each call makes a reload replace the rows instead of adding to them.
    ''' </summary>
    Private Sub Exhibe_Ins()
        ' Exhibe los insumos del folio
        Try
            cnnBDIns.ConnectionString = modstrcnnBDPol
            cnnBDIns.Open()
            strIns = "SELECT * FROM vwIns WHERE aFol = @Fol"
            dapIns.SelectCommand = New SqlCommand(strIns, cnnBDIns)
            dapIns.SelectCommand.Parameters.AddWithValue("@Fol", txtFol.Text)
            dasIns = New DataSet
            dapIns.Fill(dasIns, "tblIns")
            datIns = dasIns.Tables("tblIns")
            davIns = dasIns.Tables("tblIns").DefaultView
            ' AllowNew False keeps the grid from offering an empty row for a new record.
            davIns.AllowNew = False
            grdIns.DataSource = davIns
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            dapIns.Dispose()
            dasIns.Dispose()
            cnnBDIns.Close()
            cnnBDIns.Dispose()
        End Try
        ' Runs after the Try, so a failed load shows the count of the view that was there before.
        lblReg.Text = davIns.Count.ToString
    End Sub

    Private Sub Proceso_cancelar()
        ' Deja la forma lista para otro folio
        txtFol.Text = ""
        lblFec.Text = ""
        lblCli.Text = ""
        lblNomCli.Text = ""
        ErrorProv.SetError(txtFol, "")
        ' An empty view makes grdIns_Click see Count 0 and ignore clicks until another folio is
        ' loaded.
        davIns = New DataView
        grdIns.DataSource = Nothing
        lblReg.Text = ""
        Inicializar_Serie()
        txtFol.Enabled = True
        txtFol.Focus()
    End Sub

    Private Sub Inicializar_Serie()
        lblIns.Text = ""
        txtSer.Text = ""
        ActivarInactivar_Serie(False)
    End Sub

    ''' <summary>
    ''' One switch drives both the box and the save button, so they are always enabled or disabled
    ''' together.
    ''' </summary>
    Private Sub ActivarInactivar_Serie(ByVal bolValor As Boolean)
        txtSer.Enabled = bolValor
        btnGrabar.Enabled = bolValor
    End Sub

End Class
