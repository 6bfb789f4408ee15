Imports EllaNex.Gateway

''' <summary>
''' Example of the gateway library: opens a session to the gateway named on the command line
''' (default 127.0.0.1), sends a poll and a chain of two messages, cancels one, registers,
''' initiates delivery and closes. Every request and answer is printed from the protocol monitor.
''' </summary>
Module GatewayExample

    ''' <summary>
    ''' The control station ID and password are shared by every submit built in NewSubmit, by the
    ''' cancel, and by the Register and InitiateDelivery calls.
    ''' </summary>
    Private Const ControlStation As String = "1001"
    Private Const Password As String = "secret"

    Sub Main(ByVal Args() As String)
        ' Both handlers are attached before Open, so any traffic that Open itself produces is also
        ' printed.
        Dim Session As New CDapSession
        AddHandler Session.OnProtocolMonitor, AddressOf Monitor
        AddHandler Session.OnMessage, AddressOf Delivered

        Session.Open(EProtocol.DAP, If(Args.Length > 0, Args(0), "127.0.0.1"))

        ' The poll starts as an alphanumeric submit. It is then switched to transparent,
        ' information type 15, command 2, the form the New Message dialog uses for poll
        ' configuration. There, payload "7" is the short form for poll value 7 with no flags.
        Dim Poll As CDapSubmit = NewSubmit("42", "7")
        Poll.MessageCategory = EMessageCategory.Transparent
        Poll.InformationType = EInformationType.Fifteen
        Poll.CommandCode = ECommandCode.Two
        Poll.NotificationRequested = True
        Show("poll", Poll.Send(Session))

        Dim Chain As New CDapSubmits
        Chain.Add(NewSubmit("42", "HELLO"))
        Chain.Add(NewSubmit("43", "WORLD"))
        ' Send returns one code for the whole chain. Each message's result is read afterwards from
        ' that submit's DapSubmitResult.
        Console.WriteLine("chain: " & CDapSession.DescribeReturnCode(Session.Send(Chain)))
        For Each Submit As CDapSubmit In Chain
            Show("chained", Submit.DapSubmitResult)
        Next

        Dim Cancel As New CDapCancel
        Cancel.ControlStationSubscriptionID = ControlStation
        Cancel.ControlStationAuthenticationCode = Password
        ' Chain(1) is the second submit, "WORLD" to terminal 43. Its identifier exists only after
        ' the chain was sent, so the cancel must follow that send.
        Cancel.MessageIdentifier = Chain(1).DapSubmitResult.MessageIdentifier
        Dim Cancelled As CDapCancelResult = Cancel.Send(Session)
        Console.WriteLine("cancel: {0} {1} {2}", Cancelled.MessageIdentifier, Cancelled.ResponseCodeDescription, Cancelled.MessageStatus)

        Session.Register(ControlStation, Password, True)
        Session.InitiateDelivery(ControlStation, Password)
        ' Close comes before Destroy.
        Session.Close()
        Session.Destroy()
    End Sub

    Private Function NewSubmit(ByVal Terminal As String, ByVal Payload As String) As CDapSubmit
        Dim Submit As New CDapSubmit
        Submit.TerminalID = Terminal
        Submit.ControlStationID = ControlStation
        Submit.ControlStationAuthenticationCode = Password
        Submit.MessageCategory = EMessageCategory.AlphaNumeric
        Submit.Payload = Payload
        Return Submit
    End Function

    Private Sub Show(ByVal What As String, ByVal Result As CDapSubmitResult)
        ' The u format writes the timestamp in the sortable pattern yyyy-MM-dd HH:mm:ssZ.
        Console.WriteLine("{0}: id {1} to {2}, {3} at {4:u}", What, Result.MessageIdentifier, Result.TerminalSubscriptionID, Result.ResponseCodeDescription, Result.Timestamp)
    End Sub

    Private Sub Monitor(ByVal Transmit As Boolean, ByVal Text As String)
        Console.WriteLine(If(Transmit, "  Tx ", "  Rx ") & Text)
    End Sub

    ''' <summary>
    ''' Accept is never assigned here, so it keeps whatever value the session passed in.
    ''' </summary>
    Private Sub Delivered(ByVal Delivery As CDapDelivery, ByRef Accept As Boolean)
        ' Anything that is not a notification is treated as a CDapMessage, and cast to it.
        If TypeOf Delivery Is CDapNotification Then
            Console.WriteLine("notification: {0} {1}", Delivery.MessageIdentifier, CType(Delivery, CDapNotification).MessageDeliveryStatus)
        Else
            ' Of the decoded report, only PollType is printed, beside the raw UserData.
            Dim Report As New CDmrPollDecode(CType(Delivery, CDapMessage))
            Console.WriteLine("message: {0} from {1} to station {2}, poll {3}, data {4}", Delivery.MessageIdentifier, Delivery.TerminalID, Delivery.ControlStationID, Report.PollType, CType(Delivery, CDapMessage).UserData)
        End If
    End Sub
End Module
