Imports System.Collections.Concurrent
Imports System.IO.Ports
Imports System.Net
Imports System.Net.Sockets
Imports EllaNex.Bits
Imports EllaNex.Serial
Imports Xunit

''' <summary>
''' CSerial against a peer that plays the terminal: a loopback TCP connection, or the far end of
''' a pseudo-terminal pair from socat (with stubs/ptymodem preloaded, see README).
''' </summary>
Public Class SerialTests
    Implements IDisposable

    ''' <summary>
    ''' WithEvents wires up the handlers below, which turn each CSerial event into one line of text
    ''' in mEvents.
    ''' </summary>
    Private WithEvents mSerial As New CSerial
    ''' <summary>
    ''' Events arrive on the thread of CSerial, so they are queued here and the test thread takes
    ''' them with a timeout in NextEvent.
    ''' </summary>
    Private mEvents As New BlockingCollection(Of String)
    Private mListener As TcpListener
    Private mPeer As Socket

    ''' <summary>
    ''' Port 0 lets the system pick a free port. OpenSocket can connect before AcceptSocket because
    ''' the started listener queues the connection. The five-second timeout makes a missing frame
    ''' fail ReadFrame instead of hanging.
    ''' </summary>
    Private Sub OpenLoopback(Optional ByVal Host As String = "127.0.0.1")
        mListener = New TcpListener(IPAddress.Parse(Host), 0)
        mListener.Start()
        mSerial.OpenSocket(Host, CType(mListener.LocalEndpoint, IPEndPoint).Port)
        mPeer = mListener.AcceptSocket()
        mPeer.ReceiveTimeout = 5000
    End Sub

    ''' <summary>
    ''' mPeer is Nothing when a test has already closed it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If mPeer IsNot Nothing Then mPeer.Close()
        mSerial.Close()
        If mListener IsNot Nothing Then mListener.Stop()
    End Sub

    Private Sub mSerial_ReceivedMessage(ByVal Message() As Byte) Handles mSerial.ReceivedMessage
        mEvents.Add("message " & Hex(Message))
    End Sub

    Private Sub mSerial_ReceivedPollMessage(ByVal PollNumber As Integer, ByVal PollData() As Byte) Handles mSerial.ReceivedPollMessage
        mEvents.Add("poll " & PollNumber & " " & Hex(PollData))
    End Sub

    Private Sub mSerial_ReceivedApplicationMessage(ByVal Channel As Integer, ByVal Message() As Byte) Handles mSerial.ReceivedApplicationMessage
        mEvents.Add("application " & Channel & " " & Hex(Message))
    End Sub

    Private Sub mSerial_ReceivedUnframedMessage(ByVal Message() As Byte) Handles mSerial.ReceivedUnframedMessage
        mEvents.Add("unframed " & Hex(Message))
    End Sub

    Private Sub mSerial_ForcedClosed() Handles mSerial.ForcedClosed
        mEvents.Add("closed")
    End Sub

    Private Function NextEvent() As String
        Dim lEvent As String = Nothing
        Assert.True(mEvents.TryTake(lEvent, 5000), "no event from CSerial")
        Return lEvent
    End Function

    ''' <summary>
    ''' Shadows the VB Hex function and gives dash-separated upper-case byte pairs, the form that
    ''' every assertion compares.
    ''' </summary>
    Private Shared Function Hex(ByVal Data() As Byte) As String
        Return BitConverter.ToString(Data)
    End Function

    ''' <summary>
    ''' A message framed as a terminal frames it: prefix, length, data, inverted 16 bit sum, with
    ''' SOH, EOT, DLE, XON and XOFF escaped as DLE and the byte with bit 5 set.
    ''' </summary>
    Private Shared Function Frame(ByVal Prefix As Byte, ByVal Data() As Byte, Optional ByVal Length As Integer = -1) As Byte()
        Dim lBody As New List(Of Byte) From {Prefix, 0, 0}
        ' Passing Length lets an encrypted frame state the plain length while it carries padded
        ' data.
        If Length < 0 Then Length = Data.Length
        lBody(1) = CByte(Length >> 8)
        lBody(2) = CByte(Length And &HFF)
        lBody.AddRange(Data)
        ' Not binds before And, so the sum is inverted and then cut to 16 bits. For prefix 3 and
        ' data D3 0A 00 01, the body 03 00 04 D3 0A 00 01 sums to E5, so the checksum is FF1A, and
        ' the length byte 04 goes out as 10 24.
        Dim lSum As Integer = Not lBody.Sum(Function(b) CInt(b)) And &HFFFF
        lBody.Add(CByte(lSum >> 8))
        lBody.Add(CByte(lSum And &HFF))
        Dim lFrame As New List(Of Byte) From {1}
        For Each b As Byte In lBody
            If b = 1 OrElse b = 4 OrElse b = &H10 OrElse b = &H11 OrElse b = &H13 Then
                lFrame.Add(&H10)
                lFrame.Add(b Or CByte(&H20))
            Else
                lFrame.Add(b)
            End If
        Next
        lFrame.Add(4)
        Return lFrame.ToArray()
    End Function

    ''' <summary>
    ''' Reads one byte at a time until the first 04, which ends the frame because inner 04 bytes
    ''' arrive escaped, as the expected frames show. A closed peer makes Receive return 0 and fail
    ''' the assertion, and silence fails on the five-second timeout.
    ''' </summary>
    Private Function ReadFrame() As Byte()
        Dim lFrame As New List(Of Byte)
        Dim lByte(0) As Byte
        Do
            Assert.Equal(1, mPeer.Receive(lByte))
            lFrame.Add(lByte(0))
        Loop Until lByte(0) = 4
        Return lFrame.ToArray()
    End Function

    ''' <summary>
    ''' Drops the SOH and EOT and undoes escapes, keeping the prefix, length, data and checksum.
    ''' After a DLE the next byte is masked to its low five bits, so 10 24 gives 04; every escaped
    ''' byte is below hex 20, so the mask only removes bit 5. Advancing i inside the For skips the
    ''' escaped byte.
    ''' </summary>
    Private Shared Function Unframe(ByVal Frame() As Byte) As Byte()
        Dim lBody As New List(Of Byte)
        For i As Integer = 1 To Frame.Length - 2
            If Frame(i) = &H10 Then
                i += 1
                lBody.Add(Frame(i) And CByte(&H1F))
            Else
                lBody.Add(Frame(i))
            End If
        Next
        Return lBody.ToArray()
    End Function

    <Theory>
    <InlineData("127.0.0.1")>
    <InlineData("::1")>
    Public Sub SocketCarriesFramedMessagesBothWays(ByVal Host As String)
        OpenLoopback(Host)
        mSerial.SendTerminalMessage(New Byte() {&H6, &H42, &HFF, &H5})
        ' Byte 2 carries the send count (0); the length 04 is escaped; 03+04+06+42+05 = 54, FFAB.
        Assert.Equal("01-03-00-10-24-06-42-00-05-FF-AB-04", Hex(ReadFrame()))
        mPeer.Send(Frame(3, New Byte() {&HD3, &HA, 0, 1}))
        Assert.Equal("message 13-0A-00-01", NextEvent())
    End Sub

    <Fact>
    Public Sub FramingRulesSortAndCheckWhatArrives()
        ' The CSerial log is written to Trace, so a listener captures it. The listener is removed
        ' in Finally because Trace.Listeners is shared across the whole process.
        Dim lLog As New System.IO.StringWriter
        Dim lListener As New TextWriterTraceListener(lLog)
        Trace.Listeners.Add(lListener)
        Try
            OpenLoopback()
            mSerial.Log = True
            mSerial.SendTerminalMessage(New Byte() {&H11, &H13, 0})
            ' This first frame is read and dropped so that the next message carries send count 1.
            ReadFrame()
            mSerial.SendTerminalMessage(New Byte() {&H10, 1, 0})
            ' The second message counts 1 in byte 2; every control byte goes out escaped.
            Assert.Equal("01-03-00-03-10-30-10-21-10-21-FF-E7-04", Hex(ReadFrame()))
            Trace.Flush()
            ' The log shows the message as it was given, before framing and escaping.
            Assert.Contains("Tx: 11 13 00", lLog.ToString())
        Finally
            Trace.Listeners.Remove(lListener)
        End Try

        Dim lBadSum() As Byte = Frame(3, New Byte() {&H13, 1})
        ' Frame(3, {13, 01}) ends in checksum FFE6. E6 needs no escape, so it sits just before the
        ' EOT, and flipping its low bit breaks the sum.
        lBadSum(lBadSum.Length - 2) = CByte(lBadSum(lBadSum.Length - 2) Xor 1)
        mPeer.Send(lBadSum)
        mPeer.Send(Frame(5, New Byte() {&H13, 2}))
        ' SOH, prefix 3 and a single length byte, then EOT.
        mPeer.Send(New Byte() {1, 3, 0, 4})
        ' Prefix 4 raises a poll event whose number is the first data byte; the 04 in the data
        ' travels escaped.
        mPeer.Send(Frame(4, New Byte() {7, &HAA, 4}))
        ' Prefix 9 is reported as application channel 1, and in the status test prefix 0A is
        ' reported as channel 2.
        mPeer.Send(Frame(&H9, New Byte() {&H41, &H42}))
        ' Bytes without an SOH are reported together as one unframed message, with the CR
        ' included.
        mPeer.Send(Text.Encoding.ASCII.GetBytes("OK" & vbCr))
        ' A bad checksum, an unknown prefix and a header cut short are dropped without an event.
        Assert.Equal("poll 7 AA-04", NextEvent())
        Assert.Equal("application 1 41-42", NextEvent())
        Assert.Equal("unframed 4F-4B-0D", NextEvent())
        Assert.Equal(0, mEvents.Count)
    End Sub

    <Fact>
    Public Sub SeedMessageKeysEncryptionUntilKeyReset()
        ' The seed key bytes are 3, 6, up to 48, and the seed message is D4 17 00 followed by the
        ' bytes 100 to 115.
        Dim lSeedKey() As Byte = Enumerable.Range(1, 16).Select(Function(n) CByte(n * 3)).ToArray()
        Dim lSeedMessage As New List(Of Byte) From {&HD4, &H17, 0}
        lSeedMessage.AddRange(Enumerable.Range(100, 16).Select(Function(n) CByte(n)))
        ' The expected session key is the 16 seed bytes encrypted under the seed key; the
        ' assertions below use it to read and build encrypted frames.
        Dim lKey() As Byte = CCrypt.encrypt(lSeedMessage.GetRange(3, 16).ToArray(), lSeedKey, True)
        OpenLoopback()

        ' Without a seed decrypt key a seed message changes nothing.
        mPeer.Send(Frame(3, lSeedMessage.ToArray()))
        ' The seed message is still reported as a message, so its event is taken off the queue.
        NextEvent()
        mSerial.SendTerminalMessage(New Byte() {6, 1, 0})
        ' Index 1 of the raw frame is the prefix, and 3 means the message went out unencrypted.
        Assert.Equal(3, ReadFrame()(1))

        mSerial.SetSeedDecryptKey(lSeedKey)
        mPeer.Send(Frame(3, lSeedMessage.ToArray()))
        NextEvent()
        mSerial.SendTerminalMessage(New Byte() {6, 1, 0, 9, 9})
        Dim lFrame() As Byte = Unframe(ReadFrame())
        ' Prefix 83 marks an encrypted frame; the five message bytes are padded to eight, and the
        ' length field states 8.
        Assert.Equal("83-00-08", Hex(lFrame.Take(3).ToArray()))
        Dim lSealed(7) As Byte
        Array.Copy(lFrame, 3, lSealed, 0, 8)
        ' Byte 2 holds send count 1 because this is the second message sent, and three zero
        ' padding bytes follow the data.
        Assert.Equal("06-01-01-09-09-00-00-00", Hex(CCrypt.decrypt(lSealed, lKey, False)))

        ' An encrypted message from the terminal, user data or application, is decrypted and cut to its stated length.
        mPeer.Send(Frame(&H83, CCrypt.encrypt(New Byte() {&H13, 5, 0, 7, 7}, lKey, False), 5))
        Assert.Equal("message 13-05-00-07-07", NextEvent())
        mPeer.Send(Frame(&H89, CCrypt.encrypt(New Byte() {&H41, &H42}, lKey, False), 2))
        Assert.Equal("application 1 41-42", NextEvent())

        ' This D4 18 message, itself sent encrypted, drops the session key, so the next message
        ' goes out with plain prefix 3 again.
        mPeer.Send(Frame(&H83, CCrypt.encrypt(New Byte() {&HD4, &H18, 0}, lKey, False), 3))
        NextEvent()
        mSerial.SendTerminalMessage(New Byte() {6, 1, 0})
        Assert.Equal(3, ReadFrame()(1))
    End Sub

    <Fact>
    Public Sub StatusFollowsTheTerminalOverTheLink()
        Dim lReports As New BlockingCollection(Of String)
        ' Serial is set before Initialize so that the queries go out over this link.
        Dim lStatus As New CStatus With {.Serial = mSerial}
        AddHandler lStatus.OnStatusReport, Sub(Report) lReports.Add(Report)
        OpenLoopback()
        lStatus.Initialize()
        ' Registers are queried as 03 (80 + register) count; hardware version first, IsatM2M last (count 18 wraps to 2).
        Assert.Equal("03-00-03-03-82-00", Hex(Unframe(ReadFrame()).Take(6).ToArray()))
        Dim lLast() As Byte = Nothing
        ' Frames 2 to 19 are read in order and only the last is kept, so 19 queries go out in all.
        For i As Integer = 2 To 19
            lLast = Unframe(ReadFrame())
        Next
        Assert.Equal("03-00-03-03-BD-02", Hex(lLast.Take(6).ToArray()))

        ' One register message produces two reports, and they arrive in order.
        mPeer.Send(Frame(3, New Byte() {&H13, 16, 0, 4, 0, 1}))
        Dim lReport As String = Nothing
        Assert.True(lReports.TryTake(lReport, 5000))
        Assert.Equal("receiver demodulating data", lReport)
        Assert.True(lReports.TryTake(lReport, 5000))
        Assert.Equal("receiver on traffic channel", lReport)
        ' An application frame on channel 2 is reported with its text in quotes.
        mPeer.Send(Frame(&HA, Text.Encoding.ASCII.GetBytes("hi")))
        Assert.True(lReports.TryTake(lReport, 5000))
        Assert.Equal("application channel 2 ""hi""", lReport)
        ' The receiver state that CStatus keeps follows the reports above.
        Assert.Equal(CStatus.CReceiver.EChannel.traffic, lStatus.Receiver.Channel)
    End Sub

    <Fact>
    Public Sub FarEndClosingEndsTheReadLoop()
        OpenLoopback()
        ' Closing the far end ends the CSerial read loop, which raises ForcedClosed. mPeer is
        ' cleared so that Dispose does not close it again.
        mPeer.Close()
        mPeer = Nothing
        Assert.Equal("closed", NextEvent())
        Assert.Equal(0, mEvents.Count)
    End Sub

    <Fact>
    Public Sub SerialPortCarriesFramedMessagesBothWays()
        Dim lFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "serial-tests-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(lFolder)
        Dim lLinkA As String = IO.Path.Combine(lFolder, "ttyA")
        Dim lLinkB As String = IO.Path.Combine(lFolder, "ttyB")
        ' socat links two pseudo-terminals; CSerial opens one end, and a SerialPort plays the
        ' terminal on the other.
        Dim lSocat As Process = Process.Start(New ProcessStartInfo("socat", String.Format("pty,raw,echo=0,link={0} pty,raw,echo=0,link={1}", lLinkA, lLinkB)) With {.UseShellExecute = False})
        Dim lTerminal As SerialPort = Nothing
        Try
            Dim lWait As Integer = 0
            ' Waits up to 50 times 100 ms for socat to create both links.
            While Not (IO.File.Exists(lLinkA) AndAlso IO.File.Exists(lLinkB)) AndAlso lWait < 50
                Threading.Thread.Sleep(100)
                lWait += 1
            End While
            lTerminal = New SerialPort(lLinkB, 9600)
            lTerminal.ReadTimeout = 5000
            lTerminal.Open()
            mSerial.OpenSerial(lLinkA, 9600)
            ' CanChangeBaud is true for a port opened with OpenSerial.
            Assert.True(mSerial.CanChangeBaud)

            mSerial.SendTerminalMessage(New Byte() {&H6, &H42, 0, &H5})
            Dim lFrame As New List(Of Byte)
            Do
                lFrame.Add(CByte(lTerminal.ReadByte()))
            Loop Until lFrame(lFrame.Count - 1) = 4
            ' These are the same bytes as over the socket, so the framing does not depend on the
            ' link.
            Assert.Equal("01-03-00-10-24-06-42-00-05-FF-AB-04", Hex(lFrame.ToArray()))

            Dim lMessage() As Byte = Frame(3, New Byte() {&H13, &HA, 0, 1})
            lTerminal.Write(lMessage, 0, lMessage.Length)
            Assert.Equal("message 13-0A-00-01", NextEvent())
        Finally
            ' Both ports are closed before socat is killed, and WaitForExit lets socat end before
            ' its folder is deleted.
            mSerial.Close()
            If lTerminal IsNot Nothing Then lTerminal.Close()
            lSocat.Kill()
            lSocat.WaitForExit()
            IO.Directory.Delete(lFolder, True)
        End Try
    End Sub

End Class
