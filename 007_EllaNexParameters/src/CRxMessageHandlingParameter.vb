' Exposes the low four bits of a configuration word as Boolean switches. One stores received
' messages; the other three remove a message automatically when it enters the done, aged or failed
' state. Each property reads or rewrites one single-bit section of the base class's bv vector.
' Each ShouldSerialize method compares its property with a copy built from DefaultValue.
' CRxMessageHandlingTypeConverter, named by the attribute, supplies the grid expansion and
' ordering.
#Region "Imports"

Imports System.ComponentModel
Imports EllaNex.Bits
Imports EllaNex.Configuration

#End Region

#Region "Parameter"

<TypeConverter(GetType(CRxMessageHandlingTypeConverter))> _
Public Class CRxMessageHandlingParameter
    Inherits CExpandableParameter

#Region "Methods"

#Region "Constructors"

    ''' <summary>
    ''' This raw-word constructor is also used by DefaultParameter and by the type converter to wrap
    ''' converted Data.
    ''' </summary>
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

#End Region

    ''' <summary>
    ''' Builds a new instance over DefaultValue on every ShouldSerialize call.
    ''' </summary>
    Public Function DefaultParameter() As CRxMessageHandlingParameter
        Return New CRxMessageHandlingParameter(Me.DefaultValue)
    End Function

#End Region

#Region "Bit Vectors"

    ''' <summary>
    ''' Each flag owns one bit, 0 through 3. Higher bits are read back and rewritten unchanged by
    ''' every setter.
    ''' </summary>
    Private Shared bvStore As CBits.Section = CBits.CreateSection(0, 0)
    Private Shared bvRemoveDone As CBits.Section = CBits.CreateSection(1, 1)
    Private Shared bvRemoveAged As CBits.Section = CBits.CreateSection(2, 2)
    Private Shared bvRemoveFailed As CBits.Section = CBits.CreateSection(3, 3)

#End Region

#Region "Parameters"

    <Description("[00...00] Store messages in message database")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property Store() As Boolean
        Get
            Return Me.bv(bvStore) <> 0
        End Get

        Set(ByVal value As Boolean)
            ' The setter copies the vector, changes one bit and assigns it back. CInt(True) stores
            ' -1 and CInt(False) stores 0, and the getter reads any nonzero bit as True.
            Dim lbv As CBits = Me.bv
            lbv(bvStore) = CInt(value)
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeStore() As Boolean
        Return Me.Store <> Me.DefaultParameter.Store
    End Function

    <Description("[01...01] Automatically remove message when it enters done state")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property RemoveDone() As Boolean
        Get
            Return Me.bv(bvRemoveDone) <> 0
        End Get

        Set(ByVal value As Boolean)
            Dim lbv As CBits = Me.bv
            lbv(bvRemoveDone) = CInt(value)
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeRemoveDone() As Boolean
        Return Me.RemoveDone <> Me.DefaultParameter.RemoveDone
    End Function

    <Description("[02...02] Automatically remove message when it enters aged state")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property RemoveAged() As Boolean
        Get
            Return Me.bv(bvRemoveAged) <> 0
        End Get

        Set(ByVal value As Boolean)
            Dim lbv As CBits = Me.bv
            lbv(bvRemoveAged) = CInt(value)
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeRemoveAged() As Boolean
        Return Me.RemoveAged <> Me.DefaultParameter.RemoveAged
    End Function

    <Description("[03...03] Automatically remove message when it enters failed state")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property RemovedFailed() As Boolean
        Get
            Return Me.bv(bvRemoveFailed) <> 0
        End Get

        Set(ByVal value As Boolean)
            Dim lbv As CBits = Me.bv
            lbv(bvRemoveFailed) = CInt(value)
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeRemovedFailed() As Boolean
        Return Me.RemovedFailed <> Me.DefaultParameter.RemovedFailed
    End Function

#End Region

End Class

#End Region
