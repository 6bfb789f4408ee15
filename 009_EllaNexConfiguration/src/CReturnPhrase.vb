' Holds one return phrase: ordered phrase fields, an optional poll number, category Guids and two
' flags. Display properties turn these into text, resolving poll and category names through a poll
' attached with CustomPoll and falling back to plain numbers when none is set. Display properties
' are XML-ignored and discard assigned values.
Imports System.Text
Imports System.Xml.Serialization

<Serializable()> _
Public Class CReturnPhrase
	''' <summary>
	''' Clone keeps this Guid, while the copy constructor leaves a fresh one.
	''' </summary>
	Private mUID As Guid = Guid.NewGuid
	Private mPhraseFields As New List(Of CPhraseField)
	Private mPollNumber As Integer
	Private mCategoryUIDs As New List(Of Guid)
	Private mLESAck As Boolean
	Private mRequestID As Boolean

	<NonSerialized()> _
	Private mCustomPoll As CCustomPoll

	Public Sub New()
	End Sub
	''' <summary>
	''' Deep copy with a new UID: each phrase field is cloned, so edits to the copy's fields leave
	''' the source unchanged.
	''' </summary>
	Public Sub New(ByVal ReturnPhrase As CReturnPhrase)
		Dim PhraseField As CPhraseField
		Dim CategoryUID As Guid

		For Each PhraseField In ReturnPhrase.mPhraseFields
			mPhraseFields.Add(PhraseField.Clone)
		Next
		mPollNumber = ReturnPhrase.mPollNumber
		For Each CategoryUID In ReturnPhrase.mCategoryUIDs
			mCategoryUIDs.Add(CategoryUID)
		Next
		mLESAck = ReturnPhrase.mLESAck
		mRequestID = ReturnPhrase.mRequestID
	End Sub

	''' <summary>
	''' Same copy as the constructor but with the original UID, so Guids held by forward phrases and
	''' matched by the text dictionary still find this phrase.
	''' </summary>
	Public Function Clone() As CReturnPhrase
		Dim NewReturnPhrase As New CReturnPhrase
		Dim PhraseField As CPhraseField
		Dim CategoryUID As Guid

		NewReturnPhrase.mUID = mUID
		For Each PhraseField In mPhraseFields
			NewReturnPhrase.mPhraseFields.Add(PhraseField.Clone)
		Next
		NewReturnPhrase.mPollNumber = mPollNumber
		For Each CategoryUID In mCategoryUIDs
			NewReturnPhrase.mCategoryUIDs.Add(CategoryUID)
		Next
		NewReturnPhrase.mLESAck = mLESAck
		NewReturnPhrase.mRequestID = mRequestID
		Return NewReturnPhrase
	End Function

	Public Property UID() As Guid
		Get
			Return mUID
		End Get
		Set(ByVal UID As Guid)
			mUID = UID
		End Set
	End Property

	<XmlIgnore()> _
	Public Property Description() As String
		Get
			Dim DescriptionBuilder As StringBuilder
			Dim PhraseField As CPhraseField

			' Field descriptions are concatenated in order with no separator; an empty field list
			' gives an empty string.
			If mPhraseFields.Count > 0 Then
				DescriptionBuilder = New StringBuilder
				For Each PhraseField In mPhraseFields
					DescriptionBuilder.Append(PhraseField.Description)
				Next
				Return DescriptionBuilder.ToString
			Else
				Return String.Empty
			End If
		End Get
		Set(ByVal Description As String)
		End Set
	End Property

	Public Overrides Function ToString() As String
		Return Description
	End Function

	<XmlIgnore()> _
	Public WriteOnly Property CustomPoll() As CCustomPoll
		Set(ByVal CustomPoll As CCustomPoll)
			mCustomPoll = CustomPoll
		End Set
	End Property

	<XmlIgnore()> _
	Public Property Categories() As String
		Get
			If mCategoryUIDs.Count > 0 Then
				' Without a poll only a count is shown, for example "2 categories".
				If mCustomPoll Is Nothing Then
					Return String.Format("{0} categories", mCategoryUIDs.Count)
				Else
					Return mCustomPoll.TextDictionary.GetCategoryString(mCategoryUIDs)
				End If
			Else
				Return String.Empty
			End If
		End Get
		Set(ByVal Categories As String)
		End Set
	End Property

	Public Property PhraseFields() As List(Of CPhraseField)
		Get
			Return mPhraseFields
		End Get
		Set(ByVal PhraseFields As List(Of CPhraseField))
			mPhraseFields = PhraseFields
		End Set
	End Property

	<XmlIgnore()> _
	Public Property Poll() As String
		Get
			Dim PollMessage As CPollMessage

			' Poll number 0 is treated as no poll and shows nothing.
			If PollNumber = 0 Then
				Return String.Empty
			ElseIf mCustomPoll Is Nothing Then
				' Two hex digits, so 5 shows as "Poll 05" and 33 as "Poll 21".
				Return String.Format("Poll {0:X2}", PollNumber)
               Else
                   PollMessage = mCustomPoll.GetPollMessage(PollNumber)
                   ' When the attached poll has no message for this number, the hex label is used
                   ' instead.
                   If PollMessage Is Nothing Then
                       Return String.Format("Poll {0:X2}", PollNumber)
                   Else
                       Return PollMessage.Name
                   End If
               End If
		End Get
		Set(ByVal Poll As String)
		End Set
	End Property

	Public Property PollNumber() As Integer
		Get
			Return mPollNumber
		End Get
		Set(ByVal PollNumber As Integer)
			mPollNumber = PollNumber
		End Set
	End Property

	Public Property CategoryUIDs() As List(Of Guid)
		Get
			Return mCategoryUIDs
		End Get
		Set(ByVal CategoryUIDs As List(Of Guid))
			mCategoryUIDs = CategoryUIDs
		End Set
	End Property

	Public Property LESAck() As Boolean
		Get
			Return mLESAck
		End Get
		Set(ByVal LESAck As Boolean)
			mLESAck = LESAck
		End Set
	End Property

	Public Property RequestID() As Boolean
		Get
			Return mRequestID
		End Get
		Set(ByVal RequestID As Boolean)
			mRequestID = RequestID
		End Set
	End Property

End Class
