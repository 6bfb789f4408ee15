' Converts grid input by letting the base converter parse it, then rewrapping any parameter result
' as a CISNParameter with the same Data.
Imports System.ComponentModel
Imports System.Globalization

Public Class CISNTypeConverter : Inherits CExpandableParameterTypeConverter

    Public Overrides Function ConvertFrom( _
ByVal context As ITypeDescriptorContext, _
ByVal culture As CultureInfo, _
ByVal value As Object) As Object

        Dim result As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf result Is CExpandableParameter Then
            result = New CISNParameter(CType(result, CExpandableParameter).Data)
        End If

        Return result

    End Function

End Class
