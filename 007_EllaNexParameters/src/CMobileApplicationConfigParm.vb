' Presents a two-bit application-type field of a configuration value as the enum
' EMobileApplication, so a property grid can show and edit it by name. The constructors hand the
' raw value or parameter lookup to the base class, the MobileApplication property reads and writes
' bits 1 to 0 through bv, and the converter turns the base converter's result back into this typed
' class.
Imports EllaNex.Bits
Imports EllaNex.Utility
Imports EllaNex.Configuration.CParameters.EParm
Imports EllaNex.Configuration
Imports System.ComponentModel

#Region "CMobileApplicationParameter"

<TypeConverter(GetType(CMobileApplicationParameterTypeConverter))> _
Public Class CMobileApplicationParameter

	Inherits EllaNex.Parameters.CExpandableParameter

	''' <summary>
	''' Bits 1 and 0 give raw values 0 to 3; Fixed is 0, Mobile 1 and HighSpeed 2, while 3 has no
	''' named member and comes back as an unnamed enum value.
	''' </summary>
	Private Shared bvMobileApplication As CBits.Section = CBits.CreateSection(1, 0)

	Public Sub New(ByVal Value As ULong)

		MyBase.New(Value)

	End Sub

	Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)

		MyBase.New(Parameters, ConfigElement)

	End Sub

	Public Enum EMobileApplication
		Fixed
		Mobile
		HighSpeed
	End Enum

	Public Function DefaultParameter() As CMobileApplicationParameter

		Return New CMobileApplicationParameter(Me.DefaultValue)

	End Function

	<Description("[01...00] Type of application for which the terminal is optimized"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property MobileApplication() As EMobileApplication

		Get

			Return bv(bvMobileApplication)

		End Get
		Set(ByVal value As EMobileApplication)

			bv(bvMobileApplication) = value

		End Set
	End Property

	Public Function ShouldSerializeMobileApplication() As Boolean
		' Compares against a default instance rebuilt from DefaultValue on every call, so the grid
		' treats the property as changed only when the bits differ.
		Return MobileApplication <> DefaultParameter.MobileApplication

	End Function

End Class

Public Class CMobileApplicationParameterTypeConverter

	Inherits EllaNex.Parameters.CExpandableParameterTypeConverter

	Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

		Dim v As Object = MyBase.ConvertFrom(context, culture, value)

		If TypeOf (v) Is CExpandableParameter Then
			' Wraps the base result's Data so the grid sees MobileApplication instead of the
			' generic expandable members.
			v = New CMobileApplicationParameter(DirectCast(v, CExpandableParameter).Data)
		End If

		Return v

	End Function

End Class

#End Region
