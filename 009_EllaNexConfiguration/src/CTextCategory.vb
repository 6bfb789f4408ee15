''' <summary>
''' A text category identified by a Guid, which phrases list in their category Guids and the text
''' dictionary matches to show this text.
''' </summary>
<Serializable()> _
Public Class CTextCategory
	Private mUID As Guid = Guid.NewGuid
	Private mText As String

	Public Sub New()
	End Sub
	''' <summary>
	''' Copies only the text; the copy gets a new Guid, whereas Clone keeps the original one.
	''' </summary>
	Public Sub New(ByVal TextCategory As CTextCategory)
		mText = TextCategory.mText
	End Sub

	Public Function Clone() As CTextCategory
		Dim NewTextCategory As New CTextCategory

		NewTextCategory.mUID = mUID
		NewTextCategory.mText = mText
		Return NewTextCategory
	End Function

	Public Property UID() As Guid
		Get
			Return mUID
		End Get
		Set(ByVal UID As Guid)
			mUID = UID
		End Set
	End Property

	Public Property Text() As String
		Get
			Return mText
		End Get
		Set(ByVal Text As String)
			mText = Text
		End Set
	End Property

	Public Overrides Function ToString() As String
		Return Text
	End Function
End Class
