' Builds an upgrade file record from a file name and its contents. Load parses description,
' version and index out of the name, sets the type from the extension, and reads the contents
' either raw (.dat, .bin and their z forms) or by converting hex through CLoadHexFile. For program
' files it then reads the version embedded in the image, prefers it over the name's version, and
' throws if both are present and differ. Versions are held as integers: major times 1000, plus
' minor times 10, plus patch.
Imports System.IO

''' <summary>
''' Every property reads a field set only in Load.
''' </summary>
Public Class CUpgradeFile

#Region " Public Enumerations "

    Public Enum EGroup
        Reserved = 0
        ApplicationController = 1
    End Enum

    Public Enum EType
        Reserved = 0
        ProgramFile = 1
        DataFile = 2
    End Enum

#End Region

#Region " Private Members "

    Private mFilePath As String
    Private mGroup As EGroup
    Private mType As EType
    Private mIndex As Integer
    Private mVersion As Integer
    Private mDescription As String
    Private mData As Byte()

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Opens the file for reading and closes it afterwards; the path also serves as the name whose
    ''' pattern supplies metadata.
    ''' </summary>
    Public Shared Function Load(ByVal Filename As String) As CUpgradeFile

        Dim inFileStream As System.IO.FileStream = Nothing

        Try
            inFileStream = New System.IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read)

            Return (CUpgradeFile.Load(inFileStream, Filename))
        Finally
            If inFileStream IsNot Nothing Then
                inFileStream.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' The name must match the pattern in GetMetaData before anything is read, or this throws;
    ''' extensions compare in lower case, and each z form is handled exactly as its plain form.
    ''' </summary>
    Public Shared Function Load(ByVal MyStream As System.IO.Stream, ByVal Filename As String) As CUpgradeFile

        Dim fileVersion As Integer
        Dim fileIndex As Integer
        Dim embeddedVersion As String
        Dim fileExt As String
        Dim fileDescription As String
        Dim hexVersion As Integer
        Dim myFile As New CUpgradeFile

        fileExt = System.IO.Path.GetExtension(Filename).ToLower
        fileDescription = Nothing
        ' Name parts that are absent leave fileVersion and fileIndex at 0.
        Call GetMetaData(Filename, fileDescription, fileVersion, fileIndex)

        myFile.mFilePath = Filename
        myFile.mDescription = fileDescription

        Select Case fileExt
            Case ".dat", ".datz"
                myFile.mType = CUpgradeFile.EType.DataFile
            Case ".hex", ".hexz", ".bin", ".binz"
                myFile.mType = CUpgradeFile.EType.ProgramFile
        End Select

        myFile.mGroup = CUpgradeFile.EGroup.ApplicationController
        myFile.mIndex = fileIndex
        myFile.mVersion = fileVersion

        Select Case fileExt
            Case ".dat", ".datz", ".bin", ".binz"
                ' ReadBinary closes MyStream through its reader, as does the hex conversion.
                myFile.mData = CUpgradeFile.ReadBinary(MyStream)
            Case ".hex", ".hexz"
                myFile.mData = CLoadHexFile.ConvertHexFile(MyStream)
        End Select

        ' If the file contains a version then get it and check consistency with the filename version
        Select Case fileExt
            Case ".hex", ".hexz", ".bin", ".binz"
                ' .bin and .binz data also goes through GetBinFileVersion, which throws unless it
                ' begins with the image magic number.
                embeddedVersion = CLoadHexFile.GetBinFileVersion(myFile.Data)
                If embeddedVersion IsNot Nothing Then
                    hexVersion = GetVersionFromString(embeddedVersion)

                    ' A version string with no digits yields 0, which keeps the filename version.
                    If hexVersion <> 0 Then
                        myFile.mVersion = hexVersion
                    End If
                End If

                ' A zero on either side skips the check. Example: name version 1.2.0 is 1020 and
                ' embedded 1.3.0 is 1030, so this throws.
                If fileVersion <> 0 AndAlso hexVersion <> 0 AndAlso _
                   fileVersion <> hexVersion Then
                    Throw New System.Exception(String.Format("Filename version ({0}) does not match embedded version {1}", GetStringFromVersion(fileVersion), GetStringFromVersion(hexVersion)))
                End If
        End Select

        Return (myFile)
    End Function

#End Region

#Region " Public Properties "

    Public ReadOnly Property FilePath() As String
        Get
            Return (mFilePath)
        End Get
    End Property

    Public ReadOnly Property Group() As EGroup
        Get
            Return (mGroup)
        End Get
    End Property

    Public ReadOnly Property Type() As EType
        Get
            Return (mType)
        End Get
    End Property

    Public ReadOnly Property Index() As Integer
        Get
            Return (mIndex)
        End Get
    End Property

    Public ReadOnly Property Version() As Integer
        Get
            Return (mVersion)
        End Get
    End Property

    Public ReadOnly Property VersionString() As String
        Get
            Return (GetStringFromVersion(mVersion))
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return (mDescription)
        End Get
    End Property

    Public ReadOnly Property Data() As Byte()
        Get
            Return (mData)
        End Get
    End Property

    Public ReadOnly Property Size() As Integer
        Get
            Return (mData.Length)
        End Get
    End Property

    ''' <summary>
    ''' Running 16-bit sum of all bytes, masked at each step: bytes FF FF FF give 2FD hex.
    ''' </summary>
    Public ReadOnly Property Checksum() As Integer
        Get
            Dim dataIndex As Integer
            Dim cksum As Integer

            For dataIndex = 0 To mData.Length - 1
                cksum += mData(dataIndex)
                cksum = cksum And &HFFFF
            Next dataIndex

            Return (cksum)
        End Get
    End Property

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Parses names like Pump-v1.23.4-i2.hex into description Pump, major 1, minor 23, patch 4 and
    ''' index 2. The lazy description group leaves the optional -v and -i parts to their own groups
    ''' when present, and case is ignored.
    ''' </summary>
    Private Shared Sub GetMetaData(ByVal FilePath As String, ByRef Description As String, ByRef Version As Integer, ByRef Index As Integer)

        Dim filename As String
        Dim reFilename As System.Text.RegularExpressions.Regex
        Dim fnameMatch As System.Text.RegularExpressions.Match
        Dim major As Integer
        Dim minor As Integer
        Dim patch As Integer

        filename = System.IO.Path.GetFileName(FilePath)

        reFilename = New Text.RegularExpressions.Regex("^(?<description>.+?)(-v(?<major>([0-9])?[0-9])(\.(?<minor>([0-9])?[0-9])(\.(?<patch>[0-9]))?)?)?(-i(?<index>[0-7]))?\.(dat|datz|hex|hexz|bin|binz)$", Text.RegularExpressions.RegexOptions.IgnoreCase)
        fnameMatch = reFilename.Match(filename)

        If Not fnameMatch.Success Then
            Throw New System.Exception("Filename format not valid")
        End If

        ' Get file description
        If fnameMatch.Groups("description").Captures.Count = 1 Then
            Description = fnameMatch.Groups("description").Captures(0).Value
        End If

        ' Get file version
        If fnameMatch.Groups("major").Captures.Count = 1 Then
            major = Integer.Parse(fnameMatch.Groups("major").Captures(0).Value)
        End If

        If fnameMatch.Groups("minor").Captures.Count = 1 Then
            minor = Integer.Parse(fnameMatch.Groups("minor").Captures(0).Value)
        End If

        If fnameMatch.Groups("patch").Captures.Count = 1 Then
            patch = Integer.Parse(fnameMatch.Groups("patch").Captures(0).Value)
        End If

        ' Get file index
        If fnameMatch.Groups("index").Captures.Count = 1 Then
            Index = Integer.Parse(fnameMatch.Groups("index").Captures(0).Value)
        End If

        ' Minor is at most 99 and patch at most 9, so minor*10+patch stays below 1000 and the
        ' encoding is unambiguous: 1.23.4 gives 1234.
        Version = (major * 1000) + (minor * 10) + patch
    End Sub

    Private Shared Function GetVersionFromString(ByVal VersionString As String) As Integer

        Dim reFileVersion As System.Text.RegularExpressions.Regex
        Dim fileVerMatch As System.Text.RegularExpressions.Match
        Dim major As Integer
        Dim minor As Integer
        Dim patch As Integer

        ' The pattern is unanchored, so the first run of digits is taken as the major number:
        ' "build 2.05.1" gives 2051.
        reFileVersion = New Text.RegularExpressions.Regex("(?<major>([0-9])?[0-9])(\.(?<minor>([0-9])?[0-9])(\.(?<patch>[0-9]))?)?")
        fileVerMatch = reFileVersion.Match(VersionString)

        If Not fileVerMatch.Success Then
            Return (0)
        End If

        If fileVerMatch.Groups("major").Captures.Count = 1 Then
            major = Integer.Parse(fileVerMatch.Groups("major").Captures(0).Value)
        End If

        If fileVerMatch.Groups("minor").Captures.Count = 1 Then
            minor = Integer.Parse(fileVerMatch.Groups("minor").Captures(0).Value)
        End If

        If fileVerMatch.Groups("patch").Captures.Count = 1 Then
            patch = Integer.Parse(fileVerMatch.Groups("patch").Captures(0).Value)
        End If

        Return ((major * 1000) + (minor * 10) + patch)
    End Function

    ''' <summary>
    ''' Inverse of the encoding: 1234 gives 1.23.4. Minor is printed without padding, so 1050 gives
    ''' 1.5.0.
    ''' </summary>
    Private Shared Function GetStringFromVersion(ByVal Version As Integer) As String
        Dim major As Integer
        Dim minor As Integer
        Dim patch As Integer

        major = Version \ 1000
        Version = Version - (major * 1000)

        minor = Version \ 10
        Version = Version - (minor * 10)

        patch = Version

        Return (String.Format("{0}.{1}.{2}", major, minor, patch))
    End Function

    Private Shared Function ReadBinary(ByVal MyStream As System.IO.Stream) As Byte()

        Dim binStream As System.IO.BinaryReader = Nothing

        Try
            binStream = New System.IO.BinaryReader(MyStream)

            ' Reads at most 262144 bytes; a shorter stream gives a shorter array, and bytes past
            ' that count are not read.
            Return (binStream.ReadBytes(262144))

        Finally
            If binStream IsNot Nothing Then
                binStream.Close()
            End If
        End Try
    End Function

#End Region

End Class
