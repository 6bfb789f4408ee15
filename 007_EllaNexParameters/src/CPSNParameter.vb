' Holds the settings for choosing among traffic channels as four fields of one parameter word: an
' override flag at bit 31, two 4-bit channel codes and a 2-bit selection type. Properties read and
' write the inherited bv store through shared sections. The ShouldSerialize methods compare each
' field against a new instance built from DefaultValue.
Imports System.ComponentModel
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration
Imports System.Xml.Serialization
Imports EllaNex.Configuration.CParameters

<TypeConverter(GetType(CPSNParameterTypeConverter))> _
Public Class CPSNParameter : Inherits CExpandableParameter

    ''' <summary>
    ''' Bits 30 to 20 and 13 to 4 lie outside every section, so no property here touches them.
    ''' </summary>
    Private Shared bvEnable As Section = CreateSection(31, 31)
    Private Shared bvAutoPSN As Section = CreateSection(19, 16)
    Private Shared bvPSNType As Section = CreateSection(15, 14)
    Private Shared bvFixedPSN As Section = CreateSection(3, 0)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CPSNParameter
        Return New CPSNParameter(DefaultValue)
    End Function

    <Description("Enable override of factory settings (if permitted by parameter 0E6)"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Enable() As Boolean
        Get
            ' Any nonzero raw value reads as enabled; the setter writes CInt(Value), which is -1
            ' for True.
            Return (bv.Value(bvEnable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            bv(bvEnable) = CInt(Value)
        End Set
    End Property

    Public Function ShouldSerializeEnable() As Boolean
        Return (Enable <> DefaultParameter.Enable)
    End Function

    ''' <summary>
    ''' Sixteen members named by their hex value (for example, x0A is 10), covering every value of
    ''' both 4-bit fields.
    ''' </summary>
    Public Enum EPSN

        x00 = 0
        x01 = 1
        x02 = 2
        x03 = 3

        x04 = 4
        x05 = 5
        x06 = 6
        x07 = 7

        x08 = 8
        x09 = 9
        x0A = 10
        x0B = 11

        x0C = 12
        x0D = 13
        x0E = 14
        x0F = 15
    End Enum

    ''' <summary>
    ''' FixedPSN and AutoPSN are stored independently; nothing here consults PSNType before reading
    ''' or writing either one.
    ''' </summary>
    <Description("Fixed PSN number (used if PSNType=FixedPSN)"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property FixedPSN() As EPSN
        Get
            Return CType(bv.Value(bvFixedPSN), EPSN)
        End Get
        Set(ByVal Value As EPSN)
            bv(bvFixedPSN) = Value
        End Set
    End Property

    Public Function ShouldSerializeFixedPSN() As Boolean
        Return (FixedPSN <> DefaultParameter.FixedPSN)
    End Function

    <Description("Auto PSN strategy (used if PSNType=AutoPSN)"), _
     RefreshProperties(RefreshProperties.Repaint)> _
     Public Property AutoPSN() As EPSN
        Get
            Return CType(bv.Value(bvAutoPSN), EPSN)
        End Get
        Set(ByVal Value As EPSN)
            bv(bvAutoPSN) = Value
        End Set
    End Property

    Public Function ShouldSerializeAutoPSN() As Boolean
        ' Each call rebuilds the default, so the check costs one allocation per field.
        Return (AutoPSN <> DefaultParameter.AutoPSN)
    End Function

    ''' <summary>
    ''' Four members fill the 2-bit field at bits 15 to 14.
    ''' </summary>
    Public Enum EPSNType

        FixedPSN = 0

        EqualDistribution = 1

        AutoPSN = 2

        Reserved = 3
    End Enum

    <Description("Determines how the terminal selects amoung traffic channels to balance network load"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property PSNType() As EPSNType
        Get
            Return CType(bv.Value(bvPSNType), EPSNType)
        End Get
        Set(ByVal Value As EPSNType)
            bv(bvPSNType) = Value
        End Set
    End Property

    Public Function ShouldSerializePSNType() As Boolean
        Return (PSNType <> DefaultParameter.PSNType)
    End Function

End Class
