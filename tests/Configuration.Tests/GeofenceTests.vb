Imports System.IO
Imports EllaNex.Configuration
Imports Xunit

Public Class GeofenceTests
    ''' <summary>
    ''' GetConfigCommand appends one ArrayList per record to the list it is given; each record is
    ''' turned into a Byte() so records can be compared whole, and WrportFormat picks between the
    ''' two record layouts.
    ''' </summary>
    Private Shared Function Bytes(ByVal Fence As CFence, ByVal WrportFormat As Boolean) As List(Of Byte())
        Dim Records As New List(Of ArrayList)
        Fence.GetConfigCommand(WrportFormat, Records)
        Return Records.ConvertAll(Function(Record) CType(Record.ToArray(GetType(Byte)), Byte()))
    End Function

    ''' <summary>
    ''' Great-circle distance in kilometres from A to the given point, by the haversine formula on a
    ''' sphere of radius 6371 km; R converts degrees to radians.
    ''' </summary>
    Private Shared Function Kilometres(ByVal A As CVertex, ByVal Latitude As Double, ByVal Longitude As Double) As Double
        Dim R As Double = Math.PI / 180
        Return 2 * 6371 * Math.Asin(Math.Sqrt(Math.Sin((Latitude - A.Latitude) * R / 2) ^ 2 + _
            Math.Cos(A.Latitude * R) * Math.Cos(Latitude * R) * Math.Sin((Longitude - A.Longitude) * R / 2) ^ 2))
    End Function

    ''' <summary>
    ''' A right triangle at the equator with legs of 2.25° of longitude and 0.5° of latitude; one
    ''' degree there is 6371 × π / 180 ≈ 111.2 km, so the legs are about 250 km and 56 km and the
    ''' hypotenuse about 256 km.
    ''' </summary>
    Private Shared Function Triangle() As CComplexFence
        Dim Fence As New CComplexFence() With {.NameString = "Yard", .Conformance = CFence.EConform.Outside}
        Fence.Vertices.AddRange(New CVertex() {New CVertex(0, 0), New CVertex(0, 2.25), New CVertex(0.5, 0)})
        Return Fence
    End Function

    <Fact>
    Public Sub GeofenceFileKeepsEveryKindAndGivesItsCommands()
        Dim Geofence As New CGeofence()
        Geofence.Fences.Add(New CCircularFence() With {.NameString = "Port", .Latitude = 1, .Longitude = -2, .Radius = 0.5, _
            .Hysteresis = 0.3, .Conformance = CFence.EConform.Outside})
        ' The rectangle sets no Conformance; after the reload it is expected to read Inside.
        Geofence.Fences.Add(New CRectangularFence() With {.Latitude = 10, .Longitude = 20, .Width = 2, .Height = 1, .Enable = False})
        ' The small triangle keeps no name, and its legs are only 0.5° each, about 56 km, far
        ' shorter than the 250 km edge of the Triangle helper.
        Dim Small As New CComplexFence()
        Small.Vertices.AddRange(New CVertex() {New CVertex(0, 0), New CVertex(0, 0.5), New CVertex(0.5, 0)})
        Geofence.Fences.Add(Small)

        Dim File As String = Path.GetTempFileName()
        Try
            ' Load replaces the variable, so every check below runs on the fences read back from
            ' the file; the file can be deleted first because nothing below reads it.
            Geofence.Save(File)
            Geofence = CGeofence.Load(File)
        Finally
            IO.File.Delete(File)
        End Try

        ' Assert.IsType needs the exact type and returns the fence cast to it; the indices show
        ' the fences reload in the order they were added.
        Dim Circle As CCircularFence = Assert.IsType(Of CCircularFence)(Geofence.Fences(0))
        ' The name set through NameString reads back through Name.
        Assert.Equal("Port", Circle.Name)
        Assert.Equal(New Byte() {1, 17, 0, &HE, &H10, &HFF, &HE3, &HE0, 0, 1, &HF4, 1, &H2C}, Bytes(Circle, True).Single())
        ' The same circle gives 13 bytes in WrportFormat and 11 without it.
        Assert.Equal(11, Bytes(Circle, False).Single().Length)

        Dim Rectangle As CRectangularFence = Assert.IsType(Of CRectangularFence)(Geofence.Fences(1))
        Assert.Equal(CFence.EConform.Inside, Rectangle.Conformance)
        Assert.Equal(New Byte() {0, 0, 0, &H8C, &HA0, 1, &H19, &H40, 0, 7, &HD0, 0, 3, &HE8}, Bytes(Rectangle, False).Single())

        Dim Complex As CComplexFence = Assert.IsType(Of CComplexFence)(Geofence.Fences(2))
        ' The complex fence gives four records, and the second one is left unchecked.
        Dim Records As List(Of Byte()) = Bytes(Complex, True)
        Assert.Equal(New Byte() {1, 32, 3}, Records(0))
        Assert.Equal(New Byte() {0, 0, 0, 0, 7, 8}, Records(2))
        Assert.Equal(New Byte() {0, 7, 8, 0, 0, 0}, Records(3))
        Assert.Equal(4, Records.Count)
    End Sub

    <Fact>
    Public Sub FenceOutlinesFollowTheirGeometry()
        ' A 10 km circle at 45° N, 10° E becomes 20 points, each within 1 m of 10 km from the
        ' centre by the haversine helper, and the first point lies north of the centre.
        Dim Circle As New CCircularFence() With {.Latitude = 45, .Longitude = 10, .Radius = 10}
        Dim Outline As List(Of CVertex) = Circle.ToVertices()
        Assert.Equal(20, Outline.Count)
        Assert.All(Outline, Sub(V) Assert.InRange(Kilometres(V, 45, 10), 9.999, 10.001))
        Assert.True(Outline(0).Latitude > 45)
        ' A 6000 km radius needs 60 points, so the point count grows with the radius.
        Circle.Radius = 6000
        Assert.Equal(60, Circle.ToVertices().Count)

        ' With width 20 and height 10 km around 0,0, the half-height of 5 km is 5 / 111.195 ≈
        ' 0.04497° of latitude and the half-width of 10 km is ≈ 0.08993° of longitude; corner 0 is
        ' north-west and corner 2 south-east.
        Dim Corners As List(Of CVertex) = New CRectangularFence() With {.Width = 20, .Height = 10}.ToVertices()
        Assert.Equal(4, Corners.Count)
        Assert.Equal(0.04497, Corners(0).Latitude, 5)
        Assert.Equal(-0.08993, Corners(0).Longitude, 5)
        Assert.Equal(-0.04497, Corners(2).Latitude, 5)
        Assert.Equal(0.08993, Corners(2).Longitude, 5)

        ' Edges of 250 and 256 km get two points each; the 56 km edge none.
        Dim Points As List(Of CVertex) = Triangle().ToInterpolatedVertices()
        ' Three corners plus two points on each long edge give 7; the edge from 0° to 2.25° is cut
        ' into thirds at 0.75° and 1.5°, and the last point is the third corner at 0.5° latitude.
        Assert.Equal(7, Points.Count)
        Assert.Equal(0.75, Points(1).Longitude, 6)
        Assert.Equal(1.5, Points(2).Longitude, 6)
        Assert.Equal(0, Points(2).Latitude, 6)
        Assert.Equal(0.5, Points(6).Latitude, 6)
    End Sub

    <Fact>
    Public Sub LimitsSizeTheDeviceTables()
        ' A lone circle keeps the older table layout and counts no vertices; adding a complex
        ' fence ends backward compatibility and counts its 7 interpolated points, not its 3
        ' corners.
        Dim Geofence As New CGeofence()
        Geofence.Fences.Add(New CCircularFence())
        Assert.True(Geofence.BackwardCompatible())
        Assert.Equal(0, Geofence.VerticesCount())

        Geofence.Fences.Add(Triangle())
        Assert.False(Geofence.BackwardCompatible())
        Assert.Equal(7, Geofence.VerticesCount())
        ' In the LimitMode a new CGeofence starts in, the tables are sized at 16 fences and 32
        ' vertices for 2 fences, and at 128 fences once there are 102, with neither limit
        ' exceeded.
        Assert.Equal(16, Geofence.MaxGeofences())
        Assert.Equal(32, Geofence.MaxVertices())
        ' Byte 2 of the complex fence's first record matches the 7 from VerticesCount.
        Assert.Equal(7, Bytes(Geofence.Fences(1), True)(0)(2))

        For Count As Integer = 1 To 100
            Geofence.Fences.Add(New CCircularFence())
        Next
        Assert.Equal(128, Geofence.MaxGeofences())
        Assert.False(Geofence.MaxGeofencesExceeded())

        ' Minimum mode sizes the tables to what is present: 102 fences and 7 vertices.
        Geofence.LimitMode = ELimitMode.Minimum
        Assert.Equal(102, Geofence.MaxGeofences())
        Assert.Equal(7, Geofence.MaxVertices())

        ' In Manual mode both limits are below the current 102 fences and 7 vertices, so both
        ' report exceeded.
        Geofence.LimitMode = ELimitMode.Manual
        Assert.True(Geofence.MaxGeofencesExceeded())
        Assert.True(Geofence.MaxVerticesExceeded())
    End Sub
End Class
