Public Class frmVen_Splash
    Inherits System.Windows.Forms.Form
End Class
