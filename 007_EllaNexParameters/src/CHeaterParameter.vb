' Splits one 32-bit heater setting into two 16-bit temperature thresholds and exposes them as
' editable properties. The high threshold sits in bits 15 to 0 and the low threshold in bits 31 to
' 16. Getters read through bv.getSigned and setters write through the bv indexer. A converter
' rebuilds a generic parameter as this type and lists the low threshold first.
Imports System.ComponentModel
Imports EllaNex.Configuration
Imports EllaNex.Bits

<TypeConverter(GetType(CHeaterTypeConverter))> _
Public Class CHeaterParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Each section is 16 bits wide: 15 − 0 + 1 = 16 and 31 − 16 + 1 = 16. Together they cover
    ''' every bit from 0 to 31.
    ''' </summary>
    Private Shared bvHighTemperature As CBits.Section = CBits.CreateSection(15, 0)
    Private Shared bvLowTemperature As CBits.Section = CBits.CreateSection(31, 16)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
    Public Function DefaultParameter() As CHeaterParameter
        Return New CHeaterParameter(DefaultValue)
    End Function

    <Description("[15...00] Heater high temperature threshold (degrees Celcius)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property HighTemperature() As Integer
        Get
            ' Reads through getSigned, while the setter below writes through the plain indexer.
            ' Reading and writing therefore go through different base members.
            Return bv.getSigned(bvHighTemperature)
        End Get
        Set(ByVal value As Integer)
            bv(bvHighTemperature) = value
        End Set
    End Property
    ''' <summary>
    ''' True only when the threshold differs from the one decoded from DefaultValue. Only changed
    ''' thresholds are persisted or shown in bold.
    ''' </summary>
    Public Function ShouldSerializeHighTemperature() As Boolean
        Return HighTemperature <> DefaultParameter.HighTemperature
    End Function

    <Description("[31...16] Heater low temperature threshold (degrees Celcius)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
   Public Property LowTemperature() As Integer
        Get
            Return bv.getSigned(bvLowTemperature)
        End Get
        Set(ByVal value As Integer)
            bv(bvLowTemperature) = value
        End Set
    End Property
    Public Function ShouldSerializeLowTemperature() As Boolean
        Return LowTemperature <> DefaultParameter.LowTemperature
    End Function

End Class

Public Class CHeaterTypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Rebuilds the base converter's generic result from its Data as a CHeaterParameter, so both
    ''' thresholds appear as sub-properties. Other results are returned unchanged.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf result Is CExpandableParameter Then
            result = New CHeaterParameter(CType(result, CExpandableParameter).Data)
        End If
        Return result
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Dim properties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        ' Lists LowTemperature before HighTemperature, which puts the field in bits 31 to 16
        ' first.
        Dim sortedNames() As String = New String() {"LowTemperature", "HighTemperature"}
        Return properties.Sort(sortedNames)
    End Function

End Class
