Imports System.ComponentModel
Imports System.Globalization

Public Class CISNTypeConverter : Inherits CExpandableParameterTypeConverter

    Public Overrides Function ConvertFrom( _
ByVal context As ITypeDescriptorContext, _
ByVal culture As CultureInfo, _
ByVal value As Object) As Object

        ' Rewrap the base's generic parameter around the same Data so the grid gets the typed
        ' class. Other results pass through.
        Dim cList As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf cList Is CExpandableParameter Then
            cList = New CISNParameter(CType(cList, CExpandableParameter).Data)
        End If

        Return cList

    End Function

End Class
