' Packs the settings of one action into bit fields of a single ULong and exposes each field as a
' typed property for a property-grid editor. Every property reads or writes a shared Section
' through the base class's indexer or Bool accessor, so all of them share the one stored word.
' Bits 31..28 (chain flag and action type) apply to every action. Bits 47..32 and 27..0 are reused
' by the Write, Message/Poll, Copy and fallback properties, so which of those mean anything
' depends on ActionType. Each ShouldSerializeX compares its property with a fresh
' DefaultParameter, and CActionTypeConverter rewraps converted values as CActionParameter.
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration
Imports EllaNex.Utilities

''' <summary>
''' The TypeConverter attribute routes grid conversions through CActionTypeConverter, so an edited
''' value comes back as this class rather than as the base parameter type.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(CActionTypeConverter))> Public Class CActionParameter
  Inherits CExpandableParameter

#Region "This code defines bits in the action parameter word"
  ''' <summary>
  ''' Each Section spans from its first argument down to its second, both included, so (31, 31) is a
  ''' single bit. The two fallback slots each take a 2-bit type and a 6-bit poll type in bits
  ''' 47..32. These are the same bits that bvWriteHigh uses, so setting WriteData overwrites both
  ''' fallbacks and the reverse.
  ''' </summary>
  Private Shared bvFallback2Type As Section = CreateSection(47, 46)
  Private Shared bvFallback2PollType As Section = CreateSection(45, 40)
  Private Shared bvFallback1Type As Section = CreateSection(39, 38)
  Private Shared bvFallback1PollType As Section = CreateSection(37, 32)

  Private Shared bvChain As Section = CreateSection(31, 31)
  Private Shared bvActionType As Section = CreateSection(30, 28)

  ''' <summary>
  ''' Copy layout: a 4-bit port count, 4-bit modules (enough for the 16 eModule values) and 8-bit
  ''' ports. These bits overlap the Write, Message and Poll layouts below.
  ''' </summary>
  Private Shared bvCopyPortCount As Section = CreateSection(27, 24)
  Private Shared bvCopyDestinationModule As Section = CreateSection(23, 20)
  Private Shared bvCopyDestinationPort As Section = CreateSection(19, 12)
  Private Shared bvCopySourceModule As Section = CreateSection(11, 8)
  Private Shared bvCopySourcePort As Section = CreateSection(7, 0)

  ''' <summary>
  ''' The 32-bit WriteData value is split around the module and port fields: its upper 16 bits go to
  ''' 47..32 and its lower 16 bits to 15..0.
  ''' </summary>
  Private Shared bvWriteHigh As Section = CreateSection(47, 32)

  Private Shared bvWriteModule As Section = CreateSection(27, 24)
  Private Shared bvWritePort As Section = CreateSection(23, 16)
  Private Shared bvWriteLow As Section = CreateSection(15, 0)

  ''' <summary>
  ''' The Message layout uses only bits 27..24; with format Poll, the poll fields below fill bits
  ''' 23..0.
  ''' </summary>
  Private Shared bvMessageOrigin As Section = CreateSection(27, 26)
  Private Shared bvMessageFormat As Section = CreateSection(25, 24)

  Private Shared bvPollTransport As Section = CreateSection(27, 26)
  Private Shared bvPollType As Section = CreateSection(23, 16)
  Private Shared bvPollLogCategory As Section = CreateSection(15, 14)
  Private Shared bvReserved1 As Section = CreateSection(13, 10)
  Private Shared bvPollLog As Section = CreateSection(9, 9)
  Private Shared bvPollDoNotTransmit As Section = CreateSection(8, 8)
  Private Shared bvReserved2 As Section = CreateSection(7, 4)
  Private Shared bvPollImmediate As Section = CreateSection(3, 3)
  Private Shared bvPollUpdate As Section = CreateSection(2, 2)
  Private Shared bvPollLESAck As Section = CreateSection(1, 1)
  Private Shared bvPollAlarm As Section = CreateSection(0, 0)
#End Region

  ''' <summary>
  ''' Builds the parameter from a raw word, handing it to the base class as given.
  ''' </summary>
  Public Sub New(ByVal Value As ULong)
    MyBase.New(Value)
  End Sub

  ''' <summary>
  ''' Builds the parameter from an element of a CParameters set; locating the word there is left to
  ''' the base constructor.
  ''' </summary>
  Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As Integer)
    MyBase.New(Parameters, ConfigElement)
  End Sub

#Region "This code defines the functions to do the correct editor handling of this parameter"

  ''' <summary>
  ''' Returns a new instance built from the base class's DefaultValue. Each ShouldSerialize call
  ''' below therefore creates its own default object and compares one field of it; nothing is
  ''' cached.
  ''' </summary>
  Public Function DefaultParameter() As CActionParameter
    Return New CActionParameter(DefaultValue())
  End Function

#End Region

#Region "Properties to get and set components of the action parameter"

  ''' <summary>
  ''' Stored in a 3-bit field, so values 5..7 can sit in the word and come back from ActionType as
  ''' undeclared enum values, because CType does not check them.
  ''' </summary>
  Public Enum eActionType
    None
    Write
    Read
    Message
    Copy
  End Enum

  ''' <summary>
  ''' Repaint makes the grid redraw every property after a change, which matters because many
  ''' properties here read overlapping bits of the same word.
  ''' </summary>
  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Also execute action following this one")>
  Public Property ChainToNext() As Boolean
    Get
      Return Bool(bvChain)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvChain) = value
    End Set
  End Property

  ''' <summary>
  ''' Under the ComponentModel ShouldSerialize naming convention, the grid and designers call this
  ''' to decide whether ChainToNext differs from the default and should be shown bold or saved.
  ''' </summary>
  Public Function ShouldSerializeChainToNext() As Boolean
    Return ChainToNext <> DefaultParameter().ChainToNext
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Type of action to perform")>
  Public Property ActionType() As eActionType
    Get
      Return CType(Me(bvActionType), eActionType)
    End Get
    Set(ByVal value As eActionType)
      ' Only bits 30..28 change; the type-specific fields keep whatever they held for the previous
      ' type.
      Me(bvActionType) = CInt(value)
    End Set
  End Property

  Public Function ShouldSerializeActionType() As Boolean
    Return ActionType <> DefaultParameter().ActionType
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Module to read from or write to (only when ActionType=Read or ActionType=Write)")>
  Public Property WriteModule() As eModule
    Get
      ' Bits 27..24 are also CopyPortCount and the message fields, so on a Copy action this
      ' returns the port count read as a module number.
      Return CType(Me(bvWriteModule), eModule)
    End Get
    Set(ByVal value As eModule)
      Me(bvWriteModule) = CInt(value)
    End Set
  End Property

  Public Function ShouldSerializeWriteModule() As Boolean
    Return WriteModule <> DefaultParameter().WriteModule
  End Function

  ''' <summary>
  ''' The CHexByteTypeConverter attribute controls how the grid shows and parses this 8-bit value in
  ''' bits 23..16.
  ''' </summary>
  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.TypeConverter(GetType(CHexByteTypeConverter)),
   System.ComponentModel.Description("Hexadecimal port number to read from or write to (only when ActionType=Read or ActionType=Write)")>
  Public Property WritePort() As Integer
    Get
      Return Me(bvWritePort)
    End Get
    Set(ByVal value As Integer)
      Me(bvWritePort) = value
    End Set
  End Property

  Public Function ShouldSerializeWritePort() As Boolean
    Return WritePort <> DefaultParameter().WritePort
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Data to write to port (only when ActionType=Write)")>
  Public Property WriteData() As Integer
    Get
      ' Read into Longs so the 16-bit shift below cannot overflow an Integer.
      Dim WriteHigh As Long = Me(bvWriteHigh)
      Dim WriteLow As Long = Me(bvWriteLow)

      ' Recombines the halves and masks the result to 32 bits so Convert.ToUInt32 accepts it, then
      ' passes it to CUtilities.UInt32ToInt32 for an Integer result. Example: high &H1234 and low
      ' &H5678 give &H12345678.
      Return CUtilities.UInt32ToInt32(System.Convert.ToUInt32(((WriteHigh << 16) Or WriteLow) And &HFFFFFFFFL))
    End Get
    Set(ByVal value As Integer)
      ' Shifting a signed value keeps its sign bits, so the And &HFFFF mask holds each half to 16
      ' bits. Example: -1 stores &HFFFF in both halves, and &H12345678 stores &H1234 high and
      ' &H5678 low.
      Me(bvWriteHigh) = (value >> 16) And &HFFFF
      Me(bvWriteLow) = value And &HFFFF
    End Set
  End Property

  Public Function ShouldSerializeWriteData() As Boolean
    Return WriteData <> DefaultParameter().WriteData
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Module which appears to originate message (only when ActionType=Message)")>
  Public Property MessageOrigin() As eMessageOrigin
    Get
      Return CType(Me(bvMessageOrigin), eMessageOrigin)
    End Get
    Set(ByVal value As eMessageOrigin)
      Me(bvMessageOrigin) = CInt(value)
    End Set
  End Property

  Public Function ShouldSerializeMessageOrigin() As Boolean
    Return MessageOrigin <> DefaultParameter().MessageOrigin
  End Function

  ''' <summary>
  ''' Values 0..3 fill the 2-bit origin field exactly.
  ''' </summary>
  Public Enum eMessageOrigin
    None
    Air
    RS232
    IAM
  End Enum

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Type of message to send (only when ActionType=Message)")>
  Public Property MessageFormat() As eMessageFormat
    Get
      Return CType(Me(bvMessageFormat), eMessageFormat)
    End Get
    Set(ByVal value As eMessageFormat)
      Me(bvMessageFormat) = CInt(value)
    End Set
  End Property

  Public Function ShouldSerializeMessageFormat() As Boolean
    Return MessageFormat <> DefaultParameter().MessageFormat
  End Function

  ''' <summary>
  ''' Declaration order sets the stored values: User 0, Reserved 1, Poll 2, Terminal 3. The Reserved
  ''' entry keeps Poll and Terminal at their numbers.
  ''' </summary>
  Public Enum eMessageFormat
    User
    Reserved
    Poll
    Terminal
  End Enum

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Type of poll to send (only when ActionType=Message and MessageFormat=Poll)")>
  Public Property PollType() As ePollType
    Get
      Return CType(Me(bvPollType), ePollType)
    End Get
    Set(ByVal value As ePollType)
      Me(bvPollType) = CInt(value)
    End Set
  End Property

  Public Function ShouldSerializePollType() As Boolean
    Return PollType <> DefaultParameter().PollType
  End Function

  ''' <summary>
  ''' Members are numbered by position, and each name carries its hex number (Poll3F is &amp;H3F).
  ''' The reserved entries hold places so that later polls keep matching values. The 64 values fit
  ''' the 6-bit fallback poll fields.
  ''' </summary>
  Public Enum ePollType
    Poll0
    Poll1
    Reserved2
    Poll3
    Reserved4
    Reserved5
    Reserved6
    Poll7
    Poll8
    Poll9
    PollA
    PollB
    PollC
    PollD
    PollE
    ReservedF
    Poll10
    Poll11
    Poll12
    Poll13
    Poll14
    Poll15
    Reserved16
    Reserved17
    Reserved18
    Reserved19
    Reserved1A
    Reserved1B
    Reserved1C
    Reserved1D
    Reserved1E
    Reserved1F
    Poll20
    Poll21
    Poll22
    Poll23
    Poll24
    Poll25
    Poll26
    Poll27
    Poll28
    Poll29
    Poll2A
    Poll2B
    Poll2C
    Poll2D
    Poll2E
    Poll2F
    Poll30
    Poll31
    Poll32
    Poll33
    Poll34
    Poll35
    Poll36
    Poll37
    Poll38
    Poll39
    Poll3A
    Poll3B
    Poll3C
    Poll3D
    Poll3E
    Poll3F
  End Enum

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Transmit poll over air (only when ActionType=Message and MessageFormat=Poll)")>
  Public Property PollTransmit() As Boolean ' Polarity inversion.
    Get
      ' A cleared do-not-transmit bit reads as True, so a word with that bit at 0 transmits the
      ' poll.
      Return Not Bool(bvPollDoNotTransmit)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvPollDoNotTransmit) = Not value
    End Set
  End Property

  Public Function ShouldSerializePollTransmit() As Boolean
    Return PollTransmit <> DefaultParameter().PollTransmit
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Send poll immediately (only when ActionType=Message and MessageFormat=Poll)")>
  Public Property PollImmediate() As Boolean
    Get
      ' PollImmediate, PollUpdate, PollLESAck and PollAlarm take bits 3..0 in that order, with no
      ' inversion.
      Return Bool(bvPollImmediate)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvPollImmediate) = value
    End Set
  End Property

  Public Function ShouldSerializePollImmediate() As Boolean
    Return PollImmediate <> DefaultParameter().PollImmediate
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
  System.ComponentModel.Description("Update poll before transmit (only when ActionType=Message and MessageFormat=Poll)")>
  Public Property PollUpdate() As Boolean
    Get
      Return Bool(bvPollUpdate)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvPollUpdate) = value
    End Set
  End Property

  Public Function ShouldSerializePollUpdate() As Boolean
    Return PollUpdate <> DefaultParameter().PollUpdate
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Request LES acknowledgement (only when ActionType=Message and MessageFormat=Poll)")>
  Public Property PollLESAck() As Boolean
    Get
      Return Bool(bvPollLESAck)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvPollLESAck) = value
    End Set
  End Property

  Public Function ShouldSerializePollLESAck() As Boolean
    Return PollLESAck <> DefaultParameter().PollLESAck
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Send poll as alarm message (only when ActionType=Message and MessageFormat=Poll)")>
  Public Property PollAlarm() As Boolean
    Get
      Return Bool(bvPollAlarm)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvPollAlarm) = value
    End Set
  End Property

  Public Function ShouldSerializePollAlarm() As Boolean
    Return PollAlarm <> DefaultParameter().PollAlarm
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Write poll to data log (only when ActionType=Message and MessageFormat=Poll)")>
  Public Property PollLog() As Boolean
    Get
      Return Bool(bvPollLog)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvPollLog) = value
    End Set
  End Property

  Public Function ShouldSerializePollLog() As Boolean
    Return PollLog <> DefaultParameter().PollLog
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Category of data log to write to (only when ActionType=Message and MessageFormat=Poll)")>
  Public Property PollLogCategory() As ePollLogCategory
    Get
      ' The 2-bit field holds exactly the four categories, with Category1 stored as 0.
      Return CType(Me(bvPollLogCategory), ePollLogCategory)
    End Get
    Set(ByVal value As ePollLogCategory)
      Me(bvPollLogCategory) = CInt(value)
    End Set
  End Property

  Public Function ShouldSerializePollLogCategory() As Boolean
    Return PollLogCategory <> DefaultParameter().PollLogCategory
  End Function

  Public Enum ePollLogCategory
    Category1
    Category2
    Category3
    Category4
  End Enum

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Means by which message can be sent (only when ActionType=Message and MessageFormat=Poll)")>
  Public Property PollTransport() As eTransport
    Get
      ' Same bits as MessageOrigin (27..26), so setting one changes the other. Example: an Air
      ' origin (1) reads here as GprsOrDplus.
      Return CType(Me(bvPollTransport), eTransport)
    End Get
    Set(ByVal value As eTransport)
      Me(bvPollTransport) = CInt(value)
    End Set
  End Property

  Public Function ShouldSerializePollTransport() As Boolean
    Return PollTransport <> DefaultParameter().PollTransport
  End Function

  ''' <summary>
  ''' Order sets the stored values: DplusOnly 0, GprsOrDplus 1, Reserved 2, GprsOnly 3.
  ''' </summary>
  Public Enum eTransport
    DplusOnly
    GprsOrDplus
    Reserved
    GprsOnly
  End Enum

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Module to copy from (only when ActionType=Copy)")>
  Public Property CopySourceModule() As eModule
    Get
      ' Copy source module is in bits 11..8 and its port in 7..0. For other action types these
      ' bits hold WriteLow or the poll flags, so those values show up here as well.
      Return CType(Me(bvCopySourceModule), eModule)
    End Get
    Set(ByVal value As eModule)
      Me(bvCopySourceModule) = CInt(value)
    End Set
  End Property

  Public Function ShouldSerializeCopySourceModule() As Boolean
    Return CopySourceModule <> DefaultParameter().CopySourceModule
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Hexadecimal port number to copy from (only when ActionType=Copy)"),
   System.ComponentModel.TypeConverter(GetType(CHexByteTypeConverter))>
  Public Property CopySourcePort() As Integer
    Get
      Return Me(bvCopySourcePort)
    End Get
    Set(ByVal value As Integer)
      Me(bvCopySourcePort) = value
    End Set
  End Property

  Public Function ShouldSerializeCopySourcePort() As Boolean
    Return CopySourcePort <> DefaultParameter().CopySourcePort
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Module to copy to (only when ActionType=Copy)")>
  Public Property CopyDestinationModule() As eModule
    Get
      Return CType(Me(bvCopyDestinationModule), eModule)
    End Get
    Set(ByVal value As eModule)
      Me(bvCopyDestinationModule) = CInt(value)
    End Set
  End Property

  Public Function ShouldSerializeCopyDestinationModule() As Boolean
    Return CopyDestinationModule <> DefaultParameter().CopyDestinationModule
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Hexadecimal port number to copy to (only when ActionType=Copy)"),
   System.ComponentModel.TypeConverter(GetType(CHexByteTypeConverter))>
  Public Property CopyDestinationPort() As Integer
    Get
      Return Me(bvCopyDestinationPort)
    End Get
    Set(ByVal value As Integer)
      Me(bvCopyDestinationPort) = value
    End Set
  End Property

  Public Function ShouldSerializeCopyDestinationPort() As Boolean
    Return CopyDestinationPort <> DefaultParameter().CopyDestinationPort
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Number of ports to copy (only when ActionType=Copy)")>
  Public Property CopyPortCount() As Integer
    Get
      ' A 4-bit field, so counts 0..15 can be stored; it shares bits 27..24 with WriteModule and
      ' the message fields.
      Return Me(bvCopyPortCount)
    End Get
    Set(ByVal value As Integer)
      Me(bvCopyPortCount) = value
    End Set
  End Property

  ''' <summary>
  ''' Named after CopyPorts rather than the property. The private ShouldSerializeCopyPortCount below
  ''' forwards to it, so the name matching CopyPortCount gives the same answer.
  ''' </summary>
  Public Function ShouldSerializeCopyPorts() As Boolean
    Return CopyPortCount <> DefaultParameter().CopyPortCount
  End Function

  Private Function ShouldSerializeCopyPortCount() As Boolean
    Return ShouldSerializeCopyPorts()
  End Function

  ''' <summary>
  ''' The 16 members are numbered 0..&amp;HF by position, matching the 4-bit module fields, and
  ''' reserved entries keep later modules at their numbers. CAlarmParameter declares its own eModule
  ''' with the same members.
  ''' </summary>
  Public Enum eModule
    TerminalInfo
    Reserved01
    Alarm
    Timer
    Air
    GPS
    IAM
    Reserved07
    Config
    UnitControl
    Geofence
    Datalog
    AppController
    Modbus
    Reserved0E
    Reserved0F
  End Enum

  ''' <summary>
  ''' Stored in the 2-bit fallback type fields, so the four values fill the range exactly.
  ''' </summary>
  Public Enum eFallbackType
    None
    LongBurst
    GPRS
    ExtendedBurst
  End Enum

  ''' <summary>
  ''' Fallback slot 1 uses bits 39..32 and slot 2 uses bits 47..40, both inside the upper half of
  ''' WriteData.
  ''' </summary>
  Public Property Fallback1Type() As eFallbackType
    Get
      Return CType(Me(bvFallback1Type), eFallbackType)
    End Get
    Set(ByVal value As eFallbackType)
      Me(bvFallback1Type) = CInt(value)
    End Set
  End Property

  Public Property Fallback1PollType() As ePollType
    Get
      Return CType(Me(bvFallback1PollType), ePollType)
    End Get
    Set(ByVal value As ePollType)
      Me(bvFallback1PollType) = CInt(value)
    End Set
  End Property

  Public Property Fallback2Type() As eFallbackType
    Get
      Return CType(Me(bvFallback2Type), eFallbackType)
    End Get
    Set(ByVal value As eFallbackType)
      Me(bvFallback2Type) = CInt(value)
    End Set
  End Property

  Public Property Fallback2PollType() As ePollType
    Get
      Return CType(Me(bvFallback2PollType), ePollType)
    End Get
    Set(ByVal value As ePollType)
      Me(bvFallback2PollType) = CInt(value)
    End Set
  End Property

#End Region

End Class

Public Class CActionTypeConverter
  Inherits CExpandableParameterTypeConverter

  ''' <summary>
  ''' Lets the base converter parse the value, then rebuilds a CActionParameter from its Data word
  ''' so the grid gets this class's properties. Any other result, such as Nothing, is passed back
  ''' unchanged.
  ''' </summary>
  Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
    Dim Result As Object = MyBase.ConvertFrom(context, culture, value)
    If TypeOf Result Is CExpandableParameter Then
      Result = New CActionParameter(CType(Result, CExpandableParameter).Data)
    End If
    Return Result
  End Function

End Class
