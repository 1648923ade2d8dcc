<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVen_ConsultarSaldosVencidos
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
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents ExhibeTodo As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdSal As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents FolSal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecSal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents CliSal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomSal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents AgeSal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents VtaSal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents CarSal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents AboSal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents SalSal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents lblSalVen As System.Windows.Forms.Label
    Friend WithEvents fraFec As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents lblAse As System.Windows.Forms.Label
    Friend WithEvents cmsCli As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsAge As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarAgentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkRep As System.Windows.Forms.CheckBox

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ExhibeTodo = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdSal = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.FolSal = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.FecSal = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.CliSal = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.NomSal = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.AgeSal = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.VtaSal = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.CarSal = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.AboSal = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.SalSal = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.lblReg = New System.Windows.Forms.Label
        Me.lblSalVen = New System.Windows.Forms.Label
        Me.fraFec = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblCli = New System.Windows.Forms.Label
        Me.lblAse = New System.Windows.Forms.Label
        Me.cmsCli = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsAge = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarAgentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkRep = New System.Windows.Forms.CheckBox
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdSal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraFec.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.cmsCli.SuspendLayout()
        Me.cmsAge.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ExhibeTodo, Me.ToolBarButton3, Me.Imprimir})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(966, 28)
        Me.tbaPrincipal.TabIndex = 64
        Me.tbaPrincipal.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ExhibeTodo
        '
        Me.ExhibeTodo.Name = "ExhibeTodo"
        Me.ExhibeTodo.Text = "Exhibe todo"
        Me.ExhibeTodo.ToolTipText = "Exhibe Todo"
        '
        'Imprimir
        '
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.Text = "Imprimir"
        Me.Imprimir.ToolTipText = "Imprimir"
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
        Me.GroupBox1.Controls.Add(Me.grdSal)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(952, 558)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'grdSal
        '
        Me.grdSal.CaptionForeColor = System.Drawing.Color.White
        Me.grdSal.DataMember = ""
        Me.grdSal.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdSal.Location = New System.Drawing.Point(8, 8)
        Me.grdSal.Name = "grdSal"
        Me.grdSal.ReadOnly = True
        Me.grdSal.Size = New System.Drawing.Size(936, 542)
        Me.grdSal.TabIndex = 57
        Me.grdSal.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdSal
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.FolSal, Me.FecSal, Me.CliSal, Me.NomSal, Me.AgeSal, Me.VtaSal, Me.CarSal, Me.AboSal, Me.SalSal})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "grdSal"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'FolSal
        '
        Me.FolSal.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.FolSal.Format = ""
        Me.FolSal.FormatInfo = Nothing
        Me.FolSal.HeaderText = "Folio"
        Me.FolSal.MappingName = "aFol"
        Me.FolSal.NullText = ""
        Me.FolSal.ReadOnly = True
        Me.FolSal.Width = 60
        '
        'FecSal
        '
        Me.FecSal.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.FecSal.Format = "dd/MM/yyyy"
        Me.FecSal.FormatInfo = Nothing
        Me.FecSal.HeaderText = "Fecha"
        Me.FecSal.MappingName = "aFecDoc"
        Me.FecSal.NullText = ""
        Me.FecSal.ReadOnly = True
        Me.FecSal.Width = 75
        '
        'CliSal
        '
        Me.CliSal.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.CliSal.Format = ""
        Me.CliSal.FormatInfo = Nothing
        Me.CliSal.HeaderText = "Cliente"
        Me.CliSal.MappingName = "aCli"
        Me.CliSal.NullText = ""
        Me.CliSal.ReadOnly = True
        Me.CliSal.Width = 50
        '
        'NomSal
        '
        Me.NomSal.Format = ""
        Me.NomSal.FormatInfo = Nothing
        Me.NomSal.HeaderText = "            Nombre del cliente"
        Me.NomSal.MappingName = "aNomCli"
        Me.NomSal.NullText = ""
        Me.NomSal.ReadOnly = True
        Me.NomSal.Width = 260
        '
        'AgeSal
        '
        Me.AgeSal.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.AgeSal.Format = ""
        Me.AgeSal.FormatInfo = Nothing
        Me.AgeSal.HeaderText = "Ase"
        Me.AgeSal.MappingName = "aAge"
        Me.AgeSal.NullText = ""
        Me.AgeSal.ReadOnly = True
        Me.AgeSal.Width = 40
        '
        'VtaSal
        '
        Me.VtaSal.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.VtaSal.Format = "#,##0.00"
        Me.VtaSal.FormatInfo = Nothing
        Me.VtaSal.HeaderText = "Venta"
        Me.VtaSal.MappingName = "aSub2"
        Me.VtaSal.NullText = ""
        Me.VtaSal.ReadOnly = True
        Me.VtaSal.Width = 100
        '
        'CarSal
        '
        Me.CarSal.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.CarSal.Format = "#,##0.00"
        Me.CarSal.FormatInfo = Nothing
        Me.CarSal.HeaderText = "Cargos vencidos"
        Me.CarSal.MappingName = "aCar"
        Me.CarSal.NullText = ""
        Me.CarSal.ReadOnly = True
        Me.CarSal.Width = 100
        '
        'AboSal
        '
        Me.AboSal.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.AboSal.Format = "#,##0.00"
        Me.AboSal.FormatInfo = Nothing
        Me.AboSal.HeaderText = "Abonos"
        Me.AboSal.MappingName = "aAbo"
        Me.AboSal.NullText = ""
        Me.AboSal.ReadOnly = True
        Me.AboSal.Width = 100
        '
        'SalSal
        '
        Me.SalSal.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.SalSal.Format = "#,##0.00"
        Me.SalSal.FormatInfo = Nothing
        Me.SalSal.HeaderText = "Saldo vencido"
        Me.SalSal.MappingName = "aSalVen"
        Me.SalSal.NullText = ""
        Me.SalSal.ReadOnly = True
        Me.SalSal.Width = 100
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
        'lblSalVen
        '
        Me.lblSalVen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSalVen.Location = New System.Drawing.Point(803, 593)
        Me.lblSalVen.Name = "lblSalVen"
        Me.lblSalVen.Size = New System.Drawing.Size(100, 16)
        Me.lblSalVen.TabIndex = 102
        Me.lblSalVen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSalVen, "Total de saldo vencido")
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
        'dtpFechaIni
        '
        Me.dtpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaIni.Location = New System.Drawing.Point(8, 26)
        Me.dtpFechaIni.Name = "dtpFechaIni"
        Me.dtpFechaIni.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaIni.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.dtpFechaIni, "Fecha inicial")
        '
        'dtpFechaFin
        '
        Me.dtpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaFin.Location = New System.Drawing.Point(96, 26)
        Me.dtpFechaFin.Name = "dtpFechaFin"
        Me.dtpFechaFin.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaFin.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.dtpFechaFin, "Fecha final")
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblAse)
        Me.GroupBox5.Controls.Add(Me.lblCli)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Location = New System.Drawing.Point(470, 604)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(86, 54)
        Me.GroupBox5.TabIndex = 105
        Me.GroupBox5.TabStop = False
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
        'lblCli
        '
        Me.lblCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCli.ContextMenuStrip = Me.cmsCli
        Me.lblCli.Location = New System.Drawing.Point(5, 26)
        Me.lblCli.Name = "lblCli"
        Me.lblCli.Size = New System.Drawing.Size(40, 21)
        Me.lblCli.TabIndex = 107
        Me.lblCli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCli, "Clic derecho para consultar clientes")
        '
        'lblAse
        '
        Me.lblAse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAse.ContextMenuStrip = Me.cmsAge
        Me.lblAse.Location = New System.Drawing.Point(45, 26)
        Me.lblAse.Name = "lblAse"
        Me.lblAse.Size = New System.Drawing.Size(32, 21)
        Me.lblAse.TabIndex = 108
        Me.lblAse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblAse, "Clic derecho para consultar asesores")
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
        Me.ConsultarAgentesToolStripMenuItem.Text = "&Consultar asesores"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.chkRep)
        Me.GroupBox4.Location = New System.Drawing.Point(568, 604)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(38, 54)
        Me.GroupBox4.TabIndex = 111
        Me.GroupBox4.TabStop = False
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(8, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 15)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "T"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label5, "Reporte de saldos de televentas")
        '
        'chkRep
        '
        Me.chkRep.AutoSize = True
        Me.chkRep.Location = New System.Drawing.Point(12, 29)
        Me.chkRep.Name = "chkRep"
        Me.chkRep.Size = New System.Drawing.Size(15, 14)
        Me.chkRep.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.chkRep, "Reporte de saldos de televentas")
        Me.chkRep.UseVisualStyleBackColor = True
        '
        'frmVen_ConsultarSaldosVencidos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(966, 668)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.fraFec)
        Me.Controls.Add(Me.lblSalVen)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVen_ConsultarSaldosVencidos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas - Saldos Vencidos"
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdSal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraFec.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.cmsCli.ResumeLayout(False)
        Me.cmsAge.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
