' Reads a dBASE-style table file into a DataTable and writes a DataTable back out in the same
' format. On reading, GetDBFIntoDataTable checks the 32-byte header and the field descriptors
' against the file length, maps each field type to a column type, and decodes every fixed-width
' record. Text is decoded with the encoding that GetDbfEncoding picks. On writing,
' SaveDbfFromDatatable sizes each field from the data through GetStringFieldLength and
' GetNumericFieldLayout, then formats each cell with CreateFieldValue. It also writes a .cpg file,
' so that a later read decodes text as UTF-8.
Imports System.IO
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Text

Public NotInheritable Class FunctionsDbf

    ''' <summary>
    ''' Pack:=1 with sequential layout leaves no padding, so these members add up to 32 bytes.
    ''' numRecords, headerLen and recordLen sit at offsets 4, 8 and 10, the same offsets the reader
    ''' takes from the raw header bytes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure DBFHeader
        Public version As Byte ' Valid dBASE for Windows table; bits 0-2 indicate version number, bit 3 indicates the presence of a dBASE IV memo file, bits 4-6 indicate the presence of a dBASE IV SQL table, bit 7 indicates the presence of any memo file
        Public updateYear As Byte ' Date of the last update; in YYMMDD format
        Public updateMonth As Byte
        Public updateDay As Byte
        Public numRecords As Int32 ' Number of records in the table
        Public headerLen As Short ' Number of bytes in the header
        Public recordLen As Short ' Number of bytes in the record
        Public reserved1 As Short ' Reserved; fill with 0
        Public incompleteTrans As Byte ' Flag indicating incomplete transaction
        Public encryptionFlag As Byte ' Encryption flag
        Public reserved2 As Int32 ' Reserved; used in multi-user setups
        Public reserved3 As Long ' Reserved; used in multi-user setups
        Public MDX As Byte ' Production MDX flag; 01H when MDX file is present, otherwise 00H
        Public language As Byte ' Language driver ID
        Public reserved4 As Short ' Reserved; fill with 0
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure FieldDescriptor
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=11)> Public fieldName As String ' Field name
        Public fieldType As Char ' Field type: C for characters, N for numbers, L for logicals and M for memos
        Public address As Int32 ' Address of the field for code use
        Public fieldLen As Byte ' Field length
        Public count As Byte ' Field precision
        Public reserved1 As Short ' Reserved for multi-user setups
        Public workArea As Byte ' Work area identifier
        Public reserved2 As Short ' Reserved for multi-user setups
        Public flag As Byte ' SET FIELDS flag
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=7)> Public reserved3 As Byte() ' Reserved for multi-user setups
        Public indexFlag As Byte ' Production index flag; 01H if the field is part of the production index, 00H otherwise
    End Structure

    ''' <summary>
    ''' Holds one field's metadata in memory for both reading and writing. Column is set only when
    ''' saving, where it links the field back to its source column.
    ''' </summary>
    Private Class DbfField
        Public Column As DataColumn
        Public FieldName As String
        Public FieldType As Char
        Public FieldLength As Integer
        Public DecimalCount As Integer
    End Class

    Private Sub New()
        ' All functions are shared, so no need to create a new object
    End Sub


    Public Shared Function GetDBFIntoDataTable(ByVal dbfFile As String, Optional ByVal languageDriver As Byte = 0) As DataTable
        ' A blank name throws, but a path that does not exist returns an empty table with no
        ' columns. A missing file and an empty table therefore look alike to the caller.
        If String.IsNullOrWhiteSpace(dbfFile) Then Throw New ArgumentException(My.Resources.Messages.FileNameInvalid, NameOf(dbfFile))

        Dim dt As New DataTable

        If Not File.Exists(dbfFile) Then Return dt

        ' FileShare.Read lets other readers open the file at the same time. The Using block closes
        ' the stream on every exit path, including the many throws below.
        Using reader As BinaryReader = New BinaryReader(File.Open(dbfFile, FileMode.Open, FileAccess.Read, FileShare.Read))

            ' Reading the DBF header
            Dim header = reader.ReadBytes(32)
            ' ReadBytes returns fewer bytes at end of stream instead of throwing, so this length
            ' check is what catches files shorter than 32 bytes.
            If header.Length <> 32 Then Throw New InvalidDataException(My.Resources.Messages.DbfHeaderIncomplete)

            Dim numRecords = BitConverter.ToUInt32(header, 4)
            Dim headerLength As Integer = BitConverter.ToUInt16(header, 8)
            Dim recordLength As Integer = BitConverter.ToUInt16(header, 10)

            ' 33 is the smallest valid header: 32 fixed bytes plus the 0x0D terminator with no
            ' fields. A record needs at least its one-byte deletion flag.
            If headerLength < 33 OrElse recordLength < 1 Then Throw New InvalidDataException(My.Resources.Messages.DbfHeaderInvalid)
            If headerLength > reader.BaseStream.Length Then Throw New InvalidDataException(My.Resources.Messages.DbfHeaderLengthInvalid)
            ' The record count is stored unsigned, and later code uses CInt on it, so values above
            ' Int32.MaxValue are refused here instead of overflowing.
            If numRecords > Int32.MaxValue Then Throw New InvalidDataException(My.Resources.Messages.DbfTooManyRecords)

            ' Reading the field descriptors
            Dim textEncoding As Encoding = GetDbfEncoding(languageDriver, dbfFile)
            Dim fields As New List(Of DbfField)
            Dim nextByte As Integer

            ' Descriptors are 32-byte blocks read one after another until a 0x0D byte appears
            ' where the next block would start. If that terminator is missing, ReadByte throws at
            ' end of stream.
            Do
                nextByte = reader.ReadByte()

                If nextByte = &HD Then Exit Do

                Dim fieldDescriptorData(31) As Byte
                fieldDescriptorData(0) = CByte(nextByte)

                Dim remaining = reader.ReadBytes(31)
                If remaining.Length <> 31 Then Throw New InvalidDataException(My.Resources.Messages.DbfFieldDescriptorIncomplete)
                Array.Copy(remaining, 0, fieldDescriptorData, 1, 31)

                Dim field = New DbfField
                ' Layout inside a descriptor: the name fills bytes 0–10 and is padded with nulls,
                ' the type letter is byte 11, the length is byte 16 and the decimal count is byte
                ' 17.
                field.FieldName = Encoding.ASCII.GetString(fieldDescriptorData, 0, 11).TrimEnd(ControlChars.NullChar, " "c)
                field.FieldType = ChrW(fieldDescriptorData(11))
                field.FieldLength = fieldDescriptorData(16)
                field.DecimalCount = fieldDescriptorData(17)

                If String.IsNullOrWhiteSpace(field.FieldName) Then Throw New InvalidDataException(My.Resources.Messages.DbfFieldNameInvalid)
                If field.FieldLength <= 0 Then Throw New InvalidDataException(My.Resources.Messages.DbfFieldLengthInvalid.Replace("{0}", field.FieldName))

                fields.Add(field)
            Loop

            ' After the terminator, the stream must sit exactly at the declared header length.
            ' With two fields that is 32 + 2×32 + 1 = 97, so a header with extra bytes is
            ' rejected.
            If reader.BaseStream.Position <> headerLength Then Throw New InvalidDataException(My.Resources.Messages.DbfHeaderLengthInvalid)

            ' The count starts at 1 for the deletion flag byte. For example, fields of lengths 10
            ' and 5 require a declared record length of 16.
            Dim recordLengthFromFields As Integer = 1
            For Each field In fields
                recordLengthFromFields += field.FieldLength
            Next

            If recordLengthFromFields <> recordLength Then Throw New InvalidDataException(My.Resources.Messages.DbfRecordLengthMismatch)
            ' CLng keeps the product from overflowing Int32. The file must hold every declared
            ' record, but may be longer, for example with a trailing 0x1A byte.
            If headerLength + CLng(numRecords) * recordLength > reader.BaseStream.Length Then Throw New InvalidDataException(My.Resources.Messages.DbfRecordsIncomplete)

            ' Creating columns in the DataTable
            For Each field In fields
                Dim columnType As Type

                ' Columns are built before any record is read, so an unsupported type such as a
                ' memo field fails before any row exists.
                Select Case field.FieldType
                    Case "C"c
                        columnType = GetType(String)
                    Case "N"c
                        columnType = GetType(Decimal)
                    Case "F"c
                        columnType = GetType(Double)
                    Case "D"c, "T"c
                        columnType = GetType(Date)
                    Case "L"c
                        columnType = GetType(Boolean)
                    Case Else
                        Throw New NotSupportedException(My.Resources.Messages.DbfFieldTypeUnsupported.Replace("{0}", field.FieldType.ToString()).Replace("{1}", field.FieldName))
                End Select

                If dt.Columns.Contains(field.FieldName) Then Throw New InvalidDataException(My.Resources.Messages.DbfFieldNameDuplicate.Replace("{0}", field.FieldName))
                dt.Columns.Add(New DataColumn(field.FieldName, columnType))
            Next

            ' Reading records from the DBF file
            reader.BaseStream.Seek(headerLength, SeekOrigin.Begin)

            ' A record count of zero gives an empty loop and a table that has columns but no rows.
            For recordIndex As Integer = 0 To CInt(numRecords) - 1
                Dim recordData = reader.ReadBytes(recordLength)
                If recordData.Length <> recordLength Then Throw New InvalidDataException(My.Resources.Messages.DbfRecordIncomplete)

                Dim row = dt.NewRow()

                ' row is marked as deleted?
                If recordData(0) = 42 Then
                    dt.Rows.Add(row)
                    Continue For
                End If

                ' Offset 1 skips the deletion flag. Every field then starts where the previous one
                ' ended.
                Dim fieldOffset As Integer = 1

                For fieldIndex As Integer = 0 To fields.Count - 1
                    Dim field = fields(fieldIndex)
                    Dim fieldValue As String

                    Select Case field.FieldType
                        Case "C"c
                            ' Text fields lose only their trailing spaces and nulls. Leading
                            ' spaces are kept.
                            fieldValue = textEncoding.GetString(recordData, fieldOffset, field.FieldLength)
                            row(fieldIndex) = fieldValue.TrimEnd(" "c, ControlChars.NullChar)
                        Case "N"c
                            ' Numbers are parsed with the invariant culture. A blank field or one
                            ' made only of asterisks becomes DBNull. For example, "  12.50" parses
                            ' to 12.50, and "****" gives DBNull.
                            fieldValue = Encoding.ASCII.GetString(recordData, fieldOffset, field.FieldLength).Trim()
                            If fieldValue.Length = 0 OrElse fieldValue.Trim("*"c).Length = 0 Then
                                row(fieldIndex) = DBNull.Value
                            Else
                                Dim numericValue As Decimal
                                If Decimal.TryParse(fieldValue, NumberStyles.Float, CultureInfo.InvariantCulture, numericValue) Then
                                    row(fieldIndex) = numericValue
                                Else
                                    ' The record number in the message counts from 1.
                                    Throw New InvalidDataException(My.Resources.Messages.DbfNumericValueInvalid.Replace("{0}", field.FieldName).Replace("{1}", (recordIndex + 1).ToString()))
                                End If
                            End If
                        ' Same rules as N, but the value is stored as a Double.
                        Case "F"c
                            fieldValue = Encoding.ASCII.GetString(recordData, fieldOffset, field.FieldLength).Trim()
                            If fieldValue.Length = 0 OrElse fieldValue.Trim("*"c).Length = 0 Then
                                row(fieldIndex) = DBNull.Value
                            Else
                                Dim numericValue As Double
                                If Double.TryParse(fieldValue, NumberStyles.Float, CultureInfo.InvariantCulture, numericValue) Then
                                    row(fieldIndex) = numericValue
                                Else
                                    Throw New InvalidDataException(My.Resources.Messages.DbfFloatingPointValueInvalid.Replace("{0}", field.FieldName).Replace("{1}", (recordIndex + 1).ToString()))
                                End If
                            End If
                        ' A blank date or "00000000" becomes DBNull. Unlike N and F, text that
                        ' will not parse also becomes DBNull instead of throwing.
                        Case "D"c
                            fieldValue = Encoding.ASCII.GetString(recordData, fieldOffset, field.FieldLength).Trim()
                            If fieldValue.Length = 0 OrElse fieldValue = "00000000" Then
                                row(fieldIndex) = DBNull.Value
                            Else
                                Dim dateValue As DateTime
                                If DateTime.TryParseExact(fieldValue, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, dateValue) Then
                                    row(fieldIndex) = dateValue
                                Else
                                    row(fieldIndex) = DBNull.Value
                                End If
                            End If
                        ' A timestamp takes 8 bytes: a 4-byte Julian day number followed by 4
                        ' bytes of milliseconds since midnight.
                        Case "T"c
                            If field.FieldLength <> 8 Then Throw New InvalidDataException(My.Resources.Messages.DbfTimestampFieldLengthInvalid.Replace("{0}", field.FieldName))
                            Dim julianDateOffset As Integer = BitConverter.ToInt32(recordData, fieldOffset)
                            Dim millisecondsOfDay As UInteger = BitConverter.ToUInt32(recordData, fieldOffset + 4)
                            If julianDateOffset = 0 AndAlso millisecondsOfDay = 0 Then
                                row(fieldIndex) = DBNull.Value
                            ElseIf millisecondsOfDay >= 86400000UI Then
                                row(fieldIndex) = DBNull.Value
                            Else
                                Try
                                    Dim dt2 = JulianToDateTime(julianDateOffset)
                                    ' The product is a Long. Even 86,399,999 ms times 10,000 ticks
                                    ' fits easily, and 43,200,000 ms adds twelve hours.
                                    dt2 = dt2.AddTicks(millisecondsOfDay * TimeSpan.TicksPerMillisecond)
                                    row(fieldIndex) = dt2
                                Catch
                                    row(fieldIndex) = DBNull.Value
                                End Try
                            End If
                        Case "L"c
                            ' Only the first byte of a logical field is read, compared without
                            ' regard to case. A '?' or a space gives DBNull.
                            Select Case ChrW(recordData(fieldOffset)).ToString.ToUpperInvariant()(0)
                                Case "T"c, "Y"c
                                    row(fieldIndex) = True
                                Case "F"c, "N"c
                                    row(fieldIndex) = False
                                Case Else
                                    row(fieldIndex) = DBNull.Value
                            End Select
                    End Select

                    ' The offset moves on by the declared length whatever the field type, which
                    ' keeps the following fields aligned.
                    fieldOffset += field.FieldLength
                Next

                dt.Rows.Add(row)
            Next
        End Using

        Return dt
    End Function


    Public Shared Sub SaveDbfFromDatatable(ByVal dbfFile As String, ByVal dataTable As DataTable)
        If String.IsNullOrWhiteSpace(dbfFile) Then Throw New ArgumentException(My.Resources.Messages.FileNameInvalid, NameOf(dbfFile))
        If dataTable Is Nothing Then Throw New ArgumentNullException(NameOf(dataTable))
        If dataTable.Columns.Count = 0 Then Throw New ArgumentException(My.Resources.Messages.DataTableNoColumns)

        ' Saved text is always UTF-8 without a BOM. The .cpg file written at the end tells
        ' GetDbfEncoding to read it back the same way.
        Dim textEncoding As Encoding = New UTF8Encoding(False)
        Dim fields As New List(Of DbfField)

        ' Fields follow the DataTable's column order, and each column name must pass
        ' ValidateFieldName.
        For Each column As DataColumn In dataTable.Columns
            Dim field As New DbfField With {
                .Column = column,
                .FieldName = column.ColumnName
                }

            ValidateFieldName(field.FieldName)

            Dim columnType As Type = column.DataType

            If columnType = GetType(String) Then
                field.FieldType = "C"c
                ' The width is the longest value measured in UTF-8 bytes, with a minimum of 1. The
                ' limit of 255 exists because the length is stored in a single descriptor byte.
                field.FieldLength = GetStringFieldLength(dataTable, column, textEncoding)

                If field.FieldLength > 255 Then Throw New InvalidOperationException(My.Resources.Messages.DbfFieldLengthExceedsLimit.Replace("{0}", column.ColumnName))
            ElseIf columnType = GetType(Byte) OrElse
                columnType = GetType(SByte) OrElse
                columnType = GetType(Short) OrElse
                columnType = GetType(UShort) OrElse
                columnType = GetType(Integer) OrElse
                columnType = GetType(UInteger) OrElse
                columnType = GetType(Long) OrElse
                columnType = GetType(ULong) OrElse
                columnType = GetType(Decimal) OrElse
                columnType = GetType(Single) OrElse
                columnType = GetType(Double) Then

                ' Every integer and floating-point CLR type is saved as an N field. Its width and
                ' decimal count come from the values actually present.
                field.FieldType = "N"c
                GetNumericFieldLayout(dataTable, column, field.FieldLength, field.DecimalCount)
            ElseIf columnType = GetType(Boolean) Then
                field.FieldType = "L"c
                field.FieldLength = 1
            ElseIf columnType = GetType(DateTime) Then
                field.FieldType = "D"c
                ' Dates are saved as yyyyMMdd text, so any time of day is not stored.
                field.FieldLength = 8
            Else
                Throw New NotSupportedException(My.Resources.Messages.DataTypeUnsupportedForField.Replace("{0}", column.ColumnName).Replace("{1}", column.DataType.FullName))
            End If

            fields.Add(field)
        Next

        ' 32 header bytes, plus 32 per field descriptor, plus the 0x0D terminator. For example,
        ' three fields give 129.
        Dim headerLength As Integer = 32 + (32 * fields.Count) + 1
        Dim recordLength As Integer = 1

        For Each field In fields
            recordLength += field.FieldLength
        Next

        ' Both lengths are written as UInt16, so anything larger cannot be represented.
        If headerLength > UInt16.MaxValue Then Throw New InvalidOperationException(My.Resources.Messages.DbfHeaderTooLarge)
        If recordLength > UInt16.MaxValue Then Throw New InvalidOperationException(My.Resources.Messages.DbfRecordTooLarge)

        Using fileStream As New FileStream(dbfFile, FileMode.Create, FileAccess.Write, FileShare.None)
            Using writer As New BinaryWriter(fileStream)
                ' Writes the version byte 3 and then the year as years since 1900, followed by
                ' month and day, each in one byte.
                writer.Write(CByte(3))
                Dim today As Date = Date.Today
                writer.Write(CByte(today.Year - 1900))
                writer.Write(CByte(today.Month))
                writer.Write(CByte(today.Day))
                writer.Write(CUInt(dataTable.Rows.Count))
                writer.Write(CUShort(headerLength))
                writer.Write(CUShort(recordLength))
                ' Twenty zero bytes fill header bytes 12–31. This sets the language byte to 0, so
                ' without the .cpg a reader falls back to Encoding.Default.
                writer.Write(New Byte(19) {})

                ' Each descriptor is 11 name bytes, 1 type byte, 4 zero bytes, 1 length byte, 1
                ' decimal byte and 14 zero bytes, 32 in total. Names have at most 10 characters,
                ' so at least one null byte always ends the name.
                For Each field In fields
                    Dim nameBytes = Encoding.ASCII.GetBytes(field.FieldName)
                    Dim paddedNameBytes(10) As Byte
                    Array.Copy(nameBytes, paddedNameBytes, nameBytes.Length)
                    writer.Write(paddedNameBytes)
                    writer.Write(CByte(AscW(field.FieldType)))
                    writer.Write(New Byte(3) {})
                    writer.Write(CByte(field.FieldLength))
                    writer.Write(CByte(field.DecimalCount))
                    writer.Write(New Byte(13) {})
                Next

                writer.Write(CByte(&HD))

                For Each row As DataRow In dataTable.Rows
                    ' Every row is written with the space flag, meaning the record is not deleted.
                    writer.Write(CByte(&H20))

                    For Each field In fields
                        Dim value = row(field.Column)
                        Dim cellBytes = CreateFieldValue(field, value, textEncoding)
                        writer.Write(cellBytes)
                    Next
                Next

                ' 0x1A marks the end of the data. GetDBFIntoDataTable reads by record count and
                ' does not need it.
                writer.Write(CByte(&H1A))
            End Using
        End Using

        ' The .cpg file is written only after the table file is closed, and it sits beside it
        ' under the same base name.
        Dim cpgFile As String = Path.ChangeExtension(dbfFile, ".cpg")
        File.WriteAllText(cpgFile, "UTF-8", Encoding.ASCII)
    End Sub

    Private Shared Sub ValidateFieldName(ByVal fieldName As String)
        If String.IsNullOrWhiteSpace(fieldName) Then Throw New ArgumentException(My.Resources.Messages.DbfFieldNameInvalidArgument)
        ' At most 10 characters, so the name plus a terminating null fits in the 11-byte slot.
        If fieldName.Length > 10 Then Throw New ArgumentException(My.Resources.Messages.DbfFieldNameExceedsMaxLength.Replace("{0}", fieldName))

        For Each ch As Char In fieldName
            ' Only printable ASCII from space to '~' is allowed, so Encoding.ASCII turns each
            ' character into exactly one byte.
            If ch < " "c OrElse ch > "~"c Then Throw New ArgumentException(My.Resources.Messages.DbfFieldNameNonAscii.Replace("{0}", fieldName))
        Next
    End Sub

    ''' <summary>
    ''' Measures in encoded bytes, not characters; for example, "Köln" needs 5 UTF-8 bytes. The
    ''' minimum of 1 keeps all-null columns valid, since the reader rejects a length of 0.
    ''' </summary>
    Private Shared Function GetStringFieldLength(ByVal dataTable As DataTable, ByVal column As DataColumn, ByVal textEncoding As Encoding) As Integer
        Dim maxLength As Integer = 1

        For Each row As DataRow In dataTable.Rows
            If row.IsNull(column) Then Continue For

            Dim value As String = CStr(row(column))
            Dim byteCount As Integer = textEncoding.GetByteCount(value)

            If byteCount > maxLength Then maxLength = byteCount
        Next

        Return maxLength
    End Function

    ''' <summary>
    ''' Returns its results through the ByRef arguments fieldLength and decimalCount, which become
    ''' the N field's width and precision.
    ''' </summary>
    Private Shared Sub GetNumericFieldLayout(ByVal dataTable As DataTable, ByVal column As DataColumn, ByRef fieldLength As Integer, ByRef decimalCount As Integer)
        Dim maxIntegerDigits As Integer = 0
        Dim maxDecimalDigits As Integer = 0
        Dim hasNegative As Boolean = False
        Dim hasValue As Boolean = False

        For Each row As DataRow In dataTable.Rows
            If row.IsNull(column) Then Continue For

            Dim numericValue As Decimal

            Try
                ' A Single or Double that cannot be represented as a Decimal (NaN, infinity or out
                ' of range) makes this conversion throw. The failure is rethrown with the column
                ' name attached.
                numericValue = Convert.ToDecimal(row(column), CultureInfo.InvariantCulture)
            Catch ex As Exception
                Throw New InvalidOperationException(My.Resources.Messages.NumericValueInvalidForField.Replace("{0}", column.ColumnName), ex)
            End Try
            ' This format drops trailing zeros and never uses an exponent. For example, -0.05
            ' gives "-0.05": its integer part "-0" trims to "", which counts as 1 digit, and the
            ' decimals count as 2.
            Dim parts As String() = numericValue.ToString("0.############################", CultureInfo.InvariantCulture).Split("."c)
            Dim integerPart As String = parts(0).TrimStart("-"c, "0"c)
            Dim integerDigits As Integer = Math.Max(1, integerPart.Length)
            Dim decimals As Integer = 0
            If parts.Length > 1 Then decimals = parts(1).Length

            ' The widest integer part and the longest fraction may come from different rows. Both
            ' are kept, so every value fits once it is formatted.
            maxIntegerDigits = Math.Max(maxIntegerDigits, integerDigits)
            maxDecimalDigits = Math.Max(maxDecimalDigits, decimals)

            If numericValue < 0D Then hasNegative = True
            hasValue = True
        Next

        ' A column with no non-null values gets a width big enough for its type's full range. For
        ' example, Integer gets 11, which fits "-2147483648". Decimal and floating-point columns
        ' get 20 with 6 decimals.
        If Not hasValue Then
            Dim columnType As Type = column.DataType

            If columnType = GetType(Byte) Then
                fieldLength = 3
            ElseIf columnType = GetType(SByte) Then
                fieldLength = 4
            ElseIf columnType = GetType(Short) Then
                fieldLength = 6
            ElseIf columnType = GetType(UShort) Then
                fieldLength = 5
            ElseIf columnType = GetType(Integer) Then
                fieldLength = 11
            ElseIf columnType = GetType(UInteger) Then
                fieldLength = 10
            ElseIf columnType = GetType(Long) OrElse columnType = GetType(ULong) Then
                fieldLength = 20
            Else
                fieldLength = 20
                maxDecimalDigits = 6
            End If

            decimalCount = maxDecimalDigits

            Return
        End If

        ' Width is the integer digits, plus one for a minus sign if any value is negative, plus
        ' the point and decimals. For example, 123.4 and -7.25 give 3 + 1 + 2 + 1 = 7.
        decimalCount = maxDecimalDigits
        fieldLength = maxIntegerDigits

        If hasNegative Then fieldLength += 1
        If decimalCount > 0 Then fieldLength += decimalCount + 1

        ' Columns that need more than 20 characters are refused.
        If fieldLength > 20 Then Throw New InvalidOperationException(My.Resources.Messages.DbfNumericFieldTooWide.Replace("{0}", column.ColumnName))

    End Sub

    Private Shared Function CreateFieldValue(ByVal field As DbfField, ByVal value As Object, ByVal textEncoding As Encoding) As Byte()
        ' The buffer is filled with spaces first. A null value therefore writes blanks, which the
        ' reader turns back into DBNull for N, D and L fields and into an empty string for C
        ' fields.
        Dim buffer(field.FieldLength - 1) As Byte

        For i As Integer = 0 To buffer.Length - 1
            buffer(i) = &H20
        Next

        If value Is Nothing OrElse Convert.IsDBNull(value) Then Return buffer


        Dim text As String = String.Empty

        Select Case field.FieldType
            ' Text is left-aligned and padded with spaces. The length check only fails if a value
            ' grew after GetStringFieldLength measured the column.
            Case "C"c
                text = Convert.ToString(value)
                Dim bytes = textEncoding.GetBytes(text)

                If bytes.Length > field.FieldLength Then Throw New InvalidOperationException(My.Resources.Messages.DbfFieldValueExceedsLength.Replace("{0}", field.FieldName))
                Array.Copy(bytes, buffer, bytes.Length)

                Return buffer
            Case "N"c
                ' The "F" format rounds to the field's decimal count. The result is right-aligned,
                ' so 3.5 with 2 decimals in a width of 6 becomes "  3.50".
                text = Convert.ToDecimal(value, CultureInfo.InvariantCulture).ToString("F" & field.DecimalCount, CultureInfo.InvariantCulture)

                If text.Length > field.FieldLength Then Throw New InvalidOperationException(My.Resources.Messages.DbfNumericFieldValueExceedsLength.Replace("{0}", field.FieldName))

                Dim numericBytes = Encoding.ASCII.GetBytes(text)
                Array.Copy(numericBytes, 0, buffer, field.FieldLength - numericBytes.Length, numericBytes.Length)

                Return buffer
            Case "L"c
                ' A logical value uses only the first byte, written as 'T' or 'F'. The other bytes
                ' stay as spaces.
                If Convert.ToBoolean(value) Then
                    buffer(0) = AscW("T"c)
                Else
                    buffer(0) = AscW("F"c)
                End If

                Return buffer
            Case "D"c
                ' Only the date part is formatted, so any time of day is lost.
                Dim dateValue As Date = Convert.ToDateTime(value)
                text = dateValue.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
                Dim bytes = Encoding.ASCII.GetBytes(text)

                Array.Copy(bytes, buffer, bytes.Length)

                Return buffer
            Case Else
                Throw New NotSupportedException(My.Resources.Messages.DbfFieldTypeUnsupported.Replace("{0}", CStr(field.FieldType)))
        End Select
    End Function

    ''' <summary>
    ''' A .cpg file beside the table takes priority, but only the text "UTF-8" or "UTF8", in any
    ''' case, is recognised. Any other content falls through to the language driver table.
    ''' </summary>
    Private Shared Function GetDbfEncoding(ByVal languageDriver As Byte, Optional ByVal dbfFileName As String = Nothing) As Encoding
        If Not String.IsNullOrWhiteSpace(dbfFileName) Then
            Dim cpgFileName As String = Path.ChangeExtension(dbfFileName, ".cpg")

            If File.Exists(cpgFileName) Then
                Dim cpgCodePage As String = File.ReadAllText(cpgFileName, Encoding.ASCII).Trim()

                If String.Equals(cpgCodePage, "UTF-8", StringComparison.OrdinalIgnoreCase) OrElse
                   String.Equals(cpgCodePage, "UTF8", StringComparison.OrdinalIgnoreCase) Then
                    Return New UTF8Encoding(False)
                End If
            End If
        End If

        Dim codePage As Integer

        ' Maps language driver bytes to code pages. An unlisted byte, including 0, returns
        ' Encoding.Default.
        Select Case languageDriver
            Case &H1
                codePage = 437
            Case &H2
                codePage = 850
            Case &H3, &H57
                codePage = 1252
            Case &H64
                codePage = 852
            Case &H65
                codePage = 866
            Case &H66
                codePage = 865
            Case &H67
                codePage = 861
            Case &H68
                codePage = 895
            Case &H6A
                codePage = 737
            Case &H6B
                codePage = 857
            Case &H78
                codePage = 950
            Case &H79
                codePage = 949
            Case &H7A
                codePage = 936
            Case &H7B
                codePage = 932
            Case &H7C
                codePage = 874
            Case &H7D
                codePage = 1255
            Case &H7E
                codePage = 1256
            Case &HC8
                codePage = 1250
            Case &HC9
                codePage = 1251
            Case &HCA
                codePage = 1254
            Case &HCB
                codePage = 1253
            Case Else
                Return Encoding.Default
        End Select

        ' GetEncoding throws when the code page is not available on the running platform. In that
        ' case, Encoding.Default is used as well.
        Try
            Return Encoding.GetEncoding(codePage)
        Catch
            Return Encoding.Default
        End Try
    End Function

    ''' <summary>
    ''' Converts a Julian day number to a Gregorian date using only integer steps; the time part is
    ''' always midnight. Day numbers outside DateTime's range make the constructor throw.
    ''' </summary>
    Private Shared Function JulianToDateTime(ByVal lJDN As Long) As DateTime
        Dim X As Double
        Dim B As Double
        Dim C As Double
        Dim D As Double
        Dim E As Double
        Dim M As Double
        Dim intDay As Double
        Dim intMonth As Double
        Dim intYear As Double

        X = Convert.ToDouble(lJDN) + 68569
        D = Math.Floor((4 * X) / 146097)
        X = X - Math.Floor(((146097 * D) + 3) / 4)
        E = Math.Floor((4000 * (X + 1)) / 1461001)
        X = X - Math.Floor((1461 * E) / 4) + 31
        ' M counts months starting from March, so values 11 and 12 give X = 1. That turns them
        ' into months 1 and 2 and adds one to the year.
        M = Math.Floor((80 * X) / 2447)
        intDay = X - Math.Floor((2447 * M) / 80)
        X = Math.Floor(M / 11)
        intMonth = M + 2 - (12 * X)
        intYear = 100 * (D - 49) + E + X

        Return New DateTime(Convert.ToInt32(intYear), Convert.ToInt32(intMonth), Convert.ToInt32(intDay))
    End Function

End Class
