Imports System.IO
Imports System.Xml.Serialization
Imports EllaNex.Gateway
Imports Xunit

Public Class GatewayTests

    ''' <summary>
    ''' Control station used by every submit and by the cancel, and the login for Register and
    ''' InitiateDelivery. A poll report that carries no station of its own is expected to come back
    ''' with this value.
    ''' </summary>
    Private Const Station As String = "1001"

    ''' <summary>
    ''' Builds a plain alphanumeric submit for the given terminal, logged in as Station with the
    ''' password "pw" that Deliver and Register also pass.
    ''' </summary>
    Private Shared Function NewSubmit(ByVal Terminal As String, ByVal Payload As String) As CDapSubmit
        Dim Submit As New CDapSubmit
        Submit.TerminalID = Terminal
        Submit.ControlStationID = Station
        Submit.ControlStationAuthenticationCode = "pw"
        Submit.MessageCategory = EMessageCategory.AlphaNumeric
        Submit.Payload = Payload
        Return Submit
    End Function

    ''' <summary>
    ''' Starts from NewSubmit with payload "7", then sets transparent category, information type
    ''' Fifteen and command Two, the combination SubmitTellsItsKindAndPoll expects to read as a
    ''' Poll; with a notification requested, a later delivery holds a notification for it, and the
    ''' report decodes to PollType 7.
    ''' </summary>
    Private Shared Function NewPoll(ByVal Terminal As String) As CDapSubmit
        Dim Poll As CDapSubmit = NewSubmit(Terminal, "7")
        Poll.MessageCategory = EMessageCategory.Transparent
        Poll.InformationType = EInformationType.Fifteen
        Poll.CommandCode = ECommandCode.Two
        Poll.NotificationRequested = True
        Return Poll
    End Function

    ''' <summary>
    ''' Collects every delivery that one InitiateDelivery call hands to OnMessage; the ByRef flag
    ''' tells the session whether each is accepted, and RefusedDeliveryComesAgain expects refused
    ''' ones to be offered again on the next call.
    ''' </summary>
    Private Shared Function Deliver(ByVal Session As CDapSession, Optional ByVal Accept As Boolean = True) As List(Of CDapDelivery)
        Dim Deliveries As New List(Of CDapDelivery)
        Dim Handler As CDapSession.OnMessageEventHandler = Sub(d As CDapDelivery, ByRef a As Boolean)
                                                               Deliveries.Add(d)
                                                               a = Accept
                                                           End Sub
        AddHandler Session.OnMessage, Handler
        Session.InitiateDelivery(Station, "pw")
        ' Removing the handler keeps a later Deliver call from also adding to this call's list.
        RemoveHandler Session.OnMessage, Handler
        Return Deliveries
    End Function

    <Fact>
    Public Sub SessionSendsChainsCancelsRegistersAndDelivers()
        Dim Session As New CDapSession
        Dim Monitor As New List(Of String)
        ' Records each protocol line with a Tx or Rx prefix by direction, so later asserts can
        ' find the chain's last submit and the final CLOSE.
        AddHandler Session.OnProtocolMonitor, Sub(t, text) Monitor.Add(If(t, "Tx ", "Rx ") & text)
        Session.Open(EProtocol.DAP, "127.0.0.1")

        Dim Poll As CDapSubmit = NewPoll("42")
        Dim Result As CDapSubmitResult = Poll.Send(Session)
        Assert.Equal(EResponseCode.OK, Result.ResponseCode)
        Assert.Equal("42", Result.TerminalSubscriptionID)
        Assert.NotEqual(String.Empty, Result.MessageIdentifier)

        ' Three links, so the read-back walks past the second item.
        Dim Chain As New CDapSubmits
        For Each Payload As String In New String() {"ONE", "TWO", "THREE"}
            Chain.Add(NewSubmit("43", Payload))
        Next
        Assert.Equal(EReturnCode.DAP_SUCCESS, Session.Send(Chain))
        ' Gathers the identifier of each chain link plus the poll's; four distinct values show
        ' that each submit got its own identifier and that the read-back wrote a result into every
        ' link.
        Dim Ids = Chain.Select(Function(s) s.DapSubmitResult.MessageIdentifier).Concat({Result.MessageIdentifier}).ToList
        Assert.Equal(4, Ids.Distinct.Count)
        ' mSubmit.rc is the per-link return code, checked on each link rather than only on the
        ' Send result.
        Assert.All(Chain, Sub(s) Assert.Equal(EReturnCode.DAP_SUCCESS, s.mSubmit.rc))
        Assert.Contains(Monitor, Function(m) m.StartsWith("Tx SUBMIT terminal=43") AndAlso m.EndsWith("payload=THREE"))

        Dim Cancel As New CDapCancel
        Cancel.ControlStationSubscriptionID = Station
        ' Ids(1) is the second link, "TWO"; the cancel result must echo that identifier with
        ' status Cancelled.
        Cancel.MessageIdentifier = Ids(1)
        Dim Cancelled As CDapCancelResult = Cancel.Send(Session)
        Assert.Equal(EResponseCode.OK, Cancelled.ResponseCode)
        Assert.Equal(Ids(1), Cancelled.MessageIdentifier)
        Assert.Equal(EStatus.Cancelled, Cancelled.MessageStatus)

        ' Register with True comes before delivery; the following Deliver must hold exactly one
        ' notification, for the poll, and exactly one message, its report.
        Session.Register(Station, "pw", True)
        Dim Deliveries As List(Of CDapDelivery) = Deliver(Session)
        Dim Notification As CDapNotification = Deliveries.OfType(Of CDapNotification).Single
        Assert.Equal(Result.MessageIdentifier, Notification.MessageIdentifier)
        Assert.Equal(EStatus.Delivered, Notification.MessageDeliveryStatus)
        ' The poll report comes without a control station, so it takes the one of the request.
        Dim Report As CDapMessage = Deliveries.OfType(Of CDapMessage).Single
        Assert.Equal(Station, Report.ControlStationID)
        Assert.Equal(EMessageType.Poll, Report.MessageType)
        Assert.Equal(7, New CDmrPollDecode(Report).PollType)

        Session.Close()
        ' Close still sends a CLOSE line through the monitor; Destroy is the last call on the
        ' session.
        Assert.Equal("Tx CLOSE", Monitor.Last)
        Session.Destroy()
    End Sub

    <Fact>
    Public Sub RefusedDeliveryComesAgain()
        Dim Session As New CDapSession
        Session.Open(EProtocol.DAP, "127.0.0.1")
        NewPoll("50").Send(Session)
        ' The poll leaves two deliveries; refusing both keeps them, accepting them on the second
        ' call takes them, so the third call gets none.
        Assert.Equal(2, Deliver(Session, False).Count)
        Assert.Equal(2, Deliver(Session).Count)
        Assert.Empty(Deliver(Session))
        Session.Destroy()
    End Sub

    <Fact>
    Public Sub ValidityFollowsTheProtocol()
        Dim Session As New CDapSession
        Session.Open(EProtocol.DAP_XML, "127.0.0.1")
        ' DAP_XML takes a lifetime in minutes and answers in XML codes, remapped to OK.
        Dim Xml As CDapSubmit = NewSubmit("42", "X")
        Xml.ValidTime = Date.UtcNow.AddMinutes(30)
        Dim Result As CDapSubmitResult = Xml.Send(Session)
        Assert.Equal(EResponseCode.OK, Result.ResponseCode)
        Assert.Equal("Queued", Result.ResponseCodeDescription)
        ' The range lets the converted lifetime land on 31 as well as 30; ValidTime is cleared to
        ' Date.MinValue once it has become minutes.
        Assert.InRange(Xml.ValidMinutes, 30, 31)
        Assert.Equal(Date.MinValue, Xml.ValidTime)

        ' DAP takes an absolute time: lifetime counts from the deferred delivery time.
        Session.Open(EProtocol.DAP, "127.0.0.1")
        ' Reopening the same session with DAP makes the conversion run the other way.
        Dim Dap As CDapSubmit = NewSubmit("42", "D")
        Dap.DeferredDeliveryTime = New Date(2030, 1, 1, 10, 0, 0)
        Dap.ValidMinutes = 30
        Dap.Send(Session)
        ' Traced: deferred time 10:00 plus 30 minutes gives ValidTime 10:30, and ValidMinutes is
        ' zeroed after the conversion.
        Assert.Equal(New Date(2030, 1, 1, 10, 30, 0), Dap.ValidTime)
        Assert.Equal(0, Dap.ValidMinutes)
        Session.Destroy()
    End Sub

    <Fact>
    Public Sub CodesAreDescribed()
        ' Shared helpers need no session; an XML completion code remaps to OK while None passes
        ' through unchanged.
        Assert.Equal("No Ack Received", CDapSession.DescribeResponseCode(EResponseCode.Xml_No_Ack_Received))
        Assert.Equal(EResponseCode.OK, CDapSession.RemapResponseCode(EResponseCode.Xml_Completed))
        Assert.Equal(EResponseCode.None, CDapSession.RemapResponseCode(EResponseCode.None))
    End Sub

    <Fact>
    Public Sub DeliveriesSerialiseToXmlAndBack()
        Dim Session As New CDapSession
        Session.Open(EProtocol.DAP, "127.0.0.1")
        NewPoll("60").Send(Session)
        ' The serializer is built for the base CDapEvent, yet each object read back must be the
        ' same concrete type as the delivery written.
        Dim Serializer As New XmlSerializer(GetType(CDapEvent))
        For Each Delivery As CDapDelivery In Deliver(Session)
            Dim Text As New StringWriter
            Serializer.Serialize(Text, Delivery)
            Dim Back As CDapDelivery = Serializer.Deserialize(New StringReader(Text.ToString))
            Assert.IsType(Delivery.GetType, Back)
            Assert.Equal(Delivery.MessageIdentifier, Back.MessageIdentifier)
            Assert.Equal(Delivery.TerminalID, Back.TerminalID)
            Assert.Equal(Delivery.Timestamp, Back.Timestamp)
            ' Messages compare user data and descriptor; any other delivery is taken as a
            ' notification, which for the poll must read Delivered.
            If TypeOf Delivery Is CDapMessage Then
                Assert.Equal(CType(Delivery, CDapMessage).UserData, CType(Back, CDapMessage).UserData)
                Assert.Equal(CType(Delivery, CDapMessage).MessageDescriptor, CType(Back, CDapMessage).MessageDescriptor)
            Else
                Assert.Equal(EStatus.Delivered, CType(Back, CDapNotification).MessageDeliveryStatus)
            End If
        Next
        Session.Destroy()
    End Sub

    <Fact>
    Public Sub FailingReturnCodesRaiseCDapException()
        Dim Session As New CDapSession
        ' Not open: the submit is not processed and has no response.
        Dim e As CDapException = Assert.Throws(Of CDapException)(Sub() NewSubmit("42", "X").Send(Session))
        Assert.Equal(EReturnCode.DAP_ERR_NOT_PROCESSED, e.ReturnCode)
        Assert.Equal(EResponseCode.None, e.ResponseCode)
        Assert.Equal(CDapSession.DescribeReturnCode(EReturnCode.DAP_ERR_NOT_PROCESSED), e.Message)
        ' An empty host fails with the same return code but with ResponseCode OK, so the two
        ' properties of the exception vary independently.
        e = Assert.Throws(Of CDapException)(Sub() Session.Open(EProtocol.DAP, ""))
        Assert.Equal(EReturnCode.DAP_ERR_NOT_PROCESSED, e.ReturnCode)
        Assert.Equal(EResponseCode.OK, e.ResponseCode)

        ' Rejections come back as results, not exceptions.
        Session.Open(EProtocol.DAP, "127.0.0.1")
        ' Terminal "0" and an unknown message identifier are each refused through the result's
        ' ResponseCode.
        Assert.NotEqual(EResponseCode.OK, NewSubmit("0", "X").Send(Session).ResponseCode)
        Dim Cancel As New CDapCancel
        Cancel.MessageIdentifier = "NOSUCHID"
        Assert.NotEqual(EResponseCode.OK, Cancel.Send(Session).ResponseCode)

        ' A destroyed session has no native session left.
        Session.Destroy()
        ' Any call after Destroy, here Register, is expected to raise DAP_ERR_INTERNAL.
        e = Assert.Throws(Of CDapException)(Sub() Session.Register(Station, "pw", False))
        Assert.Equal(EReturnCode.DAP_ERR_INTERNAL, e.ReturnCode)
    End Sub

    <Fact>
    Public Sub PollDecodeTakesOnlyPollReports()
        Dim Message As New CDapMessage
        ' Descriptor cases: 128 with 15 and 64 with 7 are not decodable, only 128 with 7 is;
        ' building the decoder for a message that is not decodable gives PollType 0 without
        ' throwing.
        Message.mDapMessage.message_descriptor = 128 Or 15
        Assert.False(CDmrPollDecode.IsDecodable(Message))
        Assert.Equal(0, New CDmrPollDecode(Message).PollType)
        Message.mDapMessage.message_descriptor = 64 Or 7
        Assert.False(CDmrPollDecode.IsDecodable(Message))
        ' A poll report without user data fails in the decoder.
        Message.mDapMessage.message_descriptor = 128 Or 7
        Assert.True(CDmrPollDecode.IsDecodable(Message))
        ' The decodable message has no user data, so construction throws DAP_ERR_INTERNAL with
        ' ResponseCode OK.
        Dim e As CDapException = Assert.Throws(Of CDapException)(Function() New CDmrPollDecode(Message))
        Assert.Equal(EReturnCode.DAP_ERR_INTERNAL, e.ReturnCode)
        Assert.Equal(EResponseCode.OK, e.ResponseCode)
    End Sub

    <Fact>
    Public Sub SubmitTellsItsKindAndPoll()
        Dim Submit As CDapSubmit = NewPoll("42")
        Assert.Equal(EMessageType.Poll, Submit.MessageType)
        Submit.Payload = "F0A12"
        ' Per the asserts, "F0A12" reads as poll number 10 with options 18, and "31234" as poll
        ' number 3 with options 0x1234.
        Assert.Equal(10, Submit.PollNumber)
        Assert.Equal(18, Submit.PollOptions)
        Submit.Payload = "31234"
        Assert.Equal(3, Submit.PollNumber)
        Assert.Equal(&H1234, Submit.PollOptions)
        ' With the payload unchanged, command Three makes the kind Terminal, command One makes it
        ' Unknown, and clearing the information type makes it User.
        Submit.CommandCode = ECommandCode.Three
        Assert.Equal(EMessageType.Terminal, Submit.MessageType)
        Submit.CommandCode = ECommandCode.One
        Assert.Equal(EMessageType.Unknown, Submit.MessageType)
        Submit.InformationType = EInformationType.None
        Assert.Equal(EMessageType.User, Submit.MessageType)
    End Sub
End Class
