Public Class frmVen_ConsultarClientes
    Inherits System.Windows.Forms.Form
End Class
