' Converts values for the CAORS control 2 parameter: the base expandable converter does the
' parsing, and the result is then rewrapped around its Data so the typed properties are available.
Imports EllaNex.Bits
Imports EllaNex.Utility
Imports EllaNex.Configuration.CParameters.EParm
Imports EllaNex.Configuration
Imports System.ComponentModel

#Region "CAORS Parameter Control 2"

Public Class CAORSControl2TypeConverter

	Inherits EllaNex.Parameters.CExpandableParameterTypeConverter

	Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

		Dim v As Object = MyBase.ConvertFrom(context, culture, value)

		' Results that are not expandable parameters are returned unchanged.
		If TypeOf (v) Is CExpandableParameter Then
			v = New CAORSControl2Parameter(DirectCast(v, CExpandableParameter).Data)
		End If

		Return v

	End Function

End Class

#End Region
