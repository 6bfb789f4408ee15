Imports EllaNex.Messages

''' <summary>
''' Example of the New Message dialog: opens it for terminal 42 and sends the message it returns
''' through a gateway session to the gateway named on the command line (default 127.0.0.1).
''' A SPIKE CSV file (section 1, first language) and a message designer file with a text
''' dictionary, given next, add the SPIKE and MDT text tabs.
''' </summary>
Module NewMessageExample

    Sub Main(ByVal Args() As String)
        Dim Dialog As New CSendMessageForm
        Dialog.Terminal = "42"
        Dialog.ControlStation = "1001"
        Dialog.Password = "secret"
        Dialog.Protocol = EProtocol.DAP
        If Args.Length > 1 Then
            Dialog.SpikeForwardMessages = New CSpikeMessages
            Dialog.SpikeForwardMessages.Load(Args(1), 0, 1)
        End If
        If Args.Length > 2 Then Dialog.CustomPoll = EllaNex.Configuration.CCustomPoll.Load(Args(2))
        ' The dialog is disposed once it has returned its message, which it still holds; left to
        ' Mono's finalizer, it can end the program after a message box was shown.
        Dim Answer As System.Windows.Forms.DialogResult = Dialog.ShowDialog()
        Dialog.Dispose()
        If Answer <> System.Windows.Forms.DialogResult.OK Then
            Console.WriteLine("cancelled")
            Return
        End If

        Dim Session As New CDapSession
        AddHandler Session.OnProtocolMonitor, Sub(Transmit, Text) Console.WriteLine(If(Transmit, "  Tx ", "  Rx ") & Text)
        Session.Open(EProtocol.DAP, If(Args.Length > 0, Args(0), "127.0.0.1"))
        Dim Result As CDapSubmitResult = Dialog.DapSubmit.Send(Session)
        Console.WriteLine("sent: id {0} to {1}, {2}", Result.MessageIdentifier, Result.TerminalSubscriptionID, Result.ResponseCodeDescription)
        Session.Close()
        Session.Destroy()
    End Sub
End Module
