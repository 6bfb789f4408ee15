#Region "Imports"

Imports EllaNex.Serial
Imports EllaNex.Configuration
Imports EllaNex.Generic
Imports EllaNex.NumberConversion
Imports EllaNex.Gateway

#End Region

' FORM: SendMessageForm
   ' Form which allows user to send messages to the satcoms modem
Partial Public Class SendMessageForm
       Inherits System.Windows.Forms.Form

#Region "Properties"

#End Region

#Region "Functions"

	Private Function SelectNextParameter(ByVal InsertPoint As Integer) As Boolean
		' Searches for a start and end parameter (for example
		' <length> starting from the InsertPoint position.
		' If a start and end parameter are found they are selected

		Dim StartParam As Integer
		Dim EndParam As Integer
		Dim CommandText As String = TerminalCommandTextBox.Text

		' IndexOf throws on a negative start index, so negative values start the search at the
		' beginning.
		If InsertPoint < 0 Then
			InsertPoint = 0
		End If

		' Find the < in the text, starting from the
		' insert point
		StartParam = CommandText.IndexOf("<"c, InsertPoint)
		' Find the > in the text, starting from the
		' < found above
		EndParam = CommandText.IndexOf(">"c, Math.Max(StartParam, InsertPoint))

		' If we've got < and >
		If StartParam <> -1 And EndParam <> -1 Then
			If StartParam < EndParam Then
				' Select that text
				TerminalCommandTextBox.SelectionStart = StartParam
				' Plus one includes the '>': '<' at 4 and '>' at 11 selects 8 characters.
				TerminalCommandTextBox.SelectionLength = EndParam - StartParam + 1
				Return True

			End If
		End If

		Return False

	End Function

#End Region

   End Class
