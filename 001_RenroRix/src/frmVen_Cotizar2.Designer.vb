Partial Class frmVen_Cotizar2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVen_Cotizar2))
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnBorrar = New System.Windows.Forms.Button
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.grdIns = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.lblIns = New System.Windows.Forms.Label
        Me.lblCdx = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtDes = New ControlTextBoxString.clase_TextBoxString
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblHwd = New System.Windows.Forms.Label
        Me.txtOrd = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbIva = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtTot = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtDsc = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtPre = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtCant = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtIns = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AltaDeInsumosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.txtObs = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.grdCdx = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle3 = New System.Windows.Forms.DataGridTableStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtAge = New ControlTextBoxString.clase_TextBoxString
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultaAgentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.txtRef = New ControlTextBoxString.clase_TextBoxString
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.grdCnf = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle4 = New System.Windows.Forms.DataGridTableStyle
        Me.chkNoAgr = New System.Windows.Forms.CheckBox
        Me.chkNoBorrar = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblDias = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblDsc = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.dtpFecHoy = New System.Windows.Forms.DateTimePicker
        Me.lblFolio = New System.Windows.Forms.Label
        Me.txtCotPor = New ControlTextBoxString.clase_TextBoxString
        Me.txtForPag = New ControlTextBoxString.clase_TextBoxString
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtpFecCad = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCorEle = New ControlTextBoxString.clase_TextBoxString
        Me.txtTel = New ControlTextBoxString.clase_TextBoxString
        Me.txtCont = New ControlTextBoxString.clase_TextBoxString
        Me.txtCli = New ControlTextBoxString.clase_TextBoxString
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtPro = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblTot = New System.Windows.Forms.Label
        Me.lblPorDsc = New System.Windows.Forms.Label
        Me.lblIva2 = New System.Windows.Forms.Label
        Me.lblIva1 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblSubTot = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblGpo = New System.Windows.Forms.Label
        Me.txtGpo = New System.Windows.Forms.TextBox
        Me.txtDesGpo = New System.Windows.Forms.TextBox
        Me.grdGpo = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle
        Me.cmbZona = New System.Windows.Forms.ComboBox
        Me.txtDscGrl = New System.Windows.Forms.TextBox
        Me.lblVer = New System.Windows.Forms.Label
        Me.cmbSel = New System.Windows.Forms.ComboBox
        Me.btnDsc = New System.Windows.Forms.Button
        Me.chkMn = New System.Windows.Forms.CheckBox
        Me.txtTca = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblPesos = New System.Windows.Forms.Label
        Me.chkTodoDsc = New System.Windows.Forms.CheckBox
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Grabar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.Cancelar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.Cve = New DataGridTextBoxColumnNoActiveCell
        Me.Desc = New DataGridTextBoxColumnNoActiveCell
        Me.Ins = New DataGridTextBoxColumnNoActiveCell
        Me.Des = New DataGridTextBoxColumnNoActiveCell
        Me.Pre = New DataGridTextBoxColumnNoActiveCell
        Me.Gpo = New DataGridTextBoxColumnNoActiveCell
        Me.Insumo = New DataGridTextBoxColumnNoActiveCell
        Me.Descrip = New DataGridTextBoxColumnNoActiveCell
        Me.Cant = New DataGridTextBoxColumnNoActiveCell
        Me.Precio = New DataGridTextBoxColumnNoActiveCell
        Me.Pordsc = New DataGridTextBoxColumnNoActiveCell
        Me.Total = New DataGridTextBoxColumnNoActiveCell
        Me.PorIva = New DataGridTextBoxColumnNoActiveCell
        Me.Grupo = New DataGridTextBoxColumnNoActiveCell
        Me.Orden = New DataGridTextBoxColumnNoActiveCell
        Me.DataGridTextBoxColumn1 = New DataGridTextBoxColumnNoActiveCell
        Me.DataGridTextBoxColumn2 = New DataGridTextBoxColumnNoActiveCell
        Me.GroupBox5.SuspendLayout()
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.grdCnf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGpo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnBorrar)
        Me.GroupBox5.Controls.Add(Me.txtNombre)
        Me.GroupBox5.Controls.Add(Me.grdIns)
        Me.GroupBox5.Controls.Add(Me.lblIns)
        Me.GroupBox5.Location = New System.Drawing.Point(687, 195)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(324, 283)
        Me.GroupBox5.TabIndex = 85
        Me.GroupBox5.TabStop = False
        '
        'btnBorrar
        '
        Me.btnBorrar.BackgroundImage = CType(resources.GetObject("btnBorrar.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBorrar.Location = New System.Drawing.Point(294, 257)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(20, 20)
        Me.btnBorrar.TabIndex = 93
        Me.ToolTip1.SetToolTip(Me.btnBorrar, "Limpiar campo de busqueda")
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(74, 257)
        Me.txtNombre.MaxLength = 80
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(216, 20)
        Me.txtNombre.TabIndex = 85
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Busqueda por descripción de insumo")
        '
        'grdIns
        '
        Me.grdIns.CaptionForeColor = System.Drawing.Color.White
        Me.grdIns.CaptionVisible = False
        Me.grdIns.DataMember = ""
        Me.grdIns.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdIns.Location = New System.Drawing.Point(5, 11)
        Me.grdIns.Name = "grdIns"
        Me.grdIns.ReadOnly = True
        Me.grdIns.Size = New System.Drawing.Size(313, 244)
        Me.grdIns.TabIndex = 0
        Me.grdIns.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.ToolTip1.SetToolTip(Me.grdIns, "Doble clic para insertar insumo")
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdIns
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Ins, Me.Des, Me.Pre, Me.Gpo})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tabIns"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'lblIns
        '
        Me.lblIns.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIns.Location = New System.Drawing.Point(6, 257)
        Me.lblIns.Name = "lblIns"
        Me.lblIns.Size = New System.Drawing.Size(40, 16)
        Me.lblIns.TabIndex = 92
        Me.lblIns.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblIns, "Total insumos del catálogo")
        '
        'lblCdx
        '
        Me.lblCdx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCdx.Location = New System.Drawing.Point(638, 622)
        Me.lblCdx.Name = "lblCdx"
        Me.lblCdx.Size = New System.Drawing.Size(40, 16)
        Me.lblCdx.TabIndex = 91
        Me.lblCdx.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblCdx, "Total insumos cotizados")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDes)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.lblHwd)
        Me.GroupBox3.Controls.Add(Me.txtOrd)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.cmbIva)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtTot)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtDsc)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtPre)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtCant)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtIns)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 134)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(680, 60)
        Me.GroupBox3.TabIndex = 83
        Me.GroupBox3.TabStop = False
        '
        'txtDes
        '
        Me.txtDes.ForeColor = System.Drawing.Color.Black
        Me.txtDes.Location = New System.Drawing.Point(58, 30)
        Me.txtDes.MaxLength = 80
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(277, 20)
        Me.txtDes.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtDes, "Descripción")
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(646, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 16)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "Hwd"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHwd
        '
        Me.lblHwd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHwd.Location = New System.Drawing.Point(646, 30)
        Me.lblHwd.Name = "lblHwd"
        Me.lblHwd.Size = New System.Drawing.Size(32, 19)
        Me.lblHwd.TabIndex = 85
        Me.lblHwd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblHwd, "1=Es hardware.")
        '
        'txtOrd
        '
        Me.txtOrd.Location = New System.Drawing.Point(605, 30)
        Me.txtOrd.MaxLength = 3
        Me.txtOrd.Name = "txtOrd"
        Me.txtOrd.Size = New System.Drawing.Size(41, 20)
        Me.txtOrd.TabIndex = 7
        Me.txtOrd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtOrd, "Orden de presentación")
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Location = New System.Drawing.Point(605, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 16)
        Me.Label17.TabIndex = 81
        Me.Label17.Text = "Ord"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label17, "Inicializar registro")
        '
        'cmbIva
        '
        Me.cmbIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIva.FormattingEnabled = True
        Me.cmbIva.Location = New System.Drawing.Point(552, 30)
        Me.cmbIva.Name = "cmbIva"
        Me.cmbIva.Size = New System.Drawing.Size(53, 21)
        Me.cmbIva.TabIndex = 80
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(552, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 16)
        Me.Label16.TabIndex = 79
        Me.Label16.Text = "Iva %"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtTot
        '
        Me.txtTot.Location = New System.Drawing.Point(483, 30)
        Me.txtTot.MaxLength = 12
        Me.txtTot.Name = "txtTot"
        Me.txtTot.Size = New System.Drawing.Size(69, 20)
        Me.txtTot.TabIndex = 5
        Me.txtTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTot, "Importe total")
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(483, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 16)
        Me.Label15.TabIndex = 77
        Me.Label15.Text = "Total"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(442, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 16)
        Me.Label14.TabIndex = 76
        Me.Label14.Text = "Dsc%"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtDsc
        '
        Me.txtDsc.Location = New System.Drawing.Point(442, 30)
        Me.txtDsc.MaxLength = 5
        Me.txtDsc.Name = "txtDsc"
        Me.txtDsc.Size = New System.Drawing.Size(41, 20)
        Me.txtDsc.TabIndex = 4
        Me.txtDsc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDsc, "Porcentaje de descuento")
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(373, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 16)
        Me.Label13.TabIndex = 74
        Me.Label13.Text = "Precio"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtPre
        '
        Me.txtPre.Location = New System.Drawing.Point(373, 30)
        Me.txtPre.MaxLength = 10
        Me.txtPre.Name = "txtPre"
        Me.txtPre.Size = New System.Drawing.Size(69, 20)
        Me.txtPre.TabIndex = 3
        Me.txtPre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtPre, "Precio unitario")
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(335, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 16)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = "Cant"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtCant
        '
        Me.txtCant.Location = New System.Drawing.Point(335, 30)
        Me.txtCant.MaxLength = 3
        Me.txtCant.Name = "txtCant"
        Me.txtCant.Size = New System.Drawing.Size(38, 20)
        Me.txtCant.TabIndex = 2
        Me.txtCant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCant, "Cantidad")
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(58, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(277, 16)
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
        Me.txtIns.ContextMenuStrip = Me.ContextMenuStrip1
        Me.txtIns.Location = New System.Drawing.Point(6, 30)
        Me.txtIns.MaxLength = 6
        Me.txtIns.Name = "txtIns"
        Me.txtIns.Size = New System.Drawing.Size(52, 20)
        Me.txtIns.TabIndex = 0
        Me.txtIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtIns, "Número de insumo")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AltaDeInsumosToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(160, 26)
        '
        'AltaDeInsumosToolStripMenuItem
        '
        Me.AltaDeInsumosToolStripMenuItem.Name = "AltaDeInsumosToolStripMenuItem"
        Me.AltaDeInsumosToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AltaDeInsumosToolStripMenuItem.Text = "&Alta de insumos"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox8)
        Me.GroupBox2.Controls.Add(Me.grdCdx)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 195)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(678, 427)
        Me.GroupBox2.TabIndex = 82
        Me.GroupBox2.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtObs)
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Location = New System.Drawing.Point(4, 393)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(668, 31)
        Me.GroupBox8.TabIndex = 96
        Me.GroupBox8.TabStop = False
        '
        'txtObs
        '
        Me.txtObs.Location = New System.Drawing.Point(86, 8)
        Me.txtObs.MaxLength = 250
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(576, 20)
        Me.txtObs.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtObs, "Observaciones en la cotización")
        '
        'Label29
        '
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(3, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(83, 20)
        Me.Label29.TabIndex = 95
        Me.Label29.Text = "Observaciones"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grdCdx
        '
        Me.grdCdx.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx.CaptionVisible = False
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(4, 10)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.ReadOnly = True
        Me.grdCdx.Size = New System.Drawing.Size(669, 388)
        Me.grdCdx.TabIndex = 0
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle3})
        Me.ToolTip1.SetToolTip(Me.grdCdx, "Doble clic para borrar")
        '
        'DataGridTableStyle3
        '
        Me.DataGridTableStyle3.AllowSorting = False
        Me.DataGridTableStyle3.DataGrid = Me.grdCdx
        Me.DataGridTableStyle3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Insumo, Me.Descrip, Me.Cant, Me.Precio, Me.Pordsc, Me.Total, Me.PorIva, Me.Grupo, Me.Orden})
        Me.DataGridTableStyle3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle3.MappingName = "tabCdx"
        Me.DataGridTableStyle3.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtAge)
        Me.GroupBox1.Controls.Add(Me.txtRef)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.grdCnf)
        Me.GroupBox1.Controls.Add(Me.chkNoAgr)
        Me.GroupBox1.Controls.Add(Me.chkNoBorrar)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.lblDias)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.lblDsc)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.dtpFecHoy)
        Me.GroupBox1.Controls.Add(Me.lblFolio)
        Me.GroupBox1.Controls.Add(Me.txtCotPor)
        Me.GroupBox1.Controls.Add(Me.txtForPag)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.dtpFecCad)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtCorEle)
        Me.GroupBox1.Controls.Add(Me.txtTel)
        Me.GroupBox1.Controls.Add(Me.txtCont)
        Me.GroupBox1.Controls.Add(Me.txtCli)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 101)
        Me.GroupBox1.TabIndex = 81
        Me.GroupBox1.TabStop = False
        '
        'txtAge
        '
        Me.txtAge.ContextMenuStrip = Me.ContextMenuStrip2
        Me.txtAge.Location = New System.Drawing.Point(470, 73)
        Me.txtAge.MaxLength = 4
        Me.txtAge.Name = "txtAge"
        Me.txtAge.Size = New System.Drawing.Size(31, 20)
        Me.txtAge.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtAge, "Agente que cotiza")
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultaAgentesToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(166, 26)
        '
        'ConsultaAgentesToolStripMenuItem
        '
        Me.ConsultaAgentesToolStripMenuItem.Name = "ConsultaAgentesToolStripMenuItem"
        Me.ConsultaAgentesToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ConsultaAgentesToolStripMenuItem.Text = "&Consulta agentes"
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(217, 53)
        Me.txtRef.MaxLength = 40
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(148, 20)
        Me.txtRef.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtRef, "Referencia de cotización")
        '
        'Label28
        '
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(154, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(63, 20)
        Me.Label28.TabIndex = 98
        Me.Label28.Text = "Referencia"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Location = New System.Drawing.Point(929, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 16)
        Me.Label26.TabIndex = 93
        Me.Label26.Text = "Folio"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grdCnf
        '
        Me.grdCnf.CaptionVisible = False
        Me.grdCnf.DataMember = ""
        Me.grdCnf.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCnf.Location = New System.Drawing.Point(684, 11)
        Me.grdCnf.Name = "grdCnf"
        Me.grdCnf.ReadOnly = True
        Me.grdCnf.Size = New System.Drawing.Size(241, 83)
        Me.grdCnf.TabIndex = 92
        Me.grdCnf.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle4})
        '
        'DataGridTableStyle4
        '
        Me.DataGridTableStyle4.DataGrid = Me.grdCnf
        Me.DataGridTableStyle4.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn1, Me.DataGridTextBoxColumn2})
        Me.DataGridTableStyle4.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle4.MappingName = "tabCnf"
        Me.DataGridTableStyle4.ReadOnly = True
        '
        'chkNoAgr
        '
        Me.chkNoAgr.AutoSize = True
        Me.chkNoAgr.ForeColor = System.Drawing.Color.Red
        Me.chkNoAgr.Location = New System.Drawing.Point(429, 15)
        Me.chkNoAgr.Name = "chkNoAgr"
        Me.chkNoAgr.Size = New System.Drawing.Size(38, 17)
        Me.chkNoAgr.TabIndex = 88
        Me.chkNoAgr.Text = "na"
        Me.ToolTip1.SetToolTip(Me.chkNoAgr, "No agrupar cotización")
        Me.chkNoAgr.UseVisualStyleBackColor = True
        '
        'chkNoBorrar
        '
        Me.chkNoBorrar.AutoSize = True
        Me.chkNoBorrar.ForeColor = System.Drawing.Color.Red
        Me.chkNoBorrar.Location = New System.Drawing.Point(383, 14)
        Me.chkNoBorrar.Name = "chkNoBorrar"
        Me.chkNoBorrar.Size = New System.Drawing.Size(38, 17)
        Me.chkNoBorrar.TabIndex = 87
        Me.chkNoBorrar.Text = "nb"
        Me.ToolTip1.SetToolTip(Me.chkNoBorrar, "No borrar datos del cliente")
        Me.chkNoBorrar.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Location = New System.Drawing.Point(929, 59)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(69, 16)
        Me.Label22.TabIndex = 86
        Me.Label22.Text = "Descuento"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDias
        '
        Me.lblDias.AutoSize = True
        Me.lblDias.ForeColor = System.Drawing.Color.Red
        Me.lblDias.Location = New System.Drawing.Point(649, 37)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(19, 13)
        Me.lblDias.TabIndex = 85
        Me.lblDias.Text = "15"
        Me.ToolTip1.SetToolTip(Me.lblDias, "Días de caducidad")
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Location = New System.Drawing.Point(470, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(87, 16)
        Me.Label24.TabIndex = 84
        Me.Label24.Text = "Fecha de hoy"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDsc
        '
        Me.lblDsc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDsc.ForeColor = System.Drawing.Color.Red
        Me.lblDsc.Location = New System.Drawing.Point(929, 75)
        Me.lblDsc.Name = "lblDsc"
        Me.lblDsc.Size = New System.Drawing.Size(69, 20)
        Me.lblDsc.TabIndex = 77
        Me.lblDsc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblDsc, "Total descuento")
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Location = New System.Drawing.Point(557, 17)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(87, 16)
        Me.Label23.TabIndex = 83
        Me.Label23.Text = "Válido al"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dtpFecHoy
        '
        Me.dtpFecHoy.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecHoy.Location = New System.Drawing.Point(469, 33)
        Me.dtpFecHoy.Name = "dtpFecHoy"
        Me.dtpFecHoy.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecHoy.TabIndex = 81
        Me.ToolTip1.SetToolTip(Me.dtpFecHoy, "Fecha de hoy")
        '
        'lblFolio
        '
        Me.lblFolio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolio.ForeColor = System.Drawing.Color.Red
        Me.lblFolio.Location = New System.Drawing.Point(929, 26)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(69, 27)
        Me.lblFolio.TabIndex = 80
        Me.lblFolio.Text = "00001"
        Me.lblFolio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblFolio, "Consultar folios")
        '
        'txtCotPor
        '
        Me.txtCotPor.Location = New System.Drawing.Point(501, 73)
        Me.txtCotPor.MaxLength = 80
        Me.txtCotPor.Name = "txtCotPor"
        Me.txtCotPor.Size = New System.Drawing.Size(167, 20)
        Me.txtCotPor.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtCotPor, "Agente que cotiza")
        '
        'txtForPag
        '
        Me.txtForPag.Location = New System.Drawing.Point(469, 53)
        Me.txtForPag.MaxLength = 80
        Me.txtForPag.Name = "txtForPag"
        Me.txtForPag.Size = New System.Drawing.Size(199, 20)
        Me.txtForPag.TabIndex = 5
        Me.txtForPag.Text = "50% de anticipo / 50% a la instalación"
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(382, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 20)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "Cotizado por"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(382, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 20)
        Me.Label5.TabIndex = 75
        Me.Label5.Text = "Forma de pago"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpFecCad
        '
        Me.dtpFecCad.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecCad.Location = New System.Drawing.Point(557, 33)
        Me.dtpFecCad.Name = "dtpFecCad"
        Me.dtpFecCad.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecCad.TabIndex = 74
        Me.ToolTip1.SetToolTip(Me.dtpFecCad, "Fecha de caducidad")
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(382, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 20)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = "Fecha"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCorEle
        '
        Me.txtCorEle.Location = New System.Drawing.Point(67, 73)
        Me.txtCorEle.MaxLength = 80
        Me.txtCorEle.Name = "txtCorEle"
        Me.txtCorEle.Size = New System.Drawing.Size(298, 20)
        Me.txtCorEle.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtCorEle, "Correo electrónico")
        '
        'txtTel
        '
        Me.txtTel.Location = New System.Drawing.Point(67, 53)
        Me.txtTel.MaxLength = 80
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(86, 20)
        Me.txtTel.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtTel, "Teléfono")
        '
        'txtCont
        '
        Me.txtCont.Location = New System.Drawing.Point(67, 33)
        Me.txtCont.MaxLength = 80
        Me.txtCont.Name = "txtCont"
        Me.txtCont.Size = New System.Drawing.Size(298, 20)
        Me.txtCont.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCont, "Contacto")
        '
        'txtCli
        '
        Me.txtCli.ForeColor = System.Drawing.Color.Blue
        Me.txtCli.Location = New System.Drawing.Point(67, 13)
        Me.txtCli.MaxLength = 80
        Me.txtCli.Name = "txtCli"
        Me.txtCli.Size = New System.Drawing.Size(298, 20)
        Me.txtCli.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCli, "Nombre de prospecto")
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(6, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 20)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "Correo-e"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(6, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 20)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Teléfono"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(6, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 20)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Contacto"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(6, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 20)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Empresa"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPro
        '
        Me.txtPro.Location = New System.Drawing.Point(975, 644)
        Me.txtPro.MaxLength = 3
        Me.txtPro.Name = "txtPro"
        Me.txtPro.Size = New System.Drawing.Size(27, 20)
        Me.txtPro.TabIndex = 90
        Me.txtPro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtPro, "Prototipo")
        Me.txtPro.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblTot)
        Me.GroupBox4.Controls.Add(Me.lblPorDsc)
        Me.GroupBox4.Controls.Add(Me.lblIva2)
        Me.GroupBox4.Controls.Add(Me.lblIva1)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.lblSubTot)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Location = New System.Drawing.Point(687, 134)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(324, 60)
        Me.GroupBox4.TabIndex = 84
        Me.GroupBox4.TabStop = False
        '
        'lblTot
        '
        Me.lblTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTot.Location = New System.Drawing.Point(213, 30)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(69, 20)
        Me.lblTot.TabIndex = 75
        Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTot, "Importe total")
        '
        'lblPorDsc
        '
        Me.lblPorDsc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPorDsc.ForeColor = System.Drawing.Color.Red
        Me.lblPorDsc.Location = New System.Drawing.Point(282, 30)
        Me.lblPorDsc.Name = "lblPorDsc"
        Me.lblPorDsc.Size = New System.Drawing.Size(39, 20)
        Me.lblPorDsc.TabIndex = 78
        Me.lblPorDsc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPorDsc, "Porcentaje de descuento")
        '
        'lblIva2
        '
        Me.lblIva2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIva2.Location = New System.Drawing.Point(144, 30)
        Me.lblIva2.Name = "lblIva2"
        Me.lblIva2.Size = New System.Drawing.Size(69, 20)
        Me.lblIva2.TabIndex = 74
        Me.lblIva2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblIva2, "Iva 16%")
        '
        'lblIva1
        '
        Me.lblIva1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIva1.Location = New System.Drawing.Point(75, 30)
        Me.lblIva1.Name = "lblIva1"
        Me.lblIva1.Size = New System.Drawing.Size(69, 20)
        Me.lblIva1.TabIndex = 73
        Me.lblIva1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblIva1, "Iva 8%")
        '
        'Label27
        '
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.Location = New System.Drawing.Point(282, 14)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(39, 16)
        Me.Label27.TabIndex = 76
        Me.Label27.Text = "Dsc%"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSubTot
        '
        Me.lblSubTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubTot.Location = New System.Drawing.Point(6, 30)
        Me.lblSubTot.Name = "lblSubTot"
        Me.lblSubTot.Size = New System.Drawing.Size(69, 20)
        Me.lblSubTot.TabIndex = 72
        Me.lblSubTot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSubTot, "Subtotal")
        '
        'Label21
        '
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Location = New System.Drawing.Point(213, 14)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 16)
        Me.Label21.TabIndex = 71
        Me.Label21.Text = "Total"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Location = New System.Drawing.Point(144, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 16)
        Me.Label20.TabIndex = 70
        Me.Label20.Text = "Iva 16%"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Location = New System.Drawing.Point(75, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 16)
        Me.Label19.TabIndex = 69
        Me.Label19.Text = "Iva   8%"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Location = New System.Drawing.Point(6, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(69, 16)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "SubTotal"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'lblGpo
        '
        Me.lblGpo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGpo.Location = New System.Drawing.Point(962, 622)
        Me.lblGpo.Name = "lblGpo"
        Me.lblGpo.Size = New System.Drawing.Size(40, 16)
        Me.lblGpo.TabIndex = 93
        Me.lblGpo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblGpo, "Total grupos")
        '
        'txtGpo
        '
        Me.txtGpo.Location = New System.Drawing.Point(42, 10)
        Me.txtGpo.MaxLength = 3
        Me.txtGpo.Name = "txtGpo"
        Me.txtGpo.Size = New System.Drawing.Size(38, 20)
        Me.txtGpo.TabIndex = 83
        Me.txtGpo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtGpo, "Grupo")
        '
        'txtDesGpo
        '
        Me.txtDesGpo.Location = New System.Drawing.Point(80, 10)
        Me.txtDesGpo.MaxLength = 40
        Me.txtDesGpo.Name = "txtDesGpo"
        Me.txtDesGpo.Size = New System.Drawing.Size(210, 20)
        Me.txtDesGpo.TabIndex = 84
        Me.ToolTip1.SetToolTip(Me.txtDesGpo, "Descripción del grupo")
        '
        'grdGpo
        '
        Me.grdGpo.CaptionForeColor = System.Drawing.Color.White
        Me.grdGpo.CaptionVisible = False
        Me.grdGpo.DataMember = ""
        Me.grdGpo.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdGpo.Location = New System.Drawing.Point(6, 36)
        Me.grdGpo.Name = "grdGpo"
        Me.grdGpo.ReadOnly = True
        Me.grdGpo.Size = New System.Drawing.Size(318, 105)
        Me.grdGpo.TabIndex = 0
        Me.grdGpo.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        Me.ToolTip1.SetToolTip(Me.grdGpo, "Clic para seleccionar grupo")
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.grdGpo
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Cve, Me.Desc})
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "tabGpo"
        Me.DataGridTableStyle2.ReadOnly = True
        '
        'cmbZona
        '
        Me.cmbZona.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbZona.FormattingEnabled = True
        Me.cmbZona.Items.AddRange(New Object() {"Interior", "Frontera"})
        Me.cmbZona.Location = New System.Drawing.Point(42, 8)
        Me.cmbZona.Name = "cmbZona"
        Me.cmbZona.Size = New System.Drawing.Size(71, 21)
        Me.cmbZona.TabIndex = 94
        Me.ToolTip1.SetToolTip(Me.cmbZona, "Zona para iva")
        '
        'txtDscGrl
        '
        Me.txtDscGrl.Location = New System.Drawing.Point(158, 8)
        Me.txtDscGrl.MaxLength = 5
        Me.txtDscGrl.Name = "txtDscGrl"
        Me.txtDscGrl.Size = New System.Drawing.Size(41, 20)
        Me.txtDscGrl.TabIndex = 9
        Me.txtDscGrl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDscGrl, "Porcentaje de descuento general")
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.ForeColor = System.Drawing.Color.Blue
        Me.lblVer.Location = New System.Drawing.Point(27, 621)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(64, 13)
        Me.lblVer.TabIndex = 134
        Me.lblVer.Text = "1.3.8.10501"
        Me.ToolTip1.SetToolTip(Me.lblVer, "Versión")
        '
        'cmbSel
        '
        Me.cmbSel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSel.FormattingEnabled = True
        Me.cmbSel.Items.AddRange(New Object() {"Cotización", "Software G 1,2,4", "Hardware G 3,5"})
        Me.cmbSel.Location = New System.Drawing.Point(228, 626)
        Me.cmbSel.Name = "cmbSel"
        Me.cmbSel.Size = New System.Drawing.Size(109, 21)
        Me.cmbSel.TabIndex = 135
        Me.ToolTip1.SetToolTip(Me.cmbSel, "Tipo de cotización")
        '
        'btnDsc
        '
        Me.btnDsc.BackgroundImage = CType(resources.GetObject("btnDsc.BackgroundImage"), System.Drawing.Image)
        Me.btnDsc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDsc.Location = New System.Drawing.Point(554, 619)
        Me.btnDsc.Name = "btnDsc"
        Me.btnDsc.Size = New System.Drawing.Size(75, 36)
        Me.btnDsc.TabIndex = 136
        Me.btnDsc.Text = "Aplicar Dsc"
        Me.ToolTip1.SetToolTip(Me.btnDsc, "Aplicar descuento a grupo seleccionado")
        Me.btnDsc.UseVisualStyleBackColor = True
        '
        'chkMn
        '
        Me.chkMn.AutoSize = True
        Me.chkMn.Location = New System.Drawing.Point(137, 650)
        Me.chkMn.Name = "chkMn"
        Me.chkMn.Size = New System.Drawing.Size(55, 17)
        Me.chkMn.TabIndex = 137
        Me.chkMn.Text = "Pesos"
        Me.ToolTip1.SetToolTip(Me.chkMn, "Cotizar en pesos")
        Me.chkMn.UseVisualStyleBackColor = True
        '
        'txtTca
        '
        Me.txtTca.Location = New System.Drawing.Point(229, 648)
        Me.txtTca.MaxLength = 10
        Me.txtTca.Name = "txtTca"
        Me.txtTca.Size = New System.Drawing.Size(69, 20)
        Me.txtTca.TabIndex = 138
        Me.txtTca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtTca, "Tipo de cambio")
        '
        'Label32
        '
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Location = New System.Drawing.Point(197, 648)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(32, 20)
        Me.Label32.TabIndex = 139
        Me.Label32.Text = "Tc"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label32, "Tipo de cambio")
        '
        'lblPesos
        '
        Me.lblPesos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPesos.Location = New System.Drawing.Point(299, 648)
        Me.lblPesos.Name = "lblPesos"
        Me.lblPesos.Size = New System.Drawing.Size(98, 20)
        Me.lblPesos.TabIndex = 140
        Me.lblPesos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPesos, "Subtotal pesos")
        '
        'chkTodoDsc
        '
        Me.chkTodoDsc.AutoSize = True
        Me.chkTodoDsc.Location = New System.Drawing.Point(558, 655)
        Me.chkTodoDsc.Name = "chkTodoDsc"
        Me.chkTodoDsc.Size = New System.Drawing.Size(51, 17)
        Me.chkTodoDsc.TabIndex = 141
        Me.chkTodoDsc.Text = "Todo"
        Me.ToolTip1.SetToolTip(Me.chkTodoDsc, "Aplicar descuento a todo")
        Me.chkTodoDsc.UseVisualStyleBackColor = True
        Me.chkTodoDsc.Visible = False
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton9, Me.ToolBarButton1, Me.Grabar, Me.ToolBarButton11, Me.Cancelar, Me.ToolBarButton13, Me.Imprimir})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(1014, 28)
        Me.tbaPrincipal.TabIndex = 86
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
        Me.Grabar.Visible = False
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
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtDesGpo)
        Me.GroupBox6.Controls.Add(Me.txtGpo)
        Me.GroupBox6.Controls.Add(Me.grdGpo)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox6.Location = New System.Drawing.Point(687, 478)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(323, 144)
        Me.GroupBox6.TabIndex = 92
        Me.GroupBox6.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Controls.Add(Me.txtDscGrl)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.cmbZona)
        Me.GroupBox7.Location = New System.Drawing.Point(343, 619)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(205, 31)
        Me.GroupBox7.TabIndex = 95
        Me.GroupBox7.TabStop = False
        '
        'Label25
        '
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(119, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 20)
        Me.Label25.TabIndex = 97
        Me.Label25.Text = "Dsc%"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(3, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 20)
        Me.Label7.TabIndex = 95
        Me.Label7.Text = "Zona"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(690, 626)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(151, 13)
        Me.Label31.TabIndex = 107
        Me.Label31.Text = "Verifique zona de iva al cotizar"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Red
        Me.Label30.Location = New System.Drawing.Point(690, 640)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(234, 13)
        Me.Label30.TabIndex = 108
        Me.Label30.Text = "Para recalcular instalación seleccionar en el grid"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(12, 637)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 80
        Me.PicLogo.TabStop = False
        '
        'Cve
        '
        Me.Cve.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cve.Format = ""
        Me.Cve.FormatInfo = Nothing
        Me.Cve.HeaderText = "Gpo"
        Me.Cve.MappingName = "aCve"
        Me.Cve.NullText = ""
        Me.Cve.ReadOnly = True
        Me.Cve.Width = 40
        '
        'Desc
        '
        Me.Desc.Format = ""
        Me.Desc.FormatInfo = Nothing
        Me.Desc.HeaderText = "Descripción"
        Me.Desc.MappingName = "ades"
        Me.Desc.NullText = ""
        Me.Desc.ReadOnly = True
        Me.Desc.Width = 214
        '
        'Ins
        '
        Me.Ins.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Ins.Format = ""
        Me.Ins.FormatInfo = Nothing
        Me.Ins.HeaderText = "Insumo"
        Me.Ins.MappingName = "aIns"
        Me.Ins.NullText = ""
        Me.Ins.ReadOnly = True
        Me.Ins.Width = 55
        '
        'Des
        '
        Me.Des.Format = ""
        Me.Des.FormatInfo = Nothing
        Me.Des.HeaderText = "Descripción"
        Me.Des.MappingName = "aDes"
        Me.Des.NullText = ""
        Me.Des.ReadOnly = True
        Me.Des.Width = 200
        '
        'Pre
        '
        Me.Pre.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Pre.Format = "#,##0.00"
        Me.Pre.FormatInfo = Nothing
        Me.Pre.HeaderText = "Precio  ."
        Me.Pre.MappingName = "aPre"
        Me.Pre.NullText = ""
        Me.Pre.ReadOnly = True
        Me.Pre.Width = 70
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
        'Insumo
        '
        Me.Insumo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Insumo.Format = ""
        Me.Insumo.FormatInfo = Nothing
        Me.Insumo.HeaderText = "Insumo"
        Me.Insumo.MappingName = "aIns"
        Me.Insumo.NullText = ""
        Me.Insumo.ReadOnly = True
        Me.Insumo.Width = 60
        '
        'Descrip
        '
        Me.Descrip.Format = ""
        Me.Descrip.FormatInfo = Nothing
        Me.Descrip.HeaderText = "    Descripción"
        Me.Descrip.MappingName = "aDes"
        Me.Descrip.NullText = ""
        Me.Descrip.ReadOnly = True
        Me.Descrip.Width = 203
        '
        'Cant
        '
        Me.Cant.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Cant.Format = "#0"
        Me.Cant.FormatInfo = Nothing
        Me.Cant.HeaderText = "Can  ."
        Me.Cant.MappingName = "aCan"
        Me.Cant.NullText = ""
        Me.Cant.ReadOnly = True
        Me.Cant.Width = 40
        '
        'Precio
        '
        Me.Precio.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Precio.Format = "#,##0.00"
        Me.Precio.FormatInfo = Nothing
        Me.Precio.HeaderText = "Precio  ."
        Me.Precio.MappingName = "aPreLis"
        Me.Precio.NullText = ""
        Me.Precio.ReadOnly = True
        Me.Precio.Width = 70
        '
        'Pordsc
        '
        Me.Pordsc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Pordsc.Format = "#0.00"
        Me.Pordsc.FormatInfo = Nothing
        Me.Pordsc.HeaderText = "Dsc%  ."
        Me.Pordsc.MappingName = "aPorDsc"
        Me.Pordsc.NullText = ""
        Me.Pordsc.ReadOnly = True
        Me.Pordsc.Width = 50
        '
        'Total
        '
        Me.Total.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Format = "#,##0.00"
        Me.Total.FormatInfo = Nothing
        Me.Total.HeaderText = "Total  ."
        Me.Total.MappingName = "aTotal"
        Me.Total.NullText = ""
        Me.Total.ReadOnly = True
        Me.Total.Width = 70
        '
        'PorIva
        '
        Me.PorIva.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.PorIva.Format = "#0.00"
        Me.PorIva.FormatInfo = Nothing
        Me.PorIva.HeaderText = "Iva%"
        Me.PorIva.MappingName = "aPorIva"
        Me.PorIva.NullText = ""
        Me.PorIva.ReadOnly = True
        Me.PorIva.Width = 50
        '
        'Grupo
        '
        Me.Grupo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Grupo.Format = ""
        Me.Grupo.FormatInfo = Nothing
        Me.Grupo.HeaderText = "Gpo"
        Me.Grupo.MappingName = "aGpo"
        Me.Grupo.NullText = ""
        Me.Grupo.ReadOnly = True
        Me.Grupo.Width = 35
        '
        'Orden
        '
        Me.Orden.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Orden.Format = ""
        Me.Orden.FormatInfo = Nothing
        Me.Orden.HeaderText = "Ord"
        Me.Orden.MappingName = "aOrd"
        Me.Orden.NullText = ""
        Me.Orden.ReadOnly = True
        Me.Orden.Width = 35
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "Cnf"
        Me.DataGridTextBoxColumn1.MappingName = "aCve"
        Me.DataGridTextBoxColumn1.NullText = ""
        Me.DataGridTextBoxColumn1.ReadOnly = True
        Me.DataGridTextBoxColumn1.Width = 35
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.HeaderText = "Descripción"
        Me.DataGridTextBoxColumn2.MappingName = "aDes"
        Me.DataGridTextBoxColumn2.NullText = ""
        Me.DataGridTextBoxColumn2.ReadOnly = True
        Me.DataGridTextBoxColumn2.Width = 150
        '
        'frmVen_Cotizar2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 674)
        Me.Controls.Add(Me.chkTodoDsc)
        Me.Controls.Add(Me.lblPesos)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtTca)
        Me.Controls.Add(Me.chkMn)
        Me.Controls.Add(Me.btnDsc)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.lblGpo)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.cmbSel)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.txtPro)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblCdx)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmVen_Cotizar2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas  -  Cotizar"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.grdCnf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGpo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
