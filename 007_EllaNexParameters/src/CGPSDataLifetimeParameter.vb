' Splits the low 32 bits of a configuration value into a GPS data lifetime (bits 30 to 0) and an
' Allow2dFix flag (bit 31), and exposes both to a property grid. Reads and writes go through the
' inherited bv using two shared sections, and the ShouldSerialize functions compare against a
' fresh instance built from DefaultValue. CGPSDataLifetimeTypeConverter rebuilds this class from
' the base converter's result and lists Allow2dFix before Lifetime.
Imports EllaNex.Configuration
Imports EllaNex.Bits
Imports System.ComponentModel

<System.ComponentModel.TypeConverter(GetType(CGPSDataLifetimeTypeConverter))> _
Public Class CGPSDataLifetimeParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Bits 30 down to 0 form a 31-bit field, so Lifetime ranges from 0 to 2147483647 and always
    ''' fits a non-negative Integer. Bit 31 is left to Allow2dFix.
    ''' </summary>
    Shared bvLifetime As CBits.Section = CBits.CreateSection(30, 0)
    Shared bvAllow2dFix As CBits.Section = CBits.CreateSection(31, 31)

    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Function DefaultParameter() As CGPSDataLifetimeParameter
        Return New CGPSDataLifetimeParameter(DefaultValue)
    End Function

    ''' <summary>
    ''' CSecondsTypeConverter shows this Integer in the grid as time text, while the stored field
    ''' stays an integer.
    ''' </summary>
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <Description("[30...00] Time interval after which GPS data is considered invalid, expressed as hh:mm:ss")> _
    <System.ComponentModel.TypeConverter(GetType(CSecondsTypeConverter))> _
    Property Lifetime() As Integer
        Get
            Return bv(bvLifetime)
        End Get

        Set(ByVal Value As Integer)
            bv(bvLifetime) = Value
        End Set
    End Property
    Function ShouldSerializeLifetime() As Boolean
        Return Lifetime <> DefaultParameter.Lifetime
    End Function

    <Description("[31...31] Allow 2D fix to be used for first fix after 40 seconds")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property Allow2dFix() As Boolean
        Get
            Return bv(bvAllow2dFix)
        End Get
        Set(ByVal value As Boolean)
            bv(bvAllow2dFix) = value
        End Set
    End Property

    Function ShouldSerializeAllow2dFix() As Boolean
        Return Allow2dFix <> DefaultParameter.Allow2dFix
    End Function

End Class

Public Class CGPSDataLifetimeTypeConverter
    Inherits CExpandableParameterTypeConverter

    ''' <summary>
    ''' Rewraps a CExpandableParameter returned by the base converter into this class through its
    ''' Data; any other result passes through unchanged.
    ''' </summary>
    Public Overloads Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        ConvertFrom = MyBase.ConvertFrom(context, culture, value)
        If TypeOf ConvertFrom Is CExpandableParameter Then
            ConvertFrom = New CGPSDataLifetimeParameter(DirectCast(ConvertFrom, CExpandableParameter).Data)
        End If
    End Function

    Public Overloads Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
        GetProperties = ComponentModel.TypeDescriptor.GetProperties(value, attributes)

        ' Sort puts Allow2dFix first even though it is the higher bit.
        Dim Order() As String = {"Allow2dFix", "Lifetime"}
        Return GetProperties.Sort(Order)
    End Function

End Class
