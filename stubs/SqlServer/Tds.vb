' TDS encoding for the SQL Server stand-in: tokens, data types and their values.
' Values travel inside the stand-in as PostgreSQL text (Nothing for NULL).
Imports System.Globalization
Imports System.IO
Imports System.Numerics
Imports System.Text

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
' Parameters are read as the program's SqlClient sends them: INTN, BITN, MONEYN, DATETIMN, NUMERICN
' (decimals), NVARCHAR, BIGVARBINARY and IMAGE. Columns are written as INTN, BITN, DATETIMN, NUMERICN,
' NVARCHAR and BIGVARBINARY; output parameters go back with the type they came with.
Class TdsType
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, 0, &H34} ' SQL_Latin1_General_CP1_CI_AS
    Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public Code As Byte, Length As Integer, Prec As Byte, Scale As Byte

    Sub New(code As Byte, length As Integer, Optional prec As Byte = 0, Optional scale As Byte = 0)
        Me.Code = code : Me.Length = length : Me.Prec = prec : Me.Scale = scale
    End Sub

    ' ---- reading parameters ----

    Shared Function Read(r As BinaryReader) As TdsType
        Dim t As New TdsType(r.ReadByte(), 0)
        Select Case t.Code
            Case &H26, &H68, &H6E, &H6F : t.Length = r.ReadByte() ' INTN BITN MONEYN DATETIMN
            Case &H6C : t.Length = r.ReadByte() : t.Prec = r.ReadByte() : t.Scale = r.ReadByte() ' NUMERICN
            Case &HE7 : t.Length = r.ReadUInt16() : r.ReadBytes(5) ' NVARCHAR + collation
            Case &HA5 : t.Length = r.ReadUInt16() ' BIGVARBINARY
            Case &H22 : t.Length = r.ReadInt32() ' IMAGE
            Case Else : Throw New NotSupportedException($"The SQL Server stand-in does not support parameters of TDS type 0x{t.Code:X2}.")
        End Select
        Return t
    End Function

    Function ReadValue(r As BinaryReader) As String
        Dim b As Byte()
        If Code >= &HA5 AndAlso Length = &HFFFF Then ' PLP: total length, chunks, terminator
            If r.ReadUInt64() = ULong.MaxValue Then Return Nothing
            Dim ms As New MemoryStream()
            Do
                Dim n = r.ReadInt32()
                If n = 0 Then Exit Do
                ms.Write(r.ReadBytes(n))
            Loop
            b = ms.ToArray()
        ElseIf Code = &H22 Then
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
            Case &H26 : Return If(b.Length = 1, b(0), If(b.Length = 2, BitConverter.ToInt16(b), If(b.Length = 4, BitConverter.ToInt32(b), BitConverter.ToInt64(b)))).ToString(Inv)
            Case &H68 : Return If(b(0) <> 0, "true", "false")
            Case &H6E : Return (((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D).ToString(Inv)
            Case &H6F ' days since 1900-01-01 and 1/300 seconds since midnight
                Dim d = New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3))
                Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
            Case &H6C
                Dim magnitude(b.Length - 1) As Byte ' little-endian, plus a zero byte so that it is not negative
                Array.Copy(b, 1, magnitude, 0, b.Length - 1)
                Dim s = New BigInteger(magnitude).ToString(Inv).PadLeft(Scale + 1, "0"c)
                Return If(b(0) = 0, "-", "") & If(Scale > 0, s.Insert(s.Length - Scale, "."), s)
            Case &HE7 : Return Encoding.Unicode.GetString(b)
            Case Else : Return "\x" & Convert.ToHexString(b) ' binary types, as bytea hex
        End Select
    End Function

    ' ---- writing ----

    ' A result column's type from its PostgreSQL type (OID) and the values it holds.
    Shared Function ForColumn(oid As UInteger, values As IEnumerable(Of String)) As TdsType
        Select Case oid
            Case 23 : Return New TdsType(&H26, 4) ' int4
            Case 16 : Return New TdsType(&H68, 1) ' bool
            Case 1114 : Return New TdsType(&H6F, 8) ' timestamp
            Case 1700 ' numeric: precision 38, the largest scale among its values
                Dim scale = values.Select(Function(v) If(v Is Nothing OrElse v.IndexOf("."c) < 0, 0, v.Length - v.IndexOf("."c) - 1)).DefaultIfEmpty(0).Max()
                Return New TdsType(&H6C, 17, 38, CByte(Math.Min(scale, 28)))
            Case 17 ' bytea: varbinary(8000), or varbinary(max) for long values
                Return New TdsType(&HA5, If(values.Any(Function(v) v IsNot Nothing AndAlso v.Length > 16002), &HFFFF, 8000))
            Case Else ' text, varchar: nvarchar(4000), or nvarchar(max) for long values
                Return New TdsType(&HE7, If(values.Any(Function(v) v IsNot Nothing AndAlso v.Length > 4000), &HFFFF, 8000))
        End Select
    End Function

    Sub WriteInfo(w As BinaryWriter)
        w.Write(Code)
        Select Case Code
            Case &H6C : w.Write(CByte(17)) : w.Write(Prec) : w.Write(Scale)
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
                    Dim b = BitConverter.GetBytes(Long.Parse(text, Inv))
                    Array.Resize(b, Length)
                    Return b
                Case &H68 : Return {CByte(If(text = "t" OrElse text = "true", 1, 0))}
                Case &H6E
                    Dim m = CLng(Decimal.Round(Decimal.Parse(text, NumberStyles.Float, Inv) * 10000D))
                    Return BitConverter.GetBytes(CInt(m >> 32)).Concat(BitConverter.GetBytes(CUInt(m And &HFFFFFFFFL))).ToArray()
                Case &H6F : Return DateTimeBytes(text)
                Case Else : Return DecimalBytes(text)
            End Select
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
            Throw New FormatException($"The SQL Server stand-in cannot turn '{text}' into TDS type 0x{Code:X2}.")
        End Try
    End Function

    ' DATETIME: days since 1900-01-01 and 1/300 seconds since midnight.
    Shared Function DateTimeBytes(text As String) As Byte()
        Dim d = DateTime.Parse(text, Inv)
        Dim days = (d.Date - New DateTime(1900, 1, 1)).Days, ticks = CLng(Math.Round(d.TimeOfDay.Ticks * 3 / 100000.0))
        If ticks >= 25920000 Then days += 1 : ticks = 0
        Return BitConverter.GetBytes(days).Concat(BitConverter.GetBytes(CUInt(ticks))).ToArray()
    End Function

    ' NUMERICN: sign byte (1 = positive) and a 16-byte little-endian magnitude at this type's scale.
    Function DecimalBytes(text As String) As Byte()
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
