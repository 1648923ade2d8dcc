Public Class frmVen_ConAgr
    Inherits System.Windows.Forms.Form
End Class
