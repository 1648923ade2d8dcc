<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVen_ManPrm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Grabar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cmnuDep As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConDep As System.Windows.Forms.MenuItem
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents txtPos As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents cmbAno As System.Windows.Forms.ComboBox
    Friend WithEvents txtMp As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCpu As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents txtImp As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSop As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents txtSis As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents txtSmm As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents txtCap As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkImpVta As System.Windows.Forms.CheckBox
    Friend WithEvents chkIntCxc As System.Windows.Forms.CheckBox
    Friend WithEvents chkIntCnt As System.Windows.Forms.CheckBox
    Friend WithEvents lblMsgBD As System.Windows.Forms.Label
    Friend WithEvents lblMsgBDCxc As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEma As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkImpPed As System.Windows.Forms.CheckBox
    Friend WithEvents chkImpEdoCta As System.Windows.Forms.CheckBox
    Friend WithEvents chkImpFac As System.Windows.Forms.CheckBox
    Friend WithEvents chkExh As System.Windows.Forms.CheckBox
    Friend WithEvents txtTca As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip

    'El Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVen_ManPrm))
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmnuDep = New System.Windows.Forms.ContextMenu
        Me.mnuConDep = New System.Windows.Forms.MenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtImp = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.txtCpu = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMp = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.txtPos = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.Label5 = New System.Windows.Forms.Label
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Grabar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbAno = New System.Windows.Forms.ComboBox
        Me.txtSop = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.txtSis = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.txtSmm = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.txtCap = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkImpVta = New System.Windows.Forms.CheckBox
        Me.chkIntCxc = New System.Windows.Forms.CheckBox
        Me.chkIntCnt = New System.Windows.Forms.CheckBox
        Me.lblMsgBD = New System.Windows.Forms.Label
        Me.lblMsgBDCxc = New System.Windows.Forms.Label
        Me.txtEma = New ControlTextBoxString.clase_TextBoxString
        Me.chkImpEdoCta = New System.Windows.Forms.CheckBox
        Me.chkImpPed = New System.Windows.Forms.CheckBox
        Me.chkImpFac = New System.Windows.Forms.CheckBox
        Me.chkExh = New System.Windows.Forms.CheckBox
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtTca = New ControlTextBoxDecimal.clase_TextBoxDecimal
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'cmnuDep
        '
        Me.cmnuDep.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConDep})
        '
        'mnuConDep
        '
        Me.mnuConDep.Index = 0
        Me.mnuConDep.Text = "&Consultar departamentos"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtImp)
        Me.GroupBox1.Controls.Add(Me.txtCpu)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtMp)
        Me.GroupBox1.Controls.Add(Me.txtPos)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 136)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtImp
        '
        Me.txtImp.Location = New System.Drawing.Point(96, 104)
        Me.txtImp.Name = "txtImp"
        Me.txtImp.Size = New System.Drawing.Size(88, 20)
        Me.txtImp.TabIndex = 3
        Me.txtImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtImp, "Servicio por impresor de reportes")
        '
        'txtCpu
        '
        Me.txtCpu.Location = New System.Drawing.Point(96, 80)
        Me.txtCpu.Name = "txtCpu"
        Me.txtCpu.Size = New System.Drawing.Size(88, 20)
        Me.txtCpu.TabIndex = 2
        Me.txtCpu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCpu, "Servicio por cpu (incluye monitor)")
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(16, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Impresor"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(16, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Cpu"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Miniprinter"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(96, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Mantenimiento"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtMp
        '
        Me.txtMp.Location = New System.Drawing.Point(96, 56)
        Me.txtMp.Name = "txtMp"
        Me.txtMp.Size = New System.Drawing.Size(88, 20)
        Me.txtMp.TabIndex = 1
        Me.txtMp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtMp, "Servicio por miniprinter")
        '
        'txtPos
        '
        Me.txtPos.Location = New System.Drawing.Point(96, 32)
        Me.txtPos.Name = "txtPos"
        Me.txtPos.Size = New System.Drawing.Size(88, 20)
        Me.txtPos.TabIndex = 0
        Me.txtPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtPos, "Servicio por terminal pos")
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(16, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Terminal Pos"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Grabar.ToolTipText = "Grabar"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'cmbAno
        '
        Me.cmbAno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAno.Location = New System.Drawing.Point(8, 24)
        Me.cmbAno.Name = "cmbAno"
        Me.cmbAno.Size = New System.Drawing.Size(56, 21)
        Me.cmbAno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbAno, "Año de operación")
        '
        'txtSop
        '
        Me.txtSop.Location = New System.Drawing.Point(96, 56)
        Me.txtSop.Name = "txtSop"
        Me.txtSop.Size = New System.Drawing.Size(88, 20)
        Me.txtSop.TabIndex = 1
        Me.txtSop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtSop, "Hora de servicio de soporte")
        '
        'txtSis
        '
        Me.txtSis.Location = New System.Drawing.Point(96, 32)
        Me.txtSis.Name = "txtSis"
        Me.txtSis.Size = New System.Drawing.Size(88, 20)
        Me.txtSis.TabIndex = 0
        Me.txtSis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtSis, "Hora de asesoria en sistemas")
        '
        'txtSmm
        '
        Me.txtSmm.Location = New System.Drawing.Point(96, 30)
        Me.txtSmm.Name = "txtSmm"
        Me.txtSmm.Size = New System.Drawing.Size(88, 20)
        Me.txtSmm.TabIndex = 0
        Me.txtSmm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtSmm, "Salario mínimo generral mensual")
        '
        'txtCap
        '
        Me.txtCap.Location = New System.Drawing.Point(96, 30)
        Me.txtCap.Name = "txtCap"
        Me.txtCap.Size = New System.Drawing.Size(88, 20)
        Me.txtCap.TabIndex = 0
        Me.txtCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCap, "Capacidad de servicio por asesor.  Standard: 22dias x 8 = 176.")
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 16)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "Año"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label13, "Año de operación")
        '
        'chkImpVta
        '
        Me.chkImpVta.Location = New System.Drawing.Point(27, 58)
        Me.chkImpVta.Name = "chkImpVta"
        Me.chkImpVta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkImpVta.Size = New System.Drawing.Size(312, 16)
        Me.chkImpVta.TabIndex = 26
        Me.chkImpVta.Text = "Imprimir Venta al registrar"
        Me.ToolTip1.SetToolTip(Me.chkImpVta, "Imprimir Venta al registrar")
        '
        'chkIntCxc
        '
        Me.chkIntCxc.ForeColor = System.Drawing.Color.Red
        Me.chkIntCxc.Location = New System.Drawing.Point(6, 26)
        Me.chkIntCxc.Name = "chkIntCxc"
        Me.chkIntCxc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIntCxc.Size = New System.Drawing.Size(312, 16)
        Me.chkIntCxc.TabIndex = 43
        Me.chkIntCxc.Text = "Activar interfase a Cuentas por Cobrar"
        Me.ToolTip1.SetToolTip(Me.chkIntCxc, "Activar interfase a Cuentas por Cobrar")
        '
        'chkIntCnt
        '
        Me.chkIntCnt.ForeColor = System.Drawing.Color.Red
        Me.chkIntCnt.Location = New System.Drawing.Point(6, 10)
        Me.chkIntCnt.Name = "chkIntCnt"
        Me.chkIntCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIntCnt.Size = New System.Drawing.Size(312, 16)
        Me.chkIntCnt.TabIndex = 42
        Me.chkIntCnt.Text = "Activar interfase a Contabilidad"
        Me.ToolTip1.SetToolTip(Me.chkIntCnt, "Activar interfase a Contabilidad")
        '
        'lblMsgBD
        '
        Me.lblMsgBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBD.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBD.Location = New System.Drawing.Point(110, 423)
        Me.lblMsgBD.Name = "lblMsgBD"
        Me.lblMsgBD.Size = New System.Drawing.Size(160, 27)
        Me.lblMsgBD.TabIndex = 118
        Me.lblMsgBD.Text = "Interfase a Contabilidad inactivada.  BDCnt_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad inactivada.")
        '
        'lblMsgBDCxc
        '
        Me.lblMsgBDCxc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBDCxc.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBDCxc.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBDCxc.Location = New System.Drawing.Point(272, 423)
        Me.lblMsgBDCxc.Name = "lblMsgBDCxc"
        Me.lblMsgBDCxc.Size = New System.Drawing.Size(184, 27)
        Me.lblMsgBDCxc.TabIndex = 123
        Me.lblMsgBDCxc.Text = "Interfase a Cuentas por Cobrar inactivada.  BDCxc_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBDCxc, "Interfase a Contabilidad inactivada.")
        '
        'txtEma
        '
        Me.txtEma.Location = New System.Drawing.Point(6, 33)
        Me.txtEma.MaxLength = 80
        Me.txtEma.Name = "txtEma"
        Me.txtEma.Size = New System.Drawing.Size(186, 20)
        Me.txtEma.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtEma, "e-mail.  Al que se enviará copia de la hoja de servicio.")
        '
        'chkImpEdoCta
        '
        Me.chkImpEdoCta.Location = New System.Drawing.Point(27, 73)
        Me.chkImpEdoCta.Name = "chkImpEdoCta"
        Me.chkImpEdoCta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkImpEdoCta.Size = New System.Drawing.Size(312, 16)
        Me.chkImpEdoCta.TabIndex = 44
        Me.chkImpEdoCta.Text = "Imprimir Estado de cuenta al registrar"
        Me.ToolTip1.SetToolTip(Me.chkImpEdoCta, "Imprimir Estado de cuenta al registrar")
        '
        'chkImpPed
        '
        Me.chkImpPed.Location = New System.Drawing.Point(27, 104)
        Me.chkImpPed.Name = "chkImpPed"
        Me.chkImpPed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkImpPed.Size = New System.Drawing.Size(312, 16)
        Me.chkImpPed.TabIndex = 45
        Me.chkImpPed.Text = "Imprimir Pedido al regsitrar"
        Me.ToolTip1.SetToolTip(Me.chkImpPed, "Imprimir Pedido al regsitrar")
        '
        'chkImpFac
        '
        Me.chkImpFac.Location = New System.Drawing.Point(27, 88)
        Me.chkImpFac.Name = "chkImpFac"
        Me.chkImpFac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkImpFac.Size = New System.Drawing.Size(312, 16)
        Me.chkImpFac.TabIndex = 46
        Me.chkImpFac.Text = "Imprimir Facturación al registrar"
        Me.ToolTip1.SetToolTip(Me.chkImpFac, "Imprimir Facturación al registrar")
        '
        'chkExh
        '
        Me.chkExh.Location = New System.Drawing.Point(6, 42)
        Me.chkExh.Name = "chkExh"
        Me.chkExh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkExh.Size = New System.Drawing.Size(312, 16)
        Me.chkExh.TabIndex = 47
        Me.chkExh.Text = "Exhibir antes de imprimir al registrar."
        Me.ToolTip1.SetToolTip(Me.chkExh, "Exhibir antes de imprimir al registrar.")
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton9, Me.ToolBarButton1, Me.Grabar})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(462, 28)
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
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(8, 418)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 41
        Me.PicLogo.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtSop)
        Me.GroupBox2.Controls.Add(Me.txtSis)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 151)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 80)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(16, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 20)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "Soporte"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(96, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 16)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "Servicios"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(16, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 20)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = "Sistemas"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtSmm)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(232, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 64)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(96, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Salario Minimo"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(16, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "Mensual"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txtCap)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Location = New System.Drawing.Point(232, 80)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 64)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(96, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "Capacidad"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(16, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 20)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Horas"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.cmbAno)
        Me.GroupBox5.Location = New System.Drawing.Point(384, 282)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(72, 48)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtTca)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.GroupBox8)
        Me.GroupBox6.Controls.Add(Me.GroupBox1)
        Me.GroupBox6.Controls.Add(Me.GroupBox3)
        Me.GroupBox6.Controls.Add(Me.GroupBox4)
        Me.GroupBox6.Controls.Add(Me.GroupBox2)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(448, 244)
        Me.GroupBox6.TabIndex = 54
        Me.GroupBox6.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label14)
        Me.GroupBox8.Controls.Add(Me.txtEma)
        Me.GroupBox8.Location = New System.Drawing.Point(233, 151)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(199, 61)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(6, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(186, 16)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "Correo Electrónico"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkExh)
        Me.GroupBox7.Controls.Add(Me.chkImpFac)
        Me.GroupBox7.Controls.Add(Me.chkImpPed)
        Me.GroupBox7.Controls.Add(Me.chkImpEdoCta)
        Me.GroupBox7.Controls.Add(Me.chkIntCxc)
        Me.GroupBox7.Controls.Add(Me.chkIntCnt)
        Me.GroupBox7.Controls.Add(Me.chkImpVta)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 282)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(345, 130)
        Me.GroupBox7.TabIndex = 55
        Me.GroupBox7.TabStop = False
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(233, 218)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(95, 20)
        Me.Label15.TabIndex = 47
        Me.Label15.Text = "Tipo de cambio"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTca
        '
        Me.txtTca.Location = New System.Drawing.Point(328, 218)
        Me.txtTca.Name = "txtTca"
        Me.txtTca.Size = New System.Drawing.Size(97, 20)
        Me.txtTca.TabIndex = 48
        Me.txtTca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtTca, "Hora de servicio de soporte")
        '
        'frmVen_ManPrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(462, 459)
        Me.Controls.Add(Me.lblMsgBDCxc)
        Me.Controls.Add(Me.lblMsgBD)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVen_ManPrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas - Parámetros"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
