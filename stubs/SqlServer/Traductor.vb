' Part of the SQL Server stand-in: rewrites only what MariaDB can't read of the T-SQL the code sends.
Imports System.Text.RegularExpressions
Imports MySqlConnector

Friend Module Traductor

    Private Const Op As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

    ' Dates as the code writes them, in literals and in string parameters: 'yyyyMMdd HH:mm:ss', and
    ' ToShortDateString's 'M/d/yyyy' (SQL Server's us_english mdy; 'd/M/yyyy' when the first number can't be a month).
    Public Function Fecha(texto As String) As String
        texto = Regex.Replace(texto, "^(\d{4})(\d{2})(\d{2})\s+(\d{1,2}:\d{2}(?::\d{2}(?:\.\d+)?)?)$", "$1-$2-$3 $4")
        Return Regex.Replace(texto, "^(\d{1,2})/(\d{1,2})/(\d{4})$",
            Function(m) If(CInt(m.Groups(1).Value) > 12, $"{m.Groups(3)}-{m.Groups(2)}-{m.Groups(1)}", $"{m.Groups(3)}-{m.Groups(1)}-{m.Groups(2)}"))
    End Function

    Public Function Traducir(sql As String, cnn As MySqlConnection) As String
        ' Odd parts are 'string literals', even parts the SQL around them.
        Dim partes = Regex.Split(sql, "('(?:[^']|'')*')")
        Dim esCrearTabla = Regex.IsMatch(sql, "^\s*CREATE\s+TABLE\b", Op)
        For i = 0 To partes.Length - 1
            If i Mod 2 = 1 Then
                partes(i) = "'" & Fecha(partes(i).Substring(1, partes(i).Length - 2)) & "'"
            Else
                partes(i) = Regex.Replace(partes(i), "\[([^\]]*)\]", "`$1`")
                partes(i) = Regex.Replace(partes(i), "(\bdbo|`dbo`)\.", "", Op)
                If esCrearTabla Then partes(i) = Regex.Replace(partes(i), "\bIDENTITY\s*(\(\s*\d+\s*,\s*\d+\s*\))?", "AUTO_INCREMENT", Op)
                If i = 0 Then partes(i) = Regex.Replace(partes(i), "^(\s*)DELETE\s+(?!FROM\b)", "$1DELETE FROM ", Op)
            End If
        Next
        sql = String.Concat(partes)

        ' EXEC proc args  ->  CALL proc(args)
        sql = Regex.Replace(sql, "^\s*EXEC(?:UTE)?\s+(`?\w+`?)\s*(.*?)\s*;?\s*$", "CALL $1($2)", Op)

        ' INSERT without a column list leaves out the IDENTITY column, as SQL Server does.
        Dim insercion = Regex.Match(sql, "^\s*INSERT\s+(?:INTO\s+)?`?(\w+)`?\s+VALUES\s*\(", Op)
        If insercion.Success Then
            Dim columnas As New List(Of String)
            Dim hayIdentidad = False
            Using cmd As New MySqlCommand("SELECT COLUMN_NAME, EXTRA FROM information_schema.COLUMNS " &
                    "WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @tabla ORDER BY ORDINAL_POSITION", cnn)
                cmd.Parameters.AddWithValue("@tabla", insercion.Groups(1).Value.ToLowerInvariant())
                Using rdr = cmd.ExecuteReader()
                    While rdr.Read()
                        If rdr.GetString(1).Contains("auto_increment", StringComparison.OrdinalIgnoreCase) Then
                            hayIdentidad = True
                        Else
                            columnas.Add("`" & rdr.GetString(0) & "`")
                        End If
                    End While
                End Using
            End Using
            If hayIdentidad Then
                sql = "INSERT INTO `" & insercion.Groups(1).Value & "` (" & String.Join(", ", columnas) & ") VALUES (" &
                    sql.Substring(insercion.Length)
            End If
        End If
        Return sql
    End Function

End Module
