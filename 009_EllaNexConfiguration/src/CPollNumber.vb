''' <summary>
''' Wraps a poll number with a hexadecimal label and lazily builds one shared list of the 32 numbers
''' &amp;H20 through &amp;H3F, so 32 shows as "Poll 20" and 63 as "Poll 3F".
''' </summary>
Public Class CPollNumber
	Private mPollNumber As Integer
	Private Shared mPollNumbers As List(Of CPollNumber)

	Public Sub New(ByVal PollNumber As Integer)
		mPollNumber = PollNumber
	End Sub
	Public ReadOnly Property PollNumber() As Integer
		Get
			Return mPollNumber
		End Get
	End Property

	Public ReadOnly Property Description() As String
		Get
			Return String.Format("Poll {0:X}", mPollNumber)
		End Get
	End Property

	Public Shared ReadOnly Property PollNumbers() As List(Of CPollNumber)
		Get
			If mPollNumbers Is Nothing Then
				mPollNumbers = New List(Of CPollNumber)

				For I As Integer = &H20 To &H3F
					mPollNumbers.Add(New CPollNumber(I))
				Next
			End If

			Return mPollNumbers
		End Get
	End Property
End Class
