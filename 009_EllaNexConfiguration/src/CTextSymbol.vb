' A named symbol set: a Guid, symbol and column counts that both default to 8, and a list of
' symbol strings. Description joins the strings for display, and the counts are kept separately
' from the list's length.
Imports System.Xml.Serialization

<Serializable()> _
Public Class CTextSymbol
	Private mUID As Guid = Guid.NewGuid
	Private mName As String
	''' <summary>
	''' Both counts start at 8 for a new symbol set; XML deserialization overwrites them when the
	''' document holds values.
	''' </summary>
	Private mSymbolCount As Integer = 8
	Private mColumnCount As Integer = 8
	Private mSymbols As New List(Of String)

	Public Sub New()
	End Sub
	''' <summary>
	''' Copies name, counts and strings into a new list with a fresh Guid; Clone instead keeps the
	''' Guid.
	''' </summary>
	Public Sub New(ByVal TextSymbol As CTextSymbol)
		Dim Symbol As String

		mName = TextSymbol.mName
		mSymbolCount = TextSymbol.mSymbolCount
		mColumnCount = TextSymbol.mColumnCount
		For Each Symbol In TextSymbol.mSymbols
			mSymbols.Add(Symbol)
		Next
	End Sub

	Public Function Clone() As CTextSymbol
		Dim NewTextSymbol As New CTextSymbol
		Dim Symbol As String

		NewTextSymbol.mUID = mUID
		NewTextSymbol.Name = mName
		NewTextSymbol.mSymbolCount = mSymbolCount
		NewTextSymbol.mColumnCount = mColumnCount
		For Each Symbol In mSymbols
			NewTextSymbol.mSymbols.Add(Symbol)
		Next
		Return NewTextSymbol
	End Function

	Public Property UID() As Guid
		Get
			Return mUID
		End Get
		Set(ByVal UID As Guid)
			mUID = UID
		End Set
	End Property

	Public Property Name() As String
		Get
			Return mName
		End Get
		Set(ByVal Value As String)
			mName = Value
		End Set
	End Property

	Public Property SymbolCount() As Integer
		Get
			Return mSymbolCount
		End Get
		Set(ByVal SymbolCount As Integer)
			mSymbolCount = SymbolCount
		End Set
	End Property

	Public Property ColumnCount() As Integer
		Get
			Return mColumnCount
		End Get
		Set(ByVal ColumnCount As Integer)
			mColumnCount = ColumnCount
		End Set
	End Property

	Public Property Symbols() As List(Of String)
		Get
			Return mSymbols
		End Get
		Set(ByVal Symbols As List(Of String))
			mSymbols = Symbols
		End Set
	End Property

	<XmlIgnore()> _
	Public Property Description() As String
		Get
			If mSymbols.Count > 0 Then
				' Strings are joined with " | ", then every character &HAC in the result becomes a
				' space, so {"A", "B"} gives "A | B".
				Return String.Join(" | ", Symbols.ToArray()).Replace(ChrW(&HAC), " "c)
			Else
				Return String.Empty
			End If
		End Get
		Set(ByVal Description As String)
		End Set
	End Property
End Class
