' SQL Server stand-in.
' SQL Server cannot be had here, so this small console program stands in for it. It listens on
' 127.0.0.1, speaks the part of TDS that System.Data.SqlClient uses (pre-login without TLS, login,
' RPC calls of stored procedures, attention; other requests, such as SQL batches, get an error) and
' runs each stored-procedure call as the PostgreSQL function of the same name, lower-cased, with
' named arguments, in the database named in the login:   SELECT * FROM x(name1 => $1, name2 => $2, ...)
' Every value goes to PostgreSQL as untyped text, so the function's signature decides its type.
' Rows come back as one result set; when the call has output parameters they are filled from the
' first row instead (by column name); a PostgreSQL error becomes SQL Server error 50000, class 16.
' Settings: SqlServerStandIn.conf beside the program; a first argument overrides the port.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Npgsql
Imports NpgsqlTypes

Module Program
    ReadOnly Settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Verbose As Boolean
    Public PgBase As String

    Sub Main(args As String())
        Dim conf = Path.Combine(AppContext.BaseDirectory, "SqlServerStandIn.conf")
        If File.Exists(conf) Then
            For Each line In File.ReadAllLines(conf)
                Dim eq = line.IndexOf("="c)
                If eq > 0 AndAlso Not line.TrimStart().StartsWith("#") Then Settings(line.Substring(0, eq).Trim()) = line.Substring(eq + 1).Trim()
            Next
        End If
        Dim port = Integer.Parse(If(args.Length > 0, args(0), Setting("port", "1433")))
        PgBase = Setting("postgres", "Host=/var/run/postgresql;Username=postgres")
        Verbose = Setting("verbose", "false").Equals("true", StringComparison.OrdinalIgnoreCase)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}")
        Do
            Dim session As New Session(listener.AcceptTcpClient())
            Call New Thread(AddressOf session.Run) With {.IsBackground = True}.Start()
        Loop
    End Sub

    Function Setting(key As String, def As String) As String
        Dim v As String = Nothing
        Return If(Settings.TryGetValue(key, v), v, def)
    End Function

    Function ConnectionString(database As String) As String
        Dim b As New NpgsqlConnectionStringBuilder(PgBase)
        If database <> "" Then b.Database = database
        Return b.ConnectionString
    End Function

    Function Quote(identifier As String) As String
        Return """" & identifier.Replace("""", """""") & """"
    End Function

    Function MessageOf(ex As Exception) As String
        Dim pg = TryCast(ex, PostgresException)
        Return If(pg IsNot Nothing, pg.MessageText, ex.Message)
    End Function
End Module

' One stored-procedure parameter as it arrived, its value already in PostgreSQL's text form.
Class Param
    Public Name As String, Output As Boolean, Type As TdsType, Value As String
    ReadOnly Property PgName As String
        Get
            Return Name.TrimStart("@"c).ToLowerInvariant()
        End Get
    End Property
End Class

' One TCP connection from the client; it carries many requests (the client pools connections).
Class Session
    ReadOnly client As TcpClient, stream As NetworkStream
    Private packetSize As Integer = 4096, packetId As Byte = 1, database As String = ""

    Sub New(c As TcpClient)
        client = c
        client.NoDelay = True
        stream = c.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim type, status As Byte
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                Dim w As New TdsWriter()
                ' RESETCONNECTION / RESETCONNECTIONSKIPTRAN: nothing to reset here, just acknowledge
                If (status And &H18) <> 0 AndAlso type <> 6 Then w.EnvChange(18, {}, {})
                Select Case type
                    Case 18 : w.Prelogin()
                    Case 16 : Login(msg, w)
                    Case 3 : Rpc(msg, w)
                    Case 6 : w.Done(&HFD, &H20, 0, 0) ' attention: acknowledge
                    Case Else
                        Console.Error.WriteLine($"stand-in: request of type {type} is not supported")
                        w.ErrorToken(50000, 16, $"The SQL Server stand-in does not support requests of type {type} (e.g. SQL batches, transactions).", "")
                        w.Done(&HFD, 2, 0, 0)
                End Select
                Send(w.ToArray())
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException
        Catch ex As Exception
            Console.Error.WriteLine("stand-in: connection dropped: " & ex.ToString())
        Finally
            client.Close()
        End Try
    End Sub

    ' A message is one or more packets (8-byte header; status bit 1 marks the last one).
    Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim body As New MemoryStream()
        Dim header(7) As Byte
        Do
            If stream.ReadAtLeast(header, 8, False) < 8 Then Return Nothing
            If body.Length = 0 Then type = header(0) : status = header(1)
            Dim data(((CInt(header(2)) << 8) Or header(3)) - 9) As Byte
            If stream.ReadAtLeast(data, data.Length, False) < data.Length Then Return Nothing
            body.Write(data, 0, data.Length)
            If (header(1) And 1) <> 0 Then Return body.ToArray()
        Loop
    End Function

    Sub Send(payload As Byte())
        Dim pos = 0
        Do
            Dim n = Math.Min(packetSize - 8, payload.Length - pos)
            Dim packet(n + 7) As Byte
            packet(0) = 4 ' tabular result
            packet(1) = CByte(If(pos + n >= payload.Length, 1, 0))
            packet(2) = CByte((n + 8) >> 8) : packet(3) = CByte((n + 8) And 255)
            packet(5) = 51 ' spid
            packet(6) = packetId : packetId = CByte((packetId + 1) And 255)
            Buffer.BlockCopy(payload, pos, packet, 8, n)
            stream.Write(packet, 0, packet.Length)
            pos += n
        Loop While pos < payload.Length
    End Sub

    Sub Login(msg As Byte(), w As TdsWriter)
        Dim requested = BitConverter.ToInt32(msg, 8)
        database = Encoding.Unicode.GetString(msg, BitConverter.ToUInt16(msg, 68), BitConverter.ToUInt16(msg, 70) * 2)
        If database = "" Then database = If(New NpgsqlConnectionStringBuilder(PgBase).Database, "")
        Try
            Using c As New NpgsqlConnection(ConnectionString(database))
                c.Open()
            End Using
        Catch ex As Exception
            Console.Error.WriteLine($"stand-in: login to database {database} failed: {MessageOf(ex)}")
            w.ErrorToken(4060, 11, $"Cannot open database ""{database}"" requested by the login: {MessageOf(ex)}", "")
            w.Done(&HFD, 2, 0, 0)
            Return
        End Try
        Dim prog = "Microsoft SQL Server"
        w.Write(CByte(&HAD)) : w.Write(CUShort(10 + prog.Length * 2)) ' LOGINACK
        w.Write(New Byte() {1, &H74, 0, 0, 4}) ' interface T-SQL, TDS 7.4
        w.BVarChar(prog)
        w.Write(New Byte() {15, 0, 7, &HD0}) ' version 15.0.2000
        w.EnvChange(1, database, "master")
        w.EnvChange(7, TdsType.Collation, {}) ' without it the client fails on string parameters
        If requested >= 512 AndAlso requested <= 32767 Then packetSize = requested
        w.EnvChange(4, packetSize.ToString(), "4096")
        w.Done(&HFD, 0, 0, 0)
    End Sub

    Sub Rpc(msg As Byte(), w As TdsWriter)
        Dim r As New BinaryReader(New MemoryStream(msg))
        Try
            r.BaseStream.Position = r.ReadUInt32() ' skip ALL_HEADERS
            Do
                Dim nameLength = r.ReadUInt16()
                Dim proc = If(nameLength = &HFFFF, "#" & r.ReadUInt16(), Encoding.Unicode.GetString(r.ReadBytes(nameLength * 2)))
                r.ReadUInt16() ' option flags
                Dim pars As New List(Of Param)
                While r.BaseStream.Position < msg.Length AndAlso msg(CInt(r.BaseStream.Position)) < &H80
                    Dim p As New Param With {.Name = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2)), .Output = (r.ReadByte() And 1) <> 0}
                    p.Type = TdsType.Read(r)
                    p.Value = p.Type.ReadValue(r)
                    pars.Add(p)
                End While
                Dim last = r.BaseStream.Position >= msg.Length
                Execute(proc, pars, w, last)
                If last Then Exit Do
                r.ReadByte() ' batch separator between RPCs
            Loop
        Catch ex As Exception When TypeOf ex Is NotSupportedException OrElse TypeOf ex Is EndOfStreamException
            Console.Error.WriteLine("stand-in: unreadable RPC: " & ex.Message)
            w.ErrorToken(50000, 16, ex.Message, "")
            w.Done(&HFE, 2, &HE0, 0)
        End Try
    End Sub

    ' Runs one procedure call as a PostgreSQL function and writes what SQL Server would answer.
    Sub Execute(procName As String, pars As List(Of Param), w As TdsWriter, last As Boolean)
        Dim more = If(last, 0, 1)
        Dim name = procName.Split("."c).Last().Trim("["c, "]"c, """"c).ToLowerInvariant()
        Dim outs = pars.Where(Function(p) p.Output).ToList()
        Dim clock = Diagnostics.Stopwatch.StartNew()
        Dim sql = ""
        Try
            Dim cols As New List(Of String), oids As New List(Of UInteger), rows As New List(Of String())
            Using conn As New NpgsqlConnection(ConnectionString(database))
                conn.Open()
                Dim inputs = If(outs.Count > 0, InputArguments(conn, name), Nothing)
                Using cmd As New NpgsqlCommand() With {.Connection = conn, .AllResultTypesAreUnknown = True}
                    Dim args As New List(Of String)
                    For Each p In pars
                        If p.Output AndAlso Not inputs.Contains(p.PgName) Then Continue For ' an OUT-only argument
                        cmd.Parameters.Add(New NpgsqlParameter With {.NpgsqlDbType = NpgsqlDbType.Unknown, .Value = If(CObj(p.Value), DBNull.Value)})
                        args.Add(If(p.PgName = "", "", Quote(p.PgName) & " => ") & "$" & cmd.Parameters.Count)
                    Next
                    sql = $"SELECT * FROM {Quote(name)}({String.Join(", ", args)})"
                    cmd.CommandText = sql
                    Using rd = cmd.ExecuteReader()
                        For i = 0 To rd.FieldCount - 1
                            cols.Add(rd.GetName(i)) : oids.Add(rd.GetDataTypeOID(i))
                        Next
                        While rd.Read()
                            Dim row(rd.FieldCount - 1) As String
                            For i = 0 To row.Length - 1
                                row(i) = If(rd.IsDBNull(i), Nothing, rd.GetString(i))
                            Next
                            rows.Add(row)
                        End While
                    End Using
                End Using
            End Using
            Dim o As New TdsWriter()
            If outs.Count = 0 AndAlso Not (cols.Count = 1 AndAlso oids(0) = 2278) Then ' 2278: void
                Dim types = cols.Select(Function(c, i) TdsType.ForColumn(oids(i), rows.Select(Function(row) row(i)))).ToList()
                o.Write(CByte(&H81)) : o.Write(CUShort(cols.Count)) ' COLMETADATA
                For i = 0 To cols.Count - 1
                    o.Write(0UI) : o.Write(CUShort(1)) ' user type, flags: nullable
                    types(i).WriteInfo(o)
                    o.BVarChar(cols(i))
                Next
                For Each row In rows
                    o.Write(CByte(&HD1)) ' ROW
                    For i = 0 To cols.Count - 1
                        types(i).WriteValue(o, row(i))
                    Next
                Next
                o.Done(&HFF, &H11, &HC1, rows.Count) ' DONEINPROC: more, count; SELECT
            End If
            o.Write(CByte(&H79)) : o.Write(0) ' RETURNSTATUS 0
            For Each p In outs
                Dim i = cols.FindIndex(Function(c) c.Equals(p.PgName, StringComparison.OrdinalIgnoreCase))
                Dim value = If(i < 0, p.Value, If(rows.Count > 0, rows(0)(i), Nothing))
                o.Write(CByte(&HAC)) : o.Write(CUShort(pars.IndexOf(p))) : o.BVarChar(p.Name) ' RETURNVALUE
                o.Write(CByte(1)) : o.Write(0UI) : o.Write(CUShort(1)) ' output parameter, user type, flags
                p.Type.WriteInfo(o)
                p.Type.WriteValue(o, value)
            Next
            o.Done(&HFE, more, &HE0, 0) ' DONEPROC
            w.Write(o.ToArray())
            If Verbose Then Console.WriteLine($"{sql}: {rows.Count} rows, {clock.ElapsedMilliseconds} ms")
        Catch ex As Exception
            Console.Error.WriteLine($"stand-in: {procName}: {If(sql = "", "", sql & ": ")}{MessageOf(ex)}")
            w.ErrorToken(50000, 16, MessageOf(ex), name)
            w.Done(&HFE, 2 Or more, &HE0, 0)
        End Try
    End Sub

    ' Names of the function's IN and INOUT arguments: an output parameter is passed only if one matches.
    Shared Function InputArguments(conn As NpgsqlConnection, name As String) As HashSet(Of String)
        Dim names As New HashSet(Of String)
        Using cmd As New NpgsqlCommand("SELECT a.n FROM pg_proc p, unnest(p.proargnames) WITH ORDINALITY a(n, k) " &
                                       "WHERE p.proname = $1 AND pg_function_is_visible(p.oid) AND coalesce(p.proargmodes[a.k], 'i') IN ('i', 'b', 'v')", conn)
            cmd.Parameters.Add(New NpgsqlParameter With {.Value = name})
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    names.Add(rd.GetString(0))
                End While
            End Using
        End Using
        Return names
    End Function
End Class
