Imports System.IO
Imports EllaNex.Configuration
Imports Mono.Data.Sqlite
Imports Xunit

Public Class ParameterTests
    ''' <summary>
    ''' Writes the parameter script into memory and returns it as text; Flush is needed because
    ''' StreamWriter buffers, and without it the stream could be empty or cut short. The value
    ''' passed to WriteScript shows up as eight hex digits in the access line.
    ''' </summary>
    Private Shared Function Script(ByVal Parameters As CParameters) As String
        Dim Stream As New MemoryStream()
        Dim Writer As New StreamWriter(Stream)
        Parameters.WriteScript(Writer, &HABCDEFUI)
        Writer.Flush()
        Return Text.Encoding.UTF8.GetString(Stream.ToArray())
    End Function

    <Fact>
    Public Sub NewParametersTakeTheirBuildsDefaultsAndScriptTheChanges()
        ' Stream 2, build 2006 is the build the shipped defaults describe; its index 1 still holds
        ' its default, and index 15 is not used.
        Dim Parameters As New CParameters(2, 2006)
        Assert.True(Parameters.IsUsed(CParameters.EParm.GeofenceConfiguration))
        Assert.True(Parameters.IsWritable(CParameters.EParm.GSMJammingThresholds))
        Assert.False(Parameters.IsUsed(15))
        Assert.True(Parameters.IsDefault(1))
        ' Assigning through the default property makes the script write this index as setextprm
        ' 00a6, with the value padded to 16 hex digits.
        Parameters(CParameters.EParm.GeofenceConfiguration) = &H1234UL

        Dim Lines() As String = Script(Parameters).Split(New String() {Environment.NewLine}, StringSplitOptions.None)
        Assert.Contains("access 2 00abcdef", Lines)
        ' Only lines starting with set are compared, in script order; lines for 0045 and 0046 are
        ' expected besides the assigned 00a6.
        Assert.Equal(New String() {"setextprm 0045 00000000076b031f", "setextprm 0046 000000001edcddbf", "setextprm 00a6 0000000000001234"}, _
            Lines.Where(Function(Line) Line.StartsWith("set")).ToArray())

        ' The shipped defaults describe exactly one build, which Single asserts, and
        ' CParameters(True) picks its number, 2006, as the highest.
        Dim Build As CBuildDescription = CParameterDefaults.GetBuildDescriptions().Single()
        Assert.Equal("Build 2006 DMR-800 & SureLinx", Build.Description)
        Assert.True(Build.UserSelectable)
        Dim Highest As New CParameters(True)
        Assert.Equal(2006, Highest.BuildNumber)
        ' No build of stream 0 is shipped, so nothing is in use there.
        Assert.False(New CParameters().IsUsed(0))
        ' Stream 1 has extended indices from build 607 on.
        Assert.True(New CParameters(1, 607).IsExtended)
    End Sub

    <Fact>
    Public Sub AccessLevelsAndBuildsDecideWhatIsShownAndWritten()
        ' Parameter.sdf beside the assembly is opened as a SQLite database; it is copied aside
        ' first and restored in Finally so the rows inserted here do not reach other tests.
        Dim Database As String = Path.Combine(Path.GetDirectoryName(GetType(CParameters).Assembly.Location), "Parameter.sdf")
        Dim Backup As String = Database & ".bak"
        Dim Parameters As New CParameters(2, 2006)
        ' Indices 0, 1 and 4 are changed under build 2006 before the database gains build 2100.
        Parameters(0) = 7
        Parameters(1) = 5
        Parameters(4) = 9
        File.Copy(Database, Backup, True)
        Try
            Using Connection As New SqliteConnection("Data Source=" & Database)
                Connection.Open()
                ' Build 2100 for stream 2 gets rows for indices 0, 1, 2, 3 and 300 but none for 4;
                ' the last column is the default in hex, so '1F' becomes 0x1F for index 0.
                For Each Sql As String In New String() { _
                    "INSERT INTO [Version] VALUES (2, 2, 2100, 'Build 2100', 1)", _
                    "INSERT INTO Parameter VALUES (2, 0, 'ISN', 0, 0, '1F'), (2, 1, 'GISN1', 3, 2, '0'), (2, 2, 'GISN2', 3, 3, '0'), " & _
                    "(2, 3, NULL, 0, 0, '0'), (2, 300, NULL, 0, 0, '0')"}
                    Using Command As New SqliteCommand(Sql, Connection)
                        Command.ExecuteNonQuery()
                    End Using
                Next
            End Using

            ' A changed value stays where the new build uses its index; elsewhere it takes the default.
            Parameters.AdjustBuild(2100, 2)
            Assert.Equal(7UL, Parameters(0))
            Assert.Equal(5UL, Parameters(1))
            ' Index 4 has no row in build 2100, so its 9 falls back to the default, expected as 0.
            Assert.Equal(0UL, Parameters(4))
            Assert.Equal(&H1FUL, Parameters.DefaultParameter(0))

            ' Index 1's row makes it readable but not writable, and index 2's row leaves it
            ' unused; indices 3 and 300 both have a NULL name, yet only 300 is used.
            Assert.False(Parameters.IsWritable(1))
            Assert.True(Parameters.IsReadable(1))
            Assert.False(Parameters.IsUsed(2))
            Assert.False(Parameters.IsUsed(3))
            Assert.True(Parameters.IsUsed(300))
            ' Only index 0 is scripted, because its 7 differs from the default 0x1F; index 1's
            ' changed 5 is left out because it is not writable.
            Dim Lines() As String = Script(Parameters).Split(New String() {Environment.NewLine}, StringSplitOptions.None)
            Assert.Equal(New String() {"setextprm 0000 0000000000000007"}, Lines.Where(Function(Line) Line.StartsWith("set")).ToArray())

            ' The newest build not above the one asked for.
            Assert.True(New CParameters(2, 2099).IsUsed(4))
            Assert.False(New CParameters(2, 2005).IsUsed(0))
        Finally
            File.Copy(Backup, Database, True)
            File.Delete(Backup)
        End Try
    End Sub
End Class
