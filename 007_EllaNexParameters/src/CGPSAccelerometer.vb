' Packs two settings into one parameter: an enable flag for a GPS-based accelerometer in bit 31,
' and a maximum delta between speed reports in bits 7..0, ranging from 0 to 255. A paired
' converter presents both as expandable grid properties. The converter rewraps parsed bits as this
' class, property access goes through the base bv indexer, and the ShouldSerialize methods compare
' against a new default instance.
Imports EllaNex.Bits
Imports EllaNex.Configuration
Imports EllaNex.Utilities
Imports System.ComponentModel

''' <summary>
'''[31...31] Enable GPS-based accelerometer 
'''[07...00] Maximum time delta between speed reports
''' </summary>
<TypeConverter(GetType(CGPSAccelerometerTypeConverter))> _
Public Class CGPSAccelerometerParameter
    Inherits CExpandableParameter

    Private Shared bvEnable As CBits.Section = CBits.CreateSection(31, 31)
    Private Shared bvMaxDelta As CBits.Section = CBits.CreateSection(7, 0)

    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Function DefaultParameter() As CGPSAccelerometerParameter
        Return New CGPSAccelerometerParameter(DefaultValue)
    End Function

    ''' <summary>
    ''' Display and parsing in the grid go through CSecondsTypeConverter, while the stored field is
    ''' still the 8-bit integer.
    ''' </summary>
    <Description("[07...00] Maximum time delta between speed reports"), RefreshProperties(RefreshProperties.Repaint), TypeConverter(GetType(CSecondsTypeConverter))> _
    Public Property MaxDelta() As Integer
        Get
            Return Me.bv(CGPSAccelerometerParameter.bvMaxDelta)
        End Get
        Set(ByVal value As Integer)
            Me.bv(CGPSAccelerometerParameter.bvMaxDelta) = value
        End Set
    End Property
    ''' <summary>
    ''' Returns True only when MaxDelta differs from the default's, which also controls bold display
    ''' in the grid.
    ''' </summary>
    Public Function ShouldSerializeMaxDelta() As Boolean
        Return Me.MaxDelta <> Me.DefaultParameter.MaxDelta
    End Function

    <Description("[31...31] Enable GPS-based accelerometer"), RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Enable() As Boolean
        Get
            Return Me.bv(CGPSAccelerometerParameter.bvEnable) <> 0
        End Get
        Set(ByVal value As Boolean)
            Me.bv(CGPSAccelerometerParameter.bvEnable) = CInt(value)
        End Set
    End Property
    Public Function ShouldSerializeEnable() As Boolean
        Return Me.Enable <> Me.DefaultParameter.Enable
    End Function

End Class

Public Class CGPSAccelerometerTypeConverter
    Inherits CExpandableParameterTypeConverter

    ''' <summary>
    ''' The base conversion yields a generic parameter, and wrapping its Data here restores the
    ''' typed Enable and MaxDelta properties.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim o As Object
        o = MyBase.ConvertFrom(context, culture, value)
        If TypeOf o Is CExpandableParameter Then
            o = New CGPSAccelerometerParameter(CType(o, CExpandableParameter).Data)
        End If
        Return o
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection

        Dim pd As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        ' Enable is listed before MaxDelta, which matches their bit positions from high to low.
        Dim sProperty() As String = {"Enable", "MaxDelta"}
        Return pd.Sort(sProperty)
    End Function
End Class
