<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVen_AltaIns
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVen_AltaIns))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dtpFec = New System.Windows.Forms.DateTimePicker
        Me.chkVec1 = New System.Windows.Forms.CheckBox
        Me.chkVec2 = New System.Windows.Forms.CheckBox
        Me.chkVec3 = New System.Windows.Forms.CheckBox
        Me.cmbIvaInt = New System.Windows.Forms.ComboBox
        Me.cmbIvaFro = New System.Windows.Forms.ComboBox
        Me.txtUnit = New System.Windows.Forms.TextBox
        Me.txtCto = New System.Windows.Forms.TextBox
        Me.txtTc = New System.Windows.Forms.TextBox
        Me.txtMn = New System.Windows.Forms.TextBox
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Grabar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.Cancelar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Prototipo = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.Grupos = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.Ivas = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.parametros = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ActCto = New System.Windows.Forms.ToolBarButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbHwd = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblPor = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtDes = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtIns = New System.Windows.Forms.TextBox
        Me.cmnuConIns = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarInsumosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdIns = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.lblReg = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.grdGpo = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.chkAnaPre = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Insumo = New DataGridTextBoxColumnNoActiveCell
        Me.Descrip = New DataGridTextBoxColumnNoActiveCell
        Me.Costo = New DataGridTextBoxColumnNoActiveCell
        Me.Precio = New DataGridTextBoxColumnNoActiveCell
        Me.Porc = New DataGridTextBoxColumnNoActiveCell
        Me.Fecha = New DataGridTextBoxColumnNoActiveCell
        Me.Gpo = New DataGridTextBoxColumnNoActiveCell
        Me.Hwd = New DataGridTextBoxColumnNoActiveCell
        Me.DataGridTextBoxColumn1 = New DataGridTextBoxColumnNoActiveCell
        Me.Nombre = New DataGridTextBoxColumnNoActiveCell
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.cmnuConIns.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdGpo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "")
        Me.imlToolBar.Images.SetKeyName(5, "")
        Me.imlToolBar.Images.SetKeyName(6, "")
        Me.imlToolBar.Images.SetKeyName(7, "")
        Me.imlToolBar.Images.SetKeyName(8, "")
        Me.imlToolBar.Images.SetKeyName(9, "")
        Me.imlToolBar.Images.SetKeyName(10, "")
        Me.imlToolBar.Images.SetKeyName(11, "")
        Me.imlToolBar.Images.SetKeyName(12, "")
        Me.imlToolBar.Images.SetKeyName(13, "")
        Me.imlToolBar.Images.SetKeyName(14, "")
        Me.imlToolBar.Images.SetKeyName(15, "pdf_review.gif")
        Me.imlToolBar.Images.SetKeyName(16, "MAIL01A.ICO")
        Me.imlToolBar.Images.SetKeyName(17, "PRINT.BMP")
        Me.imlToolBar.Images.SetKeyName(18, "Graphup.jpg")
        Me.imlToolBar.Images.SetKeyName(19, "GROUP.BMP")
        Me.imlToolBar.Images.SetKeyName(20, "CUST.ICO")
        Me.imlToolBar.Images.SetKeyName(21, "j0315542.jpg")
        Me.imlToolBar.Images.SetKeyName(22, "DATAGRID.BMP")
        Me.imlToolBar.Images.SetKeyName(23, "Update.png")
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'dtpFec
        '
        Me.dtpFec.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFec.Location = New System.Drawing.Point(740, 30)
        Me.dtpFec.Name = "dtpFec"
        Me.dtpFec.Size = New System.Drawing.Size(88, 20)
        Me.dtpFec.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.dtpFec, "Fecha de venta")
        Me.dtpFec.Value = New Date(2008, 4, 5, 20, 9, 52, 546)
        '
        'chkVec1
        '
        Me.chkVec1.AutoSize = True
        Me.chkVec1.Location = New System.Drawing.Point(3, 10)
        Me.chkVec1.Name = "chkVec1"
        Me.chkVec1.Size = New System.Drawing.Size(119, 17)
        Me.chkVec1.TabIndex = 100
        Me.chkVec1.Text = "Calcular automático"
        Me.ToolTip1.SetToolTip(Me.chkVec1, "Calcular automático.  Porcentaje sobre el hardware.")
        Me.chkVec1.UseVisualStyleBackColor = True
        '
        'chkVec2
        '
        Me.chkVec2.AutoSize = True
        Me.chkVec2.Location = New System.Drawing.Point(3, 26)
        Me.chkVec2.Name = "chkVec2"
        Me.chkVec2.Size = New System.Drawing.Size(126, 17)
        Me.chkVec2.TabIndex = 101
        Me.chkVec2.Text = "Modificar descripción"
        Me.ToolTip1.SetToolTip(Me.chkVec2, "Modificar descripción")
        Me.chkVec2.UseVisualStyleBackColor = True
        '
        'chkVec3
        '
        Me.chkVec3.AutoSize = True
        Me.chkVec3.Location = New System.Drawing.Point(3, 42)
        Me.chkVec3.Name = "chkVec3"
        Me.chkVec3.Size = New System.Drawing.Size(101, 17)
        Me.chkVec3.TabIndex = 102
        Me.chkVec3.Text = "Modificar precio"
        Me.ToolTip1.SetToolTip(Me.chkVec3, "Modificar precio")
        Me.chkVec3.UseVisualStyleBackColor = True
        '
        'cmbIvaInt
        '
        Me.cmbIvaInt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIvaInt.FormattingEnabled = True
        Me.cmbIvaInt.Location = New System.Drawing.Point(872, 30)
        Me.cmbIvaInt.Name = "cmbIvaInt"
        Me.cmbIvaInt.Size = New System.Drawing.Size(53, 21)
        Me.cmbIvaInt.TabIndex = 104
        Me.ToolTip1.SetToolTip(Me.cmbIvaInt, "Iva en interior")
        '
        'cmbIvaFro
        '
        Me.cmbIvaFro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIvaFro.FormattingEnabled = True
        Me.cmbIvaFro.Location = New System.Drawing.Point(925, 30)
        Me.cmbIvaFro.Name = "cmbIvaFro"
        Me.cmbIvaFro.Size = New System.Drawing.Size(53, 21)
        Me.cmbIvaFro.TabIndex = 105
        Me.ToolTip1.SetToolTip(Me.cmbIvaFro, "Iva en frontera")
        '
        'txtUnit
        '
        Me.txtUnit.Location = New System.Drawing.Point(622, 30)
        Me.txtUnit.MaxLength = 10
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.Size = New System.Drawing.Size(69, 20)
        Me.txtUnit.TabIndex = 5
        Me.txtUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtUnit, "Precio Dlls")
        '
        'txtCto
        '
        Me.txtCto.Location = New System.Drawing.Point(553, 30)
        Me.txtCto.MaxLength = 10
        Me.txtCto.Name = "txtCto"
        Me.txtCto.Size = New System.Drawing.Size(69, 20)
        Me.txtCto.TabIndex = 4
        Me.txtCto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCto, "Costo Dlls")
        '
        'txtTc
        '
        Me.txtTc.Location = New System.Drawing.Point(415, 30)
        Me.txtTc.MaxLength = 10
        Me.txtTc.Name = "txtTc"
        Me.txtTc.Size = New System.Drawing.Size(69, 20)
        Me.txtTc.TabIndex = 2
        Me.txtTc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtTc, "Tipo de cambio")
        '
        'txtMn
        '
        Me.txtMn.Location = New System.Drawing.Point(484, 30)
        Me.txtMn.MaxLength = 10
        Me.txtMn.Name = "txtMn"
        Me.txtMn.Size = New System.Drawing.Size(69, 20)
        Me.txtMn.TabIndex = 3
        Me.txtMn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtMn, "Costo Mn")
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton9, Me.ToolBarButton1, Me.Grabar, Me.ToolBarButton11, Me.Cancelar, Me.ToolBarButton13, Me.Imprimir, Me.ToolBarButton2, Me.Prototipo, Me.ToolBarButton3, Me.Grupos, Me.ToolBarButton4, Me.Ivas, Me.ToolBarButton6, Me.parametros, Me.ToolBarButton5, Me.ActCto})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(1014, 28)
        Me.tbaPrincipal.TabIndex = 87
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Grabar
        '
        Me.Grabar.ImageIndex = 5
        Me.Grabar.Name = "Grabar"
        Me.Grabar.ToolTipText = "Solo grabar"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Cancelar
        '
        Me.Cancelar.ImageIndex = 6
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.ToolTipText = "Cancelar"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Imprimir
        '
        Me.Imprimir.ImageIndex = 17
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.ToolTipText = "Grabar e Imprimir"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Prototipo
        '
        Me.Prototipo.ImageIndex = 14
        Me.Prototipo.Name = "Prototipo"
        Me.Prototipo.ToolTipText = "Alta de insumos prototipo"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Grupos
        '
        Me.Grupos.ImageIndex = 19
        Me.Grupos.Name = "Grupos"
        Me.Grupos.ToolTipText = "Alta de grupos"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Ivas
        '
        Me.Ivas.ImageIndex = 21
        Me.Ivas.Name = "Ivas"
        Me.Ivas.ToolTipText = "Alta de ivas"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'parametros
        '
        Me.parametros.ImageIndex = 22
        Me.parametros.Name = "parametros"
        Me.parametros.ToolTipText = "Modificar parámetros"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ActCto
        '
        Me.ActCto.ImageIndex = 23
        Me.ActCto.Name = "ActCto"
        Me.ActCto.ToolTipText = "Actualizar costo"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtMn)
        Me.GroupBox3.Controls.Add(Me.cmbIvaFro)
        Me.GroupBox3.Controls.Add(Me.cmbIvaInt)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.cmbHwd)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtTc)
        Me.GroupBox3.Controls.Add(Me.lblPor)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.dtpFec)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtUnit)
        Me.GroupBox3.Controls.Add(Me.txtDes)
        Me.GroupBox3.Controls.Add(Me.txtCto)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtIns)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 34)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(990, 62)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(484, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 16)
        Me.Label8.TabIndex = 96
        Me.Label8.Text = "Costo Mn"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(925, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 16)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "Iva front"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(872, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 16)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "Iva inter"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(415, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 16)
        Me.Label7.TabIndex = 95
        Me.Label7.Text = "Tc"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmbHwd
        '
        Me.cmbHwd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHwd.FormattingEnabled = True
        Me.cmbHwd.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbHwd.Location = New System.Drawing.Point(828, 30)
        Me.cmbHwd.Name = "cmbHwd"
        Me.cmbHwd.Size = New System.Drawing.Size(44, 21)
        Me.cmbHwd.TabIndex = 99
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(828, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 16)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "Hwd"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(740, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 95
        Me.Label2.Text = "Fecha"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPor
        '
        Me.lblPor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPor.Location = New System.Drawing.Point(691, 30)
        Me.lblPor.Name = "lblPor"
        Me.lblPor.Size = New System.Drawing.Size(49, 20)
        Me.lblPor.TabIndex = 97
        Me.lblPor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(691, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 16)
        Me.Label3.TabIndex = 96
        Me.Label3.Text = "%"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(622, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 16)
        Me.Label13.TabIndex = 74
        Me.Label13.Text = "Precio Dlls"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtDes
        '
        Me.txtDes.Location = New System.Drawing.Point(58, 30)
        Me.txtDes.MaxLength = 250
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(357, 20)
        Me.txtDes.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(553, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Costo Dlls"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(58, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(357, 16)
        Me.Label12.TabIndex = 69
        Me.Label12.Text = "Descripción"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(6, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 16)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "Insumo"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtIns
        '
        Me.txtIns.ContextMenuStrip = Me.cmnuConIns
        Me.txtIns.Location = New System.Drawing.Point(6, 30)
        Me.txtIns.MaxLength = 6
        Me.txtIns.Name = "txtIns"
        Me.txtIns.Size = New System.Drawing.Size(52, 20)
        Me.txtIns.TabIndex = 0
        '
        'cmnuConIns
        '
        Me.cmnuConIns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarInsumosToolStripMenuItem})
        Me.cmnuConIns.Name = "cmnuConIns"
        Me.cmnuConIns.Size = New System.Drawing.Size(174, 26)
        '
        'ConsultarInsumosToolStripMenuItem
        '
        Me.ConsultarInsumosToolStripMenuItem.Name = "ConsultarInsumosToolStripMenuItem"
        Me.ConsultarInsumosToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ConsultarInsumosToolStripMenuItem.Text = "&Consultar insumos"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdIns)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 98)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(692, 519)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'grdIns
        '
        Me.grdIns.CaptionForeColor = System.Drawing.Color.White
        Me.grdIns.CaptionText = "INSUMOS"
        Me.grdIns.CaptionVisible = False
        Me.grdIns.DataMember = ""
        Me.grdIns.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdIns.Location = New System.Drawing.Point(5, 11)
        Me.grdIns.Name = "grdIns"
        Me.grdIns.ReadOnly = True
        Me.grdIns.Size = New System.Drawing.Size(681, 502)
        Me.grdIns.TabIndex = 0
        Me.grdIns.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdIns
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Insumo, Me.Descrip, Me.Costo, Me.Precio, Me.Porc, Me.Fecha, Me.Gpo, Me.Hwd})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tabIns"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg.Location = New System.Drawing.Point(641, 620)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(40, 16)
        Me.lblReg.TabIndex = 90
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdGpo)
        Me.GroupBox2.Location = New System.Drawing.Point(710, 165)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(292, 198)
        Me.GroupBox2.TabIndex = 91
        Me.GroupBox2.TabStop = False
        '
        'grdGpo
        '
        Me.grdGpo.CaptionForeColor = System.Drawing.Color.White
        Me.grdGpo.CaptionText = "GRUPOS"
        Me.grdGpo.CaptionVisible = False
        Me.grdGpo.DataMember = ""
        Me.grdGpo.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdGpo.Location = New System.Drawing.Point(6, 11)
        Me.grdGpo.Name = "grdGpo"
        Me.grdGpo.ReadOnly = True
        Me.grdGpo.Size = New System.Drawing.Size(280, 181)
        Me.grdGpo.TabIndex = 0
        Me.grdGpo.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.grdGpo
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn1, Me.Nombre})
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "tabGpo"
        Me.DataGridTableStyle2.ReadOnly = True
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(12, 623)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 81
        Me.PicLogo.TabStop = False
        '
        'chkAnaPre
        '
        Me.chkAnaPre.AutoSize = True
        Me.chkAnaPre.Location = New System.Drawing.Point(141, 623)
        Me.chkAnaPre.Name = "chkAnaPre"
        Me.chkAnaPre.Size = New System.Drawing.Size(113, 17)
        Me.chkAnaPre.TabIndex = 92
        Me.chkAnaPre.Text = "Análisis de precios"
        Me.chkAnaPre.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkVec3)
        Me.GroupBox5.Controls.Add(Me.chkVec1)
        Me.GroupBox5.Controls.Add(Me.chkVec2)
        Me.GroupBox5.Location = New System.Drawing.Point(710, 96)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(141, 63)
        Me.GroupBox5.TabIndex = 96
        Me.GroupBox5.TabStop = False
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
        Me.Insumo.Width = 55
        '
        'Descrip
        '
        Me.Descrip.Format = ""
        Me.Descrip.FormatInfo = Nothing
        Me.Descrip.HeaderText = "            Descripción"
        Me.Descrip.MappingName = "aDes"
        Me.Descrip.NullText = ""
        Me.Descrip.ReadOnly = True
        Me.Descrip.Width = 230
        '
        'Costo
        '
        Me.Costo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Costo.Format = "#,##0.00"
        Me.Costo.FormatInfo = Nothing
        Me.Costo.HeaderText = "Costo  ."
        Me.Costo.MappingName = "aCto"
        Me.Costo.NullText = ""
        Me.Costo.ReadOnly = True
        Me.Costo.Width = 75
        '
        'Precio
        '
        Me.Precio.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Precio.Format = "#,##0.00"
        Me.Precio.FormatInfo = Nothing
        Me.Precio.HeaderText = "Precio  ."
        Me.Precio.MappingName = "aPre"
        Me.Precio.NullText = ""
        Me.Precio.ReadOnly = True
        Me.Precio.Width = 75
        '
        'Porc
        '
        Me.Porc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Porc.Format = "##0.00"
        Me.Porc.FormatInfo = Nothing
        Me.Porc.HeaderText = "%  ."
        Me.Porc.MappingName = "aPor"
        Me.Porc.NullText = ""
        Me.Porc.ReadOnly = True
        Me.Porc.Width = 50
        '
        'Fecha
        '
        Me.Fecha.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Fecha.Format = ""
        Me.Fecha.FormatInfo = Nothing
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.MappingName = "aFec"
        Me.Fecha.NullText = ""
        Me.Fecha.ReadOnly = True
        Me.Fecha.Width = 70
        '
        'Gpo
        '
        Me.Gpo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Gpo.Format = ""
        Me.Gpo.FormatInfo = Nothing
        Me.Gpo.HeaderText = "Gpo"
        Me.Gpo.MappingName = "aGpo"
        Me.Gpo.NullText = ""
        Me.Gpo.ReadOnly = True
        Me.Gpo.Width = 35
        '
        'Hwd
        '
        Me.Hwd.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Hwd.Format = ""
        Me.Hwd.FormatInfo = Nothing
        Me.Hwd.HeaderText = "Hwd"
        Me.Hwd.MappingName = "aHwd"
        Me.Hwd.NullText = ""
        Me.Hwd.ReadOnly = True
        Me.Hwd.Width = 35
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "Gpo"
        Me.DataGridTextBoxColumn1.MappingName = "aCve"
        Me.DataGridTextBoxColumn1.NullText = ""
        Me.DataGridTextBoxColumn1.ReadOnly = True
        Me.DataGridTextBoxColumn1.Width = 40
        '
        'Nombre
        '
        Me.Nombre.Format = ""
        Me.Nombre.FormatInfo = Nothing
        Me.Nombre.HeaderText = "    Descripción"
        Me.Nombre.MappingName = "aDes"
        Me.Nombre.NullText = ""
        Me.Nombre.ReadOnly = True
        Me.Nombre.Width = 183
        '
        'frmVen_AltaIns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 667)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.chkAnaPre)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmVen_AltaIns"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas  -  Alta de insumos"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.cmnuConIns.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdGpo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Grabar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Cancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdIns As System.Windows.Forms.DataGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtUnit As System.Windows.Forms.TextBox
    Friend WithEvents txtDes As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtIns As System.Windows.Forms.TextBox
    Friend WithEvents cmnuConIns As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarInsumosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Insumo As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Descrip As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Precio As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdGpo As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn1 As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Gpo As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCto As System.Windows.Forms.TextBox
    Friend WithEvents dtpFec As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPor As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Costo As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fecha As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Porc As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents cmbHwd As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Hwd As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Prototipo As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Grupos As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Ivas As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents parametros As System.Windows.Forms.ToolBarButton
    Friend WithEvents chkAnaPre As System.Windows.Forms.CheckBox
    Friend WithEvents chkVec1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVec3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVec2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbIvaFro As System.Windows.Forms.ComboBox
    Friend WithEvents cmbIvaInt As System.Windows.Forms.ComboBox
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ActCto As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtTc As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMn As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox

End Class
