' Wraps the native submit and cancel structures so callers can fill a request through typed
' properties, send it over a CDapSession and read the response through a result object. CDapSubmit
' and CDapCancel each hold a Dapc structure: its rq part is filled before sending, and the native
' call fills its rs part, which the result classes then expose. A submit can state its validity as
' an absolute time or as a number of minutes. Before each send the session calls UpdateValidFields
' to keep only the form that suits the protocol chosen at Open. Any error other than a rejection
' is thrown as CDapException, while a rejection comes back as a result whose response code the
' caller checks.
Imports System.Xml.Serialization

''' <summary>
''' The XmlInclude attributes let XmlSerializer write and read CDapDelivery and CDapSubmit instances
''' wherever a CDapEvent is declared.
''' </summary>
<XmlIncludeAttribute(GetType(CDapDelivery)), _
XmlIncludeAttribute(GetType(CDapSubmit))> _
Public Class CDapEvent

End Class

''' <summary>
''' Passed to CDapSession.Send to submit several messages in one native call, where the first item
''' becomes the head of the linked chain.
''' </summary>
Public Class CDapSubmits
	Inherits List(Of CDapSubmit)
End Class

#Region " CDapSubmit : Class "
Public Class CDapSubmit
	Inherits CDapEvent

	''' <summary>
	''' Native submit structure: rq holds the request, rs the response and rc the return code.
	''' CDapSession reads and writes it directly and sets its next link only while sending a batch.
	''' </summary>
	Public mSubmit As Dapc.DAP_submit_message
	Private mDapNotifications As New CDapEvents
	''' <summary>
	''' Caller value that DapSubmitResult copies onto each result it builds.
	''' </summary>
	Private mTag As Object

	Public Sub New()
		' Lets the native library set the structure's defaults before any property writes into it.
		Dapc.DAP_submit_message_init(mSubmit)
	End Sub

	Public Property Tag() As Object
		Get
			Return mTag
		End Get
		Set(ByVal Value As Object)
			mTag = Value
		End Set
	End Property

	Public Function Send(ByVal Session As CDapSession) As CDapSubmitResult
		Dim Result As EReturnCode

		' Resets any return code left over from an earlier send of this same object.
		mSubmit.rc = EReturnCode.DAP_ERR_NOT_PROCESSED
		Result = Session.Send(Me)
		' A rejection is not thrown, so the caller reads it from the returned result's response
		' code. Any other error throws with both the return code and the response code.
		If CDapSession.IsError(Result) AndAlso Result <> EReturnCode.DAP_ERR_REJECTED Then Throw New CDapException(Result, mSubmit.rs.response_code)

		Return DapSubmitResult
	End Function

	Public ReadOnly Property DapSubmitResult() As CDapSubmitResult
		Get
			' A response code of None means nothing was answered, so Nothing is returned.
			' Otherwise every read builds a new result from rs that carries this submit's Tag.
			If mSubmit.rs.response_code <> EResponseCode.None Then
                Dim ret As New CDapSubmitResult(mSubmit.rs)
				ret.Tag = mTag
				Return ret
			Else
				Return Nothing
			End If
		End Get
	End Property

	Public Property DapNotifications() As CDapEvents
		Get
			Return mDapNotifications
		End Get
		Set(ByVal Value As CDapEvents)
			mDapNotifications = Value
		End Set
	End Property

	Public ReadOnly Property MessageSize() As Integer
		Get
			' Payload length plus a fixed 6, so a 10-character payload reports 16.
			Return mSubmit.rq.payload.Length + 6
		End Get
	End Property

	Public Property TerminalID() As String
		Get
			Return mSubmit.rq.terminal_id.ToString
		End Get
		Set(ByVal Value As String)
			' UInt32.Parse throws on empty, negative, non-numeric or too-large text, and the
			' getter returns the decimal form.
			mSubmit.rq.terminal_id = UInt32.Parse(Value)
		End Set
	End Property

	Public Property ControlStationID() As String
		Get
			Return mSubmit.rq.control_station_id.ToString
		End Get
		Set(ByVal Value As String)
			mSubmit.rq.control_station_id = UInt32.Parse(Value)
		End Set
	End Property

	Public Property ControlStationAuthenticationCode() As String
		Get
			Return mSubmit.rq.control_station_auth_code
		End Get
		Set(ByVal Value As String)
            mSubmit.rq.control_station_auth_code = Value
		End Set
	End Property

	Public Property MessageCategory() As EMessageCategory
		Get
			Return mSubmit.rq.message_type
		End Get
		Set(ByVal Value As EMessageCategory)
			mSubmit.rq.message_type = Value
		End Set
	End Property

	Public Property Payload() As String
		Get
			Return mSubmit.rq.payload
		End Get
		Set(ByVal Value As String)
			mSubmit.rq.payload = Value
		End Set
	End Property

	Public Property MessageNumber() As Integer
		Get
			Return mSubmit.rq.message_number
		End Get
		Set(ByVal Value As Integer)
			mSubmit.rq.message_number = Value
		End Set
	End Property

	Public Property CommandCode() As ECommandCode
		Get
			Return mSubmit.rq.command_code
		End Get
		Set(ByVal Value As ECommandCode)
			mSubmit.rq.command_code = Value
		End Set
	End Property

	Public Property InformationType() As EInformationType
		Get
			Return mSubmit.rq.information_type
		End Get
		Set(ByVal Value As EInformationType)
			mSubmit.rq.information_type = Value
		End Set
	End Property

	Public Property Priority() As EPriority
		Get
			Return mSubmit.rq.priority
		End Get
		Set(ByVal Value As EPriority)
			mSubmit.rq.priority = Value
		End Set
	End Property

	Public Property ValidTime() As DateTime
		Get
			Return mSubmit.rq.validity_time.Date
		End Get
		Set(ByVal Value As DateTime)
			mSubmit.rq.validity_time.Date = Value
		End Set
	End Property

	Public Property ValidMinutes() As Integer
		Get
			Return mSubmit.rq.lifetime
		End Get
		Set(ByVal Value As Integer)
			' Only 1 to 32767 is stored. Zero, negative or larger values are ignored silently, and
			' the previous lifetime stays.
			If Value > 0 AndAlso Value < 32768 Then mSubmit.rq.lifetime = Value
		End Set
	End Property

	''' <summary>
	''' Keeps only one form of validity per protocol: DAP keeps the absolute validity time and
	''' DAP_XML keeps the lifetime in minutes. Both forms are measured from the deferred delivery
	''' time, or from the session clock when no deferred time is set.
	''' </summary>
	Friend Sub UpdateValidFields(ByVal Protocol As EProtocol, ByVal UTCTime As DateTime)
        Dim MyBaseTime As DateTime = DeferredDeliveryTime

        ' Comparing a DateTime with Nothing tests for its default value, which here means no
        ' deferred delivery time was set.
        If MyBaseTime = Nothing Then MyBaseTime = UTCTime

		Select Case Protocol
			Case EProtocol.DAP
				' An explicit validity time takes precedence over the lifetime. For example,
				' lifetime 30 with base 10:00 gives 10:30. The lifetime is cleared in both cases.
				If mSubmit.rq.lifetime <> Dapc.LifetimeNone AndAlso mSubmit.rq.validity_time.Date = Nothing Then
                    mSubmit.rq.validity_time.Date = MyBaseTime.AddMinutes(mSubmit.rq.lifetime)
                End If
                mSubmit.rq.lifetime = Dapc.LifetimeNone

            Case EProtocol.DAP_XML
                If mSubmit.rq.lifetime = Dapc.LifetimeNone AndAlso mSubmit.rq.validity_time.Date <> Nothing Then
                    ' Rounding up means the lifetime is never shorter than the gap: base 10:00 and
                    ' validity 10:02:30 give 2.5 minutes, stored as 3.
                    Dim Span As Double = Math.Ceiling(mSubmit.rq.validity_time.Date.Subtract(MyBaseTime).TotalMinutes)
                    ' A validity time in the past or more than 32767 minutes away leaves the
                    ' lifetime unset. The absolute time is cleared regardless, so no validity is
                    ' sent.
                    If Span > 0 AndAlso Span < 32768 Then
                        mSubmit.rq.lifetime = Span
                    End If
                End If
                mSubmit.rq.validity_time.Date = Nothing
		End Select

    End Sub

	Public Property NotificationRequested() As Boolean
		Get
            Return (mSubmit.rq.notification = Dapc.EDapBoolean.True)
		End Get
		Set(ByVal Value As Boolean)
			If Value Then
				mSubmit.rq.notification = Dapc.EDapBoolean.True
			Else
				mSubmit.rq.notification = Dapc.EDapBoolean.False
			End If
		End Set
	End Property

	Public Property DeferredDeliveryTime() As DateTime
		Get
			Return mSubmit.rq.deferred_delivery_time.Date
		End Get
		Set(ByVal Value As DateTime)
			mSubmit.rq.deferred_delivery_time.Date = Value
		End Set
	End Property

	Public Property RepeatCount() As Integer
		Get
			Return mSubmit.rq.number_of_repeats
		End Get
		Set(ByVal Value As Integer)
			mSubmit.rq.number_of_repeats = Value
		End Set
	End Property

	Public Property RepeatInterval() As Integer
		Get
			Return mSubmit.rq.repeat_interval
		End Get
		Set(ByVal Value As Integer)
			mSubmit.rq.repeat_interval = Value
		End Set
	End Property

	Public Property Region() As String
		Get
			Return mSubmit.rq.geographic_area_name
		End Get
		Set(ByVal Value As String)
			mSubmit.rq.geographic_area_name = Value
		End Set
	End Property

	Public Property Transport() As ETransport
		Get
			Return mSubmit.rq.transport
		End Get
		Set(ByVal Value As ETransport)
			mSubmit.rq.transport = Value
		End Set
	End Property

	Public Property TerminalAcknowledgementRequested() As Boolean
		Get
            Return (mSubmit.rq.terminal_acknowledgement = Dapc.EDapBoolean.True)
		End Get
		Set(ByVal Value As Boolean)
			If Value Then
				mSubmit.rq.terminal_acknowledgement = Dapc.EDapBoolean.True
			Else
				mSubmit.rq.terminal_acknowledgement = Dapc.EDapBoolean.False
			End If
		End Set
	End Property

	Public Property SyncInterval() As ESyncInterval
		Get
			Return mSubmit.rq.sync_interval
		End Get
		Set(ByVal Value As ESyncInterval)
			mSubmit.rq.sync_interval = Value
		End Set
	End Property

	Public ReadOnly Property MessageType() As EMessageType
		Get
			' InformationType Default or None means a user message. Fifteen with command Two is a
			' poll, and Fifteen with Three is a terminal message. Every other combination is
			' Unknown.
			Select Case InformationType
				Case EInformationType.Default, EInformationType.None
					Return EMessageType.User
				Case EInformationType.Fifteen
					Select Case CommandCode
						Case ECommandCode.Two
							Return EMessageType.Poll
						Case ECommandCode.Three
							Return EMessageType.Terminal
					End Select
			End Select

            Return EMessageType.Unknown
		End Get
	End Property

	Public ReadOnly Property PollNumber() As Integer
		Get
			Try
                ' A leading "F" selects the two-digit form, so payload "F1A03" gives hex 1A, which
                ' is 26. Otherwise the first character alone is the hex number, so "2ABCD" gives
                ' 2. Empty, short or non-hex payloads are caught and return the default 0.
                If Payload.Substring(0, 1) = "F" Then
                    PollNumber = Int32.Parse(Payload.Substring(1, 2), System.Globalization.NumberStyles.AllowHexSpecifier)
                Else
                    PollNumber = Int32.Parse(Payload.Substring(0, 1), System.Globalization.NumberStyles.AllowHexSpecifier)
                End If
            Catch
            End Try
		End Get
	End Property

	Public ReadOnly Property PollOptions() As Integer
		Get
			Try
                ' Only five-character payloads carry options: "F1A03" gives hex 03, which is 3,
                ' and "2ABCD" gives hex ABCD, which is 43981. Any other length, or a parse
                ' failure, returns 0.
                If Payload.Substring(0, 1) = "F" Then
                    If Payload.Length = 5 Then _
                        PollOptions = Int32.Parse(Payload.Substring(3, 2), System.Globalization.NumberStyles.AllowHexSpecifier)
                Else
                    If Payload.Length = 5 Then _
                        PollOptions = Int32.Parse(Payload.Substring(1, 4), System.Globalization.NumberStyles.AllowHexSpecifier)
                End If
			Catch
			End Try
		End Get
	End Property
End Class
#End Region

#Region " CDapEvents : Class "
''' <summary>
''' Typed ICollection over an ArrayList. It is not synchronized, and its SyncRoot is the collection
''' itself.
''' </summary>
Public Class CDapEvents
	Implements ICollection

	Private mDapEventArray As New ArrayList

	Public Default Property Item(ByVal index As Integer) As CDapEvent
		Get
            Return CType(mDapEventArray(index), CDapEvent)
		End Get
		Set(ByVal Value As CDapEvent)
			mDapEventArray(index) = Value
		End Set
	End Property

	Public Sub CopyTo(ByVal a As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo
		mDapEventArray.CopyTo(a, index)
	End Sub

	Public ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
		Get
			Return mDapEventArray.Count
		End Get
	End Property

	Public ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
		Get
			Return Me
		End Get
	End Property

	Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
		Get
			Return False
		End Get
	End Property

	Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
		Return mDapEventArray.GetEnumerator
	End Function

	''' <summary>
	''' Returns the count after adding, not the new index that ArrayList.Add returns, so the new
	''' item sits at the returned value minus one.
	''' </summary>
	Public Function Add(ByVal Value As CDapEvent) As Integer
		mDapEventArray.Add(Value)
		Return mDapEventArray.Count
	End Function

	Public Sub Insert(ByVal Index As Integer, ByVal Value As CDapEvent)
		mDapEventArray.Insert(Index, Value)
	End Sub

	Public Sub Remove(ByVal Value As CDapEvent)
		mDapEventArray.Remove(Value)
	End Sub

	Public Function IndexOf(ByVal value As CDapEvent) As Integer
		Return mDapEventArray.IndexOf(value)
	End Function
End Class
#End Region

Public Class CDapSubmitResult
	Public mResponse As Dapc.DAP_submit_message_response
	Private mTag As Object

	Public Sub New()

	End Sub

	Public Sub New(ByVal Response As Dapc.DAP_submit_message_response)
		mResponse = Response
	End Sub

	Public Property Tag() As Object
		Get
			Return mTag
		End Get
		Set(ByVal Value As Object)
			mTag = Value
		End Set
	End Property

	Public ReadOnly Property ResponseFlag() As String
		Get
			Return CStr(mResponse.response_flag)
		End Get
	End Property

	''' <summary>
	''' Folds the XML success and progress codes into OK, while the description below still uses the
	''' unmapped code.
	''' </summary>
	Public ReadOnly Property ResponseCode() As EResponseCode
		Get
			Return CDapSession.RemapResponseCode(mResponse.response_code)
		End Get
	End Property

	Public ReadOnly Property ResponseCodeDescription() As String
		Get
			Return CDapSession.DescribeResponseCode(mResponse.response_code)
		End Get
	End Property

	Public ReadOnly Property MessageIdentifier() As String
		Get
			Return mResponse.message_identifier
		End Get
	End Property

	Public ReadOnly Property TerminalSubscriptionID() As String
		Get
			Return mResponse.terminal_id.ToString
		End Get
	End Property

	Public ReadOnly Property Timestamp() As DateTime
		Get
			Return mResponse.timestamp.Date
		End Get
	End Property

	Public ReadOnly Property Estimated() As DateTime
		Get
			Return mResponse.estimated.Date
		End Get
	End Property
End Class

''' <summary>
''' Cancels an earlier message by its identifier. Unlike a submit, it calls the native cancel
''' directly, with no validity conversion and no update of the session clock.
''' </summary>
Public Class CDapCancel
	Public mCancel As Dapc.DAP_cancel_message
	Private mDapCancelResult As CDapCancelResult

	Public Sub New()
		Dapc.DAP_cancel_message_init(mCancel)
	End Sub

	Public Function Send(ByVal Session As CDapSession) As CDapCancelResult
		Dim Result As EReturnCode

		Result = Dapc.DAP_cancel_message_exec(Session.SessionPointer, mCancel)
		' Same rule as CDapSubmit.Send: a rejection comes back as a result, and any other error
		' throws.
		If CDapSession.IsError(Result) AndAlso Result <> EReturnCode.DAP_ERR_REJECTED Then Throw New CDapException(Result, mCancel.rs.response_code)

		Return DapCancelResult
	End Function

	Public ReadOnly Property DapCancelResult() As CDapCancelResult
		Get
			If mCancel.rs.response_code <> EResponseCode.None Then
                Return New CDapCancelResult(mCancel.rs)
			Else
				Return Nothing
			End If
		End Get
	End Property

	Public WriteOnly Property ControlStationSubscriptionID() As String
		Set(ByVal Value As String)
			' UInt32.Parse throws on non-numeric, negative or too-large text.
			mCancel.rq.control_station_id = UInt32.Parse(Value)
		End Set
	End Property

	Public WriteOnly Property ControlStationAuthenticationCode() As String
		Set(ByVal Value As String)
            mCancel.rq.control_station_auth_code = Value
		End Set
	End Property

	Public WriteOnly Property MessageIdentifier() As String
		Set(ByVal Value As String)
			mCancel.rq.message_identifier = Value
		End Set
	End Property
End Class

''' <summary>
''' Read-only view of a cancel response, remapped and described the same way as submit results.
''' </summary>
Public Class CDapCancelResult
	Private mResponse As Dapc.DAP_cancel_message_response

	Public Sub New()
	End Sub

	Public Sub New(ByVal Cancel As Dapc.DAP_cancel_message_response)
		mResponse = Cancel
	End Sub

	Public ReadOnly Property ResponseFlag() As String
		Get
			Return CStr(mResponse.response_flag)
		End Get
	End Property

	Public ReadOnly Property ResponseCode() As EResponseCode
		Get
            ResponseCode = CDapSession.RemapResponseCode(mResponse.response_code)
        End Get
	End Property

    Public ReadOnly Property ResponseCodeDescription() As String
        Get
            ResponseCodeDescription = CDapSession.DescribeResponseCode(mResponse.response_code)
        End Get
    End Property

    Public ReadOnly Property MessageIdentifier() As String
        Get
            MessageIdentifier = mResponse.message_identifier
        End Get
    End Property

    Public ReadOnly Property Timestamp() As DateTime
        Get
            Timestamp = mResponse.timestamp.Date
        End Get
    End Property

    Public ReadOnly Property MessageStatus() As EStatus
        Get
            MessageStatus = mResponse.message_status
        End Get
    End Property
End Class
