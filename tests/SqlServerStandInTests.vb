' Pruebas del sustituto de SQL Server (stubs/SqlServer): SqlClient de Mono contra 127.0.0.1,1435.
Imports System.Data
Imports System.Data.SqlClient
Imports Xunit

Public Class SqlServerStandInTests

    Private Const strCnn As String = "Data Source=127.0.0.1,1435;User ID=sa;Password=<PASSWORD>;Initial Catalog=tdsprueba;POOLING=FALSE"

    Private Shared Sub Ejecuta(ByVal cnn As SqlConnection, ByVal strSql As String)
        Dim cmd As New SqlCommand(strSql, cnn)
        cmd.ExecuteNonQuery()
    End Sub

    Private Shared Function AbreConexion() As SqlConnection
        Using cnnMaster As New SqlConnection(strCnn.Replace("tdsprueba", ""))
            cnnMaster.Open()
            Ejecuta(cnnMaster, "CREATE DATABASE IF NOT EXISTS tdsprueba")
        End Using
        Dim cnn As New SqlConnection(strCnn)
        cnn.Open()
        Return cnn
    End Function

    <Fact>
    Public Sub Login_ConPasswordErroneo_LanzaSqlException()
        Using cnn As New SqlConnection(strCnn.Replace("<PASSWORD>", "incorrecto"))
            Dim ex = Assert.Throws(Of SqlException)(Sub() cnn.Open())
            Assert.Equal(18456, ex.Number)
        End Using
    End Sub

    <Fact>
    Public Sub Parametros_TiposIdaYVuelta()
        Using cnn = AbreConexion()
            Ejecuta(cnn, "DROP TABLE IF EXISTS tmpTipos")
            Ejecuta(cnn, "CREATE TABLE tmpTipos (Tip_Con int PRIMARY KEY IDENTITY, Tip_Ent int, Tip_Imp decimal(18, 2), " &
                "Tip_Des varchar(40), Tip_Fec datetime, Tip_Act bit, Tip_Nul int)")
            Try
                Dim cmd As New SqlCommand("INSERT INTO tmpTipos VALUES (@Ent,@Imp,@Des,@Fec,@Act,@Nul)", cnn)
                cmd.Parameters.AddWithValue("@Ent", 42)
                cmd.Parameters.Add("@Imp", SqlDbType.Decimal).Value = 1234.56D
                cmd.Parameters.AddWithValue("@Des", "Año ñandú 'x' C:\dir")
                cmd.Parameters.AddWithValue("@Fec", New DateTime(2026, 12, 15, 10, 11, 12))
                cmd.Parameters.AddWithValue("@Act", True)
                cmd.Parameters.AddWithValue("@Nul", DBNull.Value)
                Assert.Equal(1, cmd.ExecuteNonQuery())

                Using dar = New SqlCommand("SELECT * FROM dbo.tmpTipos", cnn).ExecuteReader()
                    Assert.True(dar.Read())
                    Assert.Equal(1, dar.GetInt32(0))
                    Assert.Equal(42, dar.GetInt32(1))
                    Assert.Equal(1234.56D, dar.GetDecimal(2))
                    Assert.Equal("Año ñandú 'x' C:\dir", dar.GetString(3))
                    Assert.Equal(New DateTime(2026, 12, 15, 10, 11, 12), dar.GetDateTime(4))
                    Assert.True(dar.GetBoolean(5))
                    Assert.True(dar.IsDBNull(6))
                End Using
            Finally
                Ejecuta(cnn, "DROP TABLE tmpTipos")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Consulta_TablaInexistente_LanzaSqlException()
        Using cnn = AbreConexion()
            Dim dasNo As New DataSet
            Dim dapNo As New SqlDataAdapter("SELECT * FROM TablaQueNoExiste", cnn)
            Assert.Throws(Of SqlException)(Function() dapNo.Fill(dasNo))
        End Using
    End Sub

End Class
