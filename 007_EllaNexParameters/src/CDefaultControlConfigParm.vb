Imports EllaNex.Bits
Imports EllaNex.Utility
Imports EllaNex.Configuration.CParameters.EParm
Imports EllaNex.Configuration
Imports System.ComponentModel

''' <summary>
''' One 64-bit value holds three blocks: user settings in bits 0..15, terminal settings in 16..31
''' and poll settings in 32..55. Terminal fields repeat the user layout 16 bits higher, and poll
''' fields sit 32 bits higher. For example, priority is at 7..6, 23..22 and 39..38.
''' </summary>
Public Class CDefaultControlParameter

	Inherits CExpandableParameter

	'[00...00] 1 = Yes, 0 = no (variable length message support)
	Private Shared bvUserExtended As CBits.Section = CBits.CreateSection(0, 0)
	'[01...01] 1 = Normal, 0 = no (maximum 600-byte fallback message)
	Private Shared bvUserLongFallback As CBits.Section = CBits.CreateSection(1, 1)
	'[03...03] 1 = Request, 0 = No: if received, automatically return
	Private Shared bvUserAppResponse As CBits.Section = CBits.CreateSection(3, 3)
	'[04...04] 1 = Yes, 0 = no: if message is delivered to satellite
	Private Shared bvUserAcknowledge As CBits.Section = CBits.CreateSection(4, 4)
	'[05...05] 1 = No, 0 = yes: outgoing Mailboxes are automatically stored
	Private Shared bvUserDoNotStore As CBits.Section = CBits.CreateSection(5, 5)
	'[07...06] Message Priority, 0=low, 1=medium, 2=high 3=Highest
	Private Shared bvUserPriority As CBits.Section = CBits.CreateSection(7, 6)
	'[10...10] 1 = Send, 0 = Do not send: Send outbound alarm message to network? (Obsolete, do not use)
	Private Shared bvUserAlarm As CBits.Section = CBits.CreateSection(10, 10)
	'[12...12] 1 = Immediate, 0= Normal: uplink (Obsolete, do not use)
	Private Shared bvUserImmediate As CBits.Section = CBits.CreateSection(12, 12)
	'[15...14] 0:no selection, 1:no transport, 2:Skyfix, 3:Lat/Long (relevant when automatic message enabled)
	Private Shared bvUserTransport As CBits.Section = CBits.CreateSection(15, 14)
	'[16...16] 1 = Yes, 0 = no (variable length message support)
	Private Shared bvTerminalExtended As CBits.Section = CBits.CreateSection(16, 16)
	'[17...17] 1 = Normal, 0 = no (maximum 600-byte fallback message)
	Private Shared bvTerminalLongFallback As CBits.Section = CBits.CreateSection(17, 17)
	'[19...19] 1 = Request, 0 = No: if received, automatically return
	Private Shared bvTerminalAppResponse As CBits.Section = CBits.CreateSection(19, 19)
	'[20...20] 1 = Yes, 0 = no: if message is delivered to satellite
	Private Shared bvTerminalAcknowledge As CBits.Section = CBits.CreateSection(20, 20)
	'[23...22] Message Priority, 0=low, 1=medium, 2=high 3=Highest
	Private Shared bvTerminalPriority As CBits.Section = CBits.CreateSection(23, 22)
	'[26...26] 1 = Send, 0 = Do not send: Send outbound alarm message to network? (Obsolete, do not use)
	Private Shared bvTerminalAlarm As CBits.Section = CBits.CreateSection(26, 26)
	'[28...28] 1 = Immediate, 0= Normal: uplink (Obsolete, do not use)
	Private Shared bvTerminalImmediate As CBits.Section = CBits.CreateSection(28, 28)
	'[31...30] 0:no selection, 1:no transport, 2:Skyfix, 3:Lat/Long (relevant when automatic message enabled)
	Private Shared bvTerminalTransport As CBits.Section = CBits.CreateSection(31, 30)
	'[33...33] 1 = Normal, 0 = no (maximum 600-byte fallback message)
	Private Shared bvPollLongFallback As CBits.Section = CBits.CreateSection(33, 33)
	'[35...35] 1 = Request, 0 = No: if received, automatically return
	Private Shared bvPollAppResponse As CBits.Section = CBits.CreateSection(35, 35)
	'[36...36] 1 = Yes, 0 = no: if message is delivered to satellite
	Private Shared bvPollAcknowledge As CBits.Section = CBits.CreateSection(36, 36)
	'[39...38] Message Priority, 0=low, 1=medium, 2=high 3=Highest
	Private Shared bvPollPriority As CBits.Section = CBits.CreateSection(39, 38)
	'[42...42] 1 = Send, 0 = Do not send: Send outbound alarm message to network? (Obsolete, do not use)
	Private Shared bvPollAlarm As CBits.Section = CBits.CreateSection(42, 42)
	'[43...43] 1 = Update, 0 = No: send update after processing poll
	Private Shared bvPollUpdate As CBits.Section = CBits.CreateSection(43, 43)
	'[44...44] 1 = Immediate, 0= Normal: uplink (Obsolete, do not use)
	Private Shared bvPollImmediate As CBits.Section = CBits.CreateSection(44, 44)
	'[47...46] 0:no selection, 1:no transport, 2:Skyfix, 3:Lat/Long (relevant when automatic message enabled).
	Private Shared bvPollTransport As CBits.Section = CBits.CreateSection(47, 46)
	'[49...49] 1 = Store, 0 = No: if there is insufficient memory, store or free up memory
	Private Shared bvPollDatalog As CBits.Section = CBits.CreateSection(49, 49)
	'[55...54] 00=Informational, 01=Normal, 10=Important, 11=Critical
	Private Shared bvPollCategory As CBits.Section = CBits.CreateSection(55, 54)

	''' <summary>
	''' Poll fields lie above bit 31, so the full ULong must be kept. A value narrowed to 32 bits
	''' would lose every poll setting.
	''' </summary>
	Public Sub New(ByVal Value As ULong)

		MyBase.New(Value)

	End Sub

	Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)

		MyBase.New(Parameters, ConfigElement)

	End Sub

	''' <summary>
	''' Bit 0. The terminal copy of this flag is TerminalExtended at bit 16.
	''' </summary>
	Public Property UserExtended() As Boolean

		Get

			Return bv(bvUserExtended) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvUserExtended) = Value

		End Set
	End Property

	Public Property UserLongFallback() As Boolean

		Get

			Return bv(bvUserLongFallback) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvUserLongFallback) = Value

		End Set
	End Property

	Public Property UserAppResponse() As Boolean

		Get

			Return bv(bvUserAppResponse) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvUserAppResponse) = Value

		End Set
	End Property

	Public Property UserAcknowledge() As Boolean

		Get

			Return bv(bvUserAcknowledge) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvUserAcknowledge) = Value

		End Set
	End Property

	''' <summary>
	''' This one is inverted: the stored bit means "do not store", so the property reads True when
	''' the bit is zero and is negated on write.
	''' </summary>
	Public Property UserTxStore() As Boolean

		Get

			Return bv(bvUserDoNotStore) = 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvUserDoNotStore) = Not Value

		End Set
	End Property

	''' <summary>
	''' Expects 0 (low) to 3 (highest), the range a two-bit field holds.
	''' </summary>
	Public Property UserPriority() As Integer

		Get

			Return bv(bvUserPriority)

		End Get
		Set(ByVal Value As Integer)

			bv(bvUserPriority) = Value

		End Set
	End Property

	Public Property UserAlarm() As Boolean

		Get

			Return bv(bvUserAlarm) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvUserAlarm) = Value

		End Set
	End Property

	Public Property UserImmediate() As Boolean

		Get

			Return bv(bvUserImmediate) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvUserImmediate) = Value

		End Set
	End Property

	''' <summary>
	''' Expects 0 to 3, the range of bits 15..14, coded as listed in the field note.
	''' </summary>
	Public Property UserTransport() As Integer

		Get

			Return bv(bvUserTransport)

		End Get
		Set(ByVal Value As Integer)

			bv(bvUserTransport) = Value

		End Set
	End Property

	''' <summary>
	''' Bit 16 starts the terminal block; each field here sits 16 bits above its user counterpart.
	''' </summary>
	Public Property TerminalExtended() As Boolean

		Get

			Return bv(bvTerminalExtended) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvTerminalExtended) = Value

		End Set
	End Property

	Public Property TerminalLongFallback() As Boolean

		Get

			Return bv(bvTerminalLongFallback) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvTerminalLongFallback) = Value

		End Set
	End Property

	Public Property TerminalAppResponse() As Boolean

		Get

			Return bv(bvTerminalAppResponse) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvTerminalAppResponse) = Value

		End Set
	End Property

	Public Property TerminalAcknowledge() As Boolean

		Get

			Return bv(bvTerminalAcknowledge) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvTerminalAcknowledge) = Value

		End Set
	End Property

	''' <summary>
	''' Bits 23..22, with the same 0 to 3 coding as UserPriority.
	''' </summary>
	Public Property TerminalPriority() As Integer

		Get

			Return bv(bvTerminalPriority)

		End Get
		Set(ByVal Value As Integer)

			bv(bvTerminalPriority) = Value

		End Set
	End Property

	Public Property TerminalAlarm() As Boolean

		Get

			Return bv(bvTerminalAlarm) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvTerminalAlarm) = Value

		End Set
	End Property

	Public Property TerminalImmediate() As Boolean

		Get

			Return bv(bvTerminalImmediate) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvTerminalImmediate) = Value

		End Set
	End Property

	''' <summary>
	''' Bits 31..30, the top of the terminal block, with the same 0 to 3 coding as UserTransport.
	''' </summary>
	Public Property TerminalTransport() As Integer

		Get

			Return bv(bvTerminalTransport)

		End Get
		Set(ByVal Value As Integer)

			bv(bvTerminalTransport) = Value

		End Set
	End Property

	''' <summary>
	''' Bit 33 is the first poll field. Bit 32 has no property in this class.
	''' </summary>
	Public Property PollLongFallback() As Boolean

		Get

			Return bv(bvPollLongFallback) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvPollLongFallback) = Value

		End Set
	End Property

	Public Property PollAppResponse() As Boolean

		Get

			Return bv(bvPollAppResponse) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvPollAppResponse) = Value

		End Set
	End Property

	Public Property PollAcknowledge() As Boolean

		Get

			Return bv(bvPollAcknowledge) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvPollAcknowledge) = Value

		End Set
	End Property

	''' <summary>
	''' Bits 39..38, 32 bits above UserPriority, with the same 0 to 3 coding.
	''' </summary>
	Public Property PollPriority() As Integer

		Get

			Return bv(bvPollPriority)

		End Get
		Set(ByVal Value As Integer)

			bv(bvPollPriority) = Value

		End Set
	End Property

	Public Property PollAlarm() As Boolean

		Get

			Return bv(bvPollAlarm) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvPollAlarm) = Value

		End Set
	End Property

	''' <summary>
	''' Bit 43 has no counterpart in the user or terminal blocks.
	''' </summary>
	Public Property PollUpdate() As Boolean

		Get

			Return bv(bvPollUpdate) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvPollUpdate) = Value

		End Set
	End Property

	Public Property PollImmediate() As Boolean

		Get

			Return bv(bvPollImmediate) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvPollImmediate) = Value

		End Set
	End Property

	Public Property PollTransport() As Integer

		Get

			Return bv(bvPollTransport)

		End Get
		Set(ByVal Value As Integer)

			bv(bvPollTransport) = Value

		End Set
	End Property

	''' <summary>
	''' Bit 49, above 32 bits like the rest of the poll block.
	''' </summary>
	Public Property PollDatalog() As Boolean

		Get

			Return bv(bvPollDatalog) <> 0

		End Get
		Set(ByVal Value As Boolean)

			bv(bvPollDatalog) = Value

		End Set
	End Property

	''' <summary>
	''' Bits 55..54 are the highest used in this value. Codes run from 0 (informational) up to 3
	''' (critical).
	''' </summary>
	Public Property PollCategory() As Integer

		Get

			Return bv(bvPollCategory)

		End Get
		Set(ByVal Value As Integer)

			bv(bvPollCategory) = Value

		End Set
	End Property

End Class

Public Class CDefaultControlTypeConverter

	Inherits EllaNex.Parameters.CExpandableParameterTypeConverter

	''' <summary>
	''' The base result's Data is rebuilt as a CDefaultControlParameter. Results that are not
	''' parameters are returned as they are.
	''' </summary>
	Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

		Dim v As Object = MyBase.ConvertFrom(context, culture, value)

		If TypeOf (v) Is CExpandableParameter Then
			v = New CDefaultControlParameter(DirectCast(v, CExpandableParameter).Data)
		End If

		Return v

	End Function

End Class
