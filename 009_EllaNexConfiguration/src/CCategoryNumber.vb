''' <summary>
''' Wraps a category number with a "Category n" label and lazily builds one shared list of the eight
''' numbers 0 through 7 on first access. Every later call returns that same list instance, so a
''' change one caller makes to it is seen by all callers.
''' </summary>
Public Class CCategoryNumber
	Private mCategoryNumber As Integer
	Private Shared mCategoryNumbers As List(Of CCategoryNumber)

	Public Sub New(ByVal CategoryNumber As Integer)
		mCategoryNumber = CategoryNumber
	End Sub
	Public ReadOnly Property CategoryNumber() As Integer
		Get
			Return mCategoryNumber
		End Get
	End Property

	Public ReadOnly Property Description() As String
		Get
			Return String.Format("Category {0:d}", mCategoryNumber)
		End Get
	End Property

	Public Shared ReadOnly Property CategoryNumbers() As List(Of CCategoryNumber)
		Get
			If mCategoryNumbers Is Nothing Then
				mCategoryNumbers = New List(Of CCategoryNumber)

				For I As Integer = 0 To 7
					mCategoryNumbers.Add(New CCategoryNumber(I))
				Next
			End If

			Return mCategoryNumbers
		End Get
	End Property
End Class
