Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Loads firmware and configuration files into a terminal. This part holds the firmware folder
''' selection and the enumerations the loader reports with.
''' </summary>
Partial Public Class CLoadConfigFiles

#Region " Public Enumerations "

    ''' <summary>
    ''' Terminal tests. The names are also workbook columns and CSV headers, and the line inputs
    ''' must stay consecutive.
    ''' </summary>
    Public Enum ETest
        Self_Test
        Voltage
        Gps_Fix
        Gps_Time
        GPS_Start
        Satellite_SNR
        Satellite_Channel
        Satellite_Message
        GPRS_Open
        Line_1_Input
        Line_2_Input
        Line_3_Input
        Line_4_Input
    End Enum

    Public Enum EFileState
        Idle
        Download
        Done
        [Error]
        Warning
    End Enum

#End Region

#Region " Firmware Folder "

    ''' <summary>
    ''' Firmware files are named "&lt;description&gt;-vM.mm.p.s19", where the description names the
    ''' hardware the firmware suits and the version parts are optional, as for upgrade files.
    ''' </summary>
    Private Shared ReadOnly FirmwareName As New Regex("^(?<description>.+?)(-v(?<major>[0-9]?[0-9])(\.(?<minor>[0-9]?[0-9])(\.(?<patch>[0-9]))?)?)?\.s19$", RegexOptions.IgnoreCase)

    ''' <summary>
    ''' Picks the highest version of each firmware description in the folder and returns their
    ''' file names joined by "; ", or Nothing when the folder holds no firmware file.
    ''' </summary>
    Public Shared Function GetHighestVersions(ByVal Folder As String) As String

        If Folder Is Nothing OrElse Not Directory.Exists(Folder) Then
            Return Nothing
        End If

        Dim highest As New SortedDictionary(Of String, KeyValuePair(Of Integer, String))(StringComparer.OrdinalIgnoreCase)
        For Each filePath As String In Directory.GetFiles(Folder)
            Dim filename As String = Path.GetFileName(filePath)
            Dim description As String = Nothing
            Dim version As Integer
            If GetFirmwareVersion(filename, description, version) Then
                If Not highest.ContainsKey(description) OrElse highest(description).Key < version Then
                    highest(description) = New KeyValuePair(Of Integer, String)(version, filename)
                End If
            End If
        Next

        If highest.Count = 0 Then
            Return Nothing
        End If
        Return String.Join("; ", highest.Values.Select(Function(v) v.Value).ToArray)
    End Function

    ''' <summary>
    ''' Reads description and version (major * 1000 + minor * 10 + patch) from a firmware file
    ''' name. Returns False for a name that is not a firmware file.
    ''' </summary>
    Private Shared Function GetFirmwareVersion(ByVal Filename As String, ByRef Description As String, ByRef Version As Integer) As Boolean

        Dim nameMatch As Match = FirmwareName.Match(Filename)
        If Not nameMatch.Success Then
            Return False
        End If

        Description = nameMatch.Groups("description").Value
        Version = 0
        If nameMatch.Groups("major").Success Then Version += Integer.Parse(nameMatch.Groups("major").Value) * 1000
        If nameMatch.Groups("minor").Success Then Version += Integer.Parse(nameMatch.Groups("minor").Value) * 10
        If nameMatch.Groups("patch").Success Then Version += Integer.Parse(nameMatch.Groups("patch").Value)
        Return True
    End Function

#End Region

End Class
