Imports System.IO
Imports System.Threading
Imports EllaNex.Serial
Imports EllaNex.Utilities

''' <summary>
''' The loader: on its own thread it reads the terminal's ISN and hardware over the CSerial it is
''' given, loads each added file (read with CUpgradeFile) into the terminal's flash disk, reports
''' the checksums the terminal computes, then, when tests are enabled, reads the terminal's test
''' readings until TestComplete is set. Every request is a terminal message whose reply has the same
''' type and the command without its get/set bits:
'''   access level pw        04 40 .. level pw(4) -> 04 00 .. result (0: granted)
'''   getprm 00 / EB         04 86 .. prm         -> 04 06 .. prm value(4)  ISN serial / model code
'''   rdport module port     06 82 .. mod port 20 -> 06 02 .. mod port value(4)
'''   wrport module port     06 42 .. mod port v     (no reply)
'''   getstat 08 (self test) 03 88 ..             -> 03 08 .. code(4)
'''   fdfileerase / fdfileopen wr / fdfilewr / fdfileclose / fdfilectrl get cksm (0A 47/40/45/41/49)
'''                                               -> 0A 07/00/05/01/09 .. file [cmd attr checksum(2)]
'''   user message           05 41 .. dest(4) descriptor(2) ack payload(8) -> 05 01 ..
''' Values are big-endian. The ports are those of 009's port descriptions: terminal (0) hardware
''' version, revision and flash checksum; GPS (5) validity and satellites used; air (4) Tx queue
''' count, current TC, TC quality (tenths of a dB) and GTM session; I/O (6) line inputs and outputs;
''' unit control (9) battery (mV).
''' </summary>
Partial Public Class CLoadConfigFiles

    Public Event OnProgress(ByVal Percent As Integer)
    Public Event OnComplete(ByVal Success As Boolean)
    Public Event OnMessage(ByVal Text As String)
    Public Event OnWarning(ByVal Text As String)
    Public Event OnError(ByVal Text As String)
    Public Event OnChecksumDetect(ByVal Filename As String, ByVal Checksum As String)
    Public Event OnHardwareDetect(ByVal HardwareVersion As Integer, ByVal HardwareRevision As Integer, ByVal ModelCode As Integer)
    Public Event OnISNDetect(ByVal ISN As String)
    Public Event OnFileState(ByVal Filename As String, ByVal State As EFileState)
    Public Event OnTestBegin()
    Public Event OnTestUpdate(ByVal Test As ETest)

    Private Const REPLY_TIMEOUT As Integer = 3000
    Private Const BLOCK_SIZE As Integer = 128
    Private Const TEST_POLL_INTERVAL As Integer = 1000

    Private WithEvents mSerial As CSerial
    Private mThread As Thread
    Private mAbort As Boolean
    Private mFiles As New List(Of String)
    Private mReply() As Byte
    Private mReplyKey As Integer = -1
    Private mReplyEvent As New AutoResetEvent(False)
    Private mOutputs As New Queue(Of KeyValuePair(Of Integer, Boolean))

    ' settings from the installer
    Private mFormatFlash As Boolean
    Private mTestsEnable As Boolean
    Private mTestEnable([Enum].GetValues(GetType(ETest)).Length - 1) As Boolean
    Private mTestComplete As Boolean
    Private mTestMessageDestinationAddress As Integer = -1
    Private mTestMessageDescriptor As Integer = -1
    Private mTestMessagePayload As ULong
    Private mTestMessageAck As Boolean

    ' test readings, read on the loader thread before each OnTestUpdate
    Private mTestSelfTestCode As Long
    Private mTestVoltage As Double
    Private mTestGpsSatellites As Integer
    Private mTestGpsFix As Boolean
    Private mTestSatelliteSNR As Double
    Private mTestSatelliteChannel As Boolean
    Private mTestSatelliteMessage As Boolean
    Private mTestGprsOpen As Boolean
    Private mTestLineInput(3) As Integer
    Private mTestLineOutput(3) As Boolean
    Private mTestMessageSent As Boolean

    Private mPasswords As List(Of UInteger)
    Private mAccessLevel As Integer

    ''' <summary>
    ''' The loader asks the terminal for access at AccessLevel with each password in turn; with no
    ''' password it asks for none.
    ''' </summary>
    Public Sub New(ByVal Serial As CSerial, ByVal ServiceProviderPasswords As List(Of UInteger), ByVal AccessLevel As Integer)
        mSerial = Serial
        mPasswords = ServiceProviderPasswords
        mAccessLevel = AccessLevel
    End Sub

#Region " Installer Settings "

    Public Property FormatFlash() As Boolean
        Get
            Return mFormatFlash
        End Get
        Set(ByVal value As Boolean)
            mFormatFlash = value
        End Set
    End Property

    Public WriteOnly Property TestsEnable() As Boolean
        Set(ByVal value As Boolean)
            mTestsEnable = value
        End Set
    End Property

    Public WriteOnly Property TestEnable(ByVal Test As ETest) As Boolean
        Set(ByVal value As Boolean)
            mTestEnable(Test) = value
        End Set
    End Property

    ''' <summary>
    ''' Set when every required test is settled (or timed out); the loader then completes.
    ''' </summary>
    Public WriteOnly Property TestComplete() As Boolean
        Set(ByVal value As Boolean)
            mTestComplete = value
        End Set
    End Property

    Public WriteOnly Property TestMessageDestinationAddress() As Integer
        Set(ByVal value As Integer)
            mTestMessageDestinationAddress = value
        End Set
    End Property

    Public WriteOnly Property TestMessageDescriptor() As Integer
        Set(ByVal value As Integer)
            mTestMessageDescriptor = value
        End Set
    End Property

    Public WriteOnly Property TestMessagePayload() As ULong
        Set(ByVal value As ULong)
            mTestMessagePayload = value
        End Set
    End Property

    Public WriteOnly Property TestMessageAck() As Boolean
        Set(ByVal value As Boolean)
            mTestMessageAck = value
        End Set
    End Property

#End Region

#Region " Test Readings "

    Public ReadOnly Property TestSelfTestCode() As Long
        Get
            Return mTestSelfTestCode
        End Get
    End Property

    Public ReadOnly Property TestVoltage() As Double
        Get
            Return mTestVoltage
        End Get
    End Property

    Public ReadOnly Property TestGpsSatellites() As Integer
        Get
            Return mTestGpsSatellites
        End Get
    End Property

    Public ReadOnly Property TestGpsFix() As Boolean
        Get
            Return mTestGpsFix
        End Get
    End Property

    Public ReadOnly Property TestSatelliteSNR() As Double
        Get
            Return mTestSatelliteSNR
        End Get
    End Property

    Public ReadOnly Property TestSatelliteChannel() As Boolean
        Get
            Return mTestSatelliteChannel
        End Get
    End Property

    Public ReadOnly Property TestSatelliteMessage() As Boolean
        Get
            Return mTestSatelliteMessage
        End Get
    End Property

    Public ReadOnly Property TestGprsOpen() As Boolean
        Get
            Return mTestGprsOpen
        End Get
    End Property

    Public ReadOnly Property TestLineInput(ByVal Line As Integer) As Integer
        Get
            Return mTestLineInput(Line)
        End Get
    End Property

    Public ReadOnly Property TestLineOutput(ByVal Line As Integer) As Boolean
        Get
            Return mTestLineOutput(Line)
        End Get
    End Property

    ''' <summary>
    ''' Queued here and written by the loader thread at its next test poll.
    ''' </summary>
    Public Sub TestSetOutput(ByVal Line As Integer, ByVal Value As Boolean)
        SyncLock mOutputs
            mOutputs.Enqueue(New KeyValuePair(Of Integer, Boolean)(Line, Value))
        End SyncLock
    End Sub

#End Region

#Region " Loader "

    ''' <summary>
    ''' Files are loaded in the order added, file i into flash disk file i. The name given here is
    ''' the one every event reports.
    ''' </summary>
    Public Sub AddFile(ByVal Filename As String)
        If Not File.Exists(Filename) Then
            Throw New FileNotFoundException("File not found", Filename)
        End If
        mFiles.Add(Filename)
    End Sub

    Public Sub Start()
        mAbort = False
        mTestComplete = False
        mThread = New Thread(AddressOf Run)
        mThread.Name = "LoadConfigFiles"
        mThread.IsBackground = True
        mThread.Start()
    End Sub

    ''' <summary>
    ''' Returns at once; the loader thread stops at its next request and raises no more events.
    ''' </summary>
    Public Sub Abort()
        mAbort = True
        mReplyEvent.Set()
    End Sub

    Private Sub Run()
        Dim Success As Boolean = True
        Try
            If mPasswords IsNot Nothing AndAlso mPasswords.Count > 0 Then
                Dim Granted As Boolean = False
                For Each Password As UInteger In mPasswords
                    Dim Access(4) As Byte
                    Access(0) = CByte(mAccessLevel)
                    CUtilities.IntToBytes(Password, Access, 1)
                    If Request(&H4, &H40, Access)(3) = 0 Then
                        Granted = True
                        Exit For
                    End If
                Next
                If Not Granted Then
                    Throw New UnauthorizedAccessException("The terminal refused every service provider password.")
                End If
            End If
            RaiseEvent OnMessage("Reading terminal...")
            Dim SerialNumber As UInteger = GetParameter(&H0) And &HFFFFFFUI
            Dim ModelCode As Integer = CInt(GetParameter(&HEB) And &HFFUI)
            Dim HardwareVersion As Integer = CInt(ReadPort(0, 0))
            Dim HardwareRevision As Integer = CInt(ReadPort(0, 1))
            RaiseEvent OnISNDetect(String.Format("DCC{0:X3}{1:X6}", ModelCode, SerialNumber))
            RaiseEvent OnMessage(String.Format("Hardware version 0x{0:X2}.{1}, model code DCC{2:X3}", HardwareVersion, HardwareRevision, ModelCode))
            ' The installer looks up the files for this terminal and adds them here.
            RaiseEvent OnHardwareDetect(HardwareVersion, HardwareRevision, ModelCode)
            If mAbort Then Exit Sub

            If mFormatFlash Then
                RaiseEvent OnMessage("Formatting flash disk...")
                For FileNumber As Integer = 0 To 15
                    Request(&HA, &H47, CByte(FileNumber))
                Next
            End If

            Success = LoadFiles()
            If mAbort Then Exit Sub

            If Success AndAlso mTestsEnable Then
                RunTests()
                If mAbort Then Exit Sub
            End If
        Catch ex As ThreadAbortException
            Exit Sub
        Catch ex As Exception
            If mAbort Then Exit Sub
            RaiseEvent OnError(ex.Message)
            Success = False
        End Try
        RaiseEvent OnComplete(Success)
    End Sub

    Private Function LoadFiles() As Boolean
        Dim Success As Boolean = True
        Dim Upgrades As New List(Of CUpgradeFile)
        For Each Filename As String In mFiles
            Try
                Upgrades.Add(CUpgradeFile.Load(Filename))
            Catch ex As Exception
                Upgrades.Add(Nothing)
                RaiseEvent OnError(String.Format("{0}: {1}", Path.GetFileName(Filename), ex.Message))
                RaiseEvent OnFileState(Filename, EFileState.Error)
                Success = False
            End Try
        Next

        For FileNumber As Integer = 0 To mFiles.Count - 1
            Dim Upgrade As CUpgradeFile = Upgrades(FileNumber)
            If Upgrade Is Nothing Then Continue For
            Dim Filename As String = mFiles(FileNumber)
            RaiseEvent OnFileState(Filename, EFileState.Download)
            RaiseEvent OnMessage(String.Format("Loading {0} ({1} bytes, version {2})", Path.GetFileName(Filename), Upgrade.Size, Upgrade.VersionString))
            Request(&HA, &H40, CByte(FileNumber), 1)
            For Offset As Integer = 0 To Upgrade.Size - 1 Step BLOCK_SIZE
                Dim Count As Integer = Math.Min(BLOCK_SIZE, Upgrade.Size - Offset)
                Dim Block(Count + 1) As Byte
                Block(0) = CByte(FileNumber)
                Block(1) = CByte(Count)
                Array.Copy(Upgrade.Data, Offset, Block, 2, Count)
                Request(&HA, &H45, Block)
                ' each file's progress runs to 100%, where the installer ends the progress line
                RaiseEvent OnProgress(CInt((Offset + Count) * 100L \ Upgrade.Size))
            Next
            Request(&HA, &H41, CByte(FileNumber))
            Dim Reply() As Byte = Request(&HA, &H49, CByte(FileNumber), 6, 5, 0, 0)
            Dim Checksum As Integer = (CInt(Reply(6)) << 8) Or Reply(7)
            If Checksum <> Upgrade.Checksum Then
                RaiseEvent OnWarning(String.Format("Terminal checksum {0:X4} differs from the file's {1:X4}", Checksum, Upgrade.Checksum))
            End If
            RaiseEvent OnMessage(String.Format("Checksum {0:X4}", Checksum))
            RaiseEvent OnChecksumDetect(Filename, Checksum.ToString("X4"))
            RaiseEvent OnFileState(Filename, EFileState.Done)
        Next

        ' the master checksum covers the whole flash disk and has no file name
        Dim MasterChecksum As Integer = CInt(ReadPort(0, &H31) And &HFFFFUI)
        RaiseEvent OnMessage(String.Format("Master checksum {0:X4}", MasterChecksum))
        RaiseEvent OnChecksumDetect(String.Empty, MasterChecksum.ToString("X4"))
        Return Success
    End Function

    Private Sub RunTests()
        RaiseEvent OnTestBegin()
        If mTestEnable(ETest.Satellite_Message) AndAlso mTestMessageDescriptor >= 0 Then
            Dim Message(14) As Byte
            CUtilities.IntToBytes(CUInt(mTestMessageDestinationAddress And &HFFFFFFFFL), Message, 0)
            CUtilities.ShortToBytes(CUShort(mTestMessageDescriptor And &HFFFF), Message, 4)
            Message(6) = If(mTestMessageAck, CByte(1), CByte(0))
            CUtilities.IntToBytes(CUInt(mTestMessagePayload >> 32), Message, 7)
            CUtilities.IntToBytes(CUInt(mTestMessagePayload And &HFFFFFFFFUL), Message, 11)
            Request(&H5, &H41, Message)
            mTestMessageSent = True
        End If
        Do Until mTestComplete OrElse mAbort
            SyncLock mOutputs
                While mOutputs.Count > 0
                    Dim Output As KeyValuePair(Of Integer, Boolean) = mOutputs.Dequeue()
                    mSerial.SendTerminalMessage(New Byte() {&H6, &H42, 0, 6, CByte(8 + Output.Key), If(Output.Value, CByte(1), CByte(0))})
                End While
            End SyncLock
            For Each Test As ETest In [Enum].GetValues(GetType(ETest))
                If mTestComplete OrElse mAbort Then Exit For
                If mTestEnable(Test) AndAlso ReadTest(Test) Then
                    RaiseEvent OnTestUpdate(Test)
                End If
            Next
            Thread.Sleep(TEST_POLL_INTERVAL)
        Loop
    End Sub

    ''' <summary>
    ''' Reads the terminal's values for one test; False for a test with nothing to read.
    ''' </summary>
    Private Function ReadTest(ByVal Test As ETest) As Boolean
        Select Case Test
            Case ETest.Self_Test
                Dim Reply() As Byte = Request(&H3, &H88)
                mTestSelfTestCode = CUtilities.BytesToInt(Reply, 3)
            Case ETest.Voltage
                mTestVoltage = ReadPort(9, 4) / 1000.0
            Case ETest.Gps_Fix
                mTestGpsFix = ReadPort(5, 2) <> 0
            Case ETest.Gps_Time
                mTestGpsSatellites = CInt(ReadPort(5, 7))
            Case ETest.Satellite_SNR
                mTestSatelliteSNR = ReadPort(4, &H21) / 10.0
            Case ETest.Satellite_Channel
                mTestSatelliteChannel = ReadPort(4, &H1F) <> 0
            Case ETest.Satellite_Message
                mTestSatelliteMessage = mTestMessageSent AndAlso ReadPort(4, &HF) = 0
            Case ETest.GPRS_Open
                mTestGprsOpen = ReadPort(4, &H32) <> 0
            Case ETest.Line_1_Input, ETest.Line_2_Input, ETest.Line_3_Input, ETest.Line_4_Input
                Dim Line As Integer = Test - ETest.Line_1_Input
                mTestLineInput(Line) = CInt(ReadPort(6, Line))
                mTestLineOutput(Line) = ReadPort(6, 8 + Line) <> 0
            Case Else
                Return False
        End Select
        Return True
    End Function

#End Region

#Region " Terminal Messages "

    Private Function GetParameter(ByVal Parameter As Byte) As UInteger
        Return CUtilities.BytesToInt(Request(&H4, &H86, Parameter), 4)
    End Function

    Private Function ReadPort(ByVal PortModule As Byte, ByVal Port As Byte) As UInteger
        Return CUtilities.BytesToInt(Request(&H6, &H82, PortModule, Port, &H20), 5)
    End Function

    ''' <summary>
    ''' Sends a terminal message (type, command, then the data from byte 3) and waits for the reply
    ''' of the same type and command.
    ''' </summary>
    Private Function Request(ByVal Type As Byte, ByVal Command As Byte, ByVal ParamArray Data() As Byte) As Byte()
        If mAbort Then Throw New ThreadInterruptedException("Aborted")
        Dim Message(Data.Length + 2) As Byte
        Message(0) = Type
        Message(1) = Command
        Array.Copy(Data, 0, Message, 3, Data.Length)
        SyncLock mReplyEvent
            mReply = Nothing
            mReplyKey = (CInt(Type) << 8) Or (Command And &H3F)
            mReplyEvent.Reset()
        End SyncLock
        mSerial.SendTerminalMessage(Message)
        If Not mReplyEvent.WaitOne(REPLY_TIMEOUT) OrElse mReply Is Nothing Then
            If mAbort Then Throw New ThreadInterruptedException("Aborted")
            Throw New TimeoutException("The terminal did not answer.")
        End If
        Return mReply
    End Function

    Private Sub mSerial_ReceivedMessage(ByVal Message() As Byte) Handles mSerial.ReceivedMessage
        If Message.Length < 3 Then Exit Sub
        SyncLock mReplyEvent
            If ((CInt(Message(0)) << 8) Or Message(1)) = mReplyKey Then
                mReply = Message
                mReplyKey = -1
                mReplyEvent.Set()
            End If
        End SyncLock
    End Sub

#End Region

End Class
