' Stand-in for EllaNex.Console.exe, the console program that talks to a terminal (not in the
' first commit). It takes the Command Console's arguments (-cN -bBaud, or -hHost -pPort, and -tN),
' reads one command a line on standard input and answers on standard output: a connection line
' for "com" and "socket", otherwise the command echoed (">command") and a reply (">>ok command").
' "quit" ends it with exit code 0, "quit N" with code N; the end of input ends it with code 0.
Module EllaNexConsole

    Function Main(ByVal Args() As String) As Integer
        Dim Port As String = "0", Baud As String = "9600", Host As String = Nothing, TcpPort As String = Nothing
        For Each Arg As String In Args
            If Arg.Length < 2 Then Continue For
            Select Case Arg.Substring(0, 2)
                Case "-c" : Port = Arg.Substring(2)
                Case "-b" : Baud = Arg.Substring(2)
                Case "-h" : Host = Arg.Substring(2)
                Case "-p" : TcpPort = Arg.Substring(2)
            End Select
        Next
        Console.WriteLine("EllaNex Console (stand-in)")
        If Host IsNot Nothing Then
            Connect(New String() {"socket", Host, TcpPort})
        Else
            Connect(New String() {"com", Port, Baud})
        End If

        Do
            Dim Line As String = Console.ReadLine()
            If Line Is Nothing Then Return 0
            Dim Tokens() As String = Line.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If Tokens.Length = 0 Then Continue Do
            Select Case Tokens(0).ToLower
                Case "quit"
                    Return If(Tokens.Length > 1, CInt(Tokens(1)), 0)
                Case "com", "socket"
                    Connect(Tokens)
                Case Else
                    Console.WriteLine(">" & Line)
                    Console.WriteLine(">>ok " & Line)
            End Select
        Loop
    End Function

    Private Sub Connect(ByVal Tokens() As String)
        If Tokens(0) = "socket" Then
            Console.WriteLine("Connected to {0}:{1}", Tokens(1), If(Tokens.Length > 2, Tokens(2), "?"))
        ElseIf Tokens.Length < 2 OrElse Tokens(1) = "0" Then
            Console.WriteLine("Disconnected")
        Else
            Console.WriteLine("Connected to COM{0} at {1} baud", Tokens(1), If(Tokens.Length > 2, Tokens(2), "9600"))
        End If
    End Sub

End Module
