' Owns one native session handle and routes submits, delivery requests and registration through
' it, turning native error codes into CDapException. Open records the protocol that Send uses to
' convert validity fields, and Destroy closes and frees the handle. Response timestamps and
' incoming message timestamps reset UTCTime, a clock offset shared by all sessions. That offset
' then drives validity calculations and fills in missing response timestamps. Protocol traffic and
' incoming messages or notifications reach callers through the OnProtocolMonitor and OnMessage
' events, which are raised from native callbacks.
Imports System.ApplicationException
Imports System.Runtime.InteropServices

Public Class CDapSession
	' ----- Private Declarations
	Private mSessionPointer As IntPtr		' Ptr to C++ session
	Private mSessionOpen As Boolean          ' Session Open Flag
	''' <summary>
	''' Holding the delegates in fields keeps them reachable for as long as the session object
	''' lives, while the native code keeps pointers to them.
	''' </summary>
	Private mTxMonitorCallback As New Dapc.DAP_monitor_callback(AddressOf TxMonitor)
	Private mRxMonitorCallback As New Dapc.DAP_monitor_callback(AddressOf RxMonitor)
	Private mProtocol As EProtocol

	''' <summary>
	''' Shared by all sessions: how far the local UTC clock runs ahead of the server's time, as
	''' learned from received timestamps.
	''' </summary>
	Private Shared mTimeOffset As TimeSpan

	' ----- Delegates
	Public Delegate Sub OnMessageEventHandler(ByVal DapDelivery As CDapDelivery, ByRef Accept As Boolean)
	Public Event OnMessage As OnMessageEventHandler

	Public Delegate Sub OnProtocolMonitorEventHandler(ByVal Transmit As Boolean, ByVal Text As String)
	Public Event OnProtocolMonitor As OnProtocolMonitorEventHandler

	' ----- Exposed Methods 
	Public Sub New()
		'----- Create a new session 
		mSessionPointer = Dapc.DAP_create_session()
		If mSessionPointer.Equals(IntPtr.Zero) Then Throw New CDapException(EReturnCode.DAP_ERR_INTERNAL, EResponseCode.OK)

		Dim Result As EReturnCode = Dapc.DAP_set_monitors(mSessionPointer, mTxMonitorCallback, mRxMonitorCallback)
		If IsError(Result) Then Throw New CDapException(Result, EResponseCode.OK)
	End Sub

	Public Function Send(ByRef DapSubmits As CDapSubmits) As EReturnCode
		Dim result As EReturnCode = EReturnCode.DAP_ERR_INTERNAL

		' An empty list succeeds without a native call, and a single item goes through the
		' single-submit overload.
		If DapSubmits.Count = 0 Then Return EReturnCode.DAP_SUCCESS

		If DapSubmits.Count = 1 Then
			Return Send(DapSubmits(0))
		End If

		For Each DapSubmit As CDapSubmit In DapSubmits
			DapSubmit.UpdateValidFields(mProtocol, UTCTime)
		Next

		Dim ThisSubmit As CDapSubmit
		Dim NextSubmit As CDapSubmit
		Dim NextPtr As IntPtr

		Try
			' Builds the native linked list from back to front. Each later item is copied into
			' unmanaged memory, and its address is stored in the previous item's next. With A, B
			' and C, C is copied first and linked from B, then B, which already holds that link,
			' is copied and linked from A.
			For i As Integer = DapSubmits.Count - 2 To 0 Step -1
				ThisSubmit = DapSubmits(i)
				NextSubmit = DapSubmits(i + 1)
				NextPtr = Marshal.AllocHGlobal(Marshal.SizeOf(NextSubmit.mSubmit))
				Marshal.StructureToPtr(NextSubmit.mSubmit, NextPtr, False)
				ThisSubmit.mSubmit.next = NextPtr
			Next

			ThisSubmit = DapSubmits(0)
			' One native call sends the whole chain, starting at the head.
			result = Dapc.DAP_submit_message_exec(SessionPointer, ThisSubmit.mSubmit)

			If ThisSubmit.mSubmit.rs.timestamp.Date = Nothing Then
				ThisSubmit.mSubmit.rs.timestamp.Date = UTCTime
			Else
				UTCTime = ThisSubmit.mSubmit.rs.timestamp.Date
			End If
		Finally ' Undo all the messy pointer stuff
			' Runs even if the call throws. Each unmanaged copy, which holds the response the
			' native code wrote, is read back into its submit, then freed and unlinked. Links that
			' were never set are zero and are skipped.
			For i As Integer = DapSubmits.Count - 2 To 0 Step -1
				ThisSubmit = DapSubmits(i)
				NextSubmit = DapSubmits(i + 1)
				NextPtr = ThisSubmit.mSubmit.next
				If Not (NextPtr = Nothing) Then
					NextSubmit.mSubmit = Marshal.PtrToStructure(NextPtr, GetType(Dapc.DAP_submit_message))
					Marshal.FreeHGlobal(NextPtr)
					NextSubmit.mSubmit.next = Nothing

					If NextSubmit.mSubmit.rs.timestamp.Date = Nothing Then
						NextSubmit.mSubmit.rs.timestamp.Date = UTCTime
					Else
						UTCTime = NextSubmit.mSubmit.rs.timestamp.Date
					End If
				End If
			Next
			ThisSubmit = DapSubmits(0)
			' Clears the head's link so that no freed address is left in a managed structure.
			ThisSubmit.mSubmit.next = Nothing
		End Try
		Return result
	End Function

	Public Function Send(ByRef DapSubmit As CDapSubmit) As EReturnCode
		' Converts validity fields for the protocol chosen at Open before sending.
		DapSubmit.UpdateValidFields(mProtocol, UTCTime)

		DapSubmit.mSubmit.rc = EReturnCode.DAP_ERR_NOT_PROCESSED
		Send = Dapc.DAP_submit_message_exec(SessionPointer, DapSubmit.mSubmit)

		If DapSubmit.mSubmit.rs.timestamp.Date = Nothing Then
			DapSubmit.mSubmit.rs.timestamp.Date = UTCTime
		Else
			UTCTime = DapSubmit.mSubmit.rs.timestamp.Date
		End If
	End Function

	Public Sub Destroy()
		Call Close()
		' Zeroing the handle means a repeated Destroy does no further native work.
		If mSessionPointer.Equals(IntPtr.Zero) = False Then
			Dapc.DAP_destroy_session(mSessionPointer)
			mSessionPointer = IntPtr.Zero
		End If
	End Sub

	Public Sub Open(ByVal Protocol As EProtocol, ByVal Address As String, Optional ByVal SSL As Boolean = False)
		Dim Result As EReturnCode

		mProtocol = Protocol
		' DAP picks SSL or plain TCP from the flag, while DAP_XML uses the XML connection and
		' ignores SSL.
		Select Case Protocol
			Case EProtocol.DAP
				If SSL Then
					Dapc.DAP_set_connect_type(mSessionPointer, Dapc.EDapConnect.SSL)
				Else
					Dapc.DAP_set_connect_type(mSessionPointer, Dapc.EDapConnect.TCP)
				End If
			Case EProtocol.DAP_XML
				Dapc.DAP_set_connect_type(mSessionPointer, Dapc.EDapConnect.xml)
		End Select

		Dapc.DAP_set_version(mSessionPointer, Dapc.EDapVersion.DAP_B)
		Dapc.DAP_set_server(mSessionPointer, Address)

		Result = Dapc.DAP_open_session(mSessionPointer)
		If IsError(Result) Then Throw New CDapException(Result, EResponseCode.OK)
		' Set only after a successful open, so Close skips the native close if opening failed.
		mSessionOpen = True
	End Sub

	Public Sub Close()
		If mSessionOpen = True Then
			Dapc.DAP_close_session(mSessionPointer)
			mSessionOpen = False
		End If
	End Sub

	' ----- Internal Functions
	Friend ReadOnly Property SessionPointer() As IntPtr
		Get
			Return mSessionPointer
		End Get
	End Property

	Friend Property UTCTime() As DateTime
		Get
			' If a server timestamp of 12:00:00 was stored while the local UTC clock read
			' 12:00:05, the offset is 5 seconds, and later reads subtract it.
			Return DateTime.UtcNow - mTimeOffset
		End Get
		Set(ByVal Value As DateTime)
			' A default DateTime carries no timestamp, so it leaves the offset unchanged.
			If Value <> Nothing Then mTimeOffset = DateTime.UtcNow - Value
		End Set
	End Property

	Public Shared Function RemapResponseCode(ByVal rc As EResponseCode) As EResponseCode
		Select Case rc
			Case EResponseCode.XML_OK, EResponseCode.Xml_Queued, EResponseCode.Xml_Deferred, EResponseCode.Xml_Completed, EResponseCode.Xml_Ack_Received, EResponseCode.Xml_No_Ack_Received
				Return EResponseCode.OK
			Case Else
				Return rc
		End Select
	End Function

	Public Sub InitiateDelivery(ByVal ControlStation As String, ByVal Password As String)
		Dim DeliveryRequest As New Dapc.DAP_initiate_delivery
		Dim Result As EReturnCode

		Dapc.DAP_initiate_delivery_init(DeliveryRequest)
		DeliveryRequest.rq.control_station_id = UInt32.Parse(ControlStation)
		DeliveryRequest.rq.control_station_auth_code = Password
		' Registers ReceiveMessage and ReceiveNotification as the native callbacks for incoming
		' deliveries.
		Result = Dapc.DAP_initiate_delivery_exec(mSessionPointer, DeliveryRequest, _
												AddressOf ReceiveMessage, _
												AddressOf ReceiveNotification)
		If IsError(Result) Then _
			Throw New CDapException(Result, DeliveryRequest.rs.response_code)
	End Sub

	Public Sub Register(ByVal ControlStation As String, ByVal Password As String, ByVal AutoDelivery As Boolean)
		Dim Reg As New Dapc.DAP_registration
		Dim Result As EReturnCode

		Dapc.DAP_registration_init(Reg)
		Reg.rq.control_station_id = UInt32.Parse(ControlStation)
		Reg.rq.control_station_auth_code = Password
		Reg.rq.registration_request_type = Dapc.ERegistrationRequest.RequestDelivery

		If AutoDelivery Then
			Reg.rq.value = "2"
		Else
			Reg.rq.value = "1"
		End If
		Result = Dapc.DAP_registration_exec(mSessionPointer, Reg)

		If IsError(Result) Then Throw New CDapException(Result, Reg.rs.response_code)
	End Sub

	Public Shared Function DescribeResponseCode(ByVal MyResponseCode As EResponseCode) As String
		' Builds the text from the enum name, so Xml_Ack_Received becomes "Ack Received".
		Return MyResponseCode.ToString.Replace("_"c, " "c).Replace("Xml ", "")
	End Function

	Public Shared Function DescribeReturnCode(ByVal MyReturnCode As EReturnCode) As String
		Dim MyPtr As IntPtr
		Dim MyDapRCDescription As Dapc.DAP_RC_description

		MyPtr = Dapc.DAP_RC_describe(MyReturnCode)
		' The native call returns a pointer to a description structure, which is marshalled to
		' read its text.
		MyDapRCDescription = Marshal.PtrToStructure(MyPtr, GetType(Dapc.DAP_RC_description))

		Return MyDapRCDescription.description
	End Function

	Public Shared Function IsError(ByVal rc As EReturnCode) As Boolean
		IsError = Dapc.DAP_RC_error(rc)
	End Function

	Public Shared Function IsWarning(ByVal rc As EReturnCode) As Boolean
		IsWarning = Dapc.DAP_RC_warning(rc)
	End Function

	Private Sub TxMonitor(ByVal Session As System.IntPtr, ByVal Text As String, ByVal Size As Integer)
		RaiseEvent OnProtocolMonitor(True, Text)
	End Sub

	Private Sub RxMonitor(ByVal Session As System.IntPtr, ByVal Text As String, ByVal Size As Integer)
		RaiseEvent OnProtocolMonitor(False, Text)
	End Sub

	Private Function ReceiveMessage(ByVal Session As System.IntPtr, ByRef id As Dapc.DAP_initiate_delivery, _
							ByRef dm As Dapc.DAP_deliver_message) As EReturnCode
		' A delivery without a control station ID takes the one from the delivery request.
		If dm.rq.control_station_id = 0 Then dm.rq.control_station_id = id.rq.control_station_id

		Dim MyDapDelivery As New CDapMessage(dm.rq)
		Dim MyAccept As Boolean

		UTCTime = MyDapDelivery.Timestamp
		MyAccept = True
		' Accept starts as True. A handler that sets it to False makes the callback return
		' DAP_ERR_NOT_PROCESSED instead of success.
		RaiseEvent OnMessage(MyDapDelivery, MyAccept)
		If MyAccept Then Return EReturnCode.DAP_SUCCESS

		Return EReturnCode.DAP_ERR_NOT_PROCESSED
	End Function

	Private Function ReceiveNotification(ByVal Session As System.IntPtr, ByRef id As Dapc.DAP_initiate_delivery, _
							ByRef dn As Dapc.DAP_deliver_notification) As EReturnCode
		Dim MyDapNotification As New CDapNotification(dn.rq)
		Dim MyAccept As Boolean

		UTCTime = MyDapNotification.Timestamp
		MyAccept = True
		' Notifications go through the same OnMessage event as messages and follow the same accept
		' rule.
		RaiseEvent OnMessage(MyDapNotification, MyAccept)
		If MyAccept Then Return EReturnCode.DAP_SUCCESS

		Return EReturnCode.DAP_ERR_NOT_PROCESSED
	End Function
End Class
