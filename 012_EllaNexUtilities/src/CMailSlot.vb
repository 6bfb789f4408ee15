Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
Imports System.Text

Partial Public Class CMailSlot
    'C++ code for create mailslot
    'the result is an opaque name which is 256 bytes or less
    'this name is used in openclient and it is not a valid filename
    ' which is why we refer to it as a name
    'static PTCHAR gpszMailslotName = TEXT("\\\\.\\mailslot\\myapp");
    'mailslot = CreateMailslot(gpszMailslotName, 0, -1, NULL);

    ' C++ code for open mailslot client
    'hClientMailslot = CreateFile(gpszMailslotName, GENERIC_WRITE, FILE_SHARE_READ, (PSECURITY_ATTRIBUTES)NULL, OPEN_EXISTING, FILE_ATTRIBUTE_NORMAL, (HANDLE)NULL);


    Public Declare Ansi Function CreateMailslot Lib "kernel32" Alias "CreateMailslotA" (ByVal lpName As String, ByVal nMaxMessageSize As Integer, ByVal lReadTimeout As Integer, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES) As IntPtr
    Public Declare Ansi Function GetMailslotInfo Lib "kernel32" (ByVal hMailslot As IntPtr, ByRef lpMaxMessageSize As Integer, ByRef lpNextSize As Integer, ByRef lpMessageCount As Integer, ByRef lpReadTimeout As Integer) As IntPtr
    Public Declare Ansi Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As IntPtr
    Public Declare Ansi Function WriteFile Lib "kernel32" (ByVal hFile As IntPtr, ByVal lpBuffer As Byte(), ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByVal lpOverlapped As Integer) As IntPtr
    Public Declare Ansi Function ReadFile Lib "kernel32" (ByVal hFile As IntPtr, ByVal lpBuffer As Byte(), ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As Integer) As Integer
    Public Declare Ansi Function CloseHandle Lib "kernel32" (ByVal hObject As IntPtr) As Long
    Public Structure OVERLAPPED
        Dim Internal As Integer
        Dim InternalHigh As Integer
        Dim offset As Integer
        Dim OffsetHigh As Integer
        Dim hEvent As Integer
    End Structure

    Public Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure

    Private Const GENERIC_READ As Integer = &H80000000
    Private Const GENERIC_WRITE As Integer = &H40000000
    Private Const FILE_SHARE_READ As Integer = 1
    Private Const FILE_SHARE_WRITE As Integer = 2

    Private Const CREATE_ALWAYS As Integer = 2
    Private Const CREATE_NEW As Integer = 1
    Private Const OPEN_ALWAYS As Integer = 4
    Private Const OPEN_EXISTING As Integer = 3
    Private Const TRUNCATE_EXISTING As Integer = 5

    Private Const FILE_ATTRIBUTE_ARCHIVE As Integer = &H20
    Private Const FILE_ATTRIBUTE_HIDDEN As Integer = &H2
    Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    Private Const FILE_ATTRIBUTE_READONLY As Integer = &H1
    Private Const FILE_ATTRIBUTE_SYSTEM As Integer = &H4

    Private Const FILE_FLAG_DELETE_ON_CLOSE As Integer = &H4000000
    Private Const FILE_FLAG_NO_BUFFERING As Integer = &H20000000
    Private Const FILE_FLAG_OVERLAPPED As Integer = &H40000000
    Private Const FILE_FLAG_POSIX_SEMANTICS As Integer = &H1000000
    Private Const FILE_FLAG_RANDOM_ACCESS As Integer = &H10000000
    Private Const FILE_FLAG_SEQUENTIAL_SCAN As Integer = &H8000000
    Private Const FILE_FLAG_WRITE_THROUGH As Integer = &H80000000

    Private INVALID_HANDLE_VALUE As New IntPtr(-1)
    Private mName As String
    Private hReadMailslot As IntPtr
    Private hWriteMailslot As IntPtr
    Private secAttrib As SECURITY_ATTRIBUTES

    Public Sub New(ByVal Name As String)
        mName = Name
        hReadMailslot = INVALID_HANDLE_VALUE
        hWriteMailslot = INVALID_HANDLE_VALUE
    End Sub

    Public Function Create() As Boolean
        ' Size 0 allows messages of any size, and timeout -1 makes reads wait forever.
        hReadMailslot = CreateMailslot("\\.\mailslot\" + mName, 0, -1, Nothing)
        Return (hReadMailslot <> INVALID_HANDLE_VALUE)
    End Function
    Public Function Open() As Boolean
        ' OPEN_EXISTING fails unless some process has already created this mailslot. A False
        ' result therefore means nothing is listening under that name.
        hWriteMailslot = CreateFile("\\.\mailslot\" + mName, GENERIC_WRITE, FILE_SHARE_READ Or FILE_SHARE_WRITE, Nothing, OPEN_EXISTING, FILE_ATTRIBUTE_NORMAL, 0)
        Return (hWriteMailslot <> INVALID_HANDLE_VALUE)
    End Function
    Public Sub Close()
        ' Each handle is reset after closing, so a second Close does not close it again.
        If hReadMailslot <> INVALID_HANDLE_VALUE Then CloseHandle(hReadMailslot) : hReadMailslot = INVALID_HANDLE_VALUE
        If hWriteMailslot <> INVALID_HANDLE_VALUE Then CloseHandle(hWriteMailslot) : hWriteMailslot = INVALID_HANDLE_VALUE
    End Sub


    Public Function SendMessage(ByVal Message As String) As Boolean
        'OUT handle does not need to be created - can send from Any machine
        If hWriteMailslot <> INVALID_HANDLE_VALUE Then
            ' ASCII encoding turns any non-ASCII character into '?'. GetMessage decodes with ASCII
            ' as well.
            Dim Buff As Byte() = Encoding.ASCII.GetBytes(Message)
            Dim BuffLen As Int32
            WriteFile(hWriteMailslot, Buff, Buff.Length, BuffLen, 0)
            Return (Buff.Length = BuffLen) 'false means secondary listener was closed and we should close our com link
        End If
        Return False
    End Function
    Public Function SendMessageWithRetry(ByVal Message As String) As Boolean
        'OUT handle does not need to be created - can send from Any machine

        Dim LocalOpenAttempt As Boolean
        ' LocalOpenAttempt records that the handle was opened by this call. The close, reopen and
        ' resend below then runs only for a handle kept from an earlier call.
        If hWriteMailslot = INVALID_HANDLE_VALUE Then Open() : LocalOpenAttempt = True

        If hWriteMailslot <> INVALID_HANDLE_VALUE Then  'Primary App is running
            If SendMessage(Message) Then Return True

            'try once to reconnect in case Host had val but got closed and reopened
            If Not LocalOpenAttempt Then
                'close mailslot to clean up and then reopen incase primary app was restarted
                Close()
                Open()

                If SendMessage(Message) Then Return True

                ' After a failed resend the write handle is left closed, so the next call opens it
                ' afresh.
                Close()
            End If
        End If

        Return False 'Primary App is not running
    End Function

    Public Function GetMessage() As String
        'IN handle is created at startup and remains throughout the processing of the thread
        Dim ResultBuffer As Byte()
        Dim BuffLen As Int32
        Dim MaxMessage As Int32 = 0
        Dim MsgCount As Int32 = 0
        Dim ReadTimeout As Int32 = 0
        ' BuffLen receives the size of the next waiting message. When no message waits the API
        ' reports -1, so Nothing is returned without a read.
        GetMailslotInfo(hReadMailslot, MaxMessage, BuffLen, MsgCount, ReadTimeout)
        If BuffLen >= 1 Then
            ResultBuffer = New Byte(0 To BuffLen - 1) {}
            ' ReadFile overwrites BuffLen with the bytes actually read, and the decode uses that
            ' count.
            ReadFile(hReadMailslot, ResultBuffer, ResultBuffer.Length, BuffLen, 0)
            Return Encoding.ASCII.GetString(ResultBuffer, 0, BuffLen)
        End If
        Return Nothing
    End Function

    ' If this function fails the return value is zero. To get extended error information, call GetLastError.
    ' If the lpBuffer buffer is too small to contain the short path, the return value is the required buffer size, in TCHARs. 
    ' Otherwise, the return value is the number of TCHARs stored into lpBuffer, not including the terminating null character. 

    Private Declare Auto Function GetShortPathName Lib "kernel32" (ByVal lpszLongPath As String, ByVal lpszShortPath As String, ByVal cchBuffer As Integer) As Integer

    Public Shared Function GetShortPath(ByVal LongPath As String) As String
        Dim cch As Integer
        Dim ShortPath As String
        ShortPath = Space(200)
        ' The buffer holds 200 characters. The API returns the count written, or zero on failure,
        ' which gives an empty string.
        cch = GetShortPathName(LongPath, ShortPath, ShortPath.Length)

        ShortPath = ShortPath.Substring(0, cch)
        Return ShortPath
    End Function

    ''' <summary>
    ''' This asks the program listening on dmrhost_in to open a script. It returns False when the
    ''' mailslot cannot be opened or the write is short.
    ''' </summary>
    Public Shared Function RunConsole(ByVal ScriptFilename As String) As Boolean
        Dim Mailslot As New CMailSlot("dmrhost_in")
        Dim Result As Boolean
        If Mailslot IsNot Nothing Then
            Try
                Mailslot.Open()
                ' The message looks like: fopen C:\PROGRA~1\X\RUN.TXT. If Open failed, SendMessage
                ' finds no handle and returns False.
                Result = Mailslot.SendMessage(String.Format("fopen {0}", GetShortPath(ScriptFilename)))
            Finally
                ' This runs even when GetShortPath or SendMessage throws, so the write handle is
                ' always released.
                Mailslot.Close()
            End Try
        Else
            Return False
        End If
        Return Result
    End Function
End Class
