' Splits a service-identifier word into an override flag in bit 31 and an 8-bit service identifier
' in bits 7..0, exposed as properties for the property grid. Setters rewrite the whole bv vector,
' and the ShouldSerialize methods compare with a copy built from DefaultValue.
#Region "Imports"

Imports System.ComponentModel
Imports EllaNex.Bits
Imports EllaNex.Configuration

#End Region

#Region "Parameter"

<TypeConverter(GetType(CServiceIDParameterTypeConverter))> _
Public Class CServiceIDParameter
    Inherits CExpandableParameter

#Region "Methods"

#Region "Constructors"

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

#End Region

    ''' <summary>
    ''' Returns a new instance over DefaultValue for the ShouldSerialize comparisons.
    ''' </summary>
    Public Function DefaultParameter() As CServiceIDParameter
        Return New CServiceIDParameter(Me.DefaultValue)
    End Function

#End Region

#Region "Bit Vectors"

    Private Shared bvEnable As CBits.Section = CBits.CreateSection(31, 31)
    ''' <summary>
    ''' Eight bits give SID codes 0 to 255. Bits 30..8 are read back and rewritten unchanged by both
    ''' setters.
    ''' </summary>
    Private Shared bvSID As CBits.Section = CBits.CreateSection(7, 0)

#End Region

#Region "Parameters"

    <Description("[31...31] Enable override of factory settings (if permitted by parameter 0E6)")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property Enable() As Boolean
        Get
            Return Me.bv(bvEnable) <> 0
        End Get

        Set(ByVal value As Boolean)
            Dim lbv As CBits = Me.bv
            ' CInt(True) is -1, and the getter tests only for nonzero.
            lbv(bvEnable) = CInt(value)
            Me.bv = lbv
        End Set
    End Property

    ''' <summary>
    ''' A False result shows the value as default in the grid and keeps it out of serialization.
    ''' </summary>
    Public Overloads Function ShouldSerializeEnable() As Boolean
        Return Me.Enable <> Me.DefaultParameter.Enable
    End Function

    <Description("[07...00] Service identifier")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property SID() As Integer
        Get
            Return Me.bv(bvSID)
        End Get

        Set(ByVal value As Integer)
            Dim lbv As CBits = Me.bv
            lbv(bvSID) = value
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeSID() As Boolean
        Return Me.SID <> Me.DefaultParameter.SID
    End Function

#End Region

End Class

#End Region
