Option Explicit On

Imports System.Runtime.Serialization

''' <summary>
''' A fence outlined by its vertices, the last joined back to the first. Terminals get the
''' outline with extra points along edges longer than MAX_EDGE, so that it follows the earth's
''' curve; only wrport-format terminals take these fences (CGeofence.BackwardCompatible).
''' </summary>
<DataContract()> _
Public Class CComplexFence
    Inherits CFence

    ''' <summary>
    ''' In kilometres.
    ''' </summary>
    Private Const MAX_EDGE As Double = 100

    Private mVertices As New List(Of CVertex)

    Public Overrides ReadOnly Property Type() As String
        Get
            Return "Polygon"
        End Get
    End Property

    <DataMember()> _
    Public Property Vertices() As List(Of CVertex)
        Get
            Return mVertices
        End Get
        Set(ByVal value As List(Of CVertex))
            mVertices = value
        End Set
    End Property

    Public Overrides Function ToVertices() As List(Of CVertex)
        Return New List(Of CVertex)(mVertices)
    End Function

    ''' <summary>
    ''' The outline with each edge split into equal great-circle steps of MAX_EDGE or less. A
    ''' 250 km edge gets two points added.
    ''' </summary>
    Public Function ToInterpolatedVertices() As List(Of CVertex)
        Dim Result As New List(Of CVertex)
        Dim FromVertex As CVertex, ToVertex As CVertex
        Dim Lat1 As Double, Lon1 As Double, Lat2 As Double, Lon2 As Double
        Dim Distance As Double, Steps As Integer
        Dim F As Double, A As Double, B As Double, X As Double, Y As Double, Z As Double

        For Index As Integer = 0 To mVertices.Count - 1
            FromVertex = mVertices(Index)
            ToVertex = mVertices((Index + 1) Mod mVertices.Count)
            Result.Add(New CVertex(FromVertex.Latitude, FromVertex.Longitude))

            Lat1 = FromVertex.Latitude * RADS_PER_DEG
            Lon1 = FromVertex.Longitude * RADS_PER_DEG
            Lat2 = ToVertex.Latitude * RADS_PER_DEG
            Lon2 = ToVertex.Longitude * RADS_PER_DEG

            ' Haversine angle between the two ends, in radians.
            Distance = 2 * Math.Asin(Math.Sqrt(Math.Sin((Lat2 - Lat1) / 2) ^ 2 + Math.Cos(Lat1) * Math.Cos(Lat2) * Math.Sin((Lon2 - Lon1) / 2) ^ 2))
            Steps = CInt(Math.Ceiling(Distance * EARTH_RADIUS / MAX_EDGE))

            ' Intermediate points on the great circle, at fraction F of the way.
            For Stp As Integer = 1 To Steps - 1
                F = Stp / Steps
                A = Math.Sin((1 - F) * Distance) / Math.Sin(Distance)
                B = Math.Sin(F * Distance) / Math.Sin(Distance)
                X = A * Math.Cos(Lat1) * Math.Cos(Lon1) + B * Math.Cos(Lat2) * Math.Cos(Lon2)
                Y = A * Math.Cos(Lat1) * Math.Sin(Lon1) + B * Math.Cos(Lat2) * Math.Sin(Lon2)
                Z = A * Math.Sin(Lat1) + B * Math.Sin(Lat2)
                Result.Add(New CVertex(Math.Atan2(Z, Math.Sqrt(X * X + Y * Y)) / RADS_PER_DEG, Math.Atan2(Y, X) / RADS_PER_DEG))
            Next
        Next

        Return Result
    End Function

    ''' <summary>
    ''' One record for the fence: enable byte, conformance byte (32 inside, 33 outside) and the
    ''' vertex count; then one record per interpolated vertex: latitude and longitude seconds as
    ''' 3 bytes each.
    ''' </summary>
    Public Overrides Sub GetConfigCommand(ByVal WrportFormat As Boolean, ByVal ByteArrayList As List(Of ArrayList))
        Dim ByteArray As New ArrayList
        Dim Outline As List(Of CVertex) = ToInterpolatedVertices()

        ByteArray.Add(CByte(If(Enable, 1, 0)))
        ByteArray.Add(CByte(32 + Conformance))

        ' The device tables hold at most 255 vertices (CGeofence.MaxVertices).
        ByteArray.Add(CByte(Outline.Count))
        ByteArrayList.Add(ByteArray)

        For Each Vertex As CVertex In Outline
            ByteArray = New ArrayList
            HexTriplet(CInt(Math.Max(-MAX_LATITUDE, Math.Min(MAX_LATITUDE, Vertex.Latitude)) * 3600.0), ByteArray)
            HexTriplet(CInt(Math.Max(-MAX_LONGITUDE, Math.Min(MAX_LONGITUDE, Vertex.Longitude)) * 3600.0), ByteArray)
            ByteArrayList.Add(ByteArray)
        Next
    End Sub
End Class
