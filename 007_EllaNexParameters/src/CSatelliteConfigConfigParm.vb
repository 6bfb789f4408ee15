' Decodes a satellite configuration value into eight named fields (traffic mode, priority, limit
' type, interleave, auto-switch, frame size, beam and service ID) for editing in a property grid.
' Each property reads and writes its own bit section through the base bv accessor, and enum
' properties take the raw field value as the enum's numeric value. ShouldSerialize methods compare
' each field with a default instance built from DefaultValue. The converter rebuilds this typed
' class from the base converter's result and lists the fields in bit order, from the highest down.
Imports EllaNex.Bits
Imports EllaNex.Utility
Imports EllaNex.Configuration.CParameters.EParm
Imports EllaNex.Configuration
Imports System.ComponentModel

#Region "CSatelliteConfigParameter"

<TypeConverter(GetType(CSatelliteConfigTypeConverter))> _
Public Class CSatelliteConfigParameter

	Inherits EllaNex.Parameters.CExpandableParameter

	''' <summary>
	''' No property here reads or writes bits 14, 26, 27 or anything above 28.
	''' </summary>
	Private Shared bvTrafficMode As CBits.Section = CBits.CreateSection(28, 28)
	Private Shared bvPriority As CBits.Section = CBits.CreateSection(25, 24)
	Private Shared bvLimitType As CBits.Section = CBits.CreateSection(23, 21)
	Private Shared bvInterleave As CBits.Section = CBits.CreateSection(20, 16)
	Private Shared bvAutoSwitchEnable As CBits.Section = CBits.CreateSection(15, 15)
	Private Shared bvFrameSize As CBits.Section = CBits.CreateSection(13, 13)
	Private Shared bvBeam As CBits.Section = CBits.CreateSection(12, 8)
	Private Shared bvServiceID As CBits.Section = CBits.CreateSection(7, 0)

	Public Sub New(ByVal Value As ULong)

		MyBase.New(Value)

	End Sub

	Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)

		MyBase.New(Parameters, ConfigElement)

	End Sub

	''' <summary>
	''' Enum members take values from 0 upward in declaration order, matching the raw field values:
	''' DPlus is 0, IsatM2M 1.
	''' </summary>
	Public Enum ETrafficMode
		DPlus
		IsatM2M
	End Enum

	Public Enum EPriority
		Low
		Medium
		High
		Highest
	End Enum

	''' <summary>
	''' The LimitType section is three bits wide (0 to 7), but only 0 and 1 are named.
	''' </summary>
	Public Enum ELimitType
		EastWest
		Circle
	End Enum

	Public Enum EFrameSize
		TwoMinutes
		FourMinutes
	End Enum

	''' <summary>
	''' The Beam section is five bits wide (0 to 31); these eight names cover 0 to 7.
	''' </summary>
	Public Enum EBeam
		[Global]
		SouthCentral
		SouthWest1
		SouthWest2
		NorthWest
		NorthCentral
		NorthEast
		SouthEast
	End Enum

	''' <summary>
	''' For raw &amp;H12258305 the properties read IsatM2M, High, Circle, Interleave 5,
	''' AutoSwitchEnable true, TwoMinutes, SouthWest2 and ServiceID 5.
	''' </summary>
	Public Function DefaultParameter() As CSatelliteConfigParameter

		Return New CSatelliteConfigParameter(Me.DefaultValue)

	End Function

	<Description("[28...28] The type of traffic channel to use"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property TrafficMode() As ETrafficMode
		Get
			Return bv(bvTrafficMode)
		End Get
		Set(ByVal Value As ETrafficMode)
			bv(bvTrafficMode) = Value
		End Set
	End Property

	Public Function ShouldSerializeTrafficMode() As Boolean
		Return TrafficMode <> DefaultParameter.TrafficMode
	End Function

	<Description("[25...24] The satellite with the highest priority is selected when more than one is available"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Priority() As EPriority
		Get
			Return bv(bvPriority)
		End Get
		Set(ByVal Value As EPriority)
			bv(bvPriority) = Value
		End Set
	End Property

	Public Function ShouldSerializePriority() As Boolean
		Return Priority <> DefaultParameter.Priority
	End Function

	<Description("[23...21] Method of choosing satellite to use"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property LimitType() As ELimitType
		Get
			Return bv(bvLimitType)
		End Get
		Set(ByVal Value As ELimitType)
			bv(bvLimitType) = Value
		End Set
	End Property

	Public Function ShouldSerializeLimitType() As Boolean
		Return LimitType <> DefaultParameter.LimitType
	End Function

	<Description("[20...16] Interleave factor, use 0 for no interleave"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Interleave() As Integer
		Get
			' Five bits, so only 0 to 31 can be stored.
			Return bv(bvInterleave)
		End Get
		Set(ByVal Value As Integer)
			bv(bvInterleave) = Value
		End Set
	End Property

	Public Function ShouldSerializeInterleave() As Boolean
		Return Interleave <> DefaultParameter.Interleave
	End Function

	<Description("[15...15] Allow this satellite to be switched to automatically if satellite switching enabled (parameter 009)"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property AutoSwitchEnable() As Boolean
		Get
			' A nonzero bit 15 reads as true.
			Return bv(bvAutoSwitchEnable) <> 0
		End Get
		Set(ByVal Value As Boolean)
			bv(bvAutoSwitchEnable) = Value
		End Set
	End Property

	Public Function ShouldSerializeAutoSwitchEnable() As Boolean
		Return AutoSwitchEnable <> DefaultParameter.AutoSwitchEnable
	End Function

	<Description("[13...13] Length of traffic channel frames"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property FrameSize() As EFrameSize
		Get
			Return bv(bvFrameSize)
		End Get
		Set(ByVal Value As EFrameSize)
			bv(bvFrameSize) = Value
		End Set
	End Property

	Public Function ShouldSerializeFrameSize() As Boolean
		Return FrameSize <> DefaultParameter.FrameSize
	End Function

	<Description("[12...08] Beam of satellite to use"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Beam() As EBeam
		Get
			Return bv(bvBeam)
		End Get
		Set(ByVal Value As EBeam)
			bv(bvBeam) = Value
		End Set
	End Property

	Public Function ShouldSerializeBeam() As Boolean
		Return Beam <> DefaultParameter.Beam
	End Function

	<Description("[07...00] Determines which D+ network service provider to use"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property ServiceID() As Byte
		Get
			' An eight-bit section yields 0 to 255, a range that CByte accepts.
			Return CByte(bv(bvServiceID))
		End Get
		Set(ByVal Value As Byte)
			bv(bvServiceID) = Value
		End Set
	End Property

	Public Function ShouldSerializeServiceID() As Boolean
		' Each ShouldSerialize call rebuilds the default, so a value that differs from
		' DefaultValue in this field alone is still marked as changed.
		Return ServiceID <> DefaultParameter.ServiceID
	End Function

End Class

Public Class CSatelliteConfigTypeConverter

	Inherits EllaNex.Parameters.CExpandableParameterTypeConverter

	Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

		Dim v As Object = MyBase.ConvertFrom(context, culture, value)

		If TypeOf (v) Is CExpandableParameter Then
			' Wraps the base result's Data so the grid sees the typed satellite fields and not the
			' generic expandable members.
			v = New CSatelliteConfigParameter(DirectCast(v, CExpandableParameter).Data)
		End If

		Return v

	End Function

	''' <summary>
	''' Returning True lets the property grid expand the parameter into its child fields.
	''' </summary>
	Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

		Return True

	End Function

	Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection

		' Lists the properties from bit 28 down to bit 0, following the bit layout instead of
		' alphabetical order; any names not in the list follow alphabetically.
		Return System.ComponentModel.TypeDescriptor.GetProperties(value, attributes).Sort( _
			New String() {"TrafficMode", "Priority", "LimitType", "Interleave", "AutoSwitchEnable", "FrameSize", "Beam", "ServiceID"})

	End Function

End Class

#End Region
