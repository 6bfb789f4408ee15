Option Explicit On

Imports System.Xml.Serialization
Imports System.Runtime.Serialization

''' <summary>
''' The type converter fixes the property grid order.
''' </summary>
<ComponentModel.TypeConverter(GetType(CCircularFenceTypeConverter)), _
 DataContract()> _
Public Class CCircularFence
Inherits CSimpleFence

Private mRadiusMeters As Integer

    Public Overrides ReadOnly Property Type() As String
        Get
            Return "Circle"
        End Get
    End Property

    ''' <summary>
    ''' XML stores the radius in kilometres through Radius.
    ''' </summary>
    <XmlIgnore(), ComponentModel.Browsable(False)> _
Public Property RadiusMeters() As Integer
Get
Return mRadiusMeters
End Get
Set(ByVal value As Integer)
mRadiusMeters = value
End Set
End Property

    <DataMember(), ComponentModel.Description("Distance in kilometers from the fence center")> _
Public Property Radius() As Double
Get
Return (CDbl(RadiusMeters) / 1000.0)
End Get
Set(ByVal value As Double)
RadiusMeters = CInt(value * 1000.0)
        End Set
    End Property

Public Overrides Function ToVertices() As List(Of CVertex)
        ' formulas are based on lat/lon coordinates expressed in radians but
        ' the rest of the code uses decimal degrees, so convert the inputs
        Dim CenterLatitude As Double = Latitude * Math.PI / 180.0
        Dim CenterLongitude As Double = Longitude * Math.PI / 180.0

        ' the radius is given in km but the maths are based on the earth's
        ' radius being one unit so we must divide by the real earth radius
        Dim AngularRadius As Double = Radius / EARTH_RADIUS

        Dim VPoint As CVertex
        Dim VerticesCount As Integer
        Dim Angle As Double
        Dim VertexLatitude As Double, VertexLongitude As Double

        Dim Vertices As New List(Of CVertex)

        ' Larger circles get more vertices: 20 at small radii, 40 at 3000 km, 60 at 6000 km.
        VerticesCount = CInt(20.0# + (40.0# * Radius / 6000.0#))

For VertexIndex As Integer = 0 To VerticesCount - 1
' Destination-point formula on a sphere. Each vertex lies AngularRadius away from the centre
' along bearing Angle, with bearing 0 pointing north.
Angle = PIMUL2 * VertexIndex / VerticesCount
VertexLatitude = Math.Asin(Math.Sin(CenterLatitude) * Math.Cos(AngularRadius) + Math.Cos(CenterLatitude) * Math.Sin(AngularRadius) * Math.Cos(Angle))
VertexLongitude = CenterLongitude + Math.Atan2(Math.Sin(Angle) * Math.Sin(AngularRadius) * Math.Cos(CenterLatitude), Math.Cos(AngularRadius) - Math.Sin(CenterLatitude) * Math.Sin(VertexLatitude))
            VPoint = New CVertex(VertexLatitude * 180.0 / Math.PI, VertexLongitude * 180.0 / Math.PI)

            Vertices.Add(VPoint)
        Next

        Return Vertices
    End Function

    ''' <summary>
    ''' Record: enable byte, conformance byte (16 inside, 17 outside), then latitude seconds,
    ''' longitude seconds and radius metres as 3 bytes each. That gives 11 bytes, or 13 with the
    ''' 2-byte hysteresis.
    ''' </summary>
    Public Overrides Sub GetConfigCommand(ByVal WrportFormat As Boolean, ByVal ByteArrayList As List(Of ArrayList))
        Dim ByteArray As New ArrayList

        If Enable Then
            ByteArray.Add(CByte(1))
        Else
            ByteArray.Add(CByte(0))
        End If

        If Conformance = EConform.Outside Then
            ByteArray.Add(CByte(17))
        Else
            ByteArray.Add(CByte(16))
        End If

        HexTriplet(LatitudeSeconds, ByteArray)
        HexTriplet(LongitudeSeconds, ByteArray)
        ' Only 24 bits are written, so radii above 16777215 metres lose their upper bits.
        HexTriplet(RadiusMeters, ByteArray)

        If WrportFormat Then
            ' Only 16 bits are written, so hysteresis above 65535 metres wraps.
            HexDuplet(HysteresisMeters, ByteArray)
        End If

        ByteArrayList.Add(ByteArray)
    End Sub
End Class

Public Class CCircularFenceTypeConverter
    Inherits System.ComponentModel.TypeConverter

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Dim PropertyCollection As System.ComponentModel.PropertyDescriptorCollection
        Dim propertyOrder As String()
        PropertyCollection = System.ComponentModel.TypeDescriptor.GetProperties(value, attributes)

        ' These are the properties in the order you want
        propertyOrder = {"Type", "Name", "Enable", "Conformance", "Hysteresis", "Latitude", "Longitude", "Radius"}

        Return PropertyCollection.Sort(propertyOrder)
    End Function
End Class
