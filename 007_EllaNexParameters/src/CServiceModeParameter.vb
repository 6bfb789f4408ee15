' Reads a service-mode word as an override flag in bit 31 and a one-bit mode in bit 0 that selects
' between the two EMode values. Each setter copies the bv vector, changes one section and assigns
' it back. Each ShouldSerialize method compares its property with a copy built from DefaultValue.
#Region "Imports"

Imports System.ComponentModel
Imports EllaNex.Bits
Imports EllaNex.Configuration

#End Region

#Region "Parameter"

<TypeConverter(GetType(CServiceModeParameterTypeConverter))> _
Public Class CServiceModeParameter
    Inherits CExpandableParameter

#Region "Methods"

#Region "Contstructors"

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

#End Region

    ''' <summary>
    ''' Builds a new instance from DefaultValue on each ShouldSerialize call.
    ''' </summary>
    Public Function DefaultParameter() As CServiceModeParameter
        Return New CServiceModeParameter(Me.DefaultValue)
    End Function

#End Region

#Region "Bit Vectors"

    Private Shared bvEnable As CBits.Section = CBits.CreateSection(31, 31)
    ''' <summary>
    ''' One bit is enough for the two EMode codes 0 and 1; a third mode would need a wider section.
    ''' </summary>
    Private Shared bvMode As CBits.Section = CBits.CreateSection(0, 0)

#End Region

#Region "Enum Declarations"

    Public Enum EMode
        DPlus = 0
        IsatM2M = 1
    End Enum

#End Region

#Region "Parameters"

    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <Description("[31...31] Enable override of factory settings (if permitted by parameter 0E6)")> _
    Public Property Enable() As Boolean
        Get
            Return Me.bv(bvEnable) <> 0
        End Get

        Set(ByVal value As Boolean)
            Dim lbv As CBits = Me.bv
            ' CInt(True) is -1, and the getter checks only for nonzero.
            lbv(bvEnable) = CInt(value)
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeEnable() As Boolean
        Return Me.Enable <> Me.DefaultParameter.Enable
    End Function

    <Description("[00...00] Service mode")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property Mode() As CServiceModeParameter.EMode
        Get
            ' The raw bit is returned as an EMode: 0 reads as DPlus and 1 as IsatM2M.
            Return Me.bv(bvMode)
        End Get

        Set(ByVal value As CServiceModeParameter.EMode)
            Dim lbv As CBits = Me.bv
            lbv(bvMode) = value
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeMode() As Boolean
        Return Me.Mode <> Me.DefaultParameter.Mode
    End Function

#End Region

End Class

#End Region
