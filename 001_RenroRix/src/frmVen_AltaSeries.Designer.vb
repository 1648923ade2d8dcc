<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVen_AltaSeries
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents Cancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFol As System.Windows.Forms.TextBox
    Friend WithEvents txtSer As System.Windows.Forms.TextBox
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents grdIns As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Insumo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Descripcion As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cantidad As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Unidad As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Serie As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblFec As System.Windows.Forms.Label
    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents lblNomCli As System.Windows.Forms.Label
    Friend WithEvents lblIns As System.Windows.Forms.Label
    Friend WithEvents lblReg As System.Windows.Forms.Label

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.Cancelar = New System.Windows.Forms.ToolBarButton
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtFol = New System.Windows.Forms.TextBox
        Me.txtSer = New System.Windows.Forms.TextBox
        Me.btnGrabar = New System.Windows.Forms.Button
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.grdIns = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Insumo = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Descripcion = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Cantidad = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Unidad = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Serie = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblFec = New System.Windows.Forms.Label
        Me.lblCli = New System.Windows.Forms.Label
        Me.lblNomCli = New System.Windows.Forms.Label
        Me.lblIns = New System.Windows.Forms.Label
        Me.lblReg = New System.Windows.Forms.Label
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.Cancelar})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(760, 28)
        Me.tbaPrincipal.TabIndex = 64
        Me.tbaPrincipal.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'Cancelar
        '
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.Text = "Cancelar"
        Me.Cancelar.ToolTipText = "Cancelar"
        '
        'imlToolBar
        '
        Me.imlToolBar.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlToolBar.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtFol)
        Me.GroupBox3.Controls.Add(Me.lblFec)
        Me.GroupBox3.Controls.Add(Me.lblCli)
        Me.GroupBox3.Controls.Add(Me.lblNomCli)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(744, 58)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Folio"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(84, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Fecha"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(170, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Cliente"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(236, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(500, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Nombre del cliente"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFol
        '
        Me.txtFol.Location = New System.Drawing.Point(8, 30)
        Me.txtFol.MaxLength = 8
        Me.txtFol.Name = "txtFol"
        Me.txtFol.Size = New System.Drawing.Size(70, 20)
        Me.txtFol.TabIndex = 0
        Me.txtFol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtFol, "Folio de la venta")
        '
        'lblFec
        '
        Me.lblFec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFec.Location = New System.Drawing.Point(84, 30)
        Me.lblFec.Name = "lblFec"
        Me.lblFec.Size = New System.Drawing.Size(80, 20)
        Me.lblFec.TabIndex = 20
        Me.lblFec.Text = ""
        Me.lblFec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCli
        '
        Me.lblCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCli.Location = New System.Drawing.Point(170, 30)
        Me.lblCli.Name = "lblCli"
        Me.lblCli.Size = New System.Drawing.Size(60, 20)
        Me.lblCli.TabIndex = 21
        Me.lblCli.Text = ""
        Me.lblCli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNomCli
        '
        Me.lblNomCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomCli.Location = New System.Drawing.Point(236, 30)
        Me.lblNomCli.Name = "lblNomCli"
        Me.lblNomCli.Size = New System.Drawing.Size(500, 20)
        Me.lblNomCli.TabIndex = 22
        Me.lblNomCli.Text = ""
        Me.lblNomCli.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdIns)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 94)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(744, 362)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'grdIns
        '
        Me.grdIns.CaptionVisible = False
        Me.grdIns.DataMember = ""
        Me.grdIns.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdIns.Location = New System.Drawing.Point(8, 12)
        Me.grdIns.Name = "grdIns"
        Me.grdIns.ReadOnly = True
        Me.grdIns.Size = New System.Drawing.Size(728, 342)
        Me.grdIns.TabIndex = 0
        Me.grdIns.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.ToolTip1.SetToolTip(Me.grdIns, "Click en el insumo para capturar su número de serie")
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdIns
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Insumo, Me.Descripcion, Me.Cantidad, Me.Unidad, Me.Serie})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tblIns"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'Insumo
        '
        Me.Insumo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Insumo.Format = ""
        Me.Insumo.FormatInfo = Nothing
        Me.Insumo.HeaderText = "Insumo"
        Me.Insumo.MappingName = "aIns"
        Me.Insumo.NullText = ""
        Me.Insumo.ReadOnly = True
        Me.Insumo.Width = 70
        '
        'Descripcion
        '
        Me.Descripcion.Format = ""
        Me.Descripcion.FormatInfo = Nothing
        Me.Descripcion.HeaderText = "            Descripción"
        Me.Descripcion.MappingName = "aDes"
        Me.Descripcion.NullText = ""
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 330
        '
        'Cantidad
        '
        Me.Cantidad.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Cantidad.Format = "#,##0.00"
        Me.Cantidad.FormatInfo = Nothing
        Me.Cantidad.HeaderText = "Cantidad"
        Me.Cantidad.MappingName = "aCan"
        Me.Cantidad.NullText = ""
        Me.Cantidad.ReadOnly = True
        Me.Cantidad.Width = 70
        '
        'Unidad
        '
        Me.Unidad.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Unidad.Format = ""
        Me.Unidad.FormatInfo = Nothing
        Me.Unidad.HeaderText = "Unidad"
        Me.Unidad.MappingName = "aUni"
        Me.Unidad.NullText = ""
        Me.Unidad.ReadOnly = True
        Me.Unidad.Width = 60
        '
        'Serie
        '
        Me.Serie.Format = ""
        Me.Serie.FormatInfo = Nothing
        Me.Serie.HeaderText = "      Número de serie"
        Me.Serie.MappingName = "aSer"
        Me.Serie.NullText = ""
        Me.Serie.ReadOnly = True
        Me.Serie.Width = 170
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblIns)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtSer)
        Me.GroupBox2.Controls.Add(Me.btnGrabar)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 460)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(744, 54)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 16)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Insumo"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(84, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(556, 16)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Número de serie"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIns
        '
        Me.lblIns.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIns.Location = New System.Drawing.Point(8, 26)
        Me.lblIns.Name = "lblIns"
        Me.lblIns.Size = New System.Drawing.Size(70, 20)
        Me.lblIns.TabIndex = 32
        Me.lblIns.Text = ""
        Me.lblIns.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSer
        '
        Me.txtSer.Location = New System.Drawing.Point(84, 26)
        Me.txtSer.MaxLength = 250
        Me.txtSer.Name = "txtSer"
        Me.txtSer.Size = New System.Drawing.Size(556, 20)
        Me.txtSer.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtSer, "Número de serie del insumo. Enter para grabar")
        '
        'btnGrabar
        '
        Me.btnGrabar.Location = New System.Drawing.Point(650, 24)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(86, 24)
        Me.btnGrabar.TabIndex = 1
        Me.btnGrabar.Text = "Grabar"
        Me.ToolTip1.SetToolTip(Me.btnGrabar, "Graba el número de serie")
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(16, 520)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(92, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 65
        Me.PicLogo.TabStop = False
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg.Location = New System.Drawing.Point(707, 528)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(45, 16)
        Me.lblReg.TabIndex = 101
        Me.lblReg.Text = ""
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReg, "Número de insumos")
        '
        'frmVen_AltaSeries
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(760, 560)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVen_AltaSeries"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas - Números de Serie"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
