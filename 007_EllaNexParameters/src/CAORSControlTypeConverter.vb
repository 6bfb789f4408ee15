Imports System.ComponentModel
Imports System.Globalization

Public Class CAORSControlTypeConverter : Inherits CExpandableParameterTypeConverter


    Public Overrides Function ConvertFrom( _
ByVal context As ITypeDescriptorContext, _
ByVal culture As CultureInfo, _
ByVal value As Object) As Object

        ' Rewrap a generic result as CAORSControlParameter over the same Data. Other results
        ' come back unchanged.
        Dim cList As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf cList Is CExpandableParameter Then
            cList = New CAORSControlParameter(CType(cList, CExpandableParameter).Data)
        End If

        Return cList

    End Function

End Class
