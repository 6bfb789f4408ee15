Imports System
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading
Imports EllaNex.Bits
Imports EllaNex.Utilities


Public Class CSerial

    Public Event ReceivedMessage(ByVal Message() As Byte)
    Public Event ReceivedPollMessage(ByVal PollNumber As Int32, ByVal PollData() As Byte)
    Public Event ReceivedApplicationMessage(ByVal Channel As Int32, ByVal Message() As Byte)
    Public Event ReceivedUnframedMessage(ByVal Message() As Byte)

    Public Event ForcedClosed()

    ''' <summary>
    ''' SOH opens a frame and EOT closes it. Inside a frame, any of these five control bytes is sent
    ''' as DLE followed by the byte Or &amp;H20. For example, SOH &amp;H01 goes out as DLE &amp;H21,
    ''' and the receiver restores it with &amp;H21 And &amp;H1F = &amp;H01.
    ''' </summary>
    Private Const SOH As Byte = &H1 ' Also unframed message start. Used in MDT Ioridium.
    Private Const EOT As Byte = &H4 ' Also unframed message end. Sent by MDT when sent on RS232.
    Private Const DLE As Byte = &H10
    Private Const XON As Byte = &H11 ' Not used in MDT.
    Private Const XOF As Byte = &H13 ' Not used in MDT.

    ''' <summary>
    ''' Only the low nibble of each counter reaches the wire, packed into byte 2 of every user data
    ''' message sent by the public SendTerminalMessage.
    ''' </summary>
    Private mReadCyclicCount As Int32
    Private mSendCyclicCount As Int32
    Private mSendChecksum As Int32
    Private mReadChecksum As Int32

    Private mThread As Thread

    Private mLog As Boolean

    Private mPort As CPort
    Private mName As String

    Private mMaxBaud As Int32 ' maximum baud rate after configuring

    ''' <summary>
    ''' Polled by the read loop after every Read returns or times out. Close sets it, and
    ''' StartReadThread clears it again.
    ''' </summary>
    Private mClosing As Boolean

    ''' <summary>
    ''' Session key taken from a seed message. While it is set, outgoing terminal messages are
    ''' encrypted and flagged with &amp;H80, and incoming frames flagged with &amp;H80 are
    ''' decrypted. It is cleared on each new read thread, on a new seed decrypt key and on a key
    ''' reset message.
    ''' </summary>
    Private mKey() As Byte
    Private mSeedDecryptKey() As Byte

    ''' <summary>
    ''' MaxBaud is only stored here and is not applied to the port. Callers read it back to decide
    ''' how far ChangeBaud may go.
    ''' </summary>
    Public Sub OpenSerial(ByVal Port As String, ByVal Baud As Int32, Optional ByVal MaxBaud As Int32 = 115200)
        ' Assume com port. Not really elegant but useful!
        mName = Port
        mPort = New CCommPort()
        mMaxBaud = MaxBaud
        CType(mPort, CCommPort).Open(Port, Baud)
        StartReadThread()
    End Sub

    Public Sub OpenSocket(ByVal Host As String, ByVal Port As Int32)
        mName = String.Format("{0}:{1}", Host, Port)
        mPort = New CSockPort()
        ' A socket has no line speed, so a fixed value is reported to callers that consult
        ' MaxBaud.
        mMaxBaud = 9600
        CType(mPort, CSockPort).Open(Host, Port)
        StartReadThread()
    End Sub


    ''' <summary>
    ''' Sets mClosing, then waits at most 12 × 250 ms = 3 s for the reader to notice it. The thread
    ''' reference is dropped whether or not the reader has finished. Because mClosing is already
    ''' True, a read that fails once the port is closed below exits without raising ForcedClosed.
    ''' </summary>
    Public Sub Close()

        Dim lCount As Int32

        If mThread Is Nothing = False Then
            mClosing = True
            While (mThread.IsAlive() = True) And (lCount < 12)
                System.Threading.Thread.Sleep(250)
                lCount += 1
            End While
            mThread = Nothing
        End If

        If mPort Is Nothing = False Then
            mPort.Close()
            mPort = Nothing
        End If

    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return mName
        End Get
    End Property

    ''' <summary>
    ''' Baud, RTS, CTS and break act only on a serial port; on a socket the setters do nothing and
    ''' GetCTS returns False.
    ''' </summary>
    Public ReadOnly Property CanChangeBaud() As Boolean
        Get
            Return TypeOf mPort Is CCommPort
        End Get
    End Property

    Public Sub ChangeBaud(ByVal Baud As Int32)

        If TypeOf mPort Is CCommPort Then
            CType(mPort, CCommPort).ChangeBaud(Baud)
        End If

    End Sub

    Public Property MaxBaud() As Int32
        Get
            Return mMaxBaud
        End Get
        Set(ByVal value As Int32)
            mMaxBaud = value
        End Set
    End Property

    Public ReadOnly Property CanSendBreak() As Boolean
        Get
            Return TypeOf mPort Is CCommPort
        End Get
    End Property

    Public Sub SetRTS(ByVal Value As Boolean)

        If TypeOf mPort Is CCommPort Then
            CType(mPort, CCommPort).RTS = Value
        End If

    End Sub

    Public Function GetCTS() As Boolean

        If TypeOf mPort Is CCommPort Then
            Return CType(mPort, CCommPort).CTS
        End If
        Return False
    End Function

    Public Sub SendBreak()

        If TypeOf mPort Is CCommPort Then
            CType(mPort, CCommPort).SendBreak()
        End If

    End Sub

    ''' <summary>
    ''' Drops the current session key, so later traffic is sent in clear until a new seed message
    ''' derives a key with this seed decrypt key.
    ''' </summary>
    Public Sub SetSeedDecryptKey(ByVal SeedDecryptKey() As Byte)
        mSeedDecryptKey = SeedDecryptKey
        mKey = Nothing
    End Sub


#Region "Read Thread"

    ''' <summary>
    ''' mClosing is reset before Start so the new loop does not exit at once. Being a background
    ''' thread, it does not keep the process alive.
    ''' </summary>
    Private Sub StartReadThread()

        Dim lThreadStart As ThreadStart = New ThreadStart(AddressOf ReadThread)
        mThread = New Thread(lThreadStart)
        mClosing = False
        mKey = Nothing
        mThread.Name = "SerialRead"
        mThread.IsBackground = True
        mThread.Start()

    End Sub

    ''' <summary>
    ''' Splits the byte stream into two kinds of message. Bytes between SOH and EOT form a framed
    ''' message. Outside a frame, bytes up to and including a carriage return form an unframed text
    ''' line, and all events are raised on this thread. For example, "OK" followed by &amp;H0D
    ''' outside a frame raises ReceivedUnframedMessage with {&amp;H4F, &amp;H4B, &amp;H0D}.
    ''' </summary>
    Private Sub ReadThread()

        Dim lByte As Byte

        ' Which message is being read?
        Dim lFramed As Boolean
        Dim lBuffer As New List(Of Byte)

        lFramed = False

        While mClosing = False

            Try
                lByte = mPort.Read()
            Catch ex As TimeoutException
                ' Timeouts only let the loop recheck mClosing; buffered bytes are kept.
                Continue While
            Catch ex As ObjectDisposedException
                ' The far end closed the port.
                If mClosing = False Then
                    RaiseEvent ForcedClosed()
                End If
                Exit While
            End Try

            Select Case lByte

                Case CSerial.SOH
                    ' Pending unframed bytes without a carriage return are flushed before the
                    ' frame starts. An SOH arriving mid-frame discards the partial frame.
                    If lFramed = False Then
                        ProcessUnframedMessage(lBuffer)
                    End If
                    lBuffer.Clear()
                    lFramed = True

                Case CSerial.EOT
                    ' An EOT outside a frame discards whatever unframed bytes were buffered.
                    If lFramed = True Then
                        ProcessFramedMessage(lBuffer)
                    End If
                    lBuffer.Clear()
                    lFramed = False


                Case &HD
                    lBuffer.Add(lByte)
                    ' Inside a frame a carriage return is ordinary data.
                    If lFramed = False Then
                        ProcessUnframedMessage(lBuffer)
                        lBuffer.Clear()
                    End If


                Case Else
                    lBuffer.Add(lByte)

            End Select

        End While

    End Sub

    ''' <summary>
    ''' The unescaped frame is a prefix byte, a two-byte big-endian length, the payload and a
    ''' two-byte checksum. The checksum is the complement of the 16-bit sum of every byte before it.
    ''' Frames that are too short, of an unsupported type or with a bad checksum are dropped
    ''' silently.
    ''' </summary>
    Private Sub ProcessFramedMessage(ByVal RawBytes As List(Of Byte))

        ' Deal with an escaped message.
        Dim lMessage() As Byte
        Dim lCalculatedChecksum As Int32
        Dim lChecksum As Int32
        Dim lDataLength As Int32

        Dim lMessageLength As Int32
        Dim lPrefixCode As Int32

        Dim lUnescapedMessage As List(Of Byte)


        ' Unescape message.
        lUnescapedMessage = UnescapeMessage(RawBytes)
        lMessageLength = lUnescapedMessage.Count


        ' Any content?
        If lUnescapedMessage.Count = 0 Then
            Exit Sub
        End If

        ' Enough to parse a header?
        If lUnescapedMessage.Count < 5 Then
            ' Need at least a status byte, 2 byte prefix code and 2 byte checksum.
            Exit Sub
        End If

        ' Process Status Byte.
        lPrefixCode = lUnescapedMessage(0)

        ' Supported message?
        Select Case lPrefixCode And &HF
            ' Low nibble 3 is user data, 4 is a poll reply, and 8 to &HA are application channels.
            Case 3, &H4, &H8 To &HA
            Case Else
                Exit Sub
        End Select

        ' Parse message length
        lDataLength = (CInt(lUnescapedMessage(1)) << 8) Or lUnescapedMessage(2)

        ' Validate Framing, Verify Checksum
        lChecksum = (CInt(lUnescapedMessage(lMessageLength - 2)) << 8) Or lUnescapedMessage(lMessageLength - 1)
        ' Example: prefix 3, length 00 01 and payload 05 sum to 9. Not 9 And &HFFFF = &HFFF6, so
        ' the frame must end FF F6.
        lCalculatedChecksum = 0
        For lIndex As Int32 = 0 To lMessageLength - 3
            lCalculatedChecksum += lUnescapedMessage(lIndex)
        Next
        lCalculatedChecksum = Not (lCalculatedChecksum) And &HFFFF
        If lCalculatedChecksum <> lChecksum Then
            Exit Sub
        End If

        ' Extract message
        ReDim lMessage(0 To lMessageLength - 5 - 1)
        Array.Copy(lUnescapedMessage.ToArray(), 3, lMessage, 0, lMessageLength - 5)

        ' Is the message encrypted?

        If (lPrefixCode And &H80) Then
            ' The message is encrypted

            ' Decrypt The message
            If mKey Is Nothing = False Then
                ' Decryption may return more bytes than the declared length, so the result is
                ' trimmed back to lDataLength. With no key, a flagged payload passes on
                ' undecrypted.
                lMessage = CCrypt.decrypt(lMessage, mKey, False)

                If lMessage.Length > lDataLength Then
                    ReDim Preserve lMessage(0 To lDataLength - 1)
                End If
            End If

        End If

        ' Key handling runs before dispatch, so seed and reset messages are still raised as normal
        ' messages below. The 16 bytes at offset 3 of a D4 17 message are run through CCrypt with
        ' the seed decrypt key. The result becomes the session key for both directions.
        If mSeedDecryptKey Is Nothing = False AndAlso lMessage.Length >= 19 AndAlso lMessage(0) = &HD4 AndAlso lMessage(1) = &H17 Then

            Dim lNewSeed(15) As Byte

            ' Seed Data Message
            Array.Copy(lMessage, 3, lNewSeed, 0, 16)

            ' Decrypt lNewSeed with Terminal's Seed Decrypt Key to get Encrypt Message Key
            mKey = CCrypt.encrypt(lNewSeed, mSeedDecryptKey, True)

        ElseIf lMessage.Length >= 2 AndAlso lMessage(0) = &HD4 AndAlso lMessage(1) = &H18 Then

            ' Key Reset Message
            mKey = Nothing

        End If

        ' Which message?
        Select Case lPrefixCode And &HF

            Case 3

                ' User data message.
                If lMessage.Length = 0 Then
                    Exit Sub
                End If

                ' Don't set the fragment flags.
                lMessage(0) = lMessage(0) And &H3F

                ' Log?
                If mLog = True Then
                    PrintMessage("Rx: ", lMessage, lMessage.Length)
                End If

                RaiseEvent ReceivedMessage(lMessage)


            Case &H4

                ' Poll message.
                If lMessage.Length = 0 Then
                    Exit Sub
                End If

                ' Byte 0 is the poll number and the rest is poll data. A one-byte payload gives an
                ' empty array, dimensioned 0 To -1.
                Dim lPollData(0 To lMessage.Length - 2) As Byte

                Array.Copy(lMessage, 1, lPollData, 0, lMessage.Length - 1)

                RaiseEvent ReceivedPollMessage(lMessage(0), lPollData)

            Case &H8 To &HA

                ' Maps &H8, &H9 and &HA to channels 0, 1 and 2.
                RaiseEvent ReceivedApplicationMessage((lPrefixCode And &HF) - &H8, lMessage)

        End Select

    End Sub


    Private Sub ProcessUnframedMessage(ByVal RawBytes As List(Of Byte))

        ' Is a response message.
        ' Assume text message.

        If RawBytes.Count > 0 Then

            ' Log?
            If mLog = True Then
                PrintMessage("Rx: ", RawBytes.ToArray, RawBytes.Count)
            End If

            ' ToArray gives handlers their own array, so the caller can clear the buffer
            ' afterwards.
            RaiseEvent ReceivedUnframedMessage(RawBytes.ToArray)
        End If

    End Sub

    ''' <summary>
    ''' Reverses EscapeMessage: the byte after a DLE keeps only its low five bits. A trailing DLE
    ''' with nothing after it is dropped.
    ''' </summary>
    Private Function UnescapeMessage(ByVal RawBytes As List(Of Byte)) As List(Of Byte)

        ' Remove DLE encoding from the message.
        Dim lByte As Byte
        Dim lData As New List(Of Byte)
        Dim lNext As Boolean

        lNext = False

        For Each lByte In RawBytes

            If lNext = True Then
                ' Encoded byte.
                ' Unencode
                lData.Add(lByte And &H1F)
                lNext = False
            ElseIf lByte = DLE Then
                lNext = True
            Else
                lData.Add(lByte)
                lNext = False
            End If

        Next

        Return lData

    End Function

#End Region

    Public Property Log() As Boolean
        Get
            Return mLog
        End Get
        Set(ByVal value As Boolean)
            mLog = value
        End Set
    End Property

    ''' <summary>
    ''' Data must hold at least three bytes, and byte 2 of the caller's array is overwritten. The
    ''' high nibble comes from mReadCyclicCount and the low nibble from mSendCyclicCount. For
    ''' example, counts of 2 and 5 give &amp;H25.
    ''' </summary>
    Public Sub SendTerminalMessage(ByVal Data() As Byte)

        ' Add cyclomatic count*2 to byte 2 of data
        Data(2) = (((mReadCyclicCount * &H10) And &HF0) Or (mSendCyclicCount And &HF))

        SendTerminalMessage(3, Data)

    End Sub

    ''' <summary>
    ''' Builds the same layout that ProcessFramedMessage parses. The length field counts the payload
    ''' after encryption. The checksum covers the unescaped prefix, length and payload, and escaping
    ''' is applied only afterwards.
    ''' </summary>
    Private Sub SendTerminalMessage(ByVal Prefix As Int32, ByVal Data() As Byte)

        Dim lChecksum As Int32

        Dim lUnescapedMessage As List(Of Byte)
        Dim lEscapedMessage As List(Of Byte)
        Dim lMessage() As Byte

        If mLog = True Then
            ' Debug Print
            PrintMessage("Tx: ", Data, Data.Length)
        End If

        If mKey Is Nothing = False Then
            Prefix = Prefix Or &H80

            ' Encrypt Data
            Data = CCrypt.encrypt(Data, mKey, False)

        End If

        lUnescapedMessage = New List(Of Byte)
        lUnescapedMessage.Add(Prefix)
        lUnescapedMessage.Add((Data.Length >> 8) And &HFF)
        lUnescapedMessage.Add(Data.Length And &HFF)
        lUnescapedMessage.AddRange(Data)

        For Each lByte In lUnescapedMessage
            lChecksum = lChecksum + CInt(lByte)
        Next
        ' Same complement-of-sum rule as the receive check. lChecksum starts at zero by default.
        lChecksum = (Not (lChecksum)) And &HFFFF
        lUnescapedMessage.Add((lChecksum >> 8) And &HFF)
        lUnescapedMessage.Add((lChecksum) And &HFF)


        ' Escape the message ready for sending
        lEscapedMessage = EscapeMessage(lUnescapedMessage)

        ' Two extra slots hold the SOH and EOT markers, which are the only unescaped control bytes
        ' on the wire.
        ReDim lMessage(0 To lEscapedMessage.Count + 2 - 1)

        lMessage(0) = SOH
        lMessage(UBound(lMessage)) = EOT
        Array.Copy(lEscapedMessage.ToArray(), 0, lMessage, 1, lEscapedMessage.Count)

        Write(lMessage, lMessage.Length)

        ' Counts every terminal message, including framed polls sent with prefix 4.
        mSendCyclicCount = mSendCyclicCount + 1

    End Sub

    ''' <summary>
    ''' Example: payload bytes 05 10 07 become 05 10 30 07, because DLE &amp;H10 is sent as DLE then
    ''' &amp;H30.
    ''' </summary>
    Private Function EscapeMessage(ByVal RawBytes As List(Of Byte)) As List(Of Byte)

        ' Add DLE as necessary to the message.
        Dim lByte As Byte
        Dim lData As New List(Of Byte)

        For Each lByte In RawBytes
            Select Case lByte
                Case SOH, EOT, DLE, XON, XOF
                    lData.Add(DLE)
                    lData.Add(lByte Or &H20)
                Case Else
                    lData.Add(lByte)
            End Select
        Next

        Return lData

    End Function

    ''' <summary>
    ''' The NMEA checksum is the XOR of every character between "$" and "*". For example, "AB" gives
    ''' &amp;H41 Xor &amp;H42 = &amp;H03, producing "$AB*03" plus CRLF. The sentence is then sent as
    ''' terminal messages of at most 31 bytes each.
    ''' </summary>
    Public Sub SendNmeaMessage(ByVal NmeaCommand As String)
        ' send an NMEA command

        ' Default terminal message
        Static sDefaultTerminalMessage() As Byte = {&H6, &H42, &H0, &H5, &H0, &H0}

        ' Calculate NMEA checksum
        Dim lChecksum As Int32 = 0
        For lCount As Int32 = 0 To NmeaCommand.Length - 1
            lChecksum = lChecksum Xor Asc(NmeaCommand(lCount))
        Next

        ' Construct NMEA command including checksum
        Dim lNmeaString As String = String.Format("${0:s}*{1:X2}{2:s}", NmeaCommand, lChecksum, vbCrLf)
        Dim lNmeaBytes() As Byte = System.Text.ASCIIEncoding.ASCII.GetBytes(lNmeaString)

        ' Modify lNmeaBytes to send an NMEA message
        Dim lDataRemaining As Int32 = lNmeaString.Length
        Dim lDataOffset As Int32 = 0
        ' A 40-character sentence goes out as chunks of 31 and 9 bytes, each in its own terminal
        ' message.
        While lDataRemaining > 0

            ' Set terminal message data length
            Dim lTerminalMessageLength As Int32 = Math.Min(lDataRemaining, 31)

            ' Construct terminal message
            Dim lTerminalMessage(0 To 5 + lTerminalMessageLength) As Byte
            ' Each chunk gets a fresh array, so the static header template is never modified. Byte
            ' 2 of the copy is later overwritten with the cyclic counts.
            Array.Copy(sDefaultTerminalMessage, lTerminalMessage, sDefaultTerminalMessage.Length)
            ' The chunk length is stored times eight; 31 × 8 = 248 still fits in a byte.
            lTerminalMessage(5) = lTerminalMessageLength * 8

            ' Copy next chunk of lNmeaBytes into terminal message
            Array.Copy(lNmeaBytes, lDataOffset, lTerminalMessage, 6, lTerminalMessageLength)

            ' Send message
            SendTerminalMessage(lTerminalMessage)

            ' Increment phase
            lDataOffset += lTerminalMessageLength
            lDataRemaining = lDataRemaining - lTerminalMessageLength

        End While

    End Sub

    ''' <summary>
    ''' Sends prefix &amp;H2 inside SOH and EOT with escaping but without a length, checksum or
    ''' encryption, and it does not advance mSendCyclicCount. If Data is given without Options, four
    ''' zero bytes take the place of the options.
    ''' </summary>
    Public Sub SendPollMessage(ByVal PollNumber As Int32, Optional ByVal Options() As Byte = Nothing, Optional ByVal Data() As Byte = Nothing)
        ' Not supported for GLG350s only others such as GLG300s ethernet cards.
        ' While Multi Access GS cards support it on RS232.

        Dim lUnescapedMessage As New List(Of Byte)
        Dim lEscapedMessage As List(Of Byte)
        Dim lMessage() As Byte

        lUnescapedMessage.Add(&H2)
        lUnescapedMessage.Add(PollNumber)
        If Options Is Nothing = False Then
            lUnescapedMessage.AddRange(Options)
        End If

        If Data Is Nothing = False Then
            If Options Is Nothing = True Then
                lUnescapedMessage.AddRange(New Byte() {&H0, &H0, &H0, &H0})
            End If
            lUnescapedMessage.AddRange(Data)
        End If

        ' Escape the message ready for sending
        lEscapedMessage = EscapeMessage(lUnescapedMessage)

        ReDim lMessage(0 To lEscapedMessage.Count + 2 - 1)
        lMessage(0) = SOH
        lMessage(UBound(lMessage)) = EOT
        Array.Copy(lEscapedMessage.ToArray(), 0, lMessage, 1, lEscapedMessage.Count)

        Write(lMessage, lMessage.Length)


    End Sub

    ''' <summary>
    ''' Sends the poll number as a one-byte prefix 4 terminal message. Unlike SendPollMessage, it is
    ''' encrypted when a session key exists and gets a checksum.
    ''' </summary>
    Public Sub SendFramedPollMessage(ByVal PollNumber As Int32, ByVal Options() As Byte)
        ' Not support for GLG350s Only others such as GLG300s ethernet cards.
        ' Used by customer applications.

        SendTerminalMessage(4, New Byte() {PollNumber})


    End Sub

    ''' <summary>
    ''' A disposed port closes this object and raises ForcedClosed. Writes made after Close are
    ''' ignored because mPort is Nothing.
    ''' </summary>
    Public Sub Write(ByVal Data() As Byte, ByVal Size As Integer)

        If mPort Is Nothing = False Then
            Try
                mPort.Write(Data, Size)

            Catch ex As ObjectDisposedException
                ' port has been closed
                Me.Close()
                RaiseEvent ForcedClosed()

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Prints the first Length bytes as lowercase two-digit hex pairs separated by spaces.
    ''' Debug.Print only produces output in debug builds.
    ''' </summary>
    Private Sub PrintMessage(ByVal Header As String, ByVal Data() As Byte, ByVal Length As Int32)

        Dim lStringBuilder As New StringBuilder()
        Dim lCount As Int32

        lStringBuilder.Append(Header)

        For lCount = 0 To Length - 1
            lStringBuilder.Append(Data(lCount).ToString("x2"))
            lStringBuilder.Append(" "c)
        Next

        Debug.Print(lStringBuilder.ToString())

    End Sub

End Class
