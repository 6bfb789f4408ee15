' Exposes model information packed in one parameter: an LED swap flag at bit 31, an antenna-cut
' flag at bit 30, and an 8-bit model code at bits 7..0 that is rendered as text. The paired
' converter rebuilds parsed input as this class and orders the grid from the highest bit down.
' Unlike the other parameters, every ShouldSerialize method here returns True, so all three fields
' are always persisted and never compared to a default.
Imports EllaNex.Bits
Imports EllaNex.Configuration
Imports EllaNex.Utilities
Imports System.ComponentModel

''' <summary>
''' [31...31] Swap meaning of status LEDs as required by some models
''' [30...30] Enable Antenna Cut
''' [07...00] Model code expressed as 3 digit hex value Decimal equivalent
''' </summary>
<TypeConverter(GetType(CModelInfoTypeConverter))> _
Public Class CModelInfoParameter
    Inherits CExpandableParameter

    Private Shared bvRemapLEDs As CBits.Section = CBits.CreateSection(31, 31)
    Private Shared bvEnable As CBits.Section = CBits.CreateSection(30, 30)
    Private Shared bvModelInfo As CBits.Section = CBits.CreateSection(7, 0)

    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Function DefaultParameter() As CModelInfoParameter
        Return New CModelInfoParameter(DefaultValue)
    End Function


    ''' <summary>
    ''' Has no setter, so this flag can change only through the underlying value.
    ''' </summary>
    <Description("[31...31] Swap meaning of status LEDs as required by some models"), RefreshProperties(RefreshProperties.Repaint)> _
    Public ReadOnly Property RemapLEDs() As Boolean
        Get
            Return Me.bv(CModelInfoParameter.bvRemapLEDs) <> 0
        End Get
    End Property
    ''' <summary>
    ''' Always True, so the grid treats the value as non-default regardless of its contents.
    ''' </summary>
    Public Function ShouldSerializeRemapLEDs() As Boolean
        Return True
    End Function


    ''' <summary>
    ''' Has a setter but is marked read-only for the grid, so only code can change it.
    ''' </summary>
    <Description("[30...30] Enable Antenna Cut "), RefreshProperties(RefreshProperties.Repaint), [ReadOnly](True)> _
    Public Property Enable() As Boolean
        Get
            Return Me.bv(CModelInfoParameter.bvEnable) <> 0
        End Get
        Set(ByVal value As Boolean)
            Me.bv(CModelInfoParameter.bvEnable) = CInt(value)
        End Set
    End Property
    Public Function ShouldSerializeEnable() As Boolean
        Return True
    End Function


    <Description("[07...00] The model code portion of the ISN (3 digits following ""DCC""). See parameter x00 for serial number portion of the ISN."), RefreshProperties(RefreshProperties.Repaint)> _
   Public ReadOnly Property ModelCode() As String
        Get
            ' A code of 0 yields the text Unknown. Otherwise the x3 format gives three lowercase
            ' hex digits, so 26 becomes DCC01a and 255 becomes DCC0ff.
            Dim mc As Integer = Me.bv(CModelInfoParameter.bvModelInfo)
            If mc = 0 Then Return "Unknown"
            Return String.Format("DCC{0:x3}", mc)
        End Get
    End Property
    Public Function ShouldSerializeModelCode() As Boolean
        Return True
    End Function

End Class

Public Class CModelInfoTypeConverter
    Inherits CExpandableParameterTypeConverter

    ''' <summary>
    ''' Rewraps the base converter's generic result so RemapLEDs, Enable and ModelCode become
    ''' visible.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim o As Object
        o = MyBase.ConvertFrom(context, culture, value)
        If TypeOf o Is CExpandableParameter Then
            o = New CModelInfoParameter(CType(o, CExpandableParameter).Data)
        End If
        Return o
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection

        Dim pd As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        Dim sProperty() As String = { _
            "RemapLEDs", _
            "Enable", _
             "ModelCode" _
        }
        ' The sort lists the fields from bit 31 down to bits 7..0.
        Return pd.Sort(sProperty)
    End Function
End Class
