' Writes a data log held in a DataTable to a CSV, GPX or KML file, all through shared methods that
' keep no state between calls. Each export opens a StreamWriter on the target path, walks either
' every row of the table or a caller-supplied list of DataRows, and closes the writer in a Finally
' block. CSV text goes through ToStringInvariant. GPX and KML need Latitude and Longitude columns
' and skip rows whose coordinates are blank or out of range. KML can also group rows by a Terminal
' column and uses GetDistance to break the drawn line into separate tracks.
Imports System.IO
Imports System.Globalization
Imports System.Web

Public Class CDataLogExport

    Sub New()
    End Sub

    ''' <summary>
    ''' SelectedRows, when given, replaces the table's own rows, and each element is cast to DataRow
    ''' by the loop, so anything else in the list raises an InvalidCastException. The columns still
    ''' come from DataLogDataTable, so the listed rows must share its schema.
    ''' </summary>
    Public Shared Sub ExportCSV(ByVal CsvPath As String, ByVal DataLogDataTable As DataTable, Optional ByVal SelectedRows As ArrayList = Nothing)

        Dim objFileWriter As StreamWriter = Nothing
        Try

            ' Overwrites any existing file.
            objFileWriter = New StreamWriter(CsvPath)

            ' Write header line

            Dim blnFirstColumn As Boolean = True
            Dim col As DataColumn
            ' The header holds column names exactly as they are, with no quoting, so a name
            ' containing a comma would shift the header against the data.
            For Each col In DataLogDataTable.Columns
                If Not blnFirstColumn Then objFileWriter.Write(",")
                blnFirstColumn = False
                objFileWriter.Write(col.ColumnName)
            Next
            objFileWriter.WriteLine()

            ' Write data rows

            Dim rowEnumerable As IEnumerable = Nothing
            If SelectedRows Is Nothing Then
                rowEnumerable = DataLogDataTable.Rows
            Else
                rowEnumerable = SelectedRows
            End If

            For Each row As DataRow In rowEnumerable
                For i As Integer = 0 To DataLogDataTable.Columns.Count - 1
                    If i > 0 Then objFileWriter.Write(",")
                    ' Each cell goes through ToStringInvariant, so doubles get six fixed decimals
                    ' with a dot and strings holding commas or quotes are quoted.
                    objFileWriter.Write(ToStringInvariant(row(i)))
                Next
                objFileWriter.WriteLine()
            Next

        Finally
            If Not (objFileWriter Is Nothing) Then
                objFileWriter.Close()
            End If
        End Try

    End Sub

    Public Shared Sub ExportGPX(ByVal GpxPath As String, ByVal DataLogDataTable As DataTable, Optional ByVal SelectedRows As ArrayList = Nothing)

        Dim objFileWriter As StreamWriter = Nothing
        ' Time is optional here, but a missing Latitude or Longitude column is checked before the
        ' writer is created, so no output file is created or overwritten in that case.
        Dim LatColumn As DataColumn = DataLogDataTable.Columns("Latitude")
        Dim LongColumn As DataColumn = DataLogDataTable.Columns("Longitude")
        Dim TimeColumn As DataColumn = DataLogDataTable.Columns("Time")
        If (LatColumn Is Nothing) OrElse (LongColumn Is Nothing) Then
            Throw New Exception("The log must include columns named ""Latitude""" & vbCr & "and ""Longitude"" to export to GPX format.")
        End If

        Try

            objFileWriter = New StreamWriter(GpxPath)

            objFileWriter.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
            objFileWriter.WriteLine("<gpx version=""1.0""")
            objFileWriter.WriteLine("creator=""Scope - http://www.ellanex.example/""")
            objFileWriter.WriteLine("xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns=""http://www.topografix.com/GPX/1/0""")
            objFileWriter.WriteLine("xsi:schemaLocation=""http://www.topografix.com/GPX/1/0 http://www.topografix.com/GPX/1/0/gpx.xsd"">")
            objFileWriter.WriteLine("<trk>")
            ' The track name is the output file name without its extension, HTML-encoded so
            ' characters such as an ampersand or angle brackets cannot break the XML.
            objFileWriter.WriteLine(String.Format("<name>{0}</name>", HttpUtility.HtmlEncode(Path.GetFileNameWithoutExtension(GpxPath))))
            objFileWriter.WriteLine("<trkseg>")

            ' write data rows
            Dim rowEnumerable As IEnumerable = Nothing
            If SelectedRows Is Nothing Then
                rowEnumerable = DataLogDataTable.Rows
            Else
                rowEnumerable = SelectedRows
            End If

            Dim Lat As Object
            Dim Lon As Object
            Dim Time As String

            For Each row As DataRow In rowEnumerable
                Lat = row(LatColumn)
                Lon = row(LongColumn)
                If (TimeColumn Is Nothing) OrElse IsDBNull(row(TimeColumn)) Then
                    Time = ""
                Else
                    ' The time text is turned into an ISO-style UTC stamp by swapping every space
                    ' for "T" and appending "Z", so a value written as a date, a space and a time
                    ' becomes the date, "T", the time and "Z". No time zone conversion is done.
                    Time = "<time>" & CStr(row(TimeColumn)).Replace(" "c, "T"c) & "Z</time>"
                End If
                ' Blank or null coordinates skip the row, and the string-length test runs before
                ' CDbl so that an empty string is never converted. A non-numeric value still makes
                ' CDbl throw, which ends the export.
                If Not (IsDBNull(Lat)) AndAlso (CStr(Lat).Length > 0) AndAlso Not (IsDBNull(Lon)) AndAlso (CStr(Lon).Length > 0) Then
                    Dim Latitude As Double = CDbl(Lat)
                    Dim Longitude As Double = CDbl(Lon)
                    ' Rows outside the valid latitude and longitude ranges are dropped without a
                    ' message, so the GPX may hold fewer points than rows supplied.
                    If (Math.Abs(Latitude) <= 90) AndAlso (Math.Abs(Longitude) <= 180) Then
                        ' InvariantCulture keeps a dot as the decimal separator whatever the
                        ' machine's locale is, which GPX readers expect.
                        objFileWriter.WriteLine(String.Format(CultureInfo.InvariantCulture, "<trkpt lat=""{0}"" lon=""{1}"">{2}</trkpt>", Latitude, Longitude, Time))
                    End If
                End If
            Next

            objFileWriter.WriteLine("</trkseg>")
            objFileWriter.WriteLine("</trk>")
            objFileWriter.WriteLine("</gpx>")

        Finally
            If Not (objFileWriter Is Nothing) Then
                objFileWriter.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' ShowTrack and ShowPoints decide both which styles are declared and which folders are
    ''' written. Name defaults to the file name without its extension.
    ''' </summary>
    Public Shared Sub ExportKML(ByVal KmlPath As String, ByVal DataLogDataTable As DataTable, Optional ByVal Name As String = Nothing, Optional ByVal SelectedRows As ArrayList = Nothing, Optional ByVal ShowTrack As Boolean = True, Optional ByVal ShowPoints As Boolean = True)

        Dim objFileWriter As StreamWriter = Nothing
        Dim LatColumn As DataColumn = DataLogDataTable.Columns("Latitude")
        Dim LongColumn As DataColumn = DataLogDataTable.Columns("Longitude")
        Dim TerminalColumn As DataColumn = DataLogDataTable.Columns("Terminal")
        If (LatColumn Is Nothing) OrElse (LongColumn Is Nothing) Then
            Throw New Exception("The log must include columns named ""Latitude""" & vbCr & "and ""Longitude"" to export to KML format.")
        End If
        ' The default name is taken from the path only when the caller passed nothing, so an
        ' explicit empty string is kept as an empty name.
        If Name Is Nothing Then Name = Path.GetFileNameWithoutExtension(KmlPath)
        Dim Tab As String

        Try

            objFileWriter = New StreamWriter(KmlPath)

            objFileWriter.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
            objFileWriter.WriteLine("<kml xmlns=""http://www.google.com/earth/kml/2"">")
            objFileWriter.WriteLine("  <Document>")
            objFileWriter.WriteLine(String.Format("    <name>{0}</name>", HttpUtility.HtmlEncode(Name)))

            ' The style ids declared here are what the placemarks below point to through styleUrl,
            ' so a style is written only when its feature is enabled.
            If ShowPoints Then
                objFileWriter.WriteLine("    <Style id=""waypoint"">")
                objFileWriter.WriteLine("      <IconStyle>")
                objFileWriter.WriteLine("        <Icon>")
                objFileWriter.WriteLine("          <href>root://icons/palette-4.png</href>")
                objFileWriter.WriteLine("          <x>32</x>")
                objFileWriter.WriteLine("          <y>32</y>")
                objFileWriter.WriteLine("          <w>32</w>")
                objFileWriter.WriteLine("          <h>32</h>")
                objFileWriter.WriteLine("        </Icon>")
                objFileWriter.WriteLine("      </IconStyle>")
                objFileWriter.WriteLine("    </Style>")
            End If

            If ShowTrack Then
                objFileWriter.WriteLine("    <Style id=""track"">")
                objFileWriter.WriteLine("      <LineStyle>")
                objFileWriter.WriteLine("        <color>64eeee17</color>")
                objFileWriter.WriteLine("        <width>6</width>")
                objFileWriter.WriteLine("      </LineStyle>")
                objFileWriter.WriteLine("    </Style>")
            End If

            ' write data rows
            Dim rowEnumerable As IEnumerable = Nothing
            If SelectedRows Is Nothing Then
                rowEnumerable = DataLogDataTable.Rows
            Else
                rowEnumerable = SelectedRows
            End If

            ' This first pass collects distinct, non-empty terminal values in the order they first
            ' appear, keeping only those that have at least one row with usable coordinates. For
            ' example, terminals A, B, A, and a blank, where B's only row lacks coordinates, give
            ' the list [A].
            Dim Terminals As New Generic.List(Of String)
            If Not (TerminalColumn Is Nothing) Then
                For Each row As DataRow In rowEnumerable
                    Dim Terminal As Object = row(TerminalColumn)
                    If Not (IsDBNull(Terminal)) Then
                        Dim Term As String = CStr(row(TerminalColumn))
                        If (Term.Length > 0) AndAlso Not Terminals.Contains(Term) Then
                            Dim Lat As Object = row(LatColumn)
                            Dim Lon As Object = row(LongColumn)
                            If Not (IsDBNull(Lat)) AndAlso (CStr(Lat).Length > 0) AndAlso Not (IsDBNull(Lon)) AndAlso (CStr(Lon).Length > 0) Then
                                Dim Latitude As Double = CDbl(Lat)
                                Dim Longitude As Double = CDbl(Lon)
                                If (Math.Abs(Latitude) <= 90) AndAlso (Math.Abs(Longitude) <= 180) Then
                                    Terminals.Add(Term)
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            ' With no Terminal column, or no terminal that qualified, a single empty entry makes
            ' the loop below run once without a wrapping folder. With a Terminal column present,
            ' that pass then matches only rows whose terminal is null or empty.
            If Terminals.Count = 0 Then Terminals.Add("")
            Tab = ""

            For Each Terminal As String In Terminals
                ' A folder per terminal is written only when there are at least two. Rows whose
                ' terminal is blank, or whose terminal was not collected, are left out whenever
                ' the list holds real terminal names.
                If Terminals.Count > 1 Then
                    objFileWriter.WriteLine("    <Folder>")
                    objFileWriter.WriteLine(String.Format("      <name>{0}</name>", HttpUtility.HtmlEncode(Terminal)))
                    ' The extra indent is set once and never reset; this holds because the list's
                    ' count, and so the wrapping choice, stays the same for the whole loop.
                    Tab = "  "
                End If

                If ShowPoints Then
                    objFileWriter.WriteLine(String.Format("{0}    <Folder>", Tab))
                    objFileWriter.WriteLine(String.Format("{0}      <name>Points</name>", Tab))
                    For Each row As DataRow In rowEnumerable
                        ' Convert.ToString turns a null terminal into an empty string, which is
                        ' how blank-terminal rows match the empty placeholder entry.
                        If (TerminalColumn Is Nothing) OrElse (Terminal = Convert.ToString(row(TerminalColumn))) Then
                            Dim Lat As Object = row(LatColumn)
                            Dim Lon As Object = row(LongColumn)
                            If Not (IsDBNull(Lat)) AndAlso (CStr(Lat).Length > 0) AndAlso Not (IsDBNull(Lon)) AndAlso (CStr(Lon).Length > 0) Then
                                Dim Latitude As Double = CDbl(Lat)
                                Dim Longitude As Double = CDbl(Lon)
                                If (Math.Abs(Latitude) <= 90) AndAlso (Math.Abs(Longitude) <= 180) Then
                                    objFileWriter.WriteLine(String.Format("{0}      <Placemark>", Tab))
                                    objFileWriter.WriteLine(String.Format("{0}        <styleUrl>#waypoint</styleUrl>", Tab))
                                    objFileWriter.WriteLine(String.Format("{0}        <Point>", Tab))
                                    ' KML orders coordinates as longitude, then latitude, then
                                    ' altitude, with altitude fixed at zero.
                                    objFileWriter.WriteLine(String.Format(CultureInfo.InvariantCulture, "{0}          <coordinates>{1},{2},0</coordinates>", Tab, Longitude, Latitude))
                                    objFileWriter.WriteLine(String.Format("{0}        </Point>", Tab))
                                    objFileWriter.WriteLine(String.Format("{0}        <ExtendedData>", Tab))
                                    ' Every column of the row, including Latitude and Longitude,
                                    ' is copied into ExtendedData as encoded text, so the
                                    ' placemark shows the full log record.
                                    For Each col As DataColumn In DataLogDataTable.Columns
                                        objFileWriter.WriteLine(String.Format("{0}          <Data name=""{1}"">", Tab, HttpUtility.HtmlEncode(col.ColumnName)))
                                        objFileWriter.WriteLine(String.Format("{0}            <value>{1}</value>", Tab, HttpUtility.HtmlEncode(Convert.ToString(row(col)))))
                                        objFileWriter.WriteLine(String.Format("{0}          </Data>", Tab))
                                    Next
                                    objFileWriter.WriteLine(String.Format("{0}        </ExtendedData>", Tab))
                                    objFileWriter.WriteLine(String.Format("{0}      </Placemark>", Tab))
                                End If
                            End If
                        End If
                    Next
                    objFileWriter.WriteLine(String.Format("{0}    </Folder>", Tab))
                End If

                If ShowTrack Then
                    objFileWriter.WriteLine(String.Format("{0}    <Folder>", Tab))
                    objFileWriter.WriteLine(String.Format("{0}      <name>Tracks</name>", Tab))

                    ' The previous point starts at 0,0, so the first valid point is measured
                    ' against that origin. It starts a track only if it lies within 10 km of the
                    ' origin.
                    Dim TrackOpen As Boolean = False
                    Dim TrackCount As Integer = 0
                    Dim LastLatitude As Double = 0
                    Dim LastLongitude As Double = 0

                    For Each row As DataRow In rowEnumerable
                        If (TerminalColumn Is Nothing) OrElse (Terminal = Convert.ToString(row(TerminalColumn))) Then
                            Dim Lat As Object = row(LatColumn)
                            Dim Lon As Object = row(LongColumn)
                            If Not (IsDBNull(Lat)) AndAlso (CStr(Lat).Length > 0) AndAlso Not (IsDBNull(Lon)) AndAlso (CStr(Lon).Length > 0) Then
                                Dim Latitude As Double = CDbl(Lat)
                                Dim Longitude As Double = CDbl(Lon)
                                If (Math.Abs(Latitude) <= 90) AndAlso (Math.Abs(Longitude) <= 180) Then
                                    ' GetDistance returns kilometres, so the window below keeps
                                    ' steps longer than 20 m and shorter than 10 km.
                                    Dim Distance As Double = GetDistance(Latitude, Longitude, LastLatitude, LastLongitude)
                                    ' A step outside the window ends the open track, and this
                                    ' includes a step that is too short. For example, with steps
                                    ' of 0.5, 0.5, 0.01 and 0.5 km from points P0 to P4, Track 1
                                    ' holds P0 to P2, closes at P3, and Track 2 begins at P3.
                                    If (Distance > 0.02) AndAlso (Distance < 10) Then
                                        If Not TrackOpen Then
                                            TrackOpen = True
                                            TrackCount += 1
                                            objFileWriter.WriteLine(String.Format("{0}      <Placemark>", Tab))
                                            objFileWriter.WriteLine(String.Format("{0}        <name>Track {1}</name>", Tab, TrackCount))
                                            objFileWriter.WriteLine(String.Format("{0}        <styleUrl>#track</styleUrl>", Tab))
                                            objFileWriter.WriteLine(String.Format("{0}        <LineString>", Tab))
                                            objFileWriter.WriteLine(String.Format("{0}          <coordinates>", Tab))
                                            ' When a track opens, the previous point is written
                                            ' first so that the line starts where the qualifying
                                            ' step began, not one point late.
                                            objFileWriter.WriteLine(String.Format(CultureInfo.InvariantCulture, "{0}            {1},{2},0", Tab, LastLongitude, LastLatitude))
                                        End If
                                        objFileWriter.WriteLine(String.Format(CultureInfo.InvariantCulture, "{0}            {1},{2},0", Tab, Longitude, Latitude))
                                    Else
                                        If TrackOpen Then
                                            TrackOpen = False
                                            objFileWriter.WriteLine(String.Format("{0}          </coordinates>", Tab))
                                            objFileWriter.WriteLine(String.Format("{0}        </LineString>", Tab))
                                            objFileWriter.WriteLine(String.Format("{0}      </Placemark>", Tab))
                                        End If
                                    End If
                                    ' The previous point moves on after every valid row, including
                                    ' rows that closed a track, so the next step is always
                                    ' measured from the last row seen.
                                    LastLatitude = Latitude
                                    LastLongitude = Longitude
                                End If
                            End If
                        End If
                    Next

                    ' A track still open when the rows run out is closed here, so every Placemark
                    ' written above is balanced.
                    If TrackOpen Then
                        objFileWriter.WriteLine(String.Format("{0}          </coordinates>", Tab))
                        objFileWriter.WriteLine(String.Format("{0}        </LineString>", Tab))
                        objFileWriter.WriteLine(String.Format("{0}      </Placemark>", Tab))
                    End If

                    objFileWriter.WriteLine(String.Format("{0}    </Folder>", Tab))
                End If

                If Terminals.Count > 1 Then
                    objFileWriter.WriteLine("    </Folder>")
                End If

            Next

            objFileWriter.WriteLine("  </Document>")
            objFileWriter.WriteLine("</kml>")

        Finally
            If Not (objFileWriter Is Nothing) Then
                objFileWriter.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Doubles and decimals are written with six fixed decimals in invariant form, so 51.5 becomes
    ''' "51.500000". Strings holding a comma or a quote are wrapped in quotes with inner quotes
    ''' doubled, so a"b,c becomes "a""b,c". Any other value, including DBNull (which yields an empty
    ''' string), uses its own ToString.
    ''' </summary>
    Private Shared Function ToStringInvariant(ByVal Obj As Object) As String
        If TypeOf Obj Is Double Then
            Return CDbl(Obj).ToString("F6", CultureInfo.InvariantCulture)
        ElseIf TypeOf Obj Is Decimal Then
            Return CDec(Obj).ToString("F6", CultureInfo.InvariantCulture)
        ElseIf TypeOf Obj Is String Then
            Dim Str As String = CStr(Obj)
            If (Str.IndexOf(","c) <> -1) OrElse (Str.IndexOf(""""c) <> -1) Then
                Str = """" & Str.Replace("""", """""") & """"
            End If
            Return Str
        Else
            Return Obj.ToString()
        End If
    End Function

    ''' <summary>
    ''' The haversine formula gives the great-circle distance in kilometres on a sphere with a 6371
    ''' km radius. For example, one degree of latitude at a fixed longitude comes out near 111.19
    ''' km. The parameters are turned into radians in place and are not used in degrees afterwards.
    ''' </summary>
    Private Shared Function GetDistance(ByVal lat1 As Double, ByVal lon1 As Double, ByVal lat2 As Double, ByVal lon2 As Double) As Double
        lat1 = lat1 * Math.PI / 180
        lat2 = lat2 * Math.PI / 180
        lon1 = lon1 * Math.PI / 180
        lon2 = lon2 * Math.PI / 180

        Dim dLat As Double = lat2 - lat1
        Dim dLon As Double = lon2 - lon1

        Dim a As Double = Math.Sin(dLat / 2) * Math.Sin(dLat / 2) + Math.Cos(lat1) * Math.Cos(lat2) * Math.Sin(dLon / 2) * Math.Sin(dLon / 2)
        ' Atan2 of the square roots of a and 1 - a gives the central angle, which multiplied by
        ' the radius gives the distance.
        Dim c As Double = 2 * Math.Atan2(Math.Sqrt(a), Math.Sqrt(1 - a))
        Return 6371 * c
    End Function

End Class
