Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing

Partial Public Class frmVen_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVen_MenuPrincipal))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuAltas = New System.Windows.Forms.MenuItem
        Me.mnuAltVta = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuAltPagConv = New System.Windows.Forms.MenuItem
        Me.mnuAltPag = New System.Windows.Forms.MenuItem
        Me.mnuAltFac = New System.Windows.Forms.MenuItem
        Me.mnuAltSer = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuCmsGen = New System.Windows.Forms.MenuItem
        Me.mnuCmsPag = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuStaFac = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuReportes = New System.Windows.Forms.MenuItem
        Me.mnuRepFol = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.mnuRepVta = New System.Windows.Forms.MenuItem
        Me.mnuRepEdoCta = New System.Windows.Forms.MenuItem
        Me.mnuRepFac = New System.Windows.Forms.MenuItem
        Me.mnuRepPag = New System.Windows.Forms.MenuItem
        Me.mnuRepEdoCtaRes = New System.Windows.Forms.MenuItem
        Me.mnuRepPed = New System.Windows.Forms.MenuItem
        Me.mnuSalVenc = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuRepCms = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuRepVtaMes = New System.Windows.Forms.MenuItem
        Me.mnuRepVtaAnu = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.mnuMantenimiento = New System.Windows.Forms.MenuItem
        Me.mnuManPar = New System.Windows.Forms.MenuItem
        Me.mnuBorFol = New System.Windows.Forms.MenuItem
        Me.mnuVta = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuConSeg = New System.Windows.Forms.MenuItem
        Me.mnuBorSeg = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.mnuAltIns = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.mnuCotizar = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.mnuAcercaDe = New System.Windows.Forms.MenuItem
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblNomMes = New System.Windows.Forms.Label
        Me.lblMsgBD = New System.Windows.Forms.Label
        Me.lblMsgBDCxc = New System.Windows.Forms.Label
        Me.lblVer = New System.Windows.Forms.Label
        Me.PicCfd = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.btbaSep1 = New System.Windows.Forms.ToolBarButton
        Me.btbaSep2 = New System.Windows.Forms.ToolBarButton
        Me.Hojas = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.Calculadora = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.TomarFotos = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.btbaAyuda = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Informacion = New System.Windows.Forms.ToolBarButton
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.sbaPrincipal = New System.Windows.Forms.StatusBar
        Me.sbpNumeroEmpresa = New System.Windows.Forms.StatusBarPanel
        Me.sbpNombreEmpresa = New System.Windows.Forms.StatusBarPanel
        Me.sbpNumeroUsuario = New System.Windows.Forms.StatusBarPanel
        Me.sbpNombreUsuario = New System.Windows.Forms.StatusBarPanel
        Me.Conexion = New System.Windows.Forms.StatusBarPanel
        Me.sbpServidorAutorizado = New System.Windows.Forms.StatusBarPanel
        Me.sbpLicenciaPc = New System.Windows.Forms.StatusBarPanel
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picNet = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PicLogoF = New System.Windows.Forms.PictureBox
        Me.PicSierra = New System.Windows.Forms.PictureBox
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PicCfd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNumeroEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNombreEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNumeroUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNombreUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpServidorAutorizado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpLicenciaPc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSierra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAltas, Me.mnuReportes, Me.mnuMantenimiento, Me.mnuAcercaDe})
        '
        'mnuAltas
        '
        Me.mnuAltas.Index = 0
        Me.mnuAltas.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAltVta, Me.MenuItem1, Me.MenuItem2, Me.mnuAltFac, Me.mnuAltSer, Me.MenuItem9, Me.MenuItem4, Me.MenuItem5, Me.mnuStaFac, Me.MenuItem8})
        Me.mnuAltas.Text = "&Altas"
        '
        'mnuAltVta
        '
        Me.mnuAltVta.Index = 0
        Me.mnuAltVta.Text = "&Registrar Ventas"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAltPagConv, Me.mnuAltPag})
        Me.MenuItem2.Text = "&Pagos"
        '
        'mnuAltPagConv
        '
        Me.mnuAltPagConv.Index = 0
        Me.mnuAltPagConv.Text = "Pagos &Convenidos"
        '
        'mnuAltPag
        '
        Me.mnuAltPag.Index = 1
        Me.mnuAltPag.Text = "Pagos &Realizados"
        '
        'mnuAltFac
        '
        Me.mnuAltFac.Index = 3
        Me.mnuAltFac.Text = "&Facturado"
        '
        'mnuAltSer
        '
        Me.mnuAltSer.Index = 4
        Me.mnuAltSer.Text = "&Pedido/Series"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 5
        Me.MenuItem9.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCmsGen, Me.mnuCmsPag})
        Me.MenuItem4.Text = "&Comisiones"
        '
        'mnuCmsGen
        '
        Me.mnuCmsGen.Index = 0
        Me.mnuCmsGen.Text = "&Generadas"
        '
        'mnuCmsPag
        '
        Me.mnuCmsPag.Index = 1
        Me.mnuCmsPag.Text = "&Pagadas"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 7
        Me.MenuItem5.Text = "-"
        '
        'mnuStaFac
        '
        Me.mnuStaFac.Index = 8
        Me.mnuStaFac.Text = "&Status Facturado/Incobrable"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 9
        Me.MenuItem8.Text = "-"
        '
        'mnuReportes
        '
        Me.mnuReportes.Index = 1
        Me.mnuReportes.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRepFol, Me.MenuItem18, Me.mnuRepVta, Me.mnuRepEdoCta, Me.mnuRepFac, Me.mnuRepPag, Me.mnuRepEdoCtaRes, Me.mnuRepPed, Me.mnuSalVenc, Me.MenuItem11, Me.mnuRepCms, Me.MenuItem10, Me.MenuItem6, Me.MenuItem14})
        Me.mnuReportes.Text = "&Reportes"
        '
        'mnuRepFol
        '
        Me.mnuRepFol.Index = 0
        Me.mnuRepFol.Text = "&Folios"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 1
        Me.MenuItem18.Text = "-"
        '
        'mnuRepVta
        '
        Me.mnuRepVta.Index = 2
        Me.mnuRepVta.Text = "&Ventas"
        '
        'mnuRepEdoCta
        '
        Me.mnuRepEdoCta.Index = 3
        Me.mnuRepEdoCta.Text = "&Estado de cuenta"
        '
        'mnuRepFac
        '
        Me.mnuRepFac.Index = 4
        Me.mnuRepFac.Text = "&Facturación"
        '
        'mnuRepPag
        '
        Me.mnuRepPag.Index = 5
        Me.mnuRepPag.Text = "&Facturado"
        '
        'mnuRepEdoCtaRes
        '
        Me.mnuRepEdoCtaRes.Index = 6
        Me.mnuRepEdoCtaRes.Text = "Edo de Cta c/Facturado"
        '
        'mnuRepPed
        '
        Me.mnuRepPed.Index = 7
        Me.mnuRepPed.Text = "&Pedido"
        '
        'mnuSalVenc
        '
        Me.mnuSalVenc.Index = 8
        Me.mnuSalVenc.Text = "&Saldos Vencidos"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 9
        Me.MenuItem11.Text = "-"
        '
        'mnuRepCms
        '
        Me.mnuRepCms.Index = 10
        Me.mnuRepCms.Text = "&Comisiones"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 11
        Me.MenuItem10.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 12
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRepVtaMes, Me.mnuRepVtaAnu})
        Me.MenuItem6.Text = "&Ventas Anuales"
        '
        'mnuRepVtaMes
        '
        Me.mnuRepVtaMes.Index = 0
        Me.mnuRepVtaMes.Text = "Por &Grupo"
        '
        'mnuRepVtaAnu
        '
        Me.mnuRepVtaAnu.Index = 1
        Me.mnuRepVtaAnu.Text = "&Total"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 13
        Me.MenuItem14.Text = "-"
        '
        'mnuMantenimiento
        '
        Me.mnuMantenimiento.Index = 2
        Me.mnuMantenimiento.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuManPar, Me.mnuBorFol, Me.mnuVta, Me.MenuItem3, Me.mnuConSeg, Me.mnuBorSeg, Me.MenuItem7, Me.MenuItem12, Me.MenuItem13})
        Me.mnuMantenimiento.Text = "&Mantenimiento"
        '
        'mnuManPar
        '
        Me.mnuManPar.Index = 0
        Me.mnuManPar.Text = "&Parámetros"
        '
        'mnuBorFol
        '
        Me.mnuBorFol.Index = 1
        Me.mnuBorFol.Text = "&Borrar Folios"
        '
        'mnuVta
        '
        Me.mnuVta.Index = 2
        Me.mnuVta.Text = "&Modificar Venta"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "-"
        '
        'mnuConSeg
        '
        Me.mnuConSeg.Index = 4
        Me.mnuConSeg.Text = "Consultar &Seguridad"
        '
        'mnuBorSeg
        '
        Me.mnuBorSeg.Index = 5
        Me.mnuBorSeg.Text = "&Borrar Seguridad"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "-"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 7
        Me.MenuItem12.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAltIns, Me.MenuItem20, Me.mnuCotizar, Me.MenuItem21})
        Me.MenuItem12.Text = "&Cotizaciones"
        '
        'mnuAltIns
        '
        Me.mnuAltIns.Index = 0
        Me.mnuAltIns.Text = "&Alta insumos"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 1
        Me.MenuItem20.Text = "-"
        '
        'mnuCotizar
        '
        Me.mnuCotizar.Index = 2
        Me.mnuCotizar.Text = "&Cotizar"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 3
        Me.MenuItem21.Text = "-"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 8
        Me.MenuItem13.Text = "-"
        '
        'mnuAcercaDe
        '
        Me.mnuAcercaDe.Index = 3
        Me.mnuAcercaDe.Text = "A&cerca De"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'lblNomMes
        '
        Me.lblNomMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomMes.ForeColor = System.Drawing.Color.Red
        Me.lblNomMes.Location = New System.Drawing.Point(336, 443)
        Me.lblNomMes.Name = "lblNomMes"
        Me.lblNomMes.Size = New System.Drawing.Size(80, 16)
        Me.lblNomMes.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.lblNomMes, "Mes de operación")
        Me.lblNomMes.Visible = False
        '
        'lblMsgBD
        '
        Me.lblMsgBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBD.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBD.Location = New System.Drawing.Point(646, 431)
        Me.lblMsgBD.Name = "lblMsgBD"
        Me.lblMsgBD.Size = New System.Drawing.Size(168, 28)
        Me.lblMsgBD.TabIndex = 117
        Me.lblMsgBD.Text = "Interfase a Contabilidad inactivada.  BDCnt_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad inactivada.")
        '
        'lblMsgBDCxc
        '
        Me.lblMsgBDCxc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBDCxc.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBDCxc.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBDCxc.Location = New System.Drawing.Point(456, 431)
        Me.lblMsgBDCxc.Name = "lblMsgBDCxc"
        Me.lblMsgBDCxc.Size = New System.Drawing.Size(184, 28)
        Me.lblMsgBDCxc.TabIndex = 123
        Me.lblMsgBDCxc.Text = "Interfase a Cuentas por Cobrar inactivada.  BDCxc_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBDCxc, "Interfase a Contabilidad inactivada.")
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.ForeColor = System.Drawing.Color.Blue
        Me.lblVer.Location = New System.Drawing.Point(38, 401)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(64, 13)
        Me.lblVer.TabIndex = 132
        Me.lblVer.Text = "1.3.8.10501"
        Me.ToolTip1.SetToolTip(Me.lblVer, "Versión")
        '
        'PicCfd
        '
        Me.PicCfd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicCfd.Image = CType(resources.GetObject("PicCfd.Image"), System.Drawing.Image)
        Me.PicCfd.Location = New System.Drawing.Point(790, 59)
        Me.PicCfd.Name = "PicCfd"
        Me.PicCfd.Size = New System.Drawing.Size(99, 82)
        Me.PicCfd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCfd.TabIndex = 129
        Me.PicCfd.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicCfd, "Comprobante Fiscal Digital")
        Me.PicCfd.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btbaSep1, Me.btbaSep2, Me.Hojas, Me.ToolBarButton6, Me.Calculadora, Me.ToolBarButton3, Me.TomarFotos, Me.ToolBarButton2, Me.btbaAyuda, Me.ToolBarButton1, Me.Informacion})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(903, 28)
        Me.tbaPrincipal.TabIndex = 22
        '
        'btbaSep1
        '
        Me.btbaSep1.Name = "btbaSep1"
        Me.btbaSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btbaSep2
        '
        Me.btbaSep2.Name = "btbaSep2"
        Me.btbaSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Hojas
        '
        Me.Hojas.ImageIndex = 6
        Me.Hojas.Name = "Hojas"
        Me.Hojas.ToolTipText = "Registrar Ventas"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Calculadora
        '
        Me.Calculadora.ImageIndex = 9
        Me.Calculadora.Name = "Calculadora"
        Me.Calculadora.ToolTipText = "Calculadora"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TomarFotos
        '
        Me.TomarFotos.ImageIndex = 11
        Me.TomarFotos.Name = "TomarFotos"
        Me.TomarFotos.ToolTipText = "Tomar fotos"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btbaAyuda
        '
        Me.btbaAyuda.ImageIndex = 4
        Me.btbaAyuda.Name = "btbaAyuda"
        Me.btbaAyuda.ToolTipText = "Manual del usuario"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Informacion
        '
        Me.Informacion.ImageIndex = 5
        Me.Informacion.Name = "Informacion"
        Me.Informacion.ToolTipText = "Infomación del sistema"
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
        '
        'sbaPrincipal
        '
        Me.sbaPrincipal.Location = New System.Drawing.Point(0, 464)
        Me.sbaPrincipal.Name = "sbaPrincipal"
        Me.sbaPrincipal.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpNumeroEmpresa, Me.sbpNombreEmpresa, Me.sbpNumeroUsuario, Me.sbpNombreUsuario, Me.Conexion, Me.sbpServidorAutorizado, Me.sbpLicenciaPc})
        Me.sbaPrincipal.ShowPanels = True
        Me.sbaPrincipal.Size = New System.Drawing.Size(903, 22)
        Me.sbaPrincipal.SizingGrip = False
        Me.sbaPrincipal.TabIndex = 23
        '
        'sbpNumeroEmpresa
        '
        Me.sbpNumeroEmpresa.Icon = CType(resources.GetObject("sbpNumeroEmpresa.Icon"), System.Drawing.Icon)
        Me.sbpNumeroEmpresa.Name = "sbpNumeroEmpresa"
        Me.sbpNumeroEmpresa.ToolTipText = "Número de licencia autorizada"
        Me.sbpNumeroEmpresa.Width = 65
        '
        'sbpNombreEmpresa
        '
        Me.sbpNombreEmpresa.Name = "sbpNombreEmpresa"
        Me.sbpNombreEmpresa.ToolTipText = "Nombre de empresa autorizada"
        Me.sbpNombreEmpresa.Width = 230
        '
        'sbpNumeroUsuario
        '
        Me.sbpNumeroUsuario.Icon = CType(resources.GetObject("sbpNumeroUsuario.Icon"), System.Drawing.Icon)
        Me.sbpNumeroUsuario.Name = "sbpNumeroUsuario"
        Me.sbpNumeroUsuario.ToolTipText = "Número de usuario"
        Me.sbpNumeroUsuario.Width = 55
        '
        'sbpNombreUsuario
        '
        Me.sbpNombreUsuario.Name = "sbpNombreUsuario"
        Me.sbpNombreUsuario.ToolTipText = "Nombre de usuario"
        Me.sbpNombreUsuario.Width = 230
        '
        'Conexion
        '
        Me.Conexion.Icon = CType(resources.GetObject("Conexion.Icon"), System.Drawing.Icon)
        Me.Conexion.Name = "Conexion"
        Me.Conexion.ToolTipText = "Conexión"
        Me.Conexion.Width = 70
        '
        'sbpServidorAutorizado
        '
        Me.sbpServidorAutorizado.Icon = CType(resources.GetObject("sbpServidorAutorizado.Icon"), System.Drawing.Icon)
        Me.sbpServidorAutorizado.Name = "sbpServidorAutorizado"
        Me.sbpServidorAutorizado.ToolTipText = "Servidor Autorizado"
        Me.sbpServidorAutorizado.Width = 200
        '
        'sbpLicenciaPc
        '
        Me.sbpLicenciaPc.Name = "sbpLicenciaPc"
        Me.sbpLicenciaPc.ToolTipText = "Licencia Pc autorizada"
        Me.sbpLicenciaPc.Width = 50
        '
        'picNet
        '
        Me.picNet.Image = CType(resources.GetObject("picNet.Image"), System.Drawing.Image)
        Me.picNet.Location = New System.Drawing.Point(833, 427)
        Me.picNet.Name = "picNet"
        Me.picNet.Size = New System.Drawing.Size(56, 32)
        Me.picNet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picNet.TabIndex = 131
        Me.picNet.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(366, 77)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(171, 48)
        Me.PictureBox2.TabIndex = 122
        Me.PictureBox2.TabStop = False
        '
        'PicLogoF
        '
        Me.PicLogoF.Image = CType(resources.GetObject("PicLogoF.Image"), System.Drawing.Image)
        Me.PicLogoF.Location = New System.Drawing.Point(128, 425)
        Me.PicLogoF.Name = "PicLogoF"
        Me.PicLogoF.Size = New System.Drawing.Size(80, 24)
        Me.PicLogoF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogoF.TabIndex = 26
        Me.PicLogoF.TabStop = False
        Me.PicLogoF.Visible = False
        '
        'PicSierra
        '
        Me.PicSierra.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicSierra.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSierra.Location = New System.Drawing.Point(145, 391)
        Me.PicSierra.Name = "PicSierra"
        Me.PicSierra.Size = New System.Drawing.Size(53, 21)
        Me.PicSierra.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSierra.TabIndex = 24
        Me.PicSierra.TabStop = False
        Me.PicSierra.Visible = False
        '
        'PicLogo
        '
        Me.PicLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(24, 391)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 88)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 25
        Me.PicLogo.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 166)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(873, 219)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 130
        Me.PictureBox1.TabStop = False
        '
        'frmVen_MenuPrincipal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(903, 486)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.picNet)
        Me.Controls.Add(Me.PicCfd)
        Me.Controls.Add(Me.lblMsgBDCxc)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.lblMsgBD)
        Me.Controls.Add(Me.lblNomMes)
        Me.Controls.Add(Me.PicLogoF)
        Me.Controls.Add(Me.PicSierra)
        Me.Controls.Add(Me.sbaPrincipal)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmVen_MenuPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas  -  Menú Principal"
        CType(Me.PicCfd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNumeroEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNombreEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNumeroUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNombreUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpServidorAutorizado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpLicenciaPc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSierra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
