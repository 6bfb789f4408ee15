' Reads build versions and parameter defaults from a database file shipped beside the application.
' It always works on a temporary copy made by OpenConnection, and deletes that copy once the
' reader and connection are closed. GetBuildDescriptions loads every version row once into a
' shared list of CBuildDescription records, deriving capability flags from fixed stream and build
' thresholds, and FindBuildDescription picks the newest build at or below a requested one. A
' CParameterDefaults instance resolves a stream and build to one version row and loads that
' version's parameter rows into fixed arrays indexed by parameter number.
Imports System.Globalization
Imports System.Data.SqlServerCe
Imports System.IO

''' <summary>
''' Immutable record of one build row; the constructor fixes every value, and only D2Preferred is
''' computed.
''' </summary>
Public Class CBuildDescription

#Region " Private Members "

    Private mDescription As String
    Private mUserSelectable As Boolean
    Private mStream As Integer
    Private mBuildNumber As Integer
    Private mD2SID As Integer
    Private mPaccCapable As Boolean
    Private mExtendedScripting As Boolean
    Private mSatelliteInfoManager As Boolean

#End Region

#Region " Construction "

    Public Sub New(ByVal Description As String, ByVal UserSelectable As Boolean, ByVal Stream As Integer, ByVal BuildNumber As Integer, ByVal D2SID As Integer, ByVal PaccCapable As Boolean, ByVal ExtendedScripting As Boolean, ByVal SatelliteInfoManager As Boolean)

        mDescription = Description
        mUserSelectable = UserSelectable
        mStream = Stream
        mBuildNumber = BuildNumber
        mD2SID = D2SID
        mPaccCapable = PaccCapable
        mExtendedScripting = ExtendedScripting
        mSatelliteInfoManager = SatelliteInfoManager

    End Sub

#End Region

#Region " Public Properties "

    Public ReadOnly Property Description() As String
        Get
            Return mDescription
        End Get
    End Property

    Public ReadOnly Property UserSelectable() As Boolean
        Get
            Return mUserSelectable
        End Get
    End Property

    Public ReadOnly Property Stream() As Integer
        Get
            Return mStream
        End Get
    End Property

    Public ReadOnly Property BuildNumber() As Integer
        Get
            Return mBuildNumber
        End Get
    End Property

    Public ReadOnly Property D2SID() As Integer
        Get
            Return mD2SID
        End Get
    End Property

    ''' <summary>
    ''' True whenever the stored ID is non-zero; with GetD2SID this is False only for stream 0
    ''' builds below 1808 and for streams outside 0 to 2.
    ''' </summary>
    Public ReadOnly Property D2Preferred() As Boolean
        Get
            Return (mD2SID <> 0)
        End Get
    End Property

    Public ReadOnly Property PaccCapable() As Boolean
        Get
            Return mPaccCapable
        End Get
    End Property

    Public ReadOnly Property ExtendedScripting() As Boolean
        Get
            Return mExtendedScripting
        End Get
    End Property

    Public ReadOnly Property SatelliteInfoManager() As Boolean
        Get
            Return mSatelliteInfoManager
        End Get
    End Property

#End Region

End Class

''' <summary>
''' Parameter defaults of one stream and build, held in four parallel arrays of 1024 slots indexed
''' by parameter number.
''' </summary>
Public Class CParameterDefaults

    Private Const DATABASENAME As String = "Parameter.sdf"

    Private mStream As Integer
    Private mBuild As Integer

    Private mDescription(1023) As String
    Private mWriteLevel(1023) As Byte
    Private mReadLevel(1023) As Byte
    Private mValue(1023) As ULong

    Private Shared mBuildDescriptions As List(Of CBuildDescription)

    Public Sub New(ByVal Stream As Integer, ByVal Build As Integer)

        Dim DbConnection As New SqlCeConnection
        Dim DbCommand As SqlCeCommand
        Dim DbReader As SqlCeDataReader
        Dim DatabaseCopy As String
        Dim VersionID As Integer
        Dim Index As Integer
        Dim Command As SqlCeCommand

        mStream = Stream
        mBuild = Build

        ' OpenConnection leaves the connection open on a temporary copy; the copy's path is kept
        ' so it can be deleted after the connection closes.
        DatabaseCopy = OpenConnection(DbConnection)

        Command = New SqlCeCommand

        Command.Connection = DbConnection
        ' Chooses the newest version of this stream whose build is not above the requested one;
        ' with rows at builds 400 and 600, Build 599 gives the 400 row. When no row matches,
        ' ExecuteScalar returns Nothing, which converts to 0, so the next query asks for VersionID
        ' 0.
        Command.CommandText = String.Format("SELECT TOP (1) VersionID FROM [Version] WHERE Stream = {0} AND Build <= {1} ORDER BY Build DESC", Stream, Build)
        VersionID = Command.ExecuteScalar

        DbCommand = New SqlCeCommand

        DbCommand.Connection = DbConnection
        DbCommand.CommandText = String.Format("SELECT [Index], Description, WriteLevel, ReadLevel, DefaultValue FROM Parameter WHERE VersionID = {0}", VersionID)

        DbReader = DbCommand.ExecuteReader

        ' Resets all 1024 slots of each array (the arrays share one length), so an index with no
        ' row reads as Nothing or zero.
        Array.Clear(mDescription, 0, mWriteLevel.Length)
        Array.Clear(mWriteLevel, 0, mWriteLevel.Length)
        Array.Clear(mReadLevel, 0, mWriteLevel.Length)
        Array.Clear(mValue, 0, mWriteLevel.Length)

        While DbReader.Read = True

            ' The index is used directly as the array slot, so it must lie in 0 to 1023; a later
            ' row with the same index overwrites the earlier one.
            Index = DbReader.GetInt16(0)

            If DbReader.IsDBNull(1) = False Then
                mDescription(Index) = DbReader.GetString(1)
            End If
            mWriteLevel(Index) = DbReader.GetByte(2)
            mReadLevel(Index) = DbReader.GetByte(3)

            ' The default is stored as hexadecimal text without a prefix, so "1F" parses to 31;
            ' AllowHexSpecifier rejects a leading "0x".
            mValue(Index) = ULong.Parse(DbReader.GetString(4), NumberStyles.AllowHexSpecifier)

        End While

        DbReader.Close()
        DbConnection.Close()

        System.IO.File.Delete(DatabaseCopy)

    End Sub

    ''' <summary>
    ''' Copies the shipped database to a new temporary file, opens DbConnection on that copy and
    ''' returns the copy's path. The caller owns the open connection and must close it before
    ''' deleting the file.
    ''' </summary>
    Private Shared Function OpenConnection(ByVal DbConnection As SqlCeConnection) As String

        Dim ShippedDatabase As String
        Dim TempFile As String
        Dim Attributes As FileAttributes

        ShippedDatabase = System.IO.Path.Combine(My.Application.Info.DirectoryPath, DATABASENAME)
        ' GetTempFileName already creates an empty file at the returned path, which is why the
        ' copy below must overwrite it.
        TempFile = System.IO.Path.GetTempFileName

        System.IO.File.Copy(ShippedDatabase, TempFile, True)

        Attributes = System.IO.File.GetAttributes(TempFile)
        ' Clears the read-only flag the copy may take over from the shipped file, and marks the
        ' copy as temporary.
        Attributes = Attributes And (Not FileAttributes.ReadOnly)
        Attributes = Attributes Or FileAttributes.Temporary
        System.IO.File.SetAttributes(TempFile, Attributes)

        DbConnection.ConnectionString = String.Format("data source='{0}'", TempFile)
        DbConnection.Open()

        Return TempFile

    End Function

    ''' <summary>
    ''' False for streams 0 and below, and for stream 1 before build 607. True for stream 1 from
    ''' build 607, as its build description says, and for stream 2 and higher.
    ''' </summary>
    Public ReadOnly Property Extended() As Boolean
        Get

            If mStream <= 1 Then
                If mStream <> 1 OrElse mBuild < 607 Then
                    Return False
                End If
            End If

            Return True

        End Get
    End Property

    ''' <summary>
    ''' Depends only on the build number, for any stream: build 1785 gives False and 1786 gives
    ''' True.
    ''' </summary>
    Public ReadOnly Property ActionExtended() As Boolean
        Get
            Return (mBuild > 1785)
        End Get
    End Property
    ''' <summary>
    ''' Default indexed property that decides whether parameter Index applies to this build. Indexes
    ''' from 256 up need an extended build, and a parameter whose write and read levels are both
    ''' above 2 is never used. Below 256, the parameter also needs a row with a description. For
    ''' example, index 300 on stream 1 build 600 gives False, and index 10 with no row gives False
    ''' because its description slot stayed Nothing.
    ''' </summary>
    Default Public ReadOnly Property Used(ByVal Index As Integer) As Boolean
        Get

            If Index >= 256 AndAlso Extended = False Then Return False

            If mWriteLevel(Index) > 2 AndAlso mReadLevel(Index) > 2 Then Return False

            If Index < 256 AndAlso mDescription(Index) Is Nothing Then Return False

            Return True

        End Get
    End Property

    Public ReadOnly Property Description(ByVal Index As Integer) As String
        Get
            Return mDescription(Index)
        End Get
    End Property

    Public ReadOnly Property WriteLevel(ByVal Index As Integer) As EPrivilege
        Get
            ' The stored byte is cast to EPrivilege unchanged, so the level numbers in the
            ' database must match that enum's values.
            Return CType(mWriteLevel(Index), EPrivilege)
        End Get
    End Property

    Public ReadOnly Property ReadLevel(ByVal Index As Integer) As EPrivilege
        Get
            Return CType(mReadLevel(Index), EPrivilege)
        End Get
    End Property

    Public ReadOnly Property Value(ByVal Index As Integer) As ULong
        Get
            Return mValue(Index)
        End Get
    End Property

    ''' <summary>
    ''' Keeps the last list entry with this stream and a build number at or below BuildNumber;
    ''' because the list is sorted by stream and then build, that entry is the newest qualifying
    ''' build. Returns Nothing when the stream has no build that low.
    ''' </summary>
    Public Shared Function FindBuildDescription(ByVal Stream As Integer, ByVal BuildNumber As Integer) As CBuildDescription

        Dim BuildDescriptions As List(Of CBuildDescription)
        Dim TestDescription As CBuildDescription
        Dim FoundDescription As CBuildDescription = Nothing

        BuildDescriptions = GetBuildDescriptions()

        For Each TestDescription In BuildDescriptions
            If TestDescription.Stream = Stream AndAlso TestDescription.BuildNumber <= BuildNumber Then
                FoundDescription = TestDescription
            End If
        Next

        Return FoundDescription

    End Function

    Public Shared Function GetBuildDescriptions() As List(Of CBuildDescription)

        Dim Description As CBuildDescription
        Dim DbConnection As SqlCeConnection
        Dim DbCommand As SqlCeCommand
        Dim DbReader As SqlCeDataReader
        Dim DatabaseCopy As String
        Dim Text As String
        Dim Stream As Integer
        Dim Build As Integer
        Dim UserSelectable As Boolean
        Dim Loaded As List(Of CBuildDescription)

        ' Loaded only on the first successful call. Later calls return the same list instance, so changes
        ' to it are seen by every caller.
        If mBuildDescriptions Is Nothing Then

            Loaded = New List(Of CBuildDescription)

            DbConnection = New SqlCeConnection

            DatabaseCopy = OpenConnection(DbConnection)

            DbCommand = New SqlCeCommand

            DbCommand.Connection = DbConnection
            ' This ORDER BY sets the list order that FindBuildDescription relies on.
            DbCommand.CommandText = "SELECT Description, Stream, Build, Visible FROM [Version] ORDER BY Stream, Build"

            DbReader = DbCommand.ExecuteReader

            While DbReader.Read = True

                Text = DbReader.GetString(0)
                Stream = DbReader.GetInt16(1)
                Build = DbReader.GetInt16(2)
                UserSelectable = False
                If DbReader.IsDBNull(3) = False AndAlso DbReader.GetBoolean(3) = True Then UserSelectable = True

                ' The description text is the row's text, a space and then the compatible-terminal
                ' text, so an unknown stream leaves a trailing space. Each flag comes from the
                ' threshold helpers below.
                Description = New CBuildDescription(Text & " " & GetCompatibleTerminals(Stream, Build), UserSelectable, Stream, Build, GetD2SID(Stream, Build), GetPACCCapable(Stream, Build), GetExtended(Stream, Build), GetInformationManager(Stream, Build))

                Loaded.Add(Description)

            End While

            DbReader.Close()
            DbConnection.Close()

            System.IO.File.Delete(DatabaseCopy)

            mBuildDescriptions = Loaded

        End If

        Return mBuildDescriptions

    End Function

    ''' <summary>
    ''' Maps a stream and build to terminal text by build thresholds. Stream 0 splits at builds 1000
    ''' and 1500, and stream 1 splits after 368 (368 gives the first text, 369 the second). Stream 2
    ''' always gives stream 1's second text, and any other stream gives an empty string.
    ''' </summary>
    Private Shared Function GetCompatibleTerminals(ByVal Stream As Integer, ByVal Build As Integer) As String

        Select Case Stream
            Case 0
                If Build < 1000 Then
                    Return "DMR-200A/B"
                ElseIf Build < 1500 Then
                    Return "DMR-200C"
                Else
                    Return "DMR-200D/L"
                End If
            Case 1
                If Build <= 368 Then
                    Return "SureLinx"
                Else
                    Return "DMR-800 & SureLinx"
                End If
            Case 2
                Return "DMR-800 & SureLinx"
            Case Else
                Return String.Empty
        End Select

    End Function

    ''' <summary>
    ''' Stream 0 gives 0 below build 1808 and 12 from that build on. Stream 1 gives 7 below 594 and
    ''' 12 from 594 on. Stream 2 gives 12, and any other stream gives 0.
    ''' </summary>
    Private Shared Function GetD2SID(ByVal Stream As Integer, ByVal Build As Integer) As Integer

        Select Case Stream
            Case 0
                If Build < 1808 Then
                    Return 0
                Else
                    Return 12
                End If
            Case 1
                If Build < 594 Then
                    Return 7
                Else
                    Return 12
                End If
            Case 2
                Return 12
            Case Else
                Return 0
        End Select

    End Function

    ''' <summary>
    ''' True for stream 0 from build 1808, for stream 1 from build 445 and for all of stream 2;
    ''' False otherwise.
    ''' </summary>
    Private Shared Function GetPACCCapable(ByVal Stream As Integer, ByVal Build As Integer) As Boolean

        Select Case Stream
            Case 0
                If Build < 1808 Then
                    Return False
                Else
                    Return True
                End If
            Case 1
                If Build < 445 Then
                    Return False
                Else
                    Return True
                End If
            Case 2
                Return True
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Matches the instance Extended property for streams 0 to 2 (stream 1 from build 607, stream 2
    ''' always). For streams above 2 it gives False, whereas that property gives True.
    ''' </summary>
    Private Shared Function GetExtended(ByVal Stream As Integer, ByVal Build As Integer) As Boolean

        Select Case Stream
            Case 0
                Return False
            Case 1
                If Build < 607 Then
                    Return False
                Else
                    Return True
                End If
            Case 2
                Return True
            Case Else
                Return False
        End Select

    End Function

    Private Shared Function GetInformationManager(ByVal Stream As Integer, ByVal Build As Integer) As Boolean
        Select Case Stream
            Case 0
                Return False
            Case 1
                Return False
            Case 2
                Return True
            Case Else
                Return False
        End Select
    End Function

End Class
