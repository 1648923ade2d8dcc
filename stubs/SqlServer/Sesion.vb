' Part of the SQL Server stand-in: one client connection (MS-TDS messages in, MariaDB behind).
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports MySqlConnector

Friend Class Sesion

    Private Const PRELOGIN As Byte = &H12, LOGIN7 As Byte = &H10, LOTE As Byte = &H1, RPC As Byte = &H3, ATENCION As Byte = &H6
    Private Shared ReadOnly Ansi As Encoding = CrearAnsi()

    Private ReadOnly cliente As TcpClient
    Private ReadOnly flujo As NetworkStream
    Private tamPaquete As Integer = 4096
    Private idPaquete As Integer = 1
    Private cnn As MySqlConnection

    Public Sub New(cliente As TcpClient)
        Me.cliente = cliente
        flujo = cliente.GetStream()
    End Sub

    Private Shared Function CrearAnsi() As Encoding
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Return Encoding.GetEncoding(1252)
    End Function

    Public Sub Atender()
        Try
            Do
                Dim tipo As Byte
                Dim datos = LeerMensaje(tipo)
                If datos Is Nothing Then Exit Do
                Select Case tipo
                    Case PRELOGIN
                        ' The reply is fixed: it always advertises encryption as not supported and
                        ' ignores what the client asked for, whereas SQL Server can negotiate TLS
                        ' at this step.
                        Enviar(RespuestaPrelogin())
                    Case LOGIN7
                        If Not Login(datos) Then Exit Do
                    Case LOTE
                        Enviar(Ejecutar(Encoding.Unicode.GetString(datos, SaltarCabeceras(datos), datos.Length - SaltarCabeceras(datos)), Nothing, False))
                    Case RPC
                        Enviar(LlamadaRpc(datos))
                    Case ATENCION
                        Dim e As New Escritor()
                        ' Messages are handled one at a time, so the batch an attention targets
                        ' has already run to the end before this acknowledgement goes out; SQL
                        ' Server instead cancels the running request.
                        e.Done(Escritor.TOKEN_DONE, Escritor.DONE_ATTN, 0, 0)
                        Enviar(e)
                    Case Else
                        Dim e As New Escritor()
                        ' Any other message type, such as bulk load or transaction manager
                        ' requests, gets error 50000 here, whereas SQL Server serves them.
                        e.ErrorTds(50000, 16, "El stand-in de SQL Server no atiende mensajes TDS de tipo " & tipo)
                        e.Done(Escritor.TOKEN_DONE, Escritor.DONE_ERROR, 0, 0)
                        Enviar(e)
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Finally
            If cnn IsNot Nothing Then cnn.Dispose()
            cliente.Close()
        End Try
    End Sub

#Region "Paquetes"
    Private Function LeerMensaje(ByRef tipo As Byte) As Byte()
        Dim mensaje As New MemoryStream()
        Dim cabecera(7) As Byte
        Do
            If Not LeerExacto(cabecera) Then Return Nothing
            tipo = cabecera(0)
            Dim cuerpo((CInt(cabecera(2)) << 8 Or cabecera(3)) - 9) As Byte
            If Not LeerExacto(cuerpo) Then Return Nothing
            mensaje.Write(cuerpo, 0, cuerpo.Length)
            If (cabecera(1) And 1) <> 0 Then Return mensaje.ToArray()
        Loop
    End Function

    Private Function LeerExacto(buffer As Byte()) As Boolean
        Dim leidos = 0
        While leidos < buffer.Length
            Dim n = flujo.Read(buffer, leidos, buffer.Length - leidos)
            If n = 0 Then Return False
            leidos += n
        End While
        Return True
    End Function

    Private Sub Enviar(e As Escritor)
        Dim datos = e.Datos.ToArray()
        Dim maximo = tamPaquete - 8
        Dim pos = 0
        Do
            Dim n = Math.Min(maximo, datos.Length - pos)
            Dim paquete(n + 7) As Byte
            paquete(0) = 4
            paquete(1) = CByte(If(pos + n >= datos.Length, 1, 0))
            paquete(2) = CByte((n + 8) >> 8)
            paquete(3) = CByte((n + 8) And &HFF)
            paquete(6) = CByte(idPaquete)
            Array.Copy(datos, pos, paquete, 8, n)
            flujo.Write(paquete, 0, paquete.Length)
            idPaquete = (idPaquete + 1) And &HFF
            pos += n
        Loop While pos < datos.Length
    End Sub

    ''' <summary>Batches and RPCs start with ALL_HEADERS (TDS 7.2+): its first DWORD is its length.</summary>
    Private Shared Function SaltarCabeceras(datos As Byte()) As Integer
        Return BitConverter.ToInt32(datos, 0)
    End Function
#End Region

#Region "Login"
    Private Shared Function RespuestaPrelogin() As Escritor
        ' VERSION, ENCRYPTION (ENCRYPT_NOT_SUP), INSTOPT, THREADID (empty), MARS (off), terminator.
        Dim e As New Escritor()
        e.Bytes(New Byte() {
            0, 0, 26, 0, 6,
            1, 0, 32, 0, 1,
            2, 0, 33, 0, 1,
            3, 0, 34, 0, 0,
            4, 0, 34, 0, 1,
            &HFF,
            16, 0, 3, &HE8, 0, 0,
            2,
            0,
            0})
        Return e
    End Function

    Private Function Login(d As Byte()) As Boolean
        Dim cadena = Function(pos As Integer) Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, pos), BitConverter.ToUInt16(d, pos + 2) * 2)
        Dim paqueteCliente = BitConverter.ToInt32(d, 8)
        Dim usuarioLogin = cadena(40)
        Dim claveCifrada = d.Skip(BitConverter.ToUInt16(d, 44)).Take(BitConverter.ToUInt16(d, 46) * 2).ToArray()
        For i = 0 To claveCifrada.Length - 1
            Dim x = claveCifrada(i) Xor &HA5
            claveCifrada(i) = CByte(((x << 4) And &HF0) Or (x >> 4))
        Next
        Dim clave = Encoding.Unicode.GetString(claveCifrada)
        Dim catalogo = cadena(68)

        Dim e As New Escritor()
        ' Only one fixed user and password, from the arguments or the environment, are accepted;
        ' SQL Server checks its own logins and also accepts integrated authentication.
        If usuarioLogin <> Usuario OrElse clave <> Password Then
            e.ErrorTds(18456, 14, "Login failed for user '" & usuarioLogin & "'.")
            e.Done(Escritor.TOKEN_DONE, Escritor.DONE_ERROR, 0, 0)
            Enviar(e)
            Return False
        End If
        Try
            cnn = New MySqlConnection(CadenaMariaDB)
            cnn.Open()
            If catalogo <> "" AndAlso Not catalogo.Equals("master", StringComparison.OrdinalIgnoreCase) Then cnn.ChangeDatabase(catalogo)
        Catch ex As MySqlException
            e.ErrorTds(4060, 11, "Cannot open database """ & catalogo & """ requested by the login. The login failed. (" & ex.Message & ")")
            e.Done(Escritor.TOKEN_DONE, Escritor.DONE_ERROR, 0, 0)
            Enviar(e)
            Return False
        End Try
        If paqueteCliente >= 512 AndAlso paqueteCliente <= 32767 Then tamPaquete = paqueteCliente
        e.EnvChange(1, If(catalogo = "", "master", catalogo), "master")
        e.EnvCollation()
        e.EnvChange(2, "us_english", "")
        e.LoginAck()
        e.EnvChange(4, tamPaquete.ToString(), "4096")
        e.Done(Escritor.TOKEN_DONE, 0, 0, 0)
        Enviar(e)
        Return True
    End Function
#End Region

#Region "Ejecucion"
    Private Function LlamadaRpc(d As Byte()) As Escritor
        Dim l As New Lector(d, SaltarCabeceras(d))
        Dim largo = l.U16()
        Dim procedimiento = If(largo = &HFFFF, "#" & l.U16(), l.Texto(largo))
        l.U16()   ' option flags
        Dim parametros As New List(Of KeyValuePair(Of String, Object))
        While l.Pos < d.Length
            Dim nombre = l.Texto(l.U8())
            ' Status flags are dropped, so output parameters are never sent back, unlike SQL
            ' Server, which returns them to the caller.
            l.U8()   ' status flags
            parametros.Add(New KeyValuePair(Of String, Object)(nombre, l.Valor()))
        End While
        ' Only sp_executesql, by name or by procedure id 10, is served; SQL Server runs any stored
        ' procedure called by RPC.
        If (procedimiento <> "#10" AndAlso Not procedimiento.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase)) OrElse parametros.Count = 0 Then
            Dim e As New Escritor()
            e.ErrorTds(2812, 16, "El stand-in de SQL Server solo atiende RPC sp_executesql, no '" & procedimiento & "'.")
            e.Done(Escritor.TOKEN_DONEPROC, Escritor.DONE_ERROR, 0, 0)
            Return e
        End If
        ' The second parameter, the declaration list, is skipped, so parameter types come only
        ' from the values read, whereas SQL Server types them by that list.
        Return Ejecutar(CStr(parametros(0).Value), parametros.Skip(2).ToList(), True)
    End Function

    Private Function Ejecutar(texto As String, parametros As List(Of KeyValuePair(Of String, Object)), enRpc As Boolean) As Escritor
        Dim e As New Escritor()
        Dim tokenFin = If(enRpc, Escritor.TOKEN_DONEINPROC, Escritor.TOKEN_DONE)
        Dim afectadas As Integer
        Try
            Using cmd As New MySqlCommand(Traductor.Traducir(texto, cnn), cnn)
                If parametros IsNot Nothing Then
                    For Each p In parametros
                        ' String parameters that match the date patterns in Traductor.Fecha are
                        ' rewritten before binding; SQL Server binds parameter values unchanged.
                        cmd.Parameters.AddWithValue(p.Key, If(TypeOf p.Value Is String, Traductor.Fecha(CStr(p.Value)), p.Value))
                    Next
                End If
                Using rdr = cmd.ExecuteReader()
                    Do
                        If rdr.FieldCount > 0 Then
                            Dim columnas = rdr.GetColumnSchema().Select(Function(c) Mapear(DirectCast(c, MySqlDbColumn))).ToList()
                            e.ColMetadata(columnas)
                            Dim filas = 0L
                            While rdr.Read()
                                e.B(&HD1)
                                For i = 0 To columnas.Count - 1
                                    e.Valor(columnas(i), rdr.GetValue(i))
                                Next
                                filas += 1
                            End While
                            e.Done(tokenFin, Escritor.DONE_MORE Or Escritor.DONE_COUNT, Escritor.CMD_SELECT, filas)
                        End If
                    Loop While rdr.NextResult()
                    afectadas = rdr.RecordsAffected
                End Using
            End Using
        Catch ex As Exception
            ' Error numbers are MariaDB's own and the severity is always 16, so they won't match
            ' the numbers SQL Server gives for the same failure.
            Dim numero = If(TypeOf ex Is MySqlException, DirectCast(ex, MySqlException).Number, 50000)
            e = New Escritor()
            e.ErrorTds(numero, 16, ex.Message)
            e.Done(If(enRpc, Escritor.TOKEN_DONEPROC, Escritor.TOKEN_DONE), Escritor.DONE_ERROR, 0, 0)
            Return e
        End Try
        If enRpc Then
            If afectadas >= 0 Then e.Done(Escritor.TOKEN_DONEINPROC, Escritor.DONE_MORE Or Escritor.DONE_COUNT, 0, afectadas)
            e.ReturnStatus(0)
            e.Done(Escritor.TOKEN_DONEPROC, 0, 0, 0)
        ElseIf afectadas >= 0 Then
            e.Done(Escritor.TOKEN_DONE, Escritor.DONE_COUNT, 0, afectadas)
        Else
            e.Done(Escritor.TOKEN_DONE, 0, 0, 0)
        End If
        Return e
    End Function

    ''' <summary>MariaDB column type to the TDS type SqlClient reads it as.</summary>
    Private Shared Function Mapear(c As MySqlDbColumn) As Columna
        Dim col As New Columna With {.Nombre = c.ColumnName}
        Select Case c.ProviderType
            Case MySqlDbType.Bool
                col.Tipo = Escritor.BITN : col.Longitud = 1
            Case MySqlDbType.Bit
                col.Tipo = If(c.ColumnSize = 1, Escritor.BITN, Escritor.INTN) : col.Longitud = If(c.ColumnSize = 1, 1, 8)
            Case MySqlDbType.Byte, MySqlDbType.UByte
                col.Tipo = Escritor.INTN : col.Longitud = 1
            Case MySqlDbType.Int16
                col.Tipo = Escritor.INTN : col.Longitud = 2
            Case MySqlDbType.UInt16, MySqlDbType.Int24, MySqlDbType.UInt24, MySqlDbType.Int32, MySqlDbType.Year
                col.Tipo = Escritor.INTN : col.Longitud = 4
            Case MySqlDbType.UInt32, MySqlDbType.Int64
                col.Tipo = Escritor.INTN : col.Longitud = 8
            Case MySqlDbType.UInt64
                col.Tipo = Escritor.DECIMALN : col.Precision = 20 : col.Escala = 0
            Case MySqlDbType.Decimal, MySqlDbType.NewDecimal
                col.Tipo = Escritor.DECIMALN
                col.Escala = CByte(Math.Min(If(c.NumericScale, 0), 28))
                col.Precision = CByte(Math.Max(col.Escala + 1, Math.Min(If(c.NumericPrecision, 38), 38)))
            Case MySqlDbType.Double
                col.Tipo = Escritor.FLTN : col.Longitud = 8
            Case MySqlDbType.Float
                col.Tipo = Escritor.FLTN : col.Longitud = 4
            Case MySqlDbType.DateTime, MySqlDbType.Date, MySqlDbType.Newdate, MySqlDbType.Timestamp
                col.Tipo = Escritor.DATETIMN : col.Longitud = 8
            Case MySqlDbType.Binary, MySqlDbType.VarBinary, MySqlDbType.TinyBlob, MySqlDbType.Blob, MySqlDbType.MediumBlob, MySqlDbType.LongBlob
                col.Tipo = Escritor.BIGVARBIN
                col.Longitud = If(c.ColumnSize.HasValue AndAlso c.ColumnSize.Value <= 8000, c.ColumnSize.Value, &HFFFF)
            Case Else
                col.Tipo = Escritor.NVARCHAR
                col.Longitud = If(c.ColumnSize.HasValue AndAlso c.ColumnSize.Value > 0 AndAlso c.ColumnSize.Value <= 4000, c.ColumnSize.Value * 2, &HFFFF)
        End Select
        Return col
    End Function
#End Region

    ''' <summary>Reads RPC parameters: TYPE_INFO and value (MS-TDS 2.2.5.4, 2.2.6.6).</summary>
    Private Class Lector
        Private ReadOnly d As Byte()
        Public Pos As Integer

        Public Sub New(d As Byte(), pos As Integer)
            Me.d = d
            Me.Pos = pos
        End Sub

        Public Function U8() As Integer
            Pos += 1
            Return d(Pos - 1)
        End Function

        Public Function U16() As Integer
            Pos += 2
            Return BitConverter.ToUInt16(d, Pos - 2)
        End Function

        Private Function Trozo(n As Integer) As Byte()
            Dim b = New Byte(n - 1) {}
            Array.Copy(d, Pos, b, 0, n)
            Pos += n
            Return b
        End Function

        Public Function Texto(caracteres As Integer) As String
            Return Encoding.Unicode.GetString(Trozo(caracteres * 2))
        End Function

        Public Function Valor() As Object
            Dim tipo = U8()
            Select Case tipo
                Case &H1F   ' NULLTYPE
                    Return DBNull.Value
                Case &H26, &H68, &H6D, &H6E, &H6F, &H24   ' INTN, BITN, FLTN, MONEYN, DATETIMN, GUID
                    U8()
                    Dim n = U8()
                    If n = 0 Then Return DBNull.Value
                    Dim b = Trozo(n)
                    Select Case tipo
                        Case &H26
                            Select Case n
                                Case 1 : Return CInt(b(0))
                                Case 2 : Return BitConverter.ToInt16(b, 0)
                                Case 4 : Return BitConverter.ToInt32(b, 0)
                                Case Else : Return BitConverter.ToInt64(b, 0)
                            End Select
                        Case &H68
                            Return b(0) <> 0
                        Case &H6D
                            Return If(n = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                        Case &H6E
                            Dim unidades = If(n = 4, CLng(BitConverter.ToInt32(b, 0)), (CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4))
                            Return unidades / 10000D
                        Case &H6F
                            If n = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                            Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddTicks(CLng(Math.Round(BitConverter.ToUInt32(b, 4) * 10000 / 0.3)))
                        Case Else
                            Return New Guid(b)
                    End Select
                Case &H6A, &H6C   ' DECIMALN, NUMERICN
                    U8()
                    U8()
                    Dim escala = U8()
                    Dim n = U8()
                    If n = 0 Then Return DBNull.Value
                    Dim signo = U8()
                    Dim m = Trozo(n - 1)
                    Array.Resize(m, 16)
                    Return New Decimal(BitConverter.ToInt32(m, 0), BitConverter.ToInt32(m, 4), BitConverter.ToInt32(m, 8), signo = 0, CByte(escala))
                Case &H28   ' DATEN
                    Dim n = U8()
                    If n = 0 Then Return DBNull.Value
                    Return DateTime.MinValue.AddDays(Dias(Trozo(3)))
                Case &H29, &H2A   ' TIMEN, DATETIME2N
                    Dim escala = U8()
                    Dim n = U8()
                    If n = 0 Then Return DBNull.Value
                    Dim bytesHora = Trozo(If(tipo = &H29, n, n - 3))
                    Array.Resize(bytesHora, 8)
                    Dim hora = TimeSpan.FromTicks(BitConverter.ToInt64(bytesHora, 0) * CLng(Math.Pow(10, 7 - escala)))
                    If tipo = &H29 Then Return hora
                    Return DateTime.MinValue.AddDays(Dias(Trozo(3))).Add(hora)
                Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD   ' NVARCHAR, NCHAR, BIGVARCHR, BIGCHAR, BIGVARBIN, BIGBINARY
                    Dim maximo = U16()
                    If tipo <> &HA5 AndAlso tipo <> &HAD Then Pos += 5   ' collation
                    Dim b As Byte()
                    If maximo = &HFFFF Then
                        If BitConverter.ToUInt64(d, Pos) = ULong.MaxValue Then
                            Pos += 8
                            Return DBNull.Value
                        End If
                        Pos += 8
                        Dim ms As New MemoryStream()
                        Do
                            Dim trozoLargo = BitConverter.ToInt32(d, Pos)
                            Pos += 4
                            If trozoLargo = 0 Then Exit Do
                            ms.Write(Trozo(trozoLargo), 0, trozoLargo)
                        Loop
                        b = ms.ToArray()
                    Else
                        Dim n = U16()
                        If n = &HFFFF Then Return DBNull.Value
                        b = Trozo(n)
                    End If
                    Return Decodificar(tipo, b)
                Case &H23, &H63, &H22   ' TEXT, NTEXT, IMAGE
                    Pos += 4
                    If tipo <> &H22 Then Pos += 5
                    Dim n = BitConverter.ToInt32(d, Pos)
                    Pos += 4
                    If n = -1 Then Return DBNull.Value
                    Return Decodificar(tipo, Trozo(n))
                Case Else
                    ' Parameter types not handled above, such as sql_variant, xml or
                    ' datetimeoffset, throw here, whereas SQL Server accepts them.
                    Throw New NotSupportedException("Tipo de parámetro TDS no atendido por el stand-in: 0x" & tipo.ToString("X2"))
            End Select
        End Function

        Private Shared Function Dias(b As Byte()) As Integer
            Return b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)
        End Function

        Private Shared Function Decodificar(tipo As Integer, b As Byte()) As Object
            Select Case tipo
                Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(b)
                Case &HA7, &HAF, &H23 : Return Ansi.GetString(b)
                Case Else : Return b
            End Select
        End Function
    End Class

End Class
