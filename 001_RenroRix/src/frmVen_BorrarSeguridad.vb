Public Class frmVen_BorrarSeguridad
    Inherits System.Windows.Forms.Form
End Class
