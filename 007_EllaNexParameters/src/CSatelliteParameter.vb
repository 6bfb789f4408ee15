' Packs the default satellite choice into bits 2 to 0 and an automatic switching flag into bit 31
' of a parameter word, exposing both through the inherited bv store. The ShouldSerialize methods
' compare each field with a fresh default instance built from DefaultValue.
Imports System.ComponentModel
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration
Imports System.Xml.Serialization
Imports EllaNex.Configuration.CParameters

<TypeConverter(GetType(CSatelliteParameterTypeConverter))> _
Public Class CSatelliteParameter : Inherits CExpandableParameter

    ''' <summary>
    ''' Sections are listed low before high, which does not matter since each names its own bits.
    ''' Bits 30 to 3 belong to no section.
    ''' </summary>
    Private Shared bvSatID As Section = CreateSection(2, 0)
    Private Shared bvSatSwitch As Section = CreateSection(31, 31)

    ''' <summary>
    ''' Eight members, one per value of the 3-bit field, so any stored value casts to a named
    ''' member.
    ''' </summary>
    Public Enum ESatellite
        AORW = 0
        AORE = 1
        IOR = 2
        POR = 3
        PACC = 4
        Satellite5 = 5
        Satellite6 = 6
        Satellite7 = 7
    End Enum

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CSatelliteParameter
        Return New CSatelliteParameter(DefaultValue)
    End Function

    <Description("Automatically switch satellites based on GPS position"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property AutoSwitch() As Boolean
        Get
            Return (bv.Value(bvSatSwitch) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            bv(bvSatSwitch) = CInt(Value)
        End Set
    End Property

    Public Function ShouldSerializeAutoSwitch() As Boolean
        Return (AutoSwitch <> DefaultParameter.AutoSwitch)
    End Function

    <Description("Default active satellite"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Satellite() As ESatellite
        Get
            Return CType(bv.Value(bvSatID), ESatellite)
        End Get
        Set(ByVal Value As ESatellite)
            bv(bvSatID) = Value
        End Set
    End Property

    Public Function ShouldSerializeSatellite() As Boolean
        Return (Satellite <> DefaultParameter.Satellite)
    End Function

End Class
