Imports System.ComponentModel
Imports EllaNex.Bits
Imports EllaNex.Bits.CBits

''' <summary>
''' Four message-handling flags, one bit each, in bits 0 to 3 of the parameter value. The
''' TypeConverter attribute makes the grid rebuild converted values as this class instead of the
''' base.
''' </summary>
<TypeConverterAttribute(GetType(EllaNex.Parameters.CMessageHandlingTypeConverter))> _
Public Class CMessageHandlingParameter
    Inherits CExpandableParameter

#Region "Initialisation"

	'This region contains code related to creation and initialisation of the class

	'Creates a config element within its parent configparameters
	'From the config name infrastructure
	Public Sub New(ByVal Value As ULong)
		MyBase.New(Value)
	End Sub

	'From the config name and item enumeration infrastructure
	Public Sub New(Parameters As EllaNex.Configuration.CParameters, ConfigElement As EllaNex.Configuration.CParameters.EParm)
		MyBase.New(Parameters, ConfigElement)
	End Sub

	'Creates and returns a new config element with the defalt value
	Public Function DefaultParameter() As CMessageHandlingParameter
		' Builds a fresh parameter on every call, and each ShouldSerialize method compares against
		' it.
		Return New CMessageHandlingParameter(DefaultValue)
	End Function

#End Region

#Region "Defines Section"

	'This region contains code related to definitions and values used by the class

	'define the sections of the bit field
	'These should be private
	Private Shared bvStore As Section = CreateSection(0, 0)
	''' <summary>
	''' Each section is a single bit, given as the high bit number followed by the low one.
	''' </summary>
	Private Shared bvRemoveDone As Section = CreateSection(1, 1)
	Private Shared bvRemoveAged As Section = CreateSection(2, 2)
	Private Shared bvRemoveFailed As Section = CreateSection(3, 3)

#End Region

#Region "Properties Section"

	'This region contains code related to properties of the class

    '--------------------------------------------------------------

    <Description("Store messages in message database"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Store As Boolean
		Get
			' Any nonzero value in the bit reads as True.
			Return bv(bvStore) <> 0
		End Get
		Set(ByVal Value As Boolean)
			bv(bvStore) = CInt(Value)
		End Set
	End Property
	''' <summary>
	''' The grid and designer find this method by name. It must stay "ShouldSerialize" followed by
	''' the exact property name, or it is not used.
	''' </summary>
	Public Function ShouldSerializeStore() As Boolean
		Return Store <> DefaultParameter.Store
	End Function

    '--------------------------------------------------------------

    <RefreshProperties(RefreshProperties.Repaint), Description("Automatically remove message when it enters done state")> _
    Public Property RemoveDone As Boolean
		Get
			Return bv(bvRemoveDone) <> 0
		End Get
		Set(ByVal Value As Boolean)
			bv(bvRemoveDone) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeRemoveDone() As Boolean
        Return RemoveDone <> DefaultParameter.RemoveDone
	End Function

    '--------------------------------------------------------------

    <Description("Automatically remove message when it enters aged state"), RefreshProperties(RefreshProperties.Repaint)> _
    Public Property RemoveAged As Boolean
		Get
			Return bv(bvRemoveAged) <> 0
		End Get
		Set(ByVal Value As Boolean)
			bv(bvRemoveAged) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeRemoveAged() As Boolean
        Return RemoveAged <> DefaultParameter.RemoveAged
	End Function

    '--------------------------------------------------------------

    <RefreshProperties(RefreshProperties.Repaint), Description("Automatically remove message when it enters failed state")> _
    Public Property RemovedFailed As Boolean
		Get
			Return bv(bvRemoveFailed) <> 0
		End Get
		Set(ByVal Value As Boolean)
			bv(bvRemoveFailed) = CInt(Value)
		End Set
	End Property
	''' <summary>
	''' Named after the property RemovedFailed, not after its section.
	''' </summary>
	Public Function ShouldSerializeRemovedFailed() As Boolean
        Return RemovedFailed <> DefaultParameter.RemovedFailed
	End Function

#End Region

End Class

Public Class CMessageHandlingTypeConverter
    Inherits CExpandableParameterTypeConverter

	Public Overrides Overloads Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
		Dim obj As Object = MyBase.ConvertFrom(context, culture, value)
		' Results that are not parameters are passed back unchanged.
		If Not (TypeOf obj Is CExpandableParameter) Then
			Return obj
		End If
		' Rewraps the base result's Data so that this class's flag accessors apply to it.
		Return New CMessageHandlingParameter(CType(obj, CExpandableParameter).Data)
	End Function

End Class
