' Stand-in for the Windows mail client's Simple MAPI interface that 001 TerminalInstaller calls
' (not part of the product). SendMailPopup opens no mail window: it writes the mail as a text file
' (To, CC, Subject, a blank line, the body) into the folder named by the MAPI_OUTBOX environment
' variable, else "outbox" in the temporary folder, and prints that file's path.
' Compiled into the program (see TerminalInstaller.vbproj).
Imports System.IO

Public Class MAPI

    Private mTo As New List(Of String)
    Private mCC As New List(Of String)

    Public Sub AddRecipientTo(ByVal Address As String)
        If Address IsNot Nothing AndAlso Address.Length > 0 Then mTo.Add(Address)
    End Sub

    Public Sub AddRecipientCC(ByVal Address As String)
        If Address IsNot Nothing AndAlso Address.Length > 0 Then mCC.Add(Address)
    End Sub

    Public Function SendMailPopup(ByVal Subject As String, ByVal Body As String) As Integer
        Dim Folder As String = Environment.GetEnvironmentVariable("MAPI_OUTBOX")
        If Folder Is Nothing OrElse Folder.Length = 0 Then Folder = Path.Combine(Path.GetTempPath(), "outbox")
        Directory.CreateDirectory(Folder)
        Dim Filename As String = Path.Combine(Folder, String.Format("mail-{0:yyyyMMdd-HHmmss-fff}.txt", Now))
        File.WriteAllText(Filename, String.Format("To: {0}{4}CC: {1}{4}Subject: {2}{4}{4}{3}", String.Join("; ", mTo), String.Join("; ", mCC), Subject, Body, Environment.NewLine))
        Console.WriteLine("MAPI: mail written to {0}", Filename)
        Return 0
    End Function

End Class
