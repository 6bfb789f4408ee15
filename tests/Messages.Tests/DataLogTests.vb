Imports System.Windows.Forms
Imports EllaNex.Bits
Imports EllaNex.Messages
Imports Xunit

Public Class DataLogTests
    ''' <summary>One version 2 log entry: sequence, time, length, type, data and attributes.</summary>
    Private Shared Sub AddEntry(ByVal Message As List(Of Byte), ByVal Sequence As Byte, ByVal Type As CDataLogEntry.EEntryType, ByVal Attributes As Byte, ByVal Data() As Byte)
        Message.AddRange(New Byte() {0, 0, 0, Sequence, 0, 0, 0, Sequence, CByte(Data.Length), CByte(Type)})
        Message.AddRange(Data)
        ' The attribute byte follows the data. Entry 2 passes 3 here, and its row is expected to
        ' read Uploaded False.
        Message.Add(Attributes)
    End Sub

    ''' <summary>
    ''' Builds poll data as the two bytes 0 and 7, then the position bits. The 7 is what the CSV
    ''' later shows as PollNumber, and the scaling turns 51.5 into CInt(3090000) and -0.12 into
    ''' -7200.
    ''' </summary>
    Private Shared Function Position(ByVal Latitude As Double, ByVal Longitude As Double) As Byte()
        Dim Bits As New CBytes
        ' Latitude takes bits 0 to 27 and longitude bits 28 to 55, so the two fields sit back to
        ' back in the same bit buffer.
        Bits.Set(CInt(Latitude * 60000), 0, 28)
        Bits.Set(CInt(Longitude * 60000), 28, 28)
        Dim Data As New List(Of Byte)({0, 7})
        Data.AddRange(Bits.Bytes)
        Return Data.ToArray
    End Function

    <Fact>
    Public Sub EntriesDecodeFillTheGridTableAndExport()
        Dim Message As New List(Of Byte)
        AddEntry(Message, 1, CDataLogEntry.EEntryType.Poll_Category_1, 2, Position(51.5, -0.12))
        AddEntry(Message, 2, CDataLogEntry.EEntryType.Poll_Category_1, 3, Position(51.51, -0.1))
        AddEntry(Message, 3, CDataLogEntry.EEntryType.Terminal_Status, 0, New Byte() {11, 0, &HE7})
        AddEntry(Message, 4, CDataLogEntry.EEntryType.Terminal_Error, 0, New Byte() {1, &H11})
        AddEntry(Message, 5, CDataLogEntry.EEntryType.Running_Counters, 0, New Byte() {2, 0, 0, 0, 0, 0, 0, 0, 5})
        AddEntry(Message, 6, CType(99, CDataLogEntry.EEntryType), 0, New Byte() {})
        Dim Entries As New CDataLogEntries
        Dim Offset As Integer = 0
        ' Offset is changed only by the CDataLogEntry constructor, so this loop ends only because
        ' each decode moves Offset past the entry it read.
        While Offset < Message.Count
            ' "42" is the terminal that appears as the first CSV column.
            Entries.Add(New CDataLogEntry(Message.ToArray, Offset, True, "42"))
        End While
        Assert.Equal(6, Entries.Count)
        Assert.Equal(New Date(1980, 1, 1, 0, 0, 2), Entries(1).Timestamp)
        Assert.Equal(CDataLogEntry.EEntryType.Invalid, Entries(5).EntryType)

        Dim Table As New DataTable("LogTable")
        Dim Standard As New CDecodePoll
        ' The columns must be created from the same entries before FillDataTable runs, since the
        ' rows are written into those columns.
        CDataLogDataGrid.CreateDataColumns(Table, New DataGrid, Entries, Standard, Nothing, True)
        CDataLogDataGrid.FillDataTable(Table, Entries, Standard, Nothing, True)
        Assert.Equal(6, Table.Rows.Count)
        Assert.Equal("Position", Table.Rows(0)("PollName"))
        Assert.Equal(51.5D, CDec(Table.Rows(0)("Latitude")))
        Assert.Equal(-0.12D, CDec(Table.Rows(0)("Longitude")))
        Assert.False(CBool(Table.Rows(1)("Uploaded")))
        Assert.Equal("temperature -25°C", Table.Rows(2)("TerminalStatus"))
        Assert.Equal("error 11 Fatal software", Table.Rows(3)("TerminalStatus"))
        Assert.Equal(5UI, CUInt(Table.Rows(4)("Counter1")))
        ' The column set follows the decoded data: the counter entry yields Counter1 holding 5,
        ' but no Counter0 column.
        Assert.False(Table.Columns.Contains("Counter0"))

        ' A fixed folder shared by name works only because the assembly turns off test
        ' parallelization (see DialogTests).
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "MessagesTests")
        IO.Directory.CreateDirectory(Folder)
        CDataLogExport.ExportCSV(IO.Path.Combine(Folder, "log.csv"), Table)
        CDataLogExport.ExportGPX(IO.Path.Combine(Folder, "log.gpx"), Table)
        CDataLogExport.ExportKML(IO.Path.Combine(Folder, "log.kml"), Table)
        Dim Csv() As String = IO.File.ReadAllLines(IO.Path.Combine(Folder, "log.csv"))
        Assert.StartsWith("Terminal,Sequence,Time,TypeName,TypeNumber,Data,Uploaded,PollName,PollNumber,Latitude,Longitude", Csv(0))
        ' Sequence 1 has time 1 second, written as yyyy-MM-dd HH:mm:ss, and Poll_Category_1
        ' appears as type name "Poll Category 1" with number 9.
        Assert.Contains("42,1,1980-01-01 00:00:01,Poll Category 1,9,", Csv(1))
        Assert.Contains(",Position,7,51.500000,-0.120000", Csv(1))
        Assert.Contains("temperature -25°C", Csv(3))
        Dim Gpx As String = IO.File.ReadAllText(IO.Path.Combine(Folder, "log.gpx"))
        ' GPX carries latitude and longitude as attributes and the time in UTC ISO form with a Z
        ' suffix, while KML below writes longitude first as lon,lat,altitude.
        Assert.Contains("<trkpt lat=""51.5"" lon=""-0.12""><time>1980-01-01T00:00:01Z</time></trkpt>", Gpx)
        Dim Kml As String = IO.File.ReadAllText(IO.Path.Combine(Folder, "log.kml"))
        Assert.Contains("<coordinates>-0.12,51.5,0</coordinates>", Kml)
        Assert.Contains("<name>Track 1</name>", Kml)
        ' Deletes recursively, so all three exported files go with the folder.
        IO.Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub KmlStartsEachTerminalsTrackAfreshAndEscapesItsNames()
        Dim Table As New DataTable
        Table.Columns.Add("Terminal")
        Table.Columns.Add("Latitude")
        Table.Columns.Add("Longitude")
        Table.Rows.Add("A&B", "51.5", "-0.12")
        Table.Rows.Add("A&B", "51.501", "-0.12")
        Table.Rows.Add("C", "51.502", "-0.12")
        Table.Rows.Add("C", "51.503", "-0.12")
        ' A row with no terminal checks that a DBNull terminal is accepted by the KML export.
        Table.Rows.Add(DBNull.Value, "51.504", "-0.12")
        Dim Kml As String = IO.Path.Combine(IO.Path.GetTempPath(), "tracks.kml")
        ' ShowPoints:=False leaves only the track coordinates, so each coordinate string in the
        ' file belongs to a track.
        CDataLogExport.ExportKML(Kml, Table, ShowPoints:=False)
        Dim Document As New Xml.XmlDocument
        ' Loading through XmlDocument also checks the escaping: an unescaped "&" in the A&B name
        ' would make Load throw.
        Document.Load(Kml)
        ' Terminal C's track begins at its own first point, not at the last point of A&B.
        Assert.Equal(2, Document.InnerXml.Split({"-0.12,51.501,0"}, StringSplitOptions.None).Length)
        IO.File.Delete(Kml)
    End Sub

    <Fact>
    Public Sub ExportsWithoutPositionColumnsRefuse()
        Dim Table As New DataTable
        Table.Columns.Add("Time")
        ' ThrowsAny accepts any exception type. Only the message is checked, and it must name GPX
        ' when the table has a Time column but no Latitude or Longitude.
        Assert.Contains("GPX", Assert.ThrowsAny(Of Exception)(Sub() CDataLogExport.ExportGPX(IO.Path.Combine(IO.Path.GetTempPath(), "none.gpx"), Table)).Message)
    End Sub
End Class
