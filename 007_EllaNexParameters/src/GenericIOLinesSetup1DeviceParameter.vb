' Exposes one packed 32-bit configuration word as twenty editable fields, five per I/O line, so a
' property grid can show and change each line's type, latch, release, invert and default settings
' separately. Every property reads and writes its own bit section of the shared value through the
' inherited bv accessor, so setting one property changes the word that all the others read from.
' Each property has a paired ShouldSerialize function that compares it with a freshly built
' default instance, so the designer persists only fields that differ. The companion type converter
' rebuilds this subclass from whatever the base converter produces, so a value typed as text comes
' back with the per-line properties intact.
Imports System.ComponentModel
Imports EllaNex.Bits
Imports EllaNex.Bits.CBits

''' <summary>
''' Ties the converter below to this class, so the component model uses it whenever the grid
''' converts this parameter from another form such as text.
''' </summary>
<TypeConverterAttribute(GetType(EllaNex.Parameters.CIOLinesSetup1TypeConverter))> _
Public Class CIOLinesSetup1DeviceParameter
    Inherits CExpandableParameter

#Region "Initialisation"

	'This region contains code related to creation and initialisation of the class

	'Creates a config element within its parent configparameters
	'From the config name infrastructure
	Public Sub New(ByVal Value As ULong)
		' Value is the whole packed word; no field is checked or split here, the sections below
		' only interpret it when a property is read.
		MyBase.New(Value)
	End Sub

	'From the config name and item enumeration infrastructure
	Public Sub New(Parameters As EllaNex.Configuration.CParameters, ConfigElement As EllaNex.Configuration.CParameters.EParm)
		' Binds the parameter to the entry named by ConfigElement in the given parameter set; the
		' base class decides how the word is obtained.
		MyBase.New(Parameters, ConfigElement)
	End Sub

	'Returns a new config element with the defalt value
	Public Function DefaultParameter() As CIOLinesSetup1DeviceParameter
		' A new instance is built on every call, so each ShouldSerialize check below allocates one
		' default object and compares a single field of it.
		Return New CIOLinesSetup1DeviceParameter(DefaultValue)
	End Function

#End Region

#Region "Defines Section"

	'This region contains code related to definitions and values used by the class

	'define the sections of the bit field
	'These should be private
	Private Shared bvLine4Type As Section = CreateSection(31, 29)
	Private Shared bvLine4Release As Section = CreateSection(28, 28)
	Private Shared bvLine4Latch As Section = CreateSection(27, 26)
	Private Shared bvLine4Invert As Section = CreateSection(25, 25)
	Private Shared bvLine4Default As Section = CreateSection(24, 24)
	Private Shared bvLine3Type As Section = CreateSection(23, 21)
	Private Shared bvLine3Release As Section = CreateSection(20, 20)
	Private Shared bvLine3Latch As Section = CreateSection(19, 18)
	Private Shared bvLine3Invert As Section = CreateSection(17, 17)
	Private Shared bvLine3Default As Section = CreateSection(16, 16)
	Private Shared bvLine2Type As Section = CreateSection(15, 13)
	Private Shared bvLine2Release As Section = CreateSection(12, 12)
	Private Shared bvLine2Latch As Section = CreateSection(11, 10)		'1->Falling, 2->Rising, 3->Any edge.  This is only used if GPIO
	Private Shared bvLine2Invert As Section = CreateSection(9, 9)
	Private Shared bvLine2Default As Section = CreateSection(8, 8)		'0->Low, 1->High.  This is only used if GPIO
	Private Shared bvLine1Type As Section = CreateSection(7, 5)
	Private Shared bvLine1Release As Section = CreateSection(4, 4)		'0->Read, 1->Write
	Private Shared bvLine1Latch As Section = CreateSection(3, 2)		'1->Falling, 2->Rising, 3->Any edge.  This is only used if GPIO
	Private Shared bvLine1Invert As Section = CreateSection(1, 1)		'1->Invert
	Private Shared bvLine1Default As Section = CreateSection(0, 0)		'0->Low, 1->High.  This is only used if GPIO

	'define the types that live in each section
	Public Enum EIOType
		DigitalIn = 0
		AnalogInVoltage = 1
		DigitalOut = 4
		HighImpedance = 6
	End Enum
	Public Enum ELatchType
		''' <summary>
		''' The four values fill the 2-bit latch field exactly, so every stored latch value has a
		''' name.
		''' </summary>
		Disabled = 0
		FallingEdge = 1
		RisingEdge = 2
		AnyEdge = 3
	End Enum
	Public Enum EReleaseType
		''' <summary>
		''' Fits the 1-bit release field; 0 and 1 are the only possible stored values.
		''' </summary>
		OnRead = 0
		OnWrite = 1
	End Enum
	Public Enum EDefaultType
		Low = 0
		High = 1
	End Enum
	Public Enum EIOTypeLine4
		DigitalIn = 0
		AnalogInVoltage = 1
		AnalogInCurrent = 2
		DigitalOut = 4
		HighImpedance = 6
	End Enum

#End Region

#Region "Properties Section"

	'This region contains code related to properties of the class

    <Description("Type of input or output"), RefreshProperties(RefreshProperties.Repaint)>
    Public Property Line1Type As EIOType
        Get
            ' The section value is cast straight to the enum without a range check, so whatever
            ' number the word holds is shown.
            Return CType(bv(bvLine1Type), EIOType)
        End Get
        Set(ByVal Value As EIOType)
            ' Writes only through the Line1Type section of the shared word; the enum's numeric
            ' value is what ends up in bits 7 to 5.
            bv(bvLine1Type) = CInt(Value)
        End Set
    End Property
	''' <summary>
	''' By the component model convention, the designer calls ShouldSerializeLine1Type to decide
	''' whether Line1Type is written out; it returns True only when the field differs from the
	''' default word's field.
	''' </summary>
	Public Function ShouldSerializeLine1Type() As Boolean
		Return Line1Type <> DefaultParameter.Line1Type
	End Function

    '--------------------------------------------------------------

    <RefreshProperties(RefreshProperties.Repaint), Description("Release latch condition (if latched)")>
    Public Property Line1Release As EReleaseType
        Get
            Return CType(bv(bvLine1Release), EReleaseType)
        End Get
        Set(ByVal Value As EReleaseType)
            bv(bvLine1Release) = CInt(Value)
        End Set
    End Property
	Public Function ShouldSerializeLine1Release() As Boolean
		Return Line1Release <> DefaultParameter.Line1Release
	End Function

    '--------------------------------------------------------------

    <Description("Latch condition"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Line1Latch As ELatchType
		Get
			Return CType(bv(bvLine1Latch), ELatchType)
		End Get
		Set(ByVal Value As ELatchType)
			bv(bvLine1Latch) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine1Latch() As Boolean
		Return Line1Latch <> DefaultParameter.Line1Latch
	End Function

    '--------------------------------------------------------------

    <Description("Invert input (if digital)"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Line1Invert As Boolean
		Get
			' Any nonzero section value reads as True, so the getter does not depend on the exact
			' number stored in the bit.
			Return bv(bvLine1Invert) <> 0
		End Get
		Set(ByVal Value As Boolean)
			bv(bvLine1Invert) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine1Invert() As Boolean
		Return Line1Invert <> DefaultParameter.Line1Invert
	End Function

    '--------------------------------------------------------------

    <RefreshProperties(RefreshProperties.Repaint), Description("Default output (if digital out)")> _
	Public Property Line1Default As EDefaultType
		Get
			Return CType(bv(bvLine1Default), EDefaultType)
		End Get
		Set(ByVal Value As EDefaultType)
			bv(bvLine1Default) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine1Default() As Boolean
		Return Line1Default <> DefaultParameter.Line1Default
	End Function

	'--------------------------------------------------------------
	'--------------------------------------------------------------

    <Description("Type of input or output"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Line2Type As EIOType
		Get
			Return CType(bv(bvLine2Type), EIOType)
		End Get
		Set(ByVal Value As EIOType)
			bv(bvLine2Type) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine2Type() As Boolean
		Return Line2Type <> DefaultParameter.Line2Type
	End Function

	'--------------------------------------------------------------

    <Description("Release latch condition (if latched)"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Line2Release As EReleaseType
		Get
			Return CType(bv(bvLine2Release), EReleaseType)
		End Get
		Set(ByVal Value As EReleaseType)
			bv(bvLine2Release) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine2Release() As Boolean
		Return Line2Release <> DefaultParameter.Line2Release
	End Function

	'--------------------------------------------------------------

    <Description("Latch condition"), RefreshProperties(RefreshProperties.Repaint)>
	Public Property Line2Latch As ELatchType
		Get
			Return CType(bv(bvLine2Latch), ELatchType)
		End Get
		Set(ByVal Value As ELatchType)
			bv(bvLine2Latch) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine2Latch() As Boolean
		Return Line2Latch <> DefaultParameter.Line2Latch
	End Function

	'--------------------------------------------------------------

    <Description("Invert input (if digital)"), RefreshProperties(RefreshProperties.Repaint)>
	Public Property Line2Invert As Boolean
		Get
			Return bv(bvLine2Invert) <> 0
		End Get
		Set(ByVal Value As Boolean)
			bv(bvLine2Invert) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine2Invert() As Boolean
		Return Line2Invert <> DefaultParameter.Line2Invert
	End Function

	'--------------------------------------------------------------

    <RefreshProperties(RefreshProperties.Repaint), Description("Default output (if digital out)")>
	Public Property Line2Default As EDefaultType
		Get
			Return CType(bv(bvLine2Default), EDefaultType)
		End Get
		Set(ByVal Value As EDefaultType)
			bv(bvLine2Default) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine2Default() As Boolean
		Return Line2Default <> DefaultParameter.Line2Default
	End Function

	'--------------------------------------------------------------
	'--------------------------------------------------------------

    <Description("Type of input or output"), RefreshProperties(RefreshProperties.Repaint)>
	Public Property Line3Type As EIOType
		Get
			Return CType(bv(bvLine3Type), EIOType)
		End Get
		Set(ByVal Value As EIOType)
			bv(bvLine3Type) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine3Type() As Boolean
		Return Line3Type <> DefaultParameter.Line3Type
	End Function

	'--------------------------------------------------------------

    <Description("Release latch condition (if latched)"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Line3Release As EReleaseType
		Get
			Return CType(bv(bvLine3Release), EReleaseType)
		End Get
		Set(ByVal Value As EReleaseType)
			bv(bvLine3Release) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine3Release() As Boolean
		Return Line3Release <> DefaultParameter.Line3Release
	End Function

	'--------------------------------------------------------------

    <RefreshProperties(RefreshProperties.Repaint), Description("Latch condition")> _
	Public Property Line3Latch As ELatchType
		Get
			Return CType(bv(bvLine3Latch), ELatchType)
		End Get
		Set(ByVal Value As ELatchType)
			bv(bvLine3Latch) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine3Latch() As Boolean
		Return Line3Latch <> DefaultParameter.Line3Latch
	End Function

	'--------------------------------------------------------------

    <Description("Invert input (if digital)"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Line3Invert As Boolean
		Get
			Return bv(bvLine3Invert) <> 0
		End Get
		Set(ByVal Value As Boolean)
			bv(bvLine3Invert) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine3Invert() As Boolean
		Return Line3Invert <> DefaultParameter.Line3Invert
	End Function

	'--------------------------------------------------------------

    <Description("Default output (if digital out)"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Line3Default As EDefaultType
		Get
			Return CType(bv(bvLine3Default), EDefaultType)
		End Get
		Set(ByVal Value As EDefaultType)
			bv(bvLine3Default) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine3Default() As Boolean
		Return Line3Default <> DefaultParameter.Line3Default
	End Function

	'--------------------------------------------------------------
	'--------------------------------------------------------------

    <RefreshProperties(RefreshProperties.Repaint), Description("Type of input or output")> _
	Public Property Line4Type As EIOTypeLine4
		Get
			' Casting to EIOTypeLine4 lets this line show and accept AnalogInCurrent, which the
			' other three lines have no name for.
			Return CType(bv(bvLine4Type), EIOTypeLine4)
		End Get
		Set(ByVal Value As EIOTypeLine4)
			bv(bvLine4Type) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine4Type() As Boolean
		' Compares as EIOTypeLine4, the same type the property exposes, so the default check and
		' the property agree on the set of values.
		Return Line4Type <> DefaultParameter.Line4Type
	End Function

	'--------------------------------------------------------------

    <RefreshProperties(RefreshProperties.Repaint), Description("Release latch condition (if latched)")> _
	Public Property Line4Release() As EReleaseType
		Get
			Return CType(bv(bvLine4Release), EReleaseType)
		End Get
		Set(ByVal Value As EReleaseType)
			bv(bvLine4Release) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine4Release() As Boolean
		Return Line4Release <> DefaultParameter.Line4Release
	End Function

	'--------------------------------------------------------------

    <RefreshProperties(RefreshProperties.Repaint), Description("Latch condition")> _
	Public Property Line4Latch As ELatchType
		Get
			Return CType(bv(bvLine4Latch), ELatchType)
		End Get
		Set(ByVal Value As ELatchType)
			bv(bvLine4Latch) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine4Latch() As Boolean
		Return Line4Latch <> DefaultParameter.Line4Latch
	End Function

	'--------------------------------------------------------------

    <RefreshProperties(RefreshProperties.Repaint), Description("Invert input (if digital)")> _
	Public Property Line4Invert As Boolean
		Get
			Return bv(bvLine4Invert) <> 0
		End Get
		Set(ByVal Value As Boolean)
			bv(bvLine4Invert) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine4Invert() As Boolean
		Return Line4Invert <> DefaultParameter.Line4Invert
	End Function

	'--------------------------------------------------------------

    <Description("Default output (if digital out)"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property Line4Default As EDefaultType
		Get
			Return CType(bv(bvLine4Default), EDefaultType)
		End Get
		Set(ByVal Value As EDefaultType)
			bv(bvLine4Default) = CInt(Value)
		End Set
	End Property
	Public Function ShouldSerializeLine4Default() As Boolean
		Return Line4Default <> DefaultParameter.Line4Default
	End Function

#End Region

End Class

''' <summary>
''' Pairs with the attribute on the class above, turning the base converter's generic result into
''' this specific parameter type.
''' </summary>
Public Class CIOLinesSetup1TypeConverter
    Inherits CExpandableParameterTypeConverter

	Public Overrides Overloads Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
		' The base converter does the actual parsing of value; this override only replaces the
		' type of its result.
		Dim obj As Object = MyBase.ConvertFrom(context, culture, value)
		' Any result that is not an expandable parameter, including Nothing, is passed back
		' unchanged rather than wrapped.
		If Not (TypeOf obj Is CExpandableParameter) Then
			Return obj
		End If
		' Copies the parsed raw Data into a new instance of this subclass, so the property grid
		' sees the per-line properties instead of the generic base type.
		Return New CIOLinesSetup1DeviceParameter(CType(obj, CExpandableParameter).Data)
	End Function

End Class
