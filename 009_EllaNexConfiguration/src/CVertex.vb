Option Explicit On

Imports System.Runtime.Serialization

''' <summary>
''' One corner of a fence outline, in decimal degrees.
''' </summary>
<DataContract()> _
Public Class CVertex

    ''' <summary>
    ''' Held in decimal degrees with no range check here; CComplexFence.GetConfigCommand clamps to
    ''' MAX_LATITUDE and MAX_LONGITUDE only when it encodes a vertex.
    ''' </summary>
    Private mLatitude As Double
    Private mLongitude As Double

    ''' <summary>
    ''' Leaves both coordinates at zero until the properties are set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The fences build their outlines with this, including the points CComplexFence adds along
    ''' long edges.
    ''' </summary>
    Public Sub New(ByVal Latitude As Double, ByVal Longitude As Double)
        MyBase.New()
        mLatitude = Latitude
        mLongitude = Longitude
    End Sub

    <DataMember()> _
    Public Property Latitude() As Double
        Get
            Return mLatitude
        End Get
        Set(ByVal value As Double)
            mLatitude = value
        End Set
    End Property

    <DataMember()> _
    Public Property Longitude() As Double
        Get
            Return mLongitude
        End Get
        Set(ByVal value As Double)
            mLongitude = value
        End Set
    End Property
End Class
