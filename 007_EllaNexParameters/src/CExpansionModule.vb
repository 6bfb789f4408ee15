' Describes a packed parameter that holds the types of two expansion modules and an auto-detect
' flag, and supplies the type converter that lets a property grid show it as expandable
' sub-properties. The converter first lets the base converter parse the input, then rewraps the
' resulting bits in CExpansionModuleParameter so the typed properties appear. Each property reads
' or writes its bit section through the base bv indexer. Each ShouldSerialize method compares
' against a fresh default instance, so only changed fields are persisted or shown in bold.
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.ComponentModel

Imports EllaNex.Bits
Imports EllaNex.Configuration
Imports EllaNex.Utilities

''' <summary>
''' [03...00] Type of expansion module ... 0x00 DDM-1305;
''' [11...08] Type of expansion module ... 0x00 DDM-1305;
''' [31...31] Automatically detect the type of expansion module installed
''' </summary>
<TypeConverter(GetType(CExpansionModuleTypeConverter))> _
Public Class CExpansionModuleParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Module 1 uses bits 3..0 and module 2 uses bits 11..8, four bits each, so each enum needs
    ''' sixteen members. Auto-detect is the single top bit 31.
    ''' </summary>
    Private Shared bvModule1Type As CBits.Section = CBits.CreateSection(3, 0)
    Private Shared bvModule2Type As CBits.Section = CBits.CreateSection(11, 8)
    Private Shared bvAutoDetect As CBits.Section = CBits.CreateSection(31, 31)

    ''' <summary>
    ''' All sixteen 4-bit codes have a member, so any stored value casts to a named entry, and an
    ''' unnamed code shows as ReservedN where N is the code.
    ''' </summary>
    Public Enum EModule1Type
        None = 0
        CANBUS = 1
        RS485 = 2
        GLONASS = 3
        Reserved4
        Reserved5
        Reserved6
        Reserved7
        Reserved8
        Reserved9
        Reserved10
        Reserved11
        Reserved12
        Reserved13
        Reserved14
        Reserved15
    End Enum

    ''' <summary>
    ''' Codes 1 and 2 are reserved for the second slot, so only None and GLONASS carry meaning
    ''' there.
    ''' </summary>
    Public Enum EModule2Type
        None = 0
        Reserved1
        Reserved2
        GLONASS = 3
        Reserved4
        Reserved5
        Reserved6
        Reserved7
        Reserved8
        Reserved9
        Reserved10
        Reserved11
        Reserved12
        Reserved13
        Reserved14
        Reserved15
    End Enum

    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Builds a new instance from the base DefaultValue on every call, and the ShouldSerialize
    ''' methods use it as their comparison baseline.
    ''' </summary>
    Function DefaultParameter() As CExpansionModuleParameter
        Return New CExpansionModuleParameter(DefaultValue)
    End Function


    ''' <summary>
    ''' Marked read-only for the property grid, so the field is displayed there but not edited. Code
    ''' can still use the setter.
    ''' </summary>
    <Description("[03...00] The type of expansion module installed"), RefreshProperties(RefreshProperties.Repaint), [ReadOnly](True)> _
    Public Property Module1Type() As EModule1Type
        Get
            Return CType(Me.bv(CExpansionModuleParameter.bvModule1Type), EModule1Type)
        End Get
        Set(ByVal value As EModule1Type)
            Me.bv(CExpansionModuleParameter.bvModule1Type) = CInt(value)
        End Set
    End Property
    ''' <summary>
    ''' Returns True only when the module type differs from the default's, which also decides bold
    ''' display in the grid.
    ''' </summary>
    Public Function ShouldSerializeModule1Type() As Boolean
        Return Me.Module1Type <> Me.DefaultParameter.Module1Type
    End Function


    <Description("[11...08] The type of expansion module installed"), RefreshProperties(RefreshProperties.Repaint), [ReadOnly](True)> _
    Public Property Module2Type() As EModule2Type
        Get
            Return CType(Me.bv(CExpansionModuleParameter.bvModule2Type), EModule2Type)
        End Get
        Set(ByVal value As EModule2Type)
            Me.bv(CExpansionModuleParameter.bvModule2Type) = CInt(value)
        End Set
    End Property
    Public Function ShouldSerializeModule2Type() As Boolean
        Return Me.Module2Type <> Me.DefaultParameter.Module2Type
    End Function

    <Description("[31...31] Automatically detect the type of expansion module installed"), RefreshProperties(RefreshProperties.Repaint), [ReadOnly](True)> _
    Public Property AutoDetect() As Boolean
        Get
            Return Me.bv(CExpansionModuleParameter.bvAutoDetect) <> 0
        End Get
        Set(ByVal value As Boolean)
            ' CInt(True) is -1 in Visual Basic, so the indexer receives -1 for a set flag. The
            ' getter treats any nonzero reading as True.
            Me.bv(CExpansionModuleParameter.bvAutoDetect) = CInt(value)
        End Set
    End Property
    Public Function ShouldSerializeAutoDetect() As Boolean
        Return Me.AutoDetect <> Me.DefaultParameter.AutoDetect
    End Function

End Class

Public Class CExpansionModuleTypeConverter
    Inherits CExpandableParameterTypeConverter

    ''' <summary>
    ''' The base conversion yields a generic parameter, and wrapping its Data here exposes the
    ''' module properties. Results of any other type are returned unchanged.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim o As Object
        o = MyBase.ConvertFrom(context, culture, value)
        If TypeOf o Is CExpandableParameter Then
            o = New CExpansionModuleParameter(CType(o, CExpandableParameter).Data)
        End If
        Return o
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection

        Dim pd As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        Dim sProperty() As String = { _
            "AutoDetect", _
            "Module2Type", _
            "Module1Type" _
        }
        ' Sort with a name array lists those properties first, in the given order, which here runs
        ' from the highest bit field down.
        Return pd.Sort(sProperty)
    End Function
End Class
