Option Strict Off
Option Explicit On
Partial Public Class frmVen_ModifVenta
	Inherits System.Windows.Forms.Form
End Class
