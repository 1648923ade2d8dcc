Public Class frmVen_AnoOperacion
    Inherits System.Windows.Forms.Form
End Class
