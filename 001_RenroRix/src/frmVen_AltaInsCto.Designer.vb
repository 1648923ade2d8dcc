<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVen_AltaInsCto
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVen_AltaInsCto))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Grabar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.Cancelar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Asignar = New System.Windows.Forms.ToolBarButton
        Me.cmnuConIns = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarInsumosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdIns = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.lblReg = New System.Windows.Forms.Label
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.Insumo = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Descrip = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Tca = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.UltCto = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.UltFec = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Costo = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Fecha = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Dif = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.PorInc = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Precio = New RenroRix.DataGridTextBoxColumnNoActiveCell
        Me.Porc = New RenroRix.DataGridTextBoxColumnNoActiveCell
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuConIns.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.imlToolBar.Images.SetKeyName(19, "GROUP.BMP")
        Me.imlToolBar.Images.SetKeyName(20, "CUST.ICO")
        Me.imlToolBar.Images.SetKeyName(21, "j0315542.jpg")
        Me.imlToolBar.Images.SetKeyName(22, "DATAGRID.BMP")
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'PBar1
        '
        Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBar1.Location = New System.Drawing.Point(0, 651)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(992, 16)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 112
        Me.ToolTip1.SetToolTip(Me.PBar1, "Avance")
        Me.PBar1.Visible = False
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton9, Me.ToolBarButton1, Me.Grabar, Me.ToolBarButton11, Me.Cancelar, Me.ToolBarButton13, Me.Imprimir, Me.ToolBarButton2, Me.Asignar})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(992, 28)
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
        Me.Imprimir.ToolTipText = "Imprimir"
        Me.Imprimir.Visible = False
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Asignar
        '
        Me.Asignar.ImageIndex = 14
        Me.Asignar.Name = "Asignar"
        Me.Asignar.ToolTipText = "Asignar último costo"
        '
        'cmnuConIns
        '
        Me.cmnuConIns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarInsumosToolStripMenuItem})
        Me.cmnuConIns.Name = "cmnuConIns"
        Me.cmnuConIns.Size = New System.Drawing.Size(174, 26)
        '
        'ConsultarInsumosToolStripMenuItem
        '
        Me.ConsultarInsumosToolStripMenuItem.Name = "ConsultarInsumosToolStripMenuItem"
        Me.ConsultarInsumosToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ConsultarInsumosToolStripMenuItem.Text = "&Consultar insumos"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdIns)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(968, 583)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'grdIns
        '
        Me.grdIns.CaptionForeColor = System.Drawing.Color.White
        Me.grdIns.CaptionText = "INSUMOS"
        Me.grdIns.CaptionVisible = False
        Me.grdIns.DataMember = ""
        Me.grdIns.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdIns.Location = New System.Drawing.Point(5, 11)
        Me.grdIns.Name = "grdIns"
        Me.grdIns.ReadOnly = True
        Me.grdIns.Size = New System.Drawing.Size(957, 566)
        Me.grdIns.TabIndex = 0
        Me.grdIns.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdIns
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Insumo, Me.Descrip, Me.Tca, Me.UltCto, Me.UltFec, Me.Costo, Me.Fecha, Me.Dif, Me.PorInc, Me.Precio, Me.Porc})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tabIns"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg.Location = New System.Drawing.Point(934, 620)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(40, 16)
        Me.lblReg.TabIndex = 90
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(12, 623)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 81
        Me.PicLogo.TabStop = False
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
        Me.Descrip.HeaderText = "            Descripción"
        Me.Descrip.MappingName = "aDes"
        Me.Descrip.NullText = ""
        Me.Descrip.ReadOnly = True
        Me.Descrip.Width = 246
        '
        'Tca
        '
        Me.Tca.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Tca.Format = "#0.0000"
        Me.Tca.FormatInfo = Nothing
        Me.Tca.HeaderText = "Tca  ."
        Me.Tca.MappingName = "aTca"
        Me.Tca.NullText = ""
        Me.Tca.ReadOnly = True
        Me.Tca.Width = 60
        '
        'UltCto
        '
        Me.UltCto.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.UltCto.Format = "#,##0.00"
        Me.UltCto.FormatInfo = Nothing
        Me.UltCto.HeaderText = "Ult Compra  ."
        Me.UltCto.MappingName = "aUltCto"
        Me.UltCto.NullText = ""
        Me.UltCto.ReadOnly = True
        Me.UltCto.Width = 75
        '
        'UltFec
        '
        Me.UltFec.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.UltFec.Format = ""
        Me.UltFec.FormatInfo = Nothing
        Me.UltFec.HeaderText = "Ult Fecha"
        Me.UltFec.MappingName = "aUltFec"
        Me.UltFec.NullText = ""
        Me.UltFec.ReadOnly = True
        Me.UltFec.Width = 70
        '
        'Costo
        '
        Me.Costo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Costo.Format = "#,##0.00"
        Me.Costo.FormatInfo = Nothing
        Me.Costo.HeaderText = "Costo Act  ."
        Me.Costo.MappingName = "aCto"
        Me.Costo.NullText = ""
        Me.Costo.ReadOnly = True
        Me.Costo.Width = 75
        '
        'Fecha
        '
        Me.Fecha.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Fecha.Format = ""
        Me.Fecha.FormatInfo = Nothing
        Me.Fecha.HeaderText = "Fecha Act"
        Me.Fecha.MappingName = "aFec"
        Me.Fecha.NullText = ""
        Me.Fecha.ReadOnly = True
        Me.Fecha.Width = 70
        '
        'Dif
        '
        Me.Dif.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Dif.Format = ""
        Me.Dif.FormatInfo = Nothing
        Me.Dif.HeaderText = "Dif  ."
        Me.Dif.MappingName = "aDif"
        Me.Dif.NullText = ""
        Me.Dif.ReadOnly = True
        Me.Dif.Width = 75
        '
        'PorInc
        '
        Me.PorInc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.PorInc.Format = "#0.00"
        Me.PorInc.FormatInfo = Nothing
        Me.PorInc.HeaderText = "Inc%  ."
        Me.PorInc.MappingName = "aPorInc"
        Me.PorInc.NullText = ""
        Me.PorInc.ReadOnly = True
        Me.PorInc.Width = 50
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
        Me.Precio.Width = 75
        '
        'Porc
        '
        Me.Porc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Porc.Format = "##0.00"
        Me.Porc.FormatInfo = Nothing
        Me.Porc.HeaderText = "%  ."
        Me.Porc.MappingName = "aPor"
        Me.Porc.NullText = ""
        Me.Porc.ReadOnly = True
        Me.Porc.Width = 50
        '
        'frmVen_AltaInsCto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 667)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.lblReg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmVen_AltaInsCto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Ventas  -  Actualizar costo"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuConIns.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdIns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Grabar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Cancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdIns As System.Windows.Forms.DataGrid
    Friend WithEvents cmnuConIns As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarInsumosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Insumo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Descrip As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Precio As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents Costo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fecha As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Porc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents UltCto As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents UltFec As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Asignar As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Dif As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PorInc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tca As DataGridTextBoxColumnNoActiveCell
End Class
