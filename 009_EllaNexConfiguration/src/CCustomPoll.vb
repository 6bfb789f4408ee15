Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' StreamWriter whose bytes pass through a DES encrypting CryptoStream before reaching the file, so
''' text written to it lands on disk encrypted; closing the writer closes the CryptoStream, which
''' writes the final padded block.
''' </summary>
Public Class CryptStreamWriter

    Inherits StreamWriter

    ''' <summary>
    ''' The target file is created or truncated as soon as the writer is constructed.
    ''' </summary>
    Public Sub New(ByVal Filename As String)
        MyBase.New(GetCryptoStream(Filename))
    End Sub

    Private Shared Function GetCryptoStream(ByVal Filename As String) As Stream

        ' Static locals keep the key, IV and provider for the life of the process, shared by every
        ' CryptStreamWriter.
        Static Key As Byte() = {&H1, &H2, &H3, &H4, &H5, &H6, &H7, &H8}
        Static IV As Byte() = {&H1, &H2, &H3, &H4, &H5, &H6, &H7, &H8}
        Static des As DESCryptoServiceProvider
        Dim FileStream As FileStream
        Dim ICT As ICryptoTransform

        ' The provider is built and keyed once, on first use; later calls reuse it and only create
        ' a fresh encryptor.
        If (des Is Nothing) Then
            des = New DESCryptoServiceProvider()
            des.Key = Key
            des.IV = IV
        End If

        'Crypto Stream
        FileStream = New FileStream(Filename, FileMode.Create, FileAccess.Write)

        'Transforms
        ICT = des.CreateEncryptor

        ' The returned CryptoStream owns the FileStream, so closing it also closes the file.
        Return New CryptoStream(FileStream, ICT, CryptoStreamMode.Write)

    End Function

End Class

''' <summary>
''' Root of the custom poll configuration, serialized as XML: it holds the poll messages and the
''' text dictionary, loads and saves itself with XmlSerializer, and exports a line-based dictionary
''' text format whose phrase, category and symbol numbers are the 1-based positions returned by the
''' Find*Index methods.
''' </summary>
Public Class CCustomPoll

    Private mFileVersion As CVersion
    Private mSDKVersion As CVersion
    Private mPollMessages As List(Of CPollMessage)
    Private mTextDictionary As CTextDictionary
    ''' <summary>
    ''' Format version this code writes; a loaded file with a newer version triggers
    ''' CVersion.VersionMismatch.
    ''' </summary>
    Private Shared mCurrentFileVersion As CVersion = New CVersion(1, 0, 0)
    ''' <summary>
    ''' Taken from the running assembly's version and stamped into each saved file.
    ''' </summary>
    Private Shared mCurrentSDKVersion As CVersion = New CVersion(System.Reflection.Assembly.GetExecutingAssembly().GetName().Version)

    Public Sub New()

        mFileVersion = New CVersion()
        mSDKVersion = New CVersion()
        mPollMessages = New List(Of CPollMessage)
        mTextDictionary = New CTextDictionary()

    End Sub

    ''' <summary>
    ''' Opens the file for reading and delegates; the Finally closes the stream even when
    ''' deserialization throws.
    ''' </summary>
    Shared Function Load(ByVal Filename As String) As CCustomPoll

        Dim FileStream As FileStream = Nothing

        Try

            FileStream = New FileStream(Filename, FileMode.Open, FileAccess.Read)
            Return Load(FileStream, Filename)

        Finally

            If FileStream IsNot Nothing Then

                FileStream.Close()

            End If

        End Try

    End Function

    Shared Function Load(ByVal xmlStream As IO.Stream, ByVal Filename As String) As CCustomPoll

        Return Load(New IO.StreamReader(xmlStream), Filename)

    End Function

    ''' <summary>
    ''' The fixed label stands in for a file name in any version-mismatch report.
    ''' </summary>
    Shared Function LoadString(ByVal xmlString As String) As CCustomPoll

        Return Load(New IO.StringReader(xmlString), "DMD file")

    End Function

    ''' <summary>
    ''' Every Load overload ends here, and the Finally closes the reader on success or failure.
    ''' </summary>
    Private Shared Function Load(ByVal Reader As System.IO.TextReader, ByVal Filename As String) As CCustomPoll

        Try

            Dim XMLSerializer As XmlSerializer = New XmlSerializer(GetType(CCustomPoll))
            Dim CustomPoll As CCustomPoll
            Dim Settings As New XmlReaderSettings()

            ' Forbidding DTDs and clearing the resolver stops the parser from expanding entities
            ' or fetching external resources named in the XML.
            Settings.DtdProcessing = DtdProcessing.Prohibit
            Settings.XmlResolver = Nothing

            CustomPoll = CType(XMLSerializer.Deserialize(XmlReader.Create(Reader, Settings)), CCustomPoll)

            ' Only a file version newer than mCurrentFileVersion triggers VersionMismatch; equal
            ' or older versions load without the check.
            If CustomPoll.mFileVersion.IsNewerThan(mCurrentFileVersion) Then

                CVersion.VersionMismatch(Filename, CustomPoll.mSDKVersion, mCurrentSDKVersion)

            End If

            Return CustomPoll

        Finally

            If Reader IsNot Nothing Then

                Reader.Close()

            End If

        End Try

    End Function

    ''' <summary>
    ''' Writes the object as XML, either as plain UTF-8 or DES-encrypted through CryptStreamWriter;
    ''' an existing file is overwritten in both cases.
    ''' </summary>
    Public Sub Save(ByVal Filename As String, Optional ByVal Encrypt As Boolean = False)

        Dim FileWriter As TextWriter = Nothing

        Try

            If Encrypt Then

                FileWriter = New CryptStreamWriter(Filename)
            Else

                FileWriter = New StreamWriter(Filename, False, Encoding.UTF8)
            End If

            ' Stamps the current file and SDK versions so the saved XML records the versions of
            ' the code that wrote it.
            mFileVersion = mCurrentFileVersion
            mSDKVersion = mCurrentSDKVersion

            Save(FileWriter)

        Finally

            If FileWriter IsNot Nothing Then

                FileWriter.Close()

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Closes the writer after serializing, so callers must not write to it afterwards.
    ''' </summary>
    Private Sub Save(ByVal Writer As TextWriter)

        Dim XMLSerializer As XmlSerializer = New XmlSerializer(GetType(CCustomPoll))

        Try

            mFileVersion = mCurrentFileVersion
            mSDKVersion = mCurrentSDKVersion
            XMLSerializer.Serialize(Writer, Me)

        Finally

            If Writer IsNot Nothing Then

                Writer.Close()

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Serializes to a temporary UTF-8 file and reads it back, so the returned string matches what
    ''' Save would write to disk.
    ''' </summary>
    Public Function SaveString() As String

        Dim tempFilename As String
        Dim sReader As StreamReader
        Dim sWriter As StreamWriter

        tempFilename = Path.GetTempFileName()

        'Create a writer to the temp file
        sWriter = New StreamWriter(tempFilename, True, Encoding.UTF8)

        ' Save closes sWriter, flushing everything before the reader opens the same file.
        Save(sWriter)

        'Create a reader to the temp file
        sReader = New StreamReader(tempFilename, Encoding.UTF8)

        Try

            Return sReader.ReadToEnd()

        Finally

            'Ensure that we clean up
            If sReader IsNot Nothing Then

                sReader.Close()

                ' A failed delete is swallowed so the XML is still returned, which can leave the
                ' temp file behind.
                Try

                    'Delete the temp file
                    File.Delete(tempFilename)

                Catch ex As Exception

                    'Issue deleting temp file, do nothing but catch exception to ensure we still return the xml string

                End Try
            End If
        End Try

    End Function


    Public Property FileVersion() As CVersion
        Get

            Return mFileVersion

        End Get
        Set(ByVal value As CVersion)

            mFileVersion = value

        End Set
    End Property

    Public Property SDKVersion() As CVersion
        Get

            Return mSDKVersion

        End Get
        Set(ByVal value As CVersion)

            mSDKVersion = value

        End Set
    End Property

    Public Property PollMessages() As List(Of CPollMessage)
        Get

            Return mPollMessages

        End Get
        Set(ByVal value As List(Of CPollMessage))

            mPollMessages = value

        End Set
    End Property

    Public Property TextDictionary() As CTextDictionary
        Get

            Return mTextDictionary

        End Get
        Set(ByVal value As CTextDictionary)

            mTextDictionary = value

        End Set
    End Property

    ''' <summary>
    ''' Returns the first message whose PollNumber equals the request or whose range
    ''' PollNumber..PollNumberEnd covers it, e.g. a message numbered 40 with end 45 matches 43;
    ''' Nothing when none matches.
    ''' </summary>
    Public Function GetPollMessage(ByVal PollNumber As Integer) As CPollMessage

        If mPollMessages IsNot Nothing Then

            For Each PollMessage As CPollMessage In mPollMessages

                If (PollMessage.PollNumber = PollNumber) OrElse ((PollMessage.PollNumber < PollNumber) AndAlso (PollMessage.PollNumberEnd >= PollNumber)) Then

                    Return PollMessage

                End If

            Next

        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns the first message whose PollFields list contains the field, or Nothing.
    ''' </summary>
    Public Function GetMessageFromField(ByVal PollField As CPollField) As CPollMessage

        For Each PollMessage As CPollMessage In mPollMessages

            If (PollMessage.PollFields.Contains(PollField) = True) Then

                Return PollMessage

            End If

        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Only messages numbered 32 or above count: a message contributes its StolenPollNumberBits
    ''' when unrestricted, otherwise 0, and all must agree; the result is -1 on disagreement, 0 when
    ''' no message counts, else the shared value.
    ''' </summary>
    Public Function GetNumberOfStolenBits() As Integer

        Dim bits As Integer = -1

        For Each PollMessage As CPollMessage In mPollMessages

            Dim messageBits As Integer

            If PollMessage.PollNumber >= 32 Then

                If PollMessage.DestinationType = EDestinationType.Unrestricted Then
                    messageBits = PollMessage.StolenPollNumberBits
                Else
                    messageBits = 0
                End If

                ' Example: an unrestricted message 0x20 with 3 bits followed by a restricted 0x21
                ' (0 bits) gives 3 then 0, so -1 is returned.
                If (bits <> -1) AndAlso (bits <> messageBits) Then

                    Return -1

                End If

                bits = messageBits

            End If

        Next

        If bits = -1 Then

            Return 0
        Else

            Return bits

        End If

    End Function

    ''' <summary>
    ''' Without encryption, StreamWriter's default encoding is used instead of the explicit UTF-8
    ''' that Save uses.
    ''' </summary>
    Public Sub ExportDictionaryFile(ByVal Filename As String, Optional ByVal Encrypt As Boolean = False)

        Dim FileWriter As TextWriter = Nothing

        Try

            If Encrypt Then

                FileWriter = New CryptStreamWriter(Filename)
            Else

                FileWriter = New StreamWriter(Filename)
            End If
            ExportDictionaryFile(FileWriter)


        Finally

            If FileWriter IsNot Nothing Then

                FileWriter.Close()

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Only forward and return phrases count; categories or symbols alone report False.
    ''' </summary>
    Public ReadOnly Property TextDictionaryPresent() As Boolean
        Get

            If mTextDictionary.ForwardPhrases.Count <= 0 AndAlso mTextDictionary.ReturnPhrases.Count <= 0 Then

                Return False
            End If

            Return True

        End Get
    End Property

    ''' <summary>
    ''' ExportDictionaryFile closes the StringWriter, but the StringBuilder keeps the text, so it
    ''' can still be read afterwards.
    ''' </summary>
    Public Function GetDictionaryFile() As String

        Dim Reply As New StringBuilder

        ExportDictionaryFile(New StringWriter(Reply))
        Return Reply.ToString()

    End Function

    ''' <summary>
    ''' Writes sections in a fixed order: P lines for messages numbered 32 or above, then C
    ''' categories, R return phrases, F forward phrases and S symbol lines; the writer is closed at
    ''' the end.
    ''' </summary>
    Public Sub ExportDictionaryFile(ByVal Writer As System.IO.TextWriter)

        Const Comma = ","

        For Each PollMessage In mPollMessages

            If PollMessage.PollNumber >= 32 Then

                Dim PollMessageSize = 0

                For Each PollField In PollMessage.PollFields

                    PollMessageSize += PollField.Size

                Next

                ' Size is the sum of the field sizes; e.g. poll 0x2A with destination type 1 and
                ' fields of 8 and 4 gives "P2A=1,12".
                Writer.WriteLine(String.Format("P{0:X2}={1:d},{2:d}", PollMessage.PollNumber, CInt(PollMessage.DestinationType), PollMessageSize))

            End If

        Next
        Dim i = 1

        For Each Category In mTextDictionary.TextCategories

            Writer.WriteLine(String.Format("C{0:d}={1:s}", i, Category.Text))
            i += 1

        Next

        i = 1

        For Each ReturnPhrase In mTextDictionary.ReturnPhrases

            'Create the string reply
            Dim Reply = GetPhraseString(ReturnPhrase.PhraseFields, True)

            ' Phrases that produce no text are left out, except the last one, which is written as
            ' an empty entry.
            If Reply.Length > 0 Then

                Writer.Write(String.Format("R{0:d}={1:s},P{2:X2}", i, Reply, ReturnPhrase.PollNumber))
                Writer.Write(GetCategoryString(ReturnPhrase.CategoryUIDs))

                If ReturnPhrase.LESAck Then Writer.Write(",L1")
                If ReturnPhrase.RequestID Then Writer.Write(",I1")
                Writer.WriteLine()


            ElseIf (mTextDictionary.ReturnPhrases.Count = i) Then

                'This is the last return phrase and it has no text
                Writer.WriteLine(String.Format("R{0:d}=", i))

            End If

            ' The counter advances even for skipped phrases, so R numbers stay equal to the
            ' 1-based positions that FindReturnPhraseIndex gives in A, N and R references.
            i += 1

        Next

        i = 1

        For Each ForwardPhrase In mTextDictionary.ForwardPhrases

            Dim Reply = GetPhraseString(ForwardPhrase.PhraseFields, True)

            If Reply.Length > 0 Then

                Writer.Write(String.Format("F{0:d}={1:s}", i, Reply))
                Writer.Write(GetCategoryString(ForwardPhrase.CategoryUIDs))

                If ForwardPhrase.AlertUser Then Writer.Write(",U1")

                ' Guid.Empty means no ACK reply; a UID that is not found is also left out of the
                ' line.
                Dim uid As Guid = ForwardPhrase.ACKReturnUID
                If (uid.CompareTo(Guid.Empty) <> 0) Then

                    Dim index As Integer = FindReturnPhraseIndex(ForwardPhrase.ACKReturnUID)

                    If index >= 0 Then
                        Writer.Write(",A" & index)
                    End If

                End If

                uid = ForwardPhrase.NAKReturnUID
                If (uid.CompareTo(Guid.Empty) <> 0) Then

                    Dim index As Integer = FindReturnPhraseIndex(ForwardPhrase.NAKReturnUID)

                    If index >= 0 Then
                        Writer.Write(",N" & index)
                    End If

                End If
                Writer.Write(GetResponseString(ForwardPhrase.ReturnUIDs))
                Writer.WriteLine()

            ElseIf (mTextDictionary.ForwardPhrases.Count = i) Then

                'This is the last forward phrase and it has no text
                Writer.WriteLine(String.Format("F{0:d}=", i))

            End If

            i += 1
        Next

        i = 1

        For Each TextSymbol In mTextDictionary.TextSymbols

            Dim SymbolCount = TextSymbol.SymbolCount
            Dim ColumnCount = TextSymbol.ColumnCount
            ' Ceiling division; ColumnCount must be nonzero or the integer division throws.
            Dim RowCount = (SymbolCount + ColumnCount - 1) \ ColumnCount

            Dim SymbolIndex = 0
            Dim LineNumber = 1

            For Row = 1 To RowCount

                Dim SymbolLine As New StringBuilder

                For Column = 1 To ColumnCount

                    ' Cell (1,1) uses no symbol, so the first row holds ColumnCount-1 symbols;
                    ' e.g. 5 symbols in 3 columns give RowCount 2, "S1.1=a,b" and "S1.2=c,d,e".
                    If (Row <> 1) OrElse (Column <> 1) Then 'E0 cannot be used so E1, 1 is ignored

                        If (SymbolIndex < TextSymbol.Symbols.Count) Then

                            ' A comma goes before every symbol except the first and any symbol in
                            ' column 1, which starts its own line.
                            If (Column <> 1) AndAlso (SymbolIndex > 0) Then

                                SymbolLine.Append(Comma)

                            End If

                            ' The ¬ character is turned into a space before escaping.
                            SymbolLine.Append(Escape(TextSymbol.Symbols(SymbolIndex).Replace("¬"c, " "c)))

                        End If

                        SymbolIndex += 1

                    End If

                Next

                ' Rows with no symbols written are skipped and do not use up a line number.
                If SymbolLine.Length > 0 Then
                    Writer.WriteLine(String.Format("S{0:d}.{1:d}={2:s}", i, LineNumber, SymbolLine.ToString()))
                    LineNumber += 1
                End If

            Next

            i += 1

        Next

        Writer.Close()

    End Sub

    ''' <summary>
    ''' Smallest i with 2^i &gt;= Number, capped at 16; e.g. 5 gives 3, and any Number of 1 or less
    ''' gives 0.
    ''' </summary>
    Private Function LogBase2(ByVal Number As Integer) As Integer

        Dim i = 0

        Do While (1 << i) < Number

            i += 1
            If (i > 15) Then

                Return 16

            End If

        Loop

        Return i

    End Function

    ''' <summary>
    ''' Puts a backslash before each of , { | } \ so they are read as literal text; e.g. "a,b"
    ''' becomes "a\,b".
    ''' </summary>
    Public Function Escape(ByVal Text As String) As String

        Dim Reply As New StringBuilder
        Dim c As Char

        For i = 0 To Text.Length - 1

            c = Text(i)

            Select Case c

                Case ","c, "{"c, "|"c, "}"c, "\"c

                    Reply.Append("\"c)
                    Reply.Append(c)

                Case Else

                    Reply.Append(c)

            End Select

        Next

        Return Reply.ToString

    End Function

    ''' <summary>
    ''' Text fields are escaped as they are; each symbol field becomes {prompt|min-maxS&lt;n&gt;},
    ''' e.g. prompt "Qty", min 1, max 3, symbol 2 gives "{Qty|1-3S2}"; with min 0 and max 5 it gives
    ''' "{Qty|5S2}".
    ''' </summary>
    Public Function GetPhraseString(ByVal PhraseFields As List(Of CPhraseField), ByVal IncludePrompt As Boolean) As String

        Dim Reply As New StringBuilder

        For Each PhraseField In PhraseFields

            If TypeOf PhraseField Is CTextPhraseField Then

                Dim TextPhraseField = CType(PhraseField, CTextPhraseField)

                Reply.Append(Escape(TextPhraseField.Text))

            ElseIf TypeOf PhraseField Is CSymbolPhraseField Then

                Dim SymbolPhraseField = CType(PhraseField, CSymbolPhraseField)
                ' A symbol field whose symbol set cannot be found is dropped entirely.
                Dim SymbolIndex = FindSymbolIndex(SymbolPhraseField.SymbolUID)

                If SymbolIndex >= 0 Then

                    Reply.Append("{")

                    If IncludePrompt Then

                        Reply.Append(Escape(SymbolPhraseField.Prompt))
                        Reply.Append("|")

                    End If

                    If SymbolPhraseField.MinSymbols > 0 Then

                        Reply.Append(SymbolPhraseField.MinSymbols)
                        Reply.Append("-")

                    End If

                    If SymbolPhraseField.MaxSymbols > 0 Then

                        Reply.Append(SymbolPhraseField.MaxSymbols)

                    End If

                    Reply.Append("S")
                    Reply.Append(SymbolIndex)
                    Reply.Append("}")

                End If

            End If

        Next

        Return Reply.ToString

    End Function

    ''' <summary>
    ''' Adds ",C&lt;n&gt;" for each category found; unknown UIDs are skipped.
    ''' </summary>
    Private Function GetCategoryString(ByVal CategoryUIDs As List(Of Guid)) As String

        Dim Reply As New StringBuilder

        For Each UID In CategoryUIDs

            Dim Index = FindCategoryIndex(UID)

            If Index >= 0 Then

                Reply.Append(",C")
                Reply.Append(Index)

            End If

        Next

        Return Reply.ToString()

    End Function

    ''' <summary>
    ''' Adds ",R&lt;n&gt;" for each return phrase found; unknown UIDs are skipped.
    ''' </summary>
    Public Function GetResponseString(ByVal ReturnUIDs As List(Of Guid)) As String

        Dim Reply As New StringBuilder

        For Each UID In ReturnUIDs

            Dim Index = FindReturnPhraseIndex(UID)

            If Index >= 0 Then

                Reply.Append(",R")
                Reply.Append(Index)

            End If

        Next

        Return Reply.ToString()

    End Function

    ''' <summary>
    ''' Returns -1 when the UID is not a category.
    ''' </summary>
    Private Function FindCategoryIndex(ByVal CategoryUID As Guid) As Integer

        For i = 0 To mTextDictionary.TextCategories.Count - 1

            Dim Category = mTextDictionary.TextCategories.Item(i)

            If CategoryUID.CompareTo(Category.UID) = 0 Then

                Return i + 1 'One based index

            End If

        Next

        Return -1

    End Function

    ''' <summary>
    ''' Returns -1 when the UID is not a return phrase.
    ''' </summary>
    Public Function FindReturnPhraseIndex(ByVal ReturnUID As Guid) As Integer

        For i = 0 To mTextDictionary.ReturnPhrases.Count - 1

            Dim ReturnPhrase = mTextDictionary.ReturnPhrases.Item(i)

            If ReturnUID.CompareTo(ReturnPhrase.UID) = 0 Then

                Return i + 1 'One based index

            End If

        Next

        Return -1

    End Function

    ''' <summary>
    ''' Returns -1 when the UID is not a symbol set; the index matches the S&lt;n&gt; numbering
    ''' written by ExportDictionaryFile.
    ''' </summary>
    Public Function FindSymbolIndex(ByVal SymbolUID As Guid) As Integer

        For i = 0 To mTextDictionary.TextSymbols.Count - 1

            Dim SymbolObject = mTextDictionary.TextSymbols.Item(i)

            If SymbolUID.CompareTo(SymbolObject.UID) = 0 Then

                Return i + 1 'One based index

            End If

        Next

        Return -1

    End Function

End Class

'All the messages in the CustomPoll file inherit from this class
<System.Xml.Serialization.XmlInclude(GetType(CPollMessage))> _
<System.Xml.Serialization.XmlInclude(GetType(CPollField))> _
Public Class CPollElement

    ''' <summary>
    ''' Serializes as the base type; the XmlInclude attributes let a CPollMessage or CPollField
    ''' instance be written with its concrete type recorded.
    ''' </summary>
    Public Function ToXML() As String

        Dim XMLSerializer As XmlSerializer = New XmlSerializer(GetType(CPollElement))
        Dim Writer As StringWriter = Nothing

        Try

            Writer = New StringWriter
            XMLSerializer.Serialize(Writer, Me)
            Return Writer.ToString

        Finally

            If Writer IsNot Nothing Then

                Writer.Close()

            End If

        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the concrete subclass named in the XML, with DTDs prohibited and no external
    ''' resolution, as in CCustomPoll.Load.
    ''' </summary>
    Shared Function FromXML(ByVal XMLText As String) As CPollElement

        Dim XMLSerializer As XmlSerializer = New XmlSerializer(GetType(CPollElement))
        Dim FileReader As StringReader = Nothing

        Try

            Dim Settings As New XmlReaderSettings()

            Settings.DtdProcessing = DtdProcessing.Prohibit
            Settings.XmlResolver = Nothing

            FileReader = New StringReader(XMLText)
            Return CType(XMLSerializer.Deserialize(XmlReader.Create(FileReader, Settings)), CPollElement)

        Finally

            If FileReader IsNot Nothing Then

                FileReader.Close()

            End If

        End Try

    End Function

End Class
