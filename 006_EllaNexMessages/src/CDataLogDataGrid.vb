Imports System.Data
Imports System.Collections.Specialized
Imports System.Windows.Forms

Imports EllaNex.Serial
Imports EllaNex.Utilities

''' <summary>
''' Builds the grid layout for a set of log entries and fills its table. CreateDataColumns must run
''' on the same entries, with the same IncludeTerminalColumn, before FillDataTable, because rows are
''' written by column name.
''' </summary>
Public Class CDataLogDataGrid
    ''' <summary>
    ''' Index i is counter number i, and the hex prefix of each name is that index, e.g. "1A CW
    ''' Good" is counter 26. The 52 names cover counters 0 to 51.
    ''' </summary>
    Public Shared Function GetCounterColumnNames() As String()
        ' Static, so the array is built once and every call returns the same instance. Changing an
        ' element changes the header for all later calls.
        Static Names() As String = _
            New String() {"00 Power Up", _
                          "01 Fatal Error", _
                          "02 Exception", _
                          "03 Hard Reset", _
                          "04 Soft Reset", _
                          "05 LP Entry", _
                          "06 LP Exit", _
                          "07 LP Unsheduled", _
                          "08 Min Tx Volts", _
                          "09 Temp Warning", _
                          "0A GPS Fix 2D", _
                          "0B GPS Fix 3D", _
                          "0C GPS Fix Lost", _
                          "0D AORS Switch", _
                          "0E BB Return", _
                          "0F BB Acquired", _
                          "10 TC Acquired", _
                          "11 Rx Completed", _
                          "12 Rx Ack", _
                          "13 Rx Failed", _
                          "14 Tx Completed", _
                          "15 Tx Ack", _
                          "16 Tx Expired", _
                          "17 Tx Replaced", _
                          "18 Tx Unsent", _
                          "19 UW Found", _
                          "1A CW Good", _
                          "1B CW Recovered", _
                          "1C CW Bad", _
                          "1D SNR Frame", _
                          "1E Fdisk Defrag", _
                          "1F Fdisk Error", _
                          "20 GTM Attempt", _
                          "21 GTM Lost", _
                          "22 SCS Received", _
                          "23 SCS Missed", _
                          "24 LP Cancelled", _
                          "25 LP Forced", _
                          "26 GPS Powered", _
                          "27 TC Switch", _
                          "28 TC Acquired", _
                          "29 BB Lost", _
                          "2A TC Lost", _
                          "2B TC UW Found", _
                          "2C TC CW Good", _
                          "2D TC CW Recover", _
                          "2E TC CW Bad", _
                          "2F Tx Synth", _
                          "30 Tx Temp", _
                          "31 Tx SNR", _
                          "32 BB Fail", _
                          "33 TC Fail"}

        GetCounterColumnNames = Names
    End Function

    ' Arguments:
    '   IncludeTerminalColumn - Shows terminal ID of terminals in database, not of
    '                           terminal connected by selected device.
    Public Shared Sub CreateDataColumns(ByVal LogDataTable As DataTable, _
                                         ByVal LogDataGrid As DataGrid, _
                                         ByVal DataLogEntries As CDataLogEntries, _
                                         ByVal StandardDecodePoll As CDecodePoll, _
                                         ByVal CustomDecodePoll As CDecodePoll, _
                                         ByVal IncludeTerminalColumn As Boolean)
        '---------------------------------------------------------------------------------------
        ' Creates columns in data table. This is dynamic depending on the data.
        '---------------------------------------------------------------------------------------
        Dim TableStyle As New DataGridTableStyle
        Dim TextColumn As DataGridTextBoxColumn
        Dim BoolColumn As DataGridBoolColumn

        TableStyle.MappingName = "LogTable"

        '---------------------------------------------------------------------------------------
        ' Setting the table's mapping name to the data table ensures that the table style is
        ' applied whenever a data set contains a table of this name.
        '---------------------------------------------------------------------------------------

        ' The Terminal column is used when data is shown from several terminals (e.g. all)
        If IncludeTerminalColumn Then
            LogDataTable.Columns.Add("Terminal", Type.GetType("System.String"))
            TextColumn = New DataGridTextBoxColumn()
            TextColumn.HeaderText = "Terminal"
            TextColumn.MappingName = "Terminal"
            TextColumn.Width = 60
            TableStyle.GridColumnStyles.Add(TextColumn)
        End If

        ' Seq number
        LogDataTable.Columns.Add("Sequence", Type.GetType("System.Int32"))
        TextColumn = New DataGridTextBoxColumn()
        TextColumn.HeaderText = "Seq #"
        TextColumn.MappingName = "Sequence"
        TextColumn.Width = 50
        TableStyle.GridColumnStyles.Add(TextColumn)

        ' Timestamp
        LogDataTable.Columns.Add("Time", Type.GetType("System.String"))
        TextColumn = New DataGridTextBoxColumn()
        TextColumn.HeaderText = "Time"
        TextColumn.MappingName = "Time"
        TextColumn.Width = 120
        TableStyle.GridColumnStyles.Add(TextColumn)

        ' Entry type name
        LogDataTable.Columns.Add("TypeName", Type.GetType("System.String"))
        ' Entry type number
        LogDataTable.Columns.Add("TypeNumber", Type.GetType("System.Int32"))
        ' Only TypeName gets a grid style. TypeNumber stays in the table but is not displayed.
        TextColumn = New DataGridTextBoxColumn()
        TextColumn.HeaderText = "Type"
        TextColumn.MappingName = "TypeName"
        TextColumn.Width = 95
        TableStyle.GridColumnStyles.Add(TextColumn)

        ' Raw data, hex coded string
        LogDataTable.Columns.Add("Data", Type.GetType("System.String"))
        TextColumn = New DataGridTextBoxColumn()
        TextColumn.HeaderText = "Data"
        TextColumn.MappingName = "Data"
        TextColumn.Width = 80
        TableStyle.GridColumnStyles.Add(TextColumn)

        ' Uploaded
        LogDataTable.Columns.Add("Uploaded", Type.GetType("System.Boolean"))
        BoolColumn = New DataGridBoolColumn()
        BoolColumn.HeaderText = "Uploaded"
        BoolColumn.MappingName = "Uploaded"
        BoolColumn.Width = 58
        TableStyle.GridColumnStyles.Add(BoolColumn)


        ' To associate field names with .Net types we use a list dictionary.
        ' This ensures unique field names while preserving order for later
        Dim FieldTypes As New ListDictionary()
        ' To find which running counters were used we'll use a bit array...
        Dim CounterBitArray As New BitArray(256)
        Dim i As Integer

        Dim DecodedFields As Collection
        Dim PollName As String
        Dim PollNumber As Integer
        Dim DecodedField As CDecodedField

        Dim TerminalStatus As Boolean
        Dim TerminalError As Boolean
        Dim AnyPollNamed As Boolean

        Dim DataLogEntry As CDataLogEntry

        ' For each entry...
        For i = 0 To DataLogEntries.Count - 1
            DataLogEntry = DataLogEntries(i)
            Select Case DataLogEntry.EntryType
                Case CDataLogEntry.EEntryType.Poll, _
                     CDataLogEntry.EEntryType.Poll_Category_1, _
                     CDataLogEntry.EEntryType.Poll_Category_2, _
                     CDataLogEntry.EEntryType.Poll_Category_3, _
                     CDataLogEntry.EEntryType.Poll_Category_4
                    ' DecodedFields is only reassigned when a decoder recognises the descriptor,
                    ' so after an unknown poll it can still hold the previous entry's fields. The
                    ' PollName test is what keeps those fields from being counted again.
                    GetFields(DataLogEntry, DecodedFields, PollName, PollNumber, StandardDecodePoll, CustomDecodePoll)
                    If PollName Is Nothing = False Then AnyPollNamed = True
                    If Not DecodedFields Is Nothing Then
                        If PollName Is Nothing = False Then
                            For Each DecodedField In DecodedFields
                                ' The first non-Nothing value seen for a name fixes that column's
                                ' type, so later values under the same name must convert to it or
                                ' filling the row throws. A field name equal to a fixed column,
                                ' "TerminalStatus" or a "CounterN" name makes Columns.Add throw a
                                ' DuplicateNameException.
                                If FieldTypes.Contains(DecodedField.Name) = False Then
                                    If Not DecodedField.Value Is Nothing Then
                                        FieldTypes.Add(DecodedField.Name, DecodedField.Value.GetType)
                                    End If
                                End If
                            Next
                        End If
                    End If
                Case CDataLogEntry.EEntryType.Terminal_Status
                    TerminalStatus = True
                Case CDataLogEntry.EEntryType.Terminal_Error
                    TerminalError = True
                Case CDataLogEntry.EEntryType.Running_Counters, _
                     CDataLogEntry.EEntryType.Per_Wake_Counters, _
                     CDataLogEntry.EEntryType.Hourly_Counters, _
                     CDataLogEntry.EEntryType.Daily_Counters
                    ' Bits are only set, never cleared, so after the loop a set bit means the
                    ' counter was nonzero in at least one entry.
                    GetNonzeroCounters(DataLogEntry, CounterBitArray)
            End Select
        Next

        ' We added to the field list dictionary entries for each new field name. The dictionary
        ' contains each field name as a key, and the associated .NET type object as the value.
        ' Here we add tend column for each new field in both the data table, and the
        ' datagrid.

        ' Group by name of poll
        If AnyPollNamed Then
            ' Added only when some poll was recognised. PollNumber gets no grid style.
            LogDataTable.Columns.Add("PollName", Type.GetType("System.String"))
            LogDataTable.Columns.Add("PollNumber", Type.GetType("System.Int32"))
            TextColumn = New DataGridTextBoxColumn()
            TextColumn.HeaderText = "Poll Name"
            TextColumn.MappingName = "PollName"
            TextColumn.Width = 70
            TableStyle.GridColumnStyles.Add(TextColumn)
        End If

        ' Add decoded fields
        For Each DecodedFieldName As String In FieldTypes.Keys
            ' ListDictionary keeps insertion order, so decoded columns appear in the order their
            ' names were first met.
            Dim NewColumn As New DataColumn

            NewColumn.ColumnName = DecodedFieldName
            NewColumn.DataType = FieldTypes.Item(DecodedFieldName)
            LogDataTable.Columns.Add(NewColumn)

            TextColumn = New DataGridTextBoxColumn()
            TextColumn.HeaderText = DecodedFieldName
            TextColumn.MappingName = DecodedFieldName
            TextColumn.Width = 70
            ' Change default grid null text from "(null)" to ""
            TextColumn.NullText = String.Empty
            TableStyle.GridColumnStyles.Add(TextColumn)
        Next

        ' Terminal Status / Error column
        If TerminalStatus Or _
           TerminalError Then

            ' Status and error entries share this one column.
            LogDataTable.Columns.Add("TerminalStatus", Type.GetType("System.String"))
            TextColumn = New DataGridTextBoxColumn()
            TextColumn.HeaderText = "Terminal Status/Error"
            TextColumn.MappingName = "TerminalStatus"
            TextColumn.Width = 300
            TableStyle.GridColumnStyles.Add(TextColumn)

        End If

        ' Add nonzero running, per-wake, hourly and daily counters
        For i = 0 To CounterBitArray.Length - 1
            If CounterBitArray.Get(i) Then
                Dim CounterName As String
                Dim CounterHeader As String
                Dim CounterNames() As String = GetCounterColumnNames()

                ' Create column names
                CounterName = String.Format("Counter{0}", i)

                ' Add new column
                LogDataTable.Columns.Add(CounterName, Type.GetType("System.UInt32"))

                ' Counters past the named list use the column name as header, e.g. counter 60
                ' shows "Counter60". Column names use the decimal index, so counter &H1A is
                ' "Counter26" while its header is "1A CW Good".
                If i >= CounterNames.Length Then
                    CounterHeader = CounterName
                Else
                    CounterHeader = CounterNames(i)
                End If

                ' Add grid coumn style
                TextColumn = New DataGridTextBoxColumn()
                TextColumn.HeaderText = CounterHeader
                TextColumn.MappingName = CounterName
                TextColumn.Width = 90
                TableStyle.GridColumnStyles.Add(TextColumn)

            End If
        Next i

        ' Set the column style
        LogDataGrid.TableStyles.Clear()
        LogDataGrid.TableStyles.Add(TableStyle)
    End Sub

    ' Fills log data grid with all the data in the terminal data log entries
    Public Shared Sub FillDataTable(ByVal LogDataTable As DataTable, _
                                     ByVal DataLogEntries As CDataLogEntries, _
                                     ByVal StandardDecodePoll As CDecodePoll, _
                                     ByVal CustomDecodePoll As CDecodePoll, _
                                     ByVal IncludeTerminalColumn As Boolean)
        '---------------------------------------------------------------------------------------
        ' Fills data table with contents of data log.
        '---------------------------------------------------------------------------------------
        Dim i As Integer
        ' To find which running counters were used we'll use a bit array...
        Dim CounterBitArray As New BitArray(256)
        Dim LogDataRow As DataRow

        Dim DataLogEntry As CDataLogEntry

        Dim DecodedFields As Collection
        Dim PollName As String
        Dim PollNumber As Integer
        Dim DecodedField As CDecodedField
        Dim Latitude As Double = 91 'Invalid value
        Dim Longitude As Double = 181

        '---------------------------------------------------------------------------------------
        ' To find which running counters were used we'll use a bit array which we're going to
        ' fill up using a build-up of or-d bit patterns. The array is initialised to false so
        ' the default state means that a given running counter was not used.
        '---------------------------------------------------------------------------------------
        For i = 0 To DataLogEntries.Count - 1
            DataLogEntry = DataLogEntries(i)
            Select Case DataLogEntry.EntryType
                Case CDataLogEntry.EEntryType.Running_Counters, _
                     CDataLogEntry.EEntryType.Per_Wake_Counters, _
                     CDataLogEntry.EEntryType.Hourly_Counters, _
                     CDataLogEntry.EEntryType.Daily_Counters
                    GetNonzeroCounters(DataLogEntry, CounterBitArray)
            End Select
        Next

        '---------------------------------------------------------------------------------------
        ' For each entry... First build a set of data which will go into a data row. We do this
        ' in a manner which allows this routine to be called with a stream of log entries from
        ' different terminals since that may well be what is finally implemented.
        '---------------------------------------------------------------------------------------
        For i = 0 To DataLogEntries.Count - 1
            DataLogEntry = DataLogEntries(i)
            LogDataRow = LogDataTable.NewRow

            ' Must match the flag given to CreateDataColumns; writing to a column the table lacks
            ' throws.
            If IncludeTerminalColumn Then
                LogDataRow.Item("Terminal") = DataLogEntry.TerminalID
            End If
            ' Convert.ToInt32 throws an OverflowException for sequence numbers above 2147483647.
            LogDataRow.Item("Sequence") = Convert.ToInt32(DataLogEntry.Sequence)
            ' Fixed width and 24 hour, so sorting this string column also sorts by time.
            LogDataRow.Item("Time") = String.Format("{0:yyyy-MM-dd HH:mm:ss}", DataLogEntry.Timestamp)
            ' Underscores become spaces, e.g. Poll_Category_1 shows as "Poll Category 1".
            LogDataRow.Item("TypeName") = DataLogEntry.EntryType.ToString.Replace("_", " ")
            ' Stored as the enum's integer value, e.g. 13 for Terminal_Status.
            LogDataRow.Item("TypeNumber") = DataLogEntry.EntryType
            LogDataRow.Item("Data") = DataLogEntry.Data
            ' Uploaded is True only when bit 0 of Attributes is clear.
            LogDataRow.Item("Uploaded") = ((DataLogEntry.Attributes And &H1) = 0)

            Select Case DataLogEntry.EntryType

                '-----------------------------------------------------------------------------------
                ' Poll data entry.
                '-----------------------------------------------------------------------------------
                Case CDataLogEntry.EEntryType.Poll, _
                     CDataLogEntry.EEntryType.Poll_Category_1, _
                     CDataLogEntry.EEntryType.Poll_Category_2, _
                     CDataLogEntry.EEntryType.Poll_Category_3, _
                     CDataLogEntry.EEntryType.Poll_Category_4
                    GetFields(DataLogEntry, DecodedFields, PollName, PollNumber, StandardDecodePoll, CustomDecodePoll)
                    If PollName Is Nothing = False Then
                        LogDataRow.Item("PollName") = PollName
                        LogDataRow.Item("PollNumber") = PollNumber

                        ' Only non-Nothing values are written, matching CreateDataColumns, which
                        ' makes columns only for names that had a value. Other cells stay DBNull
                        ' and show blank.
                        For Each DecodedField In DecodedFields
                            If DecodedField.Value Is Nothing = False Then
                                Select Case DecodedField.Name
                                    Case "Latitude"
                                        Latitude = CType(DecodedField.Value, Double)
                                    Case "Longitude"
                                        Longitude = CType(DecodedField.Value, Double)
                                End Select
                                LogDataRow.Item(DecodedField.Name) = DecodedField.Value
                            End If
                        Next
                    End If

                '-----------------------------------------------------------------------------------
                ' Terminal status entry. DataBytes contains the status byte replicated 8 times.
                ' We take just the first.
                '-----------------------------------------------------------------------------------
                Case CDataLogEntry.EEntryType.Terminal_Status
                    ' Indexes 0 and 2 stay zero. Entry byte 0 goes to index 1 and the rest start
                    ' at index 3. An entry parsed from a message has at most 255 data bytes, so
                    ' its bytes 1 to 254 fit in indexes 3 to 256.
                    Dim StatusPacket(256) As Byte
                    Dim StatusDescriptions() As String
                    Dim StatusText As String
                    Dim n As Integer

                    StatusPacket(1) = DataLogEntry.DataBytes(0)
                    Array.Copy(DataLogEntry.DataBytes, 1, StatusPacket, 3, DataLogEntry.DataBytes.Length - 1)
                    StatusDescriptions = CStatus.GetStatusDescriptions(StatusPacket, Nothing, True)

                    StatusText = ""
                    ' Descriptions are joined with ", ". An empty array leaves the cell as an
                    ' empty string.
                    For n = 0 To StatusDescriptions.Length - 1
                        If n = 0 Then
                            StatusText = StatusText & StatusDescriptions(n)
                        Else
                            StatusText = StatusText & ", " & StatusDescriptions(n)
                        End If
                    Next

                    LogDataRow.Item("TerminalStatus") = StatusText

                '-----------------------------------------------------------------------------------
                ' Terminal Error entry. DataBytes contains the error count and error code. Ignore
                ' the count.
                '-----------------------------------------------------------------------------------
                Case CDataLogEntry.EEntryType.Terminal_Error
                    ' Same layout as the status packet, but only indexes 3 to 250 take data, so an
                    ' entry longer than 249 bytes does not fit.
                    Dim ErrorPacket(250) As Byte
                    Dim ErrorDescription As String

                    ErrorPacket(1) = DataLogEntry.DataBytes(0)
                    Array.Copy(DataLogEntry.DataBytes, 1, ErrorPacket, 3, DataLogEntry.DataBytes.Length - 1)
                    ErrorDescription = CError.GetErrorDescription(ErrorPacket)
                    ' With no description the cell stays DBNull.
                    If Not ErrorDescription Is Nothing Then
                        LogDataRow.Item("TerminalStatus") = ErrorDescription
                    End If

                '-----------------------------------------------------------------------------------
                ' Various counters
                '-----------------------------------------------------------------------------------
                Case CDataLogEntry.EEntryType.Running_Counters, _
                     CDataLogEntry.EEntryType.Per_Wake_Counters, _
                     CDataLogEntry.EEntryType.Hourly_Counters, _
                     CDataLogEntry.EEntryType.Daily_Counters
                    Dim i2 As Integer
                    Dim MyCounterCount As Integer
                    Dim MyCounterOffset As Integer
                    Dim CounterValue As UInt32
                    Dim ColumnID As String

                    Select Case DataLogEntry.EntryType
                        Case CDataLogEntry.EEntryType.Running_Counters, _
                             CDataLogEntry.EEntryType.Per_Wake_Counters
                            MyCounterCount = DataLogEntry.DataBytes(0)
                            MyCounterOffset = 1
                        Case CDataLogEntry.EEntryType.Hourly_Counters, _
                             CDataLogEntry.EEntryType.Daily_Counters
                            MyCounterCount = DataLogEntry.DataBytes.Length \ 4
                            MyCounterOffset = 0
                        Case Else
                            Return
                    End Select
                    ' Clamps a count byte larger than the payload. A 9 byte running entry whose
                    ' count byte says 3 yields Min(3, 8 \ 4) = 2 counters.
                    MyCounterCount = Math.Min(MyCounterCount, (DataLogEntry.DataBytes.Length - MyCounterOffset) \ 4)

                    ' Every column created from the bit array gets a value, so counters this entry
                    ' lacks read 0 rather than blank.
                    For i2 = 0 To CounterBitArray.Length - 1
                        If CounterBitArray.Get(i2) Then
                            ColumnID = String.Format("Counter{0}", i2)
                            If i2 < MyCounterCount Then
                                ' Counter i2 starts at byte i2 * 4 + offset. For example, counter
                                ' 2 of a running entry starts at byte 9, and counter 2 of an
                                ' hourly entry at byte 8.
                                CounterValue = CUtilities.BytesToInt(DataLogEntry.DataBytes, i2 * 4 + MyCounterOffset)
                                LogDataRow.Item(ColumnID) = CounterValue
                            Else
                                LogDataRow.Item(ColumnID) = 0
                            End If
                        End If
                    Next

            End Select

            ' Add data to table
            LogDataTable.Rows.Add(LogDataRow)
        Next i
    End Sub


    ''' <summary>
    ''' PollFields is left untouched when neither decoder knows the descriptor. PollName is then
    ''' Nothing, and callers must check it before using the fields.
    ''' </summary>
    Private Shared Sub GetFields(ByVal DataLogEntry As CDataLogEntry, _
                                 ByRef PollFields As Collection, _
                                 ByRef PollName As String, _
                                 ByRef PollNumber As Integer, _
                                 ByVal StandardDecodePoll As CDecodePoll, _
                                 ByVal CustomDecodePoll As CDecodePoll)
        '---------------------------------------------------------------------------------------
        ' Gets the name and a collection of decoded fields for a data log entry.
        ' Returns nothing if the poll is unknown and cannot be decoded.
        '---------------------------------------------------------------------------------------
        Dim PollDestination As Integer
        Dim PollPayload As String
        Dim PollMessageDescriptor As Integer
        Dim PollControlWord As Integer
        Dim PollAppResponse As Boolean

        PollDestination = DataLogEntry.PollDestination
        PollPayload = DataLogEntry.PollPayload
        PollNumber = DataLogEntry.PollNumber
        '---------------------------------------------------------------------------------------
        ' Using 128 for the message class for detail messages for Categories 2 & 3, though
        ' again, both 1/2 and 1/3 pairs use the same Receive message descriptor.
        '---------------------------------------------------------------------------------------
        PollMessageDescriptor = (DataLogEntry.PollMessageDescriptor And &H3F) Or &H80
        ' The standard decoder is tried first. The custom one is only consulted when the standard
        ' one has no name for the descriptor.
        PollName = StandardDecodePoll.Name(PollMessageDescriptor)
        PollControlWord = DataLogEntry.PollControlWord
        PollAppResponse = DataLogEntry.PollAppResponse

        If PollName Is Nothing Then
            If CustomDecodePoll Is Nothing = False Then
                PollName = CustomDecodePoll.Name(PollMessageDescriptor)
                PollFields = CustomDecodePoll.Fields(PollMessageDescriptor, PollPayload, PollDestination, PollControlWord, PollAppResponse)
            End If
        Else
            PollFields = StandardDecodePoll.Fields(PollMessageDescriptor, PollPayload, PollDestination, PollControlWord, PollAppResponse)
        End If
    End Sub

    ''' <summary>
    ''' Sets the bit for each counter index that is nonzero in this entry. An entry parsed from a
    ''' message has at most 255 data bytes, so at most 63 counters (indexes 0 to 62) are read. That
    ''' is within the 256 bits but past the 52 named counters.
    ''' </summary>
    Private Shared Sub GetNonzeroCounters(ByVal DataLogEntry As CDataLogEntry, _
                                          ByRef CounterBitArray As BitArray)
        Dim iCounters As Integer
        Dim MyCounterCount As Integer
        Dim MyCounterOffset As Integer
        Dim CounterValue As UInt32

        '---------------------------------------------------------------------------------------
        ' Update bit array by finding pattern of running counters used in data log file, or-d in
        ' with all previous patterns. Any counter which is nonzero for at least one entry is
        ' shown in the grid.
        '---------------------------------------------------------------------------------------
        Select Case DataLogEntry.EntryType
            Case CDataLogEntry.EEntryType.Running_Counters, _
                 CDataLogEntry.EEntryType.Per_Wake_Counters
                MyCounterCount = DataLogEntry.DataBytes(0)
                MyCounterOffset = 1
            Case CDataLogEntry.EEntryType.Hourly_Counters, _
                 CDataLogEntry.EEntryType.Daily_Counters
                MyCounterCount = DataLogEntry.DataBytes.Length \ 4
                MyCounterOffset = 0
            Case Else
                Return
        End Select
        ' Same clamp as in FillDataTable. The two must stay in step so columns and values agree.
        MyCounterCount = Math.Min(MyCounterCount, (DataLogEntry.DataBytes.Length - MyCounterOffset) \ 4)

        For iCounters = 0 To MyCounterCount - 1
            CounterValue = CUtilities.BytesToInt(DataLogEntry.DataBytes, iCounters * 4 + MyCounterOffset)
            If CounterValue <> 0 Then
                CounterBitArray.Set(iCounters, True)
            End If
        Next iCounters
    End Sub

End Class
