Public Class frmVen_ConsultarInsumos
    Inherits System.Windows.Forms.Form
End Class
