Imports System.IO

''' <summary>
''' The detail log: text added to the installer's log window is appended to a file, each line after
''' the time it was added. No file name (Nothing or empty) keeps no log.
''' </summary>
Public Class CEventLog

    Private mWriter As StreamWriter
    Private mLineStart As Boolean = True

    Public Sub New(ByVal Filename As String)
        If Filename IsNot Nothing AndAlso Filename.Length > 0 Then
            Try
                mWriter = New StreamWriter(New FileStream(Filename, FileMode.Append, FileAccess.Write, FileShare.Read))
                mWriter.AutoFlush = True
            Catch ex As Exception
                mWriter = Nothing
            End Try
        End If
    End Sub

    Public Sub Add(ByVal Text As String)
        If mWriter Is Nothing OrElse Text Is Nothing Then Exit Sub
        ' The log window ends lines with a carriage return alone.
        For Each Ch As Char In Text.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
            If mLineStart Then
                mWriter.Write("{0:yyyy-MM-dd HH:mm:ss} ", Now)
                mLineStart = False
            End If
            If Ch = vbCr Then
                mWriter.WriteLine()
                mLineStart = True
            Else
                mWriter.Write(Ch)
            End If
        Next
    End Sub

    Public Sub Close()
        If mWriter IsNot Nothing Then
            mWriter.Close()
            mWriter = Nothing
        End If
    End Sub

End Class
