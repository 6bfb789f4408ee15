' Holds GPS jamming detection settings in one packed value. An enable flag sits in bit 31, and
' three 8-bit fields for reporting rate, minimum duration and minimum level sit in bits 23..16,
' 15..8 and 7..0, leaving bits 30..24 unused. A paired type converter rebuilds parsed input as
' this class and orders the grid entries by bit position. Every property goes through the base bv
' indexer. Each ShouldSerialize method builds a fresh default instance to decide whether its field
' differs and must be persisted.
Imports EllaNex.Bits
Imports EllaNex.Configuration
Imports EllaNex.Utilities
Imports System.ComponentModel

''' <summary>
'''[31...31] Enable GPS jamming detection
'''[23...16] Jamming detection reporting rate from GPS
'''[15...08] Minimum simulated jamming signal duration by GPS
'''[07...00] Minimum jamming signal level to trigger GPS jamming detection
''' </summary>
<TypeConverter(GetType(CGPSJammingDetectTypeConverter))> _
Public Class CGPSJammingDetectParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' The sections do not overlap, so each field occupies its own bits, and each 8-bit section
    ''' holds 0 to 255.
    ''' </summary>
    Private Shared bvEnable As CBits.Section = CBits.CreateSection(31, 31)
    Private Shared bvDetection As CBits.Section = CBits.CreateSection(23, 16)
    Private Shared bvDuration As CBits.Section = CBits.CreateSection(15, 8)
    Private Shared bvLevel As CBits.Section = CBits.CreateSection(7, 0)

    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Each call constructs a new instance from the base DefaultValue, so nothing is cached between
    ''' comparisons.
    ''' </summary>
    Function DefaultParameter() As CGPSJammingDetectParameter
        Return New CGPSJammingDetectParameter(DefaultValue)
    End Function

    <Description("[31...31] Enable GPS jamming detection "), RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Enable() As Boolean
        Get
            Return Me.bv(CGPSJammingDetectParameter.bvEnable) <> 0
        End Get
        Set(ByVal value As Boolean)
            Me.bv(CGPSJammingDetectParameter.bvEnable) = CInt(value)
        End Set
    End Property
    Public Function ShouldSerializeEnable() As Boolean
        Return Me.Enable <> Me.DefaultParameter.Enable
    End Function

    ''' <summary>
    ''' Uses the same seconds converter as Duration, so the raw count from 0 to 255 is shown in that
    ''' converter's format.
    ''' </summary>
    <Description("[23...16] Jamming detection reporting rate from GPS"), RefreshProperties(RefreshProperties.Repaint), TypeConverter(GetType(CSecondsTypeConverter))> _
    Public Property Detection() As Integer
        Get
            Return Me.bv(CGPSJammingDetectParameter.bvDetection)
        End Get
        Set(ByVal value As Integer)
            Me.bv(CGPSJammingDetectParameter.bvDetection) = value
        End Set
    End Property
    Public Function ShouldSerializeDetection() As Boolean
        Return Me.Detection <> Me.DefaultParameter.Detection
    End Function

    ''' <summary>
    ''' No converter is attached, so the grid shows the raw level number.
    ''' </summary>
    <Description("[07...00] Minimum jamming signal level to trigger GPS jamming detection"), RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Level() As Integer
        Get
            Return Me.bv(CGPSJammingDetectParameter.bvLevel)
        End Get
        Set(ByVal value As Integer)
            Me.bv(CGPSJammingDetectParameter.bvLevel) = value
        End Set
    End Property
    Public Function ShouldSerializeLevel() As Boolean
        Return Me.Level <> Me.DefaultParameter.Level
    End Function

    ''' <summary>
    ''' Formatting of the 8-bit value, from 0 to 255, is left to CSecondsTypeConverter.
    ''' </summary>
    <Description("[15...08] Minimum jamming signal duration to trigger GPS jamming detection, expressed as hh:mm:ss"), TypeConverter(GetType(CSecondsTypeConverter)), RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Duration() As Integer
        Get
            Return Me.bv(CGPSJammingDetectParameter.bvDuration)
        End Get
        Set(ByVal value As Integer)
            Me.bv(CGPSJammingDetectParameter.bvDuration) = value
        End Set
    End Property
    Public Function ShouldSerializeDuration() As Boolean
        Return Me.Duration <> Me.DefaultParameter.Duration
    End Function

End Class

Public Class CGPSJammingDetectTypeConverter
    Inherits CExpandableParameterTypeConverter

    ''' <summary>
    ''' Rewraps the base result's Data so the grid sees the jamming properties; other results pass
    ''' through unchanged.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim o As Object
        o = MyBase.ConvertFrom(context, culture, value)
        If TypeOf o Is CExpandableParameter Then
            o = New CGPSJammingDetectParameter(CType(o, CExpandableParameter).Data)
        End If
        Return o
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection

        Dim pd As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        ' The order follows bits from high to low, so Duration appears before Level even though
        ' Level is declared first.
        Dim sProperty() As String = { _
             "Enable", _
             "Detection", _
             "Duration", _
             "Level"
            }
        Return pd.Sort(sProperty)
    End Function
End Class
