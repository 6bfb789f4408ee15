' Declares integer-backed enumerations for burst, destination, limit mode, Modbus function,
' polling priority, register address base and privilege settings. Each member has an explicit
' value, so reordering members keeps their numbers.
Imports System.Xml.Serialization

Public Enum EBurstType As Integer
	UseLongBurst = 0
	UseExtendedBurst = 1
End Enum

Public Enum EDestinationType As Integer
	UseDefault = 0
	UsePayload = 1
	UseSpecified = 2
	Unrestricted = 3
End Enum

Public Enum ELimitMode As Integer
	Minimum = 0
	Automatic = 1
	Manual = 2
End Enum

Public Enum EModbusFunction As Integer
	ReadCoilStatus = 0
	ReadInputStatus = 1
	ReadHoldingRegister = 2
	ReadInputRegister = 3
	ForceSingleCoilWriteOnce = 4
	ForceSingleCoilWriteRepeat = 5
	PresetRegisterWriteOnce = 6
	PresetRegisterWriteRepeat = 7
	ReadExceptionStatus = 8
End Enum

Public Enum EModbusPollingPriority As Integer
	Low = 0
	High = 1
End Enum

Public Enum EModbusRegisterAddressBase As Integer
	Base0 = 0
	Base1 = 1
End Enum

''' <summary>
''' Letter and L-numbered names share values (A and L0 are both 0), T is 6 with no L counterpart,
''' and L5 is 5 with no letter.
''' </summary>
Public Enum EPrivilege As Integer
	A = 0
	U = 1
	P = 2
	S = 3
	F = 4
	T = 6
	L0 = 0
	L1 = 1
	L2 = 2
	L3 = 3
	L4 = 4
	L5 = 5
End Enum
