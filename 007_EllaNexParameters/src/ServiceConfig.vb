' Presents a 32-bit service configuration value in a property grid as three unlock flags, a
' service mode, a fixed PSN, a PSN selection type and an 8-bit SID. Each field is held in its own
' bit range through bv and a Shared Section. Every property is marked ReadOnly, so the grid shows
' the fields but does not let the user edit them. Each ShouldSerialize check compares one field
' with a default parameter built from DefaultValue. The type converter rebuilds converted values
' as CServiceConfigParameter and orders the fields from bit 31 down to bit 0.
Imports System.ComponentModel
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration.CParameters
Imports EllaNex.UI.Dialogs
Imports EllaNex.Utilities


''' <summary>
''' By the descriptions the fields use bits 31, 30, 29, 24, 19...16, 15...14 and 7...0; the
''' remaining bits have no property here.
''' </summary>
<TypeConverter(GetType(CServiceConfigTypeConverter))> _
Public Class CServiceConfigParameter
    Inherits CExpandableParameter

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As EllaNex.Configuration.CParameters, ByVal ConfigElement As EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CServiceConfigParameter
        Return New CServiceConfigParameter(Me.DefaultValue())
    End Function

    Private Shared bvUnlockMode As Section = CreateSection(31, 31)
    ''' <summary>
    ''' ReadOnly is bracketed because it is a Visual Basic keyword; the attribute makes the grid
    ''' show the value greyed and not editable.
    ''' </summary>
    <Description("[31...31] Allow service mode to be overridden (by parameter 03C)")> _
    <[ReadOnly](True)> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property UnlockMode() As Boolean
        Get
            Return bv(bvUnlockMode)
        End Get
        Set(ByVal Value As Boolean)
            bv(bvUnlockMode) = Value
        End Set
    End Property
    Function ShouldSerializeUnlockMode() As Boolean
        Return UnlockMode <> DefaultParameter.UnlockMode
    End Function

    Private Shared bvUnlockPSN As Section = CreateSection(30, 30)
    <Description("[30...30] Allow service mode to be overridden (by parameter 00A)")> _
    <[ReadOnly](True)> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property UnlockPSN() As Boolean
        Get
            Return bv(bvUnlockPSN)
        End Get
        Set(ByVal Value As Boolean)
            bv(bvUnlockPSN) = Value
        End Set
    End Property
    Function ShouldSerializeUnlockPSN() As Boolean
        Return UnlockPSN <> DefaultParameter.UnlockPSN
    End Function

    Private Shared bvUnlockSID As Section = CreateSection(29, 29)
    <Description("[29...29] Allow service ID to be overridden (by parameter 03B)")> _
    <[ReadOnly](True)> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property UnlockSID() As Boolean
        Get
            Return bv(bvUnlockSID)
        End Get
        Set(ByVal Value As Boolean)
            bv(bvUnlockSID) = Value
        End Set
    End Property
    Function ShouldSerializeUnlockSID() As Boolean
        Return UnlockSID <> DefaultParameter.UnlockSID
    End Function

    ''' <summary>
    ''' DPlus = 0 and IsatM2M = 1, the two states of the single bit 24.
    ''' </summary>
    Public Enum EMode
        DPlus
        IsatM2M
    End Enum

    Private Shared bvMode As Section = CreateSection(24, 24)
    <Description("[24...24] Service mode")> _
    <[ReadOnly](True)> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Mode() As EMode
        Get
            Return bv(bvMode)
        End Get
        Set(ByVal Value As EMode)
            bv(bvMode) = Value
        End Set
    End Property
    Function ShouldSerializeMode() As Boolean
        Return Mode <> DefaultParameter.Mode
    End Function

    ''' <summary>
    ''' Each name spells its own value in hex, from x00 = 0 to x0F = 15, covering every value of the
    ''' 4-bit field 19...16.
    ''' </summary>
    Public Enum EPSN
        x00
        x01
        x02
        x03
        x04
        x05
        x06
        x07
        x08
        x09
        x0A
        x0B
        x0C
        x0D
        x0E
        x0F
    End Enum

    Private Shared bvFixedPSN As Section = CreateSection(19, 16)
    <Description("[19...16] Fixed PSN number (used if PSNType=FixedPSN)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    <[ReadOnly](True)> _
    Public Property FixedPSN() As EPSN
        Get
            Return bv(bvFixedPSN)
        End Get
        Set(ByVal Value As EPSN)
            bv(bvFixedPSN) = Value
        End Set
    End Property
    Function ShouldSerializeFixedPSN() As Boolean
        Return FixedPSN <> DefaultParameter.FixedPSN
    End Function

    ''' <summary>
    ''' FixedPSN = 0, EqualDistribution = 1, AutoPSN = 2, Reserved = 3; the four names cover every
    ''' value of the 2-bit field 15...14.
    ''' </summary>
    Public Enum EPSNType
        FixedPSN
        EqualDistribution
        AutoPSN
        Reserved
    End Enum

    Private Shared bvPSNType As Section = CreateSection(15, 14)
    <Description("[15...14] Determines how the terminal selects amoung traffic channels to balance network load")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    <[ReadOnly](True)> _
    Public Property PSNType() As EPSNType
        Get
            Return bv(bvPSNType)
        End Get
        Set(ByVal Value As EPSNType)
            bv(bvPSNType) = Value
        End Set
    End Property
    Function ShouldSerializePSNType() As Boolean
        Return PSNType <> DefaultParameter.PSNType
    End Function

    ''' <summary>
    ''' Typed Byte to match the eight bits 7...0, so SID takes 0 to 255 directly with no enum.
    ''' </summary>
    Private Shared bvSID As Section = CreateSection(7, 0)
    <[ReadOnly](True)> _
    <Description("[07...00] Determines which D+ network service provider to use")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property SID() As Byte
        Get
            Return bv(bvSID)
        End Get
        Set(ByVal Value As Byte)
            bv(bvSID) = Value
        End Set
    End Property
    Function ShouldSerializeSID() As Boolean
        ' Byte values are compared numerically; a non-default SID is shown bold and persisted.
        Return SID <> DefaultParameter.SID
    End Function

End Class

Public Class CServiceConfigTypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim RetVal As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf RetVal Is CExpandableParameter Then
            ' Rewrapping Data keeps the service-configuration child properties after a conversion.
            RetVal = New CServiceConfigParameter(CType(RetVal, CExpandableParameter).Data)
        End If
        Return RetVal
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
        Dim collection As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        ' Names are in descending bit order, from UnlockMode (bit 31) to SID (bits 7...0).
        Return collection.Sort(New String() {"UnlockMode", "UnlockPSN", "UnlockSID", "Mode", "FixedPSN", "PSNType", "SID"})
    End Function

End Class
