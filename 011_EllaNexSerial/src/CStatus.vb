' Tracks a terminal's live status by decoding binary status frames that arrive over a CSerial
' link, keeping the latest value of each status group and turning each frame into short English
' report lines. Frames flow from the CSerial events into mSerial_ReceivedMessage, which first
' handles a few cases that raise events and then calls the shared GetStatusDescriptions with
' itself as the state buffer. That function both produces the report lines and replaces the stored
' group objects. Initialize asks the terminal for every group in Queriable, and the replies come
' back through the same path. The nested classes are read-only snapshots of one status group each,
' with type converters that give a one-line summary and expandable properties.
Imports EllaNex.Utilities

''' <summary>
''' Each public group property returns the object last stored by GetStatusDescriptions. Those
''' objects are replaced whole rather than edited, with one exception: the software versions object
''' has its stream changed in place through SetStream. New fills every group before any frame
''' arrives, so the properties start out holding placeholders.
''' </summary>
Public Class CStatus
  Inherits CFriendlyTypeDescriptor

  ''' <summary>
  ''' Declared WithEvents so that assigning a CSerial through the Serial property wires the three
  ''' Handles methods below to it. Assigning another link, or Nothing, detaches them from the
  ''' previous one. Initialize checks this field for Nothing before each send.
  ''' </summary>
  Private WithEvents mSerial As CSerial

  ''' <summary>
  ''' UTC time of the last unique word found while the stored receiver state was on the traffic
  ''' channel. It stays DateTime.MinValue until that first happens.
  ''' </summary>
  Private mLastUniqueWordTime As DateTime

#Region "Enums"

  ''' <summary>
  ''' Values are cast straight from a status byte: byte 3 of low power enter and exit frames and
  ''' byte 6 of operational mode frames. Their order must therefore match the terminal's numbering,
  ''' and the names, with underscores turned into spaces, become report text.
  ''' </summary>
  Public Enum ELowPowerMode As Integer
    idle
    sleep
    scheduled_shutdown
    unscheduled_shutdown
  End Enum

  ''' <summary>
  ''' Cast from byte 6 of GTM_TX_message frames. Each value is given by its position, and the name
  ''' with spaces is what gets printed.
  ''' </summary>
  Public Enum EGtmTxState As Integer
    none
    GTM_wait
    GTM_send
    GTM_ack
    satellite_wait
    flex_wait
  End Enum

  ''' <summary>
  ''' Cast from byte 6 of receive and transmit message state frames. A number past removed has no
  ''' name and prints as plain digits, because Enum.ToString falls back to the number.
  ''' </summary>
  Private Enum EMessageState As Integer
    undefined
    waiting
    in_process
    aged
    failed
    done
    removed
  End Enum

  ''' <summary>
  ''' Reason code from byte 4 of transmit_frame_missed frames, numbered 0 to 21 by position.
  ''' Inserting or reordering names changes which reason a given code prints as.
  ''' </summary>
  Private Enum EMissedTx As Integer
    unknown_reason
    low_bulletin_SNR
    forward_traffic
    no_return_control_word
    transmit_disabled
    no_transmit_slot
    time_slot_conflict
    sythesizer_failure
    transmission_timeout
    tx_buffer_not_ready
    unsupported_format
    temperature
    reserved
    spot_beam_disallowed
    return_to_bulletin
    traffic_control
    waiting_for_LES_ack
    low_traffic_SNR
    unexpected_traffic_ID
    invalid_ack_slot
    low_SNR_and_no_10s_slot
    transmit_preempted
  End Enum

  ''' <summary>
  ''' Reason code from byte 3 of bulletin_board_return frames. The names run from 0 to 29 by
  ''' position, and codes 30 to 34 have no name, so they print as digits. The explicit 35 restarts
  ''' the numbering, so the last six names take 35 to 40.
  ''' </summary>
  Private Enum EReturntoBB As Integer
    low_SNR
    bad_code_word
    switching_channels
    PSN_not_found
    reset
    bad_traffic_codeword
    missed_traffic_unique_word
    long_term_frequency_drift
    short_term_frequency_drift
    stronger_signal_found
    configuration_change
    traffic_not_found
    bulletin_not_found
    bulletin_version_change
    restoration_flag_change
    ISATM2M_traffic_timeout
    traffic_config_changed
    traffic_history_corrupt
    no_system_time
    allocation_table_changed
    traffic_info_aged
    LES_ID_changed
    ACSI_aged
    ACSI_history_corrupt
    satellite_info_changed
    bulletin_mismatch_in_ACSI
    bulletin_mismatch_in_NV_ACSI
    ACSI_change_not_persistent
    traffic_change_not_persistent
    ACSI_change
    bulletin_unique_word_not_found = 35
    no_valid_traffic_beams
    periodic_AORS
    satellite_limit_AORS
    blockage_AORS
    traffic_unique_word_mismatch
  End Enum

  ''' <summary>
  ''' Status codes taken from byte 1 of every frame. Implicit members count on from the previous
  ''' explicit value: traffic_channel_not_found is 33, LES_ack_received 44, warning 55 and
  ''' fdisk_status2 62. Codes 5 to 7, 13 to 15, 31, 45 and 56 have no name. Renumbering any member
  ''' changes which decoding case a frame reaches in GetStatusDescriptions.
  ''' </summary>
  Private Enum EStatus As Integer
    software_version
    reset
    hardware_version
    low_power_mode_enter
    low_power_mode_exit

    'spares
    self_test = 8
    RF_block = 9
    battery = 10
    temperature = 11
    power = 12

    'spares
    receiver = 16
    transmitter = 17
    message_database = 18
    configuration_database = 19
    SNR = 20
    satellite = 21
    operational_mode = 22
    fdisk_status = 23
    action_taken = 24
    alarm_detected = 25
    timer_expired = 26
    flex_frag_sent = 28
    flex_message_event = 29
    ACST_info = 30
    ''' <summary>
    ''' Listed after ACST_info but given 27 explicitly, so the 28 to 30 above keep their values and
    ''' current_time below starts cleanly at 32.
    ''' </summary>
    geofence = 27

    'spares
    current_time = 32
    traffic_channel_not_found
    traffic_control
    message_received
    message_transmitted
    transmit_frame_missed
    good_code_word_received
    recoverable_code_word_received
    bad_code_word_received
    unique_word_found
    bulletin_board_return
    transmit_barred
    LES_ack_received

    'spares
    poll_message_received = 46
    poll_message_assembled
    upgrade_manager
    expansion_module
    receive_message_state
    transmit_message_state
    receive_message_failure
    led_state
    alternate_satellite_status
    warning

    'spares
    GTM_TX_message = 57
    GTM
    GPRS
    GPRS_signal
    D2_return_capacity
    fdisk_status2
  End Enum

  ''' <summary>
  ''' State from byte 3 of expansion_module frames.
  ''' </summary>
  Public Enum EExpansionModuleState As Integer
    idle
    erasing
    programming
    verifying
  End Enum

  ''' <summary>
  ''' Event kind from byte 5 of flex_message_event frames.
  ''' </summary>
  Public Enum EFlexMessageEvent As Integer
    in_process
    timeout
    NAK_received
    ACK_received
    failure
  End Enum

  ''' <summary>
  ''' State from byte 6 of upgrade_manager frames; bytes 3 to 5 of those frames are not read.
  ''' </summary>
  Public Enum EUpgradeManagerState As Integer
    idle
    verifying
    copying
    saving
    upgrading
  End Enum

#End Region

#Region "Public events"

  'terminal initialized after power up
  Public Event OnInitDone()

  'report that a state has changed
  Public Event OnStateChanged()

  'report the status message in plain english
  Public Event OnStatusReport(ByVal Report As String)

  'report that an active satellite has changed
  Public Event OnSatelliteChanged()

  'report that low power mode has just been entered
  Public Event OnLowPowerEntered(ByVal Duration As TimeSpan)

#End Region

#Region "Shared elements"

  ''' <summary>
  ''' Status codes Initialize requests, in this order, with one request frame each, 19 in all.
  ''' Because hardware_version comes first, a software reply that arrives after the hardware reply
  ''' picks its stream from the real hardware version rather than from the placeholder version 0 set
  ''' in New. Each code here is also below 128, which Initialize relies on when it sets bit 7.
  ''' </summary>
  Shared Queriable As EStatus() = {EStatus.hardware_version, _
                                   EStatus.software_version, _
                                   EStatus.RF_block, _
                                   EStatus.battery, _
                                   EStatus.temperature, _
                                   EStatus.power, _
                                   EStatus.receiver, _
                                   EStatus.transmitter, _
                                   EStatus.configuration_database, _
                                   EStatus.SNR, _
                                   EStatus.satellite, _
                                   EStatus.operational_mode, _
                                   EStatus.current_time, _
                                   EStatus.traffic_control, _
                                   EStatus.led_state, _
                                   EStatus.GTM, _
                                   EStatus.GPRS, _
                                   EStatus.GPRS_signal, _
                                   EStatus.D2_return_capacity}

#End Region

#Region "Serial event handlers"

  'look at status messages for any information that should update our state
  Private Sub mSerial_ReceivedMessage(ByVal Message() As Byte) Handles mSerial.ReceivedMessage

    ' Handles every framed message from the serial link, keeping only frames whose byte 0 is &H13;
    ' byte 1 is the status code. The Select below runs before GetStatusDescriptions updates the
    ' stored groups. Within it, mSNR, mReceiver and mSatellite therefore still hold the values
    ' from the previous frame. Any OnSatelliteChanged or OnLowPowerEntered subscriber that reads
    ' the properties also sees that older state.
    Dim s As String
    Dim Status As EStatus
    Dim SatelliteSNR As Double
    Dim Duration As TimeSpan

    'check message type
    If Message(0) <> &H13 Then Exit Sub

    'get the message status
    Status = CType(Message(1), EStatus)

    'check for special cases
    Select Case Status

      ' The SNR in bytes 4 and 5 is in sixteenths of a decibel: 0x01 0x90 is 400 / 16 = 25.0 dB.
      ' When more than 15 seconds have passed since the last SNR frame, SNRMax is set and
      ' OnSatelliteChanged is raised. SNRMax becomes this reading if it is the very first one;
      ' otherwise it becomes the stored reading from before the gap. The first frame always enters
      ' that branch, since MinValue plus 15 seconds is long past. The update time is refreshed on
      ' every SNR frame, so frames arriving less than 15 seconds apart never repeat this.
      Case EStatus.SNR

        'get the satellite SNR in decibels
        SatelliteSNR = ((Message(4) * 256) + Message(5)) / 16

        'check the timer
        If DateTime.UtcNow > mSNRUpdateTime.AddSeconds(15S) Then

          'too old or not set yet?
          If mSNRUpdateTime = DateTime.MinValue Then

            'this SNR is all we have so far
            mSNRMax = SatelliteSNR

          Else

            'save the max
            mSNRMax = mSNR.Decibels

          End If

          'change the satellite
          RaiseEvent OnSatelliteChanged()

        End If

        'save the SNR update time
        mSNRUpdateTime = DateTime.UtcNow

      ' Counted only while the receiver state stored from the previous receiver frame is on the
      ' traffic channel. Unique words found on any other channel leave LastUniqueWordTime
      ' unchanged.
      Case EStatus.unique_word_found

        'check the channel
        If Me.Receiver.Channel = CReceiver.EChannel.traffic Then

          'get the last unique word time
          mLastUniqueWordTime = DateTime.UtcNow

        End If

      ' Raised for every satellite frame, whether or not the active satellite differs, and before
      ' mSatellite is replaced.
      Case EStatus.satellite

        'enable the evaluation of the traffic SNR
        RaiseEvent OnSatelliteChanged()

      ' The seconds value is read with CUtilities.BytesToInt starting at byte 4. The 'entered ...
      ' for' report line uses the same conversion, so the event and the text agree.
      Case EStatus.low_power_mode_enter

        'get the duration
        Duration = TimeSpan.FromSeconds(CUtilities.BytesToInt(Message, 4))

        'raise the event
        RaiseEvent OnLowPowerEntered(Duration)

    End Select

    'report all status messages parsed from the message
    For Each s In GetStatusDescriptions(Message, Me, False)
      ' Verbose is False, so value-only lines never reach subscribers here: versions, battery,
      ' temperature, SNR and GPRS RSSI. Passing Me means state groups report only the fields that
      ' changed since the last frame, and the new values are stored as a side effect.
      RaiseEvent OnStatusReport(s)
    Next

  End Sub

  ''' <summary>
  ''' Reports data arriving on an application channel as one status line. It is shown as hex in
  ''' square brackets when any byte fails the printable test in ContainsNonprintable, and otherwise
  ''' as text in double quotes. No state is kept.
  ''' </summary>
  Private Sub mSerial_ReceivedApplicationMessage(ByVal Channel As Integer, ByVal Message() As Byte) Handles mSerial.ReceivedApplicationMessage

    If ContainsNonprintable(Message) Then

      'report as a hexadecimal application message something printable
      RaiseEvent OnStatusReport(String.Format("application channel {0} [{1}]", Channel, CUtilities.BytesToHex(Message, 0, -1)))

    Else

      'report as a string application message something printable
      RaiseEvent OnStatusReport(String.Format("application channel {0} ""{1}""", Channel, CUtilities.BytesToString(Message)))

    End If

  End Sub

  ''' <summary>
  ''' Unframed data is reported only when every byte passes the printable test, decoded as ASCII.
  ''' Anything else is dropped without any report or event.
  ''' </summary>
  Private Sub mSerial_ReceivedUnframedMessage(ByVal Message() As Byte) Handles mSerial.ReceivedUnframedMessage

    'if this message contains printable characters, then report as text
    If ContainsNonprintable(Message) = False Then

      'we shoud report this
      RaiseEvent OnStatusReport(System.Text.Encoding.ASCII.GetString(Message).Replace(vbCr, ""))

    End If

  End Sub

  ''' <summary>
  ''' Treats a byte as printable only if Chr of it is a letter or digit, a separator, punctuation or
  ''' a symbol. Control characters belong to none of these groups, so any of them makes the result
  ''' True. An empty array returns False, which makes empty messages count as printable.
  ''' </summary>
  Private Function ContainsNonprintable(ByVal Message() As Byte) As Boolean

    Dim b As Byte
    Dim bContainsNonprintable As Boolean
    Dim c As Char

    For Each b In Message
      c = Chr(b)
      ' One failing byte decides the answer, so the loop stops at the first one.
      If (Char.IsLetterOrDigit(c) = False) And (Char.IsSeparator(c) = False) And (Char.IsPunctuation(c) = False) And (Char.IsSymbol(c) = False) Then
        bContainsNonprintable = True
        Exit For
      End If
    Next

    'return the answer
    Return bContainsNonprintable

  End Function

#End Region

#Region "Initialization"

  ''' <summary>
  ''' Fills every group with a placeholder so that the properties, and the change comparisons in
  ''' GetStatusDescriptions, never meet Nothing before the first frame. Comparisons run against
  ''' these placeholders, so the first real frame of a group reports only the fields that differ
  ''' from them. For example, a first receiver frame on the bulletin channel prints no channel line.
  ''' </summary>
  Public Sub New()

    '=== Member Variables ===

    mSoftwareVersions = New CSoftwareVersions(0, 0, 0, 0)
    mHardwareVersions = New CHardwareVersions(0, 0, 0)
    mRFBlock = New CRFBlock(CRFBlock.ESynthesizerState.unlocked, CRFBlock.ERFDirection.receive)
    mBattery = New CBattery(0.0, False, False, False)
    mTemperature = New CTemperature(0, False, False, False)
    mPowerMap = New CPowerMap(False, False, False, False, False, False)
    mReceiver = New CReceiver(CReceiver.EDemodulator.idle, CReceiver.EFrameParser.unique_word, CReceiver.EChannel.bulletin)
    mTransmitter = New CTransmitter(CTransmitter.EState.idle, False, False, False, False, False, CTransmitter.ESlotLength.sec2_5)
    mConfigDatabase = New CConfigDatabase(False, False, CConfigDatabase.EFlashState.idle)
    mSNR = New CSNR(0.0, CSNR.EStatus.poor)
    ' MinValue marks that no SNR frame has been seen yet; the SNR case in the frame handler tests
    ' for it to seed SNRMax.
    mSNRUpdateTime = DateTime.MinValue
    mSNRMax = 0.0
    mSatellite = New CSatellite(CSatellite.ESatellite.AORE, _
                                False, _
                                False, _
                                False, _
                                False, _
                                CSatellite.EAORSState.idle, _
                                CSatellite.ELineOfSight.unobstructed, _
                                0, _
                                CSatellite.ESignalQuality.none, _
                                0, _
                                0, _
                                CSatellite.EBeamType.bulletin)
    mOperationalMode = New COperationalMode(0, 0, 0, ELowPowerMode.idle, False, False, False, False, False)
    ' Built from DateTime.MinValue, which keeps TimeValid False until a current_time frame
    ' replaces this object.
    mTime = New CInmarsatTime(DateTime.MinValue)
    mTrafficControl = New CTrafficControl(0)
    mLedStatus = New CLedStatus(0, 0, 0)
    mGTM = New CGTM(CGTM.EGtmState.disabled, CGTM.EGtmError.none, 0, CGTM.EGprsRegistration.none, CGTM.EMhsConnection.primary)
    mGPRS = New CGPRS(CGPRS.EGprsSignal.none, CGPRS.EGprsSignal.none, CGPRS.EGprsTemperature.none, CGPRS.EGprsVoltage.none)
    mGPRS_SNR = New CGPRS_SNR(0, 0)
    mD2ReturnCapacity = New CD2ReturnCapacity(0, 0, 0, False, 0, False, 0, False)

  End Sub

#End Region

#Region "Maintenance"

  ''' <summary>
  ''' Sends one read request per code in Queriable and returns without waiting for replies. The
  ''' replies come back later as ordinary status frames through mSerial_ReceivedMessage. The 25 ms
  ''' pause after each send spreads the 19 requests over roughly half a second, blocking the calling
  ''' thread. Nothing is sent when no serial link has been set.
  ''' </summary>
  Public Sub Initialize()

    Dim msg(2) As Byte
    Dim Status As EStatus

    'set the header
    msg(0) = &H3
    ' Byte 1 is overwritten in the loop with each code Or &H80. Battery (10), for example, becomes
    ' &H8A, so the request frame is &H03 &H8A &H00. Every Queriable code is under 128, so the byte
    ' conversion cannot overflow.
    msg(1) = 0
    msg(2) = 0

    'get each register
    For Each Status In Queriable

      'get the register
      msg(1) = CType(&H80 Or CType(Status, Integer), Byte)

      'check for a serial connection
      If mSerial IsNot Nothing Then

        'send the register request
        mSerial.SendTerminalMessage(msg)

        'wait
        System.Threading.Thread.Sleep(25)

      End If

    Next

  End Sub

#End Region

#Region "Public members"

  ''' <summary>
  ''' Setting this property replaces the WithEvents field, which moves the three frame handlers onto
  ''' the new link.
  ''' </summary>
  <ComponentModel.Browsable(False)> _
  Public Property Serial() As CSerial
    Get
      Return mSerial
    End Get
    Set(ByVal value As CSerial)
      mSerial = value
    End Set
  End Property

  'last unique word time
  <ComponentModel.Browsable(False)> _
  Public ReadOnly Property LastUniqueWordTime() As DateTime
    Get
      ' MinValue until the first unique word is found while on the traffic channel.
      Return mLastUniqueWordTime
    End Get
  End Property

  ''' <summary>
  ''' The two hex digits at the start of each friendly name match the group's EStatus code. For
  ''' example, 0A is battery (10), 14 is SNR (20) and 3D is D2_return_capacity (61).
  ''' </summary>
  <FriendlyPropertyName("00 Software Version"), ComponentModel.Description("Version information for terminal firmware")> _
  Public ReadOnly Property SoftwareVersions() As CSoftwareVersions
    Get
      Return mSoftwareVersions
    End Get
  End Property
  Private mSoftwareVersions As CSoftwareVersions

  <FriendlyPropertyName("02 Hardware Version"), ComponentModel.Description("Hardware version information")> _
  Public ReadOnly Property HardwareVersions() As CHardwareVersions
    Get
      Return mHardwareVersions
    End Get
  End Property
  Private mHardwareVersions As CHardwareVersions

  <FriendlyPropertyName("09 RF Block"), ComponentModel.Description("Radio Frequency block state")> _
  Public ReadOnly Property RFBlock() As CRFBlock
    Get
      Return mRFBlock
    End Get
  End Property
  Private mRFBlock As CRFBlock

  <FriendlyPropertyName("0A Battery"), ComponentModel.Description("Power supply voltage")> _
  Public ReadOnly Property Battery() As CBattery
    Get
      Return mBattery
    End Get
  End Property
  Private mBattery As CBattery

  <FriendlyPropertyName("0B Temperature"), ComponentModel.Description("Internal temperature")> _
  Public ReadOnly Property Temperature() As CTemperature
    Get
      Return mTemperature
    End Get
  End Property
  Private mTemperature As CTemperature

  <FriendlyPropertyName("0C Power Map"), ComponentModel.Description("Indicates which components are powered ON")> _
  Public ReadOnly Property PowerMap() As CPowerMap
    Get
      Return mPowerMap
    End Get
  End Property
  Private mPowerMap As CPowerMap

  <FriendlyPropertyName("10 Receiver"), ComponentModel.Description("Satellite receiver state")> _
  Public ReadOnly Property Receiver() As CReceiver
    Get
      Return mReceiver
    End Get
  End Property
  Private mReceiver As CReceiver

  <FriendlyPropertyName("11 Transmitter"), ComponentModel.Description("Satellite transmitter state")> _
  Public ReadOnly Property Transmitter() As CTransmitter
    Get
      Return mTransmitter
    End Get
  End Property
  Private mTransmitter As CTransmitter

  Public ReadOnly Property ConfigDatabase() As CConfigDatabase
    Get
      Return mConfigDatabase
    End Get
  End Property
  Private mConfigDatabase As CConfigDatabase

  <FriendlyPropertyName("14 Satellite Signal"), ComponentModel.Description("Satellite signal to noise ratio")> _
   Public ReadOnly Property SNR() As CSNR
    Get
      Return mSNR
    End Get
  End Property
  Private mSNR As CSNR
  ''' <summary>
  ''' UTC time of the last SNR frame seen by the frame handler. The 15 second gap test in that
  ''' handler compares against it.
  ''' </summary>
  Private mSNRUpdateTime As DateTime

  ''' <summary>
  ''' Not a running maximum. It holds the first SNR ever received, or else the SNR last stored
  ''' before a gap of more than 15 seconds between SNR frames, as set in the frame handler.
  ''' </summary>
  <ComponentModel.Browsable(False)> Public ReadOnly Property SNRMax() As Double
    Get
      Return mSNRMax
    End Get
  End Property
  Private mSNRMax As Double

  <FriendlyPropertyName("15 Satellite"), ComponentModel.Description("Active satellite")> _
  Public ReadOnly Property Satellite() As CSatellite
    Get
      Return mSatellite
    End Get
  End Property
  Private mSatellite As CSatellite

  <FriendlyPropertyName("16 Operational Mode"), ComponentModel.Description("Currently active operational mode")> _
  Public ReadOnly Property OperationalMode() As COperationalMode
    Get
      Return mOperationalMode
    End Get
  End Property
  Private mOperationalMode As COperationalMode

  ''' <summary>
  ''' The returned CInmarsatTime keeps advancing with the local clock between current_time frames.
  ''' </summary>
  <FriendlyPropertyName("20 Time"), ComponentModel.Description("Current UTC time (Coordinated Universal Time)")> _
  Public ReadOnly Property Time() As CInmarsatTime
    Get
      Return mTime
    End Get
  End Property
  Private mTime As CInmarsatTime

  <FriendlyPropertyName("22 Traffic Control"), ComponentModel.Browsable(False)> _
  Public ReadOnly Property TrafficControl() As CTrafficControl
    Get
      Return mTrafficControl
    End Get
  End Property
  Private mTrafficControl As CTrafficControl

  Public ReadOnly Property LedStatus() As CLedStatus
    Get
      Return mLedStatus
    End Get
  End Property
  Private mLedStatus As CLedStatus

  <FriendlyPropertyName("3A GTM"), ComponentModel.Description("GTM status")> _
  Public ReadOnly Property GTM() As CGTM
    Get
      Return mGTM
    End Get
  End Property
  Private mGTM As CGTM

  <FriendlyPropertyName("3B GPRS"), ComponentModel.Description("GPRS status")> _
  Public ReadOnly Property GPRS() As CGPRS
    Get
      Return mGPRS
    End Get
  End Property
  Private mGPRS As CGPRS

  <FriendlyPropertyName("3C GPRS Signal"), ComponentModel.Description("GPRS signal to noise ratio")> _
  Public ReadOnly Property GPRS_SNR() As CGPRS_SNR
    Get
      Return mGPRS_SNR
    End Get
  End Property
  Private mGPRS_SNR As CGPRS_SNR

  <FriendlyPropertyName("3D IsatM2M"), ComponentModel.Description("Slot sizes available for return messages with IsatM2M")> _
  Public ReadOnly Property D2ReturnCapacity() As CD2ReturnCapacity
    Get
      Return mD2ReturnCapacity
    End Get
  End Property
  Private mD2ReturnCapacity As CD2ReturnCapacity

#End Region

#Region "Static conversions"

  ''' <summary>
  ''' Decodes one status frame into report lines and, when Status is given, stores the decoded group
  ''' into it. Byte 1 is the code, fields start at byte 3, and byte 2 is not read. For state groups,
  ''' every field gets a line when Status is Nothing. When a Status is given, a field gets a line
  ''' only if it differs from the stored value, and the new object is then stored. Verbose adds
  ''' value lines that otherwise never appear.
  ''' </summary>
  Public Shared Function GetStatusDescriptions(ByVal Message As Byte(), ByVal Status As CStatus, ByVal Verbose As Boolean) As String()

    ' A frame too short for its case throws IndexOutOfRangeException inside the Try. The exception
    ' is caught, any lines added up to then are returned, and the stored group stays as it was,
    ' because every case stores its object only at the end.
    Dim Statuses As New List(Of String)
    ' The code is read from byte 1 before the Try, so a frame shorter than two bytes throws to the
    ' caller instead of returning an empty array.
    Dim s As EStatus

    'extract the sentence type
    s = CType(Message(1), EStatus)

    'try to decode the message
    Try

      'select the sentence type, add with scaling
      Select Case s

        ' Bytes 3 to 5 give the API, major and minor numbers, and bytes 6 and 7 a big-endian
        ' signature; 0x12 0x34, for example, is 4660. The new object starts with stream -1.
        ' Without a Status it keeps that value, so the verbose line uses the combined form, such
        ' as 4.2.5 (15.b9).
        Case EStatus.software_version

          'report the software version
          Dim Software As New CSoftwareVersions(Message(3), _
                                                Message(4), _
                                                Message(5), _
                                                Message(6) * 256 + Message(7))

          'the verbose report
          If Verbose Then Statuses.Add(String.Format("software version {0}", Software.Version))

          'check for valid terminal status buffer
          If Status IsNot Nothing Then

            'update it
            Status.mSoftwareVersions = Software

            'also set the stream according at this point, for now
            If Status.HardwareVersions IsNot Nothing Then
              ' Hardware versions below 32, or equal to 255, select stream 0, and all others
              ' stream 1. Version 4 gives 0 and version 33 gives 1. The stream decides how Version
              ' and Build are formatted.
              If (Status.HardwareVersions.GetHardwareVersion < 32) OrElse (Status.HardwareVersions.GetHardwareVersion = 255S) Then
                Status.SoftwareVersions.SetStream(0S)
              Else
                Status.SoftwareVersions.SetStream(1S)
              End If
            End If

          End If

        ' Bytes 3 and 4 are the boot firmware number, byte 5 the hardware version, and bytes 6 and
        ' 7 the revision; both pairs are big-endian. Unlike the software case, the stream is
        ' recomputed on the existing software versions object. Whichever of the two frames arrives
        ' last therefore sets the stream from the latest hardware version.
        Case EStatus.hardware_version

          'get and create the version
          Dim version As New CHardwareVersions(Message(3) * 256 + Message(4), _
                                               Message(5), _
                                               Message(6) * 256 + Message(7))

          'the verbose report
          If Verbose Then

            'report the hardware/software version
            Statuses.Add(String.Format("hardware version {0:x2}", version.Hardware))
            Statuses.Add(String.Format("boot firmware version {0:x2}", version.BootFirmware))
            Statuses.Add(String.Format("hardware revision {0:x4}", version.Revision))

          End If

          'check for valid terminal status buffer
          If Status IsNot Nothing Then

            'update it
            Status.mHardwareVersions = version

            'also set the stream according at this point, for now
            If Status.SoftwareVersions IsNot Nothing Then
              ' Same stream rule as in the software case, applied to the newly decoded version
              ' rather than the stored one.
              If (version.GetHardwareVersion < 32) OrElse (version.GetHardwareVersion = 255) Then
                Status.SoftwareVersions.SetStream(0)
              Else
                Status.SoftwareVersions.SetStream(1)
              End If
            End If

          End If


        ' Byte 3 names the low power mode, and the seconds read from byte 4 become a TimeSpan.
        ' Sleep for 5400 seconds, for example, prints 'entered sleep for 01:30:00'.
        Case EStatus.low_power_mode_enter

          'add the value
          Dim Duration As TimeSpan

          'get the duration
          Duration = TimeSpan.FromSeconds(CUtilities.BytesToInt(Message, 4))

          'add the report
          Statuses.Add(String.Format("entered {0} for {1}", _
                                      RemoveUnderscores(CType(Message(3), ELowPowerMode).ToString), _
                                      Duration.ToString))


        ' Same layout as the enter frame, with the duration read from byte 4 onwards and the mode
        ' from byte 3; only the verb differs.
        Case EStatus.low_power_mode_exit

          'get the duration
          Dim Duration As TimeSpan

          'get the duration
          Duration = TimeSpan.FromSeconds(CUtilities.BytesToInt(Message, 4))

          'add the report
          Statuses.Add(String.Format("exited {0} for {1}", _
                                     RemoveUnderscores(CType(Message(3), ELowPowerMode).ToString), _
                                     Duration.ToString))


        ' Every reset frame prints the same line; no other byte is read.
        Case EStatus.reset

          'did a reset
          Statuses.Add("power-on reset")

        ' bytes 4 to 6 form the error mask, high byte first. Bit i selects entry i of
        ' SelfTestErrors, so 0x000005 reports both RAM error and flash memory error, and 0x020000
        ' application controller missing. A zero mask means the test passed.
        Case EStatus.self_test

          'get the result
          Dim Results As Integer
          ' Only the first 19 bits have names in SelfTestErrors, and the loop stops at the array
          ' length. A mask with only bits 19 to 23 set is non-zero, so it prints no passed line,
          ' but it also prints no failure line.
          Dim i As Integer

          'get the result
          Results = CInt(Message(4)) << 16 Or CInt(Message(5)) << 8 Or Message(6)

          'is it good?
          If Results = 0 Then

            'it is good
            Statuses.Add("self-test passed")

          Else

            'the self-test error descriptions
            Static SelfTestErrors As String() = {"RAM error", _
                                                 "ROM error", _
                                                 "flash memory error", _
                                                 "synthesizer receive low", _
                                                 "synthesizer receive high", _
                                                 "synthesizer receive lock", _
                                                 "synthesizer transmit low", _
                                                 "synthesizer transmit high", _
                                                 "DSP error", _
                                                 "5V regulator error", _
                                                 "reserved error", _
                                                 "temperature monitor error", _
                                                 "synthesizer unlock error", _
                                                 "GPS error", _
                                                 "service ID error", _
                                                 "GPRS modem error", _
                                                 "I/O module error", _
                                                 "application controller missing", _
                                                 "application controller not communicating"}

            'get the results
            For i = 0 To SelfTestErrors.Length - 1

              'was there a reset?
              If (Results And (1 << i)) <> 0 Then

                ' One line per set bit, in bit order. The Static array is built once and shared by
                ' every later call.
                Statuses.Add("Self test failed: " & SelfTestErrors(i))

              End If

            Next

          End If

        ' Byte 3 bit 0 is the synthesizer lock and bit 1 the direction, so 0x03 gives locked and
        ' transmit. This is the first change-only group: each line is added only when Status is
        ' Nothing or that field differs from the stored block.
        Case EStatus.RF_block

          'create the RF block message
          Dim RFBlock As New CRFBlock(CType(Message(3) And 1, CRFBlock.ESynthesizerState), CType((Message(3) \ 2) And 1, CRFBlock.ERFDirection))

          'report the RF block state
          If (Status Is Nothing) OrElse (RFBlock.SynthesizerState <> Status.mRFBlock.SynthesizerState) Then Statuses.Add(String.Format("RF synthesizer {0}", RFBlock.SynthesizerState.ToString))
          If (Status Is Nothing) OrElse (RFBlock.RFDirection <> Status.mRFBlock.RFDirection) Then Statuses.Add(String.Format("RF direction {0}", RFBlock.RFDirection.ToString))

          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mRFBlock = RFBlock

        ' Bytes 4 and 5 are millivolts, big-endian: 0x30 0x39 is 12345, which gives 12.345 volts.
        ' Byte 3 bits 0 to 2 are the low, high and last-reading flags. There is no change line for
        ' the battery; its value is printed only in verbose output.
        Case EStatus.battery

          'convert to volts
          Dim voltage As Double
          voltage = (Message(4) * 256 + Message(5)) / 1000

          'create the battery message
          Dim Battery As New CBattery(voltage, _
                                      ((Message(3) And 1) <> 0), _
                                      ((Message(3) And 2) <> 0), _
                                      ((Message(3) And 4) <> 0))

          'the verbose report
          If Verbose Then Statuses.Add(String.Format("battery {0} volts", Battery.Voltage))

          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mBattery = Battery

        Case EStatus.temperature

          'convert to temperature
          Dim degrees As Integer
          ' Byte 4 is a signed two's complement value. Above 127, Not gives the byte's complement
          ' and -1 minus that restores the negative number: 0xFE gives Not 0x01, and -1 - 1 = -2.
          ' Byte 3 bits 0 to 2 carry the flags, and the reading is printed only in verbose output.
          If Message(4) > 127 Then
            degrees = -1 - CType(Not Message(4), Integer)
          Else
            degrees = CType(Message(4), Integer)
          End If

          'create the temperature message
          Dim Temperature1 As New CTemperature(degrees, _
                                               ((Message(3) And 1) <> 0), _
                                               ((Message(3) And 2) <> 0), _
                                               ((Message(3) And 4) <> 0))

          'the verbose report
          If Verbose Then Statuses.Add(String.Format("temperature {0}°C", Temperature1.Temperature))

          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mTemperature = Temperature1

        ' Bytes 3 and 4 form a big-endian register whose bits 0, 1, 4, 5, 6 and 11 give main,
        ' transceiver, GPS, heater, RS232 and GPRS power. All other bits are ignored. For example,
        ' 0x08 0x03 turns on main, transceiver and GPRS.
        Case EStatus.power

          'get the register
          Dim register As Integer
          register = Message(3) * 256 + Message(4)

          'class
          Dim PowerMap As New CPowerMap((register And 1) <> 0, _
                                        (register And 2) <> 0, _
                                        (register And 16) <> 0, _
                                        (register And 32) <> 0, _
                                        (register And 64) <> 0, _
                                        (register And 2048) <> 0)

          'report all
          If (Status Is Nothing) OrElse (PowerMap.Main <> Status.mPowerMap.Main) Then Statuses.Add(String.Format("power to main {0}", ToOnOff(PowerMap.Main)))
          If (Status Is Nothing) OrElse (PowerMap.Transceiver <> Status.mPowerMap.Transceiver) Then Statuses.Add(String.Format("power to transceiver {0}", ToOnOff(PowerMap.Transceiver)))
          If (Status Is Nothing) OrElse (PowerMap.GPS <> Status.mPowerMap.GPS) Then Statuses.Add(String.Format("power to GPS {0}", ToOnOff(PowerMap.GPS)))
          If (Status Is Nothing) OrElse (PowerMap.Heater <> Status.mPowerMap.Heater) Then Statuses.Add(String.Format("power to heater {0}", ToOnOff(PowerMap.Heater)))
          If (Status Is Nothing) OrElse (PowerMap.RS232 <> Status.mPowerMap.RS232) Then Statuses.Add(String.Format("power to RS232 {0}", ToOnOff(PowerMap.RS232)))
          If (Status Is Nothing) OrElse (PowerMap.GPRS <> Status.mPowerMap.GPRS) Then Statuses.Add(String.Format("power to GPRS {0}", ToOnOff(PowerMap.GPRS)))

          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mPowerMap = PowerMap

        ' Bytes 3, 4 and 5 are the demodulator state, the frame parser state and the channel, cast
        ' straight to the CReceiver enums. The channel stored here is what the unique word check
        ' in the frame handler relies on.
        Case EStatus.receiver

          'create the receiver state message
          Dim Receiver As New CReceiver(CType(Message(3), CReceiver.EDemodulator), CType(Message(4), CReceiver.EFrameParser), CType(Message(5), CReceiver.EChannel))

          'report the receiver state
          If (Status Is Nothing) OrElse (Receiver.Demodulator <> Status.mReceiver.Demodulator) Then Statuses.Add(String.Format("receiver {0}", RemoveUnderscores(Receiver.Demodulator.ToString)))
          If (Status Is Nothing) OrElse (Receiver.FrameParser <> Status.mReceiver.FrameParser) Then Statuses.Add(String.Format("receiver waiting for {0}", RemoveUnderscores(Receiver.FrameParser.ToString)))
          If (Status Is Nothing) OrElse (Receiver.Channel <> Status.mReceiver.Channel) Then Statuses.Add(String.Format("receiver on {0} channel", RemoveUnderscores(Receiver.Channel.ToString)))

          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mReceiver = Receiver

        ' Byte 3 is the state. Byte 4 bits 0 to 4 are the ack, unreserved, preallocated, awaiting
        ' LES ack and alarm flags, and bits 5 and 6 the slot length. For example, 0x41 means an
        ' ack is waiting and the slot length is 2, printed as 10 sec.
        Case EStatus.transmitter

          'get the transmitter state
          Dim Transmitter As New CTransmitter(CType(Message(3), CTransmitter.EState), _
                                              ((Message(4) And 1) <> 0), _
                                              ((Message(4) And 2) <> 0), _
                                              ((Message(4) And 4) <> 0), _
                                              ((Message(4) And 8) <> 0), _
                                              ((Message(4) And 16) <> 0), _
                                              CType((Message(4) >> 5) And 3, CTransmitter.ESlotLength))

          ' Each transmitter field below follows the change-only rule on its own. The buffer flags
          ' read as 'not empty' when set, and the LES ack flag has a sentence for each state.
          If (Status Is Nothing) OrElse (Transmitter.State <> Status.mTransmitter.State) Then Statuses.Add(String.Format("transmitter {0}", RemoveUnderscores(Transmitter.State.ToString)))
          If (Status Is Nothing) OrElse (Transmitter.AckWaiting <> Status.mTransmitter.AckWaiting) Then Statuses.Add(String.Format("transmitter ack buffer {0}", ToEmptyNotEmpty(Transmitter.AckWaiting)))
          If (Status Is Nothing) OrElse (Transmitter.UnreservedWaiting <> Status.mTransmitter.UnreservedWaiting) Then Statuses.Add(String.Format("transmitter message buffer {0}", ToEmptyNotEmpty(Transmitter.UnreservedWaiting)))
          If (Status Is Nothing) OrElse (Transmitter.PreallocatedWaiting <> Status.mTransmitter.PreallocatedWaiting) Then Statuses.Add(String.Format("transmitter preallocated buffer {0}", ToEmptyNotEmpty(Transmitter.PreallocatedWaiting)))
          If (Status Is Nothing) OrElse (Transmitter.AwaitingLesAck <> Status.mTransmitter.AwaitingLesAck) Then
            If Transmitter.AwaitingLesAck Then
              Statuses.Add("transmitter waiting for LES ack")
            Else
              Statuses.Add("transmitter not waiting for LES ack")
            End If
          End If
          If (Status Is Nothing) OrElse (Transmitter.AlarmWaiting <> Status.mTransmitter.AlarmWaiting) Then Statuses.Add(String.Format("transmitter alarm message buffer {0}", ToEmptyNotEmpty(Transmitter.AlarmWaiting)))
          If (Status Is Nothing) OrElse (Transmitter.SlotLength <> Status.mTransmitter.SlotLength) Then
            ' Indexed by the slot length value. The two-bit mask in the decode keeps it between 0
            ' and 3, matching these four texts.
            Dim SlotLengthTexts As String() = {"2.5 sec", "5 sec", "10 sec", "unknown"}
            Statuses.Add(String.Format("transmitter slot length {0}", SlotLengthTexts(Transmitter.SlotLength)))
          End If

          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mTransmitter = Transmitter

        ' Recognised but produces no line and stores nothing, so these frames do not fall through
        ' to Case Else.
        Case EStatus.message_database

          'nothing yet

        Case EStatus.configuration_database

          'create the configuration database message
          Dim ConfigDatabase As New CConfigDatabase(((Message(4) And 1) <> 0), _
                                                    ((Message(4) And 16) <> 0), _
                                                    CType(Message(5), CConfigDatabase.EFlashState))

          'report the configuration database information
          If (Status Is Nothing) OrElse (ConfigDatabase.FlashChecksumBad <> Status.mConfigDatabase.FlashChecksumBad) Then If ConfigDatabase.FlashChecksumBad Then Statuses.Add("config bank checksum bad")
          ' Byte 4 bit 0 is the checksum flag, bit 4 the parameter fix flag, and byte 5 the flash
          ' state. The two flag lines appear only when a flag changes and is now set. A flag
          ' clearing is stored silently.
          If (Status Is Nothing) OrElse (ConfigDatabase.InvalidParameterFixed <> Status.mConfigDatabase.InvalidParameterFixed) Then If ConfigDatabase.InvalidParameterFixed Then Statuses.Add("config invalid parameter fixed")
          If (Status Is Nothing) OrElse (ConfigDatabase.FlashState <> Status.mConfigDatabase.FlashState) Then Statuses.Add(String.Format("config flash {0}", RemoveUnderscores(ConfigDatabase.FlashState.ToString)))

          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mConfigDatabase = ConfigDatabase

        ' Uses the same sixteenths-of-a-decibel scaling as the frame handler. Byte 3 is the
        ' rating, where 1 is poor and 2 is good. The value stored here is what the frame handler
        ' treats as the previous SNR on the next frame.
        Case EStatus.SNR

          'get the decibel value
          Dim decibels As Double
          decibels = CDbl(Message(4) * 256 + Message(5)) / 16.0
          Dim SatelliteSNR As New CSNR(decibels, CType(Message(3), CSNR.EStatus))

          'the verbose report
          If Verbose Then Statuses.Add(String.Format("SNR {0:f1} db", SatelliteSNR.Decibels))

          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mSNR = SatelliteSNR

        ' Frame length picks the layout. Frames of 8 or more bytes add the beam ID (bits 0 to 5)
        ' and beam type (bit 6) from byte 7; exactly 7 bytes give beam 0 and bulletin; shorter
        ' frames keep only the satellite and byte 4's four flags, with defaults for the rest.
        ' Shifts bind tighter than And, so byte 5 = 0x29 gives AORS state 1, line of sight 1 and 1
        ' visible satellite. Byte 6 holds quality (low nibble) and debounce (high). Only a
        ' satellite change prints.
        Case EStatus.satellite

          'get the active satellite
          Dim Satellite As CSatellite

          'check for the old system with 7 byes
          If Message.Length >= 8 Then

            'create the satellite message (new with beam information)
            Satellite = New CSatellite(CType(Message(3), CSatellite.ESatellite), _
                                       ((Message(4) And 1) <> 0), _
                                       ((Message(4) And 2) <> 0), _
                                       ((Message(4) And 4) <> 0), _
                                       ((Message(4) And 8) <> 0), _
                                       CType(Message(5) And 7, CSatellite.EAORSState), _
                                       CType(Message(5) >> 3 And 3, CSatellite.ELineOfSight), _
                                       Message(5) >> 5 And 7, _
                                       CType(Message(6) And 15, CSatellite.ESignalQuality), _
                                       Message(6) >> 4 And 15, _
                                       Message(7) And 63, _
                                       CType(Message(7) >> 6 And 1, CSatellite.EBeamType))

          ElseIf Message.Length >= 7 Then

            'create the satellite message (new without beam information)
            Satellite = New CSatellite(CType(Message(3), CSatellite.ESatellite), _
                                       ((Message(4) And 1) <> 0), _
                                       ((Message(4) And 2) <> 0), _
                                       ((Message(4) And 4) <> 0), _
                                       ((Message(4) And 8) <> 0), _
                                       CType(Message(5) And 7, CSatellite.EAORSState), _
                                       CType(Message(5) >> 3 And 3, CSatellite.ELineOfSight), _
                                       Message(5) >> 5 And 7, _
                                       CType(Message(6) And 15, CSatellite.ESignalQuality), _
                                       Message(6) >> 4 And 15, _
                                       0, _
                                       CSatellite.EBeamType.bulletin)

          Else

            'create the satellite message (old system)
            Satellite = New CSatellite(CType(Message(3), CSatellite.ESatellite), _
                                       ((Message(4) And 1) <> 0), _
                                       ((Message(4) And 2) <> 0), _
                                       ((Message(4) And 4) <> 0), _
                                       ((Message(4) And 8) <> 0), _
                                       CSatellite.EAORSState.idle, _
                                       CSatellite.ELineOfSight.unobstructed, _
                                       0, _
                                       CSatellite.ESignalQuality.none, _
                                       0, _
                                       0, _
                                       CSatellite.EBeamType.bulletin)

          End If

          'check and report the message
          If (Status Is Nothing) OrElse (Satellite.Satellite <> Status.mSatellite.Satellite) Then Statuses.Add(String.Format("satellite {0} in use", Satellite.Satellite.ToString))

          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mSatellite = Satellite

        ' Bytes 3 to 5 are the operational mode, power mode and schedule numbers, and byte 6 is
        ' the low power mode. Byte 7 bits 0 to 4 are the schedule active, schedule forced, waiting
        ' on return link, modules forced off and writing to flash flags. Each field prints its own
        ' line on change, with wording for both the set and clear states.
        Case EStatus.operational_mode

          'create the operational mode message
          Dim OperationalMode1 As New COperationalMode(Message(3), _
                                                       Message(4), _
                                                       Message(5), _
                                                       CType(Message(6), ELowPowerMode), _
                                                       ((Message(7) And 1) <> 0), _
                                                       ((Message(7) And 2) <> 0), _
                                                       ((Message(7) And 4) <> 0), _
                                                       ((Message(7) And 8) <> 0), _
                                                       ((Message(7) And 16) <> 0))

          'report the operational mode
          If (Status Is Nothing) OrElse (OperationalMode1.OperationalMode <> Status.mOperationalMode.OperationalMode) Then Statuses.Add(String.Format("operational mode {0} active", OperationalMode1.OperationalMode))
          If (Status Is Nothing) OrElse (OperationalMode1.PowerMode <> Status.mOperationalMode.PowerMode) Then Statuses.Add(String.Format("power mode {0} active", OperationalMode1.PowerMode))
          If (Status Is Nothing) OrElse (OperationalMode1.Schedule <> Status.mOperationalMode.Schedule) Then Statuses.Add(String.Format("schedule {0} active", OperationalMode1.Schedule))
          If (Status Is Nothing) OrElse (OperationalMode1.LowPowerMode <> Status.mOperationalMode.LowPowerMode) Then Statuses.Add(String.Format("low power mode {0}", RemoveUnderscores(OperationalMode1.LowPowerMode.ToString)))
          If (Status Is Nothing) OrElse (OperationalMode1.ScheduleStateActive <> Status.mOperationalMode.ScheduleStateActive) Then Statuses.Add(String.Format("schedule state {0}", ToOnOff(OperationalMode1.ScheduleStateActive)))
          If (Status Is Nothing) OrElse (OperationalMode1.ScheduleStateForced <> Status.mOperationalMode.ScheduleStateForced) Then
            If OperationalMode1.ScheduleStateForced Then
              Statuses.Add("schedule state forced")
            Else
              Statuses.Add("schedule state not forced")
            End If
          End If
          If (Status Is Nothing) OrElse (OperationalMode1.WaitingOnReturnLink <> Status.mOperationalMode.WaitingOnReturnLink) Then
            If OperationalMode1.WaitingOnReturnLink Then
              Statuses.Add("low power mode waiting on return link")
            Else
              Statuses.Add("low power mode not waiting on return link")
            End If
          End If
          If (Status Is Nothing) OrElse (OperationalMode1.ModulesForcedOff <> Status.mOperationalMode.ModulesForcedOff) Then
            If OperationalMode1.ModulesForcedOff Then
              Statuses.Add("modules forced off")
            Else
              Statuses.Add("modules not forced off")
            End If
          End If
          If (Status Is Nothing) OrElse (OperationalMode1.WritingToFlash <> Status.mOperationalMode.WritingToFlash) Then
            If OperationalMode1.WritingToFlash Then
              Statuses.Add("writing to flash memory")
            Else
              Statuses.Add("not writing to flash memory")
            End If
          End If


          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mOperationalMode = OperationalMode1

        ' Both disk status codes are accepted and ignored: they produce no line and no stored
        ' state.
        Case EStatus.fdisk_status, EStatus.fdisk_status2

        ' For action, alarm and timer frames, byte 3 is the number printed; nothing is stored.
        Case EStatus.action_taken

          Statuses.Add(String.Format("action {0} triggered", CInt(Message(3)).ToString))

        Case EStatus.alarm_detected

          Statuses.Add(String.Format("alarm {0} fired", CInt(Message(3)).ToString))


        Case EStatus.timer_expired

          Statuses.Add(String.Format("timer {0} expired", CInt(Message(3)).ToString))

        ' Byte 5 is the fragment number, with 255 marking a redundant fragment, and byte 6 is the
        ' fragment count. For example, 2 and 5 print 'flex sent fragment 2 of 5'.
        Case EStatus.flex_frag_sent

          If Message(5) = 255 Then

            Statuses.Add("flex sent redundant fragment")

          Else

            Statuses.Add(String.Format("flex sent fragment {0} of {1}", CInt(Message(5)), CInt(Message(6))))

          End If

        ' The event comes from byte 5 and is printed by name; bytes 3 and 4 are not read.
        Case EStatus.flex_message_event

          Statuses.Add(String.Format("flex message {0}", RemoveUnderscores(CType(Message(5), EFlexMessageEvent).ToString)))

        ' Byte 5 is the fence number, and byte 6 holds outside (bit 0), violated (bit 1) and
        ' active (bit 7). Only the violated flag chooses the wording, and the object is not kept
        ' in the status buffer.
        Case EStatus.geofence

          'class
          Dim Geofence As New CGeofence(Message(5), _
                                        ((Message(6) And 1) <> 0), _
                                        ((Message(6) And 2) <> 0), _
                                        ((Message(6) And &H80) <> 0))

          'report the type
          If Geofence.Violated Then
            Statuses.Add(String.Format("geofence {0} violated", Geofence.FenceNumber))
          Else
            Statuses.Add(String.Format("geofence {0} conforming", Geofence.FenceNumber))
          End If

        ' The seconds read by CUtilities.BytesToInt from byte 3 are added to a fixed base date
        ' given in ticks. The report is printed from t.Time, which at this moment equals the
        ' decoded time to within the ticks elapsed since construction.
        Case EStatus.current_time

          'convert to time
          Dim BaseTime As New Date(624511296000000000L)
          Dim t As New CInmarsatTime(BaseTime.AddSeconds(CUtilities.BytesToInt(Message, 3)))

          'the time of day equals
          Statuses.Add(String.Format("time is now {0:yyyy-MM-dd} {0:HH:mm:ss}", t.Time))

          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mTime = t

        ' Byte 3 is the level, reported only when it changes.
        Case EStatus.traffic_control

          'class
          Dim TrafficControl As New CTrafficControl(Message(3))

          'report it
          If (Status Is Nothing) OrElse (TrafficControl.Level <> Status.mTrafficControl.Level) Then Statuses.Add(String.Format("traffic control level {0}", TrafficControl.Level))

          'check for valid terminal status buffer
          If Status IsNot Nothing Then Status.mTrafficControl = TrafficControl

        ' Byte 4 picks the format word only when byte 5 is zero. For example, 2 and 0 give
        ' 'message received alphanumeric'. A non-zero byte 5, or a byte 4 above 3, leaves just
        ' 'message received'.
        Case EStatus.message_received

          Dim MessageType As Integer
          Dim ReplyNeeded As Integer
          Dim MessageSize As Integer
          Dim MessageFormat As String

          MessageSize = CInt(Message(4))
          ReplyNeeded = CInt(Message(5))
          MessageType = CInt(Message(6))
          MessageFormat = Nothing

          Select Case ReplyNeeded

            Case 0

              Select Case MessageSize

                Case 0 : MessageFormat = "command"
                Case 1 : MessageFormat = "numeric"
                Case 2 : MessageFormat = "alphanumeric"
                Case 3 : MessageFormat = "transparent"

              End Select

          End Select

          If MessageFormat Is Nothing Then
            Statuses.Add("message received")
          Else
            Statuses.Add(String.Format("message received {0}", MessageFormat))
          End If

        ' Bytes 4 and 5 are a big-endian message ID, so 0x01 0x02 prints 'message transmitted
        ' 258'.
        Case EStatus.message_transmitted

          Dim MessageID As Integer

          MessageID = Message(4) * 256 + Message(5)
          Statuses.Add(String.Format("message transmitted {0}", MessageID))

        ' Always reported here; the timestamp for the traffic channel is set in the frame handler.
        Case EStatus.unique_word_found

          Statuses.Add("unique word found")

        ' Bytes 3 to 5 are stored as raw numbers without a report line.
        Case EStatus.led_state

          Dim LedStatus As New CLedStatus(Message(3), Message(4), Message(5))

          If Status IsNot Nothing Then Status.mLedStatus = LedStatus

        ' Bytes 3 and 4 give a big-endian ID and byte 6 the state; byte 5 is skipped. For example,
        ' ID 258 in state in_process prints 'receive message 258 in process'.
        Case EStatus.receive_message_state

          Dim ID As Integer, State As EMessageState
          ID = Message(3) * 256 + Message(4)
          State = CType(Message(6), EMessageState)
          Statuses.Add(String.Format("receive message {0} {1}", ID, RemoveUnderscores(State.ToString)))

        ' Same layout as the receive case: big-endian ID in bytes 3 and 4, and state in byte 6.
        Case EStatus.transmit_message_state

          Dim ID As Integer, State As EMessageState
          ID = Message(3) * 256 + Message(4)
          State = CType(Message(6), EMessageState)
          Statuses.Add(String.Format("transmit message {0} {1}", ID, RemoveUnderscores(State.ToString)))

        ' The reason code is byte 4, printed by name from EMissedTx.
        Case EStatus.transmit_frame_missed

          Dim State As EMissedTx
          State = CType(Message(4), EMissedTx)
          Statuses.Add(String.Format("transmit missed because of {0}", RemoveUnderscores(State.ToString)))

        ' The reason code is byte 3, printed by name from EReturntoBB, or as digits for unnamed
        ' codes.
        Case EStatus.bulletin_board_return

          Dim State As EReturntoBB
          State = CType(Message(3), EReturntoBB)
          Statuses.Add(String.Format("return to bulletin because {0}", RemoveUnderscores(State.ToString)))

        ' Frames of 13 or more bytes take the alternate beam from byte 12; shorter ones get beam 0
        ' and bulletin, but still need 12 bytes. Byte 3's low nibble is the active satellite, byte
        ' 4 holds the active beam ID (bits 0 to 5) and type (bit 6), and byte 5's low nibble is
        ' the alternate satellite. Byte 6 is its SNR, byte 9 holds the debounce (low nibble) and
        ' demerit (high nibble) counts, and bytes 10 and 11 are the big-endian channel. Bytes 7
        ' and 8 are not read, and nothing is stored.
        Case EStatus.alternate_satellite_status

          'get the alternate satellite status
          Dim AltSatellite As CAlternateSatellite

          'create the alternate satellite message (old)
          If Message.Length >= 13 Then

            'new message with beam information
            AltSatellite = New CAlternateSatellite(CType(Message(3) And 15, CAlternateSatellite.ESatellite), _
                                                   Message(4) And 63, _
                                                   CType(Message(4) >> 6 And 1, CAlternateSatellite.EBeamType), _
                                                   CType(Message(5) And 15, CAlternateSatellite.ESatellite), _
                                                   CType(Message(6), Integer), _
                                                   Message(9) And 15, _
                                                   Message(9) >> 4 And 15, _
                                                   CInt(Message(10)) << 8 Or Message(11), _
                                                   Message(12) And 63, _
                                                   CType(Message(12) >> 6 And 1, CAlternateSatellite.EBeamType))

          Else

            'old message without beam information
            AltSatellite = New CAlternateSatellite(CType(Message(3) And 15, CAlternateSatellite.ESatellite), _
                                                   Message(4) And 63, _
                                                   CType(Message(4) >> 6 And 1, CAlternateSatellite.EBeamType), _
                                                   CType(Message(5) And 15, CAlternateSatellite.ESatellite), _
                                                   CType(Message(6), Integer), _
                                                   Message(9) And 15, _
                                                   Message(9) >> 4 And 15, _
                                                   CInt(Message(10)) << 8 Or Message(11), _
                                                   0, _
                                                   CAlternateSatellite.EBeamType.bulletin)


          End If

          'report
          Statuses.Add(String.Format("alternate satellite {0} {1} SNR {2}", _
                                     AltSatellite.AltSatellite.ToString, _
                                     AltSatellite.AltBeamType.ToString, _
                                     AltSatellite.AltSNR))


        ' Collects bytes from byte 3 as characters until a zero byte or the end of the frame, so
        ' text without a terminator is still printed in full.
        Case EStatus.warning

          Dim b As Byte, sb As New Text.StringBuilder, i As Integer
          For i = 3 To Message.Length - 1
            b = Message(i)
            If b = 0 Then Exit For
            sb.Append(Chr(b))
          Next
          Statuses.Add(String.Format("warning {0}", sb.ToString))

        ' Only announces that the frame arrived; its contents are not decoded.
        Case EStatus.ACST_info

          Statuses.Add("ACST information received")

        Case EStatus.GTM_TX_message
          ' An explicit length check stands in for the catch here, so frames under 7 bytes give no
          ' line. The wording matches transmit_message_state, but the state names come from
          ' EGtmTxState.
          If Message.Length >= 7 Then
            Dim ID As Integer, State As EGtmTxState
            ID = Message(3) * 256 + Message(4)
            State = CType(Message(6), EGtmTxState)
            Statuses.Add(String.Format("transmit message {0} {1}", ID, RemoveUnderscores(State.ToString)))
          End If

        ' Needs 9 bytes: state, error, a big-endian GPRS error in bytes 5 and 6, then registration
        ' and connection. When a Status is given, the GPRS error line appears only for a non-zero
        ' error that differs from the stored one.
        Case EStatus.GTM
          If Message.Length >= 9 Then

            'class
            Dim GTM As New CGTM(CType(Message(3), CGTM.EGtmState), _
                                CType(Message(4), CGTM.EGtmError), _
                                (Message(5) * 256 + Message(6)), _
                                CType(Message(7), CGTM.EGprsRegistration), _
                                CType(Message(8), CGTM.EMhsConnection))

            If (Status Is Nothing) OrElse (GTM.GtmState <> Status.mGTM.GtmState) Then Statuses.Add(String.Format("GTM state {0}", RemoveUnderscores(GTM.GtmState.ToString)))
            If (Status Is Nothing) OrElse (GTM.GtmError <> Status.mGTM.GtmError) Then Statuses.Add(String.Format("GTM error {0}", RemoveUnderscores(GTM.GtmError.ToString)))
            If (Status Is Nothing) OrElse ((GTM.GprsError > 0) AndAlso (GTM.GprsError <> Status.mGTM.GprsError)) Then Statuses.Add(String.Format("GPRS error {0}", GTM.GprsError))
            If (Status Is Nothing) OrElse (GTM.GprsRegistration <> Status.mGTM.GprsRegistration) Then Statuses.Add(String.Format("GPRS registration {0}", GTM.GprsRegistration.ToString))
            If (Status Is Nothing) OrElse (GTM.MhsConnection <> Status.mGTM.MhsConnection) Then Statuses.Add(String.Format("MHS connection {0}", GTM.MhsConnection.ToString))

            'check for valid terminal status buffer
            If Status IsNot Nothing Then Status.mGTM = GTM

          End If

        ' Bytes 3 to 6 are signal strength, signal quality, temperature and voltage. Each prints
        ' on change, and frames under 7 bytes are skipped.
        Case EStatus.GPRS
          If Message.Length >= 7 Then

            'class
            Dim GPRS As New CGPRS(Message(3), Message(4), Message(5), Message(6))

            If (Status Is Nothing) OrElse (GPRS.GprsSignalStrength <> Status.mGPRS.GprsSignalStrength) Then Statuses.Add(String.Format("GPRS signal strength {0}", RemoveUnderscores(GPRS.GprsSignalStrength.ToString)))
            If (Status Is Nothing) OrElse (GPRS.GprsSignalQuality <> Status.mGPRS.GprsSignalQuality) Then Statuses.Add(String.Format("GPRS signal quality {0}", RemoveUnderscores(GPRS.GprsSignalQuality.ToString)))
            If (Status Is Nothing) OrElse (GPRS.GprsTemperature <> Status.mGPRS.GprsTemperature) Then Statuses.Add(String.Format("GPRS temperature {0}", RemoveUnderscores(GPRS.GprsTemperature.ToString)))
            If (Status Is Nothing) OrElse (GPRS.GprsVoltage <> Status.mGPRS.GprsVoltage) Then Statuses.Add(String.Format("GPRS voltage {0}", RemoveUnderscores(GPRS.GprsVoltage.ToString)))

            'check for valid terminal status buffer
            If Status IsNot Nothing Then Status.mGPRS = GPRS

          End If

        Case EStatus.GPRS_signal
          ' Byte 3 is the RSSI and byte 4 the BER. They are printed only in verbose output; the
          ' type converter shows an RSSI of 255 as unknown.
          If Message.Length >= 5 Then
            Dim GPRS_SNR As New CGPRS_SNR(Message(3), Message(4))
            If Verbose Then Statuses.Add(String.Format("GPRS RSSI {0}, BER {1}", GPRS_SNR.RSSI, GPRS_SNR.BER))
            'check for valid terminal status buffer
            If Status IsNot Nothing Then Status.mGPRS_SNR = GPRS_SNR
          End If

        ' Byte 5 is the threshold SNR and byte 6 the current SNR. Bytes 7 to 9 each hold a channel
        ' count in bits 0 to 6 and a usable flag in bit 7, for the 2.5, 5 and 10 second slots, so
        ' 0x83 means 3 channels, usable. Unlike most groups, this line is printed on every frame.
        Case EStatus.D2_return_capacity
          If Message.Length >= 10 Then
            Dim ReturnCapacity As CD2ReturnCapacity, tc As System.ComponentModel.TypeConverter, CapacityText As String
            ReturnCapacity = New CD2ReturnCapacity(Message(5), Message(6), (Message(7) And &H7F), ((Message(7) And &H80) <> 0), (Message(8) And &H7F), ((Message(8) And &H80) <> 0), (Message(9) And &H7F), ((Message(9) And &H80) <> 0))
            ' TypeDescriptor finds CD2ReturnCapacityTypeConverter through the class's
            ' TypeConverter attribute, so the report shows the same slot list as a property
            ' display.
            tc = System.ComponentModel.TypeDescriptor.GetConverter(GetType(CD2ReturnCapacity))
            CapacityText = CStr(tc.ConvertTo(ReturnCapacity, GetType(String)))
            Statuses.Add(String.Format("IsatM2M channel capacity {0}", CapacityText))
            'check for valid terminal status buffer
            If Status IsNot Nothing Then Status.mD2ReturnCapacity = ReturnCapacity
          End If

        Case EStatus.upgrade_manager

          Statuses.Add(String.Format("upgrade manager {0}", RemoveUnderscores(CType(Message(6), EUpgradeManagerState).ToString)))

        Case EStatus.expansion_module

          ' Byte 4 is a percentage, printed only when above zero. For example, state 1 with byte 4
          ' = 40 prints 'expansion module erasing 40 %'.
          If Message(4) > 0 Then
            'also reporting the percentage
            Statuses.Add(String.Format("expansion module {0} {1} %", RemoveUnderscores(CType(Message(3), EExpansionModuleState).ToString), CInt(Message(4))))
          Else
            'just the state
            Statuses.Add(String.Format("expansion module {0}", RemoveUnderscores(CType(Message(3), EExpansionModuleState).ToString)))
          End If

        ' Any other code, named or not, prints as its enum name with spaces, or as its number when
        ' it has no name. For example, transmit_barred prints 'transmit barred' and 45 prints
        ' '45'.
        Case Else

          Statuses.Add(RemoveUnderscores(s.ToString))

      End Select

    Catch ex As IndexOutOfRangeException

      'the message was not long enough to complete this case

    End Try

    'return the answer
    Return Statuses.ToArray

  End Function

  ''' <summary>
  ''' Wording for power map and schedule flags.
  ''' </summary>
  Private Shared Function ToOnOff(ByVal b As Boolean) As String

    If b Then
      Return "on"
    Else
      Return "off"
    End If

  End Function

  ''' <summary>
  ''' maps True (a message is waiting) to not empty and False to empty, as the transmitter
  ''' buffer lines use it.
  ''' </summary>
  Private Shared Function ToEmptyNotEmpty(ByVal b As Boolean) As String

    If b Then
      Return "not empty"
    Else
      Return "empty"
    End If

  End Function

  ''' <summary>
  ''' Turns enum names into report words, so waiting_for_LES_ack becomes 'waiting for LES ack'. The
  ''' nested type converters use it too.
  ''' </summary>
  Private Shared Function RemoveUnderscores(ByVal s As String) As String

    Return s.Replace("_", " ")

  End Function

#End Region

#Region "Subclasses"


  ''' <summary>
  ''' Holds the firmware numbers from a software_version frame, plus a stream value that selects the
  ''' display format. The stream is -1 until SetStream is called, then 0 or 1 as chosen from the
  ''' hardware version in GetStatusDescriptions.
  ''' </summary>
  <System.ComponentModel.TypeConverter(GetType(CSoftwareVersions.CSoftwareVersionsTypeConverter))> Public Class CSoftwareVersions

    ''' <summary>
    ''' Gives a property display a one-line summary and lets it expand into the individual
    ''' properties. The same converter pattern repeats in every group class below, differing only in
    ''' the summary text.
    ''' </summary>
    Public Class CSoftwareVersionsTypeConverter
      Inherits System.ComponentModel.TypeConverter

      ''' <summary>
      ''' True means the object has sub-properties, which GetProperties supplies from the class's
      ''' own public properties.
      ''' </summary>
      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CSoftwareVersions))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      ''' <summary>
      ''' Only conversion to String is handled, showing Version, or Build when Version is Nothing.
      ''' Any other destination type gives Nothing.
      ''' </summary>
      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim Versions As CSoftwareVersions
          Versions = CType(value, CSoftwareVersions)
          If Versions.Version Is Nothing Then
            Return Versions.Build
          Else
            Return Versions.Version
          End If
        End If
        Return Nothing
      End Function

    End Class

    Private mAPIVersion As Integer
    Private mMajorVersion As Integer
    Private mMinorVersion As Integer
    Private mSignature As Integer
    Private mStream As Integer

    Friend Sub New(ByVal APIVersion As Integer, ByVal MajorVersion As Integer, ByVal MinorVersion As Integer, ByVal Signature As Integer)

      'assign values
      mAPIVersion = APIVersion
      mMajorVersion = MajorVersion
      mMinorVersion = MinorVersion
      mSignature = Signature
      ' -1 selects the combined format in Version and Build until SetStream runs.
      mStream = -1

    End Sub

    <ComponentModel.Description("API version")> Public ReadOnly Property API() As Integer
      Get
        Return mAPIVersion
      End Get
    End Property
    ''' <summary>
    ''' Writes major * 256 + minor as a four-digit decimal, then splits it into one, two and one
    ''' digits, dropping a leading zero from the middle pair. For example, major 15 and minor 185
    ''' give 3840 + 185 = 4025, read as 4, 02 becoming 2, and 5.
    ''' </summary>
    <ComponentModel.Description("Firmware major and minor version")> Public ReadOnly Property Version() As String
      Get

        Dim BCDversion As String
        Dim LeftDigit As String, MiddleDigits As String, RightDigit As String

        'convert the version number to a string
        BCDversion = String.Format("{0:d4}", mMajorVersion * 256S + mMinorVersion)

        'separate into three parts
        LeftDigit = BCDversion.Substring(0, 1)
        MiddleDigits = BCDversion.Substring(1, 2)
        If MiddleDigits.StartsWith("0") Then MiddleDigits = MiddleDigits.Substring(1)
        RightDigit = BCDversion.Substring(3, 1)

        'return the value in decimal representation
        Select Case mStream
          ' Stream -1 shows both forms, as 4.2.5 (15.b9). Stream 0 shows only the raw pair, with
          ' the major in decimal and the minor in two hex digits, as 15.b9. Any other stream shows
          ' the split form, 4.2.5.
          Case -1

            Return String.Format("{0}.{1}.{2} ({3:d}.{4:x2})", LeftDigit, MiddleDigits, RightDigit, mMajorVersion, mMinorVersion)

          Case 0

            Return String.Format("{0:d}.{1:x2}", mMajorVersion, mMinorVersion)

          Case Else

            Return String.Format("{0}.{1}.{2}", LeftDigit, MiddleDigits, RightDigit)

        End Select

      End Get
    End Property
    ''' <summary>
    ''' A zero or negative signature gives Nothing. Otherwise stream 0 prints four upper-case hex
    ''' digits, so 4660 becomes 1234. Stream -1 prints '4660 (1234)', and other streams print the
    ''' decimal number alone.
    ''' </summary>
    <ComponentModel.Description("Firmware build number")> Public ReadOnly Property Build() As String
      Get
        If mSignature > 0 Then
          Select Case mStream
            Case -1

              Return String.Format("{0} ({0:X4})", mSignature, mSignature)

            Case 0

              Return String.Format("{0:X4}", mSignature)

            Case Else

              Return String.Format("{0}", mSignature, mSignature)

          End Select
        Else
          Return Nothing
        End If
      End Get
    End Property
    ''' <summary>
    ''' The raw signature, hidden from property displays.
    ''' </summary>
    <ComponentModel.Browsable(False)> Public ReadOnly Property BuildNumber() As Integer
      Get
        Return mSignature
      End Get
    End Property

    ''' <summary>
    ''' Changes only formatting, in place on the stored object. GetStatusDescriptions calls it
    ''' whenever either version frame arrives.
    ''' </summary>
    Public Sub SetStream(ByVal Stream As Integer)

      'set the stream
      mStream = Stream

    End Sub

  End Class

  ''' <summary>
  ''' Holds the boot firmware number, hardware version and revision. The version number drives both
  ''' the model name in Hardware and the software stream choice.
  ''' </summary>
  <System.ComponentModel.TypeConverter(GetType(CHardwareVersions.CHardwareVersionsTypeConverter))> Public Class CHardwareVersions

    Public Class CHardwareVersionsTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CHardwareVersions))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      ''' <summary>
      ''' The summary is the model text from Hardware.
      ''' </summary>
      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim Versions As CHardwareVersions
          Versions = CType(value, CHardwareVersions)
          Return Versions.Hardware
        End If
        Return Nothing
      End Function

    End Class

    Private mBootFirmware As Integer
    Private mVersion As Integer
    Private mRevision As Integer

    Friend Sub New(ByVal BootFirmware As Integer, ByVal Version As Integer, ByVal Revision As Integer)
      mBootFirmware = BootFirmware
      mVersion = Version
      mRevision = Revision
    End Sub

    ''' <summary>
    ''' Two upper-case hex digits, so 10 shows as 0A.
    ''' </summary>
    <ComponentModel.Description("Boot firmware version number")> Public ReadOnly Property BootFirmware() As String
      Get
        Return mBootFirmware.ToString("X2")
      End Get
    End Property
    ''' <summary>
    ''' Looks up a model name by version number, giving 'unknown' for versions not listed. Several
    ''' version numbers can map to one name, as 33 to 36 do.
    ''' </summary>
    <ComponentModel.Description("Hardware type")> Public ReadOnly Property Hardware() As String
      Get

        Dim HardwareName As String

        'split based on the hardware version number
        Select Case mVersion

          'DMR-400
          Case 1
            HardwareName = "DMR-400"

            'DMR-200B
          Case 2
            HardwareName = "DMR-200B"

            'DMR-200C
          Case 4, 12, 28
            HardwareName = "DMR-200C"

            'DMR-200D
          Case 29, 30
            HardwareName = "DMR-200D"

            'Surelinx 8100
          Case 32
            HardwareName = "SureLinx 8100"

            'DMR-800, SureLinx
          Case 33 To 36
            HardwareName = "DMR-800/SureLinx"

            'unknown hardware
          Case Else
            HardwareName = "unknown"

        End Select

        'return the appropriate string
        If (mVersion < 34) OrElse (mRevision = 65535) Then
          ' Versions below 34, or a revision of 65535, print the name with the version in two hex
          ' digits. Otherwise the decimal revision is appended, so version 35 with revision 2
          ' prints the name followed by (23.2).
          Return String.Format("{0} ({1:X2})", HardwareName, mVersion)
        Else
          Return String.Format("{0} ({1:X2}.{2})", HardwareName, mVersion, mRevision)
        End If

      End Get
    End Property
    ''' <summary>
    ''' 65535 means there is no revision, which prints as None; any other value prints in decimal.
    ''' </summary>
    <ComponentModel.Description("Hardware revision number")> Public ReadOnly Property Revision() As String
      Get

        If mRevision = 65535 Then
          Return "None"
        Else
          Return mRevision.ToString
        End If

      End Get
    End Property
    <ComponentModel.Description("Hardware version number")> Public ReadOnly Property Version() As String
      Get
        Return mVersion.ToString("X2")
      End Get
    End Property

    ''' <summary>
    ''' The raw number, which the stream rule compares against 32 and 255 instead of parsing the hex
    ''' text from Version.
    ''' </summary>
    Public Function GetHardwareVersion() As Integer
      Return mVersion
    End Function

  End Class

  ''' <summary>
  ''' Synthesizer lock and RF direction, taken from bits 0 and 1 of an RF_block frame. The converter
  ''' summarises it by direction only.
  ''' </summary>
  <System.ComponentModel.TypeConverter(GetType(CRFBlock.CRFBlockTypeConverter))> Public Class CRFBlock

    Public Class CRFBlockTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CRFBlock))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim RfBlock As CRFBlock
          RfBlock = CType(value, CRFBlock)
          Return RfBlock.RFDirection.ToString
        End If
        Return Nothing
      End Function

    End Class

    ''' <summary>
    ''' Values 0 and 1 match bit 1 of the RF_block byte.
    ''' </summary>
    Public Enum ERFDirection As Integer
      receive
      transmit
    End Enum

    ''' <summary>
    ''' Values 0 and 1 match bit 0 of the RF_block byte.
    ''' </summary>
    Public Enum ESynthesizerState As Integer
      unlocked
      locked
    End Enum

    <ComponentModel.Description("State of synthesizer (locked or unlocked)")> ReadOnly Property SynthesizerState() As ESynthesizerState
      Get
        Return mSythesizerState
      End Get
    End Property
    Private mSythesizerState As ESynthesizerState

    <ComponentModel.Description("Direction of radio frequency block (receive or transmit)")> ReadOnly Property RFDirection() As ERFDirection
      Get
        Return mRFDirection
      End Get
    End Property
    Private mRFDirection As ERFDirection

    Friend Sub New(ByVal SynthesizerState As ESynthesizerState, ByVal RFDirection As ERFDirection)
      mSythesizerState = SynthesizerState
      mRFDirection = RFDirection
    End Sub

  End Class

  ''' <summary>
  ''' Voltage in volts plus three flags from byte 3 of a battery frame; the summary appends ' volts'
  ''' to the number.
  ''' </summary>
  <System.ComponentModel.TypeConverter(GetType(CBattery.CBatteryTypeConverter))> Public Class CBattery

    Public Class CBatteryTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CBattery))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim Battery As CBattery
          Battery = CType(value, CBattery)
          Return Battery.mVoltage & " volts"
        End If
        Return Nothing
      End Function

    End Class

    Private mVoltage As Double
    Private mLow As Boolean
    Private mHigh As Boolean
    Private mLast As Boolean

    Friend Sub New(ByVal Voltage As Double, ByVal Low As Boolean, ByVal High As Boolean, ByVal Last As Boolean)
      mVoltage = Voltage
      mLow = Low
      mHigh = High
      mLast = Last
    End Sub

    <ComponentModel.Description("Power supply voltage")> Public ReadOnly Property Voltage() As Double
      Get
        Return mVoltage
      End Get
    End Property

    <ComponentModel.Description("True if below low voltage threshold")> _
    Public ReadOnly Property BelowLowerThreshold() As Boolean
      Get
        Return mLow
      End Get
    End Property

    <ComponentModel.Description("True if above high threshold")> _
    Public ReadOnly Property AboveUpperThreshold() As Boolean
      Get
        Return mHigh
      End Get
    End Property

    <ComponentModel.Description("True if A/D is OFF")> _
    Public ReadOnly Property LastReadingUsed() As Boolean
      Get
        Return mLast
      End Get
    End Property

  End Class

  ''' <summary>
  ''' Degrees Celsius, possibly negative, plus three flags from byte 3 of a temperature frame; the
  ''' summary appends °C.
  ''' </summary>
  <System.ComponentModel.TypeConverter(GetType(CTemperature.CTemperatureTypeConverter))> Public Class CTemperature

    Public Class CTemperatureTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CTemperature))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim Temperature As CTemperature
          Temperature = CType(value, CTemperature)
          Return Temperature.mTemperature & "°C"
        End If
        Return Nothing
      End Function

    End Class

    Private mTemperature As Integer
    Private mLow As Boolean
    Private mHigh As Boolean
    Private mLast As Boolean

    Friend Sub New(ByVal Temperature As Integer, ByVal Low As Boolean, ByVal High As Boolean, ByVal Last As Boolean)
      mTemperature = Temperature
      mLow = Low
      mHigh = High
      mLast = Last
    End Sub

    <ComponentModel.Description("Internal temperature in degrees Celcius (typically significantly higher than ambient temperature)")> Public ReadOnly Property Temperature() As Integer
      Get
        Return mTemperature
      End Get
    End Property

    <ComponentModel.Description("True if below low temperature threshold")> _
    Public ReadOnly Property BelowLowerThreshold() As Boolean
      Get
        Return mLow
      End Get
    End Property

    <ComponentModel.Description("True if above high temperature threshold")> _
    Public ReadOnly Property AboveUpperThreshold() As Boolean
      Get
        Return mHigh
      End Get
    End Property

    <ComponentModel.Description("True if A/D is OFF")> _
    Public ReadOnly Property LastReadingUsed() As Boolean
      Get
        Return mLast
      End Get
    End Property

  End Class

  <System.ComponentModel.TypeConverter(GetType(CPowerMap.CPowerMapTypeConverter))> Public Class CPowerMap

    Public Class CPowerMapTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CPowerMap))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      ''' <summary>
      ''' Lists the powered components, comma separated, in the order RS232, GPS, transceiver,
      ''' heater, GPRS. Main power is not listed, and with nothing powered the text is empty.
      ''' </summary>
      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim PowerMap As CPowerMap, text As System.Text.StringBuilder
          PowerMap = CType(value, CPowerMap)
          text = New System.Text.StringBuilder
          If PowerMap.RS232 Then text.Append("RS232")
          If PowerMap.GPS Then
            If text.Length > 0 Then text.Append(", ")
            text.Append("GPS")
          End If
          If PowerMap.Transceiver Then
            If text.Length > 0 Then text.Append(", ")
            text.Append("transceiver")
          End If
          If PowerMap.Heater Then
            If text.Length > 0 Then text.Append(", ")
            text.Append("heater")
          End If
          If PowerMap.GPRS Then
            If text.Length > 0 Then text.Append(", ")
            text.Append("GPRS")
          End If
          Return text.ToString
        End If
        Return Nothing
      End Function

    End Class

    Private mMain As Boolean
    Private mTransceiver As Boolean
    Private mGPS As Boolean
    Private mHeater As Boolean
    Private mGPRS As Boolean
    Private mRS232 As Boolean

    ''' <summary>
    ''' Parameters come in the order main, transceiver, GPS, heater, RS232, GPRS, which is the order
    ''' GetStatusDescriptions passes register bits 0, 1, 4, 5, 6 and 11.
    ''' </summary>
    Friend Sub New(ByVal Main As Boolean, ByVal Transceiver As Boolean, ByVal GPS As Boolean, ByVal Heater As Boolean, ByVal RS232 As Boolean, ByVal GPRS As Boolean)
      mMain = Main
      mTransceiver = Transceiver
      mGPS = GPS
      mHeater = Heater
      mGPRS = GPRS
      mRS232 = RS232
    End Sub

    Public ReadOnly Property Main() As Boolean
      Get
        Return mMain
      End Get
    End Property

    <ComponentModel.Description("True if satellite transceiver is powered ON")> Public ReadOnly Property Transceiver() As Boolean
      Get
        Return mTransceiver
      End Get
    End Property

    <ComponentModel.Description("True if GPS is powered ON")> _
    Public ReadOnly Property GPS() As Boolean
      Get
        Return mGPS
      End Get
    End Property

    <ComponentModel.Description("True if internal heater is powered ON")> Public ReadOnly Property Heater() As Boolean
      Get
        Return mHeater
      End Get
    End Property

    <ComponentModel.Description("True if GPRS modem is powered ON")> Public ReadOnly Property GPRS() As Boolean
      Get
        Return mGPRS
      End Get
    End Property

    <ComponentModel.Description("True if RS-232 interface is powered ON")> _
    Public ReadOnly Property RS232() As Boolean
      Get
        Return mRS232
      End Get
    End Property

  End Class

  ''' <summary>
  ''' Demodulator, frame parser and channel states from a receiver frame. The summary reads channel
  ''' then demodulator, such as 'traffic, demodulating data'.
  ''' </summary>
  <System.ComponentModel.TypeConverter(GetType(CReceiver.CReceiverTypeConverter))> Public Class CReceiver

    Public Class CReceiverTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CReceiver))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim Receiver As CReceiver
          Receiver = CType(value, CReceiver)
          Return RemoveUnderscores(Receiver.Channel.ToString) & ", " & RemoveUnderscores(Receiver.Demodulator.ToString)
        End If
        Return Nothing
      End Function

    End Class

    ''' <summary>
    ''' Cast from byte 3 of receiver frames, so the value is given by position.
    ''' </summary>
    Public Enum EDemodulator As Integer
      idle
      acquiring
      wide_band_acquired
      narrow_band_acquired
      demodulating_data
      sleeping
    End Enum

    ''' <summary>
    ''' Cast from byte 4 of receiver frames.
    ''' </summary>
    Public Enum EFrameParser As Integer
      unique_word
      header
      preview
      data
    End Enum

    ''' <summary>
    ''' Cast from byte 5 of receiver frames. Traffic is the only value the unique word timestamp
    ''' accepts.
    ''' </summary>
    Public Enum EChannel As Integer
      bulletin
      traffic
      monitoring_bulletin
      IsatM2M_traffic
      monitoring_traffic
    End Enum

    Private mDemodulator As EDemodulator
    Private mFrameParser As EFrameParser
    Private mChannel As EChannel

    Friend Sub New(ByVal Demodulator As EDemodulator, ByVal FrameParser As EFrameParser, ByVal Channel As EChannel)
      mDemodulator = Demodulator
      mFrameParser = FrameParser
      mChannel = Channel
    End Sub

    <ComponentModel.Description("State of satellite receiver demodulator")> Public ReadOnly Property Demodulator() As EDemodulator
      Get
        Return mDemodulator
      End Get
    End Property
    <ComponentModel.Description("State of satellite receiver frame parser")> Public ReadOnly Property FrameParser() As EFrameParser
      Get
        Return mFrameParser
      End Get
    End Property
    <ComponentModel.Description("Indicates which channel is being received (bulletin or traffic)")> Public ReadOnly Property Channel() As EChannel
      Get
        Return mChannel
      End Get
    End Property

  End Class

  ''' <summary>
  ''' Transmitter state, five buffer and ack flags, and the slot length; the summary is the state
  ''' name.
  ''' </summary>
  <ComponentModel.TypeConverter(GetType(CTransmitter.CTransmitterTypeConverter))> Public Class CTransmitter

    Public Class CTransmitterTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CTransmitter))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim Transmitter As CTransmitter
          Transmitter = CType(value, CTransmitter)
          Return RemoveUnderscores(Transmitter.State.ToString)
        End If
        Return Nothing
      End Function

    End Class

    ''' <summary>
    ''' Values 0 to 3 come from bits 5 and 6 of the transmitter flags byte. They also index the slot
    ''' length texts in GetStatusDescriptions, so the order must stay as it is.
    ''' </summary>
    Public Enum ESlotLength As Integer
      sec2_5
      sec5
      sec10
      unknown
    End Enum

    ''' <summary>
    ''' Cast from byte 3 of transmitter frames.
    ''' </summary>
    Public Enum EState As Integer
      idle
      monitoring_bulletin
      reverse_channel
      transmitting_ack
      transmitting_message
      transmitting_preallocated
      monitoring_traffic
    End Enum

    Private mState As EState
    Private mAckWaiting As Boolean
    Private mUnreservedWaiting As Boolean
    Private mPreallocatedWaiting As Boolean
    Private mAwaitingLesAck As Boolean
    Private mAlarmWaiting As Boolean
    Private mSlotLength As ESlotLength

    Friend Sub New(ByVal State As EState, ByVal AckWaiting As Boolean, ByVal UnreservedWaiting As Boolean, ByVal PreallocatedWaiting As Boolean, ByVal AwaitingLesAck As Boolean, ByVal AlarmWaiting As Boolean, ByVal SlotLength As ESlotLength)
      mState = State
      mAckWaiting = AckWaiting
      mUnreservedWaiting = UnreservedWaiting
      mPreallocatedWaiting = PreallocatedWaiting
      mAwaitingLesAck = AwaitingLesAck
      mAlarmWaiting = AlarmWaiting
      mSlotLength = SlotLength
    End Sub

    <ComponentModel.Description("Satellite transmitter state")> Public ReadOnly Property State() As EState
      Get
        Return mState
      End Get
    End Property

    <ComponentModel.Description("True if an acknowledgment to the LES is waiting to be transmitted")> Public ReadOnly Property AckWaiting() As Boolean
      Get
        Return mAckWaiting
      End Get
    End Property

    <ComponentModel.Description("True if an unreserved message is waiting to be transmitted")> Public ReadOnly Property UnreservedWaiting() As Boolean
      Get
        Return mUnreservedWaiting
      End Get
    End Property

    <ComponentModel.Description("True if a pre-allocated message is waiting to be transmitted")> Public ReadOnly Property PreallocatedWaiting() As Boolean
      Get
        Return mPreallocatedWaiting
      End Get
    End Property

    <ComponentModel.Description("True if an acknowledged message has been transmitted and now waiting for LES acknowledgment")> Public ReadOnly Property AwaitingLesAck() As Boolean
      Get
        Return mAwaitingLesAck
      End Get
    End Property

    <ComponentModel.Description("True if an alarm message is waiting to be transmitted")> Public ReadOnly Property AlarmWaiting() As Boolean
      Get
        Return mAlarmWaiting
      End Get
    End Property

    <ComponentModel.Description("Transmit burst slot length")> Public ReadOnly Property SlotLength() As ESlotLength
      Get
        Return mSlotLength
      End Get
    End Property

  End Class

  ''' <summary>
  ''' Flash checksum and parameter-fix flags plus the flash state; the summary is the flash state
  ''' name.
  ''' </summary>
  <ComponentModel.TypeConverter(GetType(CConfigDatabase.ConfigDatabaseTypeConverter))> Public Class CConfigDatabase

    Public Class ConfigDatabaseTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CConfigDatabase))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim ConfigDatabase As CConfigDatabase
          ConfigDatabase = CType(value, CConfigDatabase)
          Return RemoveUnderscores(ConfigDatabase.FlashState.ToString)
        End If
        Return Nothing
      End Function

    End Class

    ''' <summary>
    ''' Cast from byte 5 of configuration database frames.
    ''' </summary>
    Public Enum EFlashState As Integer
      idle
      request_pending
      erasing_bank
      copying_to_bank
      switching_to_bank
      moving_records
    End Enum

    Private mFlashChecksumBad As Boolean
    Private mInvalidParameterFixed As Boolean
    Private mFlashState As EFlashState

    Friend Sub New(ByVal FlashChecksumBad As Boolean, ByVal InvalidParameterFixed As Boolean, ByVal FlashState As EFlashState)
      mFlashChecksumBad = FlashChecksumBad
      mInvalidParameterFixed = InvalidParameterFixed
      mFlashState = FlashState
    End Sub

    <ComponentModel.Description("True if a bad checksum has been detected in flash memory")> Public ReadOnly Property FlashChecksumBad() As Boolean
      Get
        Return mFlashChecksumBad
      End Get
    End Property

    <ComponentModel.Description("True if an invalid parameter has been fixed")> Public ReadOnly Property InvalidParameterFixed() As Boolean
      Get
        Return mInvalidParameterFixed
      End Get
    End Property

    <ComponentModel.Description("State of flash memory operations")> Public ReadOnly Property FlashState() As EFlashState
      Get
        Return mFlashState
      End Get
    End Property

  End Class

  ''' <summary>
  ''' SNR in decibels and its rating. The summary shows one decimal place, so 25 reads '25.0 db'.
  ''' </summary>
  <ComponentModel.TypeConverter(GetType(CSNR.CSNRTypeConverter))> Public Class CSNR

    Public Class CSNRTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CSNR))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim SNR As CSNR
          SNR = CType(value, CSNR)
          Return SNR.Decibels.ToString("f1") & " db"
        End If
        Return Nothing
      End Function

    End Class

    ''' <summary>
    ''' 1 and 2 match byte 3 of SNR frames. A 0 has no name and prints as the digit.
    ''' </summary>
    Public Enum EStatus As Integer
      poor = 1
      good = 2
    End Enum

    Private mDecibels As Double
    Private mStatus As EStatus

    Friend Sub New(ByVal Decibels As Double, ByVal Status As EStatus)
      mDecibels = Decibels
      mStatus = Status
    End Sub

    <ComponentModel.Description("Satellite signal to noise ratio in decibels")> Public ReadOnly Property Decibels() As Double
      Get
        Return mDecibels
      End Get
    End Property
    <ComponentModel.Description("Satellite signal strength critique (good or poor)")> Public ReadOnly Property Status() As EStatus
      Get
        Return mStatus
      End Get
    End Property

  End Class

  ''' <summary>
  ''' The active satellite and its selection state from a satellite frame. Which fields are real
  ''' depends on the frame length, as decoded in GetStatusDescriptions.
  ''' </summary>
  <ComponentModel.TypeConverter(GetType(CSatellite.CSatelliteTypeConverter))> Public Class CSatellite

    Public Class CSatelliteTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CSatellite))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim Satellite As CSatellite
          Satellite = CType(value, CSatellite)
          Return Satellite.Satellite.ToString
        End If
        Return Nothing
      End Function

    End Class

    ''' <summary>
    ''' Decoded from bits 0 to 2 of byte 5 in satellite frames of 7 or more bytes.
    ''' </summary>
    Public Enum EAORSState As Integer
      idle                    'AORS not in progress
      processing_GPS          'processing LES/GPS information for AORS
      measuring_BB_SNR        'measuring SNR on BB for AORS
      acquiring_BB            'acquiring BB for AORS
      measuring_TC_SNR        'measuring SNR on TC for AORS
    End Enum

    ''' <summary>
    ''' Decoded from bits 3 and 4 of byte 5.
    ''' </summary>
    Public Enum ELineOfSight As Integer
      unobstructed            'no poor elevation satellites
      obstructed              'one or more poor elevation satellites, but at least one good elevation satellite
      all_obstructed          'all visible satellites have poor elevation
    End Enum

    ''' <summary>
    ''' Decoded from the low nibble of byte 6.
    ''' </summary>
    Public Enum ESignalQuality As Integer
      none
      poor
      acceptable
      good
    End Enum

    ''' <summary>
    ''' Decoded from bit 6 of byte 7, only in frames of 8 or more bytes.
    ''' </summary>
    Public Enum EBeamType As Integer
      bulletin
      traffic
    End Enum

    Private mSatellite As ESatellite
    Private mAutoSwitching As Boolean
    Private mLocationAvailable As Boolean
    Private mInsideLimits As Boolean
    Private mBackgroundSNR As Boolean
    Private mAORSState As EAORSState
    Private mLineOfSight As ELineOfSight
    Private mVisibleSatellites As Integer
    Private mSignalQuality As ESignalQuality
    Private mDebounceCounter As Integer
    Private mBeamIdentifier As Integer
    Private mBeamType As EBeamType

    ''' <summary>
    ''' Every field is set once here and never changed afterwards.
    ''' </summary>
    Friend Sub New(ByVal Satellite As ESatellite, ByVal AutoSwitching As Boolean, ByVal LocationAvailable As Boolean, ByVal InsideLimits As Boolean, ByVal BackgroundSNR As Boolean, ByVal AORSState As EAORSState, ByVal LineOfSight As ELineOfSight, ByVal VisibleSatellites As Integer, ByVal SignalQuality As ESignalQuality, ByVal DebounceCounter As Integer, ByVal BeamIdentifier As Integer, ByVal BeamType As EBeamType)
      mSatellite = Satellite
      mAutoSwitching = AutoSwitching
      mLocationAvailable = LocationAvailable
      mInsideLimits = InsideLimits
      mBackgroundSNR = BackgroundSNR
      mAORSState = AORSState
      mLineOfSight = LineOfSight
      mVisibleSatellites = VisibleSatellites
      mSignalQuality = SignalQuality
      mDebounceCounter = DebounceCounter
      mBeamIdentifier = BeamIdentifier
      mBeamType = BeamType
    End Sub

    <ComponentModel.Description("Active satellite")> Public ReadOnly Property Satellite() As ESatellite
      Get
        Return mSatellite
      End Get
    End Property

    <ComponentModel.Description("True if automatic switching based on GPS position is enabled")> Public ReadOnly Property AutoSwitching() As Boolean
      Get
        Return mAutoSwitching
      End Get
    End Property
    <ComponentModel.Description("True if GPS position is available")> Public ReadOnly Property LocationAvailable() As Boolean
      Get
        Return mLocationAvailable
      End Get
    End Property
    <ComponentModel.Description("True if currently inside GPS position limits for active satellite")> Public ReadOnly Property InsideLimits() As Boolean
      Get
        Return mInsideLimits
      End Get
    End Property
    <ComponentModel.Description("True if background SNR monitoring is enabled")> Public ReadOnly Property BackgroundSNR() As Boolean
      Get
        Return mBackgroundSNR
      End Get
    End Property
    <ComponentModel.Description("Current state of automatic ocean region selection")> Public ReadOnly Property AORSState() As EAORSState
      Get
        Return mAORSState
      End Get
    End Property
    <ComponentModel.Description("Current state of automatic ocean region selection")> Public ReadOnly Property LineOfSight() As ELineOfSight
      Get
        Return mLineOfSight
      End Get
    End Property
    <ComponentModel.Description("Number of visible Inmarsat satellites from current location")> Public ReadOnly Property VisibleSatellites() As Integer
      Get
        Return mVisibleSatellites
      End Get
    End Property
    <ComponentModel.Description("Quality of current satellite")> Public ReadOnly Property SignalQuality() As ESignalQuality
      Get
        Return mSignalQuality
      End Get
    End Property
    <ComponentModel.Description("AORS debounce count")> Public ReadOnly Property DebounceCounter() As Integer
      Get
        Return mDebounceCounter
      End Get
    End Property
    <ComponentModel.Description("Traffic channel beam ID")> Public ReadOnly Property BeamIdentifier() As Integer
      Get
        Return mBeamIdentifier
      End Get
    End Property
    <ComponentModel.Description("Type of current beam")> Public ReadOnly Property BeamType() As EBeamType
      Get
        Return mBeamType
      End Get
    End Property

    ''' <summary>
    ''' The whole of byte 3 is cast without a mask, so values above 7 print as numbers.
    ''' </summary>
    Public Enum ESatellite As Integer
      AORW
      AORE
      IOR
      POR
      PACC
      Sat5
      Sat6
      Sat7
    End Enum

  End Class

  ''' <summary>
  ''' Mode numbers, the low power mode and five schedule and power flags; the summary is the
  ''' operational mode number.
  ''' </summary>
  <ComponentModel.TypeConverter(GetType(COperationalMode.COperationalModeTypeConverter))> Public Class COperationalMode

    Public Class COperationalModeTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(COperationalMode))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim OperationMode As COperationalMode
          OperationMode = CType(value, COperationalMode)
          Return OperationMode.OperationalMode.ToString
        End If
        Return Nothing
      End Function

    End Class

    Private mOperationalMode As Integer
    Private mPowerMode As Integer
    Private mSchedule As Integer
    Private mLowPowerMode As ELowPowerMode
    Private mScheduleStateActive As Boolean
    Private mScheduleStateForced As Boolean
    Private mWaitingOnReturnLink As Boolean
    Private mModulesForcedOff As Boolean
    Private mWritingToFlash As Boolean

    Friend Sub New(ByVal OperationalMode As Integer, ByVal PowerMode As Integer, ByVal Schedule As Integer, ByVal LowPowerMode As ELowPowerMode, ByVal ScheduleStateActive As Boolean, ByVal ScheduleStateForced As Boolean, ByVal WaitingOnReturnLink As Boolean, ByVal ModulesForcedOff As Boolean, ByVal WritingToFlash As Boolean)
      mOperationalMode = OperationalMode
      mPowerMode = PowerMode
      mSchedule = Schedule
      mLowPowerMode = LowPowerMode
      mScheduleStateActive = ScheduleStateActive
      mScheduleStateForced = ScheduleStateForced
      mWaitingOnReturnLink = WaitingOnReturnLink
      mModulesForcedOff = ModulesForcedOff
      mWritingToFlash = WritingToFlash
    End Sub

    <ComponentModel.Description("Active operational mode")> Public ReadOnly Property OperationalMode() As Integer
      Get
        Return mOperationalMode
      End Get
    End Property
    <ComponentModel.Description("Active power mode")> Public ReadOnly Property PowerMode() As Integer
      Get
        Return mPowerMode
      End Get
    End Property
    <ComponentModel.Description("Active schedule")> Public ReadOnly Property Schedule() As Integer
      Get
        Return mSchedule
      End Get
    End Property
    <ComponentModel.Description("Low power mode")> Public ReadOnly Property LowPowerMode() As ELowPowerMode
      Get
        Return mLowPowerMode
      End Get
    End Property
    <ComponentModel.Description("True if current schedule is in active period")> Public ReadOnly Property ScheduleStateActive() As Boolean
      Get
        Return mScheduleStateActive
      End Get
    End Property
    <ComponentModel.Description("True if schedule state is forced")> Public ReadOnly Property ScheduleStateForced() As Boolean
      Get
        Return mScheduleStateForced
      End Get
    End Property
    <ComponentModel.Description("True if waiting on return link before entering low power mode")> Public ReadOnly Property WaitingOnReturnLink() As Boolean
      Get
        Return mWaitingOnReturnLink
      End Get
    End Property
    <ComponentModel.Description("True if modules are forcefully turned OFF")> Public ReadOnly Property ModulesForcedOff() As Boolean
      Get
        Return mModulesForcedOff
      End Get
    End Property
    <ComponentModel.Description("True if currently writting to flash memory")> Public ReadOnly Property WritingToFlash() As Boolean
      Get
        Return mWritingToFlash
      End Get
    End Property

  End Class

  ''' <summary>
  ''' Decoded per frame and used only to word the geofence report. It has no type converter and is
  ''' never stored.
  ''' </summary>
  Public Class CGeofence

    'class constructor
    Friend Sub New(ByVal FenceNumber As Integer, ByVal Outside As Boolean, ByVal Violated As Boolean, ByVal Active As Boolean)
      mFenceNumber = FenceNumber
      mOutside = Outside
      mViolated = Violated
      mActive = Active
    End Sub

    <ComponentModel.Description("Current geo-fence number")> Public ReadOnly Property FenceNumber() As Integer
      Get
        Return mFenceNumber
      End Get
    End Property
    <ComponentModel.Description("True if position outside current geo-fence")> Public ReadOnly Property Outside() As Boolean
      Get
        Return mOutside
      End Get
    End Property
    <ComponentModel.Description("True if position violates current geo-fence")> Public ReadOnly Property Violated() As Boolean
      Get
        Return mViolated
      End Get
    End Property
    <ComponentModel.Description("True if current geo-fence is active")> Public ReadOnly Property Active() As Boolean
      Get
        Return mActive
      End Get
    End Property
    Private mFenceNumber As Integer
    Private mOutside As Boolean
    Private mViolated As Boolean
    Private mActive As Boolean

  End Class

  ''' <summary>
  ''' Stores a decoded time together with the gap between the local UTC clock and that time at
  ''' construction, so Time keeps running without new frames. For example, a reported 12:00:00
  ''' received when the local clock reads 12:00:05 gives a 5 second offset. A minute later, Time
  ''' returns 12:01:00.
  ''' </summary>
  <System.ComponentModel.TypeConverter(GetType(CInmarsatTime.CTimeTypeConverter))> Public Class CInmarsatTime

    Public Class CTimeTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CInmarsatTime))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim Time As CInmarsatTime
          Time = CType(value, CInmarsatTime)
          ' Formats the running time computed by Time, not the time as received.
          Return Format(Time.Time, "yyyy-MM-dd HH:mm:ss")
        End If
        Return Nothing
      End Function

    End Class
    Friend Sub New(ByVal Time As DateTime)
      mTime = Time
      ' The offset is fixed here, so later changes to the local clock shift Time by the same
      ' amount.
      mOffset = DateTime.UtcNow.Subtract(mTime)
    End Sub

    <ComponentModel.Description("Current UTC time (Coordinated Universal Time)")> Public ReadOnly Property Time() As DateTime
      Get
        Return DateTime.UtcNow.Subtract(mOffset)
      End Get
    End Property

    <ComponentModel.Browsable(False)> _
    Public ReadOnly Property TimeValid() As Boolean
      Get
        ' Nothing for a DateTime is DateTime.MinValue, so only an object built from MinValue, such
        ' as the placeholder from New, reads as invalid.
        Return (mTime <> Nothing)
      End Get
    End Property

    Private mTime As DateTime
    Private mOffset As TimeSpan

  End Class

  ''' <summary>
  ''' Active and alternate satellite and beam data from an alternate_satellite_status frame. It is
  ''' built only for the report line, which uses the alternate satellite, beam type and SNR.
  ''' </summary>
  Public Class CAlternateSatellite

    'class constructor
    Friend Sub New(ByVal ActiveSatellite As ESatellite, ByVal ActiveBeamID As Integer, ByVal ActiveBeamType As EBeamType, ByVal AltSatellite As ESatellite, ByVal AltSNR As Integer, ByVal AltDebounce As Integer, ByVal AltDemerit As Integer, ByVal AltChannel As Integer, ByVal AltBeamID As Integer, ByVal AltBeamType As EBeamType)
      mActiveSatellite = ActiveSatellite
      mActiveBeamID = ActiveBeamID
      mActiveBeamType = ActiveBeamType
      mAltSatellite = AltSatellite
      mAltSNR = AltSNR
      mAltDebounce = AltDebounce
      mAltDemerit = AltDemerit
      mAltChannel = AltChannel
      mAltBeamID = AltBeamID
      mAltBeamType = AltBeamType
    End Sub

    ''' <summary>
    ''' Same names and values as CSatellite.ESatellite, but a separate type. It is decoded from a
    ''' nibble, so 8 to 15 print as numbers.
    ''' </summary>
    Public Enum ESatellite As Integer
      AORW
      AORE
      IOR
      POR
      PACC
      Sat5
      Sat6
      Sat7
    End Enum

    ''' <summary>
    ''' Bit 6 of byte 4 or byte 12 of the alternate satellite frame.
    ''' </summary>
    Public Enum EBeamType As Integer
      bulletin
      traffic
    End Enum

    <ComponentModel.Description("Active satellite")> Public ReadOnly Property ActiveSatellite() As ESatellite
      Get
        Return mActiveSatellite
      End Get
    End Property
    <ComponentModel.Description("Active traffic beam ID")> Public ReadOnly Property ActiveBeamID() As Integer
      Get
        Return mActiveBeamID
      End Get
    End Property
    <ComponentModel.Description("Active beam type")> Public ReadOnly Property ActiveBeamType() As EBeamType
      Get
        Return mActiveBeamType
      End Get
    End Property
    <ComponentModel.Description("Alternate satellite")> Public ReadOnly Property AltSatellite() As ESatellite
      Get
        Return mAltSatellite
      End Get
    End Property
    <ComponentModel.Description("Alternate satellite Signal to Noise Ratio")> Public ReadOnly Property AltSNR() As Integer
      Get
        Return mAltSNR
      End Get
    End Property
    <ComponentModel.Description("Alternate satellite debounce counter")> Public ReadOnly Property AltDebounce() As Integer
      Get
        Return mAltDebounce
      End Get
    End Property
    <ComponentModel.Description("Alternate satellite demerit points")> Public ReadOnly Property AltDemerit() As Integer
      Get
        Return mAltDemerit
      End Get
    End Property
    <ComponentModel.Description("Alternate satellite channel number")> Public ReadOnly Property AltChannel() As Integer
      Get
        Return mAltChannel
      End Get
    End Property
    <ComponentModel.Description("Alternate traffic beam ID")> Public ReadOnly Property AltBeamID() As Integer
      Get
        Return mAltBeamID
      End Get
    End Property
    <ComponentModel.Description("Alternate beam type")> Public ReadOnly Property AltBeamType() As EBeamType
      Get
        Return mAltBeamType
      End Get
    End Property

    Private mActiveSatellite As ESatellite
    Private mActiveBeamID As Integer
    Private mActiveBeamType As EBeamType
    Private mAltSatellite As ESatellite
    Private mAltSNR As Integer
    Private mAltDebounce As Integer
    Private mAltDemerit As Integer
    Private mAltChannel As Integer
    Private mAltBeamID As Integer
    Private mAltBeamType As EBeamType

  End Class

  ''' <summary>
  ''' Hidden from property displays at class level; the summary is the level number.
  ''' </summary>
  <ComponentModel.Browsable(False)> _
  <ComponentModel.TypeConverter(GetType(CTrafficControl.CTrafficControlConverter))> Public Class CTrafficControl

    Public Class CTrafficControlConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CTrafficControl))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim TrafficControl As CTrafficControl
          TrafficControl = CType(value, CTrafficControl)
          Return TrafficControl.Level.ToString
        End If
        Return Nothing
      End Function

    End Class

    Private mLevel As Integer

    Friend Sub New(ByVal Level As Integer)
      mLevel = Level
    End Sub

    <ComponentModel.Description("Traffic control level")> Public ReadOnly Property Level() As Integer
      Get
        Return mLevel
      End Get
    End Property

  End Class

  ''' <summary>
  ''' Raw values of three bytes from a led_state frame, stored without interpretation or report.
  ''' </summary>
  <ComponentModel.Browsable(False)> Public Class CLedStatus

    Private mErr As Integer
    Private mStat As Integer
    Private mTx As Integer

    Friend Sub New(ByVal Err As Integer, ByVal Stat As Integer, ByVal Tx As Integer)
      Me.mErr = Err
      Me.mStat = Stat
      Me.mTx = Tx
    End Sub

    Public ReadOnly Property Err() As Integer
      Get
        Return mErr
      End Get
    End Property

    Public ReadOnly Property Stat() As Integer
      Get
        Return mStat
      End Get
    End Property

    Public ReadOnly Property Tx() As Integer
      Get
        Return mTx
      End Get
    End Property

  End Class

  <System.ComponentModel.TypeConverter(GetType(CGTM.CGTMTypeConverter))> Public Class CGTM

    Public Class CGTMTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CGTM))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      ''' <summary>
      ''' The summary is the state name, followed by the error name when it is not none, such as
      ''' 'open' or 'accessing network, GPRS poor signal'.
      ''' </summary>
      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim GTM As CGTM, text As New System.Text.StringBuilder
          GTM = CType(value, CGTM)
          text.Append(RemoveUnderscores(GTM.GtmState.ToString))
          If GTM.GtmError <> EGtmError.none Then
            text.Append(", ")
            text.Append(RemoveUnderscores(GTM.GtmError.ToString))
          End If
          Return text.ToString
        End If
        Return Nothing
      End Function

    End Class

    ''' <summary>
    ''' Cast from byte 3 of GTM frames.
    ''' </summary>
    Public Enum EGtmState As Integer
      disabled
      inhibited
      initializing
      configuring
      initializing_modem
      reconnecting
      accessing_network
      acquiring_IP
      authenticating
      open
    End Enum
    ''' <summary>
    ''' Cast from byte 4 of GTM frames; none, at 0, is left out of the summary.
    ''' </summary>
    Public Enum EGtmError As Integer
      none
      GTM_config_file_missing
      GTM_config_file_invalid
      SIM_card_missing
      SIM_card_invalid
      GPRS_modem_error
      GPRS_modem_shut_down
      GPRS_modem_temperature
      GPRS_modem_config_error
      GPRS_not_available
      GPRS_poor_signal
      GPRS_not_registered
      GPRS_network_error
      GTM_login_timeout
      GTM_ID_invalid
      GTM_password_invalid
      GTM_server_busy
      GTM_login_error
    End Enum
    ''' <summary>
    ''' Cast from byte 7 of GTM frames.
    ''' </summary>
    Public Enum EGprsRegistration As Integer
      none
      home
      roam
    End Enum
    ''' <summary>
    ''' Cast from byte 8 of GTM frames.
    ''' </summary>
    Public Enum EMhsConnection As Integer
      primary
      secondary
      redirected
    End Enum

    Private mGtmState As EGtmState
    Private mGtmError As EGtmError
    Private mGprsError As Integer
    Private mGprsRegistration As EGprsRegistration
    Private mMhsConnection As EMhsConnection

    Friend Sub New(ByVal GtmState As EGtmState, ByVal GtmError As EGtmError, ByVal GprsError As Integer, ByVal GprsRegistration As EGprsRegistration, ByVal MhsConnection As EMhsConnection)
      mGtmState = GtmState
      mGtmError = GtmError
      mGprsError = GprsError
      mGprsRegistration = GprsRegistration
      mMhsConnection = MhsConnection
    End Sub

    <ComponentModel.Description("GTM state")> Public ReadOnly Property GtmState() As EGtmState
      Get
        Return mGtmState
      End Get
    End Property
    <ComponentModel.Description("GTM error")> Public ReadOnly Property GtmError() As EGtmError
      Get
        Return mGtmError
      End Get
    End Property
    <ComponentModel.Description("GPRS error")> Public ReadOnly Property GprsError() As Integer
      Get
        Return mGprsError
      End Get
    End Property
    <ComponentModel.Description("GPRS registration")> Public ReadOnly Property GprsRegistration() As EGprsRegistration
      Get
        Return mGprsRegistration
      End Get
    End Property
    <ComponentModel.Description("MHS connection")> Public ReadOnly Property MhsConnection() As EMhsConnection
      Get
        Return mMhsConnection
      End Get
    End Property

  End Class

  ''' <summary>
  ''' GPRS signal, temperature and voltage ratings from bytes 3 to 6; the summary is the signal
  ''' strength name.
  ''' </summary>
  <System.ComponentModel.TypeConverter(GetType(CGPRS.CGPRSTypeConverter))> Public Class CGPRS

    Public Class CGPRSTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CGPRS))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim GPRS As CGPRS
          GPRS = CType(value, CGPRS)
          Return GPRS.GprsSignalStrength.ToString
        End If
        Return Nothing
      End Function

    End Class

    ''' <summary>
    ''' Shared by signal strength (byte 3) and signal quality (byte 4).
    ''' </summary>
    Public Enum EGprsSignal As Integer
      none
      poor
      fair
      good
    End Enum
    ''' <summary>
    ''' Cast from byte 5 of GPRS frames.
    ''' </summary>
    Public Enum EGprsTemperature As Integer
      none
      normal
      low_warning
      low_shutdown
      high_warning
      high_shutdown
    End Enum
    ''' <summary>
    ''' Cast from byte 6 of GPRS frames.
    ''' </summary>
    Public Enum EGprsVoltage As Integer
      none
      normal
      low_shutdown
      high_warning
      high_shutdown
    End Enum

    Private mGprsSignalStrength As EGprsSignal
    Private mGprsSignalQuality As EGprsSignal
    Private mGprsTemperature As EGprsTemperature
    Private mGprsVoltage As EGprsVoltage

    Friend Sub New(ByVal GprsSignalStrength As EGprsSignal, ByVal GprsSignalQuality As EGprsSignal, ByVal GprsTemperature As EGprsTemperature, ByVal GprsVoltage As EGprsVoltage)
      mGprsSignalStrength = GprsSignalStrength
      mGprsSignalQuality = GprsSignalQuality
      mGprsTemperature = GprsTemperature
      mGprsVoltage = GprsVoltage
    End Sub

    <ComponentModel.Description("GPRS signal strength")> Public ReadOnly Property GprsSignalStrength() As EGprsSignal
      Get
        Return mGprsSignalStrength
      End Get
    End Property
    <ComponentModel.Description("GPRS signal quality")> Public ReadOnly Property GprsSignalQuality() As EGprsSignal
      Get
        Return mGprsSignalQuality
      End Get
    End Property
    <ComponentModel.Description("GPRS temperature")> Public ReadOnly Property GprsTemperature() As EGprsTemperature
      Get
        Return mGprsTemperature
      End Get
    End Property
    <ComponentModel.Description("GPRS voltage")> Public ReadOnly Property GprsVoltage() As EGprsVoltage
      Get
        Return mGprsVoltage
      End Get
    End Property

  End Class

  ''' <summary>
  ''' GPRS RSSI and BER as raw numbers from bytes 3 and 4; the summary shows the RSSI.
  ''' </summary>
  <System.ComponentModel.TypeConverter(GetType(CGPRS_SNR.CGPRS_SNRTypeConverter))> Public Class CGPRS_SNR

    Public Class CGPRS_SNRTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CGPRS_SNR))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim GPRS_SNR As CGPRS_SNR
          GPRS_SNR = CType(value, CGPRS_SNR)
          ' An RSSI of 255 is shown as unknown; every other value prints as the number.
          If GPRS_SNR.RSSI = 255 Then
            Return "unknown"
          Else
            Return GPRS_SNR.RSSI.ToString
          End If
        End If
        Return Nothing
      End Function

    End Class

    Private mRSSI As Integer
    Private mBER As Integer

    Friend Sub New(ByVal RSSI As Integer, ByVal BER As Integer)
      mRSSI = RSSI
      mBER = BER
    End Sub

    <ComponentModel.Description("GPRS received signal strength indication")> Public ReadOnly Property RSSI() As Integer
      Get
        Return mRSSI
      End Get
    End Property
    <ComponentModel.Description("GPRS bit error rate")> Public ReadOnly Property BER() As Integer
      Get
        Return mBER
      End Get
    End Property

  End Class

  ''' <summary>
  ''' Return slot data from a D2_return_capacity frame: threshold and current SNR, plus a count and
  ''' usable flag for each slot length.
  ''' </summary>
  <System.ComponentModel.TypeConverter(GetType(CD2ReturnCapacity.CD2ReturnCapacityTypeConverter))> Public Class CD2ReturnCapacity

    Public Class CD2ReturnCapacityTypeConverter
      Inherits System.ComponentModel.TypeConverter

      Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
      End Function

      Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return System.ComponentModel.TypeDescriptor.GetProperties(GetType(CD2ReturnCapacity))
      End Function

      Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        If destinationType.Equals(GetType(String)) Then Return True
        Return False
      End Function

      ''' <summary>
      ''' Lists the usable slot lengths, such as '2.5s, 10s', or 'none' when no flag is set. The
      ''' channel counts are not shown.
      ''' </summary>
      Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
          Dim CD2ReturnCapacity As CD2ReturnCapacity, Text As System.Text.StringBuilder
          CD2ReturnCapacity = CType(value, CD2ReturnCapacity)
          Text = New System.Text.StringBuilder
          If CD2ReturnCapacity.Slot2_5sUsable Then Text.Append("2.5s")
          If CD2ReturnCapacity.Slot5sUsable Then
            If Text.Length > 0 Then Text.Append(", ")
            Text.Append("5s")
          End If
          If CD2ReturnCapacity.Slot10sUsable Then
            If Text.Length > 0 Then Text.Append(", ")
            Text.Append("10s")
          End If
          If Text.Length = 0 Then Text.Append("none")
          Return Text.ToString
        End If
        Return Nothing
      End Function

    End Class

    Private mQOS_SNR As Integer
    Private mSNR As Integer
    Private mSlot2_5Sec As Boolean
    Private mSlot5Sec As Boolean
    Private mSlot10Sec As Boolean
    Private mSlot2_5SecCount As Integer
    Private mSlot5SecCount As Integer
    Private mSlot10SecCount As Integer

    ''' <summary>
    ''' Each count comes before its flag, pairing the value from bits 0 to 6 with bit 7 of the same
    ''' byte.
    ''' </summary>
    Friend Sub New(ByVal QOS_SNR As Integer, ByVal SNR As Integer, ByVal Slot2_5SecCount As Integer, ByVal Slot2_5Sec As Boolean, ByVal Slot5SecCount As Integer, ByVal Slot5Sec As Boolean, ByVal Slot10SecCount As Integer, ByVal Slot10Sec As Boolean)
      mQOS_SNR = QOS_SNR
      mSNR = SNR
      mSlot2_5SecCount = Slot2_5SecCount
      mSlot2_5Sec = Slot2_5Sec
      mSlot5SecCount = Slot5SecCount
      mSlot5Sec = Slot5Sec
      mSlot10SecCount = Slot10SecCount
      mSlot10Sec = Slot10Sec
    End Sub

    ''' <summary>
    ''' Byte 5 of the frame.
    ''' </summary>
    <ComponentModel.Description("Threshold signal to noise ratio below which only 10 second slot channels will be used")> Public ReadOnly Property SignalThreshold() As Integer
      Get
        Return mQOS_SNR
      End Get
    End Property
    ''' <summary>
    ''' Byte 6 of the frame.
    ''' </summary>
    <ComponentModel.Description("Instantaneous signal to noise ratio in decibels (for comparison to threshold)")> Public ReadOnly Property SignalCurrent() As Integer
      Get
        Return mSNR
      End Get
    End Property
    <ComponentModel.Description("Indicates whether 2.5 second slot channels will be used")> Public ReadOnly Property Slot2_5sUsable() As Boolean
      Get
        Return mSlot2_5Sec
      End Get
    End Property
    <ComponentModel.Description("Indicates whether 5 second slot (extended burst) channels will be used")> Public ReadOnly Property Slot5sUsable() As Boolean
      Get
        Return mSlot5Sec
      End Get
    End Property
    <ComponentModel.Description("Indicates whether 10 second slot channels will be used")> Public ReadOnly Property Slot10sUsable() As Boolean
      Get
        Return mSlot10Sec
      End Get
    End Property
    <ComponentModel.Description("The number of 2.5 second slot channels present")> Public ReadOnly Property Slot2_5sChannels() As Integer
      Get
        Return mSlot2_5SecCount
      End Get
    End Property
    <ComponentModel.Description("The number of 5 second slot (extended burst) channels present")> Public ReadOnly Property Slot5sChannels() As Integer
      Get
        Return mSlot5SecCount
      End Get
    End Property
    <ComponentModel.Description("The number of 10 second slot channels present")> Public ReadOnly Property Slot10sChannels() As Integer
      Get
        Return mSlot10SecCount
      End Get
    End Property

  End Class


#End Region

End Class
