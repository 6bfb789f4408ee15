' Exposes a single field of an expandable parameter: a two-bit RS-232 latch setting in bits 27 to
' 26. A converter rebuilds a generic parameter as this type so the field appears in the property
' grid. No other bits are mapped by this class.
Imports System.ComponentModel
Imports EllaNex.Configuration
Imports EllaNex.Bits

<TypeConverter(GetType(CIOLinesSetup2TypeConverter))> _
Public Class CIOLinesSetup2Parameter
    Inherits CExpandableParameter

    Private Shared bvRS232Latch As CBits.Section = CBits.CreateSection(27, 26)

    ''' <summary>
    ''' The section is two bits wide and can hold 0 to 3. Only 0 and 1 are named, so a stored 2 or 3
    ''' reads back as a value with no named member.
    ''' </summary>
    Public Enum ERS232LatchType
        None = 0
        FallingEdge = 1
    End Enum

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
    Public Function DefaultParameter() As CIOLinesSetup2Parameter
        Return New CIOLinesSetup2Parameter(DefaultValue)
    End Function

    <Description("[27...26] RS-232 line state latch")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property RS232Latch() As ERS232LatchType
        Get
            Return bv(bvRS232Latch)
        End Get
        Set(ByVal value As ERS232LatchType)
            bv(bvRS232Latch) = value
        End Set
    End Property
    ''' <summary>
    ''' True only when the latch setting differs from the one decoded from DefaultValue.
    ''' </summary>
    Public Function ShouldSerializeRS232Latch() As Boolean
        Return RS232Latch <> DefaultParameter.RS232Latch
    End Function

End Class

Public Class CIOLinesSetup2TypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Rebuilds the base converter's generic result from its Data as this type. This converter does
    ''' not override GetProperties, so the base converter decides how the properties are listed.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf result Is CExpandableParameter Then
            result = New CIOLinesSetup2Parameter(CType(result, CExpandableParameter).Data)
        End If
        Return result
    End Function
End Class
