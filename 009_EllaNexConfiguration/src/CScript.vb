' Loads and saves a script, whose Parameters are its only field, as XML. Each loader ends in the
' private TextReader overload, which deserializes, runs FixBuild on the parameters and closes the
' reader before returning.
Imports System.IO
Imports System.Xml.Serialization

Public Class CScript
	Public Parameters As New CParameters

	Public Shared Function Load(ByVal Filename As String) As CScript
		Dim Stream As FileStream = Nothing

		Try
			Stream = New FileStream(Filename, FileMode.Open, FileAccess.Read)
			Return Load(Stream)
		Finally
			If Stream IsNot Nothing Then Stream.Close()
		End Try
	End Function

	''' <summary>
	''' Closing the StreamReader in the private overload also closes the passed stream, so callers
	''' cannot reuse it afterward.
	''' </summary>
	Public Shared Function Load(ByVal xmlStream As Stream) As CScript
		Return Load(New StreamReader(xmlStream))
	End Function

	Private Shared Function Load(ByVal Reader As TextReader) As CScript
		Try
			Dim Serializer As XmlSerializer = New XmlSerializer(GetType(CScript))
			Dim Script As CScript = CType(Serializer.Deserialize(Reader), CScript)
               Script.Parameters.FixBuild()

               Return Script
           Finally
			If Reader IsNot Nothing Then Reader.Close()
		End Try
	End Function

	Public Sub Save(ByVal Filename As String)
		' StreamWriter overwrites any existing file at Filename.
		Dim Serializer As XmlSerializer = New XmlSerializer(GetType(CScript))
           Dim Writer As TextWriter = Nothing

           Try
               Writer = New StreamWriter(Filename)
			Serializer.Serialize(Writer, Me)
		Finally
			If Writer IsNot Nothing Then Writer.Close()
		End Try
	End Sub
End Class
