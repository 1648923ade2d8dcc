Partial Public Class frmVen_ConsultarFol
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents ExhibeTodo As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Insertar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Clave As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cve As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nomb As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Grupo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents grdFol As System.Windows.Forms.DataGrid
    Friend WithEvents Domi As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Colo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ciud As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomCiu As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tel As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fax As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Email As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Folio As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Rfc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Curp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cuenta As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents Foli As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fec As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cli As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomCom As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Age As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomAge As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Pos As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Remo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Des As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sub1 As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Pdsc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Dsc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sub2 As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Mes As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Pint As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Inte As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sub3 As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Piva As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Iva As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tot As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents aPant As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ant As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents AntIva As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PagMes As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PagMesIva As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecAnt As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecPri As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tca As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents VtaDls As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents VtaPes As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Comis As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbRep As System.Windows.Forms.ComboBox
    Friend WithEvents Sta As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbTip As System.Windows.Forms.ComboBox
    Friend WithEvents chkSta As System.Windows.Forms.CheckBox
    Friend WithEvents Borrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents chkExhTc As System.Windows.Forms.CheckBox
    Friend WithEvents fraFec As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents fraTc As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents fraSta As System.Windows.Forms.GroupBox
    Friend WithEvents lblAse As System.Windows.Forms.Label
    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents lblGpo As System.Windows.Forms.Label
    Friend WithEvents cmsCli As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsAge As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsGpo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarAgentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultarGruposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkRep As System.Windows.Forms.CheckBox
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkInc As System.Windows.Forms.CheckBox
    Friend WithEvents lblPorcDsc As System.Windows.Forms.Label
    Friend WithEvents lblDsc As System.Windows.Forms.Label
    Friend WithEvents lblVtaNet As System.Windows.Forms.Label
    Friend WithEvents lblPorcCms As System.Windows.Forms.Label
    Friend WithEvents lblCms As System.Windows.Forms.Label
    Friend WithEvents NomCli As DataGridTextBoxColumnNoActiveCell

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVen_ConsultarFol))
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ExhibeTodo = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.Insertar = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.Borrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbRep = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbTip = New System.Windows.Forms.ComboBox
        Me.chkSta = New System.Windows.Forms.CheckBox
        Me.lblReg = New System.Windows.Forms.Label
        Me.chkExhTc = New System.Windows.Forms.CheckBox
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblCli = New System.Windows.Forms.Label
        Me.cmsCli = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblAse = New System.Windows.Forms.Label
        Me.cmsAge = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarAgentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblGpo = New System.Windows.Forms.Label
        Me.cmsGpo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarGruposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkRep = New System.Windows.Forms.CheckBox
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.chkInc = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblPorcDsc = New System.Windows.Forms.Label
        Me.lblDsc = New System.Windows.Forms.Label
        Me.lblVtaNet = New System.Windows.Forms.Label
        Me.lblPorcCms = New System.Windows.Forms.Label
        Me.lblCms = New System.Windows.Forms.Label
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdFol = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.fraFec = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.fraTc = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.fraSta = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Foli = New DataGridTextBoxColumnNoActiveCell
        Me.Sta = New DataGridTextBoxColumnNoActiveCell
        Me.Fec = New DataGridTextBoxColumnNoActiveCell
        Me.Cli = New DataGridTextBoxColumnNoActiveCell
        Me.NomCli = New DataGridTextBoxColumnNoActiveCell
        Me.NomCom = New DataGridTextBoxColumnNoActiveCell
        Me.Age = New DataGridTextBoxColumnNoActiveCell
        Me.NomAge = New DataGridTextBoxColumnNoActiveCell
        Me.Pos = New DataGridTextBoxColumnNoActiveCell
        Me.Remo = New DataGridTextBoxColumnNoActiveCell
        Me.Des = New DataGridTextBoxColumnNoActiveCell
        Me.Sub1 = New DataGridTextBoxColumnNoActiveCell
        Me.Pdsc = New DataGridTextBoxColumnNoActiveCell
        Me.Dsc = New DataGridTextBoxColumnNoActiveCell
        Me.Sub2 = New DataGridTextBoxColumnNoActiveCell
        Me.Mes = New DataGridTextBoxColumnNoActiveCell
        Me.Pint = New DataGridTextBoxColumnNoActiveCell
        Me.Inte = New DataGridTextBoxColumnNoActiveCell
        Me.Sub3 = New DataGridTextBoxColumnNoActiveCell
        Me.Piva = New DataGridTextBoxColumnNoActiveCell
        Me.Iva = New DataGridTextBoxColumnNoActiveCell
        Me.Tot = New DataGridTextBoxColumnNoActiveCell
        Me.aPant = New DataGridTextBoxColumnNoActiveCell
        Me.Ant = New DataGridTextBoxColumnNoActiveCell
        Me.AntIva = New DataGridTextBoxColumnNoActiveCell
        Me.PagMes = New DataGridTextBoxColumnNoActiveCell
        Me.PagMesIva = New DataGridTextBoxColumnNoActiveCell
        Me.FecAnt = New DataGridTextBoxColumnNoActiveCell
        Me.FecPri = New DataGridTextBoxColumnNoActiveCell
        Me.Tca = New DataGridTextBoxColumnNoActiveCell
        Me.VtaDls = New DataGridTextBoxColumnNoActiveCell
        Me.VtaPes = New DataGridTextBoxColumnNoActiveCell
        Me.Comis = New DataGridTextBoxColumnNoActiveCell
        Me.Cuenta = New DataGridTextBoxColumnNoActiveCell
        Me.cmsCli.SuspendLayout()
        Me.cmsAge.SuspendLayout()
        Me.cmsGpo.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdFol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.fraFec.SuspendLayout()
        Me.fraTc.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.fraSta.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton3, Me.ExhibeTodo, Me.ToolBarButton4, Me.Insertar, Me.ToolBarButton2, Me.Imprimir, Me.ToolBarButton5, Me.Borrar, Me.ToolBarButton6, Me.ToolBarButton7})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(918, 28)
        Me.tbaPrincipal.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.tbaPrincipal, "Doble clic par insertar")
        '
        'ExhibeTodo
        '
        Me.ExhibeTodo.ImageIndex = 3
        Me.ExhibeTodo.Name = "ExhibeTodo"
        Me.ExhibeTodo.ToolTipText = "Exhibe Todo"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Insertar
        '
        Me.Insertar.ImageIndex = 2
        Me.Insertar.Name = "Insertar"
        Me.Insertar.ToolTipText = "Insertar"
        '
        'Imprimir
        '
        Me.Imprimir.ImageIndex = 1
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.ToolTipText = "Imprimir folios"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Borrar
        '
        Me.Borrar.ImageIndex = 5
        Me.Borrar.Name = "Borrar"
        Me.Borrar.ToolTipText = "Borrar Folio"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 10
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.ToolTipText = "Exhibir costo"
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "print.gif")
        Me.imlToolBar.Images.SetKeyName(5, "WASTE.ICO")
        Me.imlToolBar.Images.SetKeyName(6, "INSTALL.BMP")
        Me.imlToolBar.Images.SetKeyName(7, "JSsetup.ico")
        Me.imlToolBar.Images.SetKeyName(8, "print.gif")
        Me.imlToolBar.Images.SetKeyName(9, "ATLConsumer.ico")
        Me.imlToolBar.Images.SetKeyName(10, "j0315542.jpg")
        '
        'cmbRep
        '
        Me.cmbRep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRep.Enabled = False
        Me.cmbRep.FormattingEnabled = True
        Me.cmbRep.Items.AddRange(New Object() {"Relación de Folios", "Venta", "Estado de Cuenta", "Facturación", "Pedido", "Facturado", "Edo Cta c/Facturado"})
        Me.cmbRep.Location = New System.Drawing.Point(6, 26)
        Me.cmbRep.Name = "cmbRep"
        Me.cmbRep.Size = New System.Drawing.Size(131, 21)
        Me.cmbRep.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.cmbRep, "Tipo de reporte")
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(6, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 15)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Tipo de Reporte"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "Tipo de Reporte")
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(6, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 15)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "Tipo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label2, "Filtrar por")
        '
        'cmbTip
        '
        Me.cmbTip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTip.FormattingEnabled = True
        Me.cmbTip.Items.AddRange(New Object() {"Pendientes", "Facturados", "Incobrables", "Todos"})
        Me.cmbTip.Location = New System.Drawing.Point(6, 26)
        Me.cmbTip.Name = "cmbTip"
        Me.cmbTip.Size = New System.Drawing.Size(80, 21)
        Me.cmbTip.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.cmbTip, "Filtrar por")
        '
        'chkSta
        '
        Me.chkSta.AutoSize = True
        Me.chkSta.Location = New System.Drawing.Point(11, 29)
        Me.chkSta.Name = "chkSta"
        Me.chkSta.Size = New System.Drawing.Size(15, 14)
        Me.chkSta.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.chkSta, "Habilitar modificación de status de facturado")
        Me.chkSta.UseVisualStyleBackColor = True
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg.Location = New System.Drawing.Point(16, 580)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(45, 16)
        Me.lblReg.TabIndex = 102
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReg, "Número de registros")
        '
        'chkExhTc
        '
        Me.chkExhTc.AutoSize = True
        Me.chkExhTc.Location = New System.Drawing.Point(10, 29)
        Me.chkExhTc.Name = "chkExhTc"
        Me.chkExhTc.Size = New System.Drawing.Size(15, 14)
        Me.chkExhTc.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.chkExhTc, "Exhibe tipo de cambio")
        Me.chkExhTc.UseVisualStyleBackColor = True
        '
        'dtpFechaIni
        '
        Me.dtpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaIni.Location = New System.Drawing.Point(8, 26)
        Me.dtpFechaIni.Name = "dtpFechaIni"
        Me.dtpFechaIni.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaIni.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.dtpFechaIni, "Fecha inicial")
        Me.dtpFechaIni.Value = New Date(2000, 1, 1, 10, 39, 0, 0)
        '
        'dtpFechaFin
        '
        Me.dtpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaFin.Location = New System.Drawing.Point(96, 26)
        Me.dtpFechaFin.Name = "dtpFechaFin"
        Me.dtpFechaFin.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaFin.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.dtpFechaFin, "Fecha final")
        Me.dtpFechaFin.Value = New Date(2099, 12, 31, 17, 8, 0, 0)
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(5, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "Tc"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label3, "Exhibe Tipo de cambio")
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(8, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 15)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "F"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label4, "Habilitar modificación de status de facturado")
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(77, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 16)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Gpo"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label7, "Grupo de clientes")
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(45, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Ase"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label10, "Asesor")
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(5, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 16)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Cli"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label14, "Cliente")
        '
        'lblCli
        '
        Me.lblCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCli.ContextMenuStrip = Me.cmsCli
        Me.lblCli.Location = New System.Drawing.Point(5, 26)
        Me.lblCli.Name = "lblCli"
        Me.lblCli.Size = New System.Drawing.Size(40, 21)
        Me.lblCli.TabIndex = 107
        Me.lblCli.Tag = ""
        Me.lblCli.Text = "99999"
        Me.lblCli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCli, "Clic derecho para consultar clientes")
        '
        'cmsCli
        '
        Me.cmsCli.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarClientesToolStripMenuItem})
        Me.cmsCli.Name = "cmsCli"
        Me.cmsCli.Size = New System.Drawing.Size(169, 26)
        '
        'ConsultarClientesToolStripMenuItem
        '
        Me.ConsultarClientesToolStripMenuItem.Name = "ConsultarClientesToolStripMenuItem"
        Me.ConsultarClientesToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ConsultarClientesToolStripMenuItem.Text = "&Consultar clientes"
        '
        'lblAse
        '
        Me.lblAse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAse.ContextMenuStrip = Me.cmsAge
        Me.lblAse.Location = New System.Drawing.Point(45, 26)
        Me.lblAse.Name = "lblAse"
        Me.lblAse.Size = New System.Drawing.Size(32, 21)
        Me.lblAse.TabIndex = 108
        Me.lblAse.Tag = ""
        Me.lblAse.Text = "999"
        Me.lblAse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblAse, "Clic derecho para consultar asesores")
        '
        'cmsAge
        '
        Me.cmsAge.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarAgentesToolStripMenuItem})
        Me.cmsAge.Name = "cmsAge"
        Me.cmsAge.Size = New System.Drawing.Size(169, 26)
        '
        'ConsultarAgentesToolStripMenuItem
        '
        Me.ConsultarAgentesToolStripMenuItem.Name = "ConsultarAgentesToolStripMenuItem"
        Me.ConsultarAgentesToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ConsultarAgentesToolStripMenuItem.Text = "&ConsultarAgentes"
        '
        'lblGpo
        '
        Me.lblGpo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGpo.ContextMenuStrip = Me.cmsGpo
        Me.lblGpo.Location = New System.Drawing.Point(77, 26)
        Me.lblGpo.Name = "lblGpo"
        Me.lblGpo.Size = New System.Drawing.Size(32, 21)
        Me.lblGpo.TabIndex = 109
        Me.lblGpo.Tag = ""
        Me.lblGpo.Text = "999"
        Me.lblGpo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblGpo, "Clic derecho para consultar grupos")
        '
        'cmsGpo
        '
        Me.cmsGpo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarGruposToolStripMenuItem})
        Me.cmsGpo.Name = "cmsGpo"
        Me.cmsGpo.Size = New System.Drawing.Size(166, 26)
        '
        'ConsultarGruposToolStripMenuItem
        '
        Me.ConsultarGruposToolStripMenuItem.Name = "ConsultarGruposToolStripMenuItem"
        Me.ConsultarGruposToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ConsultarGruposToolStripMenuItem.Text = "&Consultar grupos"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(8, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 15)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "R"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label5, "Reporte completo")
        '
        'chkRep
        '
        Me.chkRep.AutoSize = True
        Me.chkRep.Location = New System.Drawing.Point(11, 29)
        Me.chkRep.Name = "chkRep"
        Me.chkRep.Size = New System.Drawing.Size(15, 14)
        Me.chkRep.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.chkRep, "Opción de reporte completo")
        Me.chkRep.UseVisualStyleBackColor = True
        '
        'PBar1
        '
        Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBar1.Location = New System.Drawing.Point(0, 655)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(918, 16)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 111
        Me.ToolTip1.SetToolTip(Me.PBar1, "Avance")
        Me.PBar1.Visible = False
        '
        'chkInc
        '
        Me.chkInc.AutoSize = True
        Me.chkInc.Location = New System.Drawing.Point(30, 29)
        Me.chkInc.Name = "chkInc"
        Me.chkInc.Size = New System.Drawing.Size(15, 14)
        Me.chkInc.TabIndex = 73
        Me.ToolTip1.SetToolTip(Me.chkInc, "Habilitar modificación de status de incobrable")
        Me.chkInc.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(27, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 15)
        Me.Label6.TabIndex = 74
        Me.Label6.Text = "I"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label6, "Habilitar modificación de status de incobrable")
        '
        'lblPorcDsc
        '
        Me.lblPorcDsc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPorcDsc.Location = New System.Drawing.Point(247, 580)
        Me.lblPorcDsc.Name = "lblPorcDsc"
        Me.lblPorcDsc.Size = New System.Drawing.Size(55, 16)
        Me.lblPorcDsc.TabIndex = 169
        Me.lblPorcDsc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPorcDsc, "Porcentaje descuento")
        '
        'lblDsc
        '
        Me.lblDsc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDsc.Location = New System.Drawing.Point(157, 580)
        Me.lblDsc.Name = "lblDsc"
        Me.lblDsc.Size = New System.Drawing.Size(90, 16)
        Me.lblDsc.TabIndex = 168
        Me.lblDsc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblDsc, "Descuento")
        '
        'lblVtaNet
        '
        Me.lblVtaNet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVtaNet.Location = New System.Drawing.Point(67, 580)
        Me.lblVtaNet.Name = "lblVtaNet"
        Me.lblVtaNet.Size = New System.Drawing.Size(90, 16)
        Me.lblVtaNet.TabIndex = 167
        Me.lblVtaNet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblVtaNet, "Venta Neta")
        '
        'lblPorcCms
        '
        Me.lblPorcCms.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPorcCms.Location = New System.Drawing.Point(397, 580)
        Me.lblPorcCms.Name = "lblPorcCms"
        Me.lblPorcCms.Size = New System.Drawing.Size(55, 16)
        Me.lblPorcCms.TabIndex = 171
        Me.lblPorcCms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPorcCms, "Porcentaje de comision")
        '
        'lblCms
        '
        Me.lblCms.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCms.Location = New System.Drawing.Point(307, 580)
        Me.lblCms.Name = "lblCms"
        Me.lblCms.Size = New System.Drawing.Size(90, 16)
        Me.lblCms.TabIndex = 170
        Me.lblCms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCms, "Comisión")
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(8, 619)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(92, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 65
        Me.PicLogo.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdFol)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(904, 544)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'grdFol
        '
        Me.grdFol.CaptionForeColor = System.Drawing.Color.White
        Me.grdFol.DataMember = ""
        Me.grdFol.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdFol.Location = New System.Drawing.Point(8, 19)
        Me.grdFol.Name = "grdFol"
        Me.grdFol.ReadOnly = True
        Me.grdFol.Size = New System.Drawing.Size(888, 515)
        Me.grdFol.TabIndex = 57
        Me.grdFol.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdFol
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Foli, Me.Sta, Me.Fec, Me.Cli, Me.NomCli, Me.NomCom, Me.Age, Me.NomAge, Me.Pos, Me.Remo, Me.Des, Me.Sub1, Me.Pdsc, Me.Dsc, Me.Sub2, Me.Mes, Me.Pint, Me.Inte, Me.Sub3, Me.Piva, Me.Iva, Me.Tot, Me.aPant, Me.Ant, Me.AntIva, Me.PagMes, Me.PagMesIva, Me.FecAnt, Me.FecPri, Me.Tca, Me.VtaDls, Me.VtaPes, Me.Comis})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tabFol"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbRep)
        Me.GroupBox2.Location = New System.Drawing.Point(767, 598)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(145, 54)
        Me.GroupBox2.TabIndex = 68
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.cmbTip)
        Me.GroupBox3.Location = New System.Drawing.Point(663, 598)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(98, 54)
        Me.GroupBox3.TabIndex = 69
        Me.GroupBox3.TabStop = False
        '
        'fraFec
        '
        Me.fraFec.Controls.Add(Me.Label11)
        Me.fraFec.Controls.Add(Me.dtpFechaIni)
        Me.fraFec.Controls.Add(Me.dtpFechaFin)
        Me.fraFec.Controls.Add(Me.Label12)
        Me.fraFec.Location = New System.Drawing.Point(205, 599)
        Me.fraFec.Name = "fraFec"
        Me.fraFec.Size = New System.Drawing.Size(192, 54)
        Me.fraFec.TabIndex = 103
        Me.fraFec.TabStop = False
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(8, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 69
        Me.Label11.Text = "De fecha"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(96, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 16)
        Me.Label12.TabIndex = 70
        Me.Label12.Text = "A fecha"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraTc
        '
        Me.fraTc.Controls.Add(Me.Label3)
        Me.fraTc.Controls.Add(Me.chkExhTc)
        Me.fraTc.Location = New System.Drawing.Point(626, 599)
        Me.fraTc.Name = "fraTc"
        Me.fraTc.Size = New System.Drawing.Size(33, 54)
        Me.fraTc.TabIndex = 104
        Me.fraTc.TabStop = False
        Me.fraTc.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblGpo)
        Me.GroupBox5.Controls.Add(Me.lblAse)
        Me.GroupBox5.Controls.Add(Me.lblCli)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Location = New System.Drawing.Point(403, 599)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(118, 54)
        Me.GroupBox5.TabIndex = 105
        Me.GroupBox5.TabStop = False
        '
        'fraSta
        '
        Me.fraSta.Controls.Add(Me.Label6)
        Me.fraSta.Controls.Add(Me.chkInc)
        Me.fraSta.Controls.Add(Me.Label4)
        Me.fraSta.Controls.Add(Me.chkSta)
        Me.fraSta.Location = New System.Drawing.Point(566, 599)
        Me.fraSta.Name = "fraSta"
        Me.fraSta.Size = New System.Drawing.Size(54, 54)
        Me.fraSta.TabIndex = 106
        Me.fraSta.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.chkRep)
        Me.GroupBox4.Location = New System.Drawing.Point(527, 599)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(33, 54)
        Me.GroupBox4.TabIndex = 110
        Me.GroupBox4.TabStop = False
        '
        'Foli
        '
        Me.Foli.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Foli.Format = ""
        Me.Foli.FormatInfo = Nothing
        Me.Foli.HeaderText = "Folio"
        Me.Foli.MappingName = "aFol"
        Me.Foli.NullText = ""
        Me.Foli.ReadOnly = True
        Me.Foli.Width = 60
        '
        'Sta
        '
        Me.Sta.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Sta.Format = ""
        Me.Sta.FormatInfo = Nothing
        Me.Sta.HeaderText = "Sta"
        Me.Sta.MappingName = "aSta"
        Me.Sta.NullText = ""
        Me.Sta.ReadOnly = True
        Me.Sta.Width = 30
        '
        'Fec
        '
        Me.Fec.Format = ""
        Me.Fec.FormatInfo = Nothing
        Me.Fec.HeaderText = " Fecha"
        Me.Fec.MappingName = "aFecDoc"
        Me.Fec.NullText = ""
        Me.Fec.ReadOnly = True
        Me.Fec.Width = 70
        '
        'Cli
        '
        Me.Cli.Format = ""
        Me.Cli.FormatInfo = Nothing
        Me.Cli.HeaderText = "Cli"
        Me.Cli.MappingName = "aCli"
        Me.Cli.NullText = ""
        Me.Cli.ReadOnly = True
        Me.Cli.Width = 40
        '
        'NomCli
        '
        Me.NomCli.Format = ""
        Me.NomCli.FormatInfo = Nothing
        Me.NomCli.HeaderText = "             Nombre fiscal"
        Me.NomCli.MappingName = "aNomCli"
        Me.NomCli.NullText = ""
        Me.NomCli.ReadOnly = True
        Me.NomCli.Width = 250
        '
        'NomCom
        '
        Me.NomCom.Format = ""
        Me.NomCom.FormatInfo = Nothing
        Me.NomCom.HeaderText = "             Nombre comercial"
        Me.NomCom.MappingName = "aNomCom"
        Me.NomCom.NullText = ""
        Me.NomCom.ReadOnly = True
        Me.NomCom.Width = 250
        '
        'Age
        '
        Me.Age.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Age.Format = ""
        Me.Age.FormatInfo = Nothing
        Me.Age.HeaderText = "Age"
        Me.Age.MappingName = "aAge"
        Me.Age.NullText = ""
        Me.Age.ReadOnly = True
        Me.Age.Width = 30
        '
        'NomAge
        '
        Me.NomAge.Format = ""
        Me.NomAge.FormatInfo = Nothing
        Me.NomAge.HeaderText = "   Nombre del agente"
        Me.NomAge.MappingName = "aNomAge"
        Me.NomAge.NullText = ""
        Me.NomAge.ReadOnly = True
        Me.NomAge.Width = 150
        '
        'Pos
        '
        Me.Pos.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Pos.Format = ""
        Me.Pos.FormatInfo = Nothing
        Me.Pos.HeaderText = "Pos"
        Me.Pos.MappingName = "aPos"
        Me.Pos.NullText = ""
        Me.Pos.ReadOnly = True
        Me.Pos.Width = 40
        '
        'Remo
        '
        Me.Remo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Remo.Format = ""
        Me.Remo.FormatInfo = Nothing
        Me.Remo.HeaderText = "Rem"
        Me.Remo.MappingName = "aRem"
        Me.Remo.NullText = ""
        Me.Remo.ReadOnly = True
        Me.Remo.Width = 40
        '
        'Des
        '
        Me.Des.Format = ""
        Me.Des.FormatInfo = Nothing
        Me.Des.HeaderText = "   Descripción"
        Me.Des.MappingName = "aDes"
        Me.Des.NullText = ""
        Me.Des.ReadOnly = True
        Me.Des.Width = 150
        '
        'Sub1
        '
        Me.Sub1.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Sub1.Format = "#,##0.00"
        Me.Sub1.FormatInfo = Nothing
        Me.Sub1.HeaderText = "Lista  ."
        Me.Sub1.MappingName = "aSub1"
        Me.Sub1.NullText = ""
        Me.Sub1.ReadOnly = True
        Me.Sub1.Width = 75
        '
        'Pdsc
        '
        Me.Pdsc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Pdsc.Format = "#0.0"
        Me.Pdsc.FormatInfo = Nothing
        Me.Pdsc.HeaderText = "%Dsc  ."
        Me.Pdsc.MappingName = "aPdsc"
        Me.Pdsc.NullText = ""
        Me.Pdsc.ReadOnly = True
        Me.Pdsc.Width = 40
        '
        'Dsc
        '
        Me.Dsc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Dsc.Format = "#,##0.00"
        Me.Dsc.FormatInfo = Nothing
        Me.Dsc.HeaderText = "Descuento  ."
        Me.Dsc.MappingName = "aDsc"
        Me.Dsc.NullText = ""
        Me.Dsc.ReadOnly = True
        Me.Dsc.Width = 75
        '
        'Sub2
        '
        Me.Sub2.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Sub2.Format = "#,##0.00"
        Me.Sub2.FormatInfo = Nothing
        Me.Sub2.HeaderText = "SubTotal  ."
        Me.Sub2.MappingName = "aSub2"
        Me.Sub2.NullText = ""
        Me.Sub2.ReadOnly = True
        Me.Sub2.Width = 75
        '
        'Mes
        '
        Me.Mes.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Mes.Format = "#0"
        Me.Mes.FormatInfo = Nothing
        Me.Mes.HeaderText = "Mes"
        Me.Mes.MappingName = "aMes"
        Me.Mes.NullText = ""
        Me.Mes.ReadOnly = True
        Me.Mes.Width = 30
        '
        'Pint
        '
        Me.Pint.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Pint.Format = "#0.0"
        Me.Pint.FormatInfo = Nothing
        Me.Pint.HeaderText = "%Int  ."
        Me.Pint.MappingName = "aPint"
        Me.Pint.NullText = ""
        Me.Pint.ReadOnly = True
        Me.Pint.Width = 40
        '
        'Inte
        '
        Me.Inte.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Inte.Format = "#,##0.00"
        Me.Inte.FormatInfo = Nothing
        Me.Inte.HeaderText = "Interes  ."
        Me.Inte.MappingName = "aInt"
        Me.Inte.NullText = ""
        Me.Inte.ReadOnly = True
        Me.Inte.Width = 75
        '
        'Sub3
        '
        Me.Sub3.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Sub3.Format = "#,##0.00"
        Me.Sub3.FormatInfo = Nothing
        Me.Sub3.HeaderText = "SubTotal  ."
        Me.Sub3.MappingName = "aSub3"
        Me.Sub3.NullText = ""
        Me.Sub3.ReadOnly = True
        Me.Sub3.Width = 75
        '
        'Piva
        '
        Me.Piva.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Piva.Format = "#0.0"
        Me.Piva.FormatInfo = Nothing
        Me.Piva.HeaderText = "%Iva  ."
        Me.Piva.MappingName = "aPiva"
        Me.Piva.NullText = ""
        Me.Piva.ReadOnly = True
        Me.Piva.Width = 40
        '
        'Iva
        '
        Me.Iva.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Iva.Format = "#,##0.00"
        Me.Iva.FormatInfo = Nothing
        Me.Iva.HeaderText = "Iva  ."
        Me.Iva.MappingName = "aIva"
        Me.Iva.NullText = ""
        Me.Iva.ReadOnly = True
        Me.Iva.Width = 75
        '
        'Tot
        '
        Me.Tot.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Tot.Format = "#,##0.00"
        Me.Tot.FormatInfo = Nothing
        Me.Tot.HeaderText = "Total  ."
        Me.Tot.MappingName = "aTot"
        Me.Tot.NullText = ""
        Me.Tot.ReadOnly = True
        Me.Tot.Width = 75
        '
        'aPant
        '
        Me.aPant.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.aPant.Format = "#0.0"
        Me.aPant.FormatInfo = Nothing
        Me.aPant.HeaderText = "%Ant  ."
        Me.aPant.MappingName = "aPant"
        Me.aPant.NullText = ""
        Me.aPant.ReadOnly = True
        Me.aPant.Width = 40
        '
        'Ant
        '
        Me.Ant.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Ant.Format = "#,##0.00"
        Me.Ant.FormatInfo = Nothing
        Me.Ant.HeaderText = "Anticipo  ."
        Me.Ant.MappingName = "aAnt"
        Me.Ant.NullText = ""
        Me.Ant.ReadOnly = True
        Me.Ant.Width = 75
        '
        'AntIva
        '
        Me.AntIva.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.AntIva.Format = "#,##0.00"
        Me.AntIva.FormatInfo = Nothing
        Me.AntIva.HeaderText = "AntC/iva  ."
        Me.AntIva.MappingName = "aAntIva"
        Me.AntIva.NullText = ""
        Me.AntIva.ReadOnly = True
        Me.AntIva.Width = 75
        '
        'PagMes
        '
        Me.PagMes.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.PagMes.Format = "#,##0.00"
        Me.PagMes.FormatInfo = Nothing
        Me.PagMes.HeaderText = "PagoMes  ."
        Me.PagMes.MappingName = "aPagMes"
        Me.PagMes.NullText = ""
        Me.PagMes.ReadOnly = True
        Me.PagMes.Width = 75
        '
        'PagMesIva
        '
        Me.PagMesIva.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.PagMesIva.Format = "#,##0.00"
        Me.PagMesIva.FormatInfo = Nothing
        Me.PagMesIva.HeaderText = "PagMc/Iva  ."
        Me.PagMesIva.MappingName = "aPagMesIva"
        Me.PagMesIva.NullText = ""
        Me.PagMesIva.ReadOnly = True
        Me.PagMesIva.Width = 75
        '
        'FecAnt
        '
        Me.FecAnt.Format = ""
        Me.FecAnt.FormatInfo = Nothing
        Me.FecAnt.HeaderText = " FecAnt"
        Me.FecAnt.MappingName = "aFecAnt"
        Me.FecAnt.NullText = ""
        Me.FecAnt.ReadOnly = True
        Me.FecAnt.Width = 70
        '
        'FecPri
        '
        Me.FecPri.Format = ""
        Me.FecPri.FormatInfo = Nothing
        Me.FecPri.HeaderText = " Fec1Pag"
        Me.FecPri.MappingName = "afecPri"
        Me.FecPri.NullText = ""
        Me.FecPri.ReadOnly = True
        Me.FecPri.Width = 70
        '
        'Tca
        '
        Me.Tca.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Tca.Format = "#,##0.0000"
        Me.Tca.FormatInfo = Nothing
        Me.Tca.HeaderText = "Tipo Cambio  ."
        Me.Tca.MappingName = "aTca"
        Me.Tca.NullText = ""
        Me.Tca.ReadOnly = True
        Me.Tca.Width = 75
        '
        'VtaDls
        '
        Me.VtaDls.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.VtaDls.Format = "#,##0.00"
        Me.VtaDls.FormatInfo = Nothing
        Me.VtaDls.HeaderText = "Vta Dlls  ."
        Me.VtaDls.MappingName = "aVtaDls"
        Me.VtaDls.NullText = ""
        Me.VtaDls.ReadOnly = True
        Me.VtaDls.Width = 75
        '
        'VtaPes
        '
        Me.VtaPes.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.VtaPes.Format = "#,##0.00"
        Me.VtaPes.FormatInfo = Nothing
        Me.VtaPes.HeaderText = "Vta MN  ."
        Me.VtaPes.MappingName = "aVtaPes"
        Me.VtaPes.NullText = ""
        Me.VtaPes.ReadOnly = True
        Me.VtaPes.Width = 75
        '
        'Comis
        '
        Me.Comis.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Comis.Format = "#,##0.00"
        Me.Comis.FormatInfo = Nothing
        Me.Comis.HeaderText = "Comisión  ."
        Me.Comis.MappingName = "aCms"
        Me.Comis.NullText = ""
        Me.Comis.ReadOnly = True
        Me.Comis.Width = 75
        '
        'Cuenta
        '
        Me.Cuenta.Format = ""
        Me.Cuenta.FormatInfo = Nothing
        Me.Cuenta.HeaderText = "    Cuenta contable"
        Me.Cuenta.MappingName = "aCta"
        Me.Cuenta.NullText = ""
        Me.Cuenta.ReadOnly = True
        Me.Cuenta.Width = 115
        '
        'frmVen_ConsultarFol
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(918, 671)
        Me.Controls.Add(Me.lblPorcCms)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.lblCms)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.lblPorcDsc)
        Me.Controls.Add(Me.lblDsc)
        Me.Controls.Add(Me.lblVtaNet)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.fraFec)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.fraTc)
        Me.Controls.Add(Me.fraSta)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVen_ConsultarFol"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas - Consultar Folios"
        Me.cmsCli.ResumeLayout(False)
        Me.cmsAge.ResumeLayout(False)
        Me.cmsGpo.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdFol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.fraFec.ResumeLayout(False)
        Me.fraTc.ResumeLayout(False)
        Me.fraTc.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.fraSta.ResumeLayout(False)
        Me.fraSta.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
