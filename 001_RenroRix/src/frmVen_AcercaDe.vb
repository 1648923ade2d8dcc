Public Class frmVen_AcercaDe
    Inherits System.Windows.Forms.Form
End Class
