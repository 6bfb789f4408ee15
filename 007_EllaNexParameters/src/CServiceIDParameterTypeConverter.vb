' Property-grid converter for CServiceIDParameter. Values parsed by the base class are rewrapped
' as that class, and the expanded list shows Enable before SID.
#Region "Imports"

Imports System.ComponentModel
Imports EllaNex.Bits
Imports EllaNex.Configuration

#End Region

#Region "Type Converter"

Public Class CServiceIDParameterTypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        Dim lValue As Object

        lValue = MyBase.ConvertFrom(context, culture, value)

        If TypeOf lValue Is CExpandableParameter Then

            ' Only CExpandableParameter results are rewrapped, around their Data; other results
            ' are returned unchanged.
            lValue = New CServiceIDParameter(CType(lValue, CExpandableParameter).Data)

        End If

        Return lValue

    End Function

    ''' <summary>
    ''' Returning True lets the grid expand the value using GetProperties below.
    ''' </summary>
    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection

        Dim lProps As ComponentModel.PropertyDescriptorCollection

        lProps = TypeDescriptor.GetProperties(value, attributes)

        ' These names must match the property names. Sort lists matched properties first in this
        ' order.
        Return lProps.Sort(New String() _
        { _
            "Enable", _
            "SID" _
        })
    End Function

End Class

#End Region
