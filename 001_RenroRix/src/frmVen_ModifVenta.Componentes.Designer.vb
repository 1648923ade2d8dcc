Partial Class frmVen_ModifVenta
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVen_ModifVenta))
        Me.btbaSep1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.Cancelar = New System.Windows.Forms.ToolBarButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblNomAutCom = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDes = New ControlTextBoxString.clase_TextBoxString
        Me.Label9 = New System.Windows.Forms.Label
        Me.dtpFec = New System.Windows.Forms.DateTimePicker
        Me.lblCms = New System.Windows.Forms.Label
        Me.txtPcms = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblNomAse = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtAse = New System.Windows.Forms.TextBox
        Me.cmsAse = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.lblNomAut = New System.Windows.Forms.Label
        Me.txtAut = New System.Windows.Forms.TextBox
        Me.cmsCli = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblCli = New System.Windows.Forms.Label
        Me.lblNomCom = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblNomCli = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtFol = New System.Windows.Forms.TextBox
        Me.cmsConFol = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnConFol = New System.Windows.Forms.ToolStripMenuItem
        Me.Label3 = New System.Windows.Forms.Label
        Me.Grabar = New System.Windows.Forms.ToolBarButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPiva = New System.Windows.Forms.TextBox
        Me.chkIva = New System.Windows.Forms.CheckBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblTotPes = New System.Windows.Forms.Label
        Me.txtTca = New System.Windows.Forms.TextBox
        Me.lblAnt = New System.Windows.Forms.Label
        Me.lblPagMes = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblGndTot = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblTotTot = New System.Windows.Forms.Label
        Me.lblSubTot = New System.Windows.Forms.Label
        Me.txtIva = New System.Windows.Forms.Label
        Me.txtTot = New System.Windows.Forms.Label
        Me.txtPdsc = New System.Windows.Forms.TextBox
        Me.txtDsc = New System.Windows.Forms.TextBox
        Me.txtVta = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPInt = New System.Windows.Forms.TextBox
        Me.txtMes = New System.Windows.Forms.TextBox
        Me.txtPant = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtInt = New System.Windows.Forms.TextBox
        Me.txtAnt = New System.Windows.Forms.TextBox
        Me.txtImpMes = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.dtpFecPri = New System.Windows.Forms.DateTimePicker
        Me.dtpFecAnt = New System.Windows.Forms.DateTimePicker
        Me.Label32 = New System.Windows.Forms.Label
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.Borrar = New System.Windows.Forms.ToolBarButton
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ModIns = New System.Windows.Forms.ToolBarButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtLicAct = New System.Windows.Forms.TextBox
        Me.txtLicNva = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnAct = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.cmsAse.SuspendLayout()
        Me.cmsCli.SuspendLayout()
        Me.cmsConFol.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btbaSep1
        '
        Me.btbaSep1.Name = "btbaSep1"
        Me.btbaSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Cancelar
        '
        Me.Cancelar.ImageIndex = 3
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.ToolTipText = "Cancelar"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblNomAutCom)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtDes)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.dtpFec)
        Me.GroupBox1.Controls.Add(Me.lblCms)
        Me.GroupBox1.Controls.Add(Me.txtPcms)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblNomAse)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtAse)
        Me.GroupBox1.Controls.Add(Me.lblNomAut)
        Me.GroupBox1.Controls.Add(Me.txtAut)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblCli)
        Me.GroupBox1.Controls.Add(Me.lblNomCom)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblNomCli)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtFol)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(494, 200)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblNomAutCom
        '
        Me.lblNomAutCom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomAutCom.Location = New System.Drawing.Point(79, 105)
        Me.lblNomAutCom.Name = "lblNomAutCom"
        Me.lblNomAutCom.Size = New System.Drawing.Size(400, 20)
        Me.lblNomAutCom.TabIndex = 118
        Me.lblNomAutCom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomAutCom, "Nombre comercial del cliente autorizado")
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(15, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 20)
        Me.Label7.TabIndex = 117
        Me.Label7.Text = "Comercial"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(15, 170)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 20)
        Me.Label10.TabIndex = 116
        Me.Label10.Text = "Desc Vta"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDes
        '
        Me.txtDes.Location = New System.Drawing.Point(79, 169)
        Me.txtDes.MaxLength = 200
        Me.txtDes.Multiline = True
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(400, 21)
        Me.txtDes.TabIndex = 115
        Me.ToolTip1.SetToolTip(Me.txtDes, "Descripción de la venta")
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(180, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 20)
        Me.Label9.TabIndex = 114
        Me.Label9.Text = "Fecha"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpFec
        '
        Me.dtpFec.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFec.Location = New System.Drawing.Point(244, 16)
        Me.dtpFec.Name = "dtpFec"
        Me.dtpFec.Size = New System.Drawing.Size(88, 20)
        Me.dtpFec.TabIndex = 113
        Me.ToolTip1.SetToolTip(Me.dtpFec, "Fecha de venta")
        Me.dtpFec.Value = New Date(2008, 4, 5, 20, 9, 52, 546)
        '
        'lblCms
        '
        Me.lblCms.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCms.Location = New System.Drawing.Point(111, 150)
        Me.lblCms.Name = "lblCms"
        Me.lblCms.Size = New System.Drawing.Size(70, 20)
        Me.lblCms.TabIndex = 112
        Me.lblCms.Text = "999,999.99"
        Me.lblCms.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCms, "Comisión")
        '
        'txtPcms
        '
        Me.txtPcms.Location = New System.Drawing.Point(79, 150)
        Me.txtPcms.MaxLength = 7
        Me.txtPcms.Name = "txtPcms"
        Me.txtPcms.Size = New System.Drawing.Size(35, 20)
        Me.txtPcms.TabIndex = 111
        Me.txtPcms.Text = "50.00"
        Me.ToolTip1.SetToolTip(Me.txtPcms, "Porcentaje de comisión")
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(15, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "Comisión"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNomAse
        '
        Me.lblNomAse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomAse.Location = New System.Drawing.Point(119, 131)
        Me.lblNomAse.Name = "lblNomAse"
        Me.lblNomAse.Size = New System.Drawing.Size(361, 20)
        Me.lblNomAse.TabIndex = 76
        Me.lblNomAse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomAse, "Nombre del agente")
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(15, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 20)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "Agente"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAse
        '
        Me.txtAse.ContextMenuStrip = Me.cmsAse
        Me.txtAse.Location = New System.Drawing.Point(79, 131)
        Me.txtAse.MaxLength = 4
        Me.txtAse.Name = "txtAse"
        Me.txtAse.Size = New System.Drawing.Size(40, 20)
        Me.txtAse.TabIndex = 74
        Me.ToolTip1.SetToolTip(Me.txtAse, "Clic derecho para consultar agentes")
        '
        'cmsAse
        '
        Me.cmsAse.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2})
        Me.cmsAse.Name = "cmsConFol"
        Me.cmsAse.Size = New System.Drawing.Size(172, 26)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(171, 22)
        Me.ToolStripMenuItem2.Text = "&Consultar Agentes"
        '
        'lblNomAut
        '
        Me.lblNomAut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomAut.Location = New System.Drawing.Point(119, 85)
        Me.lblNomAut.Name = "lblNomAut"
        Me.lblNomAut.Size = New System.Drawing.Size(361, 20)
        Me.lblNomAut.TabIndex = 73
        Me.lblNomAut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomAut, "Nombre fiscal del cliente autorizado")
        '
        'txtAut
        '
        Me.txtAut.ContextMenuStrip = Me.cmsCli
        Me.txtAut.Location = New System.Drawing.Point(79, 85)
        Me.txtAut.MaxLength = 5
        Me.txtAut.Name = "txtAut"
        Me.txtAut.Size = New System.Drawing.Size(40, 20)
        Me.txtAut.TabIndex = 72
        Me.txtAut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAut, "Cliente autorizado.  Clic derecho para consultar clientes")
        '
        'cmsCli
        '
        Me.cmsCli.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.cmsCli.Name = "cmsConFol"
        Me.cmsCli.Size = New System.Drawing.Size(171, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem1.Text = "&Consultar Clientes"
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(15, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 20)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "Autorizado"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCli
        '
        Me.lblCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCli.Location = New System.Drawing.Point(79, 45)
        Me.lblCli.Name = "lblCli"
        Me.lblCli.Size = New System.Drawing.Size(39, 20)
        Me.lblCli.TabIndex = 70
        Me.lblCli.Text = "99999"
        Me.lblCli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCli, "Cliente qeu compró")
        '
        'lblNomCom
        '
        Me.lblNomCom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomCom.Location = New System.Drawing.Point(79, 65)
        Me.lblNomCom.Name = "lblNomCom"
        Me.lblNomCom.Size = New System.Drawing.Size(400, 20)
        Me.lblNomCom.TabIndex = 69
        Me.lblNomCom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomCom, "Nombre comercial del cliente que compró")
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(15, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 20)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "Comercial"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNomCli
        '
        Me.lblNomCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomCli.Location = New System.Drawing.Point(118, 45)
        Me.lblNomCli.Name = "lblNomCli"
        Me.lblNomCli.Size = New System.Drawing.Size(361, 20)
        Me.lblNomCli.TabIndex = 66
        Me.lblNomCli.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomCli, "Nombre fiscal del cliente que compró")
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(15, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 20)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Cliente"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFol
        '
        Me.txtFol.ContextMenuStrip = Me.cmsConFol
        Me.txtFol.Location = New System.Drawing.Point(79, 16)
        Me.txtFol.MaxLength = 8
        Me.txtFol.Name = "txtFol"
        Me.txtFol.Size = New System.Drawing.Size(56, 20)
        Me.txtFol.TabIndex = 4
        Me.txtFol.Text = "99999999"
        Me.ToolTip1.SetToolTip(Me.txtFol, "Clic derecho para consultar folios")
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
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(15, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Folio"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Grabar
        '
        Me.Grabar.ImageIndex = 2
        Me.Grabar.Name = "Grabar"
        Me.Grabar.ToolTipText = "Grabar"
        '
        'txtPiva
        '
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
        Me.ToolTip1.SetToolTip(Me.lblAnt, "Importe del anticipo con iva")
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
        'txtIva
        '
        Me.txtIva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtIva.Location = New System.Drawing.Point(411, 80)
        Me.txtIva.Name = "txtIva"
        Me.txtIva.Size = New System.Drawing.Size(70, 20)
        Me.txtIva.TabIndex = 108
        Me.txtIva.Text = "999,999.99"
        Me.txtIva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.txtIva, "Total de iva")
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
        Me.txtPdsc.ForeColor = System.Drawing.Color.Red
        Me.txtPdsc.Location = New System.Drawing.Point(131, 39)
        Me.txtPdsc.MaxLength = 7
        Me.txtPdsc.Name = "txtPdsc"
        Me.txtPdsc.Size = New System.Drawing.Size(35, 20)
        Me.txtPdsc.TabIndex = 1
        Me.txtPdsc.Text = "50.00"
        Me.ToolTip1.SetToolTip(Me.txtPdsc, "Porcentaje de descuento")
        '
        'txtDsc
        '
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
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(41, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 20)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "SubTotal"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label1, "Importe de la venta a Precio de Lista")
        '
        'txtPInt
        '
        Me.txtPInt.Location = New System.Drawing.Point(131, 100)
        Me.txtPInt.MaxLength = 7
        Me.txtPInt.Name = "txtPInt"
        Me.txtPInt.Size = New System.Drawing.Size(35, 20)
        Me.txtPInt.TabIndex = 6
        Me.txtPInt.Text = "18.00"
        Me.ToolTip1.SetToolTip(Me.txtPInt, "Porcentaje de interes")
        '
        'txtMes
        '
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
        'txtInt
        '
        Me.txtInt.Location = New System.Drawing.Point(411, 39)
        Me.txtInt.MaxLength = 10
        Me.txtInt.Name = "txtInt"
        Me.txtInt.Size = New System.Drawing.Size(70, 20)
        Me.txtInt.TabIndex = 38
        Me.txtInt.Text = "999,999.99"
        Me.txtInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtInt, "Intereses")
        '
        'txtAnt
        '
        Me.txtAnt.Location = New System.Drawing.Point(166, 80)
        Me.txtAnt.MaxLength = 10
        Me.txtAnt.Name = "txtAnt"
        Me.txtAnt.Size = New System.Drawing.Size(70, 20)
        Me.txtAnt.TabIndex = 130
        Me.txtAnt.Text = "999,999.99"
        Me.txtAnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAnt, "Anticipo")
        '
        'txtImpMes
        '
        Me.txtImpMes.Location = New System.Drawing.Point(166, 100)
        Me.txtImpMes.MaxLength = 10
        Me.txtImpMes.Name = "txtImpMes"
        Me.txtImpMes.Size = New System.Drawing.Size(70, 20)
        Me.txtImpMes.TabIndex = 131
        Me.txtImpMes.Text = "999,999.99"
        Me.txtImpMes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtImpMes, "Mensualidad")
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
        Me.dtpFecPri.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecPri.Location = New System.Drawing.Point(94, 25)
        Me.dtpFecPri.Name = "dtpFecPri"
        Me.dtpFecPri.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecPri.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dtpFecPri, "Fecha de 1er mensualidad")
        '
        'dtpFecAnt
        '
        Me.dtpFecAnt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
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
        'ToolBarButton8
        '
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        Me.imlToolBar.Images.SetKeyName(8, "j0315542.jpg")
        Me.imlToolBar.Images.SetKeyName(9, "TABLE.ICO")
        '
        'Borrar
        '
        Me.Borrar.ImageIndex = 8
        Me.Borrar.Name = "Borrar"
        Me.Borrar.ToolTipText = "Modificar pagos convenidos"
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(8, 390)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 35
        Me.PicLogo.TabStop = False
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btbaSep1, Me.ToolBarButton7, Me.Grabar, Me.ToolBarButton8, Me.Cancelar, Me.ToolBarButton9, Me.Borrar, Me.ToolBarButton1, Me.ModIns})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(510, 28)
        Me.tbaPrincipal.TabIndex = 36
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ModIns
        '
        Me.ModIns.ImageIndex = 9
        Me.ModIns.Name = "ModIns"
        Me.ModIns.ToolTipText = "Modificar insumos"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtImpMes)
        Me.GroupBox5.Controls.Add(Me.txtAnt)
        Me.GroupBox5.Controls.Add(Me.txtInt)
        Me.GroupBox5.Controls.Add(Me.txtPiva)
        Me.GroupBox5.Controls.Add(Me.chkIva)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.lblTotPes)
        Me.GroupBox5.Controls.Add(Me.txtTca)
        Me.GroupBox5.Controls.Add(Me.lblAnt)
        Me.GroupBox5.Controls.Add(Me.lblPagMes)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.lblGndTot)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.lblTotTot)
        Me.GroupBox5.Controls.Add(Me.lblSubTot)
        Me.GroupBox5.Controls.Add(Me.txtIva)
        Me.GroupBox5.Controls.Add(Me.txtTot)
        Me.GroupBox5.Controls.Add(Me.txtPdsc)
        Me.GroupBox5.Controls.Add(Me.PictureBox2)
        Me.GroupBox5.Controls.Add(Me.txtDsc)
        Me.GroupBox5.Controls.Add(Me.txtVta)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.txtPInt)
        Me.GroupBox5.Controls.Add(Me.txtMes)
        Me.GroupBox5.Controls.Add(Me.txtPant)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 238)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(496, 130)
        Me.GroupBox5.TabIndex = 37
        Me.GroupBox5.TabStop = False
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
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label33)
        Me.GroupBox13.Controls.Add(Me.dtpFecPri)
        Me.GroupBox13.Controls.Add(Me.dtpFecAnt)
        Me.GroupBox13.Controls.Add(Me.Label32)
        Me.GroupBox13.Location = New System.Drawing.Point(310, 374)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(192, 48)
        Me.GroupBox13.TabIndex = 38
        Me.GroupBox13.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnAct)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtLicNva)
        Me.GroupBox2.Controls.Add(Me.txtLicAct)
        Me.GroupBox2.Location = New System.Drawing.Point(115, 373)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(184, 49)
        Me.GroupBox2.TabIndex = 39
        Me.GroupBox2.TabStop = False
        '
        'txtLicAct
        '
        Me.txtLicAct.ContextMenuStrip = Me.cmsCli
        Me.txtLicAct.Location = New System.Drawing.Point(6, 26)
        Me.txtLicAct.MaxLength = 5
        Me.txtLicAct.Name = "txtLicAct"
        Me.txtLicAct.Size = New System.Drawing.Size(40, 20)
        Me.txtLicAct.TabIndex = 73
        Me.txtLicAct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtLicAct, "Cliente autorizado.  Clic derecho para consultar clientes")
        '
        'txtLicNva
        '
        Me.txtLicNva.ContextMenuStrip = Me.cmsCli
        Me.txtLicNva.Location = New System.Drawing.Point(46, 26)
        Me.txtLicNva.MaxLength = 5
        Me.txtLicNva.Name = "txtLicNva"
        Me.txtLicNva.Size = New System.Drawing.Size(40, 20)
        Me.txtLicNva.TabIndex = 74
        Me.txtLicNva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtLicNva, "Cliente autorizado.  Clic derecho para consultar clientes")
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 90
        Me.Label12.Text = "Actual"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label12, "Forma de pago")
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(46, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 16)
        Me.Label15.TabIndex = 91
        Me.Label15.Text = "Nueva"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label15, "Forma de pago")
        '
        'btnAct
        '
        Me.btnAct.Location = New System.Drawing.Point(101, 13)
        Me.btnAct.Name = "btnAct"
        Me.btnAct.Size = New System.Drawing.Size(63, 29)
        Me.btnAct.TabIndex = 92
        Me.btnAct.Text = "Actualizar"
        Me.ToolTip1.SetToolTip(Me.btnAct, "Ceder derechos de licencia actual a licencia nueva en todos los folios")
        Me.btnAct.UseVisualStyleBackColor = True
        '
        'frmVen_ModifVenta
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(510, 443)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVen_ModifVenta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas  -  Modificar Folio de Venta"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cmsAse.ResumeLayout(False)
        Me.cmsCli.ResumeLayout(False)
        Me.cmsConFol.ResumeLayout(False)
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
