' Presents a 32-bit access-level configuration value in a property grid as eight editable 4-bit
' fields. There is a required level and a default level for each of four command sources: serial
' port, satellite, GPRS and the applications controller. Each property reads and writes its field
' through bv, keyed by a Shared Section that CreateSection builds from the bit range quoted in the
' description. The ShouldSerialize functions compare each field with a default parameter built on
' demand. The paired type converter rebuilds converted values as CAccessLevelsParameter and lists
' the fields from the highest bits down.
Imports System.ComponentModel
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration.CParameters
Imports EllaNex.Utilities

''' <summary>
''' The TypeConverter attribute makes the grid use CAccessLevelsTypeConverter, which supplies the
''' expandable child properties below.
''' </summary>
<TypeConverter(GetType(CAccessLevelsTypeConverter))> _
Public Class CAccessLevelsParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Application is 0, User 1 and SolutionProvider 2; each fits a 4-bit field, and field values 3
    ''' to 15 have no name.
    ''' </summary>
    Public Enum EAccessLevel
        Application
        User
        SolutionProvider
    End Enum

    ''' <summary>
    ''' Wraps a raw packed value, as the type converter does when it rebuilds a parameter from the
    ''' base converter's Data.
    ''' </summary>
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As EllaNex.Configuration.CParameters, ByVal ConfigElement As EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Each call constructs a new instance from DefaultValue, so every ShouldSerialize check builds
    ''' its own default object.
    ''' </summary>
    Public Function DefaultParameter() As CAccessLevelsParameter
        Return New CAccessLevelsParameter(Me.DefaultValue())
    End Function

    ''' <summary>
    ''' Sections are Shared, so all instances use one layout; by the descriptions the eight 4-bit
    ''' fields tile bits 31 to 0 with no gaps or overlap.
    ''' </summary>
    Private Shared bvSerialRequired As Section = CreateSection(3, 0)
    ''' <summary>
    ''' RefreshProperties.Repaint makes the grid redraw after an edit, so the parent row showing the
    ''' whole value picks up the change.
    ''' </summary>
    <Description("[03...00] Required access level for commands sent via the serial port")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property SerialRequired() As EAccessLevel
        Get
            Return bv(bvSerialRequired)
        End Get
        Set(ByVal Value As EAccessLevel)
            bv(bvSerialRequired) = Value
        End Set
    End Property
    ''' <summary>
    ''' The grid and designer call ShouldSerialize plus the property name by reflection: True shows
    ''' the value in bold and persists it, False treats it as the default.
    ''' </summary>
    Function ShouldSerializeSerialRequired() As Boolean
        Return SerialRequired <> DefaultParameter.SerialRequired
    End Function

    Private Shared bvSatelliteRequired As Section = CreateSection(7, 4)
    <Description("[07...04] Required access level for commands sent via satellite")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property SatelliteRequired() As EAccessLevel
        Get
            Return bv(bvSatelliteRequired)
        End Get
        Set(ByVal Value As EAccessLevel)
            bv(bvSatelliteRequired) = Value
        End Set
    End Property
    Function ShouldSerializeSatelliteRequired() As Boolean
        Return SatelliteRequired <> DefaultParameter.SatelliteRequired
    End Function

    Private Shared bvGPRSRequired As Section = CreateSection(11, 8)
    <Description("[11...8] Required access level for commands sent via GPRS")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property GPRSRequired() As EAccessLevel
        Get
            Return bv(bvGPRSRequired)
        End Get
        Set(ByVal Value As EAccessLevel)
            bv(bvGPRSRequired) = Value
        End Set
    End Property
    Function ShouldSerializeGPRSRequired() As Boolean
        Return GPRSRequired <> DefaultParameter.GPRSRequired
    End Function

    Private Shared bvACRequired As Section = CreateSection(15, 12)
    <Description("[15...12] Required access level for commands sent by the applications controller")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property ACRequired() As EAccessLevel
        Get
            Return bv(bvACRequired)
        End Get
        Set(ByVal Value As EAccessLevel)
            bv(bvACRequired) = Value
        End Set
    End Property
    Function ShouldSerializeACRequired() As Boolean
        Return ACRequired <> DefaultParameter.ACRequired
    End Function

    ''' <summary>
    ''' Default levels fill the upper half; for example, SerialDefault = User (1) with every other
    ''' field Application (0) gives 0x00010000 by the described layout.
    ''' </summary>
    Private Shared bvSerialDefault As Section = CreateSection(19, 16)
    <Description("[19...16] Default access level for commands sent via the serial port")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property SerialDefault() As EAccessLevel
        Get
            Return bv(bvSerialDefault)
        End Get
        Set(ByVal Value As EAccessLevel)
            bv(bvSerialDefault) = Value
        End Set
    End Property
    Function ShouldSerializeSerialDefault() As Boolean
        Return SerialDefault <> DefaultParameter.SerialDefault
    End Function

    Private Shared bvSatelliteDefault As Section = CreateSection(23, 20)
    <Description("[23...20] Default access level for commands sent via satellite")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property SatelliteDefault() As EAccessLevel
        Get
            Return bv(bvSatelliteDefault)
        End Get
        Set(ByVal Value As EAccessLevel)
            bv(bvSatelliteDefault) = Value
        End Set
    End Property
    Function ShouldSerializeSatelliteDefault() As Boolean
        Return SatelliteDefault <> DefaultParameter.SatelliteDefault
    End Function

    Private Shared bvGPRSDefault As Section = CreateSection(27, 24)
    <Description("[27...24] Default access level for commands sent via GPRS")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property GPRSDefault() As EAccessLevel
        Get
            Return bv(bvGPRSDefault)
        End Get
        Set(ByVal Value As EAccessLevel)
            bv(bvGPRSDefault) = Value
        End Set
    End Property
    Function ShouldSerializeGPRSDefault() As Boolean
        Return GPRSDefault <> DefaultParameter.GPRSDefault
    End Function

    Private Shared bvACDefault As Section = CreateSection(31, 28)
    <Description("[31...28] Default access level for commands sent by the applications controller")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property ACDefault() As EAccessLevel
        Get
            Return bv(bvACDefault)
        End Get
        Set(ByVal Value As EAccessLevel)
            bv(bvACDefault) = Value
        End Set
    End Property
    Function ShouldSerializeACDefault() As Boolean
        Return ACDefault <> DefaultParameter.ACDefault
    End Function

End Class

Public Class CAccessLevelsTypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim RetVal As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf RetVal Is CExpandableParameter Then
            ' Rewrapping the base result's Data in the derived type keeps the eight access-level
            ' properties visible after a conversion.
            RetVal = New CAccessLevelsParameter(CType(RetVal, CExpandableParameter).Data)
        End If
        Return RetVal
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        ' Returning True makes the grid show the value as expandable with child properties.
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
        Dim collection As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        ' Sort with a name list puts those names first in that order, from ACDefault (bits
        ' 31...28) down to SerialRequired (bits 3...0), so the grid follows bit order rather than
        ' alphabetical order.
        Return collection.Sort(New String() {"ACDefault", "GPRSDefault", "SatelliteDefault", "SerialDefault", "ACRequired", "GPRSRequired", "SatelliteRequired", "SerialRequired"})
    End Function

End Class
