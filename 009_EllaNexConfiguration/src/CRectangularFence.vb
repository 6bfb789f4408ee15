Option Explicit On

Imports System.Runtime.Serialization

''' <summary>
''' A fence of the given width (east-west) and height (north-south) around its centre. Sizes are
''' kept as whole metres.
''' </summary>
<DataContract()> _
Public Class CRectangularFence
    Inherits CSimpleFence

    Private mWidthMeters As Integer
    Private mHeightMeters As Integer

    Public Overrides ReadOnly Property Type() As String
        Get
            Return "Rectangle"
        End Get
    End Property

    <DataMember(), ComponentModel.Description("East-west size in kilometers")> _
    Public Property Width() As Double
        Get
            Return (CDbl(mWidthMeters) / 1000.0)
        End Get
        Set(ByVal value As Double)
            mWidthMeters = CInt(value * 1000.0)
        End Set
    End Property

    <DataMember(), ComponentModel.Description("North-south size in kilometers")> _
    Public Property Height() As Double
        Get
            Return (CDbl(mHeightMeters) / 1000.0)
        End Get
        Set(ByVal value As Double)
            mHeightMeters = CInt(value * 1000.0)
        End Set
    End Property

    ''' <summary>
    ''' The four corners, north-west first and clockwise. Half the height is an arc along the
    ''' meridian; half the width an arc along the centre's parallel.
    ''' </summary>
    Public Overrides Function ToVertices() As List(Of CVertex)
        Dim HalfLatitude As Double = (Height / 2 / EARTH_RADIUS) / RADS_PER_DEG
        Dim HalfLongitude As Double = (Width / 2 / (EARTH_RADIUS * Math.Cos(Latitude * RADS_PER_DEG))) / RADS_PER_DEG
        Dim Vertices As New List(Of CVertex)

        Vertices.Add(New CVertex(Latitude + HalfLatitude, Longitude - HalfLongitude))
        Vertices.Add(New CVertex(Latitude + HalfLatitude, Longitude + HalfLongitude))
        Vertices.Add(New CVertex(Latitude - HalfLatitude, Longitude + HalfLongitude))
        Vertices.Add(New CVertex(Latitude - HalfLatitude, Longitude - HalfLongitude))

        Return Vertices
    End Function

    ''' <summary>
    ''' Record: enable byte, conformance byte (0 inside, 1 outside), then latitude seconds,
    ''' longitude seconds, width metres and height metres as 3 bytes each, and the 2-byte
    ''' hysteresis in wrport format.
    ''' </summary>
    Public Overrides Sub GetConfigCommand(ByVal WrportFormat As Boolean, ByVal ByteArrayList As List(Of ArrayList))
        Dim ByteArray As New ArrayList

        ByteArray.Add(CByte(If(Enable, 1, 0)))
        ByteArray.Add(CByte(Conformance))

        HexTriplet(LatitudeSeconds, ByteArray)
        HexTriplet(LongitudeSeconds, ByteArray)
        HexTriplet(mWidthMeters, ByteArray)
        HexTriplet(mHeightMeters, ByteArray)

        If WrportFormat Then
            HexDuplet(HysteresisMeters, ByteArray)
        End If

        ByteArrayList.Add(ByteArray)
    End Sub
End Class
