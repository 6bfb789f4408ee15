' Turns grid input into a CAORSReportingParameter and orders its properties from the highest bit
' field down rather than by declaration order.
Imports System.ComponentModel
Imports System.Globalization

Public Class CAORSReportingTypeConverter : Inherits CExpandableParameterTypeConverter


    Public Overrides Function ConvertFrom( _
ByVal context As ITypeDescriptorContext, _
ByVal culture As CultureInfo, _
ByVal value As Object) As Object

        Dim result As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf result Is CExpandableParameter Then
            ' Rewraps the base result as the reporting type so its own properties appear.
            result = New CAORSReportingParameter(CType(result, CExpandableParameter).Data)
        End If

        Return result

    End Function

    Public Overrides Function GetPropertiesSupported( _
ByVal context As ITypeDescriptorContext) As Boolean

        ' Returning True enables the expandable view.
        Return True

    End Function

    Public Overrides Function GetProperties( _
ByVal context As ITypeDescriptorContext, _
ByVal value As Object, _
ByVal attributes() As System.Attribute) As PropertyDescriptorCollection

        Dim rPDC As PropertyDescriptorCollection

        ' Override to control the order of the properties
        rPDC = TypeDescriptor.GetProperties(value, attributes)

        ' Names not in this list would follow alphabetically after these five, so the list must
        ' track any property rename.
        Dim strorder() As String = { _
            "PollEnable", _
            "Poll", "PollAck", "ActionEnable", _
            "Action" _
            }

        Return rPDC.Sort(strorder)


    End Function


End Class
