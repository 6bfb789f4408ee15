''' <summary>
''' Decodes a poll reply from a message into position, sensor, I/O line, alarm and flag values by
''' handing its control word, address, descriptor, user data and reply flag to DMR_pollDecode as a
''' long burst. Decoding happens only when IsDecodable accepts the message: the descriptor's top two
''' bits must be 128, and its low six bits, kept as PollType, must be 7 to 14 or 16 to 21. For
''' example, descriptor 137 gives type 9 and is decoded. Otherwise every property keeps its zero
''' default. A failed decode throws CDapException with DAP_ERR_INTERNAL. Altitude, temperature,
''' speed and heading round to Integer, or become 0 if conversion fails.
''' </summary>
Public Class CDmrPollDecode

#Region "Private Data Memebers mbrs"
    Private mPollType As Integer
    Private mPollMessage As Dapc.PollMessage
#End Region

#Region "Methods"
    Public Sub New(ByVal DapMessage As CDapMessage)
        MyBase.New()
        If IsDecodable(DapMessage) Then
            With DapMessage
                If Dapc.DMR_pollDecode(Dapc.EBurst.Long, _
                 CByte(.ControlWord), _
                 CByte(.DestinationAddress), _
                 CByte(.MessageDescriptor), _
                 .UserDataBytes, _
                 .ReplyRequested, _
                 mPollMessage) Then
                    mPollType = .MessageDescriptor And 63
                Else
                    Throw New CDapException(EReturnCode.DAP_ERR_INTERNAL, _
                     EResponseCode.OK)

                End If
            End With
        End If

    End Sub

    Public Shared Function IsDecodable(ByVal DapMessage As CDapMessage) As Boolean
        If (DapMessage.MessageDescriptor And 192) = 128 Then
            Select Case (DapMessage.MessageDescriptor And 63)
                Case 7L To 14L, 16L To 21L
                    Return True
                Case 15
                    Return False
            End Select
        End If

    End Function

#End Region

#Region "Properties"
    Public ReadOnly Property PollType() As Integer
        Get
            Return mPollType
        End Get
    End Property
    Public ReadOnly Property Latitude() As Double
        Get
            Return Me.mPollMessage.latitude
        End Get
    End Property

    Public ReadOnly Property Longitude() As Double
        Get
            Return Me.mPollMessage.longitude
        End Get
    End Property

    Public ReadOnly Property Altitude() As Integer
        Get
            Dim ReturnValue As Integer
            Try
                ReturnValue = CInt(Me.mPollMessage.altitude)
            Catch ex As System.Exception
                ReturnValue = 0
            End Try
            Return ReturnValue
        End Get
    End Property

    Public ReadOnly Property Temperature() As Integer
        Get
            Dim ReturnValue As Integer
            Try
                ReturnValue = CInt(Me.mPollMessage.temperature)
            Catch ex As System.Exception
                ReturnValue = 0
            End Try
            Return ReturnValue
        End Get
    End Property

    Public ReadOnly Property BatteryVolts() As Double
        Get
            Return Me.mPollMessage.batteryVolts
        End Get
    End Property

    Public ReadOnly Property BatteryVoltsDiff() As Double
        Get
            Return Me.mPollMessage.batteryVoltDiff
        End Get
    End Property

    Public ReadOnly Property Speed() As Integer
        Get
            Dim ReturnValue As Integer
            Try
                ReturnValue = CInt(Me.mPollMessage.speed)
            Catch ex As System.Exception
                ReturnValue = 0
            End Try
            Return ReturnValue
        End Get
    End Property

    Public ReadOnly Property Heading() As Integer
        Get
            Dim ReturnValue As Integer
            Try
                ReturnValue = CInt(Me.mPollMessage.heading)
            Catch ex As System.Exception
                ReturnValue = 0
            End Try
            Return ReturnValue
        End Get
    End Property

    Public ReadOnly Property Line1() As Dapc.lineIO
        Get
            Return mPollMessage.line1
        End Get
    End Property

    Public ReadOnly Property Line2() As Dapc.lineIO
        Get
            Return mPollMessage.line2
        End Get
    End Property

    Public ReadOnly Property Line3() As Dapc.lineIO
        Get
            Return mPollMessage.line3
        End Get
    End Property

    Public ReadOnly Property Line4() As Dapc.lineIO
        Get
            Return mPollMessage.line4
        End Get
    End Property

    Public ReadOnly Property AlarmC() As Boolean
        Get
            Return mPollMessage.alarm_C_state
        End Get
    End Property

    Public ReadOnly Property AlarmD() As Boolean
        Get
            Return mPollMessage.alarm_D_state
        End Get
    End Property

    Public ReadOnly Property AlarmE() As Boolean
        Get
            Return mPollMessage.alarm_E_state
        End Get
    End Property

    Public ReadOnly Property AlarmF() As Boolean
        Get
            Return mPollMessage.alarm_F_state
        End Get
    End Property

    Public ReadOnly Property OperationalMode() As Integer
        Get
            Return mPollMessage.operationalMode
        End Get
    End Property

    Public ReadOnly Property ActiveSchedule() As Integer
        Get
            Return mPollMessage.activeSchedule
        End Get
    End Property

    Public ReadOnly Property BatteryError() As Boolean
        Get
            Return mPollMessage.batteryErrorFlag
        End Get
    End Property

    Public ReadOnly Property TimeSyncError() As Boolean
        Get
            Return mPollMessage.timeSynchErrorFlag
        End Get
    End Property

    Public ReadOnly Property Time() As Integer
        Get
            Return System.Convert.ToInt32(mPollMessage.time)
        End Get
    End Property

    Public ReadOnly Property UserFlag0() As Boolean
        Get
            Return mPollMessage.user_flag0
        End Get
    End Property

    Public ReadOnly Property UserFlag1() As Boolean
        Get
            Return mPollMessage.user_flag1
        End Get
    End Property
#End Region

End Class
