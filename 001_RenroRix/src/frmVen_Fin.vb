Public Class frmVen_Fin
    Inherits System.Windows.Forms.Form
End Class
