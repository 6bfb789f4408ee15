' Maps two single-bit switches of a serial-port mode word onto Boolean properties. Bit 0 forwards
' received alpha and numeric messages as ASCII, and bit 1 passes GPS NMEA output. Each setter
' copies the base class's bv vector, changes its bit and assigns the vector back. Each
' ShouldSerialize method compares its property with a copy built from DefaultValue.
#Region "Imports"

Imports System.ComponentModel
Imports System.Linq
Imports System.Text
Imports EllaNex.Bits
Imports EllaNex.Configuration

#End Region

#Region "Parameter"

<TypeConverter(GetType(CSerialPortModeTypeConverter))> _
Public Class CSerialPortModeParameter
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
    ''' Builds a new instance from DefaultValue on every ShouldSerialize call.
    ''' </summary>
    Public Function DefaultParameter() As CSerialPortModeParameter
        Return New CSerialPortModeParameter(Me.DefaultValue)
    End Function

#End Region

#Region "Bit Vectors"

    Private Shared bvPrinterOutput As CBits.Section = CBits.CreateSection(0, 0)
    Private Shared bvNMEAOutput As CBits.Section = CBits.CreateSection(1, 1)

#End Region

#Region "Parameters"

    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <Description("[00...00] Alpha and numeric messages received from air sent to serial port as ASCII")> _
    Public Property PrinterOutputEnable() As Boolean
        Get
            Return Me.bv(bvPrinterOutput) <> 0
        End Get

        Set(ByVal value As Boolean)
            Dim lbv As CBits = Me.bv
            ' CInt(True) stores -1 and CInt(False) stores 0. The getter reports any nonzero bit as
            ' True.
            lbv(bvPrinterOutput) = CInt(value)
            Me.bv = lbv
        End Set
    End Property

    ''' <summary>
    ''' A False result shows the property as default in the grid and leaves it out of designer
    ''' serialization.
    ''' </summary>
    Public Overloads Function ShouldSerializePrinterOutputEnable() As Boolean
        Return Me.PrinterOutputEnable <> Me.DefaultParameter.PrinterOutputEnable
    End Function

    <Description("[01...01] NMEA from GPS sent to serial port")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property NMEAOutputEnable() As Boolean
        Get
            Return Me.bv(bvNMEAOutput) <> 0
        End Get

        Set(ByVal value As Boolean)
            Dim lbv As CBits = Me.bv
            lbv(bvNMEAOutput) = CInt(value)
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeNMEAOutputEnable() As Boolean
        Return Me.NMEAOutputEnable <> Me.DefaultParameter.NMEAOutputEnable
    End Function

#End Region

End Class

#End Region
