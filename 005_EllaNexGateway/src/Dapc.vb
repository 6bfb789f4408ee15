' Managed declarations for the native dapc2.dll interface: constants, enums, structures laid out
' to match the library's records, callback delegates and Declare bindings. Fixed-size text and
' byte fields carry MarshalAs SizeConst values, so each structure marshals to a fixed size.
' XmlIgnore keeps pointers and raw buffers out of XML serialization. Sessions are IntPtr handles
' created through DAP_create_session and passed to every session-level function. Each operation
' pairs an _init routine with an _exec function that take the same combined record ByRef, and
' DAP_initiate_delivery_exec also takes the message and notification delegates.
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization

Public Module Dapc

#Region "constants"

    ''' <summary>
    ''' Passed by DAP_create_session to DAP_create_session_v, where it narrows to Short; &amp;H200
    ''' is 512.
    ''' </summary>
    Public Const DAP_API_VERSION As Integer = &H200

    Public Const DAP_MESSAGE_START_CHAR As Integer = 2 ' STX - text start 
    Public Const DAP_MESSAGE_END_CHAR As Integer = 3 ' ETX - text end 

    Public Const DAP_SEPCHAR As Char = "/"c ' field separator

    ''' <summary>
    ''' No-value markers: CDapNotification.MessageNumberValid compares message_number with
    ''' MessageNumberNone, so -1 means no message number, while a lifetime of 0 means none.
    ''' </summary>
    Public Const MessageNumberNone As Integer = -1
    Public Const SubmessageCounterNone As Integer = -1
    Public Const LifetimeNone As Integer = 0

#End Region

#Region "Dapc types"

    ''' <summary>
    ''' Burst kind handed to DMR_pollDecode; CDmrPollDecode passes Long, the only member not marked
    ''' internal.
    ''' </summary>
    Public Enum EBurst
        None = -1   '     'internal use only
        [Short] = 0     'internal use only
        [Long] = 1
    End Enum

    ''' <summary>
    ''' Three-state flag kept distinct from Boolean: None (-1) and False both differ from True, so
    ''' CDapMessage.ReplyRequested tests for True explicitly.
    ''' </summary>
    Public Enum EDapBoolean
        None = -1
        [False] = 0
        [True] = 1
    End Enum

    Public Enum EDapConnect
        TCP = 0
        SSL = 1
        XML = &H10    '16
    End Enum

    Public Enum EDapVersion
        DAP_A = 0
        DAP_B = 1
    End Enum

    Public Enum ERegistrationRequest
        None = 0
        Authentication = 1
        RequestDelivery = 2
    End Enum

#End Region

#Region "Structures"
    ''' <summary>
    ''' Mirrors the C struct tm layout, with years counted from 1900 and months from 0. Every field
    ''' is XmlIgnore'd, so XML serialization carries only the Date property.
    ''' </summary>
    Public Structure tm
        <XmlIgnore()> Dim tm_sec As Integer   ' seconds 
        <XmlIgnore()> Dim tm_min As Integer   ' minutes 
        <XmlIgnore()> Dim tm_hour As Integer  ' hours 
        <XmlIgnore()> Dim tm_mday As Integer  ' day of the month 
        <XmlIgnore()> Dim tm_mon As Integer   ' month 
        <XmlIgnore()> Dim tm_year As Integer  ' year 
        <XmlIgnore()> Dim tm_wday As Integer  ' day of the week 
        <XmlIgnore()> Dim tm_yday As Integer  ' day in the year 
        <XmlIgnore()> Dim tm_isdst As Integer ' daylight saving time 

        Public Property [Date]() As Date
            Get
                ' A stored year below 100, that is before 2000, reads back as Date's default
                ' value. This covers the all-zero state the setter writes for Nothing, so Nothing
                ' round-trips, but any real date before 2000 also comes back as Nothing.
                If Me.tm_year < 100 Then
                    Return Nothing
                End If
                ' tm_year gains 1900 and tm_mon gains 1, so tm_mon 0 is month 1. tm_wday, tm_yday
                ' and tm_isdst are ignored, and an out-of-range field such as tm_mday 0 makes the
                ' Date constructor throw.
                Return New Date(Me.tm_year + 1900, Me.tm_mon + 1, Me.tm_mday, Me.tm_hour, Me.tm_min, Me.tm_sec)
            End Get
            Set(ByVal Value As Date)
                ' Date's default value is stored as all six fields zero; the setter never touches
                ' tm_wday, tm_yday or tm_isdst, which keep whatever they held.
                If (Value = Nothing) Then
                    Me.tm_year = 0
                    Me.tm_mon = 0
                    Me.tm_mday = 0
                    Me.tm_hour = 0
                    Me.tm_min = 0
                    Me.tm_sec = 0
                Else
                    Me.tm_year = Value.Year - 1900
                    Me.tm_mon = Value.Month - 1
                    Me.tm_mday = Value.Day
                    Me.tm_hour = Value.Hour
                    Me.tm_min = Value.Minute
                    Me.tm_sec = Value.Second
                End If
            End Set
        End Property
    End Structure

    ''' <summary>
    ''' Mirrors the native delivered-message record; field order and every SizeConst fix the
    ''' marshalled layout, so changes here must match the library. payload and userdata are private,
    ''' so outside code and XML serialization reach the user data only through the user_data
    ''' property.
    ''' </summary>
    Public Structure DAP_deliver_message_request
        Dim control_station_id As UInteger
        Dim terminal_id As UInteger
        Dim data_version As Char
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=2061)> <XmlIgnore()> Private payload As String
        Dim received_timestamp As tm
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=9)> Dim message_identifier As String
        Dim mid As UInteger
        Dim more As EDapBoolean
        Dim timestamp As tm
        Dim read As EDapBoolean
        Dim burst_type As EBurst
        Dim control_word As Byte
        Dim destination_address As Byte
        Dim message_descriptor As Byte
        ''' <summary>
        ''' Marshalled as a fixed 2048-byte block; user_data_len says how many leading bytes the
        ''' user_data getter returns.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2048)> <XmlIgnore()> Private userdata() As Byte
        Dim user_data_len As UInteger
        Dim les_response_requested As EdapBoolean
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=(5 + 16))> Dim geographic_area As String
        Dim app_response_requested As EDapBoolean
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> <XmlIgnore()> Dim reserved As String

        Public Property user_data() As Byte()
            Get
                Dim dataLength As Integer
                Dim dataCopy() As Byte = Nothing
                ' user_data_len decides the copy: a length of 0 returns Nothing rather than an
                ' empty array, and a length beyond the buffer makes Array.Copy throw. Each call
                ' returns a new array, so editing it leaves the stored buffer unchanged.
                dataLength = System.Convert.ToInt32(Me.user_data_len)
                If dataLength > 0 Then
                    ReDim dataCopy(dataLength - 1)
                    System.Array.Copy(userdata, dataCopy, dataLength)
                End If
                Return dataCopy
            End Get
            Set(ByVal Value As Byte())
                ' Keeps the caller's array itself rather than a copy, and derives user_data_len
                ' from its length, or 0 for Nothing.
                userdata = Value
                If Value Is Nothing Then
                    Me.user_data_len = 0
                Else
                    Me.user_data_len = System.Convert.ToUInt32(Value.Length)
                End If
            End Set
        End Property
    End Structure

    ''' <summary>
    ''' Combined record for one _init/_exec operation: rq is the request, rs the response and rc the
    ''' return code, and next is an IntPtr kept out of XML. The other combined records below follow
    ''' the same rq/rs/rc shape.
    ''' </summary>
    Public Structure DAP_cancel_message
        Dim rq As DAP_cancel_message_request
        Dim rs As DAP_cancel_message_response
        Dim rc As EReturnCode
        <XmlIgnore()> Dim [next] As System.IntPtr
    End Structure

    Public Structure DAP_cancel_message_request
        Dim control_station_id As UInteger
        ''' <summary>
        ''' Fixed text buffer of 2 + 8 + 1 = 11 characters, the same size used for every control
        ''' station auth code in this module.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=(2 + 8 + 1))> Dim control_station_auth_code As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=9)> Dim message_identifier As String
        Dim mid As UInteger
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure

    Public Structure DAP_cancel_message_response
        Dim response_flag As Char
        Dim response_code As EResponseCode
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=9)> Dim message_identifier As String
        Dim mid As UInteger
        Dim timestamp As tm
        Dim message_status As EStatus
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure


    ''' <summary>
    ''' Its rq has the type CDapMessage wraps, and the record is passed ByRef to
    ''' DAP_message_callback.
    ''' </summary>
    Public Structure DAP_deliver_message
        Dim rq As DAP_deliver_message_request
        Dim rs As DAP_deliver_message_response
        Dim rc As EReturnCode
        <XmlIgnore()> Dim [next] As System.IntPtr
    End Structure

    Public Structure DAP_deliver_message_response
        Dim response_flag As Char
        Dim response_code As EResponseCode
        Dim control_station_id As UInteger
        Dim timestamp As tm
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure


    Public Structure DAP_deliver_notification
        Dim rq As DAP_deliver_notification_request
        Dim rs As DAP_deliver_notification_response
        Dim rc As EReturnCode
        <XmlIgnore()> Dim [next] As System.IntPtr
    End Structure

    ''' <summary>
    ''' The type CDapNotification wraps; message_number holds MessageNumberNone (-1) when there is
    ''' no number, and more is an Integer here, not an EDapBoolean as in the message request.
    ''' </summary>
    Public Structure DAP_deliver_notification_request
        Dim notification_id As UInteger
        Dim control_station_id As UInteger
        Dim terminal_id As UInteger
        Dim message_status As EStatus
        Dim message_status_timestamp As tm
        Dim message_number As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=9)> Dim message_identifier As String
        Dim mid As UInteger
        Dim more As Integer
        Dim timestamp As tm
        Dim read As EDapBoolean
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure

    Public Structure DAP_deliver_notification_response
        Dim response_flag As Char
        Dim response_code As EResponseCode
        Dim notification_id As UInteger
        Dim timestamp As tm
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure


    ''' <summary>
    ''' Unlike the per-item records, this one has no next field; it is the record both delivery
    ''' callbacks receive ByRef.
    ''' </summary>
    Public Structure DAP_initiate_delivery
        Dim rq As DAP_initiate_delivery_request
        Dim rs As DAP_initiate_delivery_response
        Dim rc As EReturnCode
    End Structure

    Public Structure DAP_initiate_delivery_request
        Dim control_station_id As UInteger
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=(2 + 8 + 1))> Dim control_station_auth_code As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure

    Public Structure DAP_initiate_delivery_response
        Dim response_flag As Char
        Dim response_code As EResponseCode
        Dim available_count As UInteger
        <XmlIgnore()> Dim mw As System.IntPtr
        Dim timestamp As tm
        Dim received_count As UInteger
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure


    Public Structure DAP_inquiry_message
        Dim rq As DAP_inquiry_message_request
        Dim rs As DAP_inquiry_message_response
        Dim rc As EReturnCode
        <XmlIgnore()> Dim [next] As System.IntPtr
    End Structure

    Public Structure DAP_inquiry_message_request
        Dim control_station_id As UInteger
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=(2 + 8 + 1))> Dim control_station_auth_code As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=9)> Dim message_identifier As String
        Dim mid As UInteger
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure

    Public Structure DAP_inquiry_message_response
        Dim response_flag As Char
        Dim response_code As EResponseCode
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=9)> Dim message_identifier As String
        Dim mid As UInteger
        Dim timestamp As tm
        Dim message_status As EStatus
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=(5 + 16))> Dim status_related_info As String
        Dim status_timestamp As tm
        Dim message_number As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure

    Public Structure DAP_registration
        Dim rq As DAP_registration_request
        Dim rs As DAP_registration_response
        Dim rc As EReturnCode
    End Structure

    Public Structure DAP_registration_request
        Dim control_station_id As UInteger
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=(2 + 8 + 1))> Dim control_station_auth_code As String
        Dim registration_request_type As ERegistrationRequest
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=(2 + 8 + 1))> Dim value As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure

    Public Structure DAP_registration_response
        Dim response_flag As Char
        Dim response_code As EResponseCode
        Dim registration_request_type As ERegistrationRequest
        Dim timestamp As tm
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure


    Public Structure DAP_submit_message
        Dim rq As DAP_submit_message_request
        Dim rs As DAP_submit_message_response
        Dim rc As EReturnCode
        <XmlIgnore()> Dim [next] As System.IntPtr
    End Structure

    ''' <summary>
    ''' Mirrors the native submit request; lifetime, message_number and submessage_counter are Int16
    ''' to match the native shorts, and payload is a 1024 + 1 character buffer. DMR_pollEncode takes
    ''' this request ByRef.
    ''' </summary>
    Public Structure DAP_submit_message_request
        Dim terminal_id As UInteger
        Dim control_station_id As UInteger
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=(2 + 8 + 1))> Dim control_station_auth_code As String
        Dim message_type As EMessageCategory
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=(1024 + 1))> Dim payload As String
        Dim command_code As ECommandCode
        Dim information_type As EInformationType
        Dim priority As EPriority
        Dim validity_time As tm
        Dim lifetime As Int16                         'short
        Dim notification As EDapBoolean
        Dim deferred_delivery_time As tm
        Dim number_of_repeats As Integer
        Dim repeat_interval As Integer
        Dim message_number As Int16
        Dim submessage_counter As Int16               'short
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=(5 + 16))> Dim geographic_area_name As String
        Dim terminal_acknowledgement As EDapBoolean
        Dim transport As ETransport
        Dim sync_interval As ESyncInterval
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=12)> Dim reserved As String
    End Structure

    Public Structure DAP_submit_message_response
        Dim response_flag As Char
        Dim response_code As EResponseCode
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=9)> Dim message_identifier As String
        Dim mid As UInteger
        Dim terminal_id As UInteger
        Dim timestamp As tm
        Dim estimated As tm
        Dim message_number As Int16 'short
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure


    ''' <summary>
    ''' Filled through DMR_pollDecode and read by CDmrPollDecode. Boolean fields use the default
    ''' 4-byte Win32 BOOL marshalling, and field order must match the native record. time is
    ''' unsigned, so CDmrPollDecode.Time throws OverflowException for values above Int32.MaxValue.
    ''' </summary>
    Public Structure PollMessage
        Dim pollType As Byte
        Dim latitude As Single
        Dim longitude As Single
        Dim altitude As Single
        Dim temperature As Single
        Dim batteryVolts As Single
        Dim batteryVoltDiff As Single
        Dim speed As Single
        Dim heading As Single
        Dim line1 As lineIO
        Dim line2 As lineIO
        Dim line3 As lineIO
        Dim line4 As lineIO
        Dim alarm_E_state As Boolean
        Dim alarm_F_state As Boolean
        Dim operationalMode As Integer
        Dim activeSchedule As Integer
        Dim batteryErrorFlag As Boolean
        Dim timeSynchErrorFlag As Boolean
        Dim time As UInteger
        Dim user_flag0 As Boolean
        Dim user_flag1 As Boolean
        Dim alarm_C_state As Boolean
        Dim alarm_D_state As Boolean
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim reserved As String
    End Structure

    ''' <summary>
    ''' Per-line input/output state embedded four times in PollMessage; its Booleans also marshal as
    ''' 4-byte BOOL values.
    ''' </summary>
    Public Structure lineIO
        Dim digitalInput As Int32
        Dim digitalOutput As Boolean
        Dim inverted As Boolean
        Dim ioType As Byte
    End Structure

#End Region

#Region "DAP Callback function types"

    Public Structure DAP_RC_description
        Dim rc As EReturnCode                   ' return code 
        Dim code As String                    ' return code
        Dim description As String             ' error description
    End Structure

    ''' <summary>
    ''' Delegates handed to native code must stay referenced from managed code for as long as the
    ''' library may call them, or the garbage collector can reclaim them.
    ''' </summary>
    Public Delegate Sub DAP_monitor_callback(ByVal Session As System.IntPtr, ByVal Text As String, ByVal Size As Integer)

    ''' <summary>
    ''' Both delivery callbacks get the session handle, the initiate-delivery record and one
    ''' delivered item ByRef, and return an EReturnCode to the library.
    ''' </summary>
    Public Delegate Function DAP_message_callback(ByVal Session As System.IntPtr, ByRef rq As DAP_initiate_delivery, ByRef mq As DAP_deliver_message) As EReturnCode

    Public Delegate Function DAP_notification_callback(ByVal Session As System.IntPtr, ByRef rq As DAP_initiate_delivery, ByRef nq As DAP_deliver_notification) As EReturnCode

#End Region

#Region "Functions"

    ''' <summary>
    ''' Returns a raw pointer, so the description text must be read from it with a Marshal string
    ''' conversion.
    ''' </summary>
    Public Declare Function DAP_RC_describe Lib "dapc2.dll" (ByVal rc As EReturnCode) As System.IntPtr
    Public Declare Function DAP_RC_warning Lib "dapc2.dll" (ByVal rc As EReturnCode) As Boolean
    Public Declare Function DAP_RC_error Lib "dapc2.dll" (ByVal rc As EReturnCode) As Boolean

    Public Declare Function DAP_create_session_v Lib "dapc2.dll" (ByVal version As Short) As System.IntPtr
    ''' <summary>
    ''' Wraps DAP_create_session_v so sessions made here request DAP_API_VERSION (512).
    ''' </summary>
    Public Function DAP_create_session() As System.IntPtr
        Return DAP_create_session_v(DAP_API_VERSION)
    End Function

    Public Declare Function DAP_destroy_session Lib "dapc2.dll" (ByVal Session As System.IntPtr) As EReturnCode
    Public Declare Function DAP_open_session Lib "dapc2.dll" (ByVal Session As System.IntPtr) As EReturnCode
    Public Declare Function DAP_close_session Lib "dapc2.dll" (ByVal Session As System.IntPtr) As EReturnCode

    Public Declare Function DAP_set_connect_type Lib "dapc2.dll" (ByVal Session As System.IntPtr, ByVal DapConnect As EDapConnect) As EReturnCode
    Public Declare Function DAP_set_version Lib "dapc2.dll" (ByVal Session As System.IntPtr, ByVal DapConnect As EDapVersion) As EReturnCode
    ''' <summary>
    ''' Declare without a charset modifier marshals String arguments as ANSI, so the server name is
    ''' passed as a single-byte string.
    ''' </summary>
    Public Declare Function DAP_set_server Lib "dapc2.dll" (ByVal Session As System.IntPtr, ByVal Server As String) As EReturnCode
    Public Declare Function DAP_set_monitors Lib "dapc2.dll" (ByVal Session As System.IntPtr, ByVal TxCallback As DAP_monitor_callback, ByVal RxCallback As DAP_monitor_callback) As EReturnCode

    ''' <summary>
    ''' Each _init routine and its _exec function take the same combined record ByRef; only the
    ''' _exec functions take the session handle.
    ''' </summary>
    Public Declare Sub DAP_submit_message_init Lib "dapc2.dll" (ByRef sm As DAP_submit_message)
    Public Declare Function DAP_submit_message_exec Lib "dapc2.dll" (ByVal Session As System.IntPtr, ByRef sm As DAP_submit_message) As EReturnCode

    Public Declare Sub DAP_inquiry_message_init Lib "dapc2.dll" (ByRef im As DAP_inquiry_message)
    Public Declare Function DAP_inquiry_message_exec Lib "dapc2.dll" (ByVal Session As System.IntPtr, ByRef im As DAP_inquiry_message) As EReturnCode

    Public Declare Sub DAP_cancel_message_init Lib "dapc2.dll" (ByRef cm As DAP_cancel_message)
    Public Declare Function DAP_cancel_message_exec Lib "dapc2.dll" (ByVal Session As System.IntPtr, ByRef cm As DAP_cancel_message) As EReturnCode

    Public Declare Sub DAP_initiate_delivery_init Lib "dapc2.dll" (ByRef id As DAP_initiate_delivery)
    Public Declare Function DAP_initiate_delivery_exec Lib "dapc2.dll" (ByVal Session As System.IntPtr, ByRef id As DAP_initiate_delivery, ByVal mc As DAP_message_callback, ByVal nc As DAP_notification_callback) As EReturnCode

    Public Declare Sub DAP_registration_init Lib "dapc2.dll" (ByRef reg As DAP_registration)
    Public Declare Function DAP_registration_exec Lib "dapc2.dll" (ByVal Session As System.IntPtr, ByRef reg As DAP_registration) As EReturnCode

    ''' <summary>
    ''' Both encode and decode report success as a Boolean; CDmrPollDecode throws CDapException when
    ''' DMR_pollDecode returns False. user_data is passed as a plain Byte array with no separate
    ''' length argument.
    ''' </summary>
    Public Declare Function DMR_pollEncode Lib "dapc2.dll" (ByVal pollType As Byte, ByVal alarm As Boolean, ByVal ack As Boolean, ByVal update As Boolean, ByVal immediate As Boolean, ByRef rq As DAP_submit_message_request) As Boolean
    Public Declare Function DMR_pollDecode Lib "dapc2.dll" (ByVal burst_type As EBurst, ByVal control_word As Byte, ByVal destination_address As Byte, ByVal message_descriptor As Byte, ByVal user_data() As Byte, ByVal app_response_requested As Boolean, ByRef pms As PollMessage) As Boolean

#End Region

End Module
