' Holds one device's configuration as 1024 parameter values, with a per-build table of defaults
' and usage levels, and turns it into a text programming script. Each index below 256 is split
' over two 32-bit arrays. Indexes from 256 up live in one 64-bit array. The default table is built
' from the current Stream and BuildNumber and decides which values count as default, used and
' writable. WriteScript reads those flags together with the install modes, non-volatile entries,
' data-log erase flag and holidays to emit commands in a fixed order: factory reset, changed
' parameters, save, optional blocks, then restart.
Imports System.IO
Imports System.Data.SqlServerCe

Imports EllaNex.Utilities.CUtilities

Public Class CParameters
    '=================================
    ' CONSTANTS
    '=================================
    Public Const PARAMETER_COUNT As Integer = 1024

    ''' <summary>
    ''' Low 32 bits of parameters 0 to 255 (upper bound 255 gives 256 entries); mHighValues holds
    ''' the matching high 32 bits, and with mExtendedValues (768 entries for 256 to 1023) the three
    ''' arrays cover PARAMETER_COUNT.
    ''' </summary>
    Private mValues(255) As UInteger
    Private mHighValues(255) As UInteger
    Private mExtendedValues(767) As ULong
    ''' <summary>
    ''' The 65535 initializer never survives construction, because every constructor assigns
    ''' mBuildNumber before Init.
    ''' </summary>
    Private mBuildNumber As Integer = 65535
    ''' <summary>
    ''' Stream and mBuildNumber together select the default table built in InitDefaults.
    ''' </summary>
    Private mStream As Integer
    ''' <summary>
    ''' Written as the opmode argument near the start of WriteScript; mPostInstallMode is written as
    ''' the opmode just before the restart.
    ''' </summary>
    Private mPreInstallMode As Integer
    Private mPostInstallMode As Integer
    ''' <summary>
    ''' Left as Nothing by every constructor; WriteScript skips the non-volatile block when it is
    ''' Nothing or empty.
    ''' </summary>
    Private mNonvolatiles As List(Of CNonVolatile)
    Private mEraseDataLog As Boolean
    Private mUsePasswords As Boolean
    Private mPasswords As List(Of UInteger)
    Private mUseISNs As Boolean
    Private mISNs As List(Of UInteger)
    ''' <summary>
    ''' WriteScript reads only Month and Day from these entries, so the year has no effect on the
    ''' holiday masks.
    ''' </summary>
    Private mHolidays As List(Of DateTime)
    ''' <summary>
    ''' Built only by InitDefaults, so it always reflects Stream and BuildNumber as they were at
    ''' that call; setting those properties directly does not rebuild it.
    ''' </summary>
    Private mParameterDefaults As CParameterDefaults

    ''' <summary>
    ''' Uses stream 0, build 0 for the default table.
    ''' </summary>
    Public Sub New()
        mStream = 0
        mBuildNumber = 0
        Init()
    End Sub

    ''' <summary>
    ''' Initialises every parameter to the defaults of the given stream and build.
    ''' </summary>
    Public Sub New(ByVal Stream As Integer, ByVal BuildNumber As Integer)
        mStream = Stream
        mBuildNumber = BuildNumber
        Init()
    End Sub

    ''' <summary>
    ''' Takes the stream and build of the last entry returned by GetBuildDescriptions; an empty list
    ''' would make Builds.Count - 1 equal -1 and throw.
    ''' </summary>
    Public Sub New(ByVal HighestVersion As Boolean)
        Dim Builds As List(Of CBuildDescription) = CParameterDefaults.GetBuildDescriptions()
        mStream = Builds(Builds.Count - 1).Stream
        mBuildNumber = Builds(Builds.Count - 1).BuildNumber
        Init()
    End Sub

    ''' <summary>
    ''' The order is required: ResetAll reads mParameterDefaults, so InitDefaults must run first,
    ''' and InitBasic runs last so its two values overwrite the defaults just loaded.
    ''' </summary>
    Private Sub Init()
        InitDefaults()
        ResetAll()
        InitBasic()
    End Sub

    ''' <summary>
    ''' Returns the live array, not a copy, so callers writing into it change parameters directly; a
    ''' replacement shorter than 256 entries makes GetParameter, SetParameter and ClearAll fail on
    ''' the missing indexes.
    ''' </summary>
    Public Property Values() As UInteger()
        Get
            Return mValues
        End Get
        Set(ByVal value As UInteger())
            mValues = value
        End Set
    End Property

    Public Property HighValues() As UInteger()
        Get
            Return mHighValues
        End Get
        Set(ByVal value As UInteger())
            mHighValues = value
        End Set
    End Property

    Public Property ExtendedValues() As ULong()
        Get
            Return mExtendedValues
        End Get
        Set(ByVal value As ULong())
            mExtendedValues = value
        End Set
    End Property

    Public Property BuildNumber() As Integer
        Get
            Return mBuildNumber
        End Get
        Set(ByVal value As Integer)
            mBuildNumber = value
        End Set
    End Property

    Public Property Stream() As Integer
        Get
            Return mStream
        End Get
        Set(ByVal value As Integer)
            mStream = value
        End Set
    End Property

    Public Property PreInstallMode() As Integer
        Get
            Return mPreInstallMode
        End Get
        Set(ByVal value As Integer)
            mPreInstallMode = value
        End Set
    End Property

    Public Property PostInstallMode() As Integer
        Get
            Return mPostInstallMode
        End Get
        Set(ByVal value As Integer)
            mPostInstallMode = value
        End Set
    End Property

    Public Property NonVolatiles() As List(Of CNonVolatile)
        Get
            Return mNonvolatiles
        End Get
        Set(ByVal value As List(Of CNonVolatile))
            mNonvolatiles = value
        End Set
    End Property

    Public Property EraseDataLog() As Boolean
        Get
            Return mEraseDataLog
        End Get
        Set(ByVal value As Boolean)
            mEraseDataLog = value
        End Set
    End Property

    Public Property UsePasswords() As Boolean
        Get
            Return mUsePasswords
        End Get
        Set(ByVal value As Boolean)
            mUsePasswords = value
        End Set
    End Property

    Public Property Passwords() As List(Of UInteger)
        Get
            Return mPasswords
        End Get
        Set(ByVal value As List(Of UInteger))
            mPasswords = value
        End Set
    End Property

    Public Property UseISNs() As Boolean
        Get
            Return mUseISNs
        End Get
        Set(ByVal value As Boolean)
            mUseISNs = value
        End Set
    End Property

    Public Property ISNs() As List(Of UInteger)
        Get
            Return mISNs
        End Get
        Set(ByVal value As List(Of UInteger))
            mISNs = value
        End Set
    End Property

    Public Property Holidays() As List(Of DateTime)
        Get
            Return mHolidays
        End Get
        Set(ByVal value As List(Of DateTime))
            mHolidays = value
        End Set
    End Property

    ''' <summary>
    ''' Default indexer, so obj(Index) reads or writes any of the 1024 parameters; it is
    ''' Overridable, and Reset, IsDefault, AdjustBuild and WriteScript all go through it.
    ''' </summary>
    Default Public Overridable Property Parameter(ByVal Index As Integer) As ULong
        Get
            Return GetParameter(Index)
        End Get
        Set(ByVal value As ULong)
            SetParameter(Index, value)
        End Set
    End Property

    ''' <summary>
    ''' Index 0 to 255 passes that index's HighValues and Values entries to UInt32sToUInt64; index
    ''' 256 to 1023 maps to ExtendedValues(Index - 256), e.g. 300 reads entry 44. Any index outside
    ''' 0 to 1023 throws an out-of-range exception.
    ''' </summary>
    Private Function GetParameter(ByVal Index As Integer) As ULong
        If Index < 256 Then
            Return UInt32sToUInt64(HighValues(Index), Values(Index))
        End If
        Return ExtendedValues(Index - 256)
    End Function

    ''' <summary>
    ''' Mirror of GetParameter: below 256, UInt64ToUInt32s receives Value with that index's
    ''' HighValues and Values entries; otherwise the whole 64-bit value goes into
    ''' ExtendedValues(Index - 256).
    ''' </summary>
    Private Sub SetParameter(ByVal Index As Integer, ByVal Value As ULong)
        If Index < 256 Then
            UInt64ToUInt32s(Value, HighValues(Index), Values(Index))
        Else
            ExtendedValues(Index - 256) = Value
        End If
    End Sub

    ''' <summary>
    ''' Value from the default table for the current stream and build, not the stored value.
    ''' </summary>
    Public ReadOnly Property DefaultParameter(ByVal Index As Integer) As ULong
        Get
            Return mParameterDefaults.Value(Index)
        End Get
    End Property

    ''' <summary>
    ''' True when the default table's indexer reports this index as in use for the current build.
    ''' </summary>
    Public ReadOnly Property IsUsed(ByVal Index As Integer) As Boolean
        Get
            Return mParameterDefaults(Index)
        End Get
    End Property

    ''' <summary>
    ''' Writable means in use and with a write level of 2 or less; WriteScript emits only parameters
    ''' that pass this test.
    ''' </summary>
    Public ReadOnly Property IsWritable(ByVal Index As Integer) As Boolean
        Get
            Return mParameterDefaults(Index) AndAlso mParameterDefaults.WriteLevel(Index) <= 2
        End Get
    End Property

    ''' <summary>
    ''' Same rule as IsWritable but on the read level: unused or with a read level above 2 gives
    ''' False.
    ''' </summary>
    Public ReadOnly Property IsReadable(ByVal Index As Integer) As Boolean
        Get
            If Not mParameterDefaults(Index) OrElse mParameterDefaults.ReadLevel(Index) > 2 Then
                Return False
            End If
            Return True
        End Get
    End Property

    Public ReadOnly Property IsDefault(ByVal Index As Integer) As Boolean
        Get
            ' Compares the stored value, read through the overridable indexer, with the build
            ' default; equal gives True.
            Return Me(Index).CompareTo(mParameterDefaults.Value(Index)) = 0
        End Get
    End Property

    ''' <summary>
    ''' Picks the script format in WriteScript: extended builds get setextprm with a 4-digit index
    ''' and 16-digit value, others setprm with a 2-digit index and 8-digit value.
    ''' </summary>
    Public ReadOnly Property IsExtended() As Boolean
        Get
            Return mParameterDefaults.Extended
        End Get
    End Property

    Public ReadOnly Property IsActionExtended() As Boolean
        Get
            Return mParameterDefaults.ActionExtended
        End Get
    End Property

    ''' <summary>
    ''' True only for indexes in the listed ranges or for 175. For example 150 (in 144 to 159), 300
    ''' (in 288 to 495) and 600 (in 528 to 703) give True, while 170, 500 and 800 fall in no range
    ''' and give False.
    ''' </summary>
    Public ReadOnly Property IsScript(ByVal Index As Integer) As Boolean
        Get
            If Index >= 128 AndAlso Index <= 143 Then
                Return True
            End If
            If Index >= 192 AndAlso Index <= 207 Then
                Return True
            End If
            If Index >= 400 AndAlso Index <= 495 Then
                Return True
            End If
            If Index >= 144 AndAlso Index <= 159 Then
                Return True
            End If
            If Index >= 528 AndAlso Index <= 575 Then
                Return True
            End If
            If Index >= 112 AndAlso Index <= 127 Then
                Return True
            End If
            If Index >= 176 AndAlso Index <= 191 Then
                Return True
            End If
            If Index >= 288 AndAlso Index <= 495 Then
                Return True
            End If
            If Index >= 528 AndAlso Index <= 703 Then
                Return True
            End If
            If Index = 175 Then
                Return True
            End If
            Return False
        End Get
    End Property

    Private Function FindBuildDescription() As CBuildDescription
        Return CParameterDefaults.FindBuildDescription(Stream, BuildNumber)
    End Function

    ''' <summary>
    ''' Restores one parameter through the overridable indexer.
    ''' </summary>
    Public Overridable Sub Reset(ByVal Index As Integer)
        Me(Index) = mParameterDefaults.Value(Index)
    End Sub

    ''' <summary>
    ''' Writes through SetParameter directly instead of the overridable indexer, and runs from Init
    ''' during construction.
    ''' </summary>
    Public Sub ResetAll()
        For Index As Integer = 0 To PARAMETER_COUNT - 1
            SetParameter(Index, mParameterDefaults.Value(Index))
        Next
    End Sub

    ''' <summary>
    ''' Zeroes all 1024 values without touching the defaults or any other setting; counts are fixed
    ''' at 256, 256 and 768, so shorter replacement arrays make it throw.
    ''' </summary>
    Public Sub ClearAll()
        Array.Clear(Values, 0, 256)
        Array.Clear(HighValues, 0, 256)
        Array.Clear(ExtendedValues, 0, 768)
    End Sub

    ''' <summary>
    ''' Remaps specific stream/build pairs to other build numbers (for example stream 1 build 600
    ''' becomes 826, stream 0 build 0 becomes 1593) and leaves any other pair as it is. Stored
    ''' values stay unchanged; only the default table is rebuilt for the resulting build.
    ''' </summary>
    Public Sub FixBuild()
        Select Case Stream
            Case 0
                Select Case BuildNumber
                    Case 0
                        BuildNumber = 1593
                    Case 1632
                        BuildNumber = 1633
                    Case 1685
                        BuildNumber = 1808
                End Select
            Case 1
                Select Case BuildNumber
                    Case 444
                        BuildNumber = 445
                    Case 600
                        BuildNumber = 826
                End Select
            Case 2
                Select Case BuildNumber
                    Case 1143
                        BuildNumber = 1249
                End Select
        End Select
        InitDefaults()
    End Sub

    ''' <summary>
    ''' Call this after changing Stream or BuildNumber directly, otherwise IsDefault, IsWritable and
    ''' WriteScript keep using the old build's table.
    ''' </summary>
    Public Sub InitDefaults()
        mParameterDefaults = New CParameterDefaults(Stream, BuildNumber)
    End Sub

    ''' <summary>
    ''' Writes only the low 32-bit Values entries for AutoNotification0 and AutoNotification1
    ''' (indexes 69 and 70); their HighValues entries keep whatever was there.
    ''' </summary>
    Public Sub InitBasic()
        Values(EParm.AutoNotification0) = Convert.ToUInt32(124453663)
        Values(EParm.AutoNotification1) = Convert.ToUInt32(517791167)
    End Sub

    ''' <summary>
    ''' Moves to another build while keeping customisations. A value equal to the old default, or
    ''' one the new build does not use, takes the new default; any other value is kept. IsDefault
    ''' inside the loop still compares against the old table, so InitDefaults must run only after
    ''' the loop. The arguments are given as build then stream, but CParameterDefaults takes stream
    ''' then build.
    ''' </summary>
    Public Sub AdjustBuild(ByVal NewBuildNumber As Integer, ByVal NewStream As Integer)
        Dim NewDefaults As New CParameterDefaults(NewStream, NewBuildNumber)
        For Index As Integer = 0 To PARAMETER_COUNT - 1
            If IsDefault(Index) OrElse Not NewDefaults(Index) Then
                Me(Index) = NewDefaults.Value(Index)
            End If
        Next
        BuildNumber = NewBuildNumber
        Stream = NewStream
        InitDefaults()
    End Sub

    ''' <summary>
    ''' Emits the whole programming script in a fixed order: access and factory-default commands
    ''' with the pre-install opmode, each changed writable parameter, a save, then the optional
    ''' non-volatile, data-log and holiday blocks, and finally the post-install opmode and restart.
    ''' Password is written as 8 hex digits.
    ''' </summary>
    Public Sub WriteScript(ByVal s As StreamWriter, ByVal Password As UInteger)
        s.WriteLine("# restore factory defaults")
        s.WriteLine("log starting script programming")
        s.WriteLine(String.Format("access 2 {0:x8}", Password))
        s.WriteLine("dfltprm 207 0")
        s.WriteLine(String.Format("opmode {0}", mPreInstallMode))
        s.WriteLine("wrport 9 e 10 ff ff")
        s.WriteLine()
        s.WriteLine("# configure parameters")
        ' Read once so every parameter line in this script uses the same format.
        Dim Extended As Boolean = IsExtended
        For Index As Integer = 0 To PARAMETER_COUNT - 1
            ' Parameters still at their build default are skipped, so the factory-default command
            ' plus these lines gives the configured state; e.g. index 69 holding 31 in a
            ' non-extended build gives "setprm 45 0000001f".
            If Not IsDefault(Index) AndAlso IsWritable(Index) Then
                If Extended Then
                    s.WriteLine(String.Format("setextprm {0:x4} {1:x16}", Index, Me(Index)))
                Else
                    s.WriteLine(String.Format("setprm {0:x2} {1:x8}", Index, Me(Index)))
                End If
            End If
        Next
        s.WriteLine()
        s.WriteLine("# save parameters")
        s.WriteLine("saveprm 7 0")

        If mNonvolatiles IsNot Nothing AndAlso mNonvolatiles.Count > 0 Then
            s.WriteLine()
            s.WriteLine("# non-volatile variables")
            Dim ScratchpadWritten As Boolean = False
            For Each NonVolatile As CNonVolatile In mNonvolatiles
                Select Case NonVolatile.Type
                    Case CNonVolatile.ENonVolatileType.Scratchpad
                        Dim Base As Integer
                        Dim Address As Integer
                        ' Scratchpad indexes 0 to 31 map to addresses from 80 and higher ones to
                        ' addresses from 192: index 5 gives 85 (hex 55) and index 33 gives 193
                        ' (hex c1).
                        If NonVolatile.Index > 31 Then
                            Base = 192
                            Address = Base + (NonVolatile.Index - 32)
                        Else
                            Base = 80
                            Address = Base + NonVolatile.Index
                        End If
                        ' The value is written as four bytes, most significant first, each as two
                        ' hex digits.
                        s.WriteLine(String.Format("wrport 6 {0:x2} 20 {1:x2} {2:x2} {3:x2} {4:x2}", _
                            Address, _
                            (NonVolatile.Value >> 24) And 255, _
                            (NonVolatile.Value >> 16) And 255, _
                            (NonVolatile.Value >> 8) And 255, _
                            NonVolatile.Value And 255))
                        ' Noted so that one closing command follows all scratchpad writes instead
                        ' of one per entry.
                        ScratchpadWritten = True
                    Case CNonVolatile.ENonVolatileType.Flag
                        ' Flags go to address 19 + Index and keep only bit 0 of the value.
                        s.WriteLine(String.Format("wrport 9 {0:x2} 8 {1:x2}", 19 + NonVolatile.Index, NonVolatile.Value And 1))
                    Case CNonVolatile.ENonVolatileType.Parameter
                        ' Non-volatile parameters go to address 26 + Index and keep only the low 4
                        ' bits of the value.
                        s.WriteLine(String.Format("wrport 9 {0:x2} 8 {1:x2}", 26 + NonVolatile.Index, NonVolatile.Value And 15))
                End Select
            Next
            If ScratchpadWritten Then
                s.WriteLine("wrport 6 2c 8 0")
            End If
        End If

        If mEraseDataLog Then
            s.WriteLine()
            s.WriteLine("# erase data log")
            s.WriteLine("wrport b 1 10 a5 5a")
        End If

        If Holidays IsNot Nothing AndAlso Holidays.Count > 0 Then
            s.WriteLine()
            s.WriteLine("# curfew holidays")
            ' Month runs from 0 to 11 across both halves, so the first half covers January to June
            ' and the second July to December.
            Dim Month As Integer = 0
            Dim Masks(5) As Integer
            For Half As Integer = 0 To 1
                For Slot As Integer = 0 To 5
                    ' Each slot's mask is rebuilt from scratch, and every holiday in that month
                    ' sets bit Day - 1. For example holidays on 1 and 3 January give mask 5 for
                    ' the first slot, and 4 July gives mask 8 in slot 0 of the second half.
                    Masks(Slot) = 0
                    For Each Holiday As DateTime In Holidays
                        If Holiday.Month = Month + 1 Then
                            Masks(Slot) = Masks(Slot) Or (1 << (Holiday.Day - 1))
                        End If
                    Next
                    Month += 1
                Next
                ' Uses the TextWriter composite-format overload. Each half writes one line: "jan"
                ' or "jul", the constant 3f, then six hex masks for the six months of that half.
                s.WriteLine("setholiday {0} 3f {1:x} {2:x} {3:x} {4:x} {5:x} {6:x}", _
                    IIf(Half = 0, "jan", "jul"), Masks(0), Masks(1), Masks(2), Masks(3), Masks(4), Masks(5))
            Next
        End If

        s.WriteLine()
        s.WriteLine("# reset")
        ' Switches to the post-install mode only after everything above has been written and
        ' saved.
        s.WriteLine(String.Format("opmode {0}", mPostInstallMode))
        s.WriteLine("delay 3000")
        s.WriteLine("restart")
        s.WriteLine("log completed script programming")
    End Sub

    ''' <summary>
    ''' Names for parameter indexes in the same 0 to 1023 space used by the indexer; members from
    ''' 256 up are stored in ExtendedValues. A member without an explicit value takes the previous
    ''' value plus one, so SerialPortMode = 68 makes AutoNotification0 equal 69, which InitBasic
    ''' relies on.
    ''' </summary>
    Public Enum EParm
        '==============================================================================
        '0 to 31 device registration information
        '==============================================================================
        ISN          '0
        GISN1        '1 Group ISN 1
        GISN2        '2 Group ISN 2
        GISN3        '3 Group ISN 3
        GISN4        '4 Group ISN 4
        GID1         '5
        GID2         '6
        GID3         '7
        GID4         '8 Group ID 4
        Satellite    '9 Satellite ID
        PSN         '10 Previously Supported
        AORSControl '11
        AORSReporting '12
        AORSMode    '13
        AORSControl2  '14
                    '15-16 reserved
        ReceiverDoppler = 17 '17
        MobileAppliation    '18 Mobile Account / Application
        NetworkAccessDisabled  '19
        NetworkAccessBarred    '20
        DefaultAddress         '21
        DefaultDescriptor   '22
        DefaultControl      '23
        DefaultSlot         '24
        TxMessageRetryInterval '25
        TimerRandomization  '26
        GISN1Randomization  ' 27
        GISN2Randomization  ' 28
        GISN3Randomization  ' 29
        GISN4Randomization  '30
                            '31 reserved

        '==============================================================================
        '32 to 63 satellite configuration
        '==============================================================================
        SATConfig0 = 32
        SATConfig1   '33
        SATConfig2   '34
        SATConfig3   '35
        SATConfig4   '36
        SATConfig5   '37
        SATConfig6   '38
        SATConfig7   '39
        SATBB0       '40
        SATBB1       '41
        SATBB2       '42
        SATBB3       '43
        SATBB4       '44
        SATBB5       '45
        SATBB6       '46
        SATBB7       '47
        SATLimits0   '48
        SATLimits1   '49
        SATLimits2   '50
        SATLimits3   '51
        SATLimits4   '52
        SATLimits5   '53
        SATLimits6   '54
        SATLimits7   '55
                    '56-58 reserved

        '==============================================================================
        '59 to 63 basic service provider configuration
        '==============================================================================
        SPServiceID = 59 '59
        SPMode     '60 Various Service Provider setting
        AlarmNotify '61
        TimerNotify '62
        ActionNotify2 '63

        '==============================================================================
        '64 to 80 device configuration
        '==============================================================================
        UserPassword = 64 '64 Password for User
        ServiceProviderPassword    ' 65 Password for Service Provider
        RS232Configuration '66
        SerialPortMode = 68 '68
        AutoNotification0 '69
        AutoNotification1  '70
        RxMessageHandling  '71
        TxMessageHandling  '72
        RxMessageLifetime  '73
        TxMessageLifetime  '74
        ConsolePort        '75
        LEDControl   ' 76
        SerialPortActiveForceTime ' 77 MODEL 19xx/9xxx ONLY (MOBILE)
        TimerAlarmNotification '78
        ActionNotify1 '79 Various General Unit Configuration
        Schedule0 = 80   '80
        Schedule1     '81
        Schedule2     '82
        Schedule3     '83
        Schedule4     '84
        Schedule5     '85
        Schedule6     '86
        Schedule7    '87
        ScheduleReferenceOffset '88 MODEL 18xx/9xxx ONLY (ADVANCED)
        SyncDefault = 89 '89 MODEL 1xxx/9xxx ONLY (PILOT PLUS)
        SyncSchedule '90 MODEL 1xxx/9xxx ONLY (PILOT PLUS)
        DataLogUpload '91
        DataLogConfig '92
        DataLogRecord '93
                    '94-95 reserved
        PowerMode0 = 96 '96
        PowerMode1   '97
        PowerMode2   '98
        PowerMode3   '99
        DefaultLowPowerDuration '100
        LowBatteryThreshold ' 101
        LowTempThreshold '102
        HighTempThreshold '103
        AlarmsActivationRate '104
        TimersActivationRate '105
        PolledMessageTimeout '106 MODEL 1xxx/9xxx ONLY (PILOT PLUS)
        ForcedLowPowerTimeout '107
        OperationalMode0 = 108 '108 MODEL 1xxx/9xxx ONLY (PILOT PLUS)
        OperationalMode1    '109
        OperationalMode2    '110 MODEL 18xx/9xxx ONLY (ADVANCED)
        OperationalMode3    '111
        ''' <summary>
        ''' Explicit, so it does not shift the numbering of the members before or after it.
        ''' </summary>
        RandomNumber = 167  ' Random number (just above restricted) 

        '==============================================================================
        '112 to 175 main actions
        '==============================================================================
        Action00 = 112 '112
        ''' <summary>
        ''' Only the first entry of each block of actions, alarms, timers or transformers is named;
        ''' other entries are reached by adding an offset to it.
        ''' </summary>
        Action16 = 176  '176

        '==============================================================================
        '128 to 159 alarm definitions
        '==============================================================================
        AlarmControl00 = 128  '128
        AlarmThreshold00 = 129  ' 129
        AlarmControl08 = 192  '192
        AlarmThreshold08 = 193  ' 193

        '==============================================================================
        '144 to 159 timer definitions
        '==============================================================================
        Timer00 = 144  '144

        '==============================================================================
        '160 to 165 GPS configuration
        '==============================================================================
        GPSDataLifetime = 160 ' 160
        GPSCommMode    ' 161
        GPSRefLatitude ' 162
        GPSRefLongitude ' 163
        GPSRefAltitude ' 164
        GPSConfig ' 165

        '==============================================================================
        '172 to 175 I/O link configurations
        '==============================================================================
        GeofenceConfiguration = 166 ' 166
        IAMRelayPulseDuration = 168
        IAMRemoteDevice   '169
        IOLinesSetup1     '170
        IOLinesSetup2     '171
        IOLPPolling       '172
        IOLPWakeup1       '173
        IOLPWakeup2       '174
        ToneActions       '175

        '==============================================================================
        '208 to 255 Multiple use transformers
        '==============================================================================
        DataTransformer00 = 208 '208
        SPFeatures = 224   '224 (introduced in build 1101)
        AccessLevels       ' 225 (introduced in build b1132)
        ScriptID = 227    '227 (introduced in build 1121)
        ModbusControl    '228 (introduced in build 1121)
        AuxilliarySerial  '229
        SATConfig        '230 (introduced in build 1121)
        SATProhibit      '231 (introduced in build 1121)
        ApplicationController = 233 '233
        ExpansionModule   '234
        ModelInfo         '235 (introduced in build 1202)
        UserConfiguration = 237 '237
        EnhancedFeatures = 238   '238
        ''' <summary>
        ''' Jumps straight to 249; 239 to 248 and 250 have no member.
        ''' </summary>
        Heater = 249  '249 (introduced in build 1632)
                      ' 250 used for unit control

        '==============================================================================
        '256 to 287 event logging
        '==============================================================================
        StatusLogEnable = 256  ' 256
        StatusLogProhibit = 258  '258
        ErrorLogEnable = 260     '260
        ErrorLogProhibit = 262   '262
        StatusLogUpload = 264    '264
        ErrorLogUpload = 266     '266
        ''' <summary>
        ''' Only the even indexes 256 to 268 are named in this block.
        ''' </summary>
        PollLogUpload = 268   '268 introduced in build 1808

        '==============================================================================
        '272 to 287 data log transformers (when data log enabled)
        '==============================================================================
        DataTransformer16 = 272 '272

        '==============================================================================
        '288 to 494 action and response messaging
        '==============================================================================

        '==============================================================================
        '496 to 502 curfew holidays
        '==============================================================================
        CurfewSchedule0 = 496 '496
        CurfewSchedule1  '497
        CurfewSchedule2  '498
        CurfewSchedule3  '499
        CurfewSchedule4  '500
        CurfewSchedule5  '501
        CurfewSchedule6  '502
        LocalTimeOffset = 503 '503 (introduced in build 1416)
        DaylightSaving   '504 (introduced in build 1416)

        '605 to 672 reserved
        ActionLog1 = 508 '508 MODEL 18xx/9xxx ONLY (ADVANCED)
        ActionLog2      '509 MODEL 18xx/9xxx ONLY (ADVANCED)
        AlarmLog        '510 MODEL 18xx/9xxx ONLY (ADVANCED)
        TimerLog        '511 MODEL 18xx/9xxx ONLY (ADVANCED)
                        '512 to 703 reserved
        ActionNotify3 = 704
        ActionNotify4
        GPSJammingDetect = 768  ' GPS Jamming Detect 768
        GPSAccelConfig          ' 9xxx: GPS Accel Config 769   (introduced in build 1751)
        GPSAccelThreshold       ' 9xxx: GPS Accel Threshold 770(introduced in build 1751)
        GPSFilter               ' 9xxx: GPS NMEA Filter 771  (introduced in build 1956?)
        NMEARate                ' NMEA Rate 772              
        SPAdvancedFeatures = 800 ' 800 Used for advanced service provider features (Build 2006)
        BACNotification = 803   ' 9xxx: BAC Notification configuration 803 (build 1780?)
        BACMisc                 ' 9xxx: BAC Miscellaneous configuration 804 (build 1808?)
        LowPowerMisc            ' 9xxx: Low Power Miscellaneous Configuration 805  (introduced in build 1751)
        UnitControlMisc = 809   ' 9xxx: Unit Control Misc Config 809  (introduced in build 1414?)
        ''' <summary>
        ''' Both PIN members have explicit values, so renaming or reordering members around them
        ''' keeps 810 and 811.
        ''' </summary>
        GPRSPIN1 = 810          ' GPRS PIN 1 (introduced in build 1505) (renamed APN Username in build 1751)
        GPRSPIN2 = 811          ' GPRS PIN 2 (introduced in build 1505) (renamed APN Password in build 1751)

        '1008 to 1014 reserved
        GSMJammingThresholds = 1015  ' GSM Jamming threshold? Build 1652

        '==============================================================================
        'index names used by the parameter sheet (007), each the hex index of its property
        '==============================================================================
        nInmarsatSerialNumber = &H0
        SCSISN = &H0
        nLES_net_ID = &H5
        nLES_net_ID2 = &H6
        nLES_net_ID3 = &H7
        nLES_net_ID4 = &H8
        eNewSatelliteSel = &H9
        iPagerSubsetSel = &HA
        eAORSControl = &HB
        AORSReportingMode = &HC
        eAORSReporting = &HC
        eAORSMode = &HD
        eAORSControl2 = &HE
        eReceiverDoppler = &H11
        eMobileApplication = &H12
        eNetworkDisabledCfg = &H13
        rNetworkBarredStatus = &H14
        nDefaultDestination = &H15
        nDefaultDescr = &H16
        nDefaultCtrl = &H17
        nDefaultTxSlot = &H18
        tRetryInterval = &H19
        tTimerRandomize = &H1A
        tGroupRandomize1 = &H1B
        tGroupRandomize2 = &H1C
        nServiceID = &H3B
        nServiceMode = &H3C
        nRS232Configuration = &H42
        iSerialPortModeSel = &H44
        nRxMsgHandling = &H47
        nTxMsgHandling = &H48
        wConsolePort = &H4B
        bLEDBehavior = &H4C
        Schedule0Config = &H50
        Schedule0Period = &H50
        Schedule0Offset = &H58
        ScheduleOffsetSecs = &H58
        SCSConfig = &H5A
        eDataLogTransport = &H5B
        eDataLogConfig = &H5C
        iDataLogConfig = &H5C
        eDataLogControl = &H5D
        LowPowerDisable1 = &H6C
        LowPowerDisable2 = &H6D
        LowPowerDisable3 = &H6E
        LowPowerDisable4 = &H6F
        nGPSDataLifetime = &HA0
        iGPSCommMode = &HA1
        eGPSConfig = &HA5
        eGeofenceConfig = &HA6
        iRandomNumber = &HA7
        iIAMRemoteDevice = &HA9
        iIOLinesSetup2 = &HAB
        tToneActions = &HAF
        iSPFeatures = &HE0
        iAccessLevels = &HE1
        iModbusControl = &HE4
        iAuxilliarySerial = &HE5
        iServiceConfig = &HE6
        iApplicationController = &HE9
        iExpansionModules = &HEA
        iModelInfo = &HEB
        iUserConfiguration = &HED
        iEnhancedFeatures = &HEE
        iHeater = &HF9
        eStatusLogConfig = &H100
        eErrorLogConfig = &H104
        eStatusLogUpload = &H108
        eErrorLogUpload = &H10A
        ePollLogUpload = &H10C
        iLocalTimeOffset = &H1F7
        ''' <summary>
        ''' The numeric names carry their index in hex: 1FC is 508, the same index as ActionLog1.
        ''' </summary>
        x1FC_ActionLog1Config = &H1FC
        x1FD_ActionLog2Config = &H1FD
        x1FE_AlarmLogConfig = &H1FE
        x1FF_TimerLogConfig = &H1FF
        ''' <summary>
        ''' 300 hex is 768, the same index as GPSJammingDetect, so it is stored in ExtendedValues
        ''' entry 512.
        ''' </summary>
        iGPSJammingDetect = &H300
        iGPSAccelerometer = &H301
        iGPSThreshold = &H302
        iGPSFilter = &H303
        iNMEARate = &H304
        x0320_Reserved = &H320
        iBACMiscHandling = &H324
        iLowPowerMisc = &H325
        x03f7_Reserved = &H3F7
    End Enum
End Class
