Imports System.IO
Imports EllaNex.Configuration
Imports Xunit

Public Class CustomPollTests
    ''' <summary>
    ''' Builds a poll file with a ranged message covering polls 40 to 43, a single message for poll
    ''' 33, and a text dictionary whose symbol, category and phrase are linked only through UIDs, so
    ''' saving and loading must keep those links intact.
    ''' </summary>
    Private Shared Function NewPoll() As CCustomPoll
        Dim Poll As New CCustomPoll()
        Dim Ranged As New CPollMessage() With {.Name = "Tank", .PollNumber = 40, .PollNumberEnd = 43, _
            .DestinationType = EDestinationType.Unrestricted, .StolenPollNumberBits = 2}
        Ranged.PollFields.Add(New CPollField() With {.Name = "Level", .Size = 16, .Signed = True, .Rounding = True, _
            .Multiplier = 1, .Divisor = 10, .ModuleID = 3, .PortID = 4})
        Ranged.PollFields.Add(New CPollField() With {.Name = "Pump", .Size = 8, .Multiplier = 1, .Divisor = 1, .ModuleID = 3, .PortID = 5})
        Poll.PollMessages.Add(Ranged)
        Poll.PollMessages.Add(New CPollMessage() With {.Name = "Gate", .PollNumber = 33, _
            .DestinationType = EDestinationType.UseSpecified, .DestinationAddress = 5})

        Dim Symbol As New CTextSymbol() With {.Name = "Digits", .SymbolCount = 3, .ColumnCount = 3}
        ' The second symbol holds a comma, which the dictionary line escapes as 1\,2 so that it is
        ' not read as a separator.
        Symbol.Symbols.AddRange(New String() {"0", "1,2"})
        Poll.TextDictionary.TextSymbols.Add(Symbol)
        Dim Category As New CTextCategory() With {.Text = "Alarms"}
        Poll.TextDictionary.TextCategories.Add(Category)
        Dim Phrase As New CReturnPhrase() With {.PollNumber = 40, .LESAck = True}
        Phrase.PhraseFields.Add(New CTextPhraseField() With {.Text = "Level "})
        ' The field refers to the symbol by UID and the phrase to the category by UID; the
        ' dictionary file turns these into the S1 and C1 references.
        Phrase.PhraseFields.Add(New CSymbolPhraseField() With {.Prompt = "n", .SymbolUID = Symbol.UID, .MaxSymbols = 2})
        Phrase.CategoryUIDs.Add(Category.UID)
        Poll.TextDictionary.ReturnPhrases.Add(Phrase)
        Return Poll
    End Function

    <Fact>
    Public Sub PollFileSavesLoadsAndFindsMessagesAndDictionary()
        ' GetTempFileName creates an empty file that Save overwrites; the Finally deletes it even
        ' when an assertion fails.
        Dim File As String = Path.GetTempFileName()
        Try
            NewPoll().Save(File)
            Dim Loaded As CCustomPoll = CCustomPoll.Load(File)

            ' Lookups go through the reloaded file: 42 falls inside 40 to 43, and 44 lies one past
            ' PollNumberEnd and gives Nothing.
            Assert.Equal("Tank", Loaded.GetPollMessage(42).Name)
            Assert.Null(Loaded.GetPollMessage(44))
            Assert.Equal("Gate", Loaded.GetPollMessage(33).Name)
            ' ToArray(GetType(Byte)) turns the returned list into a Byte() so the comparison is
            ' element by element; it throws if any element is not a Byte.
            Assert.Equal(New Byte() {1, 3, 3, &H83, 0, &HFE, 0, &H30, &H11, 5, 10, 3, 4, 8, 0, 3, 5}, _
                Loaded.GetPollMessage(40).GetConfigCommand().ToArray(GetType(Byte)))
            ' The two polls steal different numbers of bits.
            Assert.Equal(-1, Loaded.GetNumberOfStolenBits())

            ' Splitting on the platform newline and dropping empty entries keeps a trailing
            ' newline from adding a blank line to the comparison.
            Dim Lines() As String = Loaded.GetDictionaryFile().Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
            ' The order is fixed: poll lines, then categories, phrases and symbols. P28 and P21
            ' carry polls 40 and 33 in hex, matching the P28 in the phrase for poll 40.
            Assert.Equal(New String() {"P28=3,24", "P21=2,0", "C1=Alarms", "R1=Level {n|2S1},P28,C1,L1", "S1.1=0,1\,2"}, Lines)
        Finally
            IO.File.Delete(File)
        End Try
    End Sub

    <Fact>
    Public Sub FieldRecordsEncodeSizesAndPrescalesByWidth()
        Dim Message As New CPollMessage() With {.DestinationType = EDestinationType.UseSpecified, .DestinationAddress = 7, _
            .Lifetime = 100, .Priority = 2, .AppResponseBit = True, .BurstType = EBurstType.UseExtendedBurst, .Version = 2}
        ' The two fields differ in width, overflow, offset and scaling: a 32-bit field divided by
        ' 300 with an offset of -1, and a 12-bit field multiplied by 70000 with Advanced rounding.
        Message.PollFields.Add(New CPollField() With {.Size = 32, .Overflow = True, .Multiplier = 1, .Divisor = 300, .Offset = -1, .ModuleID = 1, .PortID = 2})
        Message.PollFields.Add(New CPollField() With {.Size = 12, .Advanced = True, .Round = 7, .Rounding = True, .Multiplier = 70000, .Divisor = 1})

        Assert.Equal(New Byte() {2, 2, &H6E, 7, 0, 0, 0, 100, _
            &H40, &HE0, 1, &H2C, &HFF, &HFF, &HFF, &HFF, 1, 2, _
            12, &HD, 7, 0, 1, &H11, &H70, 0, 0}, Message.GetConfigCommand().ToArray(GetType(Byte)))
        ' MaxSize is 8 × 23 = 184 here; changing only the destination type, stolen bits and burst
        ' type below moves it to 8 × 8 + 13 + 2 = 79, so it depends on those settings and not only
        ' on the fields.
        Assert.Equal(8 * 23, Message.MaxSize)

        Message.DestinationType = EDestinationType.Unrestricted
        Message.StolenPollNumberBits = 2
        Message.BurstType = EBurstType.UseLongBurst
        Assert.Equal(8 * 8 + 13 + 2, Message.MaxSize)
    End Sub
End Class
