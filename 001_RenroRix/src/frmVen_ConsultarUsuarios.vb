Public Class frmVen_ConsultarUsuarios
    Inherits System.Windows.Forms.Form
End Class
