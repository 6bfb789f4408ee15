''' <summary>
''' Wraps a delivered notification structure and exposes its fields read-only: IDs as strings,
''' packed tm timestamps as Date values, and the delivery status and message number. Timestamps
''' whose stored year is before 2000 come back as Date's default value, and
''' DeliveryStatusTimestampValid tests for exactly that. MessageNumberValid compares the number with
''' Dapc.MessageNumberNone (-1). MessageDeliveryStatusDescription returns the same EStatus value as
''' MessageDeliveryStatus. The public parameterless constructor leaves the wrapped structure at its
''' defaults, so properties such as MessageIdentifier return Nothing until mDapNotification is set.
''' </summary>
Public Class CDapNotification
    Inherits CDapDelivery

#Region "Data Members"
    Public mDapNotification As Dapc.DAP_deliver_notification_request
#End Region

#Region "Methods"
    Public Sub New()
        MyBase.New()
    End Sub

    Friend Sub New(ByVal DapNotification As Dapc.DAP_deliver_notification_request)
        MyBase.New()
        Me.mDapNotification = DapNotification
    End Sub
#End Region

#Region "Properties"
    Public Overrides ReadOnly Property ControlStationID() As String
        Get
            Return Me.mDapNotification.control_station_id.ToString
        End Get
    End Property

    Public Overrides ReadOnly Property TerminalID() As String
        Get
            Return Me.mDapNotification.terminal_id.ToString
        End Get
    End Property

    Public Overrides ReadOnly Property MessageIdentifier() As String
        Get
            Return Me.mDapNotification.message_identifier
        End Get
    End Property

    Public Overrides ReadOnly Property Timestamp() As Date
        Get
            Return Me.mDapNotification.timestamp.Date
        End Get
    End Property

    Public ReadOnly Property MessageDeliveryStatus() As EStatus
        Get
            Return Me.mDapNotification.message_status
        End Get
    End Property

    Public ReadOnly Property MessageDeliveryStatusDescription() As EStatus
        Get
            Return Me.mDapNotification.message_status
        End Get
    End Property

    Public ReadOnly Property DeliveryStatusTimestamp() As Date
        Get
            Return Me.mDapNotification.message_status_timestamp.Date
        End Get
    End Property

    Public ReadOnly Property DeliveryStatusTimestampValid() As Boolean
        Get
            Return Me.mDapNotification.message_status_timestamp.Date <> Nothing
        End Get
    End Property

    Public ReadOnly Property MessageNumber() As Integer
        Get
            Return Me.mDapNotification.message_number
        End Get
    End Property

    Public ReadOnly Property MessageNumberValid() As Boolean
        Get
            Return Me.mDapNotification.message_number <> Dapc.MessageNumberNone
        End Get
    End Property


#End Region

End Class
