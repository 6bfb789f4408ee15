' Lets text typed into a property grid become a CAORSControlParameter by converting through the
' base converter and rewrapping its result.
Imports System.ComponentModel
Imports System.Globalization

Public Class CAORSControlTypeConverter : Inherits CExpandableParameterTypeConverter


    Public Overrides Function ConvertFrom( _
ByVal context As ITypeDescriptorContext, _
ByVal culture As CultureInfo, _
ByVal value As Object) As Object

        Dim result As Object = MyBase.ConvertFrom(context, culture, value)

        ' Only parameter results are rewrapped; anything else returns unchanged.
        If TypeOf result Is CExpandableParameter Then
            result = New CAORSControlParameter(CType(result, CExpandableParameter).Data)
        End If

        Return result

    End Function

End Class
