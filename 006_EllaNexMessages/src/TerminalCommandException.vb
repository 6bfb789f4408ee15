Public Class TerminalCommandException
	Inherits ApplicationException

	' This exception is thrown when something goes wrong with
	' the sending of a terminal command

	Public Sub New(ByVal Message As String)
		' The message is passed unchanged to ApplicationException as its Message text.
		MyBase.New(Message)
	End Sub

End Class
