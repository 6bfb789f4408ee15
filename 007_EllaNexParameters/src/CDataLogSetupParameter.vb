' Wraps a configuration value whose only mapped field, bit 0, switches the data log subsystem on
' or off, and exposes that field as a property in the grid. CDataLogSetupTypeConverter converts
' the base converter's generic result back into this class so the grid sees Enabled; it does not
' change property ordering.
Imports EllaNex.Configuration
Imports EllaNex.Bits
Imports System.ComponentModel

''' <summary>
''' Setup for Data Log telemetry feature.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(CDataLogSetupTypeConverter))> _
Public Class CDataLogSetupParameter
    Inherits CExpandableParameter

    Shared bvEnabled As CBits.Section = CBits.CreateSection(0, 0)

    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Function DefaultParameter() As CDataLogSetupParameter
        Return New CDataLogSetupParameter(DefaultValue)
    End Function

    <Description("Enable data log subsystem")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property Enabled() As Boolean
        Get
            Return bv(bvEnabled)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvEnabled) = Value
        End Set
    End Property
    ''' <summary>
    ''' Compares against a fresh default instance, so Enabled counts as changed only when it differs
    ''' from bit 0 of DefaultValue.
    ''' </summary>
    Function ShouldSerializeEnabled() As Boolean
        Return Enabled <> DefaultParameter.Enabled
    End Function
End Class

Public Class CDataLogSetupTypeConverter
    Inherits CExpandableParameterTypeConverter
    Public Overloads Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        ConvertFrom = MyBase.ConvertFrom(context, culture, value)
        If TypeOf ConvertFrom Is CExpandableParameter Then
            ConvertFrom = New CDataLogSetupParameter(DirectCast(ConvertFrom, CExpandableParameter).Data)
        End If
    End Function
End Class
