' Stand-in for Microsoft SQL Server, which can't be had here: a small TDS 7.4 server for the suite's
' System.Data.SqlClient. It answers PRELOGIN (no encryption), LOGIN7 (user sa; the login's database is
' the catalog), SQL batches and RPC sp_executesql with its parameters, and hands every statement to
' SQLite (Microsoft.Data.Sqlite): one database file per catalog in the data folder, created from
' <schema folder>/<catalog>.sql when the file is absent. Results go back with their column names and
' types (bigint, float, nvarchar), row counts, and an ERROR token when a statement fails.
' It listens on 127.0.0.1 and on this machine's own addresses.
' Start: dotnet run --project stubs/SqlServer -- --data <data folder> --schema sql [--port 1433]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Microsoft.Data.Sqlite

Public Class TdsServidor

    Private Shared strDatos As String = "datos"
    Private Shared strEsquemas As String = "sql"
    Private Shared ReadOnly objCandado As New Object
    Private Shared ReadOnly bytCollation() As Byte = {&H9, &H4, &HD0, &H0, &H34}

    Public Shared Sub Main(ByVal args() As String)
        Dim intPuerto As Integer = 1433
        For intI As Integer = 0 To args.Length - 2
            Select Case args(intI)
                Case "--data" : strDatos = args(intI + 1)
                Case "--schema" : strEsquemas = args(intI + 1)
                Case "--port" : intPuerto = CInt(args(intI + 1))
            End Select
        Next
        Directory.CreateDirectory(strDatos)
        ' 127.0.0.1 and this machine's own addresses, so that its name reaches the server too.
        Dim direcciones = Dns.GetHostAddresses(Dns.GetHostName()).Where(Function(d) d.AddressFamily = AddressFamily.InterNetwork).Append(IPAddress.Loopback).Distinct().ToList()
        Dim hilos As New List(Of Thread)
        For Each direccion As IPAddress In direcciones
            Dim escucha As New TcpListener(direccion, intPuerto)
            escucha.Start()
            Console.WriteLine("SQL Server stand-in listening on " & direccion.ToString() & ":" & intPuerto)
            hilos.Add(New Thread(Sub() Aceptar(escucha)))
            hilos.Last().Start()
        Next
        hilos.ForEach(Sub(h) h.Join())
    End Sub

    Private Shared Sub Aceptar(ByVal escucha As TcpListener)
        Do
            Dim cliente As TcpClient = escucha.AcceptTcpClient()
            Dim hilo As New Thread(Sub() Atender(cliente))
            hilo.IsBackground = True
            hilo.Start()
        Loop
    End Sub

    Private Shared Sub Atender(ByVal cliente As TcpClient)
        Dim red As NetworkStream = cliente.GetStream()
        Dim cnn As SqliteConnection = Nothing
        Try
            Do
                Dim bytTipo As Byte
                Dim datos() As Byte = LeerMensaje(red, bytTipo)
                If datos Is Nothing Then Exit Do
                Select Case bytTipo
                    Case &H12
                        Enviar(red, RespuestaPrelogin())
                    Case &H10
                        cnn = Login(datos, red)
                    Case &H1
                        Dim intPos As Integer = BitConverter.ToInt32(datos, 0)
                        ' Batch text goes unchanged to SQLite, so T-SQL that SQLite lacks, such as
                        ' TOP or GETDATE(), fails with an error where SQL Server would run it.
                        Enviar(red, Ejecutar(cnn, Encoding.Unicode.GetString(datos, intPos, datos.Length - intPos), Nothing, False))
                    Case &H3
                        Enviar(red, EjecutarRpc(cnn, datos))
                    ' Any other message, such as a transaction manager request, gets only a DONE
                    ' and does nothing, unlike SQL Server, which begins, commits or rolls back the
                    ' transaction.
                    Case Else
                        Dim ms As New MemoryStream
                        EscribirDone(New BinaryWriter(ms), &HFD, If(bytTipo = &H6, &H20, 0), 0)
                        Enviar(red, ms.ToArray())
                End Select
            Loop
        Catch ex As IOException
        Finally
            If cnn IsNot Nothing Then cnn.Dispose()
            cliente.Close()
        End Try
    End Sub

#Region "Paquetes"

    ''' <summary>Lee los paquetes de un mensaje hasta el de fin (status 1); Nothing al cerrarse la conexión.</summary>
    Private Shared Function LeerMensaje(ByVal red As Stream, ByRef bytTipo As Byte) As Byte()
        Dim mensaje As New MemoryStream
        Dim cabecera(7) As Byte
        Do
            If Not LeerExacto(red, cabecera, 8) Then Return Nothing
            bytTipo = cabecera(0)
            Dim cuerpo(cabecera(2) * 256 + cabecera(3) - 9) As Byte
            If Not LeerExacto(red, cuerpo, cuerpo.Length) Then Return Nothing
            mensaje.Write(cuerpo, 0, cuerpo.Length)
            If (cabecera(1) And 1) = 1 Then Return mensaje.ToArray()
        Loop
    End Function

    Private Shared Function LeerExacto(ByVal red As Stream, ByVal buffer() As Byte, ByVal intLen As Integer) As Boolean
        Dim intLeido As Integer = 0
        While intLeido < intLen
            Dim n As Integer = red.Read(buffer, intLeido, intLen - intLeido)
            If n <= 0 Then Return False
            intLeido += n
        End While
        Return True
    End Function

    ''' <summary>Envía una respuesta tabular (tipo 4) en paquetes de hasta 4096 bytes.</summary>
    Private Shared Sub Enviar(ByVal red As Stream, ByVal datos() As Byte)
        Dim intPos As Integer = 0
        Dim bytId As Byte = 1
        Do
            Dim intLen As Integer = Math.Min(4088, datos.Length - intPos)
            Dim ultimo As Boolean = intPos + intLen >= datos.Length
            Dim paquete(intLen + 7) As Byte
            paquete(0) = 4
            paquete(1) = If(ultimo, CByte(1), CByte(0))
            paquete(2) = CByte((intLen + 8) >> 8)
            paquete(3) = CByte((intLen + 8) And &HFF)
            paquete(6) = bytId
            Array.Copy(datos, intPos, paquete, 8, intLen)
            red.Write(paquete, 0, paquete.Length)
            intPos += intLen
            bytId = CByte((bytId + 1) And &HFF)
            If ultimo Then Exit Do
        Loop
    End Sub

#End Region

#Region "Prelogin y login"

    Private Shared Function RespuestaPrelogin() As Byte()
        ' VERSION (6), ENCRYPTION (1: no soportada), INSTOPT (1), THREADID (4), MARS (1).
        Dim opciones()() As Byte = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim ms As New MemoryStream
        Dim intOffset As Integer = opciones.Length * 5 + 1
        For intI As Integer = 0 To opciones.Length - 1
            ms.Write(New Byte() {CByte(intI), CByte(intOffset >> 8), CByte(intOffset And &HFF), 0, CByte(opciones(intI).Length)}, 0, 5)
            intOffset += opciones(intI).Length
        Next
        ms.WriteByte(&HFF)
        For Each opcion As Byte() In opciones
            ms.Write(opcion, 0, opcion.Length)
        Next
        Return ms.ToArray()
    End Function

    Private Shared Function CadenaLogin(ByVal datos() As Byte, ByVal intPos As Integer) As String
        Return Encoding.Unicode.GetString(datos, BitConverter.ToUInt16(datos, intPos), BitConverter.ToUInt16(datos, intPos + 2) * 2)
    End Function

    Private Shared Function Login(ByVal datos() As Byte, ByVal red As Stream) As SqliteConnection
        Dim strUsuario As String = CadenaLogin(datos, 40)
        Dim strCatalogo As String = CadenaLogin(datos, 68)
        Dim ms As New MemoryStream
        Dim w As New BinaryWriter(ms)
        Dim strEsquema As String = Nothing
        ' Here a database exists only as a schema script named after the catalog, and its file is
        ' created from that script on first login, whereas SQL Server answers error 4060 for a
        ' catalog that was never created.
        If Directory.Exists(strEsquemas) Then
            strEsquema = Directory.GetFiles(strEsquemas, "*.sql").FirstOrDefault(Function(f) String.Equals(Path.GetFileNameWithoutExtension(f), strCatalogo, StringComparison.OrdinalIgnoreCase))
        End If
        ' Only the user name is checked and any password is accepted, unlike SQL Server, which
        ' fails the login with error 18456 when the password is wrong.
        If Not String.Equals(strUsuario, "sa", StringComparison.OrdinalIgnoreCase) Then
            EscribirError(w, 18456, 14, "Login failed for user '" & strUsuario & "'.")
        ElseIf strEsquema Is Nothing Then
            EscribirError(w, 4060, 11, "Cannot open database """ & strCatalogo & """ requested by the login. The login failed.")
        End If
        If ms.Length > 0 Then
            EscribirDone(w, &HFD, 2, 0)
            Enviar(red, ms.ToArray())
            Return Nothing
        End If
        Dim cnn As SqliteConnection = AbrirCatalogo(strEsquema)
        EscribirEnvChange(w, 1, Unicode(strCatalogo, 1), Unicode("master", 1))
        EscribirEnvChange(w, 7, New Byte() {5}.Concat(bytCollation).ToArray(), New Byte() {0})
        EscribirEnvChange(w, 4, Unicode("4096", 1), Unicode("4096", 1))
        Dim ack As New MemoryStream
        Dim a As New BinaryWriter(ack)
        a.Write(CByte(1))
        a.Write(New Byte() {&H74, 0, 0, 4})
        a.Write(Unicode("Microsoft SQL Server", 1))
        a.Write(New Byte() {15, 0, 7, &HD0})
        w.Write(CByte(&HAD))
        w.Write(CUShort(ack.Length))
        w.Write(ack.ToArray())
        EscribirDone(w, &HFD, 0, 0)
        Enviar(red, ms.ToArray())
        Return cnn
    End Function

    ''' <summary>Abre el archivo SQLite del catálogo; si no existe lo crea con su script.</summary>
    Private Shared Function AbrirCatalogo(ByVal strEsquema As String) As SqliteConnection
        SyncLock objCandado
            Dim strArchivo As String = Path.Combine(strDatos, Path.GetFileNameWithoutExtension(strEsquema) & ".db")
            Dim nuevo As Boolean = Not File.Exists(strArchivo)
            Dim cnn As New SqliteConnection("Data Source=" & strArchivo)
            cnn.Open()
            If nuevo Then
                Using cmd As SqliteCommand = cnn.CreateCommand()
                    cmd.CommandText = File.ReadAllText(strEsquema)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            Return cnn
        End SyncLock
    End Function

#End Region

#Region "Ejecución"

    Private Shared Function EjecutarRpc(ByVal cnn As SqliteConnection, ByVal datos() As Byte) As Byte()
        Dim intPos As Integer = BitConverter.ToInt32(datos, 0)
        Dim intLen As Integer = BitConverter.ToUInt16(datos, intPos)
        Dim strProc As String
        If intLen = &HFFFF Then
            strProc = If(BitConverter.ToUInt16(datos, intPos + 2) = 10, "sp_executesql", "#" & BitConverter.ToUInt16(datos, intPos + 2))
            intPos += 4
        Else
            strProc = Encoding.Unicode.GetString(datos, intPos + 2, intLen * 2)
            intPos += 2 + intLen * 2
        End If
        intPos += 2
        Dim parametros As New List(Of KeyValuePair(Of String, Object))
        While intPos < datos.Length
            Dim intNom As Integer = datos(intPos)
            Dim strNombre As String = Encoding.Unicode.GetString(datos, intPos + 1, intNom * 2)
            intPos += 1 + intNom * 2 + 1
            parametros.Add(New KeyValuePair(Of String, Object)(strNombre, LeerValor(datos, intPos)))
        End While
        ' Only sp_executesql is run; any other procedure, whether named or given by id, gets error
        ' 2812 where SQL Server would run it.
        If Not String.Equals(strProc, "sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse parametros.Count = 0 Then
            Dim ms As New MemoryStream
            Dim w As New BinaryWriter(ms)
            EscribirError(w, 2812, 16, "Could not find stored procedure '" & strProc & "'.")
            EscribirDone(w, &HFE, 2, 0)
            Return ms.ToArray()
        End If
        ' The second parameter, the declaration list, is skipped and the rest are bound by name
        ' with their sent values, so OUTPUT parameters never get a value back, unlike SQL Server.
        Return Ejecutar(cnn, CStr(parametros(0).Value), parametros.Skip(2).ToList(), True)
    End Function

    ''' <summary>Lee TYPE_INFO y valor de un parámetro RPC; avanza intPos.</summary>
    Private Shared Function LeerValor(ByVal datos() As Byte, ByRef intPos As Integer) As Object
        Dim bytTipo As Byte = datos(intPos)
        intPos += 1
        Select Case bytTipo
            Case &HE7, &HA7, &HEF, &HAF
                Dim intMax As Integer = BitConverter.ToUInt16(datos, intPos)
                intPos += 2 + 5
                Dim bytes() As Byte
                If intMax = &HFFFF Then
                    Dim lngTotal As ULong = BitConverter.ToUInt64(datos, intPos)
                    intPos += 8
                    If lngTotal = ULong.MaxValue Then Return DBNull.Value
                    Dim trozos As New MemoryStream
                    Do
                        Dim intTrozo As Integer = BitConverter.ToInt32(datos, intPos)
                        intPos += 4
                        If intTrozo = 0 Then Exit Do
                        trozos.Write(datos, intPos, intTrozo)
                        intPos += intTrozo
                    Loop
                    bytes = trozos.ToArray()
                Else
                    Dim intLen As Integer = BitConverter.ToUInt16(datos, intPos)
                    intPos += 2
                    If intLen = &HFFFF Then Return DBNull.Value
                    bytes = datos.Skip(intPos).Take(intLen).ToArray()
                    intPos += intLen
                End If
                If bytTipo = &HE7 OrElse bytTipo = &HEF Then Return Encoding.Unicode.GetString(bytes)
                Return Encoding.Latin1.GetString(bytes)
            Case &H26, &H68, &H6D, &H6A, &H6C
                Dim intEscala As Integer = 0
                intPos += 1
                If bytTipo = &H6A OrElse bytTipo = &H6C Then
                    intEscala = datos(intPos + 1)
                    intPos += 2
                End If
                Dim intLen As Integer = datos(intPos)
                intPos += 1
                If intLen = 0 Then Return DBNull.Value
                Dim bytes() As Byte = datos.Skip(intPos).Take(intLen).ToArray()
                intPos += intLen
                Select Case bytTipo
                    Case &H6D : Return If(intLen = 4, CDbl(BitConverter.ToSingle(bytes, 0)), BitConverter.ToDouble(bytes, 0))
                    Case &H6A, &H6C
                        Dim decValor As Decimal = CDec(New Numerics.BigInteger(bytes.Skip(1).Concat(New Byte() {0}).ToArray())) / CDec(10 ^ intEscala)
                        Return If(bytes(0) = 1, decValor, -decValor)
                    Case Else
                        Dim lngValor As Long = 0
                        For intI As Integer = intLen - 1 To 0 Step -1
                            lngValor = (lngValor << 8) Or bytes(intI)
                        Next
                        If intLen < 8 AndAlso (bytes(intLen - 1) And &H80) <> 0 AndAlso bytTipo = &H26 Then lngValor -= 1L << (intLen * 8)
                        Return lngValor
                End Select
            Case Else
                Throw New NotSupportedException("Tipo de parámetro no soportado: " & bytTipo)
        End Select
    End Function

    ''' <summary>Ejecuta una sentencia en SQLite y arma la respuesta TDS.</summary>
    Private Shared Function Ejecutar(ByVal cnn As SqliteConnection, ByVal strSql As String, ByVal parametros As List(Of KeyValuePair(Of String, Object)), ByVal rpc As Boolean) As Byte()
        Dim ms As New MemoryStream
        Dim w As New BinaryWriter(ms)
        Dim bytFin As Byte = If(rpc, CByte(&HFF), CByte(&HFD))
        Dim intMas As Integer = If(rpc, 1, 0)
        Try
            Using cmd As SqliteCommand = cnn.CreateCommand()
                cmd.CommandText = strSql
                If parametros IsNot Nothing Then
                    For Each p As KeyValuePair(Of String, Object) In parametros
                        cmd.Parameters.AddWithValue(p.Key, p.Value)
                    Next
                End If
                Using rdr As SqliteDataReader = cmd.ExecuteReader()
                    If rdr.FieldCount > 0 Then
                        Dim filas As New List(Of Object())
                        While rdr.Read()
                            Dim valores(rdr.FieldCount - 1) As Object
                            rdr.GetValues(valores)
                            filas.Add(valores)
                        End While
                        EscribirResultado(w, rdr, filas)
                        EscribirDone(w, bytFin, &H10 Or intMas, filas.Count)
                    Else
                        EscribirDone(w, bytFin, &H10 Or intMas, Math.Max(rdr.RecordsAffected, 0))
                    End If
                End Using
            End Using
        Catch ex As Exception
            ' Every failure comes back as error 50000, class 16, with SQLite's message, unlike SQL
            ' Server, whose errors carry their own numbers, such as 2627 for a duplicate key.
            ms.SetLength(0)
            EscribirError(w, 50000, 16, ex.Message)
            EscribirDone(w, If(rpc, CByte(&HFE), CByte(&HFD)), 2, 0)
            Return ms.ToArray()
        End Try
        If rpc Then
            w.Write(CByte(&H79))
            w.Write(0)
            EscribirDone(w, &HFE, 0, 0)
        End If
        Return ms.ToArray()
    End Function

    ''' <summary>
    ''' COLMETADATA y ROW. Una columna de enteros va como bigint, una de números como float, las
    ''' demás como nvarchar; una columna sin valores toma el tipo declarado.
    ''' </summary>
    Private Shared Sub EscribirResultado(ByVal w As BinaryWriter, ByVal rdr As SqliteDataReader, ByVal filas As List(Of Object()))
        Dim intCols As Integer = rdr.FieldCount
        Dim tipos(intCols - 1) As Byte
        w.Write(CByte(&H81))
        w.Write(CUShort(intCols))
        For intC As Integer = 0 To intCols - 1
            Dim intCol As Integer = intC
            Dim valores = filas.Select(Function(f) f(intCol)).Where(Function(v) v IsNot DBNull.Value).ToList()
            Dim strDecl As String = If(rdr.GetDataTypeName(intC), "").ToUpperInvariant()
            If valores.Count > 0 Then
                ' Only bigint, float and nvarchar are sent, so a client reading an int, bit,
                ' datetime or decimal column with GetInt32, GetBoolean, GetDateTime or GetDecimal
                ' gets InvalidCastException where SQL Server returns the declared type.
                tipos(intC) = If(valores.All(Function(v) TypeOf v Is Long), CByte(&H26), If(valores.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double), CByte(&H6D), CByte(&HE7)))
            ElseIf strDecl.Contains("INT") Then
                tipos(intC) = &H26
            ElseIf strDecl.Contains("REAL") OrElse strDecl.Contains("FLOA") OrElse strDecl.Contains("DOUB") OrElse strDecl.Contains("DEC") OrElse strDecl.Contains("NUM") OrElse strDecl.Contains("MONEY") Then
                tipos(intC) = &H6D
            Else
                tipos(intC) = &HE7
            End If
            w.Write(0)
            w.Write(CUShort(1))
            w.Write(tipos(intC))
            If tipos(intC) = &HE7 Then
                w.Write(CUShort(8000))
                w.Write(bytCollation)
            Else
                w.Write(CByte(8))
            End If
            w.Write(Unicode(rdr.GetName(intC), 1))
        Next
        For Each fila As Object() In filas
            w.Write(CByte(&HD1))
            For intC As Integer = 0 To intCols - 1
                Dim valor As Object = fila(intC)
                Select Case tipos(intC)
                    Case &HE7
                        If valor Is DBNull.Value Then
                            w.Write(CUShort(&HFFFF))
                        Else
                            Dim strValor As String = Convert.ToString(valor, Globalization.CultureInfo.InvariantCulture)
                            ' Text longer than 4000 characters is cut, where SQL Server returns an
                            ' nvarchar(max) value whole.
                            If strValor.Length > 4000 Then strValor = strValor.Substring(0, 4000)
                            w.Write(Unicode(strValor, 2))
                        End If
                    Case Else
                        If valor Is DBNull.Value Then
                            w.Write(CByte(0))
                        Else
                            w.Write(CByte(8))
                            If tipos(intC) = &H26 Then w.Write(CLng(valor)) Else w.Write(Convert.ToDouble(valor))
                        End If
                End Select
            Next
        Next
    End Sub

#End Region

#Region "Tokens"

    ''' <summary>Texto UCS-2 precedido de su largo: en caracteres (1 byte) o en bytes (2 bytes).</summary>
    Private Shared Function Unicode(ByVal strTexto As String, ByVal intAncho As Integer) As Byte()
        Dim bytes() As Byte = Encoding.Unicode.GetBytes(strTexto)
        If intAncho = 1 Then Return New Byte() {CByte(strTexto.Length)}.Concat(bytes).ToArray()
        Return BitConverter.GetBytes(CUShort(bytes.Length)).Concat(bytes).ToArray()
    End Function

    Private Shared Sub EscribirEnvChange(ByVal w As BinaryWriter, ByVal bytTipo As Byte, ByVal nuevo() As Byte, ByVal anterior() As Byte)
        w.Write(CByte(&HE3))
        w.Write(CUShort(1 + nuevo.Length + anterior.Length))
        w.Write(bytTipo)
        w.Write(nuevo)
        w.Write(anterior)
    End Sub

    Private Shared Sub EscribirError(ByVal w As BinaryWriter, ByVal intNumero As Integer, ByVal bytClase As Byte, ByVal strTexto As String)
        Dim cuerpo As New MemoryStream
        Dim b As New BinaryWriter(cuerpo)
        b.Write(intNumero)
        b.Write(CByte(1))
        b.Write(bytClase)
        b.Write(CUShort(strTexto.Length))
        b.Write(Encoding.Unicode.GetBytes(strTexto))
        b.Write(Unicode("SIERRA", 1))
        b.Write(Unicode("", 1))
        b.Write(1)
        w.Write(CByte(&HAA))
        w.Write(CUShort(cuerpo.Length))
        w.Write(cuerpo.ToArray())
    End Sub

    Private Shared Sub EscribirDone(ByVal w As BinaryWriter, ByVal bytToken As Byte, ByVal intStatus As Integer, ByVal lngFilas As Long)
        w.Write(bytToken)
        w.Write(CUShort(intStatus))
        w.Write(CUShort(0))
        w.Write(lngFilas)
    End Sub

#End Region

End Class
