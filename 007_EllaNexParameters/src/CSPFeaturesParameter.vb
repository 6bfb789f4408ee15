' Presents two stored "disallow" bits as positive "allow" properties, inverting the value on both
' read and write. A set bit therefore means the feature is off. A converter rebuilds a generic
' parameter as this type and lists AllowAnyMD before AllowGPSSim. ShouldSerialize methods compare
' each property with a fresh default instance.
Imports System.ComponentModel
Imports EllaNex.Configuration
Imports EllaNex.Bits

<TypeConverter(GetType(CSPFeaturesTypeConverter))> _
Public Class CSPFeaturesParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' The stored sense is the opposite of the property names. A set bit 0 disallows the GPS
    ''' simulation, and a set bit 1 disallows an arbitrary message descriptor.
    ''' </summary>
    Private Shared bvDisallowGPSSim As CBits.Section = CBits.CreateSection(0, 0)
    Private Shared bvDisallowAnyMD As CBits.Section = CBits.CreateSection(1, 1)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
    Public Function DefaultParameter() As CSPFeaturesParameter
        Return New CSPFeaturesParameter(DefaultValue)
    End Function

    <Description("[00...00] Allow NMEA sentences to come from the serial port instead of the GPS")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property AllowGPSSim() As Boolean
        Get
            ' For example, if bit 0 is 1, CBool gives True and the getter returns False. If bit 0
            ' is 0, AllowGPSSim is True.
            Return Not CBool(bv(bvDisallowGPSSim))
        End Get
        Set(ByVal value As Boolean)
            ' Setting True stores Not True, which is False and clears bit 0. The getter then
            ' inverts it back to True.
            bv(bvDisallowGPSSim) = Not value
        End Set
    End Property
    ''' <summary>
    ''' The comparison happens after inversion on both sides, so it gives the same result as
    ''' comparing the raw bits.
    ''' </summary>
    Public Function ShouldSerializeAllowGPSSim() As Boolean
        Return AllowGPSSim <> DefaultParameter.AllowGPSSim
    End Function

    <Description("[01...01] Allow external controller to send return message with arbitrary message descriptor")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
   Public Property AllowAnyMD() As Boolean
        Get
            Return Not CBool(bv(bvDisallowAnyMD))
        End Get
        Set(ByVal value As Boolean)
            ' Same inversion as AllowGPSSim, applied to bit 1: allowing stores a cleared bit.
            bv(bvDisallowAnyMD) = Not value
        End Set
    End Property
    Public Function ShouldSerializeAllowAnyMD() As Boolean
        Return AllowAnyMD <> DefaultParameter.AllowAnyMD
    End Function

End Class

Public Class CSPFeaturesTypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Rebuilds the base converter's generic result from its Data as a CSPFeaturesParameter. Other
    ''' results pass through unchanged.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf result Is CExpandableParameter Then
            result = New CSPFeaturesParameter(CType(result, CExpandableParameter).Data)
        End If
        Return result
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Dim properties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        ' Lists bit 1's property first, then bit 0's.
        Dim sortedNames() As String = New String() {"AllowAnyMD", "AllowGPSSim"}
        Return properties.Sort(sortedNames)
    End Function

End Class
