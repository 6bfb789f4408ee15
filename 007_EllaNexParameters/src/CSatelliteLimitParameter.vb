' Presents a 32-bit satellite-limit word through two alternative layouts. One is an east/west pair
' of longitude limits in bits 8..0 and 24..16. The other is a circle given by radius (bits 8..0),
' latitude (19..9) and longitude (31..20). The layouts overlap, so both sets of properties always
' decode the same word, and writing one set changes what the other reports. Coordinates are read
' with getSigned and the radius as plain bits. Every setter rewrites the whole vector through bv,
' and each ShouldSerialize method compares with a copy built from DefaultValue.
#Region "Imports"

Imports System
Imports System.ComponentModel
Imports EllaNex.Bits
Imports EllaNex.Configuration

#End Region

#Region "Parameter"

<TypeConverter(GetType(CSatelliteLimitTypeConverter))> _
Public Class CSatelliteLimitParameter
    Inherits CExpandableParameter

#Region "Variables/Object/New"

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

#End Region

#Region "Work methods"

    ''' <summary>
    ''' Wraps DefaultValue in a new instance, built on each ShouldSerialize call so a single decoded
    ''' field can be compared.
    ''' </summary>
    Public Function DefaultParameter() As CSatelliteLimitParameter
        Return New CSatelliteLimitParameter(Me.DefaultValue)
    End Function

#End Region

#Region "Bit Vectors"

    ''' <summary>
    ''' EastLongitude and CircleRadius share bits 8..0. For example, setting CircleRadius to 5 makes
    ''' EastLongitude read 5 as well.
    ''' </summary>
    Private Shared bvEastLongitude As CBits.Section = CBits.CreateSection(8, 0)
    ''' <summary>
    ''' Bits 24..16 also hold the top of CircleLatitude (bits 19..16) and the bottom of
    ''' CircleLongitude (bits 24..20).
    ''' </summary>
    Private Shared bvWestLongitude As CBits.Section = CBits.CreateSection(24, 16)
    Private Shared bvCircleRadius As CBits.Section = CBits.CreateSection(8, 0)
    Private Shared bvCircleLatitude As CBits.Section = CBits.CreateSection(19, 9)
    Private Shared bvCircleLongitude As CBits.Section = CBits.CreateSection(31, 20)

#End Region

#Region "Parameters"

    <Description("[08...00] West limit of satellite longitude in degrees (used if satellite config set to EastWest limits")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property EastLongitude() As Integer
        Get
            Return Me.bv.getSigned(bvEastLongitude)
        End Get

        Set(ByVal value As Integer)
            Dim lbv As CBits
            lbv = Me.bv
            ' Because the section is shared, this write also changes what CircleRadius reports.
            lbv(bvEastLongitude) = value
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeEastLongitude() As Boolean
        Return (Me.EastLongitude <> Me.DefaultParameter.EastLongitude)
    End Function


    <Description("[24...16] East limit of satellite longitude in degrees (used if satellite config set to EastWest limits")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property WestLongitude() As Integer
        Get
            Return Me.bv.getSigned(bvWestLongitude)
        End Get

        Set(ByVal value As Integer)
            Dim lbv As CBits
            lbv = Me.bv
            lbv(bvWestLongitude) = value
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeWestLongitude() As Boolean
        Return (Me.WestLongitude <> Me.DefaultParameter.WestLongitude)
    End Function

    <Description("[08...00] Radius of circle in 10s of kilometers (used if satellite config set to circular limits")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property CircleRadius() As Integer
        Get
            ' The radius is read without sign, unlike the three coordinate properties.
            Return Me.bv(bvCircleRadius)
        End Get

        Set(ByVal value As Integer)
            Dim lbv As CBits
            lbv = Me.bv
            lbv(bvCircleRadius) = value
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeCircleRadius() As Boolean
        Return (Me.CircleRadius <> Me.DefaultParameter.CircleRadius)
    End Function

    <Description("[19...09] Latitude of circle in 0.1 of a degree (used if satellite config set to circular limits")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property CircleLatitude() As Integer
        Get
            Return Me.bv.getSigned(bvCircleLatitude)
        End Get

        Set(ByVal value As Integer)
            Dim lbv As CBits
            lbv = Me.bv
            ' This write overwrites bits 19..16, which WestLongitude also reads.
            lbv(bvCircleLatitude) = value
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeCircleLatitude() As Boolean
        Return (Me.CircleLatitude <> Me.DefaultParameter.CircleLatitude)
    End Function

    <Description("[31...20] Longitude of circle in 0.1 of a degree (used if satellite config set to circular limits")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property CircleLongitude() As Integer
        Get
            Return Me.bv.getSigned(bvCircleLongitude)
        End Get

        Set(ByVal value As Integer)
            Dim lbv As CBits
            lbv = Me.bv
            ' This write overwrites bits 24..20, which are shared with WestLongitude.
            lbv(bvCircleLongitude) = value
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeCircleLongitude() As Boolean
        Return (Me.CircleLongitude <> Me.DefaultParameter.CircleLongitude)
    End Function

#End Region

End Class

#End Region
