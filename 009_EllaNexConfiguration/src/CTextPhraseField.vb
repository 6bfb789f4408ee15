''' <summary>
''' A phrase field of literal text, whose description is the text itself with no brackets or
''' separators added.
''' </summary>
<Serializable()> _
Public Class CTextPhraseField
	Inherits CPhraseField

	Private mText As String

	Public Sub New()
	End Sub
	''' <summary>
	''' Copies the text string; strings are immutable, so the clone is independent.
	''' </summary>
	Public Overrides Function Clone() As CPhraseField
		Dim NewPhraseField As New CTextPhraseField

		NewPhraseField.Text = mText
		Return NewPhraseField
	End Function

	<Xml.Serialization.XmlIgnore()> _
	Public Overrides Property Description() As String
		Get
			Return mText
		End Get
		Set(ByVal Description As String)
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
End Class
