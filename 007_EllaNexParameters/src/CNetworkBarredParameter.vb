' Exposes bit 0 of a configuration value as a read-only flag for display in a property grid. The
' flag is decoded through the base bv accessor, and ShouldSerializeNetworkBarred compares it with
' a default instance.
Imports System.ComponentModel
Imports EllaNex.Bits
Imports EllaNex.Configuration

<TypeConverter(GetType(CExpandableParameterTypeConverter))> _
Public Class CNetworkBarredParameter

	Inherits CExpandableParameter

	'[00...00] 1 = Network barred from user console
	Private Shared bvNetworkBarred As CBits.Section = CBits.CreateSection(0, 0)

	Public Sub New(ByVal Value As ULong)

		MyBase.New(Value)

	End Sub

	Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)

		MyBase.New(Parameters, ConfigElement)

	End Sub

	Public Function DefaultParameter() As CNetworkBarredParameter

		Return New CNetworkBarredParameter(Me.DefaultValue)

	End Function

	<Description("[00...00] Terminal transmit disabled by network administrator"), RefreshProperties(RefreshProperties.Repaint)> _
	Public ReadOnly Property NetworkBarred() As Boolean

		Get

			' A nonzero bit 0 reads as barred; this class offers no setter, so the flag changes
			' only through the underlying value.
			Return bv(bvNetworkBarred) <> 0

		End Get
	End Property

	Public Function ShouldSerializeNetworkBarred() As Boolean

		Return NetworkBarred <> DefaultParameter.NetworkBarred

	End Function

End Class
