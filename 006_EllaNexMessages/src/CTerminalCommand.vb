' Translates text terminal commands into framed hex messages and back again, and builds some
' commands from dialog forms. CommandToHex passes each line to CommandToBytes, which splits the
' line into words and fills a fixed byte layout chosen by the first word. BytesToHexString then
' frames those bytes with a length byte in front and a checksum byte at the end. HexToCommand runs
' the other way: DapHexStringToBytes reads framed messages, or DapiHexStringToBytes reads
' comma-separated raw ones, and each byte array is matched on its first bytes to rebuild a command
' line, with a generic sendmsg or # hex line as the fallback. Each alias table must keep the same
' order in both directions, because AliasToByte and ByteToAlias map a name to and from its index.
' No state is kept between calls; every method is Shared.
Imports System.Text
Imports EllaNex.Utilities.CUtilities

Public Class CTerminalCommand
    ''' <summary>
    ''' Convert an array of Terminal commands to a list of DAP1/2 messages.
    ''' </summary>
    ''' <param name="Commands"></param>
    ''' <returns>An array of Hex strings representing DAP1/2 messages</returns>
    ''' <remarks></remarks>
    Public Shared Function CommandToHex(ByVal Commands() As String) As String()
        ' Every line is converted even after an earlier line fails, so one call reports all bad
        ' lines at once. HexList collects the framed hex string of each line that produced bytes,
        ' and ErrorList collects one message for each line that failed.
        Dim HexList As New ArrayList
        Dim ErrorList As New ArrayList
        Dim CommandLine As String
        Dim LineNumber As Integer
        Dim Bytes() As Byte

        For Each CommandLine In Commands
            ' LineNumber counts every input line, including the blank, log and delay lines that
            ' produce no message. The number in an error therefore matches the line's position in
            ' Commands, counting from 1.
            LineNumber += 1
            Try
                Bytes = CommandToBytes(CommandLine)
                ' CommandToBytes returns Nothing for skipped lines, and those add nothing to the
                ' result, so the returned array can be shorter than Commands.
                If Bytes IsNot Nothing Then
                    HexList.Add(BytesToHexString(Bytes))
                End If
            Catch ex As IndexOutOfRangeException
                ' Reading a word past the end of a split line raises IndexOutOfRangeException, and
                ' setkeyvalue throws the same exception itself. Both cases are reported here as
                ' too few parameters, not with the runtime's own text.
                ErrorList.Add(String.Format("Too few parameters. Line {0:d}:""{1:s}""", LineNumber, CommandLine))
            Catch ex As Exception
                ' This catches FormatException for non-hex text and OverflowException for a value
                ' too large for its byte, 16-bit or 32-bit field. It also catches the Unrecognized
                ' command exception. Each message is kept, followed by the line number and the
                ' line itself.
                ErrorList.Add(String.Format("{1:s} Line {0:d}:""{2:s}""", LineNumber, ex.Message, CommandLine))
            End Try
        Next

        ' The result is all or nothing. If any line failed, the errors are joined with carriage
        ' returns into one CTerminalCommandException, and none of the converted messages are
        ' returned.
        If ErrorList.Count > 0 Then
            Throw New CTerminalCommandException(ArraylistToString(ErrorList))
        Else
            Return ArraylistToStrings(HexList)
        End If
    End Function

    ''' <summary>
    ''' Builds the unframed bytes of one message from one command line, or returns Nothing for a
    ''' line that carries no message. Bytes 0 and 1 identify the message, and HexToCommand
    ''' recognises it from them. Every named command leaves byte 2 zero, and arguments start at byte
    ''' 3. Numeric arguments are read as hexadecimal without a prefix, except the action value. Each
    ''' argument lands at a fixed offset in an array that is first sized and zeroed for the command.
    ''' </summary>
    Public Shared Function CommandToBytes(ByVal Line As String) As Byte()
        'Remove leading/trailing whitespace and replace repeated spaces with one space
        Line = Text.RegularExpressions.Regex.Replace(Line.Trim(), " +", " ")
        ' Collapsing spaces first means Split gives exactly one word per argument, so Word(n) is
        ' the nth argument. A line with fewer words than its layout reads raises
        ' IndexOutOfRangeException. The collapse also means a setkeyvalue value can never hold two
        ' spaces in a row.
        Dim Word() As String = Line.Split(" ")

        If Word.Length = 0 Then
            Return Nothing
        Else
            Select Case Word(0)
                ' A blank or all-space line trims to an empty first word and is skipped, just like
                ' log and delay lines, whatever else is on them.
                Case "", "log", "delay"
                    'skips lines
                    Return Nothing
                ' # hex passes its remaining words through as raw bytes, so any message can be
                ' written by hand. A # followed by anything other than hex leaves the Select and
                ' ends as Unrecognized command. A # on its own has no Word(1) and is reported as
                ' too few parameters.
                Case "#"
                    If Word(1) = "hex" Then
                        Dim i As Integer
                        ' The # and hex tokens take two words, so the array holds Word.Length - 2
                        ' bytes. # hex with no bytes gives an empty array, which BytesToHexString
                        ' frames as 00FF.
                        Dim B(Word.Length - 3) As Byte

                        For i = 2 To Word.Length - 1
                            B(i - 2) = Byte.Parse(Word(i), Globalization.NumberStyles.AllowHexSpecifier)
                        Next
                        Return B
                    End If
                Case "getstat"
                    ' getstat sets the top bit of its one argument. getstat 5 gives 03 85 00,
                    ' framed as 0303850074, and HexToCommand masks the bit off again with 127. An
                    ' argument that already has the top bit, such as 85, therefore reads back as
                    ' getstat 5.
                    Dim B(2) As Byte
                    B(0) = &H3
                    B(1) = 0
                    B(2) = 0
                    B(1) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier) Or &H80
                    Return B
                Case "access"
                    ' access, setprm and setprmsav share one eight-byte layout, and only byte 1
                    ' tells them apart (40, 46 and 43 hex). The first argument is a byte at index
                    ' 3. The second is a 32-bit value that IntToBytes writes from index 4, which
                    ' is why the array ends at index 7.
                    Dim B(7) As Byte
                    B(0) = 4
                    B(1) = &H40
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    IntToBytes(UInt32.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 4)
                    Return B
                Case "setprm"
                    Dim B(7) As Byte
                    B(0) = 4
                    B(1) = &H46
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    IntToBytes(UInt32.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 4)
                    Return B
                Case "setextprm"
                    ' setextprm and setextprmsav take a 16-bit number written from byte 3 and a
                    ' 64-bit value written from byte 5. The thirteen-byte array leaves bytes 3 and
                    ' 4 for the first and bytes 5 to 12 for the second. HexToCommand tells the two
                    ' apart by byte 1 (50 and 4F hex).
                    Dim B(12) As Byte
                    B(0) = 4
                    B(1) = &H50
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(8) = 0
                    B(9) = 0
                    B(10) = 0
                    B(11) = 0
                    B(12) = 0
                    ShortToBytes(UInt16.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier), B, 3)
                    LongToBytes(UInt64.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 5)
                    Return B
                Case "getprm"
                    ' getprm names its parameter with one byte at index 3. getattr, getpolldesc,
                    ' getmodcfg, fdfileclose, fdfileerase and fdfilestat use the same four-byte
                    ' shape with different first two bytes.
                    Dim B(3) As Byte
                    B(0) = 4
                    B(1) = &H86
                    B(2) = 0
                    B(3) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "getextprm"
                    Dim B(4) As Byte
                    B(0) = 4
                    B(1) = &H90
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    ShortToBytes(UInt16.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier), B, 3)
                    Return B
                Case "getextprm3"
                    Dim B(4) As Byte
                    B(0) = 4
                    B(1) = &H90
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    ShortToBytes(UInt16.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier), B, 3)
                    ' getextprm3 builds the getextprm message and then sets bits 4 and 5 of byte 3
                    ' (48 is 30 hex). HexToCommand treats a getextprm whose byte 3 has 3 in its
                    ' high four bits as this form, and shows the number masked with 3FF hex. A
                    ' plain getextprm whose number already puts 3 there therefore reads back as
                    ' getextprm3.
                    B(3) = B(3) Or 48
                    Return B
                Case "setprmsav"
                    Dim B(7) As Byte
                    B(0) = 4
                    B(1) = &H43
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    IntToBytes(UInt32.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 4)
                    Return B
                Case "setextprmsav"
                    Dim B(12) As Byte
                    B(0) = 4
                    B(1) = &H4F
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(8) = 0
                    B(9) = 0
                    B(10) = 0
                    B(11) = 0
                    B(12) = 0
                    ShortToBytes(UInt16.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier), B, 3)
                    LongToBytes(UInt64.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 5)
                    Return B
                Case "saveprm"
                    ' saveprm, readprm and dfltprm share bytes 0 and 1 (4 and 42 hex) and differ
                    ' only in byte 6, which is 10, 1 or 2 hex. HexToCommand picks the command from
                    ' that byte. The first argument is a 16-bit number from byte 3, and the second
                    ' is a byte at index 5.
                    Dim B(6) As Byte
                    B(0) = 4
                    B(1) = &H42
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = &H10
                    ShortToBytes(UInt16.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier), B, 3)
                    B(5) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "saveextprm"
                    ' The ext forms widen the second argument to 16 bits at bytes 5 and 6. Their
                    ' selector therefore moves to byte 7, and byte 1 becomes 4E hex.
                    Dim B(7) As Byte
                    B(0) = 4
                    B(1) = &H4E
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = &H10
                    ShortToBytes(UInt16.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier), B, 3)
                    ShortToBytes(UInt16.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 5)
                    Return B
                Case "readprm"
                    Dim B(6) As Byte
                    B(0) = 4
                    B(1) = &H42
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = &H1
                    ShortToBytes(UInt16.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier), B, 3)
                    B(5) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "readextprm"
                    Dim B(7) As Byte
                    B(0) = 4
                    B(1) = &H4E
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = &H1
                    ShortToBytes(UInt16.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier), B, 3)
                    ShortToBytes(UInt16.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 5)
                    Return B
                Case "dfltprm"
                    Dim B(6) As Byte
                    B(0) = 4
                    B(1) = &H42
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = &H2
                    ShortToBytes(UInt16.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier), B, 3)
                    B(5) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "dfltextprm"
                    Dim B(7) As Byte
                    B(0) = 4
                    B(1) = &H4E
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = &H2
                    ShortToBytes(UInt16.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier), B, 3)
                    ShortToBytes(UInt16.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 5)
                    Return B
                Case "rdport"
                    ' rdport always takes exactly three byte arguments, placed at bytes 3 to 5.
                    ' Words after the third are ignored, and fewer than three fail as too few
                    ' parameters.
                    Dim B(5) As Byte
                    B(0) = 6
                    B(1) = &H82
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    For i = 1 To 3
                        B(i + 2) = Byte.Parse(Word(i), Globalization.NumberStyles.AllowHexSpecifier)
                    Next
                    Return B
                Case "wrport"
                    Dim B(5) As Byte
                    B(0) = 6
                    B(1) = &H42
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    ' The array grows to three header bytes plus one per argument, so argument i
                    ' lands at index i + 2. For example, wrport 9 0 8 0 gives 06 42 00 09 00 08
                    ' 00. Those are the same bytes as restart, and HexToCommand shows them as
                    ' restart.
                    ReDim Preserve B(Word.Length + 1)
                    For i = 1 To Word.Length - 1
                        B(i + 2) = Byte.Parse(Word(i), Globalization.NumberStyles.AllowHexSpecifier)
                    Next
                    Return B
                Case "setpolldesc"
                    Dim B(2) As Byte
                    B(0) = &HB
                    B(1) = &H40
                    B(2) = 0
                    ' The upper bound Word.Length + 2 gives one byte more than the header and
                    ' arguments need, so every setpolldesc ends with a zero byte. For example,
                    ' setpolldesc 1 2 gives 0B 40 00 01 02 00. HexToCommand stops one byte early
                    ' when decoding, which drops that byte.
                    ReDim Preserve B(Word.Length + 2)
                    For i = 1 To Word.Length - 1
                        B(i + 2) = Byte.Parse(Word(i), Globalization.NumberStyles.AllowHexSpecifier)
                    Next
                    Return B
                Case "getpolldesc"
                    Dim B(3) As Byte
                    B(0) = &HB
                    B(1) = &H80
                    B(2) = 0
                    B(3) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "restart"
                    ' restart, reacquire, opmode, schedule, powermode and action all send the
                    ' seven-byte 6, 42 hex message with 9 at byte 3 and 8 at byte 5. Byte 4 picks
                    ' the setting: 0, 11 hex, 12 hex, 1 or 5. Byte 6 holds the value, which is
                    ' fixed at 0 for restart and 2 for reacquire. HexToCommand relies on the
                    ' length of seven and those two fixed bytes to recognise them.
                    Dim B(6) As Byte
                    B(0) = 6
                    B(1) = &H42
                    B(2) = 0
                    B(3) = 9
                    B(4) = 0
                    B(5) = 8
                    B(6) = 0
                    Return B
                Case "reacquire"
                    Dim B(6) As Byte
                    B(0) = 6
                    B(1) = &H42
                    B(2) = 0
                    B(3) = 9
                    B(4) = 0
                    B(5) = 8
                    B(6) = 2
                    Return B
                Case "opmode"
                    Dim B(6) As Byte
                    B(0) = 6
                    B(1) = &H42
                    B(2) = 0
                    B(3) = 9
                    B(4) = 17
                    B(5) = 8
                    B(6) = 0
                    B(6) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "schedule"
                    Dim B(6) As Byte
                    B(0) = 6
                    B(1) = &H42
                    B(2) = 0
                    B(3) = 9
                    B(4) = 18
                    B(5) = 8
                    B(6) = 0
                    B(6) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "powermode"
                    Dim B(6) As Byte
                    B(0) = 6
                    B(1) = &H42
                    B(2) = 0
                    B(3) = 9
                    B(4) = 1
                    B(5) = 8
                    B(6) = 0
                    B(6) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "action"
                    Dim B(6) As Byte
                    B(0) = 6
                    B(1) = &H42
                    B(2) = 0
                    B(3) = 9
                    B(4) = 5
                    B(5) = 8
                    B(6) = 0
                    ' action reads its value in decimal, unlike every other numeric argument here,
                    ' and HexToCommand prints it in decimal too, so the two stay in step. For
                    ' example, action 10 stores 0A.
                    B(6) = Byte.Parse(Word(1))
                    Return B
                Case "setattr"
                    ' setattr writes its two byte arguments at indexes 3 and 4, and HexToCommand
                    ' prints them back in that order.
                    Dim B(4) As Byte
                    B(0) = 4
                    B(1) = &H49
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(4) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "getattr"
                    Dim B(3) As Byte
                    B(0) = 4
                    B(1) = &H89
                    B(2) = 0
                    B(3) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "xsumprm"
                    ' xsumprm leaves byte 3 zero and puts its two byte arguments at indexes 4 and
                    ' 5. xsumrange keeps that start and adds two 16-bit numbers at bytes 6 and 8.
                    Dim B(5) As Byte
                    B(0) = 4
                    B(1) = &H81
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(4) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(5) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "xsumrange"
                    Dim B(9) As Byte
                    B(0) = 4
                    B(1) = &H8C
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(8) = 0
                    B(9) = 0
                    B(4) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(5) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)
                    ShortToBytes(UInt16.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier), B, 6)
                    ShortToBytes(UInt16.Parse(Word(4), Globalization.NumberStyles.AllowHexSpecifier), B, 8)
                    Return B
                Case "logpollquery"
                    ' The four log queries share a head. Bytes 3 and 4 come from the first two
                    ' arguments, a 32-bit value is written from byte 5, and a 16-bit word at byte
                    ' 9 packs the interval and skip arguments together. logpollquery then adds two
                    ' more bytes at indexes 11 and 12.
                    Dim B(12) As Byte
                    B(0) = &HC
                    B(1) = &HD4
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(8) = 0
                    B(9) = 0
                    B(10) = 0
                    B(11) = 0
                    B(12) = 0

                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(4) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)

                    IntToBytes(UInt32.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier), B, 5)

                    ' Interval keeps its low 13 bits and skip its low 3, and skip is placed above
                    ' interval. For example, interval 10 and skip 2 pack to 4010 hex. Larger
                    ' inputs are cut silently, so interval 2005 is stored as 5. The packed value
                    ' never exceeds FFFF, which Convert.ToUInt16 requires.
                    Dim Interval As Integer = Int32.Parse(Word(4), Globalization.NumberStyles.AllowHexSpecifier) And &H1FFF
                    Dim Skip As Integer = Int32.Parse(Word(5), Globalization.NumberStyles.AllowHexSpecifier) And &H7
                    Dim IntervalSkip As UInt16 = Convert.ToUInt16((Skip << 13) Or Interval)

                    ShortToBytes(IntervalSkip, B, 9)

                    B(11) = Byte.Parse(Word(6), Globalization.NumberStyles.AllowHexSpecifier)
                    B(12) = Byte.Parse(Word(7), Globalization.NumberStyles.AllowHexSpecifier)

                    ' A ninth word adds an optional 64-bit mask: the array grows by 8 bytes to 21,
                    ' and ToBytes fills it from byte 13. HexToCommand prints the mask only when
                    ' the message is longer than 13 bytes.
                    If Word.Length > 8 Then
                        ReDim Preserve B(B.GetUpperBound(0) + 8)
                        ToBytes(UInt64.Parse(Word(8), Globalization.NumberStyles.AllowHexSpecifier), B, 13)
                    End If

                    Return B
                Case "logstatquery"
                    ' logstatquery takes the shared head, then a byte at 11 and a 64-bit value
                    ' from byte 12, filling the twenty bytes. logerrquery has the same layout with
                    ' D7 hex instead of D5 hex as byte 1.
                    Dim B(19) As Byte
                    B(0) = &HC
                    B(1) = &HD5
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(8) = 0
                    B(9) = 0
                    B(10) = 0
                    B(11) = 0
                    B(12) = 0
                    B(13) = 0
                    B(14) = 0
                    B(15) = 0
                    B(16) = 0
                    B(17) = 0
                    B(18) = 0
                    B(19) = 0

                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(4) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)

                    IntToBytes(UInt32.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier), B, 5)

                    Dim Interval As Integer = Int32.Parse(Word(4), Globalization.NumberStyles.AllowHexSpecifier) And &H1FFF
                    Dim Skip As Integer = Int32.Parse(Word(5), Globalization.NumberStyles.AllowHexSpecifier) And &H7
                    Dim IntervalSkip As UInt16 = Convert.ToUInt16((Skip << 13) Or Interval)

                    ShortToBytes(IntervalSkip, B, 9)

                    B(11) = Byte.Parse(Word(6), Globalization.NumberStyles.AllowHexSpecifier)
                    LongToBytes(UInt64.Parse(Word(7), Globalization.NumberStyles.AllowHexSpecifier), B, 12)

                    Return B
                Case "loginfoquery"
                    ' loginfoquery puts a byte at 11 and two 32-bit values written from bytes 12
                    ' and 17, so byte 16 stays zero between them. HexToCommand reads the two
                    ' values from the same offsets.
                    Dim B(20) As Byte
                    B(0) = &HC
                    B(1) = &HD6
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(8) = 0
                    B(9) = 0
                    B(10) = 0
                    B(11) = 0
                    B(12) = 0
                    B(13) = 0
                    B(14) = 0
                    B(15) = 0
                    B(16) = 0
                    B(17) = 0
                    B(18) = 0
                    B(19) = 0
                    B(20) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(4) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)

                    IntToBytes(UInt32.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier), B, 5)

                    Dim Interval As Integer = Int32.Parse(Word(4), Globalization.NumberStyles.AllowHexSpecifier) And &H1FFF
                    Dim Skip As Integer = Int32.Parse(Word(5), Globalization.NumberStyles.AllowHexSpecifier) And &H7
                    Dim IntervalSkip As UInt16 = Convert.ToUInt16((Skip << 13) Or Interval)

                    ShortToBytes(IntervalSkip, B, 9)

                    B(11) = Byte.Parse(Word(6), Globalization.NumberStyles.AllowHexSpecifier)
                    IntToBytes(UInt32.Parse(Word(7), Globalization.NumberStyles.AllowHexSpecifier), B, 12)
                    IntToBytes(UInt32.Parse(Word(8), Globalization.NumberStyles.AllowHexSpecifier), B, 17)

                    ' The extra masks come as a group of three. A tenth word makes the array 45
                    ' bytes, holding 64-bit values from 21, 29 and 37. A tenth word without the
                    ' eleventh and twelfth fails as too few parameters.
                    If Word.Length > 9 Then
                        ReDim Preserve B(B.GetUpperBound(0) + 24)
                        ToBytes(UInt64.Parse(Word(9), Globalization.NumberStyles.AllowHexSpecifier), B, 21)
                        ToBytes(UInt64.Parse(Word(10), Globalization.NumberStyles.AllowHexSpecifier), B, 29)
                        ToBytes(UInt64.Parse(Word(11), Globalization.NumberStyles.AllowHexSpecifier), B, 37)
                    End If

                    Return B

                Case "logerrquery"
                    ' This layout matches logstatquery, and HexToCommand decodes both with the
                    ' same field order.
                    Dim B(19) As Byte
                    B(0) = &HC
                    B(1) = &HD7
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(8) = 0
                    B(9) = 0
                    B(10) = 0
                    B(11) = 0
                    B(12) = 0
                    B(13) = 0
                    B(14) = 0
                    B(15) = 0
                    B(16) = 0
                    B(17) = 0
                    B(18) = 0
                    B(19) = 0

                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(4) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)

                    IntToBytes(UInt32.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier), B, 5)

                    Dim Interval As Integer = Int32.Parse(Word(4), Globalization.NumberStyles.AllowHexSpecifier) And &H1FFF
                    Dim Skip As Integer = Int32.Parse(Word(5), Globalization.NumberStyles.AllowHexSpecifier) And &H7
                    Dim IntervalSkip As UInt16 = Convert.ToUInt16((Skip << 13) Or Interval)

                    ShortToBytes(IntervalSkip, B, 9)

                    B(11) = Byte.Parse(Word(6), Globalization.NumberStyles.AllowHexSpecifier)
                    LongToBytes(UInt64.Parse(Word(7), Globalization.NumberStyles.AllowHexSpecifier), B, 12)

                    Return B
                Case "logpollstatus"
                    ' The four status requests and the three lognext forms are header-only
                    ' three-byte messages that differ only in byte 1.
                    Dim B(2) As Byte
                    B(0) = &HC
                    B(1) = &H94
                    B(2) = 0
                    Return B
                Case "logstatstatus"
                    Dim B(2) As Byte
                    B(0) = &HC
                    B(1) = &H95
                    B(2) = 0
                    Return B
                Case "loginfostatus"
                    Dim B(2) As Byte
                    B(0) = &HC
                    B(1) = &H96
                    B(2) = 0
                    Return B
                Case "logerrstatus"
                    Dim B(2) As Byte
                    B(0) = &HC
                    B(1) = &H97
                    B(2) = 0
                    Return B
                Case "logquery1"
                    ' logquery1 takes byte 3 from the first argument and two 32-bit values written
                    ' from bytes 4 and 8, which fill the twelve bytes.
                    Dim B(11) As Byte
                    B(0) = &HC
                    B(1) = &HC1
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(8) = 0
                    B(9) = 0
                    B(10) = 0
                    B(11) = 0

                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    IntToBytes(UInt32.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 4)
                    IntToBytes(UInt32.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier), B, 8)
                    Return B

                Case "logquery", "logstatus"
                    ' logquery and logstatus build one layout and differ only in byte 1, D1 or 91
                    ' hex. The If below switches byte 1 once the array is set up.
                    Dim B(11) As Byte
                    B(0) = &HC
                    B(1) = &HD1
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(8) = 0
                    B(9) = 0
                    B(10) = 0
                    B(11) = 0
                    If Word(0) = "logstatus" Then B(1) = &H91
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    ToBytes(UInt32.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 4)
                    ToBytes(UInt32.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier), B, 8)

                    ' More than four words adds three 64-bit masks from bytes 12, 20 and 28, in a
                    ' 36-byte array. Five or six words fail as too few parameters, because all
                    ' three masks are read.
                    If Word.Length > 4 Then
                        ReDim Preserve B(B.GetUpperBound(0) + 24)
                        ToBytes(UInt64.Parse(Word(4), Globalization.NumberStyles.AllowHexSpecifier), B, 12)
                        ToBytes(UInt64.Parse(Word(5), Globalization.NumberStyles.AllowHexSpecifier), B, 20)
                        ToBytes(UInt64.Parse(Word(6), Globalization.NumberStyles.AllowHexSpecifier), B, 28)
                    End If

                    Return B

                Case "lognext1"
                    Dim B(2) As Byte
                    B(0) = &HC
                    B(1) = &H82
                    B(2) = 0
                    Return B

                Case "lognext"
                    Dim B(2) As Byte
                    B(0) = &HC
                    B(1) = &H92
                    B(2) = 0
                    Return B

                Case "lognextblock"
                    Dim B(2) As Byte
                    B(0) = &HC
                    B(1) = &H93
                    B(2) = 0
                    Return B

                Case "addlog"
                    Dim B(3) As Byte
                    B(0) = &HC
                    B(1) = &HD0
                    B(2) = 0
                    B(3) = 0
                    ' Byte 3 counts the argument bytes that follow from byte 4. For example,
                    ' addlog 1 2 gives 0C D0 00 02 01 02. HexToCommand leaves this count out when
                    ' listing the bytes. More than 255 arguments overflow CByte and fail the line.
                    B(3) = CByte(Word.Length - 1)

                    ReDim Preserve B(Word.Length + 2)

                    For i = 1 To Word.Length - 1
                        B(i + 3) = Byte.Parse(Word(i), Globalization.NumberStyles.AllowHexSpecifier)
                    Next

                    Return B

                Case "setmodcfg", "modbuscfgset"
                    Dim B(11) As Byte
                    B(0) = &HB
                    B(1) = &H41
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(8) = 0
                    B(9) = 0
                    B(10) = 0
                    B(11) = 0
                    ' The access word may be one of these four names, stored as its index 0 to 3
                    ' (so wr is 2), or a hex byte. HexToCommand turns indexes 0 to 3 back into
                    ' these names. The 16-bit value takes bytes 7 and 8, and bytes 10 and 11 stay
                    ' zero.
                    Dim [alias]() As String = {"dis", "rd", "wr", "1wr"}
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(4) = AliasToByte(Word(2), [alias])
                    B(5) = Byte.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier)
                    B(6) = Byte.Parse(Word(4), Globalization.NumberStyles.AllowHexSpecifier)
                    ShortToBytes(UInt16.Parse(Word(5), Globalization.NumberStyles.AllowHexSpecifier), B, 7)
                    B(9) = Byte.Parse(Word(6), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "getmodcfg", "modbuscfgget"
                    Dim B(3) As Byte
                    B(0) = &HB
                    B(1) = &H81
                    B(2) = 0
                    B(3) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "setgeocfg"
                    Dim B(5) As Byte
                    B(0) = &HB
                    B(1) = &H42
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(4) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)
                    B(5) = Byte.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier)
                    ' Bytes 3 to 5 come from the first three arguments, and each further word adds
                    ' one byte from index 6. With exactly three arguments the ReDim keeps the
                    ' six-byte size.
                    ReDim Preserve B(Word.Length + 1)
                    For i = 4 To Word.Length - 1
                        B(i + 2) = Byte.Parse(Word(i), Globalization.NumberStyles.AllowHexSpecifier)
                    Next
                    Return B
                Case "getgeocfg"
                    ' Only byte 3 is set, so bytes 4 to 8 are always sent as zeros.
                    Dim B(8) As Byte
                    B(0) = &HB
                    B(1) = &H82
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    B(8) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "setgeoinit"
                    Dim B(5) As Byte
                    B(0) = &HB
                    B(1) = &H43
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(4) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)
                    B(5) = Byte.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "getgeoinit"
                    Dim B(2) As Byte
                    B(0) = &HB
                    B(1) = &H83
                    B(2) = 0
                    Return B
                Case "setkeyvalue"
                    Dim B(3) As Byte
                    B(0) = &HB
                    B(1) = &H46
                    B(2) = 0
                    B(3) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    ' The value is every word after the key index, joined by single spaces and
                    ' turned into bytes by StringToBytes. It is copied in from byte 4, and the
                    ' array ends exactly after it. With no value word the line is rejected through
                    ' IndexOutOfRangeException, so CommandToHex reports too few parameters.
                    If Word.Length >= 3 Then
                        Dim s As String = String.Join(" ", Word, 2, Word.Length - 2)
                        Dim ValueBytes() As Byte = StringToBytes(s)
                        ReDim Preserve B(3 + ValueBytes.Length + 1 - 1)
                        Array.Copy(ValueBytes, 0, B, 4, ValueBytes.Length)
                    Else
                        Throw New IndexOutOfRangeException
                    End If
                    Return B
                Case "getkeyvalue"
                    Dim B(3) As Byte
                    B(0) = &HB
                    B(1) = &H86
                    B(2) = 0
                    B(3) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    ' The key is Word(2) only, so any words after it are ignored. HexToCommand
                    ' shows all bytes from index 4 as the key.
                    Dim KeyBytes() As Byte = StringToBytes(Word(2))
                    ReDim Preserve B(3 + KeyBytes.Length + 1 - 1)

                    Array.Copy(KeyBytes, 0, B, 4, KeyBytes.Length)

                    Return B
                Case "setholiday"
                    Dim B(3) As Byte
                    B(0) = &HB
                    B(1) = &H47
                    B(2) = 0
                    B(3) = 0
                    Dim [alias]() As String = {"jan", "apr", "jul", "oct"}
                    ' Byte 3 packs the quarter name (jan 0, apr 1, jul 2, oct 3) into its top two
                    ' bits and the second argument into the low six. For example, setholiday apr 3
                    ' gives 40 hex Or 3, which is 43 hex. HexToCommand splits the byte again with
                    ' a shift of 6 and a mask of 63, so a second argument above 3F hex reads back
                    ' changed.
                    B(3) = (AliasToByte(Word(1), [alias]) << 6) Or Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)
                    ' Each further word is a 32-bit day mask written from bytes 4, 8, 12 and so
                    ' on, so the array is four bytes plus four per mask. For example, setholiday
                    ' apr 3 1f ff makes 12 bytes.
                    ReDim Preserve B(3 + (Word.Length - 3) * 4 + 1 - 1)
                    For i = 3 To Word.Length - 1
                        IntToBytes(UInt32.Parse(Word(i), Globalization.NumberStyles.AllowHexSpecifier), B, 4 + (i - 3) * 4)
                    Next
                    Return B
                Case "getholiday"
                    Dim B(3) As Byte
                    B(0) = &HB
                    B(1) = &H87
                    B(2) = 0
                    B(3) = 0
                    Dim [alias]() As String = {"jan", "apr", "jul", "oct"}
                    B(3) = (AliasToByte(Word(1), [alias]) << 6) Or Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)

                    Return B
                Case "fdfileopen"
                    ' The mode word is rd (0), wr (1) or a hex byte, stored at index 4 after the
                    ' file byte at 3. HexToCommand turns 0 and 1 back into rd and wr.
                    Dim B(4) As Byte
                    B(0) = &HA
                    B(1) = &H40
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    Dim [alias]() As String = {"rd", "wr"}
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(4) = AliasToByte(Word(2), [alias])
                    Return B
                Case "fdfileclose"
                    Dim B(3) As Byte
                    B(0) = &HA
                    B(1) = &H41
                    B(2) = 0
                    B(3) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "fdfilerdat"
                    ' Byte 3 names the file, a 16-bit offset takes bytes 4 and 5, and the third
                    ' argument is a byte at index 6.
                    Dim B(6) As Byte
                    B(0) = &HA
                    B(1) = &H82
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    ShortToBytes(UInt16.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 4)
                    B(6) = Byte.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "fdfilewrat"
                    Dim B(6) As Byte
                    B(0) = &HA
                    B(1) = &H43
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    ShortToBytes(UInt16.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 4)
                    ' Byte 6 is the number of data words after the offset, and the data follows
                    ' from byte 7. For example, fdfilewrat 1 10 aa bb gives a count of 2 and a
                    ' nine-byte message. HexToCommand prints the data from byte 7 and leaves the
                    ' count out.
                    B(6) = CByte(Word.Length - 3)
                    ReDim Preserve B(Word.Length + 7 - 3 - 1)
                    For i = 3 To Word.Length - 1
                        B(i - 3 + 7) = Byte.Parse(Word(i), Globalization.NumberStyles.AllowHexSpecifier)
                    Next
                    Return B
                Case "fdfilerd"
                    Dim B(4) As Byte
                    B(0) = &HA
                    B(1) = &H84
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(4) = Byte.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "fdfilewr"
                    Dim B(4) As Byte
                    B(0) = &HA
                    B(1) = &H45
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    ' fdfilewr has no offset, so its count sits at byte 4 and its data starts at
                    ' byte 5. The array is five bytes plus one per data word.
                    B(4) = CByte(Word.Length - 2)
                    ReDim Preserve B(Word.Length + 5 - 2 - 1)
                    For i = 2 To Word.Length - 1
                        B(i - 2 + 5) = Byte.Parse(Word(i), Globalization.NumberStyles.AllowHexSpecifier)
                    Next
                    Return B
                Case "fdfileseek"
                    ' fdfileseek takes the file byte at 3 and a 16-bit position in bytes 4 and 5.
                    Dim B(5) As Byte
                    B(0) = &HA
                    B(1) = &H46
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    ShortToBytes(UInt16.Parse(Word(2), Globalization.NumberStyles.AllowHexSpecifier), B, 4)
                    Return B
                Case "fdfileerase"
                    Dim B(3) As Byte
                    B(0) = &HA
                    B(1) = &H47
                    B(2) = 0
                    B(3) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "fdfilestat"
                    Dim B(3) As Byte
                    B(0) = &HA
                    B(1) = &H88
                    B(2) = 0
                    B(3) = 0
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    Return B
                Case "fdfilectrl"
                    Dim B(7) As Byte
                    B(0) = &HA
                    B(1) = &H49
                    B(2) = 0
                    B(3) = 0
                    B(4) = 0
                    B(5) = 0
                    B(6) = 0
                    B(7) = 0
                    ' fdfilectrl stores the operation index in byte 4 (none is 0, up to get at 6)
                    ' and the attribute index in byte 5 (none is 0, up to lock at 8). Either word
                    ' may also be a hex byte.
                    Dim CommandAliases() As String = {"none", "new", "del", "en", "dis", "set", "get"}
                    Dim AttributeAliases() As String = {"none", "wracs", "rdacs", "wrao", "rdao", "cksm", "size", "ver", "lock"}
                    B(3) = Byte.Parse(Word(1), Globalization.NumberStyles.AllowHexSpecifier)
                    B(4) = AliasToByte(Word(2), CommandAliases)
                    ' Operations 0 to 2 (none, new, del) take no attribute and leave bytes 5 to 7
                    ' zero. Every higher operation reads an attribute, and only set (5) also reads
                    ' a 16-bit value into bytes 6 and 7.
                    If B(4) > 2 Then
                        B(5) = AliasToByte(Word(3), AttributeAliases)
                        If B(4) = 5 Then
                            ShortToBytes(UInt16.Parse(Word(4), Globalization.NumberStyles.AllowHexSpecifier), B, 6)
                        End If
                    End If
                    Return B
                Case "sendmsg"
                    Dim B(2) As Byte
                    B(0) = 0
                    B(1) = 0
                    B(2) = 0
                    ' sendmsg builds any message from its parts. The type name's index (stat is 3,
                    ' log is 12), or a hex byte, goes to byte 0. The mode name's index (s 1, g 2,
                    ' sg 3) shares byte 1 with a six-bit number.
                    Dim ModeAliases() As String = {"", "s", "g", "sg"}
                    Dim TypeAliases() As String = {"0", "1", "2", "stat", "cfg", "umsg", "port", "swdl", "8", "iam", _
                      "fdisk", "advcfg", "log", "upgrde", "0e", "dbg"}
                    B(0) = AliasToByte(Word(2), TypeAliases)
                    ' The mode takes the top two bits and the number the low six. For example,
                    ' sendmsg s stat 5 gives byte 1 as 1 shifted left 6, which is 40 hex, Or 5,
                    ' which is 45 hex. A number above 3F hex loses its high bits.
                    B(1) = ((AliasToByte(Word(1), ModeAliases) And 3) << 6) Or (Byte.Parse(Word(3), Globalization.NumberStyles.AllowHexSpecifier) And 63)
                    ' The array holds one byte per word minus one. The command word stands for
                    ' byte 2, which stays zero, and arguments from the fifth word land at index 3
                    ' upward. For example, sendmsg s stat 5 aa gives 03 45 00 AA.
                    ReDim Preserve B(Word.Length - 2 + 1 - 1)
                    For i = 4 To Word.Length - 1
                        B(i - 1) = Byte.Parse(Word(i), Globalization.NumberStyles.AllowHexSpecifier)
                    Next
                    Return B
            End Select
        End If
        ' This is reached by any first word that no Case names, and by # not followed by hex.
        Throw New Exception("Unrecognized command")
    End Function

    ''' <summary>
    ''' Turns a hex string of one or more messages into one command line per message, in the same
    ''' order, so the result can be fed back through CommandToHex. Recognition goes on byte 0 and
    ''' then byte 1, and some families also check fixed bytes further in. Numbers are printed in
    ''' lower-case hex without a prefix, which is the form CommandToBytes reads.
    ''' </summary>
    Public Shared Function HexToCommand(ByVal HexString As String) As String()
        Dim HexList As ArrayList
        Dim CommandList As ArrayList
        Dim B() As Byte
        Dim CommandLine As StringBuilder

        ' A comma anywhere switches to the comma-separated form, in which each piece is one
        ' message of raw bytes with no length or checksum. Without a comma the string is read as
        ' back-to-back framed messages. Checksum and format errors from either reader are thrown
        ' to the caller as they are.
        If HexString.IndexOf(","c) = -1 Then
            HexList = DapHexStringToBytes(HexString)
        Else
            HexList = DapiHexStringToBytes(HexString)
        End If

        CommandList = New ArrayList
        For Each Msg As Byte() In HexList
            ' Each message adds at most one line. If the count is unchanged after the Select, then
            ' no layout matched or a field read ran past a short message, and the fallback below
            ' shows the raw bytes instead. An index failure happens while the string is being
            ' formatted, before Add, so it leaves the list as it was.
            Dim CountBefore As Integer = CommandList.Count
            Try
                Select Case Msg(0)
                    Case 3 'getstat
                        CommandList.Add(String.Format("getstat {0:x}", Msg(1) And 127))
                    Case 4
                        Select Case Msg(1) 'get the second byte
                            Case &H40 'access
                                CommandList.Add(String.Format("access {0:x} {1:x}", Msg(3), BytesToInt(Msg, 4)))
                            Case &H46 'setprm
                                CommandList.Add(String.Format("setprm {0:x} {1:x}", Msg(3), BytesToInt(Msg, 4)))
                            Case &H4F  'setextprmsav
                                CommandList.Add(String.Format("setextprmsav {0:x} {1:x}", BytesToShort(Msg, 3), BytesToLong(Msg, 5)))
                            Case &H50 'setextprm
                                CommandList.Add(String.Format("setextprm {0:x} {1:x}", BytesToShort(Msg, 3), BytesToLong(Msg, 5)))
                            Case &H86 'getprm
                                CommandList.Add(String.Format("getprm {0:x}", Msg(3)))
                            Case &H90 'getextprm
                                ' A high nibble of 3 in byte 3 marks getextprm3, and the mask 3FF
                                ' hex removes those bits from the number shown.
                                If (Msg(3) And &HF0) = &H30 Then
                                    CommandList.Add(String.Format("getextprm3 {0:x}", BytesToShort(Msg, 3) And &H3FF))
                                Else
                                    CommandList.Add(String.Format("getextprm {0:x}", BytesToShort(Msg, 3)))
                                End If
                            Case &H43 'setprmsav
                                CommandList.Add(String.Format("setprmsav {0:x} {1:x}", Msg(3), BytesToInt(Msg, 4)))
                            Case &H42 'saveprm, readprm, dfltprm
                                ' A selector byte other than 10, 1 or 2 hex adds no line, so the
                                ' message falls through to sendmsg.
                                Select Case Msg(6)
                                    Case &H10
                                        CommandList.Add(String.Format("saveprm {0:x} {1:x}", BytesToShort(Msg, 3), Msg(5)))
                                    Case &H1
                                        CommandList.Add(String.Format("readprm {0:x} {1:x}", BytesToShort(Msg, 3), Msg(5)))
                                    Case &H2
                                        CommandList.Add(String.Format("dfltprm {0:x} {1:x}", BytesToShort(Msg, 3), Msg(5)))
                                End Select
                            Case &H4E 'saveextprm, readextprm, dfltextprm
                                Select Case Msg(7)
                                    Case &H10
                                        CommandList.Add(String.Format("saveextprm {0:x} {1:x}", BytesToShort(Msg, 3), BytesToShort(Msg, 5)))
                                    Case &H1
                                        CommandList.Add(String.Format("readextprm {0:x} {1:x}", BytesToShort(Msg, 3), BytesToShort(Msg, 5)))
                                    Case &H2
                                        CommandList.Add(String.Format("dfltextprm {0:x} {1:x}", BytesToShort(Msg, 3), BytesToShort(Msg, 5)))
                                End Select
                            Case &H49 'setattr
                                CommandList.Add(String.Format("setattr {0:x} {1:x}", Msg(3), Msg(4)))
                            Case &H89 'getattr
                                CommandList.Add(String.Format("getattr {0:x}", Msg(3)))
                            Case &H81 'xsumprm
                                CommandList.Add(String.Format("xsumprm {0:x} {1:x}", Msg(4), Msg(5)))
                            Case &H8C 'xsumrange
                                CommandList.Add(String.Format("xsumrange {0:x} {1:x} {2:x} {3:x}", Msg(4), Msg(5), BytesToShort(Msg, 6), BytesToShort(Msg, 8)))
                        End Select

                    Case 6 'rdport,wrport
                        Select Case Msg(1)
                            Case &H82 'rdport
                                CommandList.Add(String.Format("rdport {0:x} {1:x} {2:x}", Msg(3), Msg(4), Msg(5)))
                            Case &H42 'wrport, restart, reacquire, opmode, schedule, powermode, action
                                Dim done As Boolean = False
                                ' Only a seven-byte message with 9 at byte 3 and 8 at byte 5 can
                                ' be one of the named settings. Any other message, an unknown byte
                                ' 4, or a restart-style byte 6 that is neither 0 nor 2 leaves done
                                ' False and is listed as wrport.
                                If Msg.Length = 7 AndAlso Msg(3) = 9 AndAlso Msg(5) = 8 Then
                                    Select Case Msg(4)
                                        Case 0
                                            Select Case Msg(6)
                                                Case 0
                                                    CommandList.Add("restart")
                                                    done = True
                                                Case 2
                                                    CommandList.Add("reacquire")
                                                    done = True
                                            End Select
                                        Case 17
                                            CommandList.Add(String.Format("opmode {0:x}", Msg(6)))
                                            done = True
                                        Case 18
                                            CommandList.Add(String.Format("schedule {0:x}", Msg(6)))
                                            done = True
                                        Case 1
                                            CommandList.Add(String.Format("powermode {0:x}", Msg(6)))
                                            done = True
                                        Case 5
                                            CommandList.Add(String.Format("action {0}", Msg(6)))
                                            done = True
                                    End Select
                                End If
                                If Not done Then
                                    Dim s As New StringBuilder
                                    s.Append("wrport")
                                    For i = 3 To Msg.Length - 1
                                        s.Append(" ")
                                        s.Append(Msg(i).ToString("x"))
                                    Next
                                    CommandList.Add(s.ToString)
                                End If
                        End Select

                    Case 10 'fdfileopen, fdfileclose, fdfilerdat, fdfilewrat, fdfilerd, fdfilewr, fdfileseek, fdfileerase, fdfilestat, fdfilectrl
                        Select Case Msg(1)
                            Case &H40 'fdfileopen
                                Dim [alias]() As String = {"rd", "wr"}
                                CommandList.Add(String.Format("fdfileopen {0:x} {1}", Msg(3), ByteToAlias(Msg(4), [alias])))
                            Case &H41 'fdfileclose
                                CommandList.Add(String.Format("fdfileclose {0:x}", Msg(3)))
                            Case &H82 'fdfilerdat
                                CommandList.Add(String.Format("fdfilerdat {0:x} {1:x} {2:x}", Msg(3), BytesToShort(Msg, 4), Msg(6)))
                            Case &H43 'fdfilewrat
                                Dim s As New StringBuilder
                                For i = 7 To Msg.Length - 1
                                    s.Append(" ")
                                    s.Append(Msg(i).ToString("x2"))
                                Next
                                CommandList.Add(String.Format("fdfilewrat {0:x} {1:x}{2}", Msg(3), BytesToShort(Msg, 4), s.ToString()))
                            Case &H84 'fdfilerd
                                CommandList.Add(String.Format("fdfilerd {0:x} {1:x}", Msg(3), Msg(4)))
                            Case &H45 'fdfilewr
                                Dim s As New StringBuilder
                                For i = 5 To Msg.Length - 1
                                    s.Append(" ")
                                    s.Append(Msg(i).ToString("x2"))
                                Next
                                CommandList.Add(String.Format("fdfilewr {0:x}{1}", Msg(3), s.ToString()))
                            Case &H46 'fdfileseek
                                CommandList.Add(String.Format("fdfileseek {0:x} {1:x}", Msg(3), BytesToShort(Msg, 4)))
                            Case &H47 'fdfileerase
                                CommandList.Add(String.Format("fdfileerase {0:x}", Msg(3)))
                            Case &H88 'fdfilestat
                                CommandList.Add(String.Format("fdfilestat {0:x}", Msg(3)))
                            Case &H49 'fdfilectrl
                                Dim CommandAliases() As String = {"none", "new", "del", "en", "dis", "set", "get"}
                                Dim AttributeAliases() As String = {"none", "wracs", "rdacs", "wrao", "rdao", "cksm", "size", "ver", "lock"}
                                Dim FormatSpec As String
                                ' The words shown follow what CommandToBytes reads for each
                                ' operation. new and del have no attribute, while en, dis and get
                                ' have one. set, none and any unknown code also show the attribute
                                ' and the 16-bit value from byte 6.
                                Select Case Msg(4)
                                    Case 1, 2 'new, del
                                        FormatSpec = "fdfilectrl {0:x} {1}"
                                    Case 3, 4, 6 'en, dis, get
                                        FormatSpec = "fdfilectrl {0:x} {1} {2}"
                                    Case Else
                                        FormatSpec = "fdfilectrl {0:x} {1} {2} {3:x}"
                                End Select
                                CommandList.Add(String.Format(FormatSpec, Msg(3), ByteToAlias(Msg(4), CommandAliases), ByteToAlias(Msg(5), AttributeAliases), BytesToShort(Msg, 6)))
                        End Select
                    Case &HB
                        Select Case Msg(1)
                            Case &H40 'setpolldesc
                                Dim s As New StringBuilder
                                s.Append("setpolldesc")
                                ' The loop stops before the last byte, which is the zero that
                                ' CommandToBytes appends to every setpolldesc.
                                For i = 3 To Msg.Length - 2
                                    s.Append(" ")
                                    s.Append(Msg(i).ToString("x"))
                                Next
                                CommandList.Add(s.ToString)
                            Case &H41 'setmodcfg
                                Dim [alias]() As String = {"dis", "rd", "wr", "1wr"}
                                CommandList.Add(String.Format("setmodcfg {0:x} {1} {2:x} {3:x} {4:x} {5:x}", Msg(3), ByteToAlias(Msg(4), [alias]), Msg(5), Msg(6), BytesToShort(Msg, 7), Msg(9)))
                            Case &H42 'setgeocfg
                                Dim s As New StringBuilder
                                s.Append(String.Format("setgeocfg {0:x} {1:x} {2:x}", Msg(3), Msg(4), Msg(5)))
                                For i = 6 To Msg.Length - 1
                                    s.Append(" ")
                                    s.Append(Msg(i).ToString("x"))
                                Next
                                CommandList.Add(s.ToString)
                            Case &H43 'setgeoinit
                                CommandList.Add(String.Format("setgeoinit {0:x} {1:x} {2:x}", Msg(3), Msg(4), Msg(5)))
                            Case &H46 'setkeyvalue
                                ' Skip is the LINQ extension here; it copies every byte from index
                                ' 4 to the end as the value.
                                Dim ValueBytes() As Byte = Msg.Skip(4).ToArray
                                CommandList.Add(String.Format("setkeyvalue {0:x} {1:s}", Msg(3), BytesToString(ValueBytes)))
                            Case &H47 'setholiday
                                Dim [alias]() As String = {"jan", "apr", "jul", "oct"}
                                Dim s As New StringBuilder
                                ' This undoes the setholiday packing. The top two bits of byte 3
                                ' give the quarter name and the low six give the number, and each
                                ' 4-byte step from byte 4 gives one day mask.
                                s.Append(String.Format("setholiday {0} {1:x}", ByteToAlias((Msg(3) >> 6) And 3, [alias]), Msg(3) And 63))
                                For i = 4 To Msg.Length - 1 Step 4
                                    s.Append(" ")
                                    s.Append(BytesToInt(Msg, i).ToString("x"))
                                Next
                                CommandList.Add(s.ToString)
                            Case &H80 'getpolldesc
                                CommandList.Add(String.Format("getpolldesc {0:x}", Msg(3)))
                            Case &H81 'getmodcfg
                                CommandList.Add(String.Format("getmodcfg {0:x}", Msg(3)))
                            Case &H82 'getgeocfg
                                CommandList.Add(String.Format("getgeocfg {0:x}", Msg(3)))
                            Case &H83 'getgeoinit
                                CommandList.Add("getgeoinit")
                            Case &H86 'getkeyvalue
                                Dim KeyBytes() As Byte = Msg.Skip(4).ToArray
                                CommandList.Add(String.Format("getkeyvalue {0:x} {1:s}", Msg(3), BytesToString(KeyBytes)))
                            Case &H87 'getholiday
                                Dim [alias]() As String = {"jan", "apr", "jul", "oct"}
                                CommandList.Add(String.Format("getholiday {0} {1:x}", ByteToAlias((Msg(3) >> 6) And 3, [alias]), Msg(3) And 63))
                        End Select
                    Case &HC 'logs
                        Select Case Msg(1)
                            ' Both D0 and 50 hex are shown as addlog. The loop starts at byte 4,
                            ' leaving out the count at byte 3, which CommandToBytes writes again
                            ' on the way back.
                            Case &HD0, &H50
                                Dim s As New StringBuilder
                                s.Append("addlog")
                                For i = 4 To Msg.Length - 1
                                    s.Append(" ")
                                    s.Append(Msg(i).ToString("x"))
                                Next
                                CommandList.Add(s.ToString())
                            Case &H94 'logpollstatus
                                CommandList.Add("logpollstatus")
                            Case &H95 'logstatstatus
                                CommandList.Add("logstatstatus")
                            Case &H96 'loginfostatus
                                CommandList.Add("loginfostatus")
                            Case &H97 'logerrstatus
                                CommandList.Add("logerrstatus")
                            Case &HD4 'logpollquery
                                ' This splits the packed word at byte 9 back into its two parts.
                                ' For example, 4010 hex gives skip 2 and interval 10.
                                Dim interval As Integer = Convert.ToInt32(BytesToShort(Msg, 9))
                                Dim skip As Integer = (interval >> 13) And 7
                                interval = (interval And &H1FFF)
                                Dim s As String = String.Format("logpollquery {0:x} {1:x} {2:x} {3:x} {4:x} {5:x} {6:x}", Msg(3), Msg(4), BytesToInt(Msg, 5), interval, skip, Msg(11), Msg(12))

                                ' A message longer than the base 13 bytes carries the optional
                                ' poll mask, printed as the ninth word.
                                If Msg.Length > 13 Then
                                    s += String.Format(" {0:x}", BytesToLong(Msg, 13))
                                End If

                                CommandList.Add(s)
                            Case &HD5 'logstatquery
                                Dim interval As Integer = Convert.ToInt32(BytesToShort(Msg, 9))
                                Dim skip As Integer = (interval >> 13) And 7
                                interval = (interval And &H1FFF)
                                CommandList.Add(String.Format("logstatquery {0:x} {1:x} {2:x} {3:x} {4:x} {5:x} {6:x}", Msg(3), Msg(4), BytesToInt(Msg, 5), interval, skip, Msg(11), BytesToLong(Msg, 12)))
                            Case &HD6 'loginfoquery
                                Dim interval As Integer = Convert.ToInt32(BytesToShort(Msg, 9))
                                Dim skip As Integer = (interval >> 13) And 7
                                interval = (interval And &H1FFF)
                                Dim s As String = String.Format("loginfoquery {0:x} {1:x} {2:x} {3:x} {4:x} {5:x} {6:x} {7:x}", Msg(3), Msg(4), BytesToInt(Msg, 5), interval, skip, Msg(11), BytesToInt(Msg, 12), BytesToInt(Msg, 17))

                                ' Only the full 45-byte form has the three masks, so any length
                                ' above 21 prints them as the tenth to twelfth words.
                                If Msg.Length > 21 Then
                                    s += String.Format(" {0:x} {1:x} {2:x}", BytesToLong(Msg, 21), BytesToLong(Msg, 29), BytesToLong(Msg, 37))
                                End If

                                CommandList.Add(s)
                            Case &HD7 'logerrquery
                                Dim interval As Integer = Convert.ToInt32(BytesToShort(Msg, 9))
                                Dim skip As Integer = (interval >> 13) And 7
                                interval = (interval And &H1FFF)
                                CommandList.Add(String.Format("logerrquery {0:x} {1:x} {2:x} {3:x} {4:x} {5:x} {6:x}", Msg(3), Msg(4), BytesToInt(Msg, 5), interval, skip, Msg(11), BytesToLong(Msg, 12)))
                            Case &HC1 'logquery1
                                CommandList.Add(String.Format("logquery1 {0:x} {1:x} {2:x}", Msg(3), BytesToInt(Msg, 4), BytesToInt(Msg, 8)))
                            Case &HD1, &H91 'logquery, logstatus
                                Dim s As String = String.Empty
                                If Msg(1) = &HD1 Then
                                    s = "logquery"
                                ElseIf Msg(1) = &H91 Then
                                    s = "logstatus"
                                End If
                                s += String.Format(" {0:x} {1:x} {2:x}", Msg(3), BytesToInt(Msg, 4), BytesToInt(Msg, 8))

                                ' A message longer than twelve bytes carries the three 64-bit
                                ' masks that CommandToBytes adds for more than four words.
                                If Msg.Length > 12 Then
                                    s += String.Format(" {0:x} {1:x} {2:x}", BytesToLong(Msg, 12), BytesToLong(Msg, 20), BytesToLong(Msg, 28))
                                End If

                                CommandList.Add(s)
                            Case &H82 'lognext1
                                CommandList.Add("lognext1")
                            Case &H92 'lognext
                                CommandList.Add("lognext")
                            Case &H93 'lognextblock
                                CommandList.Add("lognextblock")
                        End Select
                End Select
            Catch ex As IndexOutOfRangeException
            End Try
            ' CountBefore tells whether anything above matched. The length test splits the
            ' fallback so that Msg(1) is only read when it exists.
            If CountBefore = CommandList.Count AndAlso Msg.Length < 2 Then
                ' Too short for sendmsg, so the bytes are shown as "# hex", which CommandToBytes
                ' sends as they are: 00FF comes back as "# hex" and 0103FB as "# hex 03".
                CommandList.Add(If(Msg.Length = 0, "# hex", "# hex " & Msg(0).ToString("x2")))
            ElseIf CountBefore = CommandList.Count Then
                ' These names are spelled differently from the sendmsg tables in CommandToBytes
                ' (00, 01, 02 and 08 here against 0, 1, 2 and 8 there, and a different first mode
                ' name) but sit at the same indexes. A name that matches nothing there is read as
                ' a hex byte, so each printed line encodes back to the same bytes 0 and 1.
                Dim ModeAliases() As String = {"0", "s", "g", "sg"}
                Dim TypeAliases() As String = {"00", "01", "02", "stat", "cfg", "umsg", "port", "swdl", "08", "iam", _
                    "fdisk", "advcfg", "log", "upgrde", "0e", "dbg"}

                Dim s As New StringBuilder
                s.Append("sendmsg ")
                ' The mode is the top two bits of byte 1, and the number shown is its low six
                ' bits, printed with two digits. Byte 2 is not shown, and bytes from index 3
                ' follow as two-digit hex.
                s.Append(ByteToAlias(Msg(1) >> 6, ModeAliases))
                s.Append(" ")
                s.Append(ByteToAlias(Msg(0), TypeAliases))
                s.Append(" ")
                s.Append((Msg(1) And 63).ToString("x2"))
                For i = 3 To Msg.Length - 1
                    s.Append(" ")
                    s.Append(Msg(i).ToString("x2"))
                Next
                CommandList.Add(s.ToString)
            End If
        Next

        ' With no messages the result is an empty array, not Nothing.
        Return ArraylistToStrings(CommandList)
    End Function

    ''' <summary>
    ''' Shows the dialog for the command's first word, modal over Parent. On OK it returns a full
    ''' command line with the form's values in the word order CommandToBytes reads for that command.
    ''' It returns Nothing for a command with no dialog and for a dialog closed any other way. The
    ''' Using block disposes the form on both paths.
    ''' </summary>
    Public Shared Function BuildCommandWithDialog(ByVal Parent As System.Windows.Forms.Form, ByVal Command As String) As String
        ' Arguments typed after the first space are dropped, since the dialog supplies all of
        ' them. A command starting with a space is kept whole and matches no Case.
        Dim SpaceIndex As Integer = Command.IndexOf(" "c)
        If SpaceIndex > 0 Then
            Command = Command.Substring(0, SpaceIndex)
        End If
        Select Case Command
            Case "logquery", "logstatus"
                Using f As New CDataLogQueryForm
                f.Text = String.Format("{0} Command", Command)
                If f.ShowDialog(Parent) = System.Windows.Forms.DialogResult.OK Then
                    ' Attributes becomes byte 3, and StartTimeOrSequence and QueryMask become the
                    ' two 32-bit fields. The three extra masks are added only when IsDefaultMask
                    ' is False, which otherwise keeps the short twelve-byte message.
                    Dim commandstr As String = String.Format("{0} {1:x} {2:x} {3:x}", Command, f.Attributes, f.StartTimeOrSequence, f.QueryMask)

                    If Not f.IsDefaultMask Then
                        commandstr += String.Format(" {0:x} {1:x} {2:x}", f.PollMask, f.StatusMask, f.ErrorMask)
                    End If

                    Return commandstr
                End If
                End Using
            Case "logpollquery"
                Using f As New CDataLogPollQueryForm
                If f.ShowDialog(Parent) = System.Windows.Forms.DialogResult.OK Then
                    ' The seven values follow the logpollquery word order: request byte,
                    ' attributes byte, 32-bit start, interval and skip (packed into one word by
                    ' CommandToBytes), then the limit and mask bytes. PollMask becomes the
                    ' optional ninth word.
                    Dim commandstr As String = String.Format("logpollquery {0:x} {1:x} {2:x} {3:x} {4:x} {5:x} {6:x}", f.RequestID, f.Attributes, f.StartTime, f.Interval, f.Skip, f.Limit, f.Mask)

                    If Not f.IsDefaultMask Then
                        commandstr += String.Format(" {0:x}", f.PollMask)
                    End If

                    Return commandstr
                End If
                End Using
            Case "logstatquery"
                Using f As New CDataLogStatusQueryForm
                If f.ShowDialog(Parent) = System.Windows.Forms.DialogResult.OK Then
                    Return String.Format("logstatquery {0:x} {1:x} {2:x} {3:x} {4:x} {5:x} {6:x}", f.RequestID, f.Attributes, f.StartTime, f.Interval, f.Skip, f.Limit, f.Mask)
                End If
                End Using
            Case "loginfoquery"
                Using f As New CDataLogInfoQueryForm
                If f.ShowDialog(Parent) = System.Windows.Forms.DialogResult.OK Then
                    ' CustomPollMask fills the eighth word, which is the second 32-bit field,
                    ' written from byte 17. The three masks are the optional group that grows the
                    ' message to 45 bytes.
                    Dim commandstr As String = String.Format("loginfoquery {0:x} {1:x} {2:x} {3:x} {4:x} {5:x} {6:x} {7:x}", f.RequestID, f.Attributes, f.StartTime, f.Interval, f.Skip, f.Limit, f.Mask, f.CustomPollMask)

                    If Not f.IsDefaultMask Then
                        commandstr += String.Format(" {0:x} {1:x} {2:x}", f.PollMask, f.StatusMask, f.ErrorMask)
                    End If

                    Return commandstr
                End If
                End Using
            Case "logerrquery"
                Using f As New CDataLogErrorQueryForm
                If f.ShowDialog(Parent) = System.Windows.Forms.DialogResult.OK Then
                    Return String.Format("logerrquery {0:x} {1:x} {2:x} {3:x} {4:x} {5:x} {6:x}", f.RequestID, f.Attributes, f.StartTime, f.Interval, f.Skip, f.Limit, f.Mask)
                End If
                End Using
            Case "setholiday"
                Using f As New CCurfewSetHolidayForm
                If f.ShowDialog(Parent) = System.Windows.Forms.DialogResult.OK Then
                    Dim commandstr As String
                    ' MonthBase is printed as a string and read back by AliasToByte, which accepts
                    ' a quarter name or a hex byte. Each day mask from the form becomes one 32-bit
                    ' word of the message.
                    commandstr = String.Format("setholiday {0:s} {1:x}", f.MonthBase, f.Months)
                    Dim Days As List(Of Integer) = f.Days
                    If Days IsNot Nothing Then
                        For Each DayMask As UInt32 In Days
                            commandstr = commandstr & String.Format(" {0:x}", DayMask)
                        Next
                    End If
                    Return commandstr
                End If
                End Using
            Case "getholiday"
                Using f As New CCurfewGetHolidayForm
                If f.ShowDialog(Parent) = System.Windows.Forms.DialogResult.OK Then
                    Return String.Format("getholiday {0:s} {1:x}", f.MonthBase, f.Months)
                End If
                End Using
        End Select
        ' This is reached for commands with no dialog and for any dialog not closed with OK.
        Return Nothing
    End Function


    ''' <summary>
    ''' Returns the index of the first alias equal to Word, or else parses Word as a hex byte. The
    ''' comparison is case-sensitive, so Stat does not match stat and then fails as hex with
    ''' FormatException. A hex value of 100 or more raises OverflowException. CommandToHex reports
    ''' both as errors on the line.
    ''' </summary>
    Private Shared Function AliasToByte(ByVal Word As String, ByVal Aliases() As String) As Byte
        Dim i As Byte
        For Each s As String In Aliases
            If Word = s Then
                Return i
            Else
                i += 1
            End If
        Next
        Return Byte.Parse(Word, Globalization.NumberStyles.AllowHexSpecifier)
    End Function

    ''' <summary>
    ''' This is the reverse of AliasToByte. A value inside the table gives its name, and any other
    ''' gives lower-case hex without padding, such as 1f, which AliasToByte reads back to the same
    ''' value.
    ''' </summary>
    Private Shared Function ByteToAlias(ByVal Value As Byte, ByVal Aliases() As String) As String
        If Value < Aliases.Length Then
            Return Aliases(Value)
        Else
            Return Value.ToString("x")
        End If
    End Function

    ''' <summary>
    ''' Each item is converted from Object to String on assignment, and zero items give an empty
    ''' array.
    ''' </summary>
    Private Shared Function ArraylistToStrings(ByVal Items As ArrayList) As String()
        Dim i As Integer
        Dim Strings(Items.Count - 1) As String

        For i = 0 To Items.Count - 1
            Strings(i) = Items.Item(i)
        Next

        Return Strings
    End Function

    ''' <summary>
    ''' Items are joined with a bare carriage return and no line feed, with no separator after the
    ''' last item.
    ''' </summary>
    Private Shared Function ArraylistToString(ByVal Items As ArrayList) As String
        Dim i As Integer
        Dim sb As New StringBuilder

        For i = 0 To Items.Count - 1
            If i <> 0 Then sb.Append(vbCr)
            sb.Append(Items.Item(i))
        Next

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Frames a message as a length byte, the data and a checksum, all as upper-case hex pairs. The
    ''' checksum is the low byte of the bitwise NOT of the length plus every data byte. For example,
    ''' logpollstatus bytes 0C 94 00 with length 3 sum to A3 hex, whose complement is 5C, giving
    ''' 030C94005C.
    ''' </summary>
    Private Shared Function BytesToHexString(ByVal ByteArray() As Byte) As String
        Dim i As Integer
        Dim Checksum As Integer
        Dim sb As New StringBuilder

        'start checksum at message length
        Checksum = ByteArray.Length

        'length of message
        sb.Append(ByteArray.Length.ToString("X2"))
        For i = 0 To ByteArray.Length - 1
            'accumluate checksum
            Checksum = Checksum + ByteArray(i)
            'data
            sb.Append(ByteArray(i).ToString("X2"))
        Next i

        'invert and mask the low byte of checksum
        Checksum = Not Checksum And &HFF
        'checksum
        sb.Append(Checksum.ToString("X2"))

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Reads messages back to back until the string ends. Each one is a length byte, that many data
    ''' bytes, then a checksum byte. Spaces and line breaks are removed first so messages may be
    ''' split across lines.
    ''' </summary>
    Private Shared Function DapHexStringToBytes(ByVal HexString As String) As ArrayList
        Dim B() As Byte
        Dim ByteList As ArrayList = New ArrayList
        Dim Position As Integer = 0
        Dim ByteCount As Integer

        Dim Checksum As Integer
        Dim i As Integer

        HexString = HexString.Replace(" ", String.Empty).Replace(vbCr, String.Empty).Replace(vbLf, String.Empty)
        Try
            ' Position always points at the next unread hex digit and moves two digits for each
            ' byte. The loop ends only when the string is used up exactly after a checksum.
            While Position < HexString.Length
                'message length is first byte -- read at least 1 byte
                ByteCount = Byte.Parse(HexString.Substring(Position, 2), Globalization.NumberStyles.AllowHexSpecifier)
                Position += 2

                ' A length byte of 00 gives an empty array, so 00FF is a valid empty message. The
                ' checksum is recomputed with the same rule as BytesToHexString and compared with
                ' the byte after the data.
                ReDim B(ByteCount - 1)

                'checksum starts with length
                Checksum = ByteCount

                For i = 0 To ByteCount - 1
                    'read data bytes
                    B(i) = Byte.Parse(HexString.Substring(Position, 2), Globalization.NumberStyles.AllowHexSpecifier)
                    Position += 2
                    'accumulate checksum as we go
                    Checksum += B(i)
                Next i

                'mask the low byte of the checksum
                Checksum = Not (Checksum) And &HFF

                'verify checksum -- read 1 byte
                If Checksum <> Byte.Parse(HexString.Substring(Position, 2), Globalization.NumberStyles.AllowHexSpecifier) Then
                    Throw New CTerminalCommandException("checksum error")
                End If
                Position += 2

                'all is well, add the message
                ByteList.Add(B)

            End While
        Catch ex As ArgumentOutOfRangeException
            ' Substring past the end of the string raises ArgumentOutOfRangeException. That
            ' happens when a length byte is larger than the data left, a checksum is missing or a
            ' digit is left over. The error names the last length byte read.
            Throw New CTerminalCommandException(String.Format("byte count 0x{0:x} exceeds length of string", ByteCount))
        Catch ex As FormatException
            ' Parse fails before Position advances, so the two characters shown are the pair that
            ' is not hex.
            Throw New CTerminalCommandException(String.Format("non-hexadecimal characters ""{1:s}""", (ByteList.Count + 1), HexString.Substring(Position, 2)))
        End Try

        Return ByteList
    End Function

    ''' <summary>
    ''' Reads comma-separated messages whose bytes are plain hex pairs, with no length or checksum.
    ''' Spaces and line breaks are removed first. For example, 03 05 00,0c 94 00 gives two messages,
    ''' which HexToCommand shows as getstat 5 and logpollstatus.
    ''' </summary>
    Private Shared Function DapiHexStringToBytes(ByVal HexString As String) As ArrayList
        Dim B() As Byte
        Dim ByteList As ArrayList = New ArrayList
        Dim ByteCount As Integer

        Dim i As Integer

        HexString = HexString.Replace(" ", String.Empty).Replace(vbCr, String.Empty).Replace(vbLf, String.Empty)

        Try
            ' An empty piece, such as the one after a trailing comma, gives an empty array, which
            ' HexToCommand shows as # hex.
            For Each MessageHex As String In HexString.Split(","c)
                'how many bytes in the message? An odd trailing digit rounds up and fails below.
                HexString = MessageHex
                ByteCount = (HexString.Length + 1) \ 2
                ReDim B(ByteCount - 1)

                For i = 0 To ByteCount - 1
                    B(i) = Byte.Parse(HexString.Substring(i * 2, 2), Globalization.NumberStyles.AllowHexSpecifier)
                Next i
                ByteList.Add(B)
            Next
        Catch ex As ArgumentOutOfRangeException
            ' Byte counts are rounded up, so the only way Substring can run past the end here is a
            ' piece with an odd number of digits.
            Throw (New CTerminalCommandException("odd number of hex digits"))
        Catch ex As FormatException
            ' HexString now holds the current piece and i the failing byte, so the pair shown is
            ' the one that is not hex.
            Throw New CTerminalCommandException(String.Format("non-hexadecimal characters ""{1:s}""", (ByteList.Count + 1), HexString.Substring(i * 2, 2)))
        End Try

        Return ByteList
    End Function

End Class
