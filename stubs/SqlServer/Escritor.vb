' Part of the SQL Server stand-in: writes the TDS tokens of a response (MS-TDS 2.2.7).
Imports System.Globalization
Imports System.IO
Imports System.Numerics
Imports System.Text

''' <summary>A result column as TDS describes it.</summary>
Friend Class Columna
    Public Nombre As String
    Public Tipo As Byte         ' INTN, BITN, DECIMALN, FLTN, DATETIMN, NVARCHAR, BIGVARBIN
    Public Longitud As Integer  ' bytes; &HFFFF is (MAX), sent as PLP
    Public Precision As Byte
    Public Escala As Byte
End Class

Friend Class Escritor

    Public Const INTN As Byte = &H26, BITN As Byte = &H68, DECIMALN As Byte = &H6A, FLTN As Byte = &H6D
    Public Const DATETIMN As Byte = &H6F, NVARCHAR As Byte = &HE7, BIGVARBIN As Byte = &HA5
    Public Const TOKEN_DONE As Byte = &HFD, TOKEN_DONEPROC As Byte = &HFE, TOKEN_DONEINPROC As Byte = &HFF
    Public Const DONE_MORE As Integer = &H1, DONE_ERROR As Integer = &H2, DONE_COUNT As Integer = &H10, DONE_ATTN As Integer = &H20
    Public Const CMD_SELECT As Integer = &HC1

    ' SQL_Latin1_General_CP1_CI_AS
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public ReadOnly Datos As New MemoryStream()
    Private ReadOnly w As New BinaryWriter(Datos)

    Public Sub B(valor As Integer)
        w.Write(CByte(valor And &HFF))
    End Sub

    Public Sub U16(valor As Integer)
        w.Write(CUShort(valor And &HFFFF))
    End Sub

    Public Sub Bytes(valor As Byte())
        w.Write(valor)
    End Sub

    Private Sub BVarchar(s As String)
        B(s.Length)
        w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub EnvChange(tipo As Integer, nuevo As String, viejo As String)
        B(&HE3)
        U16(3 + (nuevo.Length + viejo.Length) * 2)
        B(tipo)
        BVarchar(nuevo)
        BVarchar(viejo)
    End Sub

    Public Sub EnvCollation()
        B(&HE3)
        U16(8)
        B(7)
        B(5)
        w.Write(Collation)
        B(0)
    End Sub

    Public Sub LoginAck()
        ' Every login is acknowledged with the same fixed program name and version bytes, where
        ' SQL Server reports its own.
        Const programa = "Microsoft SQL Server"
        B(&HAD)
        U16(10 + programa.Length * 2)
        B(1)
        w.Write(New Byte() {&H74, 0, 0, 4})
        BVarchar(programa)
        w.Write(New Byte() {16, 0, 3, &HE8})
    End Sub

    Public Sub Done(token As Byte, estado As Integer, comando As Integer, filas As Long)
        B(token)
        U16(estado)
        U16(comando)
        w.Write(filas)
    End Sub

    Public Sub ErrorTds(numero As Integer, clase As Integer, mensaje As String)
        ' Every error carries this fixed server name, where SQL Server gives its own instance
        ' name.
        Const servidor = "SQLSERVER-STANDIN"
        If mensaje.Length > 4000 Then mensaje = mensaje.Substring(0, 4000)
        B(&HAA)
        U16(4 + 1 + 1 + 2 + mensaje.Length * 2 + 1 + servidor.Length * 2 + 1 + 4)
        w.Write(numero)
        B(1)
        B(clase)
        U16(mensaje.Length)
        w.Write(Encoding.Unicode.GetBytes(mensaje))
        BVarchar(servidor)
        BVarchar("")
        w.Write(1)
    End Sub

    Public Sub ReturnStatus(valor As Integer)
        B(&H79)
        w.Write(valor)
    End Sub

    Public Sub ColMetadata(columnas As List(Of Columna))
        B(&H81)
        U16(columnas.Count)
        For Each c In columnas
            w.Write(0)          ' UserType
            ' Every column is declared nullable here, whatever its data, unlike SQL Server, which
            ' flags only the columns that can hold NULL.
            U16(&H9)            ' nullable, updatability unknown
            B(c.Tipo)
            Select Case c.Tipo
                Case DECIMALN
                    B(17)
                    B(c.Precision)
                    B(c.Escala)
                Case NVARCHAR
                    U16(c.Longitud)
                    w.Write(Collation)
                Case BIGVARBIN
                    U16(c.Longitud)
                Case Else
                    B(c.Longitud)
            End Select
            BVarchar(If(c.Nombre.Length > 128, c.Nombre.Substring(0, 128), c.Nombre))
        Next
    End Sub

    Public Sub Valor(c As Columna, v As Object)
        Dim nulo = v Is Nothing OrElse TypeOf v Is DBNull
        If Not nulo AndAlso c.Tipo = DATETIMN AndAlso Convert.ToDateTime(v).Year < 1753 Then nulo = True
        Select Case c.Tipo
            Case NVARCHAR, BIGVARBIN
                Dim datos As Byte() = Nothing
                If Not nulo Then
                    If TypeOf v Is Byte() Then
                        datos = DirectCast(v, Byte())
                    ElseIf c.Tipo = BIGVARBIN Then
                        datos = Encoding.UTF8.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture))
                    Else
                        datos = Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture))
                    End If
                End If
                If c.Longitud = &HFFFF Then
                    If nulo Then
                        w.Write(-1L)
                    Else
                        w.Write(CLng(datos.Length))
                        If datos.Length > 0 Then
                            w.Write(datos.Length)
                            w.Write(datos)
                        End If
                        w.Write(0)
                    End If
                ElseIf nulo Then
                    U16(&HFFFF)
                Else
                    U16(datos.Length)
                    w.Write(datos)
                End If
            Case Else
                If nulo Then
                    B(0)
                    Return
                End If
                Select Case c.Tipo
                    Case INTN
                        B(c.Longitud)
                        Select Case c.Longitud
                            Case 1 : B(CInt(Convert.ToInt64(v) And &HFF))
                            Case 2 : w.Write(Convert.ToInt16(v))
                            Case 4 : w.Write(Convert.ToInt32(v))
                            Case Else : w.Write(Convert.ToInt64(v))
                        End Select
                    Case BITN
                        B(1)
                        B(If(Convert.ToBoolean(v), 1, 0))
                    Case FLTN
                        B(c.Longitud)
                        If c.Longitud = 4 Then w.Write(Convert.ToSingle(v)) Else w.Write(Convert.ToDouble(v))
                    Case DATETIMN
                        Dim fecha = Convert.ToDateTime(v)
                        Dim tics = Math.Min(25919999L, CLng(Math.Round(fecha.TimeOfDay.Ticks * 0.3 / 10000)))
                        B(8)
                        w.Write(CInt((fecha.Date - New DateTime(1900, 1, 1)).TotalDays))
                        w.Write(CUInt(tics))
                    Case DECIMALN
                        Dim d = Convert.ToDecimal(v)
                        Dim redondo = Decimal.Round(Math.Abs(d), c.Escala)
                        Dim partes = Decimal.GetBits(redondo)
                        Dim mantisa = (New BigInteger(CUInt(partes(2))) << 64) Or (New BigInteger(CUInt(partes(1))) << 32) Or New BigInteger(CUInt(partes(0)))
                        mantisa *= BigInteger.Pow(10, c.Escala - ((partes(3) >> 16) And &HFF))
                        Dim magnitud(15) As Byte
                        Dim bytesMantisa = mantisa.ToByteArray()
                        Array.Copy(bytesMantisa, magnitud, Math.Min(16, bytesMantisa.Length))
                        B(17)
                        B(If(d < 0, 0, 1))
                        w.Write(magnitud)
                End Select
        End Select
    End Sub

End Class
