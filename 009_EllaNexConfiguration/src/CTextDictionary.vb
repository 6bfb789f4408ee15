' Collects the categories, return phrases, forward phrases and text symbols as BindingLists and
' turns Guid references into display text. The lookup methods match Guids against the stored
' items' UIDs, so output order follows the dictionary's lists rather than the caller's Guid list.
Imports System.ComponentModel
Imports System.Text

Public Class CTextDictionary
	Private mTextCategories As New BindingList(Of CTextCategory)
	Private mReturnPhrases As New BindingList(Of CReturnPhrase)
	Private mForwardPhrases As New BindingList(Of CForwardPhrase)
	Private mTextSymbols As New BindingList(Of CTextSymbol)

	Public Sub New()
	End Sub
	''' <summary>
	''' Clones every item with its UID kept, so Guid references between items stay valid in the
	''' copy; the lists are new, so adding or removing items in one dictionary leaves the other
	''' unchanged.
	''' </summary>
	Public Function Clone() As CTextDictionary
		Dim NewTextDictionary As New CTextDictionary
		Dim TextCategory As CTextCategory
		Dim ReturnPhrase As CReturnPhrase
		Dim ForwardPhrase As CForwardPhrase
		Dim TextSymbol As CTextSymbol

		For Each TextCategory In mTextCategories
			NewTextDictionary.mTextCategories.Add(TextCategory.Clone)
		Next
		For Each ReturnPhrase In mReturnPhrases
			NewTextDictionary.mReturnPhrases.Add(ReturnPhrase.Clone)
		Next
		For Each ForwardPhrase In mForwardPhrases
			NewTextDictionary.mForwardPhrases.Add(ForwardPhrase.Clone)
		Next
		For Each TextSymbol In mTextSymbols
			NewTextDictionary.mTextSymbols.Add(TextSymbol.Clone)
		Next
		Return NewTextDictionary
	End Function

	Public Property TextCategories() As BindingList(Of CTextCategory)
		Get
			Return mTextCategories
		End Get
		Set(ByVal Value As BindingList(Of CTextCategory))
			mTextCategories = Value
		End Set
	End Property

	Public Property ReturnPhrases() As BindingList(Of CReturnPhrase)
		Get
			Return mReturnPhrases
		End Get
		Set(ByVal Value As BindingList(Of CReturnPhrase))
			mReturnPhrases = Value
		End Set
	End Property

	Public Property ForwardPhrases() As BindingList(Of CForwardPhrase)
		Get
			Return mForwardPhrases
		End Get
		Set(ByVal Value As BindingList(Of CForwardPhrase))
			mForwardPhrases = Value
		End Set
	End Property

	Public Property TextSymbols() As BindingList(Of CTextSymbol)
		Get
			Return mTextSymbols
		End Get
		Set(ByVal Value As BindingList(Of CTextSymbol))
			mTextSymbols = Value
		End Set
	End Property

	''' <summary>
	''' Returns the first symbol with a matching UID, or Nothing when none matches.
	''' </summary>
	Public Function GetTextSymbol(ByVal UID As Guid) As CTextSymbol
		Dim TextSymbol As CTextSymbol

		For Each TextSymbol In mTextSymbols
			If TextSymbol.UID.CompareTo(UID) = 0 Then Return TextSymbol
		Next
		Return Nothing
	End Function

	Public Function GetCategoryString(ByVal UIDs As List(Of Guid)) As String
		Dim Categories As New StringBuilder
		Dim TextCategory As CTextCategory
		Dim CategoryUID As Guid

		' The outer loop runs over the categories, so UIDs {B, A} with categories [A "Red", B
		' "Blue"] give "Red | Blue"; a UID listed twice adds its text twice, and unknown UIDs are
		' skipped.
		For Each TextCategory In mTextCategories
			For Each CategoryUID In UIDs
				If TextCategory.UID.CompareTo(CategoryUID) = 0 Then
					If Categories.Length > 0 Then Categories.Append(" | ")
					Categories.Append(TextCategory.Text)
				End If
			Next
		Next
		Return Categories.ToString
	End Function

	''' <summary>
	''' Same matching as GetCategoryString, but appends each matching return phrase's Description,
	''' joined by " | ".
	''' </summary>
	Public Function GetResponseString(ByVal UIDs As List(Of Guid)) As String
		Dim Responses As New StringBuilder
		Dim ReturnPhrase As CReturnPhrase
		Dim ReturnUID As Guid

		For Each ReturnPhrase In mReturnPhrases
			For Each ReturnUID In UIDs
				If ReturnPhrase.UID.CompareTo(ReturnUID) = 0 Then
					If Responses.Length > 0 Then Responses.Append(" | ")
					Responses.Append(ReturnPhrase.Description)
				End If
			Next
		Next
		Return Responses.ToString
	End Function

	''' <summary>
	''' Returns the first matching phrase's Description, or an empty string when no return phrase
	''' has that UID.
	''' </summary>
	Public Function GetResponseString(ByVal ReponseUID As Guid) As String
		Dim ReturnPhrase As CReturnPhrase

		For Each ReturnPhrase In mReturnPhrases
			If ReturnPhrase.UID.CompareTo(ReponseUID) = 0 Then Return ReturnPhrase.Description
		Next
		Return String.Empty
	End Function
End Class
