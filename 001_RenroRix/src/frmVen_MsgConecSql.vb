''' <summary>
''' Shows a status message and pumps events so it paints before blocking work.
''' </summary>
Public Class frmVen_MsgConecSql

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Overloads Sub Show(ByVal Message As String)
        lblStatus.Text = Message
        Show()
        Application.DoEvents()
    End Sub

End Class
