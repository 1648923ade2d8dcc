Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Requerido por el Diseñador de Windows Forms
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblGpo = New System.Windows.Forms.Label
        Me.lblIns = New System.Windows.Forms.Label
        Me.txtDesGpo = New System.Windows.Forms.TextBox
        Me.txtGpo = New System.Windows.Forms.TextBox
        Me.lblCdx = New System.Windows.Forms.Label
        Me.txtOrd = New System.Windows.Forms.TextBox
        Me.txtTot = New System.Windows.Forms.TextBox
        Me.txtDsc = New System.Windows.Forms.TextBox
        Me.txtPre = New System.Windows.Forms.TextBox
        Me.txtCant = New System.Windows.Forms.TextBox
        Me.txtIns = New System.Windows.Forms.TextBox
        Me.chkNoAgr = New System.Windows.Forms.CheckBox
        Me.chkNoBorrar = New System.Windows.Forms.CheckBox
        Me.lblDias = New System.Windows.Forms.Label
        Me.lblDsc = New System.Windows.Forms.Label
        Me.lblFolio = New System.Windows.Forms.Label
        Me.txtCotPor = New ControlTextBoxString.clase_TextBoxString
        Me.grdGpo = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle
        Me.Clave = New DataGridTextBoxColumnNoActiveCell
        Me.Descripc = New DataGridTextBoxColumnNoActiveCell
        Me.grdIns = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Insumo = New DataGridTextBoxColumnNoActiveCell
        Me.Descrip = New DataGridTextBoxColumnNoActiveCell
        Me.Precio = New DataGridTextBoxColumnNoActiveCell
        Me.Grupo = New DataGridTextBoxColumnNoActiveCell
        Me.Hwd = New DataGridTextBoxColumnNoActiveCell
        Me.cmbIva = New System.Windows.Forms.ComboBox
        Me.grdCdx = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle3 = New System.Windows.Forms.DataGridTableStyle
        Me.Ins2 = New DataGridTextBoxColumnNoActiveCell
        Me.Desc2 = New DataGridTextBoxColumnNoActiveCell
        Me.Cant2 = New DataGridTextBoxColumnNoActiveCell
        Me.PrecLis = New DataGridTextBoxColumnNoActiveCell
        Me.PorDsc = New DataGridTextBoxColumnNoActiveCell
        Me.Total2 = New DataGridTextBoxColumnNoActiveCell
        Me.PorIva = New DataGridTextBoxColumnNoActiveCell
        Me.Grupo2 = New DataGridTextBoxColumnNoActiveCell
        Me.Orden = New DataGridTextBoxColumnNoActiveCell
        Me.lblTot = New System.Windows.Forms.Label
        Me.lblPorDsc = New System.Windows.Forms.Label
        Me.lblIva2 = New System.Windows.Forms.Label
        Me.lblIva1 = New System.Windows.Forms.Label
        Me.lblSubTot = New System.Windows.Forms.Label
        Me.txtPro = New System.Windows.Forms.TextBox
        Me.txtObs = New System.Windows.Forms.TextBox
        Me.txtDscGrl = New System.Windows.Forms.TextBox
        Me.cmbZona = New System.Windows.Forms.ComboBox
        Me.lblHwd = New System.Windows.Forms.Label
        Me.dtpFecHoy = New System.Windows.Forms.DateTimePicker
        Me.txtForPag = New ControlTextBoxString.clase_TextBoxString
        Me.dtpFecCad = New System.Windows.Forms.DateTimePicker
        Me.txtCorEle = New ControlTextBoxString.clase_TextBoxString
        Me.txtTel = New ControlTextBoxString.clase_TextBoxString
        Me.txtCont = New ControlTextBoxString.clase_TextBoxString
        Me.txtCli = New ControlTextBoxString.clase_TextBoxString
        Me.txtRef = New ControlTextBoxString.clase_TextBoxString
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtDes = New ControlTextBoxString.clase_TextBoxString
        Me.lblVer = New System.Windows.Forms.Label
        Me.btnBorrar = New System.Windows.Forms.Button
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.cmbSel = New System.Windows.Forms.ComboBox
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Grabar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.Cancelar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.grdCnf = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle4 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn1 = New DataGridTextBoxColumnNoActiveCell
        Me.DataGridTextBoxColumn2 = New DataGridTextBoxColumnNoActiveCell
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.btnDsc = New System.Windows.Forms.Button
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGpo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCnf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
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
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'lblGpo
        '
        Me.lblGpo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGpo.Location = New System.Drawing.Point(963, 624)
        Me.lblGpo.Name = "lblGpo"
        Me.lblGpo.Size = New System.Drawing.Size(40, 16)
        Me.lblGpo.TabIndex = 103
        Me.lblGpo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblGpo, "Total grupos")
        '
        'lblIns
        '
        Me.lblIns.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIns.Location = New System.Drawing.Point(637, 622)
        Me.lblIns.Name = "lblIns"
        Me.lblIns.Size = New System.Drawing.Size(40, 16)
        Me.lblIns.TabIndex = 101
        Me.lblIns.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblIns, "Total insumos del catálogo")
        '
        'txtDesGpo
        '
        Me.txtDesGpo.Location = New System.Drawing.Point(78, 10)
        Me.txtDesGpo.MaxLength = 40
        Me.txtDesGpo.Name = "txtDesGpo"
        Me.txtDesGpo.Size = New System.Drawing.Size(216, 20)
        Me.txtDesGpo.TabIndex = 84
        Me.ToolTip1.SetToolTip(Me.txtDesGpo, "Descripción del grupo")
        '
        'txtGpo
        '
        Me.txtGpo.Location = New System.Drawing.Point(40, 10)
        Me.txtGpo.MaxLength = 3
        Me.txtGpo.Name = "txtGpo"
        Me.txtGpo.Size = New System.Drawing.Size(38, 20)
        Me.txtGpo.TabIndex = 83
        Me.txtGpo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtGpo, "Grupo")
        '
        'lblCdx
        '
        Me.lblCdx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCdx.Location = New System.Drawing.Point(6, 254)
        Me.lblCdx.Name = "lblCdx"
        Me.lblCdx.Size = New System.Drawing.Size(40, 16)
        Me.lblCdx.TabIndex = 100
        Me.lblCdx.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblCdx, "Total insumos cotizados")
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
        'txtIns
        '
        Me.txtIns.Location = New System.Drawing.Point(6, 30)
        Me.txtIns.MaxLength = 6
        Me.txtIns.Name = "txtIns"
        Me.txtIns.Size = New System.Drawing.Size(52, 20)
        Me.txtIns.TabIndex = 0
        Me.txtIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtIns, "Número de insumo")
        '
        'chkNoAgr
        '
        Me.chkNoAgr.AutoSize = True
        Me.chkNoAgr.ForeColor = System.Drawing.Color.Red
        Me.chkNoAgr.Location = New System.Drawing.Point(434, 16)
        Me.chkNoAgr.Name = "chkNoAgr"
        Me.chkNoAgr.Size = New System.Drawing.Size(38, 17)
        Me.chkNoAgr.TabIndex = 88
        Me.chkNoAgr.Text = "na"
        Me.ToolTip1.SetToolTip(Me.chkNoAgr, "No agrupar cotización al imprimir")
        Me.chkNoAgr.UseVisualStyleBackColor = True
        '
        'chkNoBorrar
        '
        Me.chkNoBorrar.AutoSize = True
        Me.chkNoBorrar.ForeColor = System.Drawing.Color.Red
        Me.chkNoBorrar.Location = New System.Drawing.Point(390, 16)
        Me.chkNoBorrar.Name = "chkNoBorrar"
        Me.chkNoBorrar.Size = New System.Drawing.Size(38, 17)
        Me.chkNoBorrar.TabIndex = 87
        Me.chkNoBorrar.Text = "nb"
        Me.ToolTip1.SetToolTip(Me.chkNoBorrar, "No borrar datos del cliente")
        Me.chkNoBorrar.UseVisualStyleBackColor = True
        '
        'lblDias
        '
        Me.lblDias.AutoSize = True
        Me.lblDias.ForeColor = System.Drawing.Color.Red
        Me.lblDias.Location = New System.Drawing.Point(654, 37)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(19, 13)
        Me.lblDias.TabIndex = 85
        Me.lblDias.Text = "15"
        Me.ToolTip1.SetToolTip(Me.lblDias, "Días de caducidad")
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
        Me.ToolTip1.SetToolTip(Me.lblDsc, "Descuento aplicado")
        '
        'lblFolio
        '
        Me.lblFolio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolio.ForeColor = System.Drawing.Color.Red
        Me.lblFolio.Location = New System.Drawing.Point(929, 27)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(69, 27)
        Me.lblFolio.TabIndex = 80
        Me.lblFolio.Text = "00001"
        Me.lblFolio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblFolio, "Consultar folios")
        '
        'txtCotPor
        '
        Me.txtCotPor.Location = New System.Drawing.Point(474, 73)
        Me.txtCotPor.MaxLength = 80
        Me.txtCotPor.Name = "txtCotPor"
        Me.txtCotPor.Size = New System.Drawing.Size(206, 20)
        Me.txtCotPor.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtCotPor, "Agente que cotiza")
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
        Me.grdGpo.Size = New System.Drawing.Size(311, 105)
        Me.grdGpo.TabIndex = 0
        Me.grdGpo.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        Me.ToolTip1.SetToolTip(Me.grdGpo, "Clic para seleccionar grupo.  Doble clic pra amodificar.")
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.grdGpo
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Clave, Me.Descripc})
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "tabGpo"
        Me.DataGridTableStyle2.ReadOnly = True
        '
        'Clave
        '
        Me.Clave.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Clave.Format = ""
        Me.Clave.FormatInfo = Nothing
        Me.Clave.HeaderText = "Gpo"
        Me.Clave.MappingName = "aCve"
        Me.Clave.NullText = ""
        Me.Clave.ReadOnly = True
        Me.Clave.Width = 40
        '
        'Descripc
        '
        Me.Descripc.Format = ""
        Me.Descripc.FormatInfo = Nothing
        Me.Descripc.HeaderText = "Descripción"
        Me.Descripc.MappingName = "aDes"
        Me.Descripc.NullText = ""
        Me.Descripc.ReadOnly = True
        Me.Descripc.Width = 214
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
        Me.grdIns.Size = New System.Drawing.Size(313, 240)
        Me.grdIns.TabIndex = 0
        Me.grdIns.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.ToolTip1.SetToolTip(Me.grdIns, "Doble clic para insertar insumo.")
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdIns
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Insumo, Me.Descrip, Me.Precio, Me.Grupo, Me.Hwd})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tabIns"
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
        Me.Insumo.Width = 55
        '
        'Descrip
        '
        Me.Descrip.Format = ""
        Me.Descrip.FormatInfo = Nothing
        Me.Descrip.HeaderText = "Descripción"
        Me.Descrip.MappingName = "aDes"
        Me.Descrip.NullText = ""
        Me.Descrip.ReadOnly = True
        Me.Descrip.Width = 200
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
        Me.Precio.Width = 70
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
        'cmbIva
        '
        Me.cmbIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIva.FormattingEnabled = True
        Me.cmbIva.Location = New System.Drawing.Point(552, 30)
        Me.cmbIva.Name = "cmbIva"
        Me.cmbIva.Size = New System.Drawing.Size(53, 21)
        Me.cmbIva.TabIndex = 80
        Me.ToolTip1.SetToolTip(Me.cmbIva, "Porcentaje de iva")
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
        Me.grdCdx.Size = New System.Drawing.Size(669, 382)
        Me.grdCdx.TabIndex = 0
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle3})
        Me.ToolTip1.SetToolTip(Me.grdCdx, "Doble clic para borrar")
        '
        'DataGridTableStyle3
        '
        Me.DataGridTableStyle3.AllowSorting = False
        Me.DataGridTableStyle3.DataGrid = Me.grdCdx
        Me.DataGridTableStyle3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Ins2, Me.Desc2, Me.Cant2, Me.PrecLis, Me.PorDsc, Me.Total2, Me.PorIva, Me.Grupo2, Me.Orden})
        Me.DataGridTableStyle3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle3.MappingName = "tabCdx"
        Me.DataGridTableStyle3.ReadOnly = True
        '
        'Ins2
        '
        Me.Ins2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Ins2.Format = ""
        Me.Ins2.FormatInfo = Nothing
        Me.Ins2.HeaderText = "Insumo"
        Me.Ins2.MappingName = "aIns"
        Me.Ins2.NullText = ""
        Me.Ins2.ReadOnly = True
        Me.Ins2.Width = 60
        '
        'Desc2
        '
        Me.Desc2.Format = ""
        Me.Desc2.FormatInfo = Nothing
        Me.Desc2.HeaderText = "       Descripción"
        Me.Desc2.MappingName = "aDes"
        Me.Desc2.NullText = ""
        Me.Desc2.ReadOnly = True
        Me.Desc2.Width = 203
        '
        'Cant2
        '
        Me.Cant2.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Cant2.Format = "#0"
        Me.Cant2.FormatInfo = Nothing
        Me.Cant2.HeaderText = "Can  ."
        Me.Cant2.MappingName = "aCan"
        Me.Cant2.NullText = ""
        Me.Cant2.ReadOnly = True
        Me.Cant2.Width = 40
        '
        'PrecLis
        '
        Me.PrecLis.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.PrecLis.Format = "#,##0.00"
        Me.PrecLis.FormatInfo = Nothing
        Me.PrecLis.HeaderText = "Precio  ."
        Me.PrecLis.MappingName = "aPreLis"
        Me.PrecLis.NullText = ""
        Me.PrecLis.ReadOnly = True
        Me.PrecLis.Width = 70
        '
        'PorDsc
        '
        Me.PorDsc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.PorDsc.Format = "##0.00"
        Me.PorDsc.FormatInfo = Nothing
        Me.PorDsc.HeaderText = "Dsc%  ."
        Me.PorDsc.MappingName = "aPorDsc"
        Me.PorDsc.NullText = ""
        Me.PorDsc.ReadOnly = True
        Me.PorDsc.Width = 50
        '
        'Total2
        '
        Me.Total2.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total2.Format = "#,##0.00"
        Me.Total2.FormatInfo = Nothing
        Me.Total2.HeaderText = "Total  ."
        Me.Total2.MappingName = "aTotal"
        Me.Total2.NullText = ""
        Me.Total2.ReadOnly = True
        Me.Total2.Width = 70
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
        'Grupo2
        '
        Me.Grupo2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Grupo2.Format = ""
        Me.Grupo2.FormatInfo = Nothing
        Me.Grupo2.HeaderText = "Gpo"
        Me.Grupo2.MappingName = "aGpo"
        Me.Grupo2.NullText = ""
        Me.Grupo2.ReadOnly = True
        Me.Grupo2.Width = 35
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
        Me.ToolTip1.SetToolTip(Me.lblIva2, "Iva al 16%")
        '
        'lblIva1
        '
        Me.lblIva1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIva1.Location = New System.Drawing.Point(75, 30)
        Me.lblIva1.Name = "lblIva1"
        Me.lblIva1.Size = New System.Drawing.Size(69, 20)
        Me.lblIva1.TabIndex = 73
        Me.lblIva1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblIva1, "Iva al 8%")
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
        'txtPro
        '
        Me.txtPro.Location = New System.Drawing.Point(975, 643)
        Me.txtPro.MaxLength = 3
        Me.txtPro.Name = "txtPro"
        Me.txtPro.Size = New System.Drawing.Size(27, 20)
        Me.txtPro.TabIndex = 89
        Me.txtPro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtPro, "Prototipo")
        Me.txtPro.Visible = False
        '
        'txtObs
        '
        Me.txtObs.Location = New System.Drawing.Point(86, 8)
        Me.txtObs.MaxLength = 250
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(580, 20)
        Me.txtObs.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtObs, "Observaciones en la cotización")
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
        'lblHwd
        '
        Me.lblHwd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHwd.Location = New System.Drawing.Point(646, 30)
        Me.lblHwd.Name = "lblHwd"
        Me.lblHwd.Size = New System.Drawing.Size(32, 19)
        Me.lblHwd.TabIndex = 84
        Me.lblHwd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblHwd, "1=Es hardware.")
        '
        'dtpFecHoy
        '
        Me.dtpFecHoy.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecHoy.Location = New System.Drawing.Point(474, 33)
        Me.dtpFecHoy.Name = "dtpFecHoy"
        Me.dtpFecHoy.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecHoy.TabIndex = 81
        Me.ToolTip1.SetToolTip(Me.dtpFecHoy, "Fecha de hoy")
        '
        'txtForPag
        '
        Me.txtForPag.Location = New System.Drawing.Point(474, 53)
        Me.txtForPag.MaxLength = 80
        Me.txtForPag.Name = "txtForPag"
        Me.txtForPag.Size = New System.Drawing.Size(206, 20)
        Me.txtForPag.TabIndex = 5
        Me.txtForPag.Text = "50% de anticipo / 50% a la instalación"
        Me.ToolTip1.SetToolTip(Me.txtForPag, "Forma de pago")
        '
        'dtpFecCad
        '
        Me.dtpFecCad.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecCad.Location = New System.Drawing.Point(562, 33)
        Me.dtpFecCad.Name = "dtpFecCad"
        Me.dtpFecCad.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecCad.TabIndex = 74
        Me.ToolTip1.SetToolTip(Me.dtpFecCad, "Fecha de caducidad")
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
        Me.ToolTip1.SetToolTip(Me.txtCli, "Nombre del prospecto")
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(217, 53)
        Me.txtRef.MaxLength = 20
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(148, 20)
        Me.txtRef.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtRef, "Referencia de cotización")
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
        'txtDes
        '
        Me.txtDes.Location = New System.Drawing.Point(58, 30)
        Me.txtDes.MaxLength = 80
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(277, 20)
        Me.txtDes.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtDes, "Descripción")
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.ForeColor = System.Drawing.Color.Blue
        Me.lblVer.Location = New System.Drawing.Point(28, 619)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(64, 13)
        Me.lblVer.TabIndex = 133
        Me.lblVer.Text = "1.3.8.10501"
        Me.ToolTip1.SetToolTip(Me.lblVer, "Versión")
        '
        'btnBorrar
        '
        Me.btnBorrar.BackgroundImage = CType(resources.GetObject("btnBorrar.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBorrar.Location = New System.Drawing.Point(296, 254)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(20, 20)
        Me.btnBorrar.TabIndex = 94
        Me.ToolTip1.SetToolTip(Me.btnBorrar, "Limpiar campo de busqueda")
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(78, 254)
        Me.txtNombre.MaxLength = 80
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(216, 20)
        Me.txtNombre.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Busqueda por descripción de insumo")
        '
        'cmbSel
        '
        Me.cmbSel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSel.FormattingEnabled = True
        Me.cmbSel.Items.AddRange(New Object() {"Cotización", "Software G 1,2,4", "Hardware G 3,5"})
        Me.cmbSel.Location = New System.Drawing.Point(207, 631)
        Me.cmbSel.Name = "cmbSel"
        Me.cmbSel.Size = New System.Drawing.Size(109, 21)
        Me.cmbSel.TabIndex = 136
        Me.ToolTip1.SetToolTip(Me.cmbSel, "Tipo de cotización")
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
        Me.GroupBox6.Location = New System.Drawing.Point(686, 480)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(323, 144)
        Me.GroupBox6.TabIndex = 102
        Me.GroupBox6.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtNombre)
        Me.GroupBox5.Controls.Add(Me.btnBorrar)
        Me.GroupBox5.Controls.Add(Me.grdIns)
        Me.GroupBox5.Controls.Add(Me.lblCdx)
        Me.GroupBox5.Location = New System.Drawing.Point(686, 197)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(324, 283)
        Me.GroupBox5.TabIndex = 99
        Me.GroupBox5.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDes)
        Me.GroupBox3.Controls.Add(Me.lblHwd)
        Me.GroupBox3.Controls.Add(Me.Label8)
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
        Me.GroupBox3.Location = New System.Drawing.Point(5, 136)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(680, 60)
        Me.GroupBox3.TabIndex = 97
        Me.GroupBox3.TabStop = False
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(646, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 16)
        Me.Label8.TabIndex = 83
        Me.Label8.Text = "Hwd"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox8)
        Me.GroupBox2.Controls.Add(Me.grdCdx)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 197)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(678, 427)
        Me.GroupBox2.TabIndex = 96
        Me.GroupBox2.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtObs)
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Location = New System.Drawing.Point(0, 390)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(672, 31)
        Me.GroupBox8.TabIndex = 97
        Me.GroupBox8.TabStop = False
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtRef)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.grdCnf)
        Me.GroupBox1.Controls.Add(Me.Label26)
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
        Me.GroupBox1.Location = New System.Drawing.Point(5, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 101)
        Me.GroupBox1.TabIndex = 95
        Me.GroupBox1.TabStop = False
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
        'grdCnf
        '
        Me.grdCnf.CaptionVisible = False
        Me.grdCnf.DataMember = ""
        Me.grdCnf.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCnf.Location = New System.Drawing.Point(685, 12)
        Me.grdCnf.Name = "grdCnf"
        Me.grdCnf.ReadOnly = True
        Me.grdCnf.Size = New System.Drawing.Size(241, 83)
        Me.grdCnf.TabIndex = 95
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
        'Label26
        '
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Location = New System.Drawing.Point(929, 11)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 16)
        Me.Label26.TabIndex = 94
        Me.Label26.Text = "Folio"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Location = New System.Drawing.Point(475, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(87, 16)
        Me.Label24.TabIndex = 84
        Me.Label24.Text = "Fecha de hoy"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Location = New System.Drawing.Point(562, 17)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(87, 16)
        Me.Label23.TabIndex = 83
        Me.Label23.Text = "Válido al"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(387, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 20)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "Cotizado por"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(387, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 20)
        Me.Label5.TabIndex = 75
        Me.Label5.Text = "Forma de pago"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(387, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 20)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = "Fecha"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.GroupBox4.Location = New System.Drawing.Point(686, 136)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(324, 60)
        Me.GroupBox4.TabIndex = 98
        Me.GroupBox4.TabStop = False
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
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(11, 633)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 94
        Me.PicLogo.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Controls.Add(Me.txtDscGrl)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.cmbZona)
        Me.GroupBox7.Location = New System.Drawing.Point(327, 624)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(205, 31)
        Me.GroupBox7.TabIndex = 104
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
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Red
        Me.Label30.Location = New System.Drawing.Point(689, 643)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(234, 13)
        Me.Label30.TabIndex = 105
        Me.Label30.Text = "Para recalcular instalación seleccionar en el grid"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(689, 629)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(151, 13)
        Me.Label31.TabIndex = 106
        Me.Label31.Text = "Verifique zona de iva al cotizar"
        '
        'btnDsc
        '
        Me.btnDsc.BackgroundImage = CType(resources.GetObject("btnDsc.BackgroundImage"), System.Drawing.Image)
        Me.btnDsc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDsc.Location = New System.Drawing.Point(538, 624)
        Me.btnDsc.Name = "btnDsc"
        Me.btnDsc.Size = New System.Drawing.Size(75, 36)
        Me.btnDsc.TabIndex = 137
        Me.btnDsc.Text = "Aplicar Dsc"
        Me.ToolTip1.SetToolTip(Me.btnDsc, "Aplicar descuento a grupo seleccionado")
        Me.btnDsc.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 667)
        Me.Controls.Add(Me.btnDsc)
        Me.Controls.Add(Me.cmbSel)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.lblGpo)
        Me.Controls.Add(Me.txtPro)
        Me.Controls.Add(Me.lblIns)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de cotizaciones  -  COTIZAR"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGpo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdCnf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
