' Holds one forward phrase: an ordered list of phrase fields plus category, ACK, NAK and response
' references kept as Guids. The display properties turn those Guids into text only after a poll
' has been attached through CustomPoll; without one they fall back to counts or fixed text.
' Display properties are XML-ignored and their setters discard values, so only the UID, fields,
' Guid lists and flag take part in XML.
Imports System.Text
Imports System.Xml.Serialization

<Serializable()> _
Public Class CForwardPhrase
	''' <summary>
	''' Each new instance gets a fresh Guid; Clone copies it, while the copy constructor leaves the
	''' new one in place.
	''' </summary>
	Private mUID As Guid = Guid.NewGuid
	Private mPhraseFields As New List(Of CPhraseField)
	Private mCategoryUIDs As New List(Of Guid)
	Private mAlertUser As Boolean
	''' <summary>
	''' Guid.Empty here means no ACK or NAK response is set, which the matching display property
	''' reports as an empty string.
	''' </summary>
	Private mACKReturnUID As Guid
	Private mNAKReturnUID As Guid
	Private mReturnUIDs As New List(Of Guid)

	''' <summary>
	''' Neither Clone nor the copy constructor carries this over, so a copied phrase has no poll
	''' until CustomPoll is set again.
	''' </summary>
	<NonSerialized()> _
	Private mCustomPoll As CCustomPoll

	Public Sub New()
	End Sub
	''' <summary>
	''' Builds a copy with its own lists but the same CPhraseField objects as the source, so editing
	''' a field through either phrase changes both.
	''' </summary>
	Public Sub New(ByVal ForwardPhrase As CForwardPhrase)
		Dim PhraseField As CPhraseField
		Dim CategoryUID, ReturnUID As Guid

		For Each PhraseField In ForwardPhrase.mPhraseFields
			mPhraseFields.Add(PhraseField)
		Next
		For Each CategoryUID In ForwardPhrase.mCategoryUIDs
			mCategoryUIDs.Add(CategoryUID)
		Next
		mAlertUser = ForwardPhrase.AlertUser
		mACKReturnUID = ForwardPhrase.ACKReturnUID
		mNAKReturnUID = ForwardPhrase.NAKReturnUID
		For Each ReturnUID In ForwardPhrase.mReturnUIDs
			mReturnUIDs.Add(ReturnUID)
		Next
	End Sub

	''' <summary>
	''' Unlike the copy constructor, keeps the UID so the clone still matches Guid references made
	''' to the original; phrase fields are shared, not cloned.
	''' </summary>
	Public Function Clone() As CForwardPhrase
		Dim NewForwardPhrase As New CForwardPhrase
		Dim PhraseField As CPhraseField
		Dim CategoryUID, ReturnUID As Guid

		NewForwardPhrase.mUID = mUID
		For Each PhraseField In mPhraseFields
			NewForwardPhrase.mPhraseFields.Add(PhraseField)
		Next
		For Each CategoryUID In mCategoryUIDs
			NewForwardPhrase.mCategoryUIDs.Add(CategoryUID)
		Next
		NewForwardPhrase.mAlertUser = mAlertUser
		NewForwardPhrase.mACKReturnUID = mACKReturnUID
		NewForwardPhrase.mNAKReturnUID = mNAKReturnUID
		For Each ReturnUID In mReturnUIDs
			NewForwardPhrase.mReturnUIDs.Add(ReturnUID)
		Next
		Return NewForwardPhrase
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

			' Fields are joined with no separator, so a text field "Level " followed by a symbol
			' field with prompt "Value" gives "Level [Value]".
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
				' Without a poll only the count is shown, so three Guids give "3 categories".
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

	<XmlIgnore()> _
	Public Property ACKResponse() As String
		Get
			If mACKReturnUID.CompareTo(Guid.Empty) = 0 Then
				Return String.Empty
			ElseIf mCustomPoll Is Nothing Then
				Return "Yes"
			Else
				Return mCustomPoll.TextDictionary.GetResponseString(mACKReturnUID)
			End If
		End Get
		Set(ByVal Value As String)
		End Set
	End Property

	<XmlIgnore()> _
	Public Property NAKResponse() As String
		Get
			If mNAKReturnUID.CompareTo(Guid.Empty) = 0 Then
				Return String.Empty
			ElseIf mCustomPoll Is Nothing Then
				Return "Yes"
			Else
				Return mCustomPoll.TextDictionary.GetResponseString(mNAKReturnUID)
			End If
		End Get
		Set(ByVal Value As String)
		End Set
	End Property

	<XmlIgnore()> _
	Public Property Responses() As String
		Get
			If mReturnUIDs.Count > 0 Then
				' Three response Guids with no poll give "3 responses"; with a poll the lookup
				' text is returned instead.
				If mCustomPoll Is Nothing Then
					Return String.Format("{0} responses", mReturnUIDs.Count)
				Else
					Return mCustomPoll.TextDictionary.GetResponseString(mReturnUIDs)
				End If
			Else
				Return String.Empty
			End If
		End Get
		Set(ByVal Responses As String)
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

	Public Property ReturnUIDs() As List(Of Guid)
		Get
			Return mReturnUIDs
		End Get
		Set(ByVal ReturnUIDs As List(Of Guid))
			mReturnUIDs = ReturnUIDs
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

	Public Property AlertUser() As Boolean
		Get
			Return mAlertUser
		End Get
		Set(ByVal AlertUser As Boolean)
			mAlertUser = AlertUser
		End Set
	End Property

	Public Property ACKReturnUID() As Guid
		Get
			Return mACKReturnUID
		End Get
		Set(ByVal ACKReturnUID As Guid)
			mACKReturnUID = ACKReturnUID
		End Set
	End Property

	Public Property NAKReturnUID() As Guid
		Get
			Return mNAKReturnUID
		End Get
		Set(ByVal NAKReturnUID As Guid)
			mNAKReturnUID = NAKReturnUID
		End Set
	End Property
End Class
