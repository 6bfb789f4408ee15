' Stand-in for System.Data.SqlServerCe (SQL Server Compact, a Windows-only engine): the few
' members EllaNex.Configuration uses, handed on to SQLite through Mono.Data.Sqlite. The given
' SQL runs as written, except that SQL Server's "SELECT TOP (n)" becomes SQLite's "LIMIT n".
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class SqlCeConnection
    Friend Connection As SqliteConnection

    Public Property ConnectionString() As String

    Public Sub Open()
        ' SQLite's own parser keeps the quotes of "data source='file'", so they are taken off here.
        Dim Builder As New System.Data.Common.DbConnectionStringBuilder()
        Builder.ConnectionString = ConnectionString
        Connection = New SqliteConnection("Data Source=" & CStr(Builder("data source")))
        Connection.Open()
    End Sub

    Public Sub Close()
        If Connection IsNot Nothing Then
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
        End If
    End Sub
End Class

Public Class SqlCeCommand
    Public Property Connection() As SqlCeConnection
    Public Property CommandText() As String

    Private Function Create() As SqliteCommand
        Dim Text As String = CommandText
        Dim Top As Match = Regex.Match(Text, "^\s*SELECT\s+TOP\s*\(\s*(\d+)\s*\)", RegexOptions.IgnoreCase)
        If Top.Success Then
            Text = "SELECT" & Text.Substring(Top.Length) & " LIMIT " & Top.Groups(1).Value
        End If
        Return New SqliteCommand(Text, Connection.Connection)
    End Function

    Public Function ExecuteScalar() As Object
        Using Command As SqliteCommand = Create()
            Return Command.ExecuteScalar()
        End Using
    End Function

    Public Function ExecuteReader() As SqlCeDataReader
        Return New SqlCeDataReader(Create())
    End Function
End Class

Public Class SqlCeDataReader
    Private mCommand As SqliteCommand
    Private mReader As SqliteDataReader

    Friend Sub New(ByVal Command As SqliteCommand)
        mCommand = Command
        mReader = Command.ExecuteReader()
    End Sub

    Public Function Read() As Boolean
        Return mReader.Read()
    End Function

    Public Function IsDBNull(ByVal i As Integer) As Boolean
        Return mReader.IsDBNull(i)
    End Function

    ''' <summary>
    ''' This and GetByte and GetBoolean convert whatever value SQLite holds, so a text or wider
    ''' integer column still converts. SQL Server Compact's reader does no conversion and throws
    ''' InvalidCastException unless the column already has that type.
    ''' </summary>
    Public Function GetInt16(ByVal i As Integer) As Short
        Return Convert.ToInt16(mReader.GetValue(i))
    End Function

    Public Function GetByte(ByVal i As Integer) As Byte
        Return Convert.ToByte(mReader.GetValue(i))
    End Function

    Public Function GetString(ByVal i As Integer) As String
        Return mReader.GetString(i)
    End Function

    Public Function GetBoolean(ByVal i As Integer) As Boolean
        Return Convert.ToBoolean(mReader.GetValue(i))
    End Function

    Public Sub Close()
        mReader.Close()
        mCommand.Dispose()
    End Sub
End Class
