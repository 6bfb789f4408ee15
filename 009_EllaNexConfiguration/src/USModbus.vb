' Describes Modbus polling ports and turns each port into a device configuration, either as a
' nine-byte command or as a setmodcfg text line. Both outputs go through GetModbusFields, which
' packs polling priority and read/write mode into one configuration byte, maps the function to its
' Modbus code and converts the entered register address to a register number. The other classes
' supply fixed choice lists, each built on first access and then returned as the same shared
' instance: the eight selectable functions with their register prefixes, device addresses 1 to
' 255, and register counts 1 and 2.
Imports System.IO

''' <summary>
''' One configurable port. A new instance starts enabled, and a disabled port still produces a
''' command in which every field after the port index is zero.
''' </summary>
Public Class CModbusPort

#Region " Private Members "

    Private mEnabled As Boolean
    Private mName As String
    Private mModbusFunction As EModbusFunction
    Private mRegisterAddress As Integer
    Private mRegisterAddressBase As EModbusRegisterAddressBase
    Private mDeviceAddress As Integer
    Private mRegisterCount As Integer
    Private mPollingPriority As EModbusPollingPriority

#End Region

#Region " Construction "

    Public Sub New()
        mEnabled = True
    End Sub

    Public Sub New(ByVal ModbusPort As CModbusPort)
        mEnabled = ModbusPort.mEnabled
        mName = ModbusPort.mName
        mModbusFunction = ModbusPort.mModbusFunction
        mRegisterAddress = ModbusPort.mRegisterAddress
        mRegisterAddressBase = ModbusPort.mRegisterAddressBase
        mDeviceAddress = ModbusPort.mDeviceAddress
        mRegisterCount = ModbusPort.RegisterCount
        mPollingPriority = ModbusPort.mPollingPriority
    End Sub

    Public Sub New(ByVal Enabled As Boolean, ByVal Name As String, ByVal RegisterAddress As Integer, ByVal ModbusFunction As EModbusFunction, ByVal DeviceAddress As Integer, ByVal RegisterCount As Integer, ByVal PortIndex As Integer, ByVal PollingPriority As EModbusPollingPriority)
        mEnabled = Enabled
        mName = Name
        mRegisterAddress = RegisterAddress
        mModbusFunction = ModbusFunction
        mDeviceAddress = DeviceAddress
        mRegisterCount = RegisterCount
        mPollingPriority = PollingPriority
    End Sub

#End Region

#Region " Public Properties "

    Public Property Enabled() As Boolean
        Get
            Return mEnabled
        End Get
        Set(ByVal Enabled As Boolean)
            mEnabled = Enabled
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Name As String)
            mName = Name
        End Set
    End Property

    Public Property RegisterAddress() As Integer
        Get
            Return mRegisterAddress
        End Get
        Set(ByVal RegisterAddress As Integer)
            mRegisterAddress = RegisterAddress
        End Set
    End Property

    Public Property RegisterAddressBase() As EModbusRegisterAddressBase
        Get
            Return mRegisterAddressBase
        End Get
        Set(ByVal RegisterAddressBase As EModbusRegisterAddressBase)
            mRegisterAddressBase = RegisterAddressBase
        End Set
    End Property

    Public Property ModbusFunction() As EModbusFunction
        Get
            Return mModbusFunction
        End Get
        Set(ByVal ModbusFunction As EModbusFunction)
            mModbusFunction = ModbusFunction
        End Set
    End Property

    Public Property DeviceAddress() As Integer
        Get
            Return mDeviceAddress
        End Get
        Set(ByVal DeviceAddress As Integer)
            mDeviceAddress = DeviceAddress
        End Set
    End Property

    Public Property RegisterCount() As Integer
        Get
            Return mRegisterCount
        End Get
        Set(ByVal Value As Integer)
            mRegisterCount = Value
        End Set
    End Property

    Public Property PollingPriority() As EModbusPollingPriority
        Get
            Return mPollingPriority
        End Get
        Set(ByVal PollingPriority As EModbusPollingPriority)
            mPollingPriority = PollingPriority
        End Set
    End Property

    ''' <summary>
    ''' Command layout: byte 0 port index, 1 port configuration, 2 device address, 3 function, 4
    ''' and 5 register number high then low, 6 register count, 7 and 8 zero. The byte fields
    ''' must fit 0 to 255.
    ''' </summary>
    Public Function GetConfigCommand(ByVal PortIndex As Integer) As Byte()
        Dim PortConfiguration As Byte
        Dim ModbusFunction As Byte
        Dim RegisterNumber As Integer
        Dim ModbusConfigCommand() As Byte
        ' For example, an enabled port 3 with high priority, ReadHoldingRegister, device 17,
        ' address 40001 in base 1 and count 2 gives the bytes 03 81 11 03 00 00 02 00 00.
        If Enabled = True Then

            GetModbusFields(PortConfiguration, ModbusFunction, RegisterNumber)

            ModbusConfigCommand = New Byte(8) {}

            ModbusConfigCommand(0) = CType(PortIndex, Byte)
            ModbusConfigCommand(1) = PortConfiguration
            ModbusConfigCommand(2) = CType(mDeviceAddress, Byte)
            ModbusConfigCommand(3) = ModbusFunction
            ' The register number is written big-endian across bytes 4 and 5, so 4660 (0x1234)
            ' gives 0x12 and then 0x34.
            ModbusConfigCommand(4) = CType(((RegisterNumber >> 8) And &HFF), Byte)
            ModbusConfigCommand(5) = CType(RegisterNumber And &HFF, Byte)
            ModbusConfigCommand(6) = CType(mRegisterCount, Byte)
            ModbusConfigCommand(7) = 0
            ModbusConfigCommand(8) = 0

            Return ModbusConfigCommand

        Else

            ' A disabled port keeps only its index; all other bytes are zero whatever the stored
            ' settings.
            ModbusConfigCommand = New Byte(8) {}

            ModbusConfigCommand(0) = CType(PortIndex, Byte)
            ModbusConfigCommand(1) = 0
            ModbusConfigCommand(2) = 0
            ModbusConfigCommand(3) = 0
            ModbusConfigCommand(4) = 0
            ModbusConfigCommand(5) = 0
            ModbusConfigCommand(6) = 0
            ModbusConfigCommand(7) = 0
            ModbusConfigCommand(8) = 0

            Return ModbusConfigCommand

        End If
    End Function

    ''' <summary>
    ''' Writes the same fields as GetConfigCommand as one setmodcfg text line, optionally preceded
    ''' by a '#' line. The numbers are lowercase hex with no padding or prefix, so the example above
    ''' becomes "setmodcfg 3 81 11 3 0 2".
    ''' </summary>
    Public Sub WriteConfigCommand(ByVal Writer As StreamWriter, ByVal PortIndex As Integer, ByVal Comment As Boolean)

        Dim PortConfiguration As Byte
        Dim ModbusFunction As Byte
        Dim RegisterNumber As Integer

        If Comment Then
            ' The comment line shows the address as entered, in decimal and before base
            ' conversion, for example "# 40001 (name)".
            Writer.Write(String.Format("# {0} ({1})", mRegisterAddress, mName))
            Writer.WriteLine()
        End If

        If Enabled = True Then

            GetModbusFields(PortConfiguration, ModbusFunction, RegisterNumber)

            Writer.WriteLine(String.Format("setmodcfg {0:x} {1:x} {2:x} {3:x} {4:x} {5:x}", PortIndex, PortConfiguration, mDeviceAddress, ModbusFunction, RegisterNumber, mRegisterCount))

        Else

            ' A disabled port writes zeros for all five fields after the index, matching the
            ' zeroed bytes of GetConfigCommand.
            Writer.WriteLine(String.Format("setmodcfg {0:x} 0 0 0 0 0", PortIndex))

        End If

    End Sub

    ''' <summary>
    ''' Fills three outputs from the stored settings. Each output is assigned only in a matching
    ''' Case, so an unmatched value leaves what the caller passed in, which is zero for the fresh
    ''' locals both callers use.
    ''' </summary>
    Private Sub GetModbusFields(ByRef PortConfiguration As Byte, ByRef ModbusFunction As Byte, ByRef RegisterNumber As Integer)

        Select Case mPollingPriority
            Case EModbusPollingPriority.Low
                PortConfiguration = 0
            Case EModbusPollingPriority.High
                ' Bit 7 (0x80) marks high polling priority; low priority leaves it clear.
                PortConfiguration = &H80
        End Select

        Select Case mModbusFunction
            ' The low two bits give the mode: 1 for reads, 2 for repeated writes and 3 for one-off
            ' writes, ORed onto the priority bit. For example, high priority with
            ' PresetRegisterWriteOnce gives 0x83. ReadExceptionStatus sets no mode bits.
            Case EModbusFunction.ReadCoilStatus, EModbusFunction.ReadInputStatus, EModbusFunction.ReadHoldingRegister, EModbusFunction.ReadInputRegister
                PortConfiguration = CType(PortConfiguration Or &H1, Byte)
            Case EModbusFunction.ForceSingleCoilWriteRepeat, EModbusFunction.PresetRegisterWriteRepeat
                PortConfiguration = CType(PortConfiguration Or &H2, Byte)
            Case EModbusFunction.ForceSingleCoilWriteOnce, EModbusFunction.PresetRegisterWriteOnce
                PortConfiguration = CType(PortConfiguration Or &H3, Byte)
        End Select

        ' Standard Modbus function codes 1 to 7; the once and repeat variants share a code and
        ' differ only in the mode bits set above.
        Select Case mModbusFunction
            Case EModbusFunction.ReadCoilStatus
                ModbusFunction = &H1
            Case EModbusFunction.ReadInputStatus
                ModbusFunction = &H2
            Case EModbusFunction.ReadHoldingRegister
                ModbusFunction = &H3
            Case EModbusFunction.ReadInputRegister
                ModbusFunction = &H4
            Case EModbusFunction.ForceSingleCoilWriteOnce, EModbusFunction.ForceSingleCoilWriteRepeat
                ModbusFunction = &H5
            Case EModbusFunction.PresetRegisterWriteOnce, EModbusFunction.PresetRegisterWriteRepeat
                ModbusFunction = &H6
            Case EModbusFunction.ReadExceptionStatus
                ModbusFunction = &H7
        End Select

        ' Mod 10000 keeps the last four decimal digits, so 40001 becomes 1. Base 1 then subtracts
        ' one, giving register 0, while base 0 sends 1 unchanged. In base 1, an address of 0 or
        ' less skips the assignment and leaves the caller's zero.
        Select Case mRegisterAddressBase
            Case EModbusRegisterAddressBase.Base0
                RegisterNumber = mRegisterAddress Mod 10000
            Case EModbusRegisterAddressBase.Base1
                If mRegisterAddress > 0 Then
                    RegisterNumber = (mRegisterAddress Mod 10000) - 1
                End If
        End Select

    End Sub

#End Region

End Class

''' <summary>
''' Catalogue entry that pairs a function with its register prefix digit and display text. The
''' constructor is private, so the shared ModbusFunctions list holds the only instances.
''' </summary>
Public Class CModbusFunction

#Region " Private Attributes "

    Private Shared mModbusFunctions As List(Of CModbusFunction)

    Private mModbusFunction As EModbusFunction
    Private mRegisterPrefix As Integer
    Private mDescription As String

#End Region

#Region " Construction "

    Private Sub New(ByVal ModbusFunction As EModbusFunction, ByVal RegisterPrefix As Integer, ByVal Description As String)
        mModbusFunction = ModbusFunction
        mRegisterPrefix = RegisterPrefix
        mDescription = Description
    End Sub

#End Region

#Region " Public Properties "

    Public ReadOnly Property ModbusFunction() As EModbusFunction
        Get
            Return mModbusFunction
        End Get
    End Property

    Public ReadOnly Property RegisterPrefix() As Integer
        Get
            Return mRegisterPrefix
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return mDescription
        End Get
    End Property

    ''' <summary>
    ''' Searches the shared list linearly by enum value, and returns Nothing for a value not in the
    ''' list, such as ReadExceptionStatus.
    ''' </summary>
    Public Shared Function GetModbusFunction(ByVal FindModbusFunction As EModbusFunction) As CModbusFunction

        Dim ModbusFunction As CModbusFunction

        For Each ModbusFunction In ModbusFunctions
            If ModbusFunction.mModbusFunction = FindModbusFunction Then
                Return ModbusFunction
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Built once on first access with eight entries in display order, then returned as the same
    ''' list, so changes made by one caller are seen by every later caller. The holding-register
    ''' functions use prefix 4, and the input-register read uses 3.
    ''' </summary>
    Public Shared ReadOnly Property ModbusFunctions() As List(Of CModbusFunction)
        Get
            If mModbusFunctions Is Nothing Then
                mModbusFunctions = New List(Of CModbusFunction)
                mModbusFunctions.Add(New CModbusFunction(EModbusFunction.ReadCoilStatus, 0, "01 (0xxxxx) Read coil status"))
                mModbusFunctions.Add(New CModbusFunction(EModbusFunction.ReadInputStatus, 1, "02 (1xxxxx) Read input status"))
                mModbusFunctions.Add(New CModbusFunction(EModbusFunction.ReadHoldingRegister, 4, "03 (4xxxxx) Read holding register"))
                mModbusFunctions.Add(New CModbusFunction(EModbusFunction.ReadInputRegister, 3, "04 (3xxxxx) Read input register"))
                mModbusFunctions.Add(New CModbusFunction(EModbusFunction.ForceSingleCoilWriteOnce, 0, "05 (0xxxxx) Force single coil (write once)"))
                mModbusFunctions.Add(New CModbusFunction(EModbusFunction.ForceSingleCoilWriteRepeat, 0, "05 (0xxxxx) Force single coil (write repeat)"))
                mModbusFunctions.Add(New CModbusFunction(EModbusFunction.PresetRegisterWriteOnce, 4, "06 (4xxxxx) Preset register (write once)"))
                mModbusFunctions.Add(New CModbusFunction(EModbusFunction.PresetRegisterWriteRepeat, 4, "06 (4xxxxx) Preset register (write repeat)"))
            End If
            Return mModbusFunctions
        End Get
    End Property

#End Region

End Class

''' <summary>
''' Wraps one device address for a selection list; Description shows it in decimal and two-digit
''' hex, so 17 gives "17 (0x11)".
''' </summary>
Public Class CModbusDeviceAddress

#Region " Private Members "

    Private Shared mDeviceAddresses As List(Of CModbusDeviceAddress)

    Private mDeviceAddress As Integer

#End Region

#Region " Construction "

    Public Sub New(ByVal DeviceAddress As Integer)
        mDeviceAddress = DeviceAddress
    End Sub

#End Region

#Region " Public Properties "

    Public ReadOnly Property DeviceAddress() As Integer
        Get
            Return mDeviceAddress
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return (String.Format("{0:d} (0x{0:x2})", mDeviceAddress))
        End Get
    End Property

    ''' <summary>
    ''' Holds 255 entries for addresses 1 to 255, so address 0 is not offered; built once and shared
    ''' in the same way as the function list.
    ''' </summary>
    Public Shared ReadOnly Property DeviceAddresses() As List(Of CModbusDeviceAddress)
        Get
            If mDeviceAddresses Is Nothing Then
                mDeviceAddresses = New List(Of CModbusDeviceAddress)
                For DeviceAddress As Integer = 1 To 255
                    mDeviceAddresses.Add(New CModbusDeviceAddress(DeviceAddress))
                Next
            End If
            Return mDeviceAddresses
        End Get
    End Property

#End Region

End Class

''' <summary>
''' Wraps one register count for a selection list, shown in decimal.
''' </summary>
Public Class CModbusRegisterCount

#Region " Private Attributes "

    Private Shared mRegisterCounts As List(Of CModbusRegisterCount)
    Private mRegisterCount As Integer

#End Region

#Region " Construction "

    Public Sub New(ByVal RegisterCount As Integer)
        mRegisterCount = RegisterCount
    End Sub

#End Region

#Region " Public Properties "

    Public ReadOnly Property RegisterCount() As Integer
        Get
            Return mRegisterCount
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return (String.Format("{0:d}", mRegisterCount))
        End Get
    End Property

    ''' <summary>
    ''' Offers counts 1 and 2 only, built once and shared as the same list instance.
    ''' </summary>
    Public Shared ReadOnly Property RegisterCounts() As List(Of CModbusRegisterCount)
        Get
            If mRegisterCounts Is Nothing Then
                mRegisterCounts = New List(Of CModbusRegisterCount)
                For RegisterCount As Integer = 1 To 2
                    mRegisterCounts.Add(New CModbusRegisterCount(RegisterCount))
                Next
            End If
            Return mRegisterCounts
        End Get
    End Property

#End Region

End Class
