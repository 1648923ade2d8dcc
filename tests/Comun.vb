' Ayudas de las pruebas: las cadenas de conexión que el arranque pondría, contra el sustituto de SQL Server.
Public Module Comun
    Public Const Servidor As String = "servidor.example,1435"
    Public Const Psw As String = "<PASSWORD>"

    Public Function Conexion(ByVal strBD As String) As String
        Return "Data Source=" & Servidor & ";User ID=sa;Password=" & Psw & ";Initial Catalog=" & strBD & ";POOLING=FALSE"
    End Function

    ''' <summary>Pone las variables del módulo como las deja el arranque de RenroRix tras la licencia y el acceso.</summary>
    Public Sub PreparaModulo()
        modSvrSql = Servidor : modPswSql = Psw : modCnx = 2
        modClaveLicencia = "000001" : modAno = "2026" : modSistema = 38
        modstrBDSEG = "BDSeg" : modstrBDPol = "BDPol"
        modstrBDOpe = "BDOpe_000001_2026" : modstrBDCxc = "BDCxc_000001_2026" : modstrBDCnt = "BDCnt_000001_2026"
        modstrCnnBDSEG = Conexion(modstrBDSEG) : modstrcnnBDPol = Conexion(modstrBDPol) : modstrcnnBDOpe = Conexion(modstrBDOpe)
        modstrcnnBDCxc = Conexion(modstrBDCxc) : modstrcnnBDCnt = Conexion(modstrBDCnt)
        modClaveUsuario = "0001" : modClaveUsuarioAcceso = "0001" : modNombreUsuarioAcceso = "Usuario de Prueba"
        modNombreEmpresa = "Empresa de Prueba" : modAccesoAutorizado = True : modPassword = True
        modOpciones = StrDup(100, "1") : mVecPol = StrDup(100, "0") : modVecFac = StrDup(250, "0") : modTca = 1D
    End Sub

    ''' <summary>Ejecuta en una base las sentencias separadas por ";".</summary>
    Public Sub Ejecuta(ByVal strBD As String, ByVal strSql As String)
        Using cnn As New SqlConnection(Conexion(strBD))
            cnn.Open()
            For Each s In strSql.Split(";"c)
                If s.Trim <> "" Then
                    Using cmd As New SqlCommand(s, cnn)
                        cmd.ExecuteNonQuery()
                    End Using
                End If
            Next
        End Using
    End Sub

    Private Const Miembros As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance

    ''' <summary>Llama a un método de una forma (sus manejadores son privados), como lo haría su evento.</summary>
    Public Function Llama(ByVal obj As Object, ByVal strNombre As String, ParamArray args As Object()) As Object
        Return obj.GetType.GetMethod(strNombre, Miembros).Invoke(obj, args)
    End Function

    ''' <summary>Un campo o control de una forma por su nombre.</summary>
    Public Function Campo(ByVal obj As Object, ByVal strNombre As String) As Object
        Dim fld = obj.GetType.GetField(strNombre, Miembros)
        If fld IsNot Nothing Then Return fld.GetValue(obj)
        Return obj.GetType.GetProperty(strNombre, Miembros).GetValue(obj)
    End Function

    ''' <summary>Ejecuta una consulta escalar en una base (para comprobar lo que grabó un trabajo).</summary>
    Public Function Escalar(ByVal strBD As String, ByVal strSql As String) As Object
        Using cnn As New SqlConnection(Conexion(strBD))
            cnn.Open()
            Return New SqlCommand(strSql, cnn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>Un control de una forma por su nombre.</summary>
    Public Function Caja(ByVal frm As Object, ByVal strNombre As String) As Control
        Return CType(Campo(frm, strNombre), Control)
    End Function

    ''' <summary>Pulsa Enter en una caja: pone el texto y llama a su manejador KeyDown.</summary>
    Public Sub Enter(ByVal frm As Object, ByVal strCaja As String, ByVal strTexto As String)
        Caja(frm, strCaja).Text = strTexto
        Llama(frm, strCaja & "_KeyDown", Caja(frm, strCaja), New KeyEventArgs(Keys.Enter))
        Application.DoEvents()
    End Sub

    ''' <summary>Pulsa el botón intBoton (su lugar en tbaPrincipal.Buttons) de la barra de la forma.</summary>
    Public Sub Boton(ByVal frm As Object, ByVal intBoton As Integer)
        Dim tba = CType(Campo(frm, "tbaPrincipal"), ToolBar)
        Llama(frm, "tbaPrincipal_ButtonClick", tba, New ToolBarButtonClickEventArgs(tba.Buttons(intBoton)))
        Application.DoEvents()
    End Sub

    ''' <summary>Un importe leído de la base; -1 si no hay valor.</summary>
    Public Function Num(ByVal o As Object) As Decimal
        Return If(o Is Nothing OrElse IsDBNull(o), -1D, CDec(o))
    End Function
End Module
