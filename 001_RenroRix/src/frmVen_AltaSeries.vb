Public Class frmVen_AltaSeries
    Inherits System.Windows.Forms.Form
End Class
