Imports System.ComponentModel
Imports System.Globalization

Public Class CSatelliteParameterTypeConverter : Inherits CExpandableParameterTypeConverter

    Public Overrides Function ConvertFrom( _
ByVal context As ITypeDescriptorContext, _
ByVal culture As CultureInfo, _
ByVal value As Object) As Object

        ' Rebuild a generic result as CSatelliteParameter over the same Data so Satellite and
        ' AutoSwitch appear. Other results are returned unchanged.
        Dim cList As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf cList Is CExpandableParameter Then
            cList = New CSatelliteParameter(CType(cList, CExpandableParameter).Data)
        End If

        Return cList

    End Function

End Class
