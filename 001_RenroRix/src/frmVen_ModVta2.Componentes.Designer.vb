Partial Class frmVen_ModVta2
    Inherits System.Windows.Forms.Form

    Friend WithEvents hlpAyu As System.Windows.Forms.HelpProvider
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmnuCli As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConCli As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtFol As System.Windows.Forms.TextBox
    Friend WithEvents dtpFec As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNomCiu As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblCiu As System.Windows.Forms.Label
    Friend WithEvents lblGpo As System.Windows.Forms.Label
    Friend WithEvents lblNomGpo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents lblNomZon As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNomCom As System.Windows.Forms.Label
    Friend WithEvents lblZon As System.Windows.Forms.Label
    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmnuSer As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConSer As System.Windows.Forms.MenuItem
    Friend WithEvents lblNomZona As System.Windows.Forms.Label
    Friend WithEvents lblDep As System.Windows.Forms.Label
    Friend WithEvents lblNomDep As System.Windows.Forms.Label
    Friend WithEvents lblNcAse As System.Windows.Forms.Label
    Friend WithEvents lblAse As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAse As System.Windows.Forms.TextBox
    Friend WithEvents cmnuAse As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConAse As System.Windows.Forms.MenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblZona As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDes As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPos As System.Windows.Forms.TextBox
    Friend WithEvents cmnuTip As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConTipHojSer As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblReg1 As System.Windows.Forms.Label
    Friend WithEvents txtDesIns As System.Windows.Forms.TextBox
    Friend WithEvents txtUni As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtCan As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtIns As System.Windows.Forms.TextBox
    Friend WithEvents txtTipIns As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents grdIns As System.Windows.Forms.DataGrid
    Private WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Private WithEvents grdCdx As System.Windows.Forms.DataGrid
    Private WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Private WithEvents Fecha As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents Cargo As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents Abono As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents Descrip As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents Insumo As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents Descripcion As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents Cantidad As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents Unidad As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents Unitario As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents Total As System.Windows.Forms.DataGridTextBoxColumn

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVen_ModVta2))
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmnuCli = New System.Windows.Forms.ContextMenu()
        Me.mnuConCli = New System.Windows.Forms.MenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.chkPre = New System.Windows.Forms.CheckBox()
        Me.chkCxc = New System.Windows.Forms.CheckBox()
        Me.chkIns = New System.Windows.Forms.CheckBox()
        Me.chkFac = New System.Windows.Forms.CheckBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtFol = New System.Windows.Forms.TextBox()
        Me.cmsConFol = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnConFol = New System.Windows.Forms.ToolStripMenuItem()
        Me.dtpFec = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lblNomCiu = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblCiu = New System.Windows.Forms.Label()
        Me.lblGpo = New System.Windows.Forms.Label()
        Me.lblNomGpo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCli = New System.Windows.Forms.TextBox()
        Me.lblNomZon = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNomCom = New System.Windows.Forms.Label()
        Me.lblZon = New System.Windows.Forms.Label()
        Me.lblCli = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblCms = New System.Windows.Forms.Label()
        Me.txtPcms = New System.Windows.Forms.TextBox()
        Me.cmnuSer = New System.Windows.Forms.ContextMenu()
        Me.mnuConSer = New System.Windows.Forms.MenuItem()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblNomZona = New System.Windows.Forms.Label()
        Me.lblDep = New System.Windows.Forms.Label()
        Me.lblNomDep = New System.Windows.Forms.Label()
        Me.lblNcAse = New System.Windows.Forms.Label()
        Me.lblAse = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAse = New System.Windows.Forms.TextBox()
        Me.cmnuAse = New System.Windows.Forms.ContextMenu()
        Me.mnuConAse = New System.Windows.Forms.MenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblZona = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtPiva = New System.Windows.Forms.TextBox()
        Me.chkIva = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblTotPes = New System.Windows.Forms.Label()
        Me.txtTca = New System.Windows.Forms.TextBox()
        Me.lblAnt = New System.Windows.Forms.Label()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.btnCrearCxc = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.dtpFecPri = New System.Windows.Forms.DateTimePicker()
        Me.dtpFecAnt = New System.Windows.Forms.DateTimePicker()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblPagMes = New System.Windows.Forms.Label()
        Me.txtImpMes = New System.Windows.Forms.Label()
        Me.txtAnt = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblGndTot = New System.Windows.Forms.Label()
        Me.lblTotInt = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblTotTot = New System.Windows.Forms.Label()
        Me.lblSubTot = New System.Windows.Forms.Label()
        Me.lblTotIva = New System.Windows.Forms.Label()
        Me.txtTot = New System.Windows.Forms.Label()
        Me.txtPdsc = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtDsc = New System.Windows.Forms.TextBox()
        Me.txtVta = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtInt = New System.Windows.Forms.TextBox()
        Me.txtMes = New System.Windows.Forms.TextBox()
        Me.txtPant = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblTxt = New System.Windows.Forms.Label()
        Me.txtDes = New ControlTextBoxString.clase_TextBoxString()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPos = New System.Windows.Forms.TextBox()
        Me.txtRem = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmnuTip = New System.Windows.Forms.ContextMenu()
        Me.mnuConTipHojSer = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblReg1 = New System.Windows.Forms.Label()
        Me.txtDesIns = New System.Windows.Forms.TextBox()
        Me.txtUni = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtCan = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtIns = New System.Windows.Forms.TextBox()
        Me.cmsConIns = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mstConIns = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsConAgr = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtTipIns = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblUni = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.txtAboP = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtDesP = New System.Windows.Forms.TextBox()
        Me.txtCarP = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btnBorrar2 = New System.Windows.Forms.Button()
        Me.btnGrabar2 = New System.Windows.Forms.Button()
        Me.lblReg2 = New System.Windows.Forms.Label()
        Me.lblLis = New System.Windows.Forms.Label()
        Me.lblDsc = New System.Windows.Forms.Label()
        Me.lblSub1 = New System.Windows.Forms.Label()
        Me.lblInt = New System.Windows.Forms.Label()
        Me.lblTot = New System.Windows.Forms.Label()
        Me.lblIva = New System.Windows.Forms.Label()
        Me.lblSub2 = New System.Windows.Forms.Label()
        Me.lblCar = New System.Windows.Forms.Label()
        Me.lblAbo = New System.Windows.Forms.Label()
        Me.lblSal = New System.Windows.Forms.Label()
        Me.grdIns = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.grdCdx = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle()
        Me.dtpFecP = New System.Windows.Forms.DateTimePicker()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.chkImpVta = New System.Windows.Forms.CheckBox()
        Me.chkImpEdoCta = New System.Windows.Forms.CheckBox()
        Me.chkImpFac = New System.Windows.Forms.CheckBox()
        Me.chkImpPed = New System.Windows.Forms.CheckBox()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.grdAgr = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle3 = New System.Windows.Forms.DataGridTableStyle()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Mail = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.Pdf = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.Borrar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.Imprimir = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton()
        Me.Cancelar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton()
        Me.Grabar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar()
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.Fecha = New DataGridTextBoxColumnNoActiveCell()
        Me.Cargo = New DataGridTextBoxColumnNoActiveCell()
        Me.Abono = New DataGridTextBoxColumnNoActiveCell()
        Me.Descrip = New DataGridTextBoxColumnNoActiveCell()
        Me.Insumo = New DataGridTextBoxColumnNoActiveCell()
        Me.Descripcion = New DataGridTextBoxColumnNoActiveCell()
        Me.Cantidad = New DataGridTextBoxColumnNoActiveCell()
        Me.Unidad = New DataGridTextBoxColumnNoActiveCell()
        Me.Unitario = New DataGridTextBoxColumnNoActiveCell()
        Me.Total = New DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn1 = New DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn2 = New DataGridTextBoxColumnNoActiveCell()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsConFol.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.cmsConIns.SuspendLayout()
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.grdAgr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.SuspendLayout()
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'cmnuCli
        '
        Me.cmnuCli.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConCli})
        '
        'mnuConCli
        '
        Me.mnuConCli.Index = 0
        Me.mnuConCli.Text = "&Consultar clientes"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.GroupBox9)
        Me.GroupBox1.Controls.Add(Me.GroupBox8)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(512, 685)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(161, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(179, 34)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.GroupBox15)
        Me.GroupBox9.Controls.Add(Me.PictureBox5)
        Me.GroupBox9.Controls.Add(Me.Label16)
        Me.GroupBox9.Controls.Add(Me.txtFol)
        Me.GroupBox9.Controls.Add(Me.dtpFec)
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 77)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(496, 70)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.chkPre)
        Me.GroupBox15.Controls.Add(Me.chkCxc)
        Me.GroupBox15.Controls.Add(Me.chkIns)
        Me.GroupBox15.Controls.Add(Me.chkFac)
        Me.GroupBox15.Location = New System.Drawing.Point(191, 10)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(187, 54)
        Me.GroupBox15.TabIndex = 134
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Registrar"
        Me.GroupBox15.Visible = False
        '
        'chkPre
        '
        Me.chkPre.AutoSize = True
        Me.chkPre.Location = New System.Drawing.Point(96, 15)
        Me.chkPre.Name = "chkPre"
        Me.chkPre.Size = New System.Drawing.Size(85, 17)
        Me.chkPre.TabIndex = 139
        Me.chkPre.Text = "Presupuesto"
        Me.ToolTip1.SetToolTip(Me.chkPre, "Registrar presupuesto")
        Me.chkPre.UseVisualStyleBackColor = True
        '
        'chkCxc
        '
        Me.chkCxc.AutoSize = True
        Me.chkCxc.Location = New System.Drawing.Point(10, 32)
        Me.chkCxc.Name = "chkCxc"
        Me.chkCxc.Size = New System.Drawing.Size(73, 17)
        Me.chkCxc.TabIndex = 138
        Me.chkCxc.Text = "Movs Cxc"
        Me.ToolTip1.SetToolTip(Me.chkCxc, "Registrar movimientos de Cxc")
        Me.chkCxc.UseVisualStyleBackColor = True
        '
        'chkIns
        '
        Me.chkIns.AutoSize = True
        Me.chkIns.Location = New System.Drawing.Point(10, 15)
        Me.chkIns.Name = "chkIns"
        Me.chkIns.Size = New System.Drawing.Size(65, 17)
        Me.chkIns.TabIndex = 132
        Me.chkIns.Text = "Insumos"
        Me.ToolTip1.SetToolTip(Me.chkIns, "Registrar insumos")
        Me.chkIns.UseVisualStyleBackColor = True
        '
        'chkFac
        '
        Me.chkFac.AutoSize = True
        Me.chkFac.ForeColor = System.Drawing.Color.Red
        Me.chkFac.Location = New System.Drawing.Point(96, 32)
        Me.chkFac.Name = "chkFac"
        Me.chkFac.Size = New System.Drawing.Size(65, 17)
        Me.chkFac.TabIndex = 133
        Me.chkFac.Text = "Facturar"
        Me.ToolTip1.SetToolTip(Me.chkFac, "Enviar presupuesto a Facturar")
        Me.chkFac.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(384, 9)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(91, 54)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 109
        Me.PictureBox5.TabStop = False
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(95, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 14)
        Me.Label16.TabIndex = 59
        Me.Label16.Text = "Fecha"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtFol
        '
        Me.txtFol.ContextMenuStrip = Me.cmsConFol
        Me.txtFol.Location = New System.Drawing.Point(39, 37)
        Me.txtFol.MaxLength = 8
        Me.txtFol.Name = "txtFol"
        Me.txtFol.Size = New System.Drawing.Size(56, 20)
        Me.txtFol.TabIndex = 0
        Me.txtFol.Text = "99999999"
        Me.ToolTip1.SetToolTip(Me.txtFol, "Folio")
        '
        'cmsConFol
        '
        Me.cmsConFol.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnConFol})
        Me.cmsConFol.Name = "cmsConFol"
        Me.cmsConFol.Size = New System.Drawing.Size(160, 26)
        '
        'mnConFol
        '
        Me.mnConFol.Name = "mnConFol"
        Me.mnConFol.Size = New System.Drawing.Size(159, 22)
        Me.mnConFol.Text = "&Consultar Folios"
        '
        'dtpFec
        '
        Me.dtpFec.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFec.Location = New System.Drawing.Point(95, 37)
        Me.dtpFec.Name = "dtpFec"
        Me.dtpFec.Size = New System.Drawing.Size(88, 20)
        Me.dtpFec.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dtpFec, "Fecha de venta")
        Me.dtpFec.Value = New Date(2008, 4, 5, 20, 9, 52, 546)
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(39, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 14)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "Folio"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label4, "Clic derecho para consultar Folios")
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.PictureBox4)
        Me.GroupBox8.Controls.Add(Me.lblNomCiu)
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.lblCiu)
        Me.GroupBox8.Controls.Add(Me.lblGpo)
        Me.GroupBox8.Controls.Add(Me.lblNomGpo)
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Controls.Add(Me.txtCli)
        Me.GroupBox8.Controls.Add(Me.lblNomZon)
        Me.GroupBox8.Controls.Add(Me.Label1)
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Controls.Add(Me.lblNomCom)
        Me.GroupBox8.Controls.Add(Me.lblZon)
        Me.GroupBox8.Controls.Add(Me.lblCli)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 153)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(496, 131)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(6, 37)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(34, 36)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 108
        Me.PictureBox4.TabStop = False
        '
        'lblNomCiu
        '
        Me.lblNomCiu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomCiu.Location = New System.Drawing.Point(137, 56)
        Me.lblNomCiu.Name = "lblNomCiu"
        Me.lblNomCiu.Size = New System.Drawing.Size(344, 20)
        Me.lblNomCiu.TabIndex = 105
        Me.lblNomCiu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomCiu, "Nombre de ciudad")
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Location = New System.Drawing.Point(39, 56)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(66, 20)
        Me.Label19.TabIndex = 107
        Me.Label19.Text = "Ciudad"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCiu
        '
        Me.lblCiu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCiu.Location = New System.Drawing.Point(105, 56)
        Me.lblCiu.Name = "lblCiu"
        Me.lblCiu.Size = New System.Drawing.Size(32, 20)
        Me.lblCiu.TabIndex = 106
        Me.lblCiu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCiu, "Ciudad")
        '
        'lblGpo
        '
        Me.lblGpo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGpo.Location = New System.Drawing.Point(105, 96)
        Me.lblGpo.Name = "lblGpo"
        Me.lblGpo.Size = New System.Drawing.Size(32, 20)
        Me.lblGpo.TabIndex = 103
        Me.lblGpo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblGpo, "Grupo")
        '
        'lblNomGpo
        '
        Me.lblNomGpo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomGpo.Location = New System.Drawing.Point(137, 96)
        Me.lblNomGpo.Name = "lblNomGpo"
        Me.lblNomGpo.Size = New System.Drawing.Size(344, 20)
        Me.lblNomGpo.TabIndex = 102
        Me.lblNomGpo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomGpo, "Nombre del grupo")
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(39, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 20)
        Me.Label8.TabIndex = 104
        Me.Label8.Text = "Grupo"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(6, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 20)
        Me.Label10.TabIndex = 64
        Me.Label10.Text = "Cliente"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCli
        '
        Me.txtCli.ContextMenu = Me.cmnuCli
        Me.txtCli.Location = New System.Drawing.Point(65, 16)
        Me.txtCli.MaxLength = 5
        Me.txtCli.Name = "txtCli"
        Me.txtCli.Size = New System.Drawing.Size(40, 20)
        Me.txtCli.TabIndex = 0
        Me.txtCli.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCli, "Clic derecho para consultar clientes")
        '
        'lblNomZon
        '
        Me.lblNomZon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomZon.Location = New System.Drawing.Point(137, 76)
        Me.lblNomZon.Name = "lblNomZon"
        Me.lblNomZon.Size = New System.Drawing.Size(344, 20)
        Me.lblNomZon.TabIndex = 66
        Me.lblNomZon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomZon, "Descripción de la zona")
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(39, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 20)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Comercial"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(39, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 20)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Zona"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNomCom
        '
        Me.lblNomCom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomCom.Location = New System.Drawing.Point(105, 36)
        Me.lblNomCom.Name = "lblNomCom"
        Me.lblNomCom.Size = New System.Drawing.Size(376, 20)
        Me.lblNomCom.TabIndex = 68
        Me.lblNomCom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomCom, "Nombre comercial del cliente")
        '
        'lblZon
        '
        Me.lblZon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZon.Location = New System.Drawing.Point(105, 76)
        Me.lblZon.Name = "lblZon"
        Me.lblZon.Size = New System.Drawing.Size(32, 20)
        Me.lblZon.TabIndex = 67
        Me.lblZon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblZon, "Zona")
        '
        'lblCli
        '
        Me.lblCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCli.Location = New System.Drawing.Point(105, 16)
        Me.lblCli.Name = "lblCli"
        Me.lblCli.Size = New System.Drawing.Size(376, 20)
        Me.lblCli.TabIndex = 65
        Me.lblCli.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblCli, "Nombre fiscal del cliente")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblCms)
        Me.GroupBox4.Controls.Add(Me.txtPcms)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.PictureBox3)
        Me.GroupBox4.Controls.Add(Me.lblNomZona)
        Me.GroupBox4.Controls.Add(Me.lblDep)
        Me.GroupBox4.Controls.Add(Me.lblNomDep)
        Me.GroupBox4.Controls.Add(Me.lblNcAse)
        Me.GroupBox4.Controls.Add(Me.lblAse)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtAse)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.lblZona)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 290)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(496, 122)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'lblCms
        '
        Me.lblCms.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCms.Location = New System.Drawing.Point(137, 95)
        Me.lblCms.Name = "lblCms"
        Me.lblCms.Size = New System.Drawing.Size(70, 20)
        Me.lblCms.TabIndex = 110
        Me.lblCms.Text = "999,999.99"
        Me.lblCms.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCms, "Comisión")
        '
        'txtPcms
        '
        Me.txtPcms.ContextMenu = Me.cmnuSer
        Me.txtPcms.Location = New System.Drawing.Point(105, 95)
        Me.txtPcms.MaxLength = 7
        Me.txtPcms.Name = "txtPcms"
        Me.txtPcms.Size = New System.Drawing.Size(35, 20)
        Me.txtPcms.TabIndex = 109
        Me.txtPcms.Text = "50.00"
        Me.ToolTip1.SetToolTip(Me.txtPcms, "Porcentaje de comisión")
        '
        'cmnuSer
        '
        Me.cmnuSer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConSer})
        '
        'mnuConSer
        '
        Me.mnuConSer.Index = 0
        Me.mnuConSer.Text = "&Consultar servicios"
        '
        'Label35
        '
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.Location = New System.Drawing.Point(39, 95)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(66, 20)
        Me.Label35.TabIndex = 108
        Me.Label35.Text = "Comisión "
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label35, "Comisión")
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(6, 37)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(34, 36)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 107
        Me.PictureBox3.TabStop = False
        '
        'lblNomZona
        '
        Me.lblNomZona.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomZona.Location = New System.Drawing.Point(137, 75)
        Me.lblNomZona.Name = "lblNomZona"
        Me.lblNomZona.Size = New System.Drawing.Size(344, 20)
        Me.lblNomZona.TabIndex = 94
        Me.lblNomZona.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomZona, "Nombre de la oficina")
        '
        'lblDep
        '
        Me.lblDep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDep.Location = New System.Drawing.Point(105, 55)
        Me.lblDep.Name = "lblDep"
        Me.lblDep.Size = New System.Drawing.Size(32, 20)
        Me.lblDep.TabIndex = 72
        Me.lblDep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblDep, "Departamento")
        '
        'lblNomDep
        '
        Me.lblNomDep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomDep.Location = New System.Drawing.Point(137, 55)
        Me.lblNomDep.Name = "lblNomDep"
        Me.lblNomDep.Size = New System.Drawing.Size(344, 20)
        Me.lblNomDep.TabIndex = 51
        Me.lblNomDep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomDep, "Nombre del departamento")
        '
        'lblNcAse
        '
        Me.lblNcAse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNcAse.Location = New System.Drawing.Point(105, 36)
        Me.lblNcAse.Name = "lblNcAse"
        Me.lblNcAse.Size = New System.Drawing.Size(192, 20)
        Me.lblNcAse.TabIndex = 71
        Me.lblNcAse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNcAse, "Nombre corto del asesor")
        '
        'lblAse
        '
        Me.lblAse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAse.Location = New System.Drawing.Point(105, 15)
        Me.lblAse.Name = "lblAse"
        Me.lblAse.Size = New System.Drawing.Size(376, 20)
        Me.lblAse.TabIndex = 70
        Me.lblAse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblAse, "Nombre del agente")
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(39, 35)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 20)
        Me.Label15.TabIndex = 103
        Me.Label15.Text = "N. corto"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(39, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 20)
        Me.Label12.TabIndex = 102
        Me.Label12.Text = "Depto"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(6, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 20)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Agente"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label5, "Agente")
        '
        'txtAse
        '
        Me.txtAse.ContextMenu = Me.cmnuAse
        Me.txtAse.Location = New System.Drawing.Point(65, 15)
        Me.txtAse.MaxLength = 4
        Me.txtAse.Name = "txtAse"
        Me.txtAse.Size = New System.Drawing.Size(40, 20)
        Me.txtAse.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtAse, "Clic derecho para consultar agentes")
        '
        'cmnuAse
        '
        Me.cmnuAse.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConAse})
        '
        'mnuConAse
        '
        Me.mnuConAse.Index = 0
        Me.mnuConAse.Text = "&Consultar agentes"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(39, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 20)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "Oficina"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblZona
        '
        Me.lblZona.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZona.Location = New System.Drawing.Point(105, 75)
        Me.lblZona.Name = "lblZona"
        Me.lblZona.Size = New System.Drawing.Size(32, 20)
        Me.lblZona.TabIndex = 95
        Me.lblZona.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblZona, "Oficina")
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtPiva)
        Me.GroupBox5.Controls.Add(Me.chkIva)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.lblTotPes)
        Me.GroupBox5.Controls.Add(Me.txtTca)
        Me.GroupBox5.Controls.Add(Me.lblAnt)
        Me.GroupBox5.Controls.Add(Me.lblMsg)
        Me.GroupBox5.Controls.Add(Me.GroupBox13)
        Me.GroupBox5.Controls.Add(Me.lblPagMes)
        Me.GroupBox5.Controls.Add(Me.txtImpMes)
        Me.GroupBox5.Controls.Add(Me.txtAnt)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.lblGndTot)
        Me.GroupBox5.Controls.Add(Me.lblTotInt)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.lblTotTot)
        Me.GroupBox5.Controls.Add(Me.lblSubTot)
        Me.GroupBox5.Controls.Add(Me.lblTotIva)
        Me.GroupBox5.Controls.Add(Me.txtTot)
        Me.GroupBox5.Controls.Add(Me.txtPdsc)
        Me.GroupBox5.Controls.Add(Me.PictureBox2)
        Me.GroupBox5.Controls.Add(Me.txtDsc)
        Me.GroupBox5.Controls.Add(Me.txtVta)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.txtInt)
        Me.GroupBox5.Controls.Add(Me.txtMes)
        Me.GroupBox5.Controls.Add(Me.txtPant)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 488)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(496, 187)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'txtPiva
        '
        Me.txtPiva.ContextMenu = Me.cmnuSer
        Me.txtPiva.Location = New System.Drawing.Point(376, 80)
        Me.txtPiva.MaxLength = 7
        Me.txtPiva.Name = "txtPiva"
        Me.txtPiva.Size = New System.Drawing.Size(35, 20)
        Me.txtPiva.TabIndex = 126
        Me.txtPiva.Text = "11.00"
        Me.txtPiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtPiva, "Porcentaje de iva")
        '
        'chkIva
        '
        Me.chkIva.AutoSize = True
        Me.chkIva.Location = New System.Drawing.Point(323, 83)
        Me.chkIva.Name = "chkIva"
        Me.chkIva.Size = New System.Drawing.Size(15, 14)
        Me.chkIva.TabIndex = 129
        Me.ToolTip1.SetToolTip(Me.chkIva, "Sin Iva")
        Me.chkIva.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label36.Location = New System.Drawing.Point(236, 19)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(86, 20)
        Me.Label36.TabIndex = 128
        Me.Label36.Text = "Tipo cambio"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label36, "Tipo de cambio")
        '
        'lblTotPes
        '
        Me.lblTotPes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotPes.Location = New System.Drawing.Point(236, 59)
        Me.lblTotPes.Name = "lblTotPes"
        Me.lblTotPes.Size = New System.Drawing.Size(86, 20)
        Me.lblTotPes.TabIndex = 127
        Me.lblTotPes.Text = "999,999.99"
        Me.lblTotPes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblTotPes, "Total de la venta en pesos")
        '
        'txtTca
        '
        Me.txtTca.ContextMenu = Me.cmnuAse
        Me.txtTca.Location = New System.Drawing.Point(236, 39)
        Me.txtTca.MaxLength = 10
        Me.txtTca.Name = "txtTca"
        Me.txtTca.Size = New System.Drawing.Size(86, 20)
        Me.txtTca.TabIndex = 7
        Me.txtTca.Text = "99,999.9999"
        Me.txtTca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtTca, "Tipo de cambio")
        '
        'lblAnt
        '
        Me.lblAnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAnt.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblAnt.Location = New System.Drawing.Point(236, 80)
        Me.lblAnt.Name = "lblAnt"
        Me.lblAnt.Size = New System.Drawing.Size(86, 20)
        Me.lblAnt.TabIndex = 125
        Me.lblAnt.Text = "999,999.99"
        Me.lblAnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblAnt, "IMporte del anticipo con iva")
        '
        'lblMsg
        '
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Red
        Me.lblMsg.Location = New System.Drawing.Point(338, 120)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(143, 16)
        Me.lblMsg.TabIndex = 124
        Me.lblMsg.Text = "SALDOS DIFERENTES"
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblMsg, "Mensaje")
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.btnCrearCxc)
        Me.GroupBox13.Controls.Add(Me.Label33)
        Me.GroupBox13.Controls.Add(Me.dtpFecPri)
        Me.GroupBox13.Controls.Add(Me.dtpFecAnt)
        Me.GroupBox13.Controls.Add(Me.Label32)
        Me.GroupBox13.Location = New System.Drawing.Point(107, 133)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(374, 48)
        Me.GroupBox13.TabIndex = 5
        Me.GroupBox13.TabStop = False
        '
        'btnCrearCxc
        '
        Me.btnCrearCxc.Image = CType(resources.GetObject("btnCrearCxc.Image"), System.Drawing.Image)
        Me.btnCrearCxc.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCrearCxc.Location = New System.Drawing.Point(288, 11)
        Me.btnCrearCxc.Name = "btnCrearCxc"
        Me.btnCrearCxc.Size = New System.Drawing.Size(80, 32)
        Me.btnCrearCxc.TabIndex = 2
        Me.btnCrearCxc.Text = "Crear Cxc"
        Me.btnCrearCxc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnCrearCxc, "Craer movimiento de financiamiento")
        Me.btnCrearCxc.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label33.Location = New System.Drawing.Point(94, 9)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(88, 16)
        Me.Label33.TabIndex = 125
        Me.Label33.Text = "1er Mensualidad"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label33, "Fecha de 1er mensualidad")
        '
        'dtpFecPri
        '
        Me.dtpFecPri.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFecPri.Location = New System.Drawing.Point(94, 25)
        Me.dtpFecPri.Name = "dtpFecPri"
        Me.dtpFecPri.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecPri.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dtpFecPri, "Fecha de 1er mensualidad")
        '
        'dtpFecAnt
        '
        Me.dtpFecAnt.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFecAnt.Location = New System.Drawing.Point(7, 25)
        Me.dtpFecAnt.Name = "dtpFecAnt"
        Me.dtpFecAnt.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecAnt.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.dtpFecAnt, "Fecha de anticipo")
        '
        'Label32
        '
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Location = New System.Drawing.Point(7, 9)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(88, 16)
        Me.Label32.TabIndex = 123
        Me.Label32.Text = "Anticipo"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label32, "Fecha de anticipo")
        '
        'lblPagMes
        '
        Me.lblPagMes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPagMes.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblPagMes.Location = New System.Drawing.Point(236, 100)
        Me.lblPagMes.Name = "lblPagMes"
        Me.lblPagMes.Size = New System.Drawing.Size(86, 20)
        Me.lblPagMes.TabIndex = 122
        Me.lblPagMes.Text = "999,999.99"
        Me.lblPagMes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPagMes, "Importe de la mensualidad con iva")
        '
        'txtImpMes
        '
        Me.txtImpMes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImpMes.Location = New System.Drawing.Point(166, 100)
        Me.txtImpMes.Name = "txtImpMes"
        Me.txtImpMes.Size = New System.Drawing.Size(70, 20)
        Me.txtImpMes.TabIndex = 121
        Me.txtImpMes.Text = "999,999.99"
        Me.txtImpMes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.txtImpMes, "Importe de la mensualidad")
        '
        'txtAnt
        '
        Me.txtAnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAnt.Location = New System.Drawing.Point(166, 80)
        Me.txtAnt.Name = "txtAnt"
        Me.txtAnt.Size = New System.Drawing.Size(70, 20)
        Me.txtAnt.TabIndex = 120
        Me.txtAnt.Text = "999,999.99"
        Me.txtAnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.txtAnt, "Anticipo")
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label31.Location = New System.Drawing.Point(338, 100)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(73, 20)
        Me.Label31.TabIndex = 119
        Me.Label31.Text = "Total"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label31, "Gran Total")
        '
        'lblGndTot
        '
        Me.lblGndTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGndTot.ForeColor = System.Drawing.Color.Blue
        Me.lblGndTot.Location = New System.Drawing.Point(411, 100)
        Me.lblGndTot.Name = "lblGndTot"
        Me.lblGndTot.Size = New System.Drawing.Size(70, 20)
        Me.lblGndTot.TabIndex = 118
        Me.lblGndTot.Text = "999,999.99"
        Me.lblGndTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblGndTot, "Total de la venta con iva e intereses")
        '
        'lblTotInt
        '
        Me.lblTotInt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotInt.Location = New System.Drawing.Point(411, 39)
        Me.lblTotInt.Name = "lblTotInt"
        Me.lblTotInt.Size = New System.Drawing.Size(70, 20)
        Me.lblTotInt.TabIndex = 117
        Me.lblTotInt.Text = "999,999.99"
        Me.lblTotInt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblTotInt, "Total intereses")
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label24.Location = New System.Drawing.Point(338, 39)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(73, 20)
        Me.Label24.TabIndex = 116
        Me.Label24.Text = "Intereses"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label24, "Intereses")
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label29.Location = New System.Drawing.Point(338, 59)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(73, 20)
        Me.Label29.TabIndex = 114
        Me.Label29.Text = "SubTotal"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label29, "Total de la venta con intereses")
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label28.Location = New System.Drawing.Point(338, 80)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(42, 20)
        Me.Label28.TabIndex = 113
        Me.Label28.Text = "Iva "
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label28, "Iva")
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label23.Location = New System.Drawing.Point(338, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(73, 20)
        Me.Label23.TabIndex = 112
        Me.Label23.Text = "SubTotal"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label23, "Importe de la venta")
        '
        'lblTotTot
        '
        Me.lblTotTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotTot.Location = New System.Drawing.Point(411, 59)
        Me.lblTotTot.Name = "lblTotTot"
        Me.lblTotTot.Size = New System.Drawing.Size(70, 20)
        Me.lblTotTot.TabIndex = 110
        Me.lblTotTot.Text = "999,999.99"
        Me.lblTotTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblTotTot, "Total de la venta con intereses")
        '
        'lblSubTot
        '
        Me.lblSubTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubTot.Location = New System.Drawing.Point(411, 19)
        Me.lblSubTot.Name = "lblSubTot"
        Me.lblSubTot.Size = New System.Drawing.Size(70, 20)
        Me.lblSubTot.TabIndex = 109
        Me.lblSubTot.Text = "999,999.99"
        Me.lblSubTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSubTot, "Total de la venta")
        '
        'lblTotIva
        '
        Me.lblTotIva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotIva.Location = New System.Drawing.Point(411, 80)
        Me.lblTotIva.Name = "lblTotIva"
        Me.lblTotIva.Size = New System.Drawing.Size(70, 20)
        Me.lblTotIva.TabIndex = 108
        Me.lblTotIva.Text = "999,999.99"
        Me.lblTotIva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblTotIva, "Total de iva")
        '
        'txtTot
        '
        Me.txtTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTot.Location = New System.Drawing.Point(166, 59)
        Me.txtTot.Name = "txtTot"
        Me.txtTot.Size = New System.Drawing.Size(70, 20)
        Me.txtTot.TabIndex = 107
        Me.txtTot.Text = "999,999.99"
        Me.txtTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.txtTot, "Total de la venta en dolares")
        '
        'txtPdsc
        '
        Me.txtPdsc.ContextMenu = Me.cmnuSer
        Me.txtPdsc.ForeColor = System.Drawing.Color.Red
        Me.txtPdsc.Location = New System.Drawing.Point(131, 39)
        Me.txtPdsc.MaxLength = 7
        Me.txtPdsc.Name = "txtPdsc"
        Me.txtPdsc.Size = New System.Drawing.Size(35, 20)
        Me.txtPdsc.TabIndex = 1
        Me.txtPdsc.Text = "50.00"
        Me.ToolTip1.SetToolTip(Me.txtPdsc, "Porcentaje de descuento")
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(6, 16)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(34, 40)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 106
        Me.PictureBox2.TabStop = False
        '
        'txtDsc
        '
        Me.txtDsc.ContextMenu = Me.cmnuAse
        Me.txtDsc.ForeColor = System.Drawing.Color.Red
        Me.txtDsc.Location = New System.Drawing.Point(166, 39)
        Me.txtDsc.MaxLength = 10
        Me.txtDsc.Name = "txtDsc"
        Me.txtDsc.Size = New System.Drawing.Size(70, 20)
        Me.txtDsc.TabIndex = 2
        Me.txtDsc.Text = "999,999.99"
        Me.txtDsc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDsc, "Descuento")
        '
        'txtVta
        '
        Me.txtVta.ContextMenu = Me.cmnuAse
        Me.txtVta.Location = New System.Drawing.Point(166, 19)
        Me.txtVta.MaxLength = 10
        Me.txtVta.Name = "txtVta"
        Me.txtVta.Size = New System.Drawing.Size(70, 20)
        Me.txtVta.TabIndex = 0
        Me.txtVta.Text = "999,999.99"
        Me.txtVta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtVta, "Venta a Precio de Lista")
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label14.Location = New System.Drawing.Point(41, 59)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 20)
        Me.Label14.TabIndex = 102
        Me.Label14.Text = "Total"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label14, "Total de la venta")
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label13.Location = New System.Drawing.Point(41, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 20)
        Me.Label13.TabIndex = 101
        Me.Label13.Text = "Descuento"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label13, "Descuento")
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(41, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 20)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "SubTotal"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label6, "Importe de la venta a Precio de Lista")
        '
        'txtInt
        '
        Me.txtInt.ContextMenu = Me.cmnuSer
        Me.txtInt.Location = New System.Drawing.Point(131, 100)
        Me.txtInt.MaxLength = 7
        Me.txtInt.Name = "txtInt"
        Me.txtInt.Size = New System.Drawing.Size(35, 20)
        Me.txtInt.TabIndex = 6
        Me.txtInt.Text = "18.00"
        Me.ToolTip1.SetToolTip(Me.txtInt, "Porcentaje de interes")
        '
        'txtMes
        '
        Me.txtMes.ContextMenu = Me.cmnuSer
        Me.txtMes.Location = New System.Drawing.Point(107, 100)
        Me.txtMes.MaxLength = 2
        Me.txtMes.Name = "txtMes"
        Me.txtMes.Size = New System.Drawing.Size(24, 20)
        Me.txtMes.TabIndex = 5
        Me.txtMes.Text = "99"
        Me.ToolTip1.SetToolTip(Me.txtMes, "Meses de financiamiento")
        '
        'txtPant
        '
        Me.txtPant.ContextMenu = Me.cmnuSer
        Me.txtPant.Location = New System.Drawing.Point(131, 80)
        Me.txtPant.MaxLength = 7
        Me.txtPant.Name = "txtPant"
        Me.txtPant.Size = New System.Drawing.Size(35, 20)
        Me.txtPant.TabIndex = 3
        Me.txtPant.Text = "50.00"
        Me.ToolTip1.SetToolTip(Me.txtPant, "Porcentaje de anticipo")
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label18.Location = New System.Drawing.Point(41, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 20)
        Me.Label18.TabIndex = 92
        Me.Label18.Text = "Anticipo"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label18, "Anticipo")
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(41, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 20)
        Me.Label11.TabIndex = 89
        Me.Label11.Text = "Crédito"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label11, "Forma de pago")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblTxt)
        Me.GroupBox3.Controls.Add(Me.txtDes)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtPos)
        Me.GroupBox3.Controls.Add(Me.txtRem)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 418)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(496, 64)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'lblTxt
        '
        Me.lblTxt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTxt.Location = New System.Drawing.Point(105, 16)
        Me.lblTxt.Name = "lblTxt"
        Me.lblTxt.Size = New System.Drawing.Size(376, 14)
        Me.lblTxt.TabIndex = 94
        Me.lblTxt.Text = "Descripción de la venta"
        Me.lblTxt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblTxt, "Descripción de la venta")
        '
        'txtDes
        '
        Me.txtDes.Location = New System.Drawing.Point(105, 31)
        Me.txtDes.MaxLength = 200
        Me.txtDes.Multiline = True
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(376, 21)
        Me.txtDes.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtDes, "Texto a facturar")
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(39, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 14)
        Me.Label9.TabIndex = 83
        Me.Label9.Text = "Pos"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPos
        '
        Me.txtPos.ContextMenu = Me.cmnuSer
        Me.txtPos.Location = New System.Drawing.Point(39, 31)
        Me.txtPos.MaxLength = 3
        Me.txtPos.Name = "txtPos"
        Me.txtPos.Size = New System.Drawing.Size(33, 20)
        Me.txtPos.TabIndex = 0
        Me.txtPos.Text = "99"
        Me.txtPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtPos, "Numero de Pos")
        '
        'txtRem
        '
        Me.txtRem.ContextMenu = Me.cmnuSer
        Me.txtRem.Location = New System.Drawing.Point(73, 31)
        Me.txtRem.MaxLength = 3
        Me.txtRem.Name = "txtRem"
        Me.txtRem.Size = New System.Drawing.Size(32, 20)
        Me.txtRem.TabIndex = 1
        Me.txtRem.Text = "99"
        Me.txtRem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtRem, "Numero de remotos")
        '
        'Label22
        '
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Location = New System.Drawing.Point(72, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 14)
        Me.Label22.TabIndex = 94
        Me.Label22.Text = "Rem"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmnuTip
        '
        Me.cmnuTip.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConTipHojSer})
        '
        'mnuConTipHojSer
        '
        Me.mnuConTipHojSer.Index = 0
        Me.mnuConTipHojSer.Text = "&Consultar tipos de hojas de servicio"
        '
        'lblReg1
        '
        Me.lblReg1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg1.Location = New System.Drawing.Point(6, 10)
        Me.lblReg1.Name = "lblReg1"
        Me.lblReg1.Size = New System.Drawing.Size(26, 19)
        Me.lblReg1.TabIndex = 0
        Me.lblReg1.Text = "99"
        Me.lblReg1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReg1, "Número de registros")
        '
        'txtDesIns
        '
        Me.txtDesIns.Location = New System.Drawing.Point(64, 24)
        Me.txtDesIns.MaxLength = 250
        Me.txtDesIns.Name = "txtDesIns"
        Me.txtDesIns.Size = New System.Drawing.Size(216, 20)
        Me.txtDesIns.TabIndex = 2
        Me.txtDesIns.Text = "COMPUTADORA EJEMPLO"
        Me.ToolTip1.SetToolTip(Me.txtDesIns, "Descripción")
        '
        'txtUni
        '
        Me.txtUni.Location = New System.Drawing.Point(366, 24)
        Me.txtUni.MaxLength = 12
        Me.txtUni.Name = "txtUni"
        Me.txtUni.Size = New System.Drawing.Size(67, 20)
        Me.txtUni.TabIndex = 4
        Me.txtUni.Text = "999,999.99"
        Me.txtUni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtUni, "Costo unitario")
        '
        'Label27
        '
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.Location = New System.Drawing.Point(366, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(67, 16)
        Me.Label27.TabIndex = 102
        Me.Label27.Text = "Unitario"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label27, "Volúmen requerido en la receta")
        '
        'txtCan
        '
        Me.txtCan.Location = New System.Drawing.Point(279, 24)
        Me.txtCan.MaxLength = 12
        Me.txtCan.Name = "txtCan"
        Me.txtCan.Size = New System.Drawing.Size(41, 20)
        Me.txtCan.TabIndex = 3
        Me.txtCan.Text = "12"
        Me.txtCan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCan, "Cantidad")
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(56, 16)
        Me.Label17.TabIndex = 93
        Me.Label17.Text = "Insumo"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label17, "Clave del insumo o básico")
        '
        'txtIns
        '
        Me.txtIns.ContextMenuStrip = Me.cmsConIns
        Me.txtIns.Location = New System.Drawing.Point(24, 24)
        Me.txtIns.MaxLength = 5
        Me.txtIns.Name = "txtIns"
        Me.txtIns.Size = New System.Drawing.Size(40, 20)
        Me.txtIns.TabIndex = 1
        Me.txtIns.Text = "00002"
        Me.ToolTip1.SetToolTip(Me.txtIns, "Clic derecho para consultar insumos")
        '
        'cmsConIns
        '
        Me.cmsConIns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mstConIns, Me.cmsConAgr})
        Me.cmsConIns.Name = "cmsConIns"
        Me.cmsConIns.Size = New System.Drawing.Size(202, 48)
        '
        'mstConIns
        '
        Me.mstConIns.Name = "mstConIns"
        Me.mstConIns.Size = New System.Drawing.Size(201, 22)
        Me.mstConIns.Text = "Consultar &Insumos"
        '
        'cmsConAgr
        '
        Me.cmsConAgr.Name = "cmsConAgr"
        Me.cmsConAgr.Size = New System.Drawing.Size(201, 22)
        Me.cmsConAgr.Text = "Consultar &Agrupaciones"
        '
        'txtTipIns
        '
        Me.txtTipIns.ContextMenuStrip = Me.cmsConIns
        Me.txtTipIns.Location = New System.Drawing.Point(8, 24)
        Me.txtTipIns.MaxLength = 1
        Me.txtTipIns.Name = "txtTipIns"
        Me.txtTipIns.Size = New System.Drawing.Size(16, 20)
        Me.txtTipIns.TabIndex = 0
        Me.txtTipIns.Text = "1"
        Me.ToolTip1.SetToolTip(Me.txtTipIns, "Tipo de insumo. Clic derecho para consultar insumos")
        '
        'Label20
        '
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Location = New System.Drawing.Point(64, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(216, 16)
        Me.Label20.TabIndex = 94
        Me.Label20.Text = "Descripción del insumo"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label20, "Descripción del insumo o básico")
        '
        'Label21
        '
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Location = New System.Drawing.Point(280, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 16)
        Me.Label21.TabIndex = 98
        Me.Label21.Text = "Cant"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label21, "Volúmen requerido en la receta")
        '
        'lblUni
        '
        Me.lblUni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUni.Location = New System.Drawing.Point(321, 24)
        Me.lblUni.Name = "lblUni"
        Me.lblUni.Size = New System.Drawing.Size(45, 20)
        Me.lblUni.TabIndex = 3
        Me.lblUni.Text = "PZA"
        Me.lblUni.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblUni, "Unidad de análisis")
        '
        'Label26
        '
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Location = New System.Drawing.Point(321, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 16)
        Me.Label26.TabIndex = 96
        Me.Label26.Text = "Unid"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label26, "Unidad de análisis")
        '
        'btnBorrar
        '
        Me.btnBorrar.Image = CType(resources.GetObject("btnBorrar.Image"), System.Drawing.Image)
        Me.btnBorrar.Location = New System.Drawing.Point(6, 36)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(24, 24)
        Me.btnBorrar.TabIndex = 129
        Me.ToolTip1.SetToolTip(Me.btnBorrar, "Borrar el registro")
        '
        'btnGrabar
        '
        Me.btnGrabar.Image = CType(resources.GetObject("btnGrabar.Image"), System.Drawing.Image)
        Me.btnGrabar.Location = New System.Drawing.Point(485, 36)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(24, 24)
        Me.btnGrabar.TabIndex = 130
        Me.ToolTip1.SetToolTip(Me.btnGrabar, "Grabar el registro")
        '
        'txtAboP
        '
        Me.txtAboP.Location = New System.Drawing.Point(156, 25)
        Me.txtAboP.MaxLength = 12
        Me.txtAboP.Name = "txtAboP"
        Me.txtAboP.Size = New System.Drawing.Size(63, 20)
        Me.txtAboP.TabIndex = 2
        Me.txtAboP.Text = "999,999.99"
        Me.txtAboP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAboP, "Importe del abono")
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(156, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 16)
        Me.Label7.TabIndex = 131
        Me.Label7.Text = "Abono"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label7, "Importe del abono")
        '
        'Label25
        '
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Location = New System.Drawing.Point(219, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(212, 16)
        Me.Label25.TabIndex = 129
        Me.Label25.Text = "Descripción"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label25, "Descripción del movimiento")
        '
        'txtDesP
        '
        Me.txtDesP.Location = New System.Drawing.Point(219, 25)
        Me.txtDesP.MaxLength = 150
        Me.txtDesP.Name = "txtDesP"
        Me.txtDesP.Size = New System.Drawing.Size(212, 20)
        Me.txtDesP.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtDesP, "Descripción del movimiento")
        '
        'txtCarP
        '
        Me.txtCarP.Location = New System.Drawing.Point(94, 25)
        Me.txtCarP.MaxLength = 12
        Me.txtCarP.Name = "txtCarP"
        Me.txtCarP.Size = New System.Drawing.Size(63, 20)
        Me.txtCarP.TabIndex = 1
        Me.txtCarP.Text = "999,999.99"
        Me.txtCarP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCarP, "Importe del cargo")
        '
        'Label30
        '
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label30.Location = New System.Drawing.Point(94, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(63, 16)
        Me.Label30.TabIndex = 125
        Me.Label30.Text = "Cargo"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label30, "Importe del cargo")
        '
        'btnBorrar2
        '
        Me.btnBorrar2.Image = CType(resources.GetObject("btnBorrar2.Image"), System.Drawing.Image)
        Me.btnBorrar2.Location = New System.Drawing.Point(6, 28)
        Me.btnBorrar2.Name = "btnBorrar2"
        Me.btnBorrar2.Size = New System.Drawing.Size(24, 24)
        Me.btnBorrar2.TabIndex = 132
        Me.ToolTip1.SetToolTip(Me.btnBorrar2, "Borrar el registro")
        '
        'btnGrabar2
        '
        Me.btnGrabar2.Image = CType(resources.GetObject("btnGrabar2.Image"), System.Drawing.Image)
        Me.btnGrabar2.Location = New System.Drawing.Point(487, 28)
        Me.btnGrabar2.Name = "btnGrabar2"
        Me.btnGrabar2.Size = New System.Drawing.Size(24, 24)
        Me.btnGrabar2.TabIndex = 133
        Me.ToolTip1.SetToolTip(Me.btnGrabar2, "Grabar el registro")
        '
        'lblReg2
        '
        Me.lblReg2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg2.Location = New System.Drawing.Point(6, 32)
        Me.lblReg2.Name = "lblReg2"
        Me.lblReg2.Size = New System.Drawing.Size(26, 20)
        Me.lblReg2.TabIndex = 0
        Me.lblReg2.Text = "99"
        Me.lblReg2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReg2, "Número de registros")
        '
        'lblLis
        '
        Me.lblLis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLis.Location = New System.Drawing.Point(32, 10)
        Me.lblLis.Name = "lblLis"
        Me.lblLis.Size = New System.Drawing.Size(70, 19)
        Me.lblLis.TabIndex = 107
        Me.lblLis.Text = "999,999.99"
        Me.lblLis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblLis, "Total a precio de lista")
        '
        'lblDsc
        '
        Me.lblDsc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDsc.ForeColor = System.Drawing.Color.Red
        Me.lblDsc.Location = New System.Drawing.Point(102, 10)
        Me.lblDsc.Name = "lblDsc"
        Me.lblDsc.Size = New System.Drawing.Size(65, 19)
        Me.lblDsc.TabIndex = 108
        Me.lblDsc.Text = "999,999.99"
        Me.lblDsc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDsc, "Total descuento")
        '
        'lblSub1
        '
        Me.lblSub1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSub1.Location = New System.Drawing.Point(167, 10)
        Me.lblSub1.Name = "lblSub1"
        Me.lblSub1.Size = New System.Drawing.Size(66, 19)
        Me.lblSub1.TabIndex = 109
        Me.lblSub1.Text = "999,999.99"
        Me.lblSub1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSub1, "Total con descuento")
        '
        'lblInt
        '
        Me.lblInt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInt.Location = New System.Drawing.Point(233, 10)
        Me.lblInt.Name = "lblInt"
        Me.lblInt.Size = New System.Drawing.Size(66, 19)
        Me.lblInt.TabIndex = 110
        Me.lblInt.Text = "999,999.99"
        Me.lblInt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblInt, "Total intereses")
        '
        'lblTot
        '
        Me.lblTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTot.ForeColor = System.Drawing.Color.Blue
        Me.lblTot.Location = New System.Drawing.Point(427, 10)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(64, 19)
        Me.lblTot.TabIndex = 111
        Me.lblTot.Text = "999,999.99"
        Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblTot, "Total")
        '
        'lblIva
        '
        Me.lblIva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIva.Location = New System.Drawing.Point(363, 10)
        Me.lblIva.Name = "lblIva"
        Me.lblIva.Size = New System.Drawing.Size(64, 19)
        Me.lblIva.TabIndex = 112
        Me.lblIva.Text = "999,999.99"
        Me.lblIva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblIva, "Total Iva")
        '
        'lblSub2
        '
        Me.lblSub2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSub2.Location = New System.Drawing.Point(299, 10)
        Me.lblSub2.Name = "lblSub2"
        Me.lblSub2.Size = New System.Drawing.Size(64, 19)
        Me.lblSub2.TabIndex = 113
        Me.lblSub2.Text = "999,999.99"
        Me.lblSub2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSub2, "SubTotal")
        '
        'lblCar
        '
        Me.lblCar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCar.ForeColor = System.Drawing.Color.Blue
        Me.lblCar.Location = New System.Drawing.Point(299, 33)
        Me.lblCar.Name = "lblCar"
        Me.lblCar.Size = New System.Drawing.Size(64, 19)
        Me.lblCar.TabIndex = 112
        Me.lblCar.Text = "999,999.99"
        Me.lblCar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCar, "Total Cargos")
        '
        'lblAbo
        '
        Me.lblAbo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAbo.Location = New System.Drawing.Point(363, 33)
        Me.lblAbo.Name = "lblAbo"
        Me.lblAbo.Size = New System.Drawing.Size(64, 19)
        Me.lblAbo.TabIndex = 113
        Me.lblAbo.Text = "999,999.99"
        Me.lblAbo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblAbo, "Total Abonos")
        '
        'lblSal
        '
        Me.lblSal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSal.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSal.Location = New System.Drawing.Point(427, 33)
        Me.lblSal.Name = "lblSal"
        Me.lblSal.Size = New System.Drawing.Size(64, 19)
        Me.lblSal.TabIndex = 114
        Me.lblSal.Text = "999,999.99"
        Me.lblSal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSal, "Total Saldo")
        '
        'grdIns
        '
        Me.grdIns.CaptionForeColor = System.Drawing.Color.White
        Me.grdIns.CaptionText = "INSUMOS"
        Me.grdIns.DataMember = ""
        Me.grdIns.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdIns.Location = New System.Drawing.Point(8, 69)
        Me.grdIns.Name = "grdIns"
        Me.grdIns.ReadOnly = True
        Me.grdIns.Size = New System.Drawing.Size(501, 279)
        Me.grdIns.TabIndex = 131
        Me.grdIns.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.ToolTip1.SetToolTip(Me.grdIns, "Doble clic para modificar")
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdIns
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Insumo, Me.Descripcion, Me.Cantidad, Me.Unidad, Me.Unitario, Me.Total})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tabIns"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'grdCdx
        '
        Me.grdCdx.CaptionBackColor = System.Drawing.Color.Orange
        Me.grdCdx.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx.CaptionText = "MOVIMIENTOS"
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(6, 62)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.ReadOnly = True
        Me.grdCdx.Size = New System.Drawing.Size(505, 246)
        Me.grdCdx.TabIndex = 137
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        Me.ToolTip1.SetToolTip(Me.grdCdx, "Doble clic para modificar")
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.grdCdx
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Fecha, Me.Cargo, Me.Abono, Me.Descrip})
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "tabCdx"
        Me.DataGridTableStyle2.ReadOnly = True
        '
        'dtpFecP
        '
        Me.dtpFecP.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFecP.Location = New System.Drawing.Point(6, 25)
        Me.dtpFecP.Name = "dtpFecP"
        Me.dtpFecP.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecP.TabIndex = 132
        Me.ToolTip1.SetToolTip(Me.dtpFecP, "Fecha de vencimiento")
        '
        'Label34
        '
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label34.Location = New System.Drawing.Point(6, 9)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(88, 16)
        Me.Label34.TabIndex = 133
        Me.Label34.Text = "Fecha"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label34, "Fecha de vencimiento")
        '
        'chkImpVta
        '
        Me.chkImpVta.AutoSize = True
        Me.chkImpVta.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkImpVta.Location = New System.Drawing.Point(6, 19)
        Me.chkImpVta.Name = "chkImpVta"
        Me.chkImpVta.Size = New System.Drawing.Size(54, 17)
        Me.chkImpVta.TabIndex = 135
        Me.chkImpVta.Text = "Venta"
        Me.ToolTip1.SetToolTip(Me.chkImpVta, "Imprimir Venta")
        Me.chkImpVta.UseVisualStyleBackColor = True
        '
        'chkImpEdoCta
        '
        Me.chkImpEdoCta.AutoSize = True
        Me.chkImpEdoCta.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkImpEdoCta.Location = New System.Drawing.Point(70, 19)
        Me.chkImpEdoCta.Name = "chkImpEdoCta"
        Me.chkImpEdoCta.Size = New System.Drawing.Size(64, 17)
        Me.chkImpEdoCta.TabIndex = 136
        Me.chkImpEdoCta.Text = "Edo Cta"
        Me.ToolTip1.SetToolTip(Me.chkImpEdoCta, "Imprimir Estado de Cuenta")
        Me.chkImpEdoCta.UseVisualStyleBackColor = True
        '
        'chkImpFac
        '
        Me.chkImpFac.AutoSize = True
        Me.chkImpFac.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkImpFac.Location = New System.Drawing.Point(140, 19)
        Me.chkImpFac.Name = "chkImpFac"
        Me.chkImpFac.Size = New System.Drawing.Size(82, 17)
        Me.chkImpFac.TabIndex = 137
        Me.chkImpFac.Text = "Facturación"
        Me.ToolTip1.SetToolTip(Me.chkImpFac, "Imprimir Facturación")
        Me.chkImpFac.UseVisualStyleBackColor = True
        '
        'chkImpPed
        '
        Me.chkImpPed.AutoSize = True
        Me.chkImpPed.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkImpPed.Location = New System.Drawing.Point(229, 19)
        Me.chkImpPed.Name = "chkImpPed"
        Me.chkImpPed.Size = New System.Drawing.Size(59, 17)
        Me.chkImpPed.TabIndex = 138
        Me.chkImpPed.Text = "Pedido"
        Me.ToolTip1.SetToolTip(Me.chkImpPed, "Imprimir Pedido")
        Me.chkImpPed.UseVisualStyleBackColor = True
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(8, 728)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 41
        Me.PicLogo.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblSub2)
        Me.GroupBox2.Controls.Add(Me.lblIva)
        Me.GroupBox2.Controls.Add(Me.lblTot)
        Me.GroupBox2.Controls.Add(Me.lblInt)
        Me.GroupBox2.Controls.Add(Me.lblSub1)
        Me.GroupBox2.Controls.Add(Me.lblDsc)
        Me.GroupBox2.Controls.Add(Me.lblLis)
        Me.GroupBox2.Controls.Add(Me.lblReg1)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 348)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(505, 36)
        Me.GroupBox2.TabIndex = 125
        Me.GroupBox2.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtDesIns)
        Me.GroupBox7.Controls.Add(Me.txtUni)
        Me.GroupBox7.Controls.Add(Me.Label27)
        Me.GroupBox7.Controls.Add(Me.txtCan)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.txtIns)
        Me.GroupBox7.Controls.Add(Me.txtTipIns)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.lblUni)
        Me.GroupBox7.Controls.Add(Me.Label26)
        Me.GroupBox7.Location = New System.Drawing.Point(34, 16)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(450, 48)
        Me.GroupBox7.TabIndex = 128
        Me.GroupBox7.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Controls.Add(Me.dtpFecP)
        Me.GroupBox6.Controls.Add(Me.txtAboP)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.txtDesP)
        Me.GroupBox6.Controls.Add(Me.txtCarP)
        Me.GroupBox6.Controls.Add(Me.Label30)
        Me.GroupBox6.Location = New System.Drawing.Point(36, 7)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(443, 52)
        Me.GroupBox6.TabIndex = 131
        Me.GroupBox6.TabStop = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lblSal)
        Me.GroupBox11.Controls.Add(Me.lblAbo)
        Me.GroupBox11.Controls.Add(Me.lblCar)
        Me.GroupBox11.Controls.Add(Me.lblReg2)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 279)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(505, 57)
        Me.GroupBox11.TabIndex = 136
        Me.GroupBox11.TabStop = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.grdIns)
        Me.GroupBox12.Controls.Add(Me.btnBorrar)
        Me.GroupBox12.Controls.Add(Me.GroupBox7)
        Me.GroupBox12.Controls.Add(Me.btnGrabar)
        Me.GroupBox12.Controls.Add(Me.GroupBox2)
        Me.GroupBox12.Location = New System.Drawing.Point(526, 34)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(523, 390)
        Me.GroupBox12.TabIndex = 5
        Me.GroupBox12.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.grdCdx)
        Me.GroupBox10.Controls.Add(Me.btnBorrar2)
        Me.GroupBox10.Controls.Add(Me.GroupBox6)
        Me.GroupBox10.Controls.Add(Me.GroupBox11)
        Me.GroupBox10.Controls.Add(Me.btnGrabar2)
        Me.GroupBox10.Location = New System.Drawing.Point(526, 424)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(524, 342)
        Me.GroupBox10.TabIndex = 6
        Me.GroupBox10.TabStop = False
        '
        'grdAgr
        '
        Me.grdAgr.DataMember = ""
        Me.grdAgr.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdAgr.Location = New System.Drawing.Point(119, 737)
        Me.grdAgr.Name = "grdAgr"
        Me.grdAgr.Size = New System.Drawing.Size(32, 18)
        Me.grdAgr.TabIndex = 42
        Me.grdAgr.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle3})
        Me.grdAgr.Visible = False
        '
        'DataGridTableStyle3
        '
        Me.DataGridTableStyle3.DataGrid = Me.grdAgr
        Me.DataGridTableStyle3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn1, Me.DataGridTextBoxColumn2})
        Me.DataGridTableStyle3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle3.MappingName = "tabAgr"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.chkImpVta)
        Me.GroupBox14.Controls.Add(Me.chkImpEdoCta)
        Me.GroupBox14.Controls.Add(Me.chkImpPed)
        Me.GroupBox14.Controls.Add(Me.chkImpFac)
        Me.GroupBox14.Location = New System.Drawing.Point(224, 717)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(296, 49)
        Me.GroupBox14.TabIndex = 139
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Imprimir"
        Me.GroupBox14.Visible = False
        '
        'Mail
        '
        Me.Mail.ImageIndex = 19
        Me.Mail.Name = "Mail"
        Me.Mail.ToolTipText = "Modificar pagos realizados"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Pdf
        '
        Me.Pdf.ImageIndex = 22
        Me.Pdf.Name = "Pdf"
        Me.Pdf.ToolTipText = "Modificar pagos convenidos"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Borrar
        '
        Me.Borrar.ImageIndex = 21
        Me.Borrar.Name = "Borrar"
        Me.Borrar.ToolTipText = "Modificar Insumos"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Imprimir
        '
        Me.Imprimir.ImageIndex = 17
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.ToolTipText = "Grabar e Imprimir"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Cancelar
        '
        Me.Cancelar.ImageIndex = 6
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.ToolTipText = "Cancelar"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Grabar
        '
        Me.Grabar.ImageIndex = 5
        Me.Grabar.Name = "Grabar"
        Me.Grabar.ToolTipText = "Solo grabar"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton9, Me.ToolBarButton1, Me.Grabar, Me.ToolBarButton11, Me.Cancelar, Me.ToolBarButton13, Me.Imprimir, Me.ToolBarButton2, Me.Borrar, Me.ToolBarButton3, Me.Pdf, Me.ToolBarButton4, Me.Mail})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(1054, 28)
        Me.tbaPrincipal.TabIndex = 40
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
        Me.imlToolBar.Images.SetKeyName(18, "Pos6215f.png")
        Me.imlToolBar.Images.SetKeyName(19, "MOVE.ICO")
        Me.imlToolBar.Images.SetKeyName(20, "Pos6215l.jpg")
        Me.imlToolBar.Images.SetKeyName(21, "Pos6215.png")
        Me.imlToolBar.Images.SetKeyName(22, "listview.gif")
        '
        'Fecha
        '
        Me.Fecha.Format = ""
        Me.Fecha.FormatInfo = Nothing
        Me.Fecha.HeaderText = " Fecha"
        Me.Fecha.MappingName = "aFecVen"
        Me.Fecha.NullText = ""
        Me.Fecha.ReadOnly = True
        Me.Fecha.Width = 70
        '
        'Cargo
        '
        Me.Cargo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Cargo.Format = "#,##0.00"
        Me.Cargo.FormatInfo = Nothing
        Me.Cargo.HeaderText = "Cargo ."
        Me.Cargo.MappingName = "aCar"
        Me.Cargo.NullText = ""
        Me.Cargo.ReadOnly = True
        Me.Cargo.Width = 75
        '
        'Abono
        '
        Me.Abono.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Abono.Format = "#,##0.00"
        Me.Abono.FormatInfo = Nothing
        Me.Abono.HeaderText = "Abono  ."
        Me.Abono.MappingName = "aAbo"
        Me.Abono.NullText = ""
        Me.Abono.ReadOnly = True
        Me.Abono.Width = 75
        '
        'Descrip
        '
        Me.Descrip.Format = ""
        Me.Descrip.FormatInfo = Nothing
        Me.Descrip.HeaderText = "     Descripción"
        Me.Descrip.MappingName = "aDes"
        Me.Descrip.NullText = ""
        Me.Descrip.ReadOnly = True
        Me.Descrip.Width = 229
        '
        'Insumo
        '
        Me.Insumo.Format = ""
        Me.Insumo.FormatInfo = Nothing
        Me.Insumo.HeaderText = "Insumo"
        Me.Insumo.MappingName = "aIns"
        Me.Insumo.NullText = ""
        Me.Insumo.ReadOnly = True
        Me.Insumo.Width = 55
        '
        'Descripcion
        '
        Me.Descripcion.Format = ""
        Me.Descripcion.FormatInfo = Nothing
        Me.Descripcion.HeaderText = "   Descripción"
        Me.Descripcion.MappingName = "aDes"
        Me.Descripcion.NullText = ""
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 180
        '
        'Cantidad
        '
        Me.Cantidad.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Cantidad.Format = "##0"
        Me.Cantidad.FormatInfo = Nothing
        Me.Cantidad.HeaderText = "Cant  ."
        Me.Cantidad.MappingName = "aCan"
        Me.Cantidad.NullText = ""
        Me.Cantidad.ReadOnly = True
        Me.Cantidad.Width = 40
        '
        'Unidad
        '
        Me.Unidad.Format = ""
        Me.Unidad.FormatInfo = Nothing
        Me.Unidad.HeaderText = "Unid"
        Me.Unidad.MappingName = "aUni"
        Me.Unidad.NullText = ""
        Me.Unidad.ReadOnly = True
        Me.Unidad.Width = 30
        '
        'Unitario
        '
        Me.Unitario.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Unitario.Format = "#,##0.00"
        Me.Unitario.FormatInfo = Nothing
        Me.Unitario.HeaderText = "Unitario  ."
        Me.Unitario.MappingName = "aImp"
        Me.Unitario.NullText = ""
        Me.Unitario.ReadOnly = True
        Me.Unitario.Width = 70
        '
        'Total
        '
        Me.Total.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Format = "#,##0.00"
        Me.Total.FormatInfo = Nothing
        Me.Total.HeaderText = "Total  ."
        Me.Total.MappingName = "aTot"
        Me.Total.NullText = ""
        Me.Total.ReadOnly = True
        Me.Total.Width = 70
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.MappingName = "aIns"
        Me.DataGridTextBoxColumn1.Width = 75
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.MappingName = "aCan"
        Me.DataGridTextBoxColumn2.Width = 75
        '
        'frmVen_ModVta2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1054, 774)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdAgr)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVen_ModVta2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema De Ventas - Modificar Ventas"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsConFol.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.cmsConIns.ResumeLayout(False)
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.grdAgr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
