' Maps twelve single-bit power settings of a configuration value onto Boolean properties for a
' property grid: which units are active, which are shut down to save power, and which stay powered
' in low power mode. Each property reads or writes its bit through the inherited bv using a shared
' section. Each ShouldSerialize function compares its property with a fresh instance built from
' DefaultValue. ShutdownRS232 alone is stored inverted, so its property value is the opposite of
' its bit.
Imports EllaNex.Configuration
Imports EllaNex.Bits
Imports System.ComponentModel

Public Class CPowerModeParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Sections are single bits at 1, 4, 5, 9, 11, 12, 17, 20 and 24 to 27. Bits 0, 2, 3, 6 to 8,
    ''' 10, 13 to 16, 18, 19, 21 to 23 and 28 upward are not mapped here, so any new field must
    ''' avoid the listed positions.
    ''' </summary>
    Shared bvActiveTransceiver As CBits.Section = CBits.CreateSection(1, 1)
    Shared bvActiveGPS As CBits.Section = CBits.CreateSection(4, 4)
    Shared bvActiveHeater As CBits.Section = CBits.CreateSection(5, 5)
    Shared bvShutdownRS232 As CBits.Section = CBits.CreateSection(9, 9)
    Shared bvActiveGPRS As CBits.Section = CBits.CreateSection(11, 11)
    Shared bvActiveExtendedIO As CBits.Section = CBits.CreateSection(12, 12)
    Shared bvShutdownTransceiver As CBits.Section = CBits.CreateSection(17, 17)
    Shared bvShutdownGPS As CBits.Section = CBits.CreateSection(20, 20)
    Shared bvShutdownCPU As CBits.Section = CBits.CreateSection(24, 24)
    Shared bvForceTx As CBits.Section = CBits.CreateSection(25, 25)
    Shared bvForceIO As CBits.Section = CBits.CreateSection(26, 26)
    Shared bvForceGPS As CBits.Section = CBits.CreateSection(27, 27)

    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Builds a new instance from DefaultValue on each call. Every ShouldSerialize function below
    ''' reads one property of it, so checking all twelve properties builds twelve instances.
    ''' </summary>
    Function DefaultParameter() As CPowerModeParameter
        Return New CPowerModeParameter(DefaultValue)
    End Function

    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <Description("Enable D+ receiver and transmitter")> _
    Property ActiveTransceiver() As Boolean
        Get
            Return bv(bvActiveTransceiver)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvActiveTransceiver) = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns True only when the bit differs from the default; the component model uses this to
    ''' show the value as changed and to decide whether to persist it.
    ''' </summary>
    Function ShouldSerializeActiveTransceiver() As Boolean
        Return ActiveTransceiver <> DefaultParameter.ActiveTransceiver
    End Function

    <Description("Enable GPS")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property ActiveGPS() As Boolean
        Get
            Return bv(bvActiveGPS)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvActiveGPS) = Value
        End Set
    End Property
    Function ShouldSerializeActiveGPS() As Boolean
        Return ActiveGPS <> DefaultParameter.ActiveGPS
    End Function

    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <Description("Enable heater when terminal below minimum temperature threshold")> _
    Property ActiveHeater() As Boolean
        Get
            Return bv(bvActiveHeater)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvActiveHeater) = Value
        End Set
    End Property
    Function ShouldSerializeActiveHeater() As Boolean
        Return ActiveHeater <> DefaultParameter.ActiveHeater
    End Function

    <Description("Enable GPRS modem")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property ActiveGPRS() As Boolean
        Get
            Return bv(bvActiveGPRS)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvActiveGPRS) = Value
        End Set
    End Property
    Function ShouldSerializeActiveGPRS() As Boolean
        Return ActiveGPRS <> DefaultParameter.ActiveGPRS
    End Function

    <Description("Enable extended I/O (DMR-800D/SureLinx only)")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property ActiveExtendedIO() As Boolean
        Get
            Return bv(bvActiveExtendedIO)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvActiveExtendedIO) = Value
        End Set
    End Property
    Function ShouldSerializeActiveExtendedIO() As Boolean
        Return ActiveExtendedIO <> DefaultParameter.ActiveExtendedIO
    End Function

    <Description("Power off output when input inactive")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property ShutdownRS232() As Boolean
        Get
            ' The bit is stored inverted: raw bit 9 equal to 0 reads as True, and 1 reads as
            ' False. CBool makes the bv result a Boolean first, so Not gives a logical negation
            ' rather than a bitwise one.
            Return Not CBool(bv(bvShutdownRS232))
        End Get

        Set(ByVal Value As Boolean)
            ' Setting True clears bit 9 and setting False sets it, because Not Value is the
            ' Boolean inverse of the requested state.
            bv(bvShutdownRS232) = Not Value
        End Set
    End Property
    Function ShouldSerializeShutdownRS232() As Boolean
        ' Both sides are read through the inverting getter, so the inversions cancel and the
        ' result equals a comparison of raw bit 9.
        Return ShutdownRS232 <> DefaultParameter.ShutdownRS232
    End Function

    <Description("Power off D+ receiver and transmitter between frames")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property ShutdownTransceiver() As Boolean
        Get
            Return bv(bvShutdownTransceiver)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvShutdownTransceiver) = Value
        End Set
    End Property
    Function ShouldSerializeShutdownTransceiver() As Boolean
        Return ShutdownTransceiver <> DefaultParameter.ShutdownTransceiver
    End Function

    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <Description("Power off GPS when not needed (such as if fix is newer than the GPS lifetime")> _
    Property ShutdownGPS() As Boolean
        Get
            Return bv(bvShutdownGPS)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvShutdownGPS) = Value
        End Set
    End Property
    Function ShouldSerializeShutdownGPS() As Boolean
        Return ShutdownGPS <> DefaultParameter.ShutdownGPS
    End Function

    <Description("Power off the CPU between ticks (may cause errors when sending to serial port)")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property ShutdownCPU() As Boolean
        Get
            Return bv(bvShutdownCPU)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvShutdownCPU) = Value
        End Set
    End Property
    Function ShouldSerializeShutdownCPU() As Boolean
        Return ShutdownCPU <> DefaultParameter.ShutdownCPU
    End Function

    <Description("Keep RS-232 powered when in low power mode")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property ForceTx() As Boolean
        Get
            Return bv(bvForceTx)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvForceTx) = Value
        End Set
    End Property
    Function ShouldSerializeForceTx() As Boolean
        Return ForceTx <> DefaultParameter.ForceTx
    End Function

    <Description("Keep I/O lines powered when in low power mode")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property ForceIO() As Boolean
        Get
            Return bv(bvForceIO)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvForceIO) = Value
        End Set
    End Property
    Function ShouldSerializeForceIO() As Boolean
        Return ForceIO <> DefaultParameter.ForceIO
    End Function

    <Description("Keep GPS alive when in low power mode")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property ForceGPS() As Boolean
        Get
            Return bv(bvForceGPS)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvForceGPS) = Value
        End Set
    End Property
    Function ShouldSerializeForceGPS() As Boolean
        Return ForceGPS <> DefaultParameter.ForceGPS
    End Function
End Class
