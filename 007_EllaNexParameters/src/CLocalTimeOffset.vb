' Stores a signed local time offset in the low 8 bits of a parameter, with a converter that turns
' parsed input into this class. The getter reads the section as signed, and the setter writes
' through the plain indexer.
Imports EllaNex.Bits
Imports EllaNex.Configuration
Imports EllaNex.Utilities
Imports System.ComponentModel

''' <summary>
''' [07...00] CLocal time offset (signed)
''' </summary>
<TypeConverter(GetType(CLocalTimeOffsetTypeConverter))> _
Public Class CLocalTimeOffsetParameter
    Inherits CExpandableParameter

    Private Shared bvLocalTimeOffset As CBits.Section = CBits.CreateSection(7, 0)

    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Function DefaultParameter() As CLocalTimeOffsetParameter
        Return New CLocalTimeOffsetParameter(DefaultValue)
    End Function

    ''' <summary>
    ''' Display and parsing of the offset are delegated to CTimeOffsetTypeConverter.
    ''' </summary>
    <Description("[07...00] Offset from Greenwich Mean Time to local time"), TypeConverter(GetType(CTimeOffsetTypeConverter)), RefreshProperties(RefreshProperties.Repaint)> _
    Public Property LocalTimeOffset() As Integer
        Get
            ' Reads with getSigned rather than the plain indexer, so the 8-bit section is
            ' interpreted as a signed offset.
            Return Me.bv.getSigned(bvLocalTimeOffset)
        End Get
        Set(ByVal value As Integer)
            Me.bv(bvLocalTimeOffset) = value
        End Set
    End Property
    ''' <summary>
    ''' Both sides are read through the signed getter, so the current and default offsets are
    ''' compared as signed numbers.
    ''' </summary>
    Public Function ShouldSerializeLocalTimeOffset() As Boolean
        Return Me.LocalTimeOffset <> Me.DefaultParameter.LocalTimeOffset
    End Function

End Class

''' <summary>
''' Only ConvertFrom is overridden, so the sub-property listing is left to the base converter.
''' </summary>
Public Class CLocalTimeOffsetTypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim o As Object
        o = MyBase.ConvertFrom(context, culture, value)
        If TypeOf o Is CExpandableParameter Then
            o = New CLocalTimeOffsetParameter(CType(o, CExpandableParameter).Data)
        End If
        Return o
    End Function
End Class
