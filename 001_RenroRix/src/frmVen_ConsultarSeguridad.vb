Public Class frmVen_ConsultarSeguridad
    Inherits System.Windows.Forms.Form
End Class
