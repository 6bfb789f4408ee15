''' <summary>
''' Pairs the library return code with the gateway response code, OK when none.
''' </summary>
Public Class CDapException
	Inherits ApplicationException

	Private mReturnCode As EReturnCode
	Private mResponseCode As EResponseCode

	Public ReadOnly Property ReturnCode() As EReturnCode
		Get
			Return mReturnCode
		End Get
	End Property

	Public ReadOnly Property ResponseCode() As EResponseCode
		Get
			Return mResponseCode
		End Get
	End Property
End Class
