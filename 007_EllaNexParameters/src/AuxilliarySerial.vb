' Presents a serial-port configuration value in a property grid as four editable fields: baud
' rate, parity, stop bits and data bits. Each field lives in its own bit range, read and written
' through bv and a Shared Section. Several enums start above zero, so the stored number is the
' enum value rather than its position. ShouldSerialize checks compare each field numerically with
' the default built by DefaultParameter. The type converter rebuilds converted values as
' CAuxilliarySerialParameter and lists the fields from the highest bits down.
Imports System.ComponentModel
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration.CParameters
Imports EllaNex.Utilities

<TypeConverter(GetType(CAuxilliarySerialTypeConverter))> _
Public Class CAuxilliarySerialParameter
    Inherits CExpandableParameter

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As EllaNex.Configuration.CParameters, ByVal ConfigElement As EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Builds the default as a CRS232ConfigurationParameter from this parameter's default value;
    ''' the ShouldSerialize checks read fields from that object, one new instance per call.
    ''' </summary>
    Public Function DefaultParameter() As CRS232ConfigurationParameter
        Return New CRS232ConfigurationParameter(Me.DefaultValue())
    End Function

    ''' <summary>
    ''' Numbering starts at 7, from Baud300 = 7 up to Baud115200 = 20, so 9600 baud is stored as 15.
    ''' The 5-bit field holds 0 to 31, and values 0 to 6 and 21 to 31 have no name.
    ''' </summary>
    Public Enum EBaud
        Baud300 = 7
        Baud600
        Baud1200
        Baud1800
        Baud2400
        Baud3600
        Baud4800
        Baud7200
        Baud9600
        Baud14400
        Baud19200
        Baud38400
        Baud57600
        Baud115200
    End Enum

    Private Shared bvBaudRate As Section = CreateSection(4, 0)
    <Description("[04...00] Baud rate of serial port (must save to flash and restart before change effective)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property BaudRate() As EBaud
        Get
            Return bv(bvBaudRate)
        End Get
        Set(ByVal Value As EBaud)
            bv(bvBaudRate) = Value
        End Set
    End Property
    Function ShouldSerializeBaudRate() As Boolean
        ' Both sides are converted to Integer, so only the stored numbers are compared, whatever
        ' enum type the default object's property uses.
        Return CInt(BaudRate) <> CInt(DefaultParameter.BaudRate)
    End Function

    ''' <summary>
    ''' None = 0 through Space = 4, inside the 3-bit field of bits 7...5, which holds 0 to 7.
    ''' </summary>
    Public Enum EParity
        None
        Even
        Odd
        Mark
        Space
    End Enum

    Private Shared bvParity As Section = CreateSection(7, 5)
    <Description("[07...05] Parity bit type (must save to flash and restart before change effective)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Parity() As EParity
        Get
            Return bv(bvParity)
        End Get
        Set(ByVal Value As EParity)
            bv(bvParity) = Value
        End Set
    End Property
    Function ShouldSerializeParity() As Boolean
        Return CInt(Parity) <> CInt(DefaultParameter.Parity)
    End Function

    ''' <summary>
    ''' Bit1 = 1, Bit1_5 = 2, Bit2 = 3, so a stored 0 has no name.
    ''' </summary>
    Public Enum EStopBit
        Bit1 = 1
        Bit1_5
        Bit2
    End Enum

    Private Shared bvStopBit As Section = CreateSection(11, 8)
    <Description("[11...08] Number of stop bits (must save to flash and restart before change effective)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property StopBit() As EStopBit
        Get
            Return bv(bvStopBit)
        End Get
        Set(ByVal Value As EStopBit)
            bv(bvStopBit) = Value
        End Set
    End Property
    Function ShouldSerializeStopBit() As Boolean
        Return CInt(StopBit) <> CInt(DefaultParameter.StopBit)
    End Function

    ''' <summary>
    ''' Each name carries its own bit count as its value, from Bit5 = 5 through Bit8 = 8, in a 4-bit
    ''' field.
    ''' </summary>
    Public Enum EWordLength
        Bit5 = 5
        Bit6
        Bit7
        Bit8
    End Enum

    Private Shared bvWordLength As Section = CreateSection(15, 12)
    <Description("[15...12] Number of data bits (must save to flash and restart before change effective)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property WordLength() As EWordLength
        Get
            Return bv(bvWordLength)
        End Get
        Set(ByVal Value As EWordLength)
            bv(bvWordLength) = Value
        End Set
    End Property
    Function ShouldSerializeWordLength() As Boolean
        Return CInt(WordLength) <> CInt(DefaultParameter.WordLength)
    End Function

    Private Shared bvPollEnable As Section = CreateSection(18, 18)

End Class

Public Class CAuxilliarySerialTypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim RetVal As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf RetVal Is CExpandableParameter Then
            ' Rewrapping Data in this type keeps the serial-port child properties after a
            ' conversion.
            RetVal = New CAuxilliarySerialParameter(CType(RetVal, CExpandableParameter).Data)
        End If
        Return RetVal
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
        Dim collection As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        ' Listed from the highest field (bits 15...12) to the lowest (bits 4...0); any other
        ' properties follow alphabetically.
        Return collection.Sort(New String() {"WordLength", "StopBit", "Parity", "BaudRate"})
    End Function

End Class
