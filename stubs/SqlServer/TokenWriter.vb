' Stand-in for SQL Server: the TDS 7.2 tokens that its answers are made of.
Public Class TokenWriter

    Public Enum ColumnKind
        Int1
        Int2
        Int4
        Int8
        Bit
        Float4
        Float8
        [Decimal]
        DateTime
        Binary
        Text
    End Enum

    ' SQL_Latin1_General_CP1_CI_AS.
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly BaseDate As New Date(1900, 1, 1)
    Private ReadOnly _Data As New IO.MemoryStream
    Private ReadOnly _Out As New IO.BinaryWriter(_Data)
    ' The kind and scale of each column of the result set whose rows are being written.
    Private ReadOnly _Kinds As New List(Of ColumnKind)
    Private ReadOnly _Scales As New List(Of Integer)

    Public Function ToArray() As Byte()
        _Out.Flush()
        Return _Data.ToArray()
    End Function

    Private Sub BVarchar(ByVal text As String)
        _Out.Write(CByte(text.Length))
        _Out.Write(Encoding.Unicode.GetBytes(text))
    End Sub

#Region "Tokens"

    Public Sub Done(ByVal status As Integer, ByVal rowCount As Long)
        _Out.Write(CByte(&HFD))
        _Out.Write(CUShort(status))
        ' Every DONE carries one fixed current-command value whatever the statement was, whereas
        ' SQL Server reports the command that produced it.
        _Out.Write(CUShort(&HC1))
        _Out.Write(rowCount)
    End Sub

    Public Sub [Error](ByVal number As Integer, ByVal state As Integer, ByVal severity As Integer, ByVal message As String)
        Dim body As New TokenWriter
        body._Out.Write(number)
        body._Out.Write(CByte(state))
        body._Out.Write(CByte(severity))
        body._Out.Write(CUShort(message.Length))
        body._Out.Write(Encoding.Unicode.GetBytes(message))
        body.BVarchar("")
        body.BVarchar("")
        body._Out.Write(1)
        Dim bytes As Byte() = body.ToArray()
        _Out.Write(CByte(&HAA))
        _Out.Write(CUShort(bytes.Length))
        _Out.Write(bytes)
    End Sub

    Public Sub EnvChangeText(ByVal type As Integer, ByVal newValue As String, ByVal oldValue As String)
        _Out.Write(CByte(&HE3))
        _Out.Write(CUShort(3 + 2 * (newValue.Length + oldValue.Length)))
        _Out.Write(CByte(type))
        BVarchar(newValue)
        BVarchar(oldValue)
    End Sub

    Public Sub EnvChangeCollation()
        _Out.Write(CByte(&HE3))
        _Out.Write(CUShort(3 + Collation.Length))
        _Out.Write(CByte(7))
        _Out.Write(CByte(Collation.Length))
        _Out.Write(Collation)
        _Out.Write(CByte(0))
    End Sub

    ''' <summary>
    ''' TDS 7.2 and server version 9.00.
    ''' </summary>
    Public Sub LoginAck()
        Dim name As String = "SQL Server stand-in"
        _Out.Write(CByte(&HAD))
        _Out.Write(CUShort(10 + 2 * name.Length))
        _Out.Write(CByte(1))
        _Out.Write(New Byte() {&H72, &H9, &H0, &H2})
        BVarchar(name)
        _Out.Write(New Byte() {9, 0, 0, 0})
    End Sub

    ''' <summary>
    ''' Integers as INTN, decimals as DECIMALN, floating numbers as FLTN, bits as BITN, dates as
    ''' DATETIMEN, bytes as VARBINARY(MAX) and everything else as NVARCHAR(MAX), all nullable.
    ''' </summary>
    Public Sub ColumnMetadata(ByVal reader As MySqlDataReader)
        Dim schema = reader.GetColumnSchema()
        _Kinds.Clear()
        _Scales.Clear()
        _Out.Write(CByte(&H81))
        _Out.Write(CUShort(reader.FieldCount))
        For i As Integer = 0 To reader.FieldCount - 1
            _Kinds.Add(KindOf(reader.GetFieldType(i)))
            _Scales.Add(If(schema(i).NumericScale, 0))
            _Out.Write(0UI)
            ' Every column is flagged nullable with user type 0 whatever the source column allows;
            ' SQL Server reports each column's own nullability and type.
            _Out.Write(CUShort(1))
            Select Case _Kinds(i)
                Case ColumnKind.Int1, ColumnKind.Int2, ColumnKind.Int4, ColumnKind.Int8
                    _Out.Write(CByte(&H26))
                    _Out.Write(CByte(IntSize(_Kinds(i))))
                Case ColumnKind.Bit
                    _Out.Write(New Byte() {&H68, 1})
                Case ColumnKind.Float4, ColumnKind.Float8
                    _Out.Write(New Byte() {&H6D, If(_Kinds(i) = ColumnKind.Float4, CByte(4), CByte(8))})
                Case ColumnKind.Decimal
                    ' Decimals always claim precision 38 here, where SQL Server sends the column's
                    ' declared precision.
                    _Out.Write(New Byte() {&H6A, 17, 38, CByte(_Scales(i))})
                Case ColumnKind.DateTime
                    _Out.Write(New Byte() {&H6F, 8})
                Case ColumnKind.Binary
                    _Out.Write(CByte(&HA5))
                    _Out.Write(CUShort(&HFFFF))
                Case Else
                    ' Strings of any declared length, and every type not matched above, go out as
                    ' NVARCHAR(MAX) with one fixed collation, so a client sees neither the
                    ' column's own length nor its collation as SQL Server would report them.
                    _Out.Write(CByte(&HE7))
                    _Out.Write(CUShort(&HFFFF))
                    _Out.Write(Collation)
            End Select
            BVarchar(reader.GetName(i))
        Next
    End Sub

    Public Sub Row(ByVal reader As MySqlDataReader)
        _Out.Write(CByte(&HD1))
        For i As Integer = 0 To _Kinds.Count - 1
            Dim value As Object = reader.GetValue(i)
            If IsDBNull(value) Then
                If _Kinds(i) = ColumnKind.Text OrElse _Kinds(i) = ColumnKind.Binary Then
                    _Out.Write(ULong.MaxValue)
                Else
                    _Out.Write(CByte(0))
                End If
                Continue For
            End If
            Select Case _Kinds(i)
                Case ColumnKind.Int1, ColumnKind.Int2, ColumnKind.Int4, ColumnKind.Int8
                    Dim size As Integer = IntSize(_Kinds(i))
                    _Out.Write(CByte(size))
                    _Out.Write(BitConverter.GetBytes(Convert.ToInt64(value)), 0, size)
                Case ColumnKind.Bit
                    _Out.Write(CByte(1))
                    _Out.Write(If(Convert.ToBoolean(value), CByte(1), CByte(0)))
                Case ColumnKind.Float4
                    _Out.Write(CByte(4))
                    _Out.Write(CSng(value))
                Case ColumnKind.Float8
                    _Out.Write(CByte(8))
                    _Out.Write(CDbl(value))
                Case ColumnKind.Decimal
                    WriteDecimal(CDec(value), _Scales(i))
                Case ColumnKind.DateTime
                    Dim d As Date = CDate(value)
                    _Out.Write(CByte(8))
                    _Out.Write((d.Date - BaseDate).Days)
                    _Out.Write(CUInt(Math.Min(25919999, Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))))
                Case ColumnKind.Binary
                    WritePlp(CType(value, Byte()))
                Case Else
                    WritePlp(Encoding.Unicode.GetBytes(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)))
            End Select
        Next
    End Sub

#End Region

#Region "Values"

    Private Shared Function KindOf(ByVal t As Type) As ColumnKind
        Select Case Type.GetTypeCode(t)
            Case TypeCode.Byte : Return ColumnKind.Int1
            Case TypeCode.SByte, TypeCode.Int16 : Return ColumnKind.Int2
            Case TypeCode.UInt16, TypeCode.Int32 : Return ColumnKind.Int4
            Case TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64 : Return ColumnKind.Int8
            Case TypeCode.Boolean : Return ColumnKind.Bit
            Case TypeCode.Single : Return ColumnKind.Float4
            Case TypeCode.Double : Return ColumnKind.Float8
            Case TypeCode.Decimal : Return ColumnKind.Decimal
            Case TypeCode.DateTime : Return ColumnKind.DateTime
        End Select
        If t Is GetType(Byte()) Then Return ColumnKind.Binary
        Return ColumnKind.Text
    End Function

    Private Shared Function IntSize(ByVal kind As ColumnKind) As Integer
        Select Case kind
            Case ColumnKind.Int1 : Return 1
            Case ColumnKind.Int2 : Return 2
            Case ColumnKind.Int4 : Return 4
            Case Else : Return 8
        End Select
    End Function

    ''' <summary>
    ''' DECIMALN of 17 bytes: the sign (1 for positive) and the value times 10^scale as a 16-byte
    ''' little-endian integer.
    ''' </summary>
    Private Sub WriteDecimal(ByVal value As Decimal, ByVal scale As Integer)
        Dim bits As Integer() = Decimal.GetBits(Decimal.Round(value, scale))
        Dim mantissa(12) As Byte
        For part As Integer = 0 To 2
            Array.Copy(BitConverter.GetBytes(bits(part)), 0, mantissa, part * 4, 4)
        Next
        Dim ownScale As Integer = (bits(3) >> 16) And &HFF
        Dim unscaled As Numerics.BigInteger = New Numerics.BigInteger(mantissa) * Numerics.BigInteger.Pow(10, scale - ownScale)
        Dim magnitude(15) As Byte
        Dim bytes As Byte() = unscaled.ToByteArray()
        Array.Copy(bytes, magnitude, Math.Min(16, bytes.Length))
        _Out.Write(CByte(17))
        _Out.Write(If(bits(3) < 0, CByte(0), CByte(1)))
        _Out.Write(magnitude)
    End Sub

    ''' <summary>
    ''' PLP: the whole length, one chunk, and the terminating empty chunk.
    ''' </summary>
    Private Sub WritePlp(ByVal bytes As Byte())
        _Out.Write(CULng(bytes.Length))
        If bytes.Length > 0 Then
            _Out.Write(bytes.Length)
            _Out.Write(bytes)
        End If
        _Out.Write(0)
    End Sub

#End Region

End Class
