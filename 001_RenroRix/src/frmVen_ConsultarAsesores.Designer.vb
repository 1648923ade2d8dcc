<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVen_ConsultarAsesores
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
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents ExhibeTodo As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Insertar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Clave As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cve As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents xCve As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents xDesc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents grdAse As System.Windows.Forms.DataGrid
    Friend WithEvents CveAse As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NolAse As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NocAse As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents fraFec As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkRep As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkCms As System.Windows.Forms.CheckBox
    Friend WithEvents chkCms2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkTotMes As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DepAse As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NdpAse As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ZonAse As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NzoAse As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GpoAse As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NgpAse As DataGridTextBoxColumnNoActiveCell

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVen_ConsultarAsesores))
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ExhibeTodo = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.Insertar = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.lblReg = New System.Windows.Forms.Label
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkRep = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkCms = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkCms2 = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdAse = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.CveAse = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.NolAse = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.NocAse = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.DepAse = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.NdpAse = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.ZonAse = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.NzoAse = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.GpoAse = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.NgpAse = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.fraFec = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkTotMes = New System.Windows.Forms.CheckBox
        Me.GroupBox2.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdAse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraFec.SuspendLayout()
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
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton3, Me.ExhibeTodo, Me.ToolBarButton4, Me.Insertar, Me.ToolBarButton2, Me.Imprimir})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(966, 28)
        Me.tbaPrincipal.TabIndex = 64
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
        Me.Imprimir.ToolTipText = "Imprimir"
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(8, 24)
        Me.txtNombre.MaxLength = 60
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(312, 20)
        Me.txtNombre.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Descripción ")
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg.Location = New System.Drawing.Point(907, 593)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(45, 16)
        Me.lblReg.TabIndex = 101
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReg, "Número de registros")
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
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(8, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 15)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "S"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label5, "Reporte con subtotales por año")
        '
        'chkRep
        '
        Me.chkRep.AutoSize = True
        Me.chkRep.Location = New System.Drawing.Point(12, 29)
        Me.chkRep.Name = "chkRep"
        Me.chkRep.Size = New System.Drawing.Size(15, 14)
        Me.chkRep.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.chkRep, "Reporte con subtotales por año")
        Me.chkRep.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(30, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 15)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "Comisiones con Importe y porcentaje")
        '
        'chkCms
        '
        Me.chkCms.AutoSize = True
        Me.chkCms.Location = New System.Drawing.Point(34, 29)
        Me.chkCms.Name = "chkCms"
        Me.chkCms.Size = New System.Drawing.Size(15, 14)
        Me.chkCms.TabIndex = 73
        Me.ToolTip1.SetToolTip(Me.chkCms, "Comisiones con Importe y porcentaje")
        Me.chkCms.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(52, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "C"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label3, "Comisiones con Importe y porcentaje.  Comisionista.")
        '
        'chkCms2
        '
        Me.chkCms2.AutoSize = True
        Me.chkCms2.Location = New System.Drawing.Point(56, 29)
        Me.chkCms2.Name = "chkCms2"
        Me.chkCms2.Size = New System.Drawing.Size(15, 14)
        Me.chkCms2.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.chkCms2, "Comisiones con Importe y porcentaje.  Comisionista.")
        Me.chkCms2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(632, 610)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(328, 48)
        Me.GroupBox2.TabIndex = 63
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(312, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Búsqueda por descripción"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(16, 626)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(92, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 65
        Me.PicLogo.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdAse)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(952, 558)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'grdAse
        '
        Me.grdAse.CaptionForeColor = System.Drawing.Color.White
        Me.grdAse.DataMember = ""
        Me.grdAse.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdAse.Location = New System.Drawing.Point(8, 8)
        Me.grdAse.Name = "grdAse"
        Me.grdAse.ReadOnly = True
        Me.grdAse.Size = New System.Drawing.Size(936, 542)
        Me.grdAse.TabIndex = 57
        Me.grdAse.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdAse
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.CveAse, Me.NolAse, Me.NocAse, Me.DepAse, Me.NdpAse, Me.ZonAse, Me.NzoAse, Me.GpoAse, Me.NgpAse})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "grdAse"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'CveAse
        '
        Me.CveAse.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.CveAse.Format = ""
        Me.CveAse.FormatInfo = Nothing
        Me.CveAse.HeaderText = "Clave"
        Me.CveAse.MappingName = "aCve"
        Me.CveAse.NullText = ""
        Me.CveAse.ReadOnly = True
        Me.CveAse.Width = 50
        '
        'NolAse
        '
        Me.NolAse.Format = ""
        Me.NolAse.FormatInfo = Nothing
        Me.NolAse.HeaderText = "            Nombre del asesor"
        Me.NolAse.MappingName = "aNol"
        Me.NolAse.NullText = ""
        Me.NolAse.ReadOnly = True
        Me.NolAse.Width = 180
        '
        'NocAse
        '
        Me.NocAse.Format = ""
        Me.NocAse.FormatInfo = Nothing
        Me.NocAse.HeaderText = "   Nombre corto"
        Me.NocAse.MappingName = "aNoc"
        Me.NocAse.NullText = ""
        Me.NocAse.ReadOnly = True
        Me.NocAse.Width = 110
        '
        'DepAse
        '
        Me.DepAse.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DepAse.Format = ""
        Me.DepAse.FormatInfo = Nothing
        Me.DepAse.HeaderText = "Depto"
        Me.DepAse.MappingName = "aDep"
        Me.DepAse.NullText = ""
        Me.DepAse.ReadOnly = True
        Me.DepAse.Width = 40
        '
        'NdpAse
        '
        Me.NdpAse.Format = ""
        Me.NdpAse.FormatInfo = Nothing
        Me.NdpAse.HeaderText = "   Departamento"
        Me.NdpAse.MappingName = "aNdp"
        Me.NdpAse.NullText = ""
        Me.NdpAse.ReadOnly = True
        Me.NdpAse.Width = 140
        '
        'ZonAse
        '
        Me.ZonAse.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ZonAse.Format = ""
        Me.ZonAse.FormatInfo = Nothing
        Me.ZonAse.HeaderText = "Zona"
        Me.ZonAse.MappingName = "aZon"
        Me.ZonAse.NullText = ""
        Me.ZonAse.ReadOnly = True
        Me.ZonAse.Width = 40
        '
        'NzoAse
        '
        Me.NzoAse.Format = ""
        Me.NzoAse.FormatInfo = Nothing
        Me.NzoAse.HeaderText = "   Nombre de zona"
        Me.NzoAse.MappingName = "aNzo"
        Me.NzoAse.NullText = ""
        Me.NzoAse.ReadOnly = True
        Me.NzoAse.Width = 140
        '
        'GpoAse
        '
        Me.GpoAse.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.GpoAse.Format = ""
        Me.GpoAse.FormatInfo = Nothing
        Me.GpoAse.HeaderText = "Grupo"
        Me.GpoAse.MappingName = "aGpo"
        Me.GpoAse.NullText = ""
        Me.GpoAse.ReadOnly = True
        Me.GpoAse.Width = 40
        '
        'NgpAse
        '
        Me.NgpAse.Format = ""
        Me.NgpAse.FormatInfo = Nothing
        Me.NgpAse.HeaderText = "   Nombre de grupo"
        Me.NgpAse.MappingName = "aNgp"
        Me.NgpAse.NullText = ""
        Me.NgpAse.ReadOnly = True
        Me.NgpAse.Width = 140
        '
        'fraFec
        '
        Me.fraFec.Controls.Add(Me.Label11)
        Me.fraFec.Controls.Add(Me.dtpFechaIni)
        Me.fraFec.Controls.Add(Me.dtpFechaFin)
        Me.fraFec.Controls.Add(Me.Label12)
        Me.fraFec.Location = New System.Drawing.Point(266, 604)
        Me.fraFec.Name = "fraFec"
        Me.fraFec.Size = New System.Drawing.Size(192, 54)
        Me.fraFec.TabIndex = 104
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
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkTotMes)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.chkCms2)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.chkCms)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.chkRep)
        Me.GroupBox4.Location = New System.Drawing.Point(485, 604)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(106, 54)
        Me.GroupBox4.TabIndex = 111
        Me.GroupBox4.TabStop = False
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(74, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 15)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "M"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label4, "Total por mes")
        '
        'chkTotMes
        '
        Me.chkTotMes.AutoSize = True
        Me.chkTotMes.Location = New System.Drawing.Point(78, 29)
        Me.chkTotMes.Name = "chkTotMes"
        Me.chkTotMes.Size = New System.Drawing.Size(15, 14)
        Me.chkTotMes.TabIndex = 78
        Me.ToolTip1.SetToolTip(Me.chkTotMes, "Total por mes")
        Me.chkTotMes.UseVisualStyleBackColor = True
        '
        'frmVen_ConsultarAsesores
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(966, 668)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.fraFec)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVen_ConsultarAsesores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas - Consultar Asesores"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdAse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraFec.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
