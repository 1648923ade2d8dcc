Public Class frmPol_Acceso
    Inherits System.Windows.Forms.Form
End Class
