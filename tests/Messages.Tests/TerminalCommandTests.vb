Imports EllaNex.Messages
Imports Xunit

Public Class TerminalCommandTests
    ''' <summary>Each command family goes to its message bytes and back to the same line.</summary>
    <Theory>
    <InlineData("getstat 5")>
    <InlineData("setprm 3 12345678")>
    <InlineData("setextprmsav 100 123456789abc")>
    <InlineData("getextprm3 12")>
    <InlineData("readprm 10 2")>
    <InlineData("dfltextprm 10 2")>
    <InlineData("setattr 1 2")>
    <InlineData("xsumrange 1 2 10 20")>
    <InlineData("rdport 1 2 3")>
    <InlineData("wrport 1 2 3")>
    <InlineData("restart")>
    <InlineData("opmode 3")>
    <InlineData("action 10")>
    <InlineData("setpolldesc 1 2")>
    <InlineData("logpollquery 1 20 12345 10 2 5 3 ff")>
    <InlineData("logstatquery 1 0 0 0 0 5 ffff")>
    <InlineData("loginfoquery 1 0 0 0 0 5 1 2 3 4 5")>
    <InlineData("logquery 20 0 ffff")>
    <InlineData("setmodcfg 1 wr 2 3 100 5")>
    <InlineData("setgeocfg 1 2 3 4")>
    <InlineData("setkeyvalue 5 hello world")>
    <InlineData("setholiday apr 5 a b")>
    <InlineData("fdfilewrat 1 100 aa bb")>
    <InlineData("fdfilectrl 1 set size 10")>
    <InlineData("sendmsg g dbg 05 01")>
    Public Sub CommandRoundTripsThroughHex(ByVal Line As String)
        ' CommandToHex returns one hex string per line that is sent, and HexToCommand turns one
        ' string back into its lines.
        Dim Hex() As String = CTerminalCommand.CommandToHex(New String() {Line})
        ' The round trip must give back the exact text, so each line above is written in the form
        ' the decoder prints.
        Assert.Equal(New String() {Line}, CTerminalCommand.HexToCommand(Hex(0)))
    End Sub

    <Fact>
    Public Sub LinesGiveTheLayoutsTheirCommentsDescribe()
        ' A single line gives a single hex string. Compared with the bare bytes, it has a count
        ' byte in front and a checksum byte at the end, as "0303850074" against "038500" shows
        ' below.
        Assert.Equal(New String() {"04048600056C"}, CTerminalCommand.CommandToHex(New String() {"getprm 5"}))
        ' Extra spaces between and after the words are accepted.
        Assert.Equal(New Byte() {4, &H46, 0, 1, 2}, CTerminalCommand.CommandToBytes("sendmsg  s cfg 6 1 2 "))
        Assert.Equal(New Byte() {&HC, &HD0, 0, 2, &HA, &HB}, CTerminalCommand.CommandToBytes("addlog a b"))
        Assert.Equal(New Byte() {&HB, &H87, 0, &H45}, CTerminalCommand.CommandToBytes("getholiday apr 5"))
        ' Index 6 of the action message holds the action number 10.
        Assert.Equal(CByte(10), CTerminalCommand.CommandToBytes("action 10")(6))
        ' A "# hex" line passes its bytes through as given.
        Assert.Equal(New Byte() {3, &H85, 0}, CTerminalCommand.CommandToBytes("# hex 03 85 00"))
        ' "getstat 85" keeps its top bit set and comes back as getstat 5.
        Assert.Equal(New String() {"getstat 5"}, CTerminalCommand.HexToCommand(CTerminalCommand.CommandToHex(New String() {"getstat 85"})(0)))
        ' A message too short for its layout comes back as sendmsg.
        Assert.Equal(New String() {"sendmsg g cfg 06"}, CTerminalCommand.HexToCommand("0304860072"))
        ' So does a key value message with no key or value.
        Assert.Equal(New String() {"sendmsg s advcfg 06"}, CTerminalCommand.HexToCommand(CTerminalCommand.CommandToHex(New String() {"sendmsg s advcfg 6"})(0)))
        ' One too short even for that, such as the empty message "# hex" gives, comes back as "# hex".
        Assert.Equal(New String() {"# hex", "# hex 03"}, CTerminalCommand.HexToCommand(String.Concat(CTerminalCommand.CommandToHex(New String() {"# hex", "# hex 03"}))))
    End Sub

    <Fact>
    Public Sub SkippedLinesSendNothingAndEveryBadLineIsReportedWithItsNumber()
        ' The empty line, "log x" and "delay 3" send nothing, so only getstat and getgeoinit give
        ' hex.
        Assert.Equal(2, CTerminalCommand.CommandToHex(New String() {"getstat 5", "", "log x", "delay 3", "getgeoinit"}).Length)
        Dim Ex As CTerminalCommandException = Assert.Throws(Of CTerminalCommandException)(
            Function() CTerminalCommand.CommandToHex(New String() {"getstat 5", "bogus 1", "setprm 1", "getprm 1FF"}))
        ' The errors are separated by CR characters, one per bad line.
        Dim Errors() As String = Ex.Message.Split(ControlChars.Cr)
        Assert.Equal(3, Errors.Length)
        Assert.StartsWith("Unrecognized command Line 2:", Errors(0))
        Assert.Equal("Too few parameters. Line 3:""setprm 1""", Errors(1))
        ' Only the line number and text are fixed for the out-of-range parameter; the wording
        ' before them is not checked.
        Assert.EndsWith("Line 4:""getprm 1FF""", Errors(2))
    End Sub

    <Fact>
    Public Sub HexInBothFormsIsCheckedForCountDigitsAndCharacters()
        ' Comma-separated bare messages are accepted, with spaces around the comma.
        Assert.Equal(New String() {"getstat 5", "getgeoinit"}, CTerminalCommand.HexToCommand("038500, 0B8300"))
        ' Newline-separated messages are accepted in the form with the count and checksum bytes.
        Assert.Equal(New String() {"getprm 5", "getstat 5"}, CTerminalCommand.HexToCommand("04048600056C" & vbLf & "0303850074"))
        ' The second message has five digits, which is an odd count.
        Assert.Equal("odd number of hex digits", Assert.Throws(Of CTerminalCommandException)(Function() CTerminalCommand.HexToCommand("038500,0B830")).Message)
        Assert.Equal("non-hexadecimal characters ""ZZ""", Assert.Throws(Of CTerminalCommandException)(Function() CTerminalCommand.HexToCommand("0385ZZ,00")).Message)
        ' Changing only the last byte from 74 to 75 fails the checksum.
        Assert.Equal("checksum error", Assert.Throws(Of CTerminalCommandException)(Function() CTerminalCommand.HexToCommand("0303850075")).Message)
        ' The count byte claims 5 bytes, but only two follow.
        Assert.Equal("byte count 0x5 exceeds length of string", Assert.Throws(Of CTerminalCommandException)(Function() CTerminalCommand.HexToCommand("050385")).Message)
        Assert.Equal("non-hexadecimal characters ""QQ""", Assert.Throws(Of CTerminalCommandException)(Function() CTerminalCommand.HexToCommand("03QQ")).Message)
    End Sub
End Class
