<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVen_Fin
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

    Friend WithEvents lblFin As System.Windows.Forms.Label
    Friend WithEvents tmrFin As System.Windows.Forms.Timer

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblFin = New System.Windows.Forms.Label
        Me.tmrFin = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblFin
        '
        Me.lblFin.Location = New System.Drawing.Point(8, 16)
        Me.lblFin.Name = "lblFin"
        Me.lblFin.Size = New System.Drawing.Size(264, 20)
        Me.lblFin.TabIndex = 0
        Me.lblFin.Text = "Cerrando el Sistema de Ventas..."
        Me.lblFin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrFin
        '
        Me.tmrFin.Interval = 1000
        '
        'frmVen_Fin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(280, 68)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblFin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVen_Fin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ventas"
        Me.ResumeLayout(False)

    End Sub

End Class
