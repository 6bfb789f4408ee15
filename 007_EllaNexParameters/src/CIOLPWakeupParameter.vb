' Packs two wake-from-low-power triggers into one value, each an 8-bit I/O port number paired with
' a 2-bit condition. Port 1 sits in bits 7 to 0 with its condition in bits 15 to 14. Port 2 sits
' in bits 23 to 16 with its condition in bits 31 to 30. Bits 8 to 13 and 24 to 29 are not mapped
' here. All properties go through the base class's bv indexer, and each ShouldSerialize method
' compares with a fresh default instance.
Imports System.ComponentModel
Imports EllaNex.Configuration
Imports EllaNex.Bits

Public Class CIOLPWakeupParameter
    Inherits CExpandableParameter

    Private Shared bvCondition2 As CBits.Section = CBits.CreateSection(31, 30)
    Private Shared bvIOPort2 As CBits.Section = CBits.CreateSection(23, 16)
    Private Shared bvCondition1 As CBits.Section = CBits.CreateSection(15, 14)
    Private Shared bvIOPort1 As CBits.Section = CBits.CreateSection(7, 0)

    ''' <summary>
    ''' The condition sections are two bits wide and hold 0 to 3. Every one of those values has a
    ''' member here, so any stored pattern reads back as a named condition.
    ''' </summary>
    Public Enum EConditionType
        Disabled = 0
        OnLow = 1
        OnHigh = 2
        OnChange = 3
    End Enum

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
    ''' <summary>
    ''' Decodes DefaultValue into a new instance on each call, for the ShouldSerialize comparisons
    ''' below.
    ''' </summary>
    Public Function DefaultParameter() As CIOLPWakeupParameter
        Return New CIOLPWakeupParameter(DefaultValue)
    End Function

    <Description("I/O port state which triggers wake up from low power")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Condition1() As EConditionType
        Get
            Return bv(bvCondition1)
        End Get
        Set(ByVal value As EConditionType)
            bv(bvCondition1) = value
        End Set
    End Property
    Public Function ShouldSerializeCondition1() As Boolean
        Return Condition1 <> DefaultParameter.Condition1
    End Function

    ''' <summary>
    ''' The port section spans 7 − 0 + 1 = 8 bits and holds 0 to 255. The property is edited through
    ''' CHexByteTypeConverter.
    ''' </summary>
    <Description("Hexadecimal I/O port number to monitor while in low power")> _
   <TypeConverter(GetType(CHexByteTypeConverter))> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property IOPort1() As Integer
        Get
            Return bv(bvIOPort1)
        End Get
        Set(ByVal value As Integer)
            bv(bvIOPort1) = value
        End Set
    End Property
    Public Function ShouldSerializeIOPort1() As Boolean
        Return IOPort1 <> DefaultParameter.IOPort1
    End Function

    ''' <summary>
    ''' Same layout as Condition1, but 16 bits higher: bits 31 to 30 instead of 15 to 14.
    ''' </summary>
    <Description("I/O port state which triggers wake up from low power")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Condition2() As EConditionType
        Get
            Return bv(bvCondition2)
        End Get
        Set(ByVal value As EConditionType)
            bv(bvCondition2) = value
        End Set
    End Property
    Public Function ShouldSerializeCondition2() As Boolean
        Return Condition2 <> DefaultParameter.Condition2
    End Function

    ''' <summary>
    ''' Port 2 occupies bits 23 to 16, also eight bits, so it has the same 0 to 255 range as
    ''' IOPort1.
    ''' </summary>
    <Description("Hexadecimal I/O port number to monitor while in low power")> _
    <TypeConverter(GetType(CHexByteTypeConverter))> _
    <RefreshProperties(RefreshProperties.Repaint)> _
   Public Property IOPort2() As Integer
        Get
            Return bv(bvIOPort2)
        End Get
        Set(ByVal value As Integer)
            bv(bvIOPort2) = value
        End Set
    End Property
    Public Function ShouldSerializeIOPort2() As Boolean
        Return IOPort2 <> DefaultParameter.IOPort2
    End Function

End Class
