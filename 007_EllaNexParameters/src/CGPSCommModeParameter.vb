' Maps three single-bit flags (bits 0 to 2) of a configuration value onto Boolean properties that
' control how NMEA data from the GPS is routed, for display in a property grid. Each getter and
' setter goes through the inherited bv with a shared section. Each ShouldSerialize function
' compares its flag with a new instance built from DefaultValue to decide whether it differs from
' the default.
Imports EllaNex.Configuration
Imports EllaNex.Bits
Imports System.ComponentModel

<System.ComponentModel.TypeConverter(GetType(CGPSCommModeTypeConverter))> _
Public Class CGPSCommModeParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' The three sections are each one bit wide and do not overlap, so each flag owns its own bit.
    ''' </summary>
    Shared bvNMEAOutput As CBits.Section = CBits.CreateSection(0, 0)
    Shared bvNMEAInput As CBits.Section = CBits.CreateSection(1, 1)
    Shared bvNMEABlock As CBits.Section = CBits.CreateSection(2, 2)

    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Function DefaultParameter() As CGPSCommModeParameter
        Return New CGPSCommModeParameter(DefaultValue)
    End Function

    <Description("[00...00] Output NMEA from GPS to serial port as a class 6 type 2 message (use parameter 044 for ASCII output)")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property NMEAOutput() As Boolean
        Get
            Return bv(bvNMEAOutput)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvNMEAOutput) = Value
        End Set
    End Property
    Function ShouldSerializeNMEAOutput() As Boolean
        Return NMEAOutput <> DefaultParameter.NMEAOutput
    End Function

    <Description("[01...01] Enable NMEA writen to module 5, port 0 to be treated as if it had come from the GPS (for testing)")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property NMEAInput() As Boolean
        Get
            Return bv(bvNMEAInput)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvNMEAInput) = Value
        End Set
    End Property
    Function ShouldSerializeNMEAInput() As Boolean
        Return NMEAInput <> DefaultParameter.NMEAInput
    End Function

    <Description("[02...02] Disregard NMEA from the GPS (for testing)")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property NMEABlock() As Boolean
        Get
            Return bv(bvNMEABlock)
        End Get

        Set(ByVal Value As Boolean)
            ' NMEABlock and NMEAInput occupy separate bits, so both can be set at once; nothing in
            ' this class prevents that combination.
            bv(bvNMEABlock) = Value
        End Set
    End Property
    Function ShouldSerializeNMEABlock() As Boolean
        Return NMEABlock <> DefaultParameter.NMEABlock
    End Function
End Class
