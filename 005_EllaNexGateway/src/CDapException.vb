''' <summary>
''' Exception for failed session calls that keeps the native return code and response code, with its
''' message text taken from the return code's native description.
''' </summary>
Public Class CDapException
	Inherits ApplicationException

	Private mReturnCode As EReturnCode
	Private mResponseCode As EResponseCode

	Public Sub New(ByVal ReturnCode As EReturnCode, ByVal ResponseCode As EResponseCode)
		MyBase.New(CDapSession.DescribeReturnCode(ReturnCode))
		mReturnCode = ReturnCode
		mResponseCode = ResponseCode
	End Sub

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
