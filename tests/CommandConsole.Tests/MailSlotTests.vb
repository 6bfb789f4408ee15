Imports EllaNex.Utilities
Imports Xunit

Public Class MailSlotTests
    <Fact>
    Public Sub MessagesPassWholeAndInOrderFromWritersToTheReader()
        Dim Reader As New CMailSlot("cc_test_slot")
        Assert.True(Reader.Create())
        Assert.False(New CMailSlot("cc_test_slot").Create())
        Dim Writer As New CMailSlot("cc_test_slot")
        Try
            Assert.Null(Reader.GetMessage())
            Assert.True(Writer.Open())
            Assert.True(Writer.SendMessage("getstat"))
            Assert.True(Writer.SendMessage("com 3 115200"))
            Assert.Equal("getstat", Reader.GetMessage())
            Assert.Equal("com 3 115200", Reader.GetMessage())
            Assert.Null(Reader.GetMessage())
        Finally
            Reader.Close()
        End Try
        ' With the reader gone, a write fails, and so does opening the slot again.
        Assert.False(Writer.SendMessage("lost"))
        Writer.Close()
        Assert.False(Writer.Open())
        Assert.False(CMailSlot.RunConsole("/tmp"))
    End Sub

    <Fact>
    Public Sub RunConsoleAsksTheListenerToOpenTheScriptByItsShortPath()
        Dim Script As String = IO.Path.GetTempFileName()
        Dim Reader As New CMailSlot("dmrhost_in")
        Assert.True(Reader.Create())
        Try
            Assert.True(CMailSlot.RunConsole(Script))
            Assert.Equal("fopen " & Script, Reader.GetMessage())
        Finally
            Reader.Close()
            IO.File.Delete(Script)
        End Try
    End Sub
End Class
