' Maps three one-bit flags of a network configuration value onto Boolean properties for editing in
' a property grid. Transmit and receive are stored as disable bits and shown inverted as enables,
' while Flex messaging is stored and shown directly. Each ShouldSerialize method compares its
' property with a default instance built from DefaultValue, and the converter both rebuilds the
' typed parameter and supplies its child properties in a fixed order.
Imports EllaNex.Bits
Imports EllaNex.Utility
Imports EllaNex.Configuration.CParameters.EParm
Imports EllaNex.Configuration
Imports System.ComponentModel

#Region "CNetworkDisabledParameter"

<TypeConverter(GetType(CNetworkDisabledParameterTypeConverter))> _
Public Class CNetworkDisabledParameter

	Inherits EllaNex.Parameters.CExpandableParameter

	''' <summary>
	''' Bits 0 and 1 hold disable flags, so they read inverted through the Enable properties; bit 2
	''' is a plain enable flag.
	''' </summary>
	Private Shared bvTxDisabled As CBits.Section = CBits.CreateSection(0, 0)
	Private Shared bvRxDisabled As CBits.Section = CBits.CreateSection(1, 1)
	Private Shared bvFlexMessaging As CBits.Section = CBits.CreateSection(2, 2)

	Public Sub New(ByVal Value As ULong)

		MyBase.New(Value)

	End Sub

	Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)

		MyBase.New(Parameters, ConfigElement)

	End Sub

	Public Function DefaultParameter() As CNetworkDisabledParameter

		Return New CNetworkDisabledParameter(Me.DefaultValue)

	End Function

	<Description("[00...00] Enable message transmission"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property TransmitEnable() As Boolean

		Get

			' A zero bit means enabled: raw value 0b010 gives TransmitEnable true and
			' ReceiveEnable false.
			Return bv(bvTxDisabled) = 0

		End Get
		Set(ByVal Value As Boolean)

			' Not inverts the flag so that setting the property to true clears the disable bit.
			bv(bvTxDisabled) = Not Value

		End Set
	End Property

	Public Function ShouldSerializeTransmitEnable() As Boolean
		' A default instance is rebuilt on each call; a property that equals its default is not
		' marked as changed.
		Return TransmitEnable <> DefaultParameter.TransmitEnable

	End Function

	<Description("[01...01] Enable message reception"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property ReceiveEnable() As Boolean

		Get

			Return bv(bvRxDisabled) = 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvRxDisabled) = Not Value

		End Set
	End Property

	Public Function ShouldSerializeReceiveEnable() As Boolean
		Return ReceiveEnable <> DefaultParameter.ReceiveEnable

	End Function

	<Description("[02...02] Enable Flex messaging"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property FlexMessaging() As Boolean

		Get

			Return bv(bvFlexMessaging) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvFlexMessaging) = Value

		End Set
	End Property

	Public Function ShouldSerializeFlexMessaging() As Boolean
		Return FlexMessaging <> DefaultParameter.FlexMessaging

	End Function

End Class

Public Class CNetworkDisabledParameterTypeConverter

	Inherits EllaNex.Parameters.CExpandableParameterTypeConverter

	Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

		Dim v As Object = MyBase.ConvertFrom(context, culture, value)

		If TypeOf (v) Is CExpandableParameter Then
			v = New CNetworkDisabledParameter(DirectCast(v, CExpandableParameter).Data)
		End If

		Return v

	End Function

	''' <summary>
	''' Returning True tells the component model that this converter supplies child properties for
	''' expansion.
	''' </summary>
	Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

		Return True

	End Function

	Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection

		' TypeDescriptor's Sort places the named properties first in this order, highest bit
		' first, with any others after them alphabetically.
		Return System.ComponentModel.TypeDescriptor.GetProperties(value, attributes).Sort( _
			New String() {"FlexMessaging", "ReceiveEnable", "TransmitEnable"})

	End Function

End Class

#End Region
