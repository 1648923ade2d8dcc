<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVen_ConGpoVta
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents ExhibeTodo As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Clave As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cve As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nomb As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Grupo As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents cmnuSel As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConSel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuConGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuGpo As System.Windows.Forms.MenuItem
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents grdFol As System.Windows.Forms.DataGrid
    Friend WithEvents Domi As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Colo As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ciud As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomCiu As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tel As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fax As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Email As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Folio As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Rfc As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Curp As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cuenta As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents Gpo As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ano As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Vta As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAno As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents Prm As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkPrm As System.Windows.Forms.CheckBox
    Friend WithEvents NomGpo As RenroRix.DataGridTextBoxColumnNoActiveCell

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVen_ConGpoVta))
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ExhibeTodo = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtGpo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAno = New System.Windows.Forms.TextBox
        Me.lblReg = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkPrm = New System.Windows.Forms.CheckBox
        Me.cmnuConGpo = New System.Windows.Forms.ContextMenu
        Me.cmnuGpo = New System.Windows.Forms.MenuItem
        Me.cmnuSel = New System.Windows.Forms.ContextMenu
        Me.mnuConSel = New System.Windows.Forms.MenuItem
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdFol = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Gpo = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.NomGpo = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Ano = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Vta = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Prm = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Cuenta = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdFol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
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
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton3, Me.ExhibeTodo, Me.ToolBarButton4, Me.Imprimir, Me.ToolBarButton2, Me.ToolBarButton5})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(535, 28)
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
        'Imprimir
        '
        Me.Imprimir.ImageIndex = 1
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.ToolTipText = "Imprimir folios"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 6
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.ToolTipText = "Grafica de ventas anuales del grupo seleccionado"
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
        Me.imlToolBar.Images.SetKeyName(6, "GRAPH07.ICO")
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Grupo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label2, "Grupo")
        '
        'txtGpo
        '
        Me.txtGpo.Location = New System.Drawing.Point(8, 24)
        Me.txtGpo.MaxLength = 3
        Me.txtGpo.Name = "txtGpo"
        Me.txtGpo.Size = New System.Drawing.Size(46, 20)
        Me.txtGpo.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtGpo, "Grupo")
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(60, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Año"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "Año")
        '
        'txtAno
        '
        Me.txtAno.Location = New System.Drawing.Point(60, 24)
        Me.txtAno.MaxLength = 4
        Me.txtAno.Name = "txtAno"
        Me.txtAno.Size = New System.Drawing.Size(46, 20)
        Me.txtAno.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtAno, "Año")
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg.Location = New System.Drawing.Point(347, 620)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(45, 16)
        Me.lblReg.TabIndex = 99
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReg, "Número de registros")
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(8, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 15)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "P"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label5, "Venta Promedio")
        '
        'chkPrm
        '
        Me.chkPrm.AutoSize = True
        Me.chkPrm.Location = New System.Drawing.Point(12, 29)
        Me.chkPrm.Name = "chkPrm"
        Me.chkPrm.Size = New System.Drawing.Size(15, 14)
        Me.chkPrm.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.chkPrm, "Venta Promedio")
        Me.chkPrm.UseVisualStyleBackColor = True
        '
        'cmnuConGpo
        '
        Me.cmnuConGpo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuGpo})
        '
        'cmnuGpo
        '
        Me.cmnuGpo.Index = 0
        Me.cmnuGpo.Text = "&Consultar grupos"
        '
        'cmnuSel
        '
        Me.cmnuSel.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConSel})
        '
        'mnuConSel
        '
        Me.mnuConSel.Index = 0
        Me.mnuConSel.Text = "&Consultar selecciones"
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(9, 624)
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
        Me.GroupBox1.Size = New System.Drawing.Size(521, 574)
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
        Me.grdFol.Size = New System.Drawing.Size(506, 548)
        Me.grdFol.TabIndex = 57
        Me.grdFol.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdFol
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Gpo, Me.NomGpo, Me.Ano, Me.Vta, Me.Prm})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tabFol"
        Me.DataGridTableStyle1.ReadOnly = True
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
        Me.Gpo.Width = 50
        '
        'NomGpo
        '
        Me.NomGpo.Format = ""
        Me.NomGpo.FormatInfo = Nothing
        Me.NomGpo.HeaderText = "Grupo"
        Me.NomGpo.MappingName = "aNomGpo"
        Me.NomGpo.NullText = ""
        Me.NomGpo.ReadOnly = True
        Me.NomGpo.Width = 190
        '
        'Ano
        '
        Me.Ano.Format = ""
        Me.Ano.FormatInfo = Nothing
        Me.Ano.HeaderText = "Año"
        Me.Ano.MappingName = "aAno"
        Me.Ano.NullText = ""
        Me.Ano.ReadOnly = True
        Me.Ano.Width = 40
        '
        'Vta
        '
        Me.Vta.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Vta.Format = "#,##0.00"
        Me.Vta.FormatInfo = Nothing
        Me.Vta.HeaderText = "Venta  ."
        Me.Vta.MappingName = "aVta"
        Me.Vta.NullText = ""
        Me.Vta.ReadOnly = True
        Me.Vta.Width = 95
        '
        'Prm
        '
        Me.Prm.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Prm.Format = "#,##0.00"
        Me.Prm.FormatInfo = Nothing
        Me.Prm.HeaderText = "Promedio  ."
        Me.Prm.MappingName = "aPrm"
        Me.Prm.NullText = ""
        Me.Prm.Width = 75
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtAno)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtGpo)
        Me.GroupBox2.Location = New System.Drawing.Point(398, 612)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(124, 48)
        Me.GroupBox2.TabIndex = 67
        Me.GroupBox2.TabStop = False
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
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.chkPrm)
        Me.GroupBox4.Location = New System.Drawing.Point(299, 607)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(33, 54)
        Me.GroupBox4.TabIndex = 113
        Me.GroupBox4.TabStop = False
        '
        'frmVen_ConGpoVta
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(535, 668)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVen_ConGpoVta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas - Consultar Ventas Anuales por Grupo"
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdFol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
