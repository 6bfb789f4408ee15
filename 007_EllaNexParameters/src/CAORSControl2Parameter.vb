' Exposes a 12-bit monitoring interval, held in bits 11 down to 0 of a parameter word, as one
' editable property shown through CDaysTypeConverter. Reads and writes go through the inherited bv
' store using the shared section, and the ShouldSerialize method compares the field against a
' freshly built default instance.
Imports System.ComponentModel
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration
Imports System.Xml.Serialization
Imports EllaNex.Configuration.CParameters

<TypeConverter(GetType(CAORSControl2TypeConverter))> _
Public Class CAORSControl2Parameter : Inherits CExpandableParameter

    Private Shared bvMonitoringInterval As Section = CreateSection(11, 0)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CAORSControl2Parameter
        Return New CAORSControl2Parameter(DefaultValue)
    End Function


    <Description("[11...00] Ocean region monitoring interval, expressed as d.hh:mm"), _
     RefreshProperties(RefreshProperties.Repaint), _
     TypeConverter(GetType(CDaysTypeConverter))> _
    Public Property MonitoringInterval() As Integer
        Get
            Return bv(bvMonitoringInterval)
        End Get
        Set(ByVal Value As Integer)
            bv(bvMonitoringInterval) = Value
        End Set
    End Property

    Public Function ShouldSerializeMonitoringInterval() As Boolean
        ' Builds a new default instance on each call and compares only this field, so a value
        ' equal to the default is left out.
        Return (MonitoringInterval <> DefaultParameter.MonitoringInterval)
    End Function

End Class
