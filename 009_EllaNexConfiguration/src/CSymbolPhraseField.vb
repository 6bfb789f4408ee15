''' <summary>
''' A phrase field holding a prompt, a symbol Guid and minimum and maximum counts, shown in phrase
''' descriptions as its prompt in square brackets.
''' </summary>
<Serializable()> _
Public Class CSymbolPhraseField
	Inherits CPhraseField

	Private mPrompt As String
	Private mSymbolUID As Guid
	Private mMinSymbols As Integer
	Private mMaxSymbols As Integer

	Public Sub New()
	End Sub
	''' <summary>
	''' Copies all four values, including the same symbol Guid, so the clone refers to the same
	''' symbol.
	''' </summary>
	Public Overrides Function Clone() As CPhraseField
		Dim NewPhraseField As New CSymbolPhraseField

		NewPhraseField.Prompt = mPrompt
		NewPhraseField.SymbolUID = mSymbolUID
		NewPhraseField.MinSymbols = mMinSymbols
		NewPhraseField.MaxSymbols = mMaxSymbols
		Return NewPhraseField
	End Function

	<Xml.Serialization.XmlIgnore()> _
	Public Overrides Property Description() As String
		Get
			' A prompt of "Code" gives "[Code]"; a Nothing prompt gives "[]".
			Return String.Format("[{0}]", mPrompt)
		End Get
		Set(ByVal Description As String)
		End Set
	End Property

	Public Property Prompt() As String
		Get
			Return mPrompt
		End Get
		Set(ByVal Prompt As String)
			mPrompt = Prompt
		End Set
	End Property

	Public Property SymbolUID() As Guid
		Get
			Return mSymbolUID
		End Get
		Set(ByVal SymbolUID As Guid)
			mSymbolUID = SymbolUID
		End Set
	End Property

	Public Property MinSymbols() As Integer
		Get
			Return mMinSymbols
		End Get
		Set(ByVal MinSymbols As Integer)
			mMinSymbols = MinSymbols
		End Set
	End Property

	Public Property MaxSymbols() As Integer
		Get
			Return mMaxSymbols
		End Get
		Set(ByVal MaxSymbols As Integer)
			mMaxSymbols = MaxSymbols
		End Set
	End Property
End Class
