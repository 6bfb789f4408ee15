Imports EllaNex.Utilities

''' <summary>
''' Example of the mailslots (CMailSlot) as another program uses them with the Command Console
''' (002): reads the console's output from dmrhost_out, sends each command given on the command
''' line through dmrhost_in and, for "-f script", asks the console to run that script
''' (CMailSlot.RunConsole); prints every line that comes back until none has come for 3 seconds.
''' </summary>
Module MailSlotExample

    Function Main(ByVal Args() As String) As Integer
        Dim Output As New CMailSlot("dmrhost_out")
        If Not Output.Create() Then
            Console.WriteLine("dmrhost_out is taken by another program")
            Return 1
        End If
        Dim Input As New CMailSlot("dmrhost_in")
        For I As Integer = 0 To Args.Length - 1
            Dim Sent As Boolean
            If Args(I) = "-f" AndAlso I + 1 < Args.Length Then
                I += 1
                Sent = CMailSlot.RunConsole(IO.Path.GetFullPath(Args(I)))
            Else
                Sent = Input.SendMessageWithRetry(Args(I))
            End If
            If Not Sent Then
                Console.WriteLine("The Command Console is not running (no dmrhost_in)")
                Output.Close()
                Return 1
            End If
        Next
        Input.Close()

        ' The console takes one command a second and sends each line of its output to
        ' dmrhost_out, after a lone CR when it first opens it.
        Dim Quiet As Integer = 0
        While Quiet < 3000
            Dim Line As String = Output.GetMessage()
            If Line Is Nothing Then
                Threading.Thread.Sleep(100)
                Quiet += 100
            Else
                If Line <> vbCr Then Console.WriteLine(Line)
                Quiet = 0
            End If
        End While
        Output.Close()
        Return 0
    End Function

End Module
