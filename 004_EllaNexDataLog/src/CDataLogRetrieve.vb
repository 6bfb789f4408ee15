Imports System.Threading
Imports EllaNex.Messages
Imports EllaNex.Serial
Imports EllaNex.Utilities

''' <summary>
''' Reads the terminal's data log through a CSerial on a thread of its own. A logquery sets the
''' terminal's query (attributes, start, type and poll/status/error masks) and is answered with
''' 0C 11 and the count of matching entries; each lognextblock is answered with 0C 13, a count n
''' and n entries, until n is 0. The query carries only the start, so the other end of the range
''' is applied here as the entries arrive in order. Events are raised on that thread.
''' </summary>
Public Class CDataLogRetrieve

    Public Event OnProgress(ByVal Percent As Integer)
    Public Event OnComplete(ByVal DataLogEntries As CDataLogEntries)
    Public Event OnMessage(ByVal Text As String)

    Private Const ReplyTimeout As Integer = 5000

    Private WithEvents mSerial As CSerial
    Private mThread As Thread
    Private mAborted As Boolean
    Private mReplies As New Queue(Of Byte())
    Private mReplyEvent As New AutoResetEvent(False)

    Private mTypeMask As Integer
    Private mAttributes As Integer
    Private mUseSequence As Boolean
    Private mStartSequence As UInt32
    Private mEndSequence As UInt32 = UInt32.MaxValue
    Private mStartTime As Date
    Private mEndTime As Date = Date.MaxValue
    Private mTimeOffset As TimeSpan
    Private mPollMask As Int64
    Private mStatusMask As Int64
    Private mErrorMask As Int64

    Public Property TypeMask() As Integer
        Get
            Return mTypeMask
        End Get
        Set(ByVal Value As Integer)
            mTypeMask = Value
        End Set
    End Property

    Public Property Attributes() As Integer
        Get
            Return mAttributes
        End Get
        Set(ByVal Value As Integer)
            mAttributes = Value
        End Set
    End Property

    Public Property UseSequence() As Boolean
        Get
            Return mUseSequence
        End Get
        Set(ByVal Value As Boolean)
            mUseSequence = Value
        End Set
    End Property

    Public Property StartSequence() As UInt32
        Get
            Return mStartSequence
        End Get
        Set(ByVal Value As UInt32)
            mStartSequence = Value
        End Set
    End Property

    Public Property EndSequence() As UInt32
        Get
            Return mEndSequence
        End Get
        Set(ByVal Value As UInt32)
            mEndSequence = Value
        End Set
    End Property

    Public Property StartTime() As Date
        Get
            Return mStartTime
        End Get
        Set(ByVal Value As Date)
            mStartTime = Value
        End Set
    End Property

    Public Property EndTime() As Date
        Get
            Return mEndTime
        End Get
        Set(ByVal Value As Date)
            mEndTime = Value
        End Set
    End Property

    ''' <summary>Added to the entries' timestamps, to show them in the chosen time zone.</summary>
    Public Property TimeOffset() As TimeSpan
        Get
            Return mTimeOffset
        End Get
        Set(ByVal Value As TimeSpan)
            mTimeOffset = Value
        End Set
    End Property

    Public Property PollMask() As Int64
        Get
            Return mPollMask
        End Get
        Set(ByVal Value As Int64)
            mPollMask = Value
        End Set
    End Property

    Public Property StatusMask() As Int64
        Get
            Return mStatusMask
        End Get
        Set(ByVal Value As Int64)
            mStatusMask = Value
        End Set
    End Property

    Public Property ErrorMask() As Int64
        Get
            Return mErrorMask
        End Get
        Set(ByVal Value As Int64)
            mErrorMask = Value
        End Set
    End Property

    Public Sub New(ByVal Serial As CSerial)
        mSerial = Serial
    End Sub

    Public Sub Start()
        mThread = New Thread(AddressOf Retrieve)
        mThread.Name = "DataLogRetrieve"
        mThread.IsBackground = True
        mThread.Start()
    End Sub

    ''' <summary>
    ''' Stops the retrieve; no event is raised after this.
    ''' </summary>
    Public Sub Abort()
        mAborted = True
        mReplyEvent.Set()
    End Sub

    Private Sub Retrieve()

        Dim entries As New CDataLogEntries
        Dim reply() As Byte
        Dim count As Long
        Dim reverse As Boolean = (Attributes And &H40) <> 0
        Dim start As UInt32
        Dim done As Boolean

        ' Newest first walks down from the end of the range.
        If UseSequence Then
            start = If(reverse, EndSequence, StartSequence)
        Else
            start = TerminalTime(If(reverse, EndTime, StartTime))
        End If

        Try
            ' Time-sequence and state save recall entries are always asked for: the filter does not
            ' list them and the form's FixTime needs them.
            Dim types As Integer = TypeMask Or (1 << CDataLogEntry.EEntryType.TimeSequence) Or (1 << CDataLogEntry.EEntryType.StateSaveRecall)
            reply = Request(String.Format("logquery {0:x} {1:x} {2:x} {3:x} {4:x} {5:x}", Attributes, start, types, PollMask, StatusMask, ErrorMask), &H11, -1)
            If reply Is Nothing Then Return
            count = CUtilities.BytesToInt(reply, 3)

            Do
                reply = Request("lognextblock", &H13, CInt(Math.Min(100, entries.Count * 100 \ Math.Max(count, 1))))
                If reply Is Nothing Then Return

                Dim offset As Integer = 4
                For index As Integer = 1 To reply(3)
                    Dim entry As New CDataLogEntry(reply, offset, True)
                    If Not InRange(entry, reverse) Then done = True : Exit For
                    ' Timestamps before 1981 (clock not set) are left for the form's FixTime, which
                    ' takes them from a time-sequence entry that already carries the offset.
                    If entry.Timestamp >= New Date(1981, 1, 1) Then entry.Timestamp = entry.Timestamp.Add(TimeOffset)
                    ' Kept oldest first whatever the order asked for.
                    If reverse Then entries.Insert(0, entry) Else entries.Add(entry)
                Next
                If Not mAborted Then RaiseEvent OnMessage(String.Format("{0} of {1} entries", entries.Count, count))
            Loop Until done OrElse reply(3) = 0

            If Not mAborted Then RaiseEvent OnComplete(entries)

        Catch ex As Exception
            If Not mAborted Then RaiseEvent OnMessage(ex.Message)
        Finally
            mSerial = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Seconds from 1980-01-01, the terminal's clock, held to what the query can carry.
    ''' </summary>
    Private Shared Function TerminalTime(ByVal Time As Date) As UInt32
        Dim seconds As Double = Time.Subtract(New Date(1980, 1, 1)).TotalSeconds
        Return CUInt(Math.Max(0, Math.Min(UInt32.MaxValue, seconds)))
    End Function

    Private Function InRange(ByVal Entry As CDataLogEntry, ByVal Reverse As Boolean) As Boolean
        If UseSequence Then
            Return If(Reverse, Entry.Sequence >= StartSequence, Entry.Sequence <= EndSequence)
        Else
            Return If(Reverse, Entry.Timestamp >= StartTime, Entry.Timestamp <= EndTime)
        End If
    End Function

    ''' <summary>
    ''' Sends the command and waits for its reply, keeping the progress alive each second. Nothing
    ''' is returned on abort or when no reply comes in time, which OnMessage tells.
    ''' </summary>
    Private Function Request(ByVal Command As String, ByVal ReplyCode As Byte, ByVal Percent As Integer) As Byte()

        Dim deadline As Date = Date.UtcNow.AddMilliseconds(ReplyTimeout)

        SyncLock mReplies
            mReplies.Clear()
        End SyncLock
        mSerial.SendTerminalMessage(CTerminalCommand.CommandToBytes(Command))

        Do
            If mAborted Then Return Nothing
            SyncLock mReplies
                While mReplies.Count > 0
                    Dim reply() As Byte = mReplies.Dequeue()
                    If reply(1) = ReplyCode Then Return reply
                End While
            End SyncLock
            If Date.UtcNow >= deadline Then Exit Do
            RaiseEvent OnProgress(Percent)
            mReplyEvent.WaitOne(1000)
        Loop

        If Not mAborted Then RaiseEvent OnMessage("The terminal did not reply.")
        Return Nothing

    End Function

    Private Sub mSerial_ReceivedMessage(ByVal Message() As Byte) Handles mSerial.ReceivedMessage
        If Message.Length >= 4 AndAlso Message(0) = &HC Then
            SyncLock mReplies
                mReplies.Enqueue(Message)
            End SyncLock
            mReplyEvent.Set()
        End If
    End Sub

End Class
