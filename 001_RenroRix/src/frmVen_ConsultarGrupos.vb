Public Class frmVen_ConsultarGrupos
    Inherits System.Windows.Forms.Form
End Class
