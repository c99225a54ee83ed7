' TDS encoding for the SQL Server stand-in: tokens, data types and their values.
' Values travel inside the stand-in as PostgreSQL text (Nothing for NULL).
Imports System.Globalization
Imports System.IO
Imports System.Numerics
Imports System.Text
Imports System.Text.RegularExpressions

' Builds a response (little-endian, strings in UTF-16) before it is cut into packets.
Class TdsWriter
    Inherits BinaryWriter

    Sub New()
        MyBase.New(New MemoryStream(), Encoding.Unicode)
    End Sub

    Function ToArray() As Byte()
        Flush()
        Return DirectCast(BaseStream, MemoryStream).ToArray()
    End Function

    Sub BVarChar(s As String)
        If s.Length > 255 Then s = s.Substring(0, 255)
        Write(CByte(s.Length)) : Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub Done(token As Byte, status As Integer, curCmd As Integer, count As Long)
        Write(token) : Write(CUShort(status)) : Write(CUShort(curCmd)) : Write(count)
    End Sub

    Sub EnvChange(type As Byte, newValue As Byte(), oldValue As Byte(), Optional unit As Integer = 1)
        Write(CByte(&HE3)) : Write(CUShort(3 + newValue.Length + oldValue.Length)) : Write(type)
        Write(CByte(newValue.Length \ unit)) : Write(newValue)
        Write(CByte(oldValue.Length \ unit)) : Write(oldValue)
    End Sub

    Sub EnvChange(type As Byte, newValue As String, oldValue As String)
        EnvChange(type, Encoding.Unicode.GetBytes(newValue), Encoding.Unicode.GetBytes(oldValue), 2)
    End Sub

    Sub ErrorToken(number As Integer, severity As Byte, message As String, proc As String)
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        Dim body As New TdsWriter()
        body.Write(number) : body.Write(CByte(1)) : body.Write(severity) ' number, state, class
        body.Write(CUShort(message.Length)) : body.Write(Encoding.Unicode.GetBytes(message))
        body.BVarChar("SqlServerStandIn") : body.BVarChar(proc) : body.Write(1) ' server, procedure, line
        Dim b = body.ToArray()
        Write(CByte(&HAA)) : Write(CUShort(b.Length)) : Write(b)
    End Sub

    ' Pre-login answer: VERSION, ENCRYPTION = NOT_SUP (no TLS at all), INSTOPT, THREADID, MARS.
    Sub Prelogin()
        Dim lengths = {6, 1, 1, 4, 1}, offset = 26
        For i = 0 To 4
            Write(CByte(i)) : Write(New Byte() {CByte(offset >> 8), CByte(offset And 255), 0, CByte(lengths(i))})
            offset += lengths(i)
        Next
        Write(CByte(&HFF))
        Write(New Byte() {15, 0, 7, &HD0, 0, 0, 2, 0, 0, 0, 0, 0, 0})
    End Sub
End Class

' A TDS data type: a parameter's as read from an RPC, or a column's / return value's to write.
' Written types are only INTN, BITN, FLTN, MONEYN, DATETIMN, DECIMALN, NVARCHAR and BIGVARBINARY.
Class TdsType
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, 0, &H34} ' SQL_Latin1_General_CP1_CI_AS
    Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Shared ReadOnly FixedLengths As New Dictionary(Of Byte, Integer) From {
        {&H30, 1}, {&H32, 1}, {&H34, 2}, {&H38, 4}, {&H7F, 8}, {&H3B, 4}, {&H3E, 8}, {&H3C, 8}, {&H7A, 4}, {&H3D, 8}, {&H3A, 4}}
    Public Code As Byte, Length As Integer, Prec As Byte, Scale As Byte, Fixed As Boolean

    Sub New(code As Byte, length As Integer, Optional prec As Byte = 0, Optional scale As Byte = 0)
        Me.Code = code : Me.Length = length : Me.Prec = prec : Me.Scale = scale
    End Sub

    ' ---- reading parameters ----

    Shared Function Read(r As BinaryReader) As TdsType
        Dim t As New TdsType(r.ReadByte(), 0)
        Select Case t.Code
            Case &H30, &H32, &H34, &H38, &H7F, &H3B, &H3E, &H3C, &H7A, &H3D, &H3A : t.Length = FixedLengths(t.Code) : t.Fixed = True
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : t.Length = r.ReadByte() ' INTN BITN FLTN MONEYN DATETIMN GUID
            Case &H6A, &H6C : t.Length = r.ReadByte() : t.Prec = r.ReadByte() : t.Scale = r.ReadByte() ' DECIMALN NUMERICN
            Case &H28 ' DATE
            Case &H29, &H2A, &H2B : t.Scale = r.ReadByte() ' TIME DATETIME2 DATETIMEOFFSET
            Case &HE7, &HEF, &HA7, &HAF : t.Length = r.ReadUInt16() : r.ReadBytes(5) ' NVARCHAR NCHAR VARCHAR CHAR + collation
            Case &HA5, &HAD : t.Length = r.ReadUInt16() ' VARBINARY BINARY
            Case &H22 : t.Length = r.ReadInt32() ' IMAGE
            Case &H23, &H63 : t.Length = r.ReadInt32() : r.ReadBytes(5) ' TEXT NTEXT
            Case Else : Throw New NotSupportedException($"The SQL Server stand-in does not support parameters of TDS type 0x{t.Code:X2}.")
        End Select
        Return t
    End Function

    Function ReadValue(r As BinaryReader) As String
        Dim b As Byte()
        If Fixed Then
            b = r.ReadBytes(Length)
        ElseIf Code >= &HA5 AndAlso Length = &HFFFF Then ' PLP: total length, chunks, terminator
            If r.ReadUInt64() = ULong.MaxValue Then Return Nothing
            Dim ms As New MemoryStream()
            Do
                Dim n = r.ReadInt32()
                If n = 0 Then Exit Do
                ms.Write(r.ReadBytes(n))
            Loop
            b = ms.ToArray()
        ElseIf Code = &H22 OrElse Code = &H23 OrElse Code = &H63 Then
            Dim n = r.ReadInt32()
            b = If(n < 0, Nothing, r.ReadBytes(n))
        ElseIf Code >= &HA5 Then
            Dim n = r.ReadUInt16()
            b = If(n = &HFFFF, Nothing, r.ReadBytes(n))
        Else
            Dim n = r.ReadByte()
            b = If(n = 0, Nothing, r.ReadBytes(n))
        End If
        Return If(b Is Nothing, Nothing, ToText(b))
    End Function

    ' PostgreSQL's text form of a TDS value.
    Function ToText(b As Byte()) As String
        Select Case Code
            Case &H30, &H34, &H38, &H7F, &H26
                Return If(b.Length = 1, b(0), If(b.Length = 2, BitConverter.ToInt16(b), If(b.Length = 4, BitConverter.ToInt32(b), BitConverter.ToInt64(b)))).ToString(Inv)
            Case &H32, &H68 : Return If(b(0) <> 0, "true", "false")
            Case &H3B, &H3E, &H6D : Return If(b.Length = 4, BitConverter.ToSingle(b).ToString("R", Inv), BitConverter.ToDouble(b).ToString("R", Inv))
            Case &H3C, &H7A, &H6E
                Return (If(b.Length = 4, BitConverter.ToInt32(b), (CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D).ToString(Inv)
            Case &H3D, &H3A, &H6F
                Dim d = If(b.Length = 4, New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2)),
                           New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3)))
                Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
            Case &H6A, &H6C
                Dim magnitude(b.Length - 1) As Byte ' little-endian, plus a zero byte so that it is not negative
                Array.Copy(b, 1, magnitude, 0, b.Length - 1)
                Dim s = New BigInteger(magnitude).ToString(Inv).PadLeft(Scale + 1, "0"c)
                Return If(b(0) = 0, "-", "") & If(Scale > 0, s.Insert(s.Length - Scale, "."), s)
            Case &H24 : Return New Guid(b).ToString()
            Case &H28 : Return DateOf(b, 0).ToString("yyyy-MM-dd", Inv)
            Case &H29 : Return TimeOf(b, b.Length).ToString("hh\:mm\:ss\.fffffff", Inv)
            Case &H2A : Return (DateOf(b, b.Length - 3) + TimeOf(b, b.Length - 3)).ToString("yyyy-MM-dd HH:mm:ss.fffffff", Inv)
            Case &H2B
                Dim utc As New DateTimeOffset(DateOf(b, b.Length - 5) + TimeOf(b, b.Length - 5), TimeSpan.Zero)
                Return utc.ToOffset(TimeSpan.FromMinutes(BitConverter.ToInt16(b, b.Length - 2))).ToString("yyyy-MM-dd HH:mm:ss.fffffffzzz", Inv)
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(b)
            Case &HA7, &HAF, &H23 : Return Encoding.GetEncoding(1252).GetString(b)
            Case Else : Return "\x" & Convert.ToHexString(b) ' binary types, as bytea hex
        End Select
    End Function

    Shared Function DateOf(b As Byte(), at As Integer) As DateTime
        Return New DateTime(1, 1, 1).AddDays(CInt(b(at)) Or (CInt(b(at + 1)) << 8) Or (CInt(b(at + 2)) << 16))
    End Function

    Function TimeOf(b As Byte(), count As Integer) As TimeSpan
        Dim units = 0L
        For i = count - 1 To 0 Step -1
            units = (units << 8) Or b(i)
        Next
        Return TimeSpan.FromTicks(units * CLng(Math.Pow(10, 7 - Scale)))
    End Function

    ' ---- choosing the types to write ----

    ' A result column's type from its PostgreSQL type (OID) and the values it holds.
    Shared Function ForColumn(oid As UInteger, values As IEnumerable(Of String)) As TdsType
        Select Case oid
            Case 21 : Return New TdsType(&H26, 2) ' int2
            Case 23 : Return New TdsType(&H26, 4) ' int4
            Case 20 : Return New TdsType(&H26, 8) ' int8
            Case 16 : Return New TdsType(&H68, 1) ' bool
            Case 700 : Return New TdsType(&H6D, 4) ' float4
            Case 701 : Return New TdsType(&H6D, 8) ' float8
            Case 1082, 1114, 1184 : Return New TdsType(&H6F, 8) ' date, timestamp, timestamptz
            Case 1700 ' numeric: precision 38, the largest scale among its values
                Dim scale = values.Select(Function(v) If(v Is Nothing OrElse v.IndexOf("."c) < 0, 0, v.Length - v.IndexOf("."c) - 1)).DefaultIfEmpty(0).Max()
                Return New TdsType(&H6A, 17, 38, CByte(Math.Min(scale, 28)))
            Case 17 ' bytea: varbinary(8000), or varbinary(max) for long values
                Return New TdsType(&HA5, If(values.Any(Function(v) v IsNot Nothing AndAlso v.Length > 16002), &HFFFF, 8000))
            Case Else ' text and anything else: nvarchar(4000), or nvarchar(max) for long values
                Return New TdsType(&HE7, If(values.Any(Function(v) v IsNot Nothing AndAlso v.Length > 4000), &HFFFF, 8000))
        End Select
    End Function

    ' An output parameter's type, from the type it was sent with.
    Function ForOutput() As TdsType
        Select Case Code
            Case &H26, &H30, &H34, &H38, &H7F : Return New TdsType(&H26, Length)
            Case &H68, &H32 : Return New TdsType(&H68, 1)
            Case &H6D, &H3B, &H3E : Return New TdsType(&H6D, Length)
            Case &H6E, &H3C, &H7A : Return New TdsType(&H6E, Length)
            Case &H6F, &H3D, &H3A : Return New TdsType(&H6F, 8)
            Case &H6A, &H6C : Return New TdsType(&H6A, 17, Prec, Scale)
            Case &HE7, &HEF : Return New TdsType(&HE7, Length)
            Case &HA5, &HAD, &H22 : Return New TdsType(&HA5, &HFFFF)
            Case Else : Return New TdsType(&HE7, &HFFFF)
        End Select
    End Function

    ' ---- writing ----

    Sub WriteInfo(w As BinaryWriter)
        w.Write(Code)
        Select Case Code
            Case &H6A : w.Write(CByte(17)) : w.Write(Prec) : w.Write(Scale)
            Case &HE7 : w.Write(CUShort(Length)) : w.Write(Collation)
            Case &HA5 : w.Write(CUShort(Length))
            Case Else : w.Write(CByte(Length))
        End Select
    End Sub

    Sub WriteValue(w As BinaryWriter, text As String)
        If Code = &HE7 OrElse Code = &HA5 Then
            Dim b = If(text Is Nothing, Nothing, If(Code = &HE7, Encoding.Unicode.GetBytes(text), Convert.FromHexString(text.Substring(2))))
            If Length = &HFFFF Then ' PLP
                If b Is Nothing Then w.Write(ULong.MaxValue) : Return
                w.Write(CULng(b.Length))
                If b.Length > 0 Then w.Write(b.Length) : w.Write(b)
                w.Write(0) ' terminator
            Else
                If b Is Nothing Then w.Write(UShort.MaxValue) : Return
                If b.Length > Length Then Array.Resize(b, Length) ' as SQL Server truncates to the declared size
                w.Write(CUShort(b.Length)) : w.Write(b)
            End If
            Return
        End If
        Dim v = If(text Is Nothing, Nothing, Encode(text))
        If v Is Nothing Then w.Write(CByte(0)) : Return
        w.Write(CByte(v.Length)) : w.Write(v)
    End Sub

    Function Encode(text As String) As Byte()
        Try
            Select Case Code
                Case &H26
                    Dim b = BitConverter.GetBytes(CLng(Math.Truncate(Decimal.Parse(text, NumberStyles.Float, Inv))))
                    Array.Resize(b, Length)
                    Return b
                Case &H68 : Return {CByte(If({"t", "true", "1", "y", "yes", "on"}.Contains(text.ToLowerInvariant()), 1, 0))}
                Case &H6D : Return If(Length = 4, BitConverter.GetBytes(Single.Parse(text, Inv)), BitConverter.GetBytes(Double.Parse(text, Inv)))
                Case &H6E
                    Dim m = CLng(Decimal.Round(Decimal.Parse(text, NumberStyles.Float, Inv) * 10000D))
                    Return If(Length = 4, BitConverter.GetBytes(CInt(m)), BitConverter.GetBytes(CInt(m >> 32)).Concat(BitConverter.GetBytes(CUInt(m And &HFFFFFFFFL))).ToArray())
                Case &H6F : Return DateTimeBytes(text)
                Case Else : Return DecimalBytes(text)
            End Select
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
            Throw New FormatException($"The SQL Server stand-in cannot turn '{text}' into TDS type 0x{Code:X2}.")
        End Try
    End Function

    ' DATETIME: days since 1900-01-01 and 1/300 seconds since midnight.
    Shared Function DateTimeBytes(text As String) As Byte()
        Dim d As DateTime, m = Regex.Match(text, "^\d{4}-\d\d-\d\d([ T]\d\d:\d\d:\d\d(\.\d{1,7})?)?")
        If text = "infinity" Then
            d = New DateTime(9999, 12, 31, 23, 59, 59, 997)
        ElseIf text = "-infinity" OrElse text.EndsWith(" BC") Then
            d = New DateTime(1753, 1, 1)
        ElseIf m.Success Then ' timestamptz keeps the wall time of the PostgreSQL session's time zone
            d = DateTime.Parse(m.Value, Inv)
        Else
            Throw New FormatException()
        End If
        If d.Year < 1753 Then d = New DateTime(1753, 1, 1)
        Dim days = (d.Date - New DateTime(1900, 1, 1)).Days, ticks = CLng(Math.Round(d.TimeOfDay.Ticks * 3 / 100000.0))
        If ticks >= 25920000 Then days += 1 : ticks = 0
        Return BitConverter.GetBytes(days).Concat(BitConverter.GetBytes(CUInt(ticks))).ToArray()
    End Function

    ' DECIMALN: sign byte (1 = positive) and a 16-byte little-endian magnitude at this type's scale.
    Function DecimalBytes(text As String) As Byte()
        If text.IndexOfAny({"n"c, "N"c}) >= 0 Then Return Nothing ' NaN, Infinity
        If text.IndexOfAny({"e"c, "E"c}) >= 0 Then text = Decimal.Parse(text, NumberStyles.Float, Inv).ToString(Inv)
        Dim negative = text.StartsWith("-")
        Dim parts = text.TrimStart("-"c, "+"c).Split("."c)
        Dim fraction = If(parts.Length > 1, parts(1), "")
        Dim v = BigInteger.Parse(parts(0) & fraction.PadRight(Scale, "0"c).Substring(0, Scale), Inv)
        If fraction.Length > Scale AndAlso fraction(Scale) >= "5"c Then v += 1
        Dim magnitude = v.ToByteArray()
        If magnitude.Length > 17 OrElse (magnitude.Length = 17 AndAlso magnitude(16) <> 0) Then Throw New OverflowException()
        Dim b(16) As Byte
        b(0) = CByte(If(negative, 0, 1))
        Array.Copy(magnitude, 0, b, 1, Math.Min(magnitude.Length, 16))
        Return b
    End Function
End Class
