' Converts grid input through the base converter and rewraps any parameter result as a
' CSatelliteParameter over the same Data; other results are returned unchanged.
Imports System.ComponentModel
Imports System.Globalization

Public Class CSatelliteParameterTypeConverter : Inherits CExpandableParameterTypeConverter

    Public Overrides Function ConvertFrom( _
ByVal context As ITypeDescriptorContext, _
ByVal culture As CultureInfo, _
ByVal value As Object) As Object

        Dim result As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf result Is CExpandableParameter Then
            result = New CSatelliteParameter(CType(result, CExpandableParameter).Data)
        End If

        Return result

    End Function

End Class
