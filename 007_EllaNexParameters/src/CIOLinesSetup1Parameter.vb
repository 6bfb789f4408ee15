' Packs the setup of four I/O lines into one 32-bit value, with five fields per line: type, latch
' release, latch condition, invert and default output. Each line takes one byte, and line n starts
' at bit 8 × (n − 1). Within that byte the fields sit at the same offsets for every line. Every
' property reads and writes its section through the base class's bv indexer. Each ShouldSerialize
' method compares with a fresh instance built from DefaultValue, so only settings that differ from
' the default are persisted or highlighted.
Imports System.ComponentModel
Imports EllaNex.Configuration
Imports EllaNex.Bits

Public Class CIOLinesSetup1Parameter
    Inherits CExpandableParameter

    Private Shared bvLine4Type As CBits.Section = CBits.CreateSection(31, 29)
    Private Shared bvLine4Release As CBits.Section = CBits.CreateSection(28, 28)
    Private Shared bvLine4Latch As CBits.Section = CBits.CreateSection(27, 26)
    Private Shared bvLine4Invert As CBits.Section = CBits.CreateSection(25, 25)
    Private Shared bvLine4Default As CBits.Section = CBits.CreateSection(24, 24)
    Private Shared bvLine3Type As CBits.Section = CBits.CreateSection(23, 21)
    Private Shared bvLine3Release As CBits.Section = CBits.CreateSection(20, 20)
    Private Shared bvLine3Latch As CBits.Section = CBits.CreateSection(19, 18)
    Private Shared bvLine3Invert As CBits.Section = CBits.CreateSection(17, 17)
    Private Shared bvLine3Default As CBits.Section = CBits.CreateSection(16, 16)
    Private Shared bvLine2Type As CBits.Section = CBits.CreateSection(15, 13)
    Private Shared bvLine2Release As CBits.Section = CBits.CreateSection(12, 12)
    Private Shared bvLine2Latch As CBits.Section = CBits.CreateSection(11, 10)
    Private Shared bvLine2Invert As CBits.Section = CBits.CreateSection(9, 9)
    Private Shared bvLine2Default As CBits.Section = CBits.CreateSection(8, 8)
    Private Shared bvLine1Type As CBits.Section = CBits.CreateSection(7, 5)
    Private Shared bvLine1Release As CBits.Section = CBits.CreateSection(4, 4)
    Private Shared bvLine1Latch As CBits.Section = CBits.CreateSection(3, 2)
    Private Shared bvLine1Invert As CBits.Section = CBits.CreateSection(1, 1)
    Private Shared bvLine1Default As CBits.Section = CBits.CreateSection(0, 0)

    ''' <summary>
    ''' Latch sections are two bits wide and store 0 to 3, and each of those values has a member
    ''' here.
    ''' </summary>
    Public Enum ELatchType
        Disabled = 0
        FallingEdge = 1
        RisingEdge = 2
        AnyEdge = 3
    End Enum
    ''' <summary>
    ''' Release sections are one bit wide, so only OnRead (0) and OnWrite (1) can be stored.
    ''' </summary>
    Public Enum EReleaseType
        OnRead = 0
        OnWrite = 1
    End Enum
    ''' <summary>
    ''' Type sections are 3 bits wide (7 − 5 + 1) and hold 0 to 7. Only 0, 1, 2, 4 and 6 have names
    ''' here, so a stored 3, 5 or 7 reads back as a value with no named member.
    ''' </summary>
    Public Enum EIOType
        DigitalIn = 0
        AnalogInVoltage = 1
        AnalogInCurrent = 2
        DigitalOut = 4
        HighImpedance = 6
    End Enum

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
    ''' <summary>
    ''' Builds a new instance on every call. Each of the twenty ShouldSerialize checks creates its
    ''' own default to compare against.
    ''' </summary>
    Public Function DefaultParameter() As CIOLinesSetup1Parameter
        Return New CIOLinesSetup1Parameter(DefaultValue)
    End Function


    <Description("Type of input or output")> _
     <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line1Type() As EIOType
        Get
            Return bv(bvLine1Type)
        End Get
        Set(ByVal value As EIOType)
            bv(bvLine1Type) = value
        End Set
    End Property
    ''' <summary>
    ''' True only when the stored type differs from the default's. The designer convention uses
    ''' ShouldSerialize&lt;PropertyName&gt; to decide whether to persist the value and show it in
    ''' bold.
    ''' </summary>
    Public Function ShouldSerializeLine1Type() As Boolean
        Return Line1Type <> DefaultParameter.Line1Type
    End Function
    <Description("Release latch condition (if latched)")> _
     <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line1Release() As EReleaseType
        Get
            Return bv(bvLine1Release)
        End Get
        Set(ByVal value As EReleaseType)
            bv(bvLine1Release) = value
        End Set
    End Property
    Public Function ShouldSerializeLine1Release() As Boolean
        Return Line1Release <> DefaultParameter.Line1Release
    End Function
    ''' <summary>
    ''' Latch takes bits 3 to 2. For example, RisingEdge (2, binary 10) sets bit 3 and clears bit 2.
    ''' </summary>
    <Description("Latch condition")> _
     <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line1Latch() As ELatchType
        Get
            Return bv(bvLine1Latch)
        End Get
        Set(ByVal value As ELatchType)
            bv(bvLine1Latch) = value
        End Set
    End Property
    Public Function ShouldSerializeLine1Latch() As Boolean
        Return Line1Latch <> DefaultParameter.Line1Latch
    End Function
    ''' <summary>
    ''' Invert is bit 1. The setter stores it whatever Line1Type holds, so a non-digital line can
    ''' still carry the bit.
    ''' </summary>
    <Description("Invert input (if digital)")> _
     <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line1Invert() As Boolean
        Get
            Return bv(bvLine1Invert)
        End Get
        Set(ByVal value As Boolean)
            bv(bvLine1Invert) = value
        End Set
    End Property
    Public Function ShouldSerializeLine1Invert() As Boolean
        Return Line1Invert <> DefaultParameter.Line1Invert
    End Function
    ''' <summary>
    ''' Default is bit 0, the lowest bit of the whole value. Like Invert, it is stored regardless of
    ''' the line's type.
    ''' </summary>
    <Description("Default output (if digital out)")> _
     <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line1Default() As Boolean
        Get
            Return bv(bvLine1Default)
        End Get
        Set(ByVal value As Boolean)
            bv(bvLine1Default) = value
        End Set
    End Property
    Public Function ShouldSerializeLine1Default() As Boolean
        Return Line1Default <> DefaultParameter.Line1Default
    End Function

    <Description("Type of input or output")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
   Public Property Line2Type() As EIOType
        Get
            Return bv(bvLine2Type)
        End Get
        Set(ByVal value As EIOType)
            bv(bvLine2Type) = value
        End Set
    End Property
    Public Function ShouldSerializeLine2Type() As Boolean
        Return Line2Type <> DefaultParameter.Line2Type
    End Function
    <Description("Release latch condition (if latched)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line2Release() As EReleaseType
        Get
            Return bv(bvLine2Release)
        End Get
        Set(ByVal value As EReleaseType)
            bv(bvLine2Release) = value
        End Set
    End Property
    Public Function ShouldSerializeLine2Release() As Boolean
        Return Line2Release <> DefaultParameter.Line2Release
    End Function
    <Description("Latch condition")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line2Latch() As ELatchType
        Get
            Return bv(bvLine2Latch)
        End Get
        Set(ByVal value As ELatchType)
            bv(bvLine2Latch) = value
        End Set
    End Property
    Public Function ShouldSerializeLine2Latch() As Boolean
        Return Line2Latch <> DefaultParameter.Line2Latch
    End Function
    <Description("Invert input (if digital)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line2Invert() As Boolean
        Get
            Return bv(bvLine2Invert)
        End Get
        Set(ByVal value As Boolean)
            bv(bvLine2Invert) = value
        End Set
    End Property
    Public Function ShouldSerializeLine2Invert() As Boolean
        Return Line2Invert <> DefaultParameter.Line2Invert
    End Function
    <Description("Default output (if digital out)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
   Public Property Line2Default() As Boolean
        Get
            Return bv(bvLine2Default)
        End Get
        Set(ByVal value As Boolean)
            bv(bvLine2Default) = value
        End Set
    End Property
    Public Function ShouldSerializeLine2Default() As Boolean
        Return Line2Default <> DefaultParameter.Line2Default
    End Function

    <Description("Type of input or output")> _
     <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line3Type() As EIOType
        Get
            Return bv(bvLine3Type)
        End Get
        Set(ByVal value As EIOType)
            bv(bvLine3Type) = value
        End Set
    End Property
    Public Function ShouldSerializeLine3Type() As Boolean
        Return Line3Type <> DefaultParameter.Line3Type
    End Function
    <Description("Release latch condition (if latched)")> _
     <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line3Release() As EReleaseType
        Get
            Return bv(bvLine3Release)
        End Get
        Set(ByVal value As EReleaseType)
            bv(bvLine3Release) = value
        End Set
    End Property
    Public Function ShouldSerializeLine3Release() As Boolean
        Return Line3Release <> DefaultParameter.Line3Release
    End Function
    <Description("Latch condition")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line3Latch() As ELatchType
        Get
            Return bv(bvLine3Latch)
        End Get
        Set(ByVal value As ELatchType)
            bv(bvLine3Latch) = value
        End Set
    End Property
    Public Function ShouldSerializeLine3Latch() As Boolean
        Return Line3Latch <> DefaultParameter.Line3Latch
    End Function
    <Description("Invert input (if digital)")> _
      <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line3Invert() As Boolean
        Get
            Return bv(bvLine3Invert)
        End Get
        Set(ByVal value As Boolean)
            bv(bvLine3Invert) = value
        End Set
    End Property
    Public Function ShouldSerializeLine3Invert() As Boolean
        Return Line3Invert <> DefaultParameter.Line3Invert
    End Function
    <Description("Default output (if digital out)")> _
     <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line3Default() As Boolean
        Get
            Return bv(bvLine3Default)
        End Get
        Set(ByVal value As Boolean)
            bv(bvLine3Default) = value
        End Set
    End Property
    Public Function ShouldSerializeLine3Default() As Boolean
        Return Line3Default <> DefaultParameter.Line3Default
    End Function

    <Description("Type of input or output")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line4Type() As EIOType
        Get
            Return bv(bvLine4Type)
        End Get
        Set(ByVal value As EIOType)
            bv(bvLine4Type) = value
        End Set
    End Property
    Public Function ShouldSerializeLine4Type() As Boolean
        Return Line4Type <> DefaultParameter.Line4Type
    End Function
    <Description("Release latch condition (if latched)")> _
     <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line4Release() As EReleaseType
        Get
            Return bv(bvLine4Release)
        End Get
        Set(ByVal value As EReleaseType)
            bv(bvLine4Release) = value
        End Set
    End Property
    Public Function ShouldSerializeLine4Release() As Boolean
        Return Line4Release <> DefaultParameter.Line4Release
    End Function
    <Description("Latch condition")> _
        <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line4Latch() As ELatchType
        Get
            Return bv(bvLine4Latch)
        End Get
        Set(ByVal value As ELatchType)
            bv(bvLine4Latch) = value
        End Set
    End Property
    Public Function ShouldSerializeLine4Latch() As Boolean
        Return Line4Latch <> DefaultParameter.Line4Latch
    End Function
    <Description("Invert input (if digital)")> _
     <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line4Invert() As Boolean
        Get
            Return bv(bvLine4Invert)
        End Get
        Set(ByVal value As Boolean)
            bv(bvLine4Invert) = value
        End Set
    End Property
    Public Function ShouldSerializeLine4Invert() As Boolean
        Return Line4Invert <> DefaultParameter.Line4Invert
    End Function
    <Description("Default output (if digital out)")> _
     <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line4Default() As Boolean
        Get
            Return bv(bvLine4Default)
        End Get
        Set(ByVal value As Boolean)
            bv(bvLine4Default) = value
        End Set
    End Property
    Public Function ShouldSerializeLine4Default() As Boolean
        Return Line4Default <> DefaultParameter.Line4Default
    End Function

End Class
