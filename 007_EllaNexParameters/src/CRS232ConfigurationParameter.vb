' Presents one packed serial-port configuration word as typed properties for a property grid, by
' reading and writing bit sections of the base class's bv vector. Two layouts share the word. In
' the old layout, bits 15..0 hold only the literal rate 9600 or 4800. In the new layout, bits 4..0
' hold an EBaud code, and bits 7..5, 11..8 and 15..12 hold parity, stop bits and data bits.
' IsOldFormat picks the layout on every get and set; in the old layout the framing properties
' report fixed values and ignore writes. The type converter rewraps edited values as this class
' and fixes the grid order.
#Region "Imports"

Imports System.ComponentModel
Imports System.Linq
Imports EllaNex.Bits
Imports EllaNex.Configuration

#End Region

#Region "Parameter"

<TypeConverter(GetType(CRS232ConfigurationTypeConverter))> _
Public Class CRS232ConfigurationParameter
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
    ''' Returns a new instance over the base class's DefaultValue. Each ShouldSerialize method
    ''' builds one per call and compares a single decoded property against it.
    ''' </summary>
    Public Function DefaultParameter() As CRS232ConfigurationParameter
        Return New CRS232ConfigurationParameter(Me.DefaultValue)
    End Function

    ''' <summary>
    ''' True when bits 15..0 read as exactly 9600 or 4800. Valid new-format settings never produce
    ''' these values: 9600 (0x2580) would decode as word length 2 with stop code 5, and 4800
    ''' (0x12C0) as word length 1 with parity code 6. Both fall outside the enums.
    ''' </summary>
    Private Function IsOldFormat() As Boolean

        Dim lBaudRate As Integer = Me.bv(bvOldBaudRate)

        If lBaudRate = 9600 OrElse lBaudRate = 4800 Then

            Return True

        Else

            Return False

        End If

    End Function

#End Region

#Region "Bit Vectors"

    ''' <summary>
    ''' This section spans the whole low 16 bits and overlaps every field below up to bit 15, so a
    ''' word can be in only one layout at a time.
    ''' </summary>
    Private Shared bvOldBaudRate As CBits.Section = CBits.CreateSection(15, 0)
    Private Shared bvNewBaudRate As CBits.Section = CBits.CreateSection(4, 0)
    Private Shared bvParity As CBits.Section = CBits.CreateSection(7, 5)
    Private Shared bvStopBit As CBits.Section = CBits.CreateSection(11, 8)
    Private Shared bvWordLength As CBits.Section = CBits.CreateSection(15, 12)
    ''' <summary>
    ''' Bits 18 and 19 lie above the old 16-bit rate, so the poll flags read and write the same way
    ''' in both layouts.
    ''' </summary>
    Private Shared bvPollEnable As CBits.Section = CBits.CreateSection(18, 18)
    Private Shared bvFramedPollOnly As CBits.Section = CBits.CreateSection(19, 19)

#End Region

#Region "Parameters"

    ''' <summary>
    ''' These codes are stored in bits 4..0 in the new layout. The old layout can only represent
    ''' Baud4800 and Baud9600.
    ''' </summary>
    Public Enum EBaud
        Baud300 = 7
        Baud600 = 8
        Baud1200 = 9
        Baud1800 = 10
        Baud2400 = 11
        Baud3600 = 12
        Baud4800 = 13
        Baud7200 = 14
        Baud9600 = 15
        Baud14400 = 16
        Baud19200 = 17
        Baud38400 = 18
        Baud57600 = 19
        Baud115200 = 20
    End Enum

    <Description("Baud rate of serial port (must save to flash and restart before change effective)")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property BaudRate() As EBaud
        Get

            ' The old layout is tested by value first, and anything else is decoded as the new
            ' layout. Example: low bits 0x810F (word length 8, stop code 1, parity 0, rate code
            ' 15) are neither 9600 nor 4800, so this returns code 15, Baud9600.
            Select Case Me.bv(bvOldBaudRate)

                Case 9600

                    Return EBaud.Baud9600

                Case 4800

                    Return EBaud.Baud4800

                Case Else

                    Return Me.bv(bvNewBaudRate)

            End Select
        End Get

        Set(ByVal value As EBaud)
            ' This is a read-modify-write. The whole vector is copied out, one section is changed,
            ' and the vector is assigned back through bv so the base class receives the full
            ' updated word. Every setter in these classes follows this pattern.
            Dim lbv As CBits = Me.bv

            ' The setter never switches layouts; an old-format word stays old-format whatever
            ' value is assigned.
            If Me.IsOldFormat Then

                Select Case value

                    Case EBaud.Baud9600

                        lbv(bvOldBaudRate) = 9600

                    Case EBaud.Baud4800

                        lbv(bvOldBaudRate) = 4800

                    ' Other rates have no old-format encoding, so the word keeps its value, though
                    ' it is still written back below.
                    Case Else

                        ' Do Nothing

                End Select

            Else

                ' Only bits 4..0 change; the framing fields in bits 15..5 keep their values.
                lbv(bvNewBaudRate) = value

            End If

            Me.bv = lbv
        End Set
    End Property

    ''' <summary>
    ''' Under the property-grid convention, False shows the value as default and leaves it out of
    ''' serialization. The comparison is on the decoded rate, so words in different layouts count as
    ''' equal when they decode to the same code.
    ''' </summary>
    Public Overloads Function ShouldSerializeBaudRate() As Boolean
        Return (Me.BaudRate <> Me.DefaultParameter.BaudRate)
    End Function

    Public Enum EParity
        None = 0
        Even = 1
        Odd = 2
        Mark = 3
        Space = 4
    End Enum

    <Description("[07...05] Parity bit type (must save to flash and restart before change effective)")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property Parity() As EParity
        Get

            ' An old-format word has no parity field because bits 7..5 belong to the literal rate,
            ' so a fixed None is reported.
            If Me.IsOldFormat Then

                Return EParity.None

            Else

                Return Me.bv(bvParity)

            End If

        End Get

        Set(ByVal value As EParity)
            Dim lbv As CBits = Me.bv

            ' Writing parity into an old-format word would alter the literal rate bits, so the
            ' write is skipped.
            If Not Me.IsOldFormat Then

                lbv(bvParity) = value

            End If

            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeParity() As Boolean
        Return (Me.Parity <> Me.DefaultParameter.Parity)
    End Function

    Public Enum EStopBit
        Bit1 = 1
        Bit1_5 = 2
        Bit2 = 3
    End Enum

    <Description("[11...08] Number of stop bits (must save to flash and restart before change effective)")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property StopBit() As EStopBit
        Get

            If Me.IsOldFormat Then

                Return EStopBit.Bit1

            Else

                Return Me.bv(bvStopBit)

            End If
        End Get

        Set(ByVal value As EStopBit)
            Dim lbv As CBits = Me.bv

            If Not Me.IsOldFormat Then

                lbv(bvStopBit) = value

            End If

            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeStopBit() As Boolean
        Return (Me.StopBit <> Me.DefaultParameter.StopBit)
    End Function

    Public Enum EWordLength
        Bit5 = 5
        Bit6 = 6
        Bit7 = 7
        Bit8 = 8
    End Enum

    <Description("[15...12] Number of data bits (must save to flash and restart before change effective)")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property WordLength() As EWordLength
        Get

            If Me.IsOldFormat Then

                Return EWordLength.Bit8

            Else

                Return Me.bv(bvWordLength)
            End If
        End Get

        Set(ByVal value As EWordLength)
            Dim lbv As CBits = Me.bv

            If Not Me.IsOldFormat Then

                lbv(bvWordLength) = value

            End If

            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeWordLength() As Boolean
        Return (Me.WordLength <> Me.DefaultParameter.WordLength)
    End Function

    <Description("[18...18] Poll request from serial port generate poll response sent to air interface")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property PollForwarding() As Boolean
        Get
            Return Me.bv(bvPollEnable) <> 0
        End Get

        Set(ByVal value As Boolean)
            Dim lbv As CBits = Me.bv
            ' CInt(True) is -1 and CInt(False) is 0. The getter treats any nonzero section as
            ' True.
            lbv(bvPollEnable) = CInt(value)
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializePollForwarding() As Boolean
        Return Me.PollForwarding <> Me.DefaultParameter.PollForwarding
    End Function

    <Description("[19...19] Block forwarding of unframed poll request to air, if set")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property FramedPollOnly() As Boolean
        Get
            Return Me.bv(bvFramedPollOnly) <> 0
        End Get

        Set(ByVal value As Boolean)
            Dim lbv As CBits = Me.bv
            lbv(bvFramedPollOnly) = CInt(value)
            Me.bv = lbv
        End Set
    End Property

    Public Overloads Function ShouldSerializeFramedPollOnly() As Boolean
        Return Me.FramedPollOnly <> Me.DefaultParameter.FramedPollOnly
    End Function

#End Region

End Class

Public Class CRS232ConfigurationTypeConverter
    Inherits CExpandableParameterTypeConverter

    ''' <summary>
    ''' The base converter parses the value first. Any CExpandableParameter result is then rewrapped
    ''' around its Data, so the grid gets this class and its typed properties; other results pass
    ''' through unchanged.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        Dim lValue As Object

        lValue = MyBase.ConvertFrom(context, culture, value)

        If TypeOf lValue Is CExpandableParameter Then

            lValue = New CRS232ConfigurationParameter(CType(lValue, CExpandableParameter).Data)

        End If

        Return lValue

    End Function

    ''' <summary>
    ''' Returning True makes the grid show the value as an expandable node.
    ''' </summary>
    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection

        Dim lProps As ComponentModel.PropertyDescriptorCollection

        lProps = TypeDescriptor.GetProperties(value, attributes)

        ' Sort with a name array places these properties first, in this order. Any name that does
        ' not match a property falls to the alphabetical tail.
        Return lProps.Sort(New String() _
        { _
            "FramedPollOnly", _
            "PollForwarding", _
            "BaudRate", _
            "WordLength", _
            "StopBit", _
            "Parity" _
        })

    End Function

End Class

#End Region
