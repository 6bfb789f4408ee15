' Decodes poll messages into named, scaled field values, using a poll definition loaded from an
' embedded resource or taken from a supplied CCustomPoll. Fields maps the message descriptor to a
' poll number with GetPollNumber and finds the matching CPollMessage through GetPollMessage.
' DecodePoll then packs the destination address, descriptor bits and hex user data into one CBytes
' buffer and reads each defined field from it in order. Any bits left after the last field are
' decoded as a return phrase by DecodeReturnText, using the poll's text dictionary. The stolen-bit
' count read at construction controls how extended descriptors map to poll numbers.
Imports EllaNex.Configuration
Imports EllaNex.DAPC
Imports System.Reflection
Imports System.Text
Imports EllaNex.Utilities
Imports EllaNex.Bits

Public Class CDecodePoll

    Private mCustomPoll As CCustomPoll
    ''' <summary>
    ''' Right shift applied to the low five descriptor bits of extended polls in GetPollNumber; a
    ''' negative value means no shift, and values above 5 make every extended descriptor unmatched.
    ''' </summary>
    Private mStolenBits As Int32

    ''' <summary>
    ''' Falls back to the resource named StandardPoll.dmd when no definition is given.
    ''' </summary>
    Public Sub New()
        LoadResource("StandardPoll.dmd")
    End Sub

    Public Sub New(ByVal ResourceName As String)
        LoadResource(ResourceName)
    End Sub

    Public Sub New(ByVal CustomPoll As CCustomPoll)
        mCustomPoll = CustomPoll
        mStolenBits = mCustomPoll.GetNumberOfStolenBits
    End Sub

    Private Sub LoadResource(ByVal ResourceName As String)
        Dim ExecutingAssembly As Assembly = System.Reflection.Assembly.GetExecutingAssembly
        ' The Type overload scopes the resource name by this type's namespace, so the name passed
        ' in is only the file part.
        Dim ResourceStream As System.IO.Stream = ExecutingAssembly.GetManifestResourceStream(Me.GetType, ResourceName)
        mCustomPoll = CCustomPoll.Load(ResourceStream, "resource")
        ResourceStream.Close()
        mStolenBits = mCustomPoll.GetNumberOfStolenBits
    End Sub

    Public Function Name(ByVal MessageDescriptor As Int32) As String
        Dim pm As CPollMessage = GetPollMessage(MessageDescriptor)
        If pm IsNot Nothing Then Return pm.Name
        Return Nothing
    End Function

    Public Function Fields(ByVal DapMessage As CDapMessage) As Collection
        With DapMessage
            ' Assigning to the function name sets the return value; the call on the right resolves
            ' to the five-argument overload, not to this one.
            Fields = Fields(.MessageDescriptor, .UserData, .DestinationAddress, .ControlWord, .ReplyRequested)
        End With
    End Function

    Public Function Fields(ByVal MessageDescriptor As Int32, ByVal UserData As String, ByVal DestinationAddress As Int32, Optional ByVal ControlWord As Int32 = 0, Optional ByVal AppResponseFlag As Boolean = False) As Collection
        Dim pm As CPollMessage = GetPollMessage(MessageDescriptor)
        ' Nothing is returned when the descriptor does not map to any defined poll.
        If pm IsNot Nothing Then Return DecodePoll(pm, ControlWord, DestinationAddress, MessageDescriptor, UserData, AppResponseFlag)
        Return Nothing
    End Function

    Public Function GetPollNumber(ByVal MessageDescriptor As Int32) As Int32
        ' The top three bits select the descriptor class: &H80 is standard, &HA0 is extended, and
        ' any other class returns -1. For example, &H85 gives poll 5, and &HA6 with one stolen bit
        ' gives &H20 Or (6 >> 1), which is &H23.
        Select Case (MessageDescriptor And &HE0)
            Case &H80 'standard message
                Return MessageDescriptor And &H1F
            Case &HA0
                If mStolenBits < 0 Then
                    Return &H20 Or (MessageDescriptor And &H1F)
                ElseIf mStolenBits <= 5 Then
                    Return &H20 Or ((MessageDescriptor And &H1F) >> mStolenBits)
                End If
        End Select
        Return -1
    End Function

    Public Function GetPollMessage(ByVal MessageDescriptor As Int32) As CPollMessage
        Dim PollNumber As Int32 = GetPollNumber(MessageDescriptor)
        If PollNumber >= 0 AndAlso mCustomPoll IsNot Nothing Then
            ' The first entry in list order wins; a ranged entry matches when its start is below
            ' the number and its end is at or above it, so an entry of 32 to 35 matches 34.
            For Each pm As CPollMessage In mCustomPoll.PollMessages
                If pm.PollNumber = PollNumber Then
                    Return pm
                ElseIf pm.PollNumber < PollNumber AndAlso pm.PollNumberEnd >= PollNumber Then
                    Return pm
                End If
            Next
        End If
        Return Nothing
    End Function

    Private Function DecodePoll(ByVal PollMessage As CPollMessage, ByVal ControlWord As Int32, ByVal DestinationAddress As Int32, ByVal MessageDescriptor As Int32, ByVal UserData As String, ByVal AppResponseFlag As Boolean) As Collection
        Dim Fields As New Collection
        Dim bits As Int32, phrasebits As Int32, BitIndex As Int32
        Dim ScaledValue As Double
        Dim RawValue As Int64
        Dim bytes() As Byte = CUtilities.HexToBytes(UserData)
        Dim bBytes As New CBytes

        ' bits counts every bit written into bBytes; the layout depends on the poll's destination
        ' type.
        bits = 0
        '
        ' add the destination address & message descriptor
        '
        Select Case PollMessage.DestinationType
            Case EDestinationType.UsePayload
                ' UsePayload layout is an 8-bit address followed by all user-data bytes.
                bBytes.Set(DestinationAddress, bits, 8)
                bits = bits + 8
                bBytes.Set(bytes, bits, bytes.Length * 8)
                bits = bits + (bytes.Length * 8)
            Case EDestinationType.Unrestricted
                ' Unrestricted layout is a 4-bit control word, an 8-bit address, the descriptor's
                ' stolen bits, the user data and one flag bit; with 2 stolen bits and 3 data
                ' bytes, bits ends at 4+8+2+24+1 = 39.
                bBytes.Set(ControlWord, bits, 4)
                bits = bits + 4
                bBytes.Set(DestinationAddress, bits, 8)
                bits = bits + 8
                bBytes.Set(MessageDescriptor, bits, PollMessage.StolenPollNumberBits)
                bits = bits + PollMessage.StolenPollNumberBits
                bBytes.Set(bytes, bits, bytes.Length * 8)
                bits = bits + (bytes.Length * 8)
                bBytes.Set(AppResponseFlag, bits)
                bits = bits + 1
            Case Else
                ' Every other destination type packs the user data alone.
                bBytes.Set(bytes, bits, bytes.Length * 8)
                bits = bits + (bytes.Length * 8)
        End Select

        BitIndex = 0
        For Each field As CPollField In PollMessage.PollFields
            ' Fields are read back to back from bit 0, so their definition order and sizes must
            ' match the packed layout above.
            RawValue = bBytes.GetValue(field.Signed, BitIndex, field.Size)
            ' With raw 100, multiplier 5, divisor 10 and offset -20, the scaled value is
            ' 100*5/10-20 = 30.
            ScaledValue = (RawValue * field.OutputMultiplier) / field.OutputDivisor + field.OutputOffset
            Dim DecodedField As New CDecodedField
            DecodedField.Name = field.Name
            DecodedField.Units = field.Units
            ' A failed conversion, such as CByte of 300, marks only this field as "Error", so the
            ' remaining fields still decode.
            Try
                Select Case field.Type
                    Case EFieldType.None
                        DecodedField.Value = Nothing
                    Case EFieldType.Boolean
                        DecodedField.Value = CBool(ScaledValue)
                    Case EFieldType.Number
                        ' Number narrows to Byte, so scaled values outside 0 to 255 become
                        ' "Error", and VB rounds halves to even, so 2.5 becomes 2.
                        DecodedField.Value = CByte(ScaledValue)
                    Case EFieldType.SignedNumber
                        If field.Signed Then
                            DecodedField.Value = CShort(ScaledValue)
                        Else
                            DecodedField.Value = CUShort(ScaledValue)
                        End If
                    Case EFieldType.LongNumber
                        If field.Signed Then
                            DecodedField.Value = CInt(ScaledValue)
                        Else
                            DecodedField.Value = CUInt(ScaledValue)
                        End If
                    Case EFieldType.VeryLongNumber
                        If field.Signed Then
                            DecodedField.Value = CLng(ScaledValue)
                        Else
                            DecodedField.Value = CULng(ScaledValue)
                        End If
                    Case EFieldType.FloatingPoint
                        ' The value is rounded to field.Scale decimals through invariant-culture
                        ' text; with scale 2, 3.14159 becomes "3.14" and then 3.14D.
                        Dim FixedFormat As String = String.Format("F{0}", field.Scale)
                        DecodedField.Value = Decimal.Parse(ScaledValue.ToString(FixedFormat, System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.InvariantCulture)
                    Case EFieldType.Void
                        DecodedField.Value = ScaledValue
                    Case Else
                End Select
            Catch ex As Exception
                DecodedField.Value = "Error"
            End Try
            Fields.Add(DecodedField)
            ' BitIndex advances even after an "Error" field, which keeps the following fields
            ' aligned.
            BitIndex = BitIndex + field.Size
        Next
        '
        ' now check for a return phrase
        '
        phrasebits = bits - BitIndex
        If phrasebits > 0 Then
            Dim DecodedField As New CDecodedField
            Dim requestID As Int32
            DecodedField.Name = "Phrase"
            ' MaxBits is omitted here, so phrase decoding is not limited to phrasebits.
            DecodedField.Value = DecodeReturnText(bBytes, BitIndex, , requestID)
            Fields.Add(DecodedField)
            ' A RequestID of 0 is treated as absent and adds no field.
            If requestID <> 0 Then
                DecodedField = New CDecodedField
                DecodedField.Name = "RequestID"
                DecodedField.Value = requestID
                Fields.Add(DecodedField)
            End If
        End If

        Return Fields
    End Function

    Public Function DecodeReturnText(ByVal DataBytes As CBytes, ByVal BitIndex As Int32, Optional ByVal MaxBits As Int32 = 0, Optional ByRef RequestID As Int32 = Nothing) As String
        ' The width of the phrase index comes from CBytes.GetBitCount of the number of return
        ' phrases.
        Dim PhraseBits As Int32 = CBytes.GetBitCount(mCustomPoll.TextDictionary.ReturnPhrases.Count)
        Dim bits As Int32 = PhraseBits

        ' With a budget set, the result is empty when not even the phrase index fits.
        If MaxBits > 0 AndAlso bits > MaxBits Then Return String.Empty
        ' Stored phrase indexes are 1-based, so a stored 0 becomes -1 and yields an empty string
        ' below.
        Dim PhraseNumber As Int32 = DataBytes.GetInt(False, BitIndex, PhraseBits) - 1
        BitIndex = BitIndex + PhraseBits

        If PhraseNumber < 0 OrElse PhraseNumber >= mCustomPoll.TextDictionary.ReturnPhrases.Count Then Return String.Empty
        Dim ReturnPhrase As CReturnPhrase = mCustomPoll.TextDictionary.ReturnPhrases.Item(PhraseNumber)
        ' Phrases flagged for a request ID carry a 5-bit ID straight after the phrase index.
        If ReturnPhrase.RequestID Then
            RequestID = DataBytes.GetInt(False, BitIndex, 5)
            BitIndex = BitIndex + 5
            bits = bits + 5
        End If

        Dim sb As New StringBuilder
        For Each PhraseField As CPhraseField In ReturnPhrase.PhraseFields
            If TypeOf PhraseField Is CTextPhraseField Then
                ' Add the text and continue!
                Dim TextPhrase As CTextPhraseField = DirectCast(PhraseField, CTextPhraseField)
                sb.Append(TextPhrase.Text)
            ElseIf TypeOf PhraseField Is CSymbolPhraseField Then
                ' Get all symbols in the field
                Dim SymbolPhrase As CSymbolPhraseField = DirectCast(PhraseField, CSymbolPhraseField)
                Dim TextSymbol As CTextSymbol = mCustomPoll.TextDictionary.GetTextSymbol(SymbolPhrase.SymbolUID)
                Dim SymbolBits As Int32 = CBytes.GetBitCount(TextSymbol.SymbolCount)
                Dim SymbolItem As Int32 = 0
                Dim SymbolNumber As Int32
                Dim SymbolText As String
                ' Each symbol index is read at SymbolBits width; 0 ends the field and other values
                ' are 1-based into Symbols, and MaxSymbols of 0 means no count limit.
                Do
                    ' The bit count is raised before the read, so the budget check stops the loop
                    ' before reading past MaxBits.
                    bits = bits + SymbolBits
                    If MaxBits > 0 AndAlso bits > MaxBits Then Exit Do
                    SymbolNumber = DataBytes.GetInt(False, BitIndex, SymbolBits)
                    BitIndex = BitIndex + SymbolBits
                    If SymbolNumber = 0 Then Exit Do
                    SymbolText = TextSymbol.Symbols(SymbolNumber - 1)
                    ' The "¬" symbol is written out as a space.
                    If SymbolText = "¬" Then sb.Append(" "c) Else sb.Append(SymbolText)
                    SymbolItem = SymbolItem + 1
                    If SymbolPhrase.MaxSymbols > 0 AndAlso SymbolItem >= SymbolPhrase.MaxSymbols Then Exit Do
                Loop
            End If
        Next
        Return sb.ToString
    End Function

End Class
