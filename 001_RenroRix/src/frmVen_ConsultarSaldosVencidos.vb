Public Class frmVen_ConsultarSaldosVencidos
    Inherits System.Windows.Forms.Form
End Class
