' Abstract base for phrase fields; XmlInclude lets XmlSerializer write and read either concrete
' subclass inside field lists.
Imports System.Xml.Serialization

<Serializable(), _
XmlInclude(GetType(CTextPhraseField)), _
XmlInclude(GetType(CSymbolPhraseField))> _
Public MustInherit Class CPhraseField
	Public MustOverride Function Clone() As CPhraseField
	<XmlIgnore()> _
	Public MustOverride Property Description() As String
End Class
