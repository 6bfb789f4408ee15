' Splits a bulletin board configuration value into two integer fields, a six-bit unique word and a
' sixteen-bit channel number, for editing in a property grid. Each property reads and writes its
' section through the base bv accessor, and its ShouldSerialize partner compares it with a default
' instance built from DefaultValue.
Imports EllaNex.Bits
Imports EllaNex.Utility
Imports EllaNex.Configuration.CParameters.EParm
Imports EllaNex.Configuration
Imports System.ComponentModel

#Region "CSatelliteBBParameter"

<TypeConverter(GetType(CSatelliteBBTypeConverter))> _
Public Class CSatelliteBBParameter

	Inherits EllaNex.Parameters.CExpandableParameter

	''' <summary>
	''' Bits 21 to 16 hold 0 to 63 and bits 15 to 0 hold 0 to 65535; for raw &amp;H2A1234,
	''' UniqueWord is &amp;H2A (42) and BulletinBoardChannel is &amp;H1234 (4660).
	''' </summary>
	Private Shared bvUniqueWord As CBits.Section = CBits.CreateSection(21, 16)
	Private Shared bvBulletinBoardChannel As CBits.Section = CBits.CreateSection(15, 0)

	Public Sub New(ByVal Value As ULong)

		MyBase.New(Value)

	End Sub

	Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)

		MyBase.New(Parameters, ConfigElement)

	End Sub

	Public Function DefaultParameter() As CSatelliteBBParameter

		Return New CSatelliteBBParameter(Me.DefaultValue)

	End Function

	<Description("[21...16] A data sequence used to identify the start of a bulletin board frame"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property UniqueWord() As Integer
		Get
			Return bv(bvUniqueWord)
		End Get
		Set(ByVal Value As Integer)
			bv(bvUniqueWord) = Value
		End Set
	End Property

	Public Function ShouldSerializeUniqueWord() As Boolean
		' A fresh default instance is built per call, so each comparison uses the current
		' DefaultValue.
		Return UniqueWord <> DefaultParameter.UniqueWord
	End Function

	<Description("[15...00] The channel number to use when reading the bulletin board"), RefreshProperties(RefreshProperties.Repaint)> _
	Public Property BulletinBoardChannel() As Integer
		Get
			Return bv(bvBulletinBoardChannel)
		End Get
		Set(ByVal Value As Integer)
			bv(bvBulletinBoardChannel) = Value
		End Set
	End Property

	Public Function ShouldSerializeBulletinBoardChannel() As Boolean
		Return BulletinBoardChannel <> DefaultParameter.BulletinBoardChannel
	End Function

End Class

#End Region
