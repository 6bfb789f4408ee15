' Packs seven fields into the low 56 bits of a parameter word for the ocean region mode: four time
' intervals shown as d.hh:mm, a power class, a reserved bit and a backoff multiplier. Each field
' has a shared Section, and every property reads and writes the inherited bv store through it. The
' enum properties cast the raw number to and from their enum. The ShouldSerialize methods compare
' each field with a fresh instance built from DefaultValue, and CAORSModeTypeConverter sorts the
' properties into bit order for display.
Imports System.ComponentModel
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration
Imports System.Xml.Serialization
Imports EllaNex.Configuration.CParameters

<TypeConverter(GetType(CAORSModeTypeConverter))> _
Public Class CAORSModeParameter : Inherits CExpandableParameter

    ''' <summary>
    ''' The four interval fields are each 12 bits wide, so their raw values run from 0 to 4095
    ''' before CDaysTypeConverter formats them. Bits 63 to 56 are not mapped.
    ''' </summary>
    Private Shared bvMonitorInterval As Section = CreateSection(55, 44)
    Private Shared bvBackoffLimit As Section = CreateSection(43, 32)
    Private Shared bvApplicationClass As Section = CreateSection(31, 28)
    ''' <summary>
    ''' Bit 27 has a section but no property, so nothing here reads or writes it.
    ''' </summary>
    Private Shared bvReserved As Section = CreateSection(27, 27)
    Private Shared bvBackoffFactor As Section = CreateSection(26, 24)
    Private Shared bvSNRInterval As Section = CreateSection(23, 12)
    Private Shared bvBlockageInterval As Section = CreateSection(11, 0)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CAORSModeParameter
        Return New CAORSModeParameter(DefaultValue)
    End Function


    <Description("[55...44] Ocean region monitoring interval, expressed as d.hh:mm."), _
     RefreshProperties(RefreshProperties.Repaint), _
     TypeConverter(GetType(CDaysTypeConverter))> _
Public Property MonitorInterval() As Integer
        Get
            Return bv(bvMonitorInterval)
        End Get
        Set(ByVal Value As Integer)
            bv(bvMonitorInterval) = Value
        End Set
    End Property

    Public Function ShouldSerializeMonitorInterval() As Boolean
        Return (MonitorInterval <> DefaultParameter.MonitorInterval)
    End Function

    ''' <summary>
    ''' The attribute gives zero a special meaning, but the code itself stores 0 like any other
    ''' value.
    ''' </summary>
    <Description("[43...32] Maximum period between acquisition attempts when blocked, expressed as d.hh:mm. Set to 0.00:00 for maximum of 2.20:15."), _
     RefreshProperties(RefreshProperties.Repaint), _
TypeConverter(GetType(CDaysTypeConverter))> _
Public Property BackoffLimit() As Integer
        Get
            Return bv(bvBackoffLimit)
        End Get
        Set(ByVal Value As Integer)
            bv(bvBackoffLimit) = Value
        End Set
    End Property

    Public Function ShouldSerializeBackoffLimit() As Boolean
        Return (BackoffLimit <> DefaultParameter.BackoffLimit)
    End Function

    ''' <summary>
    ''' Sixteen members, one for each value of the 4-bit field at bits 31 to 28, so any stored value
    ''' casts to a named member.
    ''' </summary>
    Public Enum EApplicationClass
        PermanentlyPowered = 0
        BatteryPowered = 1
        ExternalPowerControl = 2
        BatteryBackedPower = 3
        Reserved4 = 4
        Reserved5 = 5
        Reserved6 = 6
        Reserved7 = 7
        Reserved8 = 8
        Reserved9 = 9
        Reserved10 = 10
        Reserved11 = 11
        Reserved12 = 12
        Reserved13 = 13
        Reserved14 = 14
        Reserved15 = 15
    End Enum

    <Description("[31...28] General type of application"), _
     RefreshProperties(RefreshProperties.Repaint)> _
Public Property ApplicationClass() As EApplicationClass
        Get
            Return CType(bv.Value(bvApplicationClass), EApplicationClass)
        End Get
        Set(ByVal Value As EApplicationClass)
            bv(bvApplicationClass) = Value
        End Set
    End Property

    Public Function ShouldSerializeApplicationClass() As Boolean
        Return (ApplicationClass <> DefaultParameter.ApplicationClass)
    End Function

    ''' <summary>
    ''' Eight members cover every value of the 3-bit field. Member n stands for a multiplier of
    ''' (n+1)/n, so 1 gives 2.00, 3 gives 4/3 = 1.33 and 7 gives 8/7 = 1.14, while 0 turns backoff
    ''' off.
    ''' </summary>
    Public Enum EBackoffFactor

        <Description("Disabled")> _
        BackoffFactor0 = 0

        <Description("2.00")> _
        BackoffFactor1 = 1

        <Description("1.50")> _
        BackoffFactor2 = 2

        <Description("1.33")> _
        BackoffFactor3 = 3

        <Description("1.25")> _
        BackoffFactor4 = 4

        <Description("1.20")> _
        BackoffFactor5 = 5

        <Description("1.17")> _
        BackoffFactor6 = 6

        <Description("1.14")> _
        BackoffFactor7 = 7

    End Enum

    <Description("[26...24] Multiplier used to increase period between failed acquisition attempts."), _
     RefreshProperties(RefreshProperties.Repaint), _
     TypeConverter(GetType(CEnumDescriptionTypeConverter))> _
Public Property BackoffFactor() As EBackoffFactor
        Get
            Return CType(bv.Value(bvBackoffFactor), EBackoffFactor)
        End Get
        Set(ByVal Value As EBackoffFactor)
            ' The enum is stored as its number, so BackoffFactor3 writes 3 into bits 26 to 24.
            bv(bvBackoffFactor) = Value
        End Set
    End Property

    Public Function ShouldSerializeBackoffFactor() As Boolean
        Return (BackoffFactor <> DefaultParameter.BackoffFactor)
    End Function

    <Description("[23...12] Interval to monitor SNR level, expressed as d.hh:mm. Set to 0.00:00 to disable."), _
     RefreshProperties(RefreshProperties.Repaint), _
     TypeConverter(GetType(CDaysTypeConverter))> _
Public Property SNRInterval() As Integer
        Get
            Return bv(bvSNRInterval)
        End Get
        Set(ByVal Value As Integer)
            bv(bvSNRInterval) = Value
        End Set
    End Property

    Public Function ShouldSerializeSNRInterval() As Boolean
        ' Per the description, a zero interval disables SNR monitoring, but here zero is compared
        ' against the default like any other number.
        Return (SNRInterval <> DefaultParameter.SNRInterval)
    End Function

    <Description("[11...00] Maximum blockage tolerance interval, expressed as d.hh:mm"), _
     RefreshProperties(RefreshProperties.Repaint), _
              TypeConverter(GetType(CDaysTypeConverter))> _
Public Property BlockageInterval() As Integer
        Get
            Return bv(bvBlockageInterval)
        End Get
        Set(ByVal Value As Integer)
            bv(bvBlockageInterval) = Value
        End Set
    End Property

    Public Function ShouldSerializeBlockageInterval() As Boolean
        ' Like the other checks, this builds a whole default instance just to read one field.
        Return (BlockageInterval <> DefaultParameter.BlockageInterval)
    End Function

End Class
