<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVen_BorrarSeguridad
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
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents Borrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdSeg As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents ConSeg As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecSeg As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents UsuSeg As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomSeg As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents SisSeg As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TipSeg As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ActSeg As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents fraFec As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker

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
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.Borrar = New System.Windows.Forms.ToolBarButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdSeg = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.ConSeg = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.FecSeg = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.UsuSeg = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.NomSeg = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.SisSeg = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.TipSeg = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.ActSeg = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.lblReg = New System.Windows.Forms.Label
        Me.fraFec = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdSeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraFec.SuspendLayout()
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
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.Borrar})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(966, 28)
        Me.tbaPrincipal.TabIndex = 64
        Me.tbaPrincipal.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'Borrar
        '
        Me.Borrar.Name = "Borrar"
        Me.Borrar.Text = "Borrar"
        Me.Borrar.ToolTipText = "Borrar los registros de seguridad del rango de fechas"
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
        Me.GroupBox1.Controls.Add(Me.grdSeg)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(952, 558)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'grdSeg
        '
        Me.grdSeg.CaptionForeColor = System.Drawing.Color.White
        Me.grdSeg.DataMember = ""
        Me.grdSeg.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdSeg.Location = New System.Drawing.Point(8, 8)
        Me.grdSeg.Name = "grdSeg"
        Me.grdSeg.ReadOnly = True
        Me.grdSeg.Size = New System.Drawing.Size(936, 542)
        Me.grdSeg.TabIndex = 57
        Me.grdSeg.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdSeg
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.ConSeg, Me.FecSeg, Me.UsuSeg, Me.NomSeg, Me.SisSeg, Me.TipSeg, Me.ActSeg})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "grdSeg"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'ConSeg
        '
        Me.ConSeg.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ConSeg.Format = ""
        Me.ConSeg.FormatInfo = Nothing
        Me.ConSeg.HeaderText = "No."
        Me.ConSeg.MappingName = "SegBitacora_Con"
        Me.ConSeg.NullText = ""
        Me.ConSeg.ReadOnly = True
        Me.ConSeg.Width = 50
        '
        'FecSeg
        '
        Me.FecSeg.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.FecSeg.Format = "dd/MM/yyyy HH:mm:ss"
        Me.FecSeg.FormatInfo = Nothing
        Me.FecSeg.HeaderText = "Fecha"
        Me.FecSeg.MappingName = "SegBitacora_Fec"
        Me.FecSeg.NullText = ""
        Me.FecSeg.ReadOnly = True
        Me.FecSeg.Width = 125
        '
        'UsuSeg
        '
        Me.UsuSeg.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.UsuSeg.Format = ""
        Me.UsuSeg.FormatInfo = Nothing
        Me.UsuSeg.HeaderText = "Usuario"
        Me.UsuSeg.MappingName = "SegBitacora_Usu"
        Me.UsuSeg.NullText = ""
        Me.UsuSeg.ReadOnly = True
        Me.UsuSeg.Width = 50
        '
        'NomSeg
        '
        Me.NomSeg.Format = ""
        Me.NomSeg.FormatInfo = Nothing
        Me.NomSeg.HeaderText = "   Nombre del usuario"
        Me.NomSeg.MappingName = "SegBitacora_Nom"
        Me.NomSeg.NullText = ""
        Me.NomSeg.ReadOnly = True
        Me.NomSeg.Width = 170
        '
        'SisSeg
        '
        Me.SisSeg.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.SisSeg.Format = ""
        Me.SisSeg.FormatInfo = Nothing
        Me.SisSeg.HeaderText = "Sis"
        Me.SisSeg.MappingName = "SegBitacora_Sis"
        Me.SisSeg.NullText = ""
        Me.SisSeg.ReadOnly = True
        Me.SisSeg.Width = 35
        '
        'TipSeg
        '
        Me.TipSeg.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TipSeg.Format = ""
        Me.TipSeg.FormatInfo = Nothing
        Me.TipSeg.HeaderText = "Tipo"
        Me.TipSeg.MappingName = "SegBitacora_Tip"
        Me.TipSeg.NullText = ""
        Me.TipSeg.ReadOnly = True
        Me.TipSeg.Width = 35
        '
        'ActSeg
        '
        Me.ActSeg.Format = ""
        Me.ActSeg.FormatInfo = Nothing
        Me.ActSeg.HeaderText = "   Actividad"
        Me.ActSeg.MappingName = "SegBitacora_Act"
        Me.ActSeg.NullText = ""
        Me.ActSeg.ReadOnly = True
        Me.ActSeg.Width = 430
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
        'frmVen_BorrarSeguridad
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(966, 668)
        Me.Controls.Add(Me.fraFec)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVen_BorrarSeguridad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas - Borrar Seguridad"
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdSeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraFec.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
