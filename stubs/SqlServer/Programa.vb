' Stand-in for Microsoft SQL Server (SQL Server can't be had here).
' It listens on 127.0.0.1 and speaks just enough TDS 7.4 for Mono's System.Data.SqlClient:
' PRELOGIN (encryption not supported), LOGIN7, SQL batches, RPC sp_executesql and attention.
' Every statement goes to MariaDB through MySqlConnector, one MariaDB database per catalog name;
' Traductor rewrites only what MariaDB can't read of the SQL the code sends.
'
' Start: dotnet SqlServer.dll [port] [user] [password]   (port 1435, user sa, password <PASSWORD>)
' Settings also from the environment: SQLSERVER_USUARIO, SQLSERVER_PASSWORD and MARIADB_CONEXION
' (a MySqlConnector connection string; default root over the unix socket, as stubs/mariadb.sh leaves it).
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Programa

    Friend Usuario As String
    Friend Password As String
    Friend CadenaMariaDB As String

    Sub Main(args As String())
        Dim puerto = If(args.Length > 0, CInt(args(0)), 1435)
        Usuario = If(args.Length > 1, args(1), If(Environment.GetEnvironmentVariable("SQLSERVER_USUARIO"), "sa"))
        Password = If(args.Length > 2, args(2), If(Environment.GetEnvironmentVariable("SQLSERVER_PASSWORD"), "<PASSWORD>"))
        CadenaMariaDB = If(Environment.GetEnvironmentVariable("MARIADB_CONEXION"),
            "Server=/run/mysqld/mysqld.sock;Protocol=Unix;User ID=root;Pooling=False;" &
            "GuidFormat=None;ConvertZeroDateTime=True;NoBackslashEscapes=True;DefaultCommandTimeout=0;CharacterSet=utf8mb4")

        Dim escucha As New TcpListener(IPAddress.Loopback, puerto)
        escucha.Start()
        Console.WriteLine("SQL Server stand-in escuchando en 127.0.0.1," & puerto)
        Do
            Dim sesion As New Sesion(escucha.AcceptTcpClient())
            Dim hilo As New Thread(AddressOf sesion.Atender) With {.IsBackground = True}
            hilo.Start()
        Loop
    End Sub

End Module
