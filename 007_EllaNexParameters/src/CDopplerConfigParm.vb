' Exposes a three-bit speed class held in a configuration value as the enum EDoppler for property
' editing, with a converter that rebuilds the typed parameter from whatever the base expandable
' converter produces. Speed reads and writes bits 2 to 0 through the base bv accessor, and
' ShouldSerializeSpeed compares it against a freshly built default instance.
Imports EllaNex.Bits
Imports EllaNex.Utility
Imports EllaNex.Configuration.CParameters.EParm
Imports EllaNex.Configuration
Imports System.ComponentModel

#Region "CDopplerParameter"

<TypeConverter(GetType(CDopplerParameterTypeConverter))> _
Public Class CDopplerParameter

	Inherits EllaNex.Parameters.CExpandableParameter

	''' <summary>
	''' Bits 2 down to 0 give raw values 0 to 7; EDoppler names only 0 (Reserved) through 4
	''' (Automatic).
	''' </summary>
	Private Shared bvDoppler As CBits.Section = CBits.CreateSection(2, 0)

	Public Sub New(ByVal Value As ULong)

		MyBase.New(Value)

	End Sub

	Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)

		MyBase.New(Parameters, ConfigElement)

	End Sub

	Public Enum EDoppler
		Reserved
		Pedestrian
		Vehicular
		Aeronautical
		Automatic
	End Enum

	Public Function DefaultParameter() As CDopplerParameter

		Return New CDopplerParameter(Me.DefaultValue)

	End Function

	<Description("Typical speed under normal operation"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Speed() As EDoppler

		Get

			Return bv(bvDoppler)

		End Get
		Set(ByVal value As EDoppler)

			bv(bvDoppler) = value

		End Set
	End Property

	Public Function ShouldSerializeSpeed() As Boolean
		' Builds a new default instance on every call; the component model calls
		' ShouldSerializeSpeed to decide whether Speed differs from its default.
		Return Speed <> DefaultParameter.Speed

	End Function

End Class

Public Class CDopplerParameterTypeConverter

	Inherits EllaNex.Parameters.CExpandableParameterTypeConverter

	Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

		Dim v As Object = MyBase.ConvertFrom(context, culture, value)

		If TypeOf (v) Is CExpandableParameter Then
			v = New CDopplerParameter(DirectCast(v, CExpandableParameter).Data)
		End If

		Return v

	End Function

End Class

#End Region
