Imports System.ComponentModel
Imports System.IO
Imports EllaNex.Configuration
Imports EllaNex.Parameters
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' Tests the property sheet that CConfigAll exposes over a CParameters store, as a property grid
''' sees it through TypeDescriptor.
''' </summary>
Public Class SheetTests
    ''' <summary>
    ''' The writer is flushed before the bytes are taken because StreamWriter buffers its output;
    ''' the bytes are then decoded as UTF-8.
    ''' </summary>
    Private Shared Function Script(ByVal Parameters As CParameters) As String
        Dim Stream As New MemoryStream()
        Dim s As New StreamWriter(Stream)
        Parameters.WriteScript(s, 0)
        s.Flush()
        Return Text.Encoding.UTF8.GetString(Stream.ToArray())
    End Function

    <Fact>
    Public Sub SheetNamesEditsResetsAndScriptsParameters()
        Dim Parameters As New CParameters(2, 2006)
        Dim Sheet As New CConfigAll(Parameters)
        Dim Props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(Sheet)
        Dim Group1 As PropertyDescriptor = Props("x0005_GroupID1")
        ' The display name is the index as three hex digits, two spaces, then the description; the
        ' second case keeps a trailing space from its description.
        Assert.Equal("005  Group ID 1", Group1.DisplayName)
        Assert.Equal("00B  AORS Control ", Props("x000b_AORSControl").DisplayName)

        ' Writing through the descriptor goes straight to index 5 of the store, and
        ' ShouldSerializeValue stays true until the reset below.
        Group1.SetValue(Sheet, 77UL)
        Assert.Equal(77UL, Parameters(5))
        Assert.True(Group1.ShouldSerializeValue(Sheet))
        ' An expandable parameter takes its hex text through its converter and writes the store.
        Dim Retry As PropertyDescriptor = Props("x0019_RetryInterval")
        ' 12C read as hex is 300.
        Retry.SetValue(Sheet, Retry.Converter.ConvertFrom("12C"))
        Assert.Equal(300UL, Parameters(&H19))
        ' The Interval sub-property of the same value shows those 300 seconds as five minutes.
        Assert.Equal("00:05:00", TypeDescriptor.GetProperties(Retry.GetValue(Sheet))("Interval").Converter.ConvertToString(300))

        ' The filter keeps the setextprm lines whose index sorts below 0040. Only the two edited
        ' indices appear, each value written as sixteen lower-case hex digits.
        Dim Lines As String() = Script(Parameters).Split(New String() {Environment.NewLine}, StringSplitOptions.None)
        Assert.Equal(New String() {"setextprm 0005 000000000000004d", "setextprm 0019 000000000000012c"}, _
            Lines.Where(Function(Line) Line.StartsWith("setextprm 00") AndAlso Line < "setextprm 0040").ToArray())

        Dim PowerMode1 As PropertyDescriptor = Props("x0061_PowerMode1")
        PowerMode1.SetValue(Sheet, 3UL)
        Assert.True(PowerMode1.CanResetValue(Sheet))
        ' Here the reset writes 0 into each index, including 61 after the 3 written above, and
        ' ShouldSerializeValue returns to false.
        Group1.ResetValue(Sheet)
        Retry.ResetValue(Sheet)
        PowerMode1.ResetValue(Sheet)
        Assert.Equal(0UL, Parameters(5))
        Assert.Equal(0UL, Parameters(&H19))
        Assert.Equal(0UL, Parameters(&H61))
        Assert.False(Group1.ShouldSerializeValue(Sheet))

        ' Every writable row takes hex text through its own converter into its own index.
        For Each Row As PropertyDescriptor In Props
            If Not Row.IsReadOnly Then
                Row.SetValue(Sheet, Row.Converter.ConvertFromString("1"))
                Assert.Equal(1UL, Parameters(Convert.ToInt32(Row.Name.Substring(1, 4), 16)))
            End If
        Next
    End Sub

    <Fact>
    Public Sub SheetHidesUnreadableAndLocksUnwritableAndScriptParameters()
        ' The database sits beside the parameter library and is changed in place, so it is copied
        ' first and restored in Finally.
        Dim Database As String = Path.Combine(Path.GetDirectoryName(GetType(CParameters).Assembly.Location), "Parameter.sdf")
        Dim Backup As String = Database & ".bak"
        File.Copy(Database, Backup, True)
        Try
            Using Connection As New SqliteConnection("Data Source=" & Database)
                Connection.Open()
                ' Adds a version row for the 2, 2100 pair used below and copies the parameter rows
                ' of version 1 under it. It then raises to 3 the write level of indices 5 and 6
                ' and the read level of index 6.
                Using Command As New SqliteCommand("INSERT INTO [Version] VALUES (2, 2, 2100, 'Build 2100', 1); " & _
                    "INSERT INTO Parameter SELECT 2, [Index], Description, WriteLevel, ReadLevel, DefaultValue FROM Parameter WHERE VersionID = 1; " & _
                    "UPDATE Parameter SET WriteLevel = @Level WHERE VersionID = 2 AND [Index] IN (5, 6); " & _
                    "UPDATE Parameter SET ReadLevel = @Level WHERE VersionID = 2 AND [Index] = 6", Connection)
                    Command.Parameters.AddWithValue("@Level", 3)
                    Command.ExecuteNonQuery()
                End Using
            End Using
            Dim Parameters As New CParameters(2, 2100)
            Dim Props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(New CConfigAll(Parameters))
            ' Index 5 becomes read-only, index 6 with its raised read level is left off the sheet,
            ' and index 7 is unchanged.
            Assert.True(Props("x0005_GroupID1").IsReadOnly)
            Assert.Null(Props("x0006_GroupID2"))
            Assert.False(Props("x0007_GroupID3").IsReadOnly)
            Assert.False(Props("x0070_Action000").IsReadOnly)
            ' A script sheet also locks the script parameters (actions, alarms, timers).
            Props = TypeDescriptor.GetProperties(New CConfigAll(Parameters, True))
            Assert.True(Props("x0070_Action000").IsReadOnly)
            Assert.False(Props("x0007_GroupID3").IsReadOnly)
        Finally
            File.Copy(Backup, Database, True)
            File.Delete(Backup)
        End Try
    End Sub

End Class
