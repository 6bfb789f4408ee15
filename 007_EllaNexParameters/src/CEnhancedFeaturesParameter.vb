' Presents four single-bit feature flags of an expandable parameter as read-only Boolean
' properties for a property grid. A matching type converter turns a generic parameter into this
' typed view. Each getter reads its own bit section, bits 0 to 3, through the base class's bv
' indexer. Each ShouldSerialize method compares a flag with a fresh default instance, so only
' flags that differ from the default are persisted or highlighted.
Imports System.ComponentModel
Imports EllaNex.Configuration
Imports EllaNex.Bits

<TypeConverter(GetType(CEnhancedFeaturesTypeConverter))> _
Public Class CEnhancedFeaturesParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' CreateSection takes the high bit and then the low bit, which matches the "[high...low]"
    ''' prefix in each Description. So (0, 0) is the single bit 0.
    ''' </summary>
    Private Shared bvDataLog As CBits.Section = CBits.CreateSection(0, 0)
    Private Shared bvHighSpeed As CBits.Section = CBits.CreateSection(1, 1)
    Private Shared bvExendedBurst As CBits.Section = CBits.CreateSection(2, 2)
    Private Shared bvImmediateMsgControl As CBits.Section = CBits.CreateSection(3, 3)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
    ''' <summary>
    ''' Builds a new instance from DefaultValue on every call. Each ShouldSerialize check therefore
    ''' compares against a freshly built default.
    ''' </summary>
    Public Function DefaultParameter() As CEnhancedFeaturesParameter
        Return New CEnhancedFeaturesParameter(DefaultValue)
    End Function

    <Description("[00...00] Data logging feature enabled")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public ReadOnly Property DataLog() As Boolean
        Get
            Return bv(bvDataLog)
        End Get
    End Property
    ''' <summary>
    ''' The designer convention calls ShouldSerialize&lt;PropertyName&gt; to decide whether a value
    ''' is persisted and shown in bold. Here it is True only when bit 0 differs from the default's
    ''' bit 0.
    ''' </summary>
    Public Function ShouldSerializeDataLog() As Boolean
        Return DataLog <> DefaultParameter.DataLog
    End Function

    <Description("[01...01] High speed doppler correction feature enabled")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public ReadOnly Property HighSpeed() As Boolean
        Get
            Return bv(bvHighSpeed)
        End Get
    End Property
    Public Function ShouldSerializeHighSpeed() As Boolean
        Return HighSpeed <> DefaultParameter.HighSpeed
    End Function

    <Description("[02...02] IsatM2M extended burst control feature enabled")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public ReadOnly Property ExendedBurst() As Boolean
        Get
            Return bv(bvExendedBurst)
        End Get
    End Property
    Public Function ShouldSerializeExendedBurst() As Boolean
        Return ExendedBurst <> DefaultParameter.ExendedBurst
    End Function

    <Description("[03...03] Immediate message control feature enabled")> _
   <RefreshProperties(RefreshProperties.Repaint)> _
   Public ReadOnly Property Immediate() As Boolean
        Get
            Return bv(bvImmediateMsgControl)
        End Get
    End Property
    ''' <summary>
    ''' This name does not match the property Immediate, so the convention cannot pair it with that
    ''' property. The private wrapper below carries the matching name and forwards to it.
    ''' </summary>
    Public Function ShouldSerializeImmediateMsgControl() As Boolean
        Return Immediate <> DefaultParameter.Immediate
    End Function
    Private Function ShouldSerializeImmediate() As Boolean
        Return ShouldSerializeImmediateMsgControl()
    End Function

End Class

Public Class CEnhancedFeaturesTypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Lets the base converter parse the input first. If that yields a plain CExpandableParameter,
    ''' it is rebuilt from its Data as this type so the four named flags appear. Any other result
    ''' passes through unchanged.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf result Is CExpandableParameter Then
            result = New CEnhancedFeaturesParameter(CType(result, CExpandableParameter).Data)
        End If
        Return result
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Dim properties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        ' Sort puts descriptors with these names first, in this order, which lists the flags from
        ' bit 3 down to bit 0.
        Dim sortedNames() As String = New String() {"Immediate", "ExendedBurst", "HighSpeed", "DataLog"}
        Return properties.Sort(sortedNames)
    End Function

End Class
