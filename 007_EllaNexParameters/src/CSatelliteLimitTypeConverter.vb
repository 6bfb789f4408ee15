' Property-grid converter for CSatelliteLimitParameter. Converted values are rewrapped as that
' class, and the expanded properties are listed with the circle fields first, then the two
' longitude limits.
#Region "Imports"

Imports System
Imports System.ComponentModel
Imports System.Reflection
Imports EllaNex.Bits
Imports EllaNex.Configuration


#End Region

#Region "Type Converter"

Public Class CSatelliteLimitTypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim lValue As Object
        lValue = MyBase.ConvertFrom(context, culture, value)

        If TypeOf lValue Is CExpandableParameter Then
            ' Wraps the base result's Data so the grid sees the satellite-limit properties.
            ' Results that are not a CExpandableParameter are returned as they are.
            lValue = New CSatelliteLimitParameter(CType(lValue, CExpandableParameter).Data)
        End If

        Return lValue
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Dim lProps As ComponentModel.PropertyDescriptorCollection


        lProps = TypeDescriptor.GetProperties(value, attributes)

        ' Sort puts the named properties first, in this order. A renamed property would drop to
        ' the alphabetical tail.
        Return lProps.Sort(New String() _
        { _
            "CircleLongitude", _
            "CircleLatitude", _
            "CircleRadius", _
            "WestLongitude", _
            "EastLongitude" _
        })
    End Function


End Class

#End Region
