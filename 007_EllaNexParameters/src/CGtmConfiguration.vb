' Holds one device's GPRS network, GTM server, GTM protocol and modem band settings as an object
' that a property grid can edit, and converts them to and from a KEY=VALUE text format. Load
' builds a fresh instance with the constructor defaults, then passes each recognised line through
' the public property setters, so the same range checks guard both file input and interactive
' edits. Every setter marks the instance dirty. Load clears that flag after each accepted line,
' and Save(Filename) clears it after a full write. A shared default instance backs the
' ShouldSerialize and Reset pairs, and a shared table translates the band enum values to and from
' the numbers in the modem command line.
Imports EllaNex.Configuration
Imports EllaNex.Utilities
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Each setting lives in a private field behind a public property whose attributes set its grid
''' order, category, display name and description. Time values are stored as whole seconds.
''' </summary>
<TypeConverter(GetType(CPropertySorter))> _
Public Class CGtmConfiguration
    Inherits CFriendlyTypeDescriptor

    ''' <summary>
    ''' Load reads AUTH_MODE with Integer.Parse and converts the number to this enum, so the member
    ''' order (None = 0 through MsChapV1 = 3) is part of the file format. Save omits the key
    ''' entirely for None.
    ''' </summary>
    Public Enum EAuthenticationMode
        None
        PAP
        CHAP
        MsChapV1
    End Enum

    ''' <summary>
    ''' Saved with ToString and loaded by an exact, case-sensitive match on the names UDP and TCP,
    ''' so any other text makes Load throw.
    ''' </summary>
    Public Enum EGtmProtocol
        UDP
        TCP
    End Enum

    ''' <summary>
    ''' Lets the property grid show and edit a whole number of seconds as TimeSpan text, while the
    ''' properties that apply it still store plain Integer seconds.
    ''' </summary>
    Public Class CSecondsTypeConverter
        Inherits TypeConverter

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            ' Only string output is offered, which is all a grid text cell needs.
            Return destinationType.Equals(GetType(String))
        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            If destinationType.Equals(GetType(String)) Then
                ' CInt turns the boxed value into seconds, then TimeSpan formatting produces
                ' d.hh:mm:ss. For example, 600 shows as 00:10:00 and 86400 as 1.00:00:00.
                Return TimeSpan.FromSeconds(CInt(value)).ToString()
            End If

            ' cannot convert
            Return Nothing
        End Function

        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return sourceType.Equals(GetType(String))
        End Function

        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

            ' Input that is not a string falls through and returns Nothing.
            If value.GetType().Equals(GetType(String)) Then
                Dim StringVal As String = CStr(value)
                ' Text without a colon is taken as raw seconds, so typing 90 gives 90.
                ' TimeSpan.Parse would read a bare number as days, and this branch keeps that from
                ' happening.
                If StringVal.IndexOf(":"c) < 0 Then
                    Return Integer.Parse(StringVal)
                End If

                ' Text with a colon goes through TimeSpan.Parse, so 00:10:00 gives 600 and
                ' 1.00:00:00 gives 86400. CInt rounds any fractional seconds to a whole number.
                ' Badly formed text throws from the parser, and the property's setter range check
                ' runs only after a successful conversion.
                Dim TimeSpanVal As TimeSpan = TimeSpan.Parse(StringVal)
                Return CInt(TimeSpanVal.TotalSeconds)
            End If

            ' cannot convert
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' Each member's integer value is the index into BandValues used when writing and reading
    ''' MODEM_INIT_AT. Any = 8 selects the last table entry, 15. The Description strings hold the
    ''' band labels.
    ''' </summary>
    Public Enum EAllowedBands
        <Description("850MHz")> GSM_850 = 0
        <Description("900MHz")> GSM_900 = 1
        <Description("1800MHz")> GSM_1800 = 2
        <Description("1900MHz")> GSM_1900 = 3
        <Description("850MHz + 1800MHz")> GSM_850_1800 = 4
        <Description("850MHz + 1900MHz")> GSM_850_1900 = 5
        <Description("900MHz + 1800MHz")> GSM_900_1800 = 6
        <Description("900MHz + 1900MHz")> GSM_900_1900 = 7
        Any = 8
    End Enum

    ''' <summary>
    ''' Uses the same indices as EAllowedBands for members 0 to 7 but has no Any member, so every
    ''' defined preferred value indexes one of the first eight BandValues entries.
    ''' </summary>
    Public Enum EPreferredBands
        <Description("850MHz")> GSM_850 = 0
        <Description("900MHz")> GSM_900 = 1
        <Description("1800MHz")> GSM_1800 = 2
        <Description("1900MHz")> GSM_1900 = 3
        <Description("850MHz + 1800MHz")> GSM_850_1800 = 4
        <Description("850MHz + 1900MHz")> GSM_850_1900 = 5
        <Description("900MHz + 1800MHz")> GSM_900_1800 = 6
        <Description("900MHz + 1900MHz")> GSM_900_1900 = 7
    End Enum

    ''' <summary>
    ''' Built once with the constructor defaults. Every ShouldSerialize method compares against it
    ''' and every Reset method copies from it, so changing a default in the constructor changes both
    ''' what the grid treats as modified and what Reset restores.
    ''' </summary>
    Private Shared mDefault As New CGtmConfiguration(True, False)
    ''' <summary>
    ''' Maps a band enum value to the number written into the modem command: Save indexes it by enum
    ''' value, and Load searches it for the number it read. All entries are distinct, so each number
    ''' maps back to at most one index.
    ''' </summary>
    Private Shared BandValues() As Integer = New Integer() {8, 1, 2, 4, 10, 12, 3, 5, 15}

    ''' <summary>
    ''' ShowTcpOptions and ForceReadOnly are read only by PropertyVisible and PropertyReadOnly.
    ''' Fields are assigned directly, bypassing the setters, so these defaults are not range-checked
    ''' here. Each numeric default does fall inside its setter's range, which the Reset methods rely
    ''' on when they pass defaults back through the setters.
    ''' </summary>
    Public Sub New(Optional ByVal ShowTcpOptions As Boolean = True, Optional ByVal ForceReadOnly As Boolean = False)

        ' save forced readonly flag
        mShowTcpOptions = ShowTcpOptions
        mForceReadOnly = ForceReadOnly

        mApn = ""
        mApnUserName = ""
        mApnPassword = ""
        mAuthenticationMode = EAuthenticationMode.None
        mDNS1 = ""
        mDNS2 = ""
        mHostIp1 = "server1.example"
        ' Both server entries default to the same port, 30000.
        mHostPort1 = 30000
        mHostIp2 = "server2.example"
        mHostPort2 = 30000
        ' The default protocol is UDP, so with ShowTcpOptions False the protocol and TCP
        ' keep-alive rows start hidden.
        mGtmProtocol = EGtmProtocol.UDP
        mGtmUdpKeepAlive = 30
        mGtmTcpKeepAlive = 600
        mGtmMaxTx = 2
        mGtmResponseTimeout = 15
        mGtmPassword = ""
        mGtmWait = 60
        ' Time defaults are in seconds: 86400 is one day, 43200 half a day and 600 ten minutes.
        mGtmReset = 86400
        mGtmMaxOpen = 43200
        mGprsReset = 600
        mAllowedBands = EAllowedBands.Any
        ' With these defaults Save writes the band command as radio/band,12,15. PreferredBands
        ' GSM_850_1900 is 5 and BandValues(5) is 12, while AllowedBands Any is 8 and BandValues(8)
        ' is 15.
        mPreferredBands = EPreferredBands.GSM_850_1900

        ' The fields were set directly rather than through the setters, so the new instance starts
        ' unchanged.
        mDirty = False

    End Sub

    ' Write a properties String to a Stream.
    Public Sub Save(ByVal Filename As String, Optional ByVal Encrypt As Boolean = False)

        ' Declared outside the Try so the Finally block can close whichever writer was created.
        Dim Writer As TextWriter = Nothing
        Try

            ' Encrypt chooses CryptStreamWriter instead of a plain StreamWriter. Both go through
            ' the same TextWriter overload of Save, so the key and value lines are identical
            ' either way.
            If Encrypt Then
                Writer = New CryptStreamWriter(Filename)
            Else
                Writer = New StreamWriter(Filename)
            End If
            Save(Writer)
            ' Dirty is cleared only after every line was written without an exception. The
            ' TextWriter overload on its own leaves the flag unchanged.
            mDirty = False

        Finally
            ' Closing in Finally releases the file on both success and failure.
            If Writer IsNot Nothing Then Writer.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes one KEY=VALUE line per setting in a fixed order. APN, both hosts and ports, the
    ''' protocol and the timing values are always written. User name, APN password, DNS servers and
    ''' GTM password are written only when non-empty, and AUTH_MODE only when not None. This matches
    ''' Load, which leaves those settings at their empty or None defaults when the key is missing.
    ''' </summary>
    Public Sub Save(ByVal s As TextWriter)

        s.Write("APN=")
        s.WriteLine(mApn)
        If mApnUserName IsNot Nothing AndAlso mApnUserName.Length > 0 Then
            s.Write("APN_USER_NAME=")
            s.WriteLine(mApnUserName)
        End If
        If mApnPassword IsNot Nothing AndAlso mApnPassword.Length > 0 Then
            s.Write("APN_PASSWORD=")
            s.WriteLine(mApnPassword)
        End If
        If mAuthenticationMode <> EAuthenticationMode.None Then
            s.Write("AUTH_MODE=")
            s.WriteLine(mAuthenticationMode)
        End If
        If mDNS1 IsNot Nothing AndAlso mDNS1.Length > 0 Then
            s.Write("DNS_1=")
            s.WriteLine(mDNS1)
        End If
        If mDNS2 IsNot Nothing AndAlso mDNS2.Length > 0 Then
            s.Write("DNS_2=")
            s.WriteLine(mDNS2)
        End If
        s.Write("HOST_IP_1=")
        s.WriteLine(mHostIp1)
        s.Write("HOST_PORT_1=")
        s.WriteLine(mHostPort1)
        s.Write("HOST_IP_2=")
        s.WriteLine(mHostIp2)
        s.Write("HOST_PORT_2=")
        s.WriteLine(mHostPort2)
        s.Write("GTM_PROTOCOL=")
        ' Written by name, to match the name comparison in Load.
        s.WriteLine(mGtmProtocol.ToString())
        s.Write("GTM_UDP_KEEP_ALIVE=")
        s.WriteLine(mGtmUdpKeepAlive)
        s.Write("GTM_TCP_KEEP_ALIVE=")
        s.WriteLine(mGtmTcpKeepAlive)
        s.Write("GTM_MAX_TX=")
        s.WriteLine(mGtmMaxTx)
        s.Write("GTM_RESPONSE_TIMEOUT=")
        s.WriteLine(mGtmResponseTimeout)
        If mGtmPassword IsNot Nothing AndAlso mGtmPassword.Length > 0 Then
            s.Write("GTM_PASSWORD=")
            s.WriteLine(mGtmPassword)
        End If
        s.Write("GTM_WAIT=")
        s.WriteLine(mGtmWait)
        s.Write("GTM_RESET=")
        s.WriteLine(mGtmReset)
        s.Write("GTM_MAX_OPEN=")
        s.WriteLine(mGtmMaxOpen)
        s.Write("GPRS_RESET=")
        s.WriteLine(mGprsReset)
        ' The two band enums are stored as one modem command line: the preferred number comes
        ' first, then the allowed number, each looked up in BandValues by enum value.
        s.Write("MODEM_INIT_AT=AT^SCFG=radio/band,")
        s.Write(BandValues(mPreferredBands))
        s.Write(","c)
        s.WriteLine(BandValues(mAllowedBands))

    End Sub

    ' Read properties from file
    Public Shared Function Load(ByVal Filename As String) As CGtmConfiguration
        Dim InputStream As Stream = Nothing
        Try
            ' Opens the file read-only, so a missing file throws here before any parsing starts.
            InputStream = New FileStream(Filename, FileMode.Open, FileAccess.Read)
            Return Load(InputStream)
        Finally
            ' Closes the file even when parsing throws.
            If InputStream IsNot Nothing Then InputStream.Close()
        End Try
    End Function

    ' Read properties from Stream.
    Public Shared Function Load(ByVal InputStream As Stream) As CGtmConfiguration
        ' Wraps the stream in a StreamReader and does not close it, so the caller keeps ownership
        ' of the stream.
        Return Load(New StreamReader(InputStream))
    End Function

    Public Shared Function LoadString(ByVal ConfigText As String) As CGtmConfiguration
        ' Parses configuration text held in a string through the same line parser used for files.
        Return Load(New StringReader(ConfigText))
    End Function

    ' Read properties from Stream.
    Private Shared Function Load(ByVal Reader As TextReader) As CGtmConfiguration

        ' A key must be upper-case letters, digits or underscores, and everything after the first
        ' equals sign is the value. The pattern is unanchored, so text before the key is skipped,
        ' and lines with no such pair, such as blank lines, are ignored.
        Dim PropertyMatch As New Regex("(?<key>[A-Z0-9_]+)=(?<value>.*)")

        Dim LineStr As String
        Dim LineMatch As Match
        Dim BandMatch As Match

        ' Starts from the constructor defaults, so any key absent from the input keeps its default
        ' value.
        Dim Loaded As New CGtmConfiguration(True, False)

        Dim I, AllowedBand, PreferredBand As Integer

        ' Read file line by line.
        While Reader.Peek() >= 0

            LineStr = Reader.ReadLine()
            LineMatch = PropertyMatch.Match(LineStr)
            ' A successful match always has exactly one capture per named group here, so the count
            ' checks only reject failed matches.
            If LineMatch.Success AndAlso LineMatch.Groups("key").Captures.Count = 1 AndAlso LineMatch.Groups("value").Captures.Count = 1 Then

                Dim KeyTxt As String = LineMatch.Groups("key").Captures(0).Value
                ' Trim removes surrounding whitespace from the value before it is parsed or
                ' validated.
                Dim ValueTxt As String = LineMatch.Groups("value").Captures(0).Value.Trim()

                ' Each value goes through the public setter, so a range or format rejection throws
                ' ArgumentOutOfRangeException or ArgumentException straight out of Load. Only
                ' FormatException is caught and rewrapped below. Unknown keys fall through the
                ' Select and are ignored.
                Try
                    Select Case KeyTxt
                        Case "APN"
                            Loaded.Apn = ValueTxt

                        Case "APN_USER_NAME"
                            Loaded.ApnUserName = ValueTxt

                        Case "APN_PASSWORD"
                            Loaded.ApnPassword = ValueTxt

                        Case "AUTH_MODE"
                            ' The parsed number is converted straight to EAuthenticationMode; for
                            ' example, 2 gives CHAP.
                            Loaded.AuthenticationMode = Integer.Parse(ValueTxt)

                        Case "DNS_1"
                            Loaded.DNS1 = ValueTxt

                        Case "DNS_2"
                            Loaded.DNS2 = ValueTxt

                        Case "HOST_IP_1"
                            Loaded.HostIp1 = ValueTxt

                        Case "HOST_PORT_1"
                            ' An empty port value becomes 0 instead of failing in Integer.Parse.
                            If ValueTxt.Length > 0 Then
                                Loaded.HostPort1 = Integer.Parse(ValueTxt)
                            Else
                                Loaded.HostPort1 = 0
                            End If

                        Case "HOST_IP_2"
                            Loaded.HostIp2 = ValueTxt

                        Case "HOST_PORT_2"
                            If ValueTxt.Length > 0 Then
                                Loaded.HostPort2 = Integer.Parse(ValueTxt)
                            Else
                                Loaded.HostPort2 = 0
                            End If

                        Case "GTM_PROTOCOL"
                            ' The comparison is exact and case-sensitive, so a lower-case udp
                            ' throws.
                            Select Case ValueTxt
                                Case "UDP"
                                    Loaded.GtmProtocol = EGtmProtocol.UDP
                                Case "TCP"
                                    Loaded.GtmProtocol = EGtmProtocol.TCP
                                Case Else
                                    Throw New Exception("Protocol not valid: " & LineStr)
                            End Select


                        Case "GTM_UDP_KEEP_ALIVE"
                            Loaded.GtmUdpKeepAlive = Integer.Parse(ValueTxt)

                        Case "GTM_TCP_KEEP_ALIVE"
                            Loaded.GtmTcpKeepAlive = Integer.Parse(ValueTxt)

                        Case "GTM_MAX_TX"
                            Loaded.GtmMaxTx = Integer.Parse(ValueTxt)

                        Case "GTM_RESPONSE_TIMEOUT"
                            Loaded.GtmResponseTimeout = Integer.Parse(ValueTxt)

                        Case "GTM_PASSWORD"
                            Loaded.GtmPassword = ValueTxt

                        Case "GTM_WAIT"
                            Loaded.GtmWait = Integer.Parse(ValueTxt)

                        Case "GTM_RESET"
                            Loaded.GtmReset = Integer.Parse(ValueTxt)

                        Case "GTM_MAX_OPEN"
                            Loaded.GtmMaxOpen = Integer.Parse(ValueTxt)
                        Case "GPRS_RESET"
                            Loaded.GprsReset = Integer.Parse(ValueTxt)
                        Case "MODEM_INIT_AT"

                            ' Only the two numbers after radio/band, are taken. If the value does
                            ' not fit this pattern, the line is ignored and both bands keep their
                            ' previous values.
                            Dim CommandRe As New Regex("AT\^SCFG=radio/band,(?<preferred>\d+),(?<allowed>\d+)")

                            BandMatch = CommandRe.Match(ValueTxt)
                            If BandMatch.Success AndAlso BandMatch.Groups("preferred").Captures.Count = 1 AndAlso BandMatch.Groups("allowed").Captures.Count = 1 Then
                                PreferredBand = Integer.Parse(BandMatch.Groups("preferred").Captures(0).Value)
                                AllowedBand = Integer.Parse(BandMatch.Groups("allowed").Captures(0).Value)
                                ' Searches BandValues from start to end, so a number not in the
                                ' table leaves that band unchanged. For example, radio/band,3,15
                                ' gives PreferredBands 6 (GSM_900_1800) and AllowedBands 8 (Any).
                                For I = 0 To BandValues.Length - 1
                                    If PreferredBand = BandValues(I) Then
                                        Loaded.PreferredBands = I
                                    End If
                                    If AllowedBand = BandValues(I) Then
                                        Loaded.AllowedBands = I
                                    End If
                                Next
                            End If
                    End Select
                    ' The setters above mark the instance dirty, so the flag is reset after each
                    ' accepted line and a freshly loaded configuration counts as unchanged.
                    Loaded.mDirty = False
                Catch ex As System.FormatException
                    ' Replaces the parser's message with one that quotes the offending line. An
                    ' OverflowException from a number too large for Integer is not a
                    ' FormatException and passes through unchanged.
                    Throw New System.Exception("Number not valid: " & LineStr)
                End Try
            End If
        End While
        Return Loaded
    End Function

    ' change notification
    Private mDirty As Boolean
    ''' <summary>
    ''' Hidden from the property grid. It is true after any setter or Reset call since the last Load
    ''' or Save(Filename).
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Dirty() As Boolean
        Get
            Return mDirty
        End Get
    End Property

    Private mShowTcpOptions As Boolean
    Private mForceReadOnly As Boolean


    ''' <summary>
    ''' Category names that group the properties in the grid. The PropertyOrder numbers run across
    ''' all groups.
    ''' </summary>
    Private Const GPRS_NETWORK_CATEGORY As String = "GPRS Network"
    Private Const GTM_NETWORK_CATEGORY As String = "GTM Network"
    Private Const GTM_PROTOCOL_CATEGORY As String = "GTM Protocol"
    Private Const GPRS_MODEM_CATEGORY As String = "Modem"

    Protected Overrides Function PropertyVisible(ByVal PropertyName As String) As Boolean

        ' The protocol choice and the TCP keep-alive row are hidden only when TCP options are
        ' turned off and the current protocol is not TCP. A configuration already set to TCP keeps
        ' both visible.
        If Not mShowTcpOptions AndAlso mGtmProtocol <> EGtmProtocol.TCP Then
            If PropertyName = "GtmProtocol" OrElse PropertyName = "GtmTcpKeepAlive" Then
                Return False
            End If

        End If

        Return True

    End Function


    Protected Overrides Function PropertyReadOnly(ByVal PropertyName As String) As Boolean
        ' Every property is read-only when the instance was built with ForceReadOnly, whatever its
        ' name.
        Return mForceReadOnly
    End Function

    Private mApn As String
    ' the Access Point Name provided by the wireless network operator
    <PropertyOrder(1), Category(GPRS_NETWORK_CATEGORY)> _
    <FriendlyPropertyName("APN")> _
    <Description("APN: the Access Point Name provided by the wireless network operator")> _
    Public Property Apn() As String
        Get
            Return mApn
        End Get
        Set(ByVal value As String)
            ' Text longer than 100 characters throws and leaves the stored value unchanged.
            If value.Length > 100 Then
                Throw New ArgumentOutOfRangeException("APN", "must be 100 characters or less")
            End If
            mApn = value
            mDirty = True
        End Set
    End Property
    ''' <summary>
    ''' ShouldSerializeApn and ResetApn follow the component-model naming pattern that pairs with a
    ''' property. A value that differs from the default counts as changed, and Reset restores the
    ''' default through the setter, so it also marks the instance dirty. The same pattern repeats
    ''' for every property below.
    ''' </summary>
    Public Function ShouldSerializeApn() As Boolean
        Return Apn <> mDefault.Apn
    End Function
    Public Sub ResetApn()
        Apn = mDefault.Apn
    End Sub

    Private mApnUserName As String
    ' the APN user name provided by the wireless network operator
    <PropertyOrder(2), Category(GPRS_NETWORK_CATEGORY)> _
    <FriendlyPropertyName("Username")> _
    <Description("APN_USER_NAME: the username provided by the wireless network operator")> _
    Public Property ApnUserName() As String
        Get
            Return mApnUserName
        End Get
        Set(ByVal value As String)
            ' Limited to 31 characters, the same limit as ApnPassword.
            If value.Length > 31 Then
                Throw New ArgumentOutOfRangeException("APN_USER_NAME", "must be 31 characters or less")
            End If
            mApnUserName = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeApnUserName() As Boolean
        Return ApnUserName <> mDefault.ApnUserName
    End Function
    Public Sub ResetApnUserName()
        ApnUserName = mDefault.ApnUserName
    End Sub

    Private mApnPassword As String
    ' the APN password provided by the wireless network operator
    <PropertyOrder(3), Category(GPRS_NETWORK_CATEGORY)> _
    <FriendlyPropertyName("Password")> _
    <Description("APN_PASSWORD: the password provided by the wireless network operator")> _
    Public Property ApnPassword() As String
        Get
            Return mApnPassword
        End Get
        Set(ByVal value As String)
            If value.Length > 31 Then
                Throw New ArgumentOutOfRangeException("APN_PASSWORD", "must be 31 characters or less")
            End If
            mApnPassword = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeApnPassword() As Boolean
        Return ApnPassword <> mDefault.ApnPassword
    End Function
    Public Sub ResetApnPassword()
        ApnPassword = mDefault.ApnPassword
    End Sub

    Private mAuthenticationMode As EAuthenticationMode
    ' the APN authentication method provided by the wireless network operator
    <PropertyOrder(4), Category(GPRS_NETWORK_CATEGORY)> _
    <FriendlyPropertyName("Authentication")> _
    <Description("AUTH_MODE: the authentication method used by the wireless network operator")> _
    Public Property AuthenticationMode() As EAuthenticationMode
        Get
            Return mAuthenticationMode
        End Get
        Set(ByVal value As EAuthenticationMode)
            ' No validation is done beyond the enum type.
            mAuthenticationMode = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeAuthenticationMode() As Boolean
        Return AuthenticationMode <> mDefault.AuthenticationMode
    End Function
    Public Sub ResetAuthenticationMode()
        AuthenticationMode = mDefault.AuthenticationMode
    End Sub

    Private mDNS1 As String
    <PropertyOrder(5), Category(GPRS_NETWORK_CATEGORY)> _
    <FriendlyPropertyName("Primary DNS")> _
      <Description("DNS_1: the primary DNS IP address (blank if automatically assigned)")> _
        Public Property DNS1() As String
        Get
            Return mDNS1
        End Get
        Set(ByVal value As String)
            If value.Length = 0 OrElse Regex.IsMatch(value, "^[0-9]+\.[0-9]+\.[0-9]+\.[0-9]+$") Then
                mDNS1 = value
                mDirty = True
            Else
                Throw New ArgumentException("valid format xxx.xxx.xxx.xxx", "DNS_1")
            End If
        End Set
    End Property
    Public Function ShouldSerializeDNS1() As Boolean
        Return DNS1 <> mDefault.DNS1
    End Function
    Public Sub ResetDNS1()
        DNS1 = mDefault.DNS1
    End Sub

    Private mDNS2 As String
    <PropertyOrder(6), Category(GPRS_NETWORK_CATEGORY)> _
    <FriendlyPropertyName("Secondary DNS")> _
       <Description("DNS_2: the secondary DNS IP address (blank if automatically assigned)")> _
        Public Property DNS2() As String
        Get
            Return mDNS2
        End Get
        Set(ByVal value As String)
            ' Follows the same rule as DNS1.
            If value.Length = 0 OrElse Regex.IsMatch(value, "^[0-9]+\.[0-9]+\.[0-9]+\.[0-9]+$") Then
                mDNS2 = value
                mDirty = True
            Else
                Throw New ArgumentException("valid format xxx.xxx.xxx.xxx", "DNS_2")
            End If
        End Set
    End Property
    Public Function ShouldSerializeDNS2() As Boolean
        Return DNS2 <> mDefault.DNS2
    End Function
    Public Sub ResetDNS2()
        DNS2 = mDefault.DNS2
    End Sub

    Private mGprsReset As Integer

    <PropertyOrder(7), Category(GPRS_NETWORK_CATEGORY)> _
    <FriendlyPropertyName("Connect Timeout")> _
    <TypeConverter(GetType(CSecondsTypeConverter))> _
        <Description("GPRS_RESET: time until GPRS modem is reset while GPRS connection attempts fail (00:02:00 to 18:12:15, or 0 to disable)")> _
    Public Property GprsReset() As Integer
        Get
            Return mGprsReset
        End Get
        Set(ByVal value As Integer)
            ' 0 disables the reset and bypasses the range check. Any other value must be 120 to
            ' 65535 seconds, which is the 00:02:00 to 18:12:15 shown in the message.
            If value <> 0 Then
                If value < 120 OrElse value > 65535 Then
                    Throw New ArgumentOutOfRangeException("GPRS_Reset", "valid range 00:02:00 to 18:12:15, or 00:00:00")
                End If
            End If
            mGprsReset = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeGprsReset() As Boolean
        Return mGprsReset <> mDefault.GprsReset
    End Function
    Public Sub ResetGprsReset()
        GprsReset = mDefault.GprsReset
    End Sub

    Private mGtmPassword As String
    <PropertyOrder(8), Category(GTM_NETWORK_CATEGORY)> _
        <FriendlyPropertyName("Password")> _
        <Description("GTM_PASSWORD: the GTM password provided by EllaNex")> _
    Public Property GtmPassword() As String
        Get
            Return mGtmPassword
        End Get
        Set(ByVal value As String)
            ' Stored without any length or format check, unlike ApnPassword.
            mGtmPassword = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeGtmPassword() As Boolean
        Return GtmPassword <> mDefault.GtmPassword
    End Function
    Public Sub ResetGtmPassword()
        GtmPassword = mDefault.GtmPassword
    End Sub

    Private mHostIp1 As String
    <PropertyOrder(9), Category(GTM_NETWORK_CATEGORY)> _
        <FriendlyPropertyName("Primary Address")> _
        <Description("HOST_IP_1: the primary DNS name or IP address for the EllaNex GTM server")> _
    Public Property HostIp1() As String
        Get
            Return mHostIp1
        End Get
        Set(ByVal value As String)
            ' Accepts any text without checks.
            mHostIp1 = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeHostIp1() As Boolean
        Return HostIp1 <> mDefault.HostIp1
    End Function
    Public Sub ResetHostIp1()
        HostIp1 = mDefault.HostIp1
    End Sub

    Private mHostPort1 As Integer
    <PropertyOrder(10), Category(GTM_NETWORK_CATEGORY)> _
        <FriendlyPropertyName("Primary Port")> _
        <Description("HOST_PORT_1: the primary IP port for the EllaNex GTM server")> _
    Public Property HostPort1() As Integer
        Get
            Return mHostPort1
        End Get
        Set(ByVal value As Integer)
            ' The port is stored unchecked, and Load writes 0 here for an empty value.
            mHostPort1 = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeHostPort1() As Boolean
        Return HostPort1 <> mDefault.HostPort1
    End Function
    Public Sub ResetHostPort1()
        HostPort1 = mDefault.HostPort1
    End Sub

    Private mHostIp2 As String
    <PropertyOrder(11), Category(GTM_NETWORK_CATEGORY)> _
        <FriendlyPropertyName("Secondary Address")> _
            <Description("HOST_IP_2: the secondary DNS name or IP address for the EllaNex GTM server")> _
    Public Property HostIp2() As String
        Get
            Return mHostIp2
        End Get
        Set(ByVal value As String)
            mHostIp2 = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeHostIp2() As Boolean
        Return HostIp2 <> mDefault.HostIp2
    End Function
    Public Sub ResetHostIp2()
        HostIp2 = mDefault.HostIp2
    End Sub

    Private mHostPort2 As Integer
    <PropertyOrder(12), Category(GTM_NETWORK_CATEGORY)> _
        <FriendlyPropertyName("Secondary Port")> _
            <Description("HOST_PORT_2: the secondary IP port for the EllaNex GTM server")> _
    Public Property HostPort2() As Integer
        Get
            Return mHostPort2
        End Get
        Set(ByVal value As Integer)
            mHostPort2 = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeHostPort2() As Boolean
        Return HostPort2 <> mDefault.HostPort2
    End Function
    Public Sub ResetHostPort2()
        HostPort2 = mDefault.HostPort2
    End Sub

    Private mGtmReset As Integer
    <PropertyOrder(13), Category(GTM_NETWORK_CATEGORY)> _
    <FriendlyPropertyName("Connect Timeout")> _
    <TypeConverter(GetType(CSecondsTypeConverter))> _
        <Description("GTM_RESET: time until GPRS modem is reset while GTM login attempts fail (00:02:00 to 4.00:00:00, or 0 to disable)")> _
    Public Property GtmReset() As Integer
        Get
            Return mGtmReset
        End Get
        Set(ByVal value As Integer)
            ' 0 disables the reset. Otherwise the value must be 120 to 345600 seconds, which is 4
            ' days (4 × 86400).
            If value <> 0 Then
                If value < 120 OrElse value > 345600 Then
                    Throw New ArgumentOutOfRangeException("GTM_RESET", "valid range from 00:02:00 to 4.00:00:00, or 00:00:00")
                End If
            End If
            mGtmReset = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeGtmReset() As Boolean
        Return GtmReset <> mDefault.GtmReset
    End Function
    Public Sub ResetGtmReset()
        GtmReset = mDefault.GtmReset
    End Sub

    Private mGtmMaxOpen As Integer
    <PropertyOrder(14), Category(GTM_NETWORK_CATEGORY)> _
        <FriendlyPropertyName("Max Retry Period")> _
  <TypeConverter(GetType(CSecondsTypeConverter))> _
    <Description("GTM_MAX_OPEN: maximum time of exponential backoff of GTM login retries (from 00:02:00 to 2.00:00:00)")> _
    Public Property GtmMaxOpen() As Integer
        Get
            Return mGtmMaxOpen
        End Get
        Set(ByVal value As Integer)
            ' There is no zero exemption here: the value must be 120 to 172800 seconds (2 days),
            ' so 0 throws.
            If value < 120 OrElse value > 172800 Then
                Throw New ArgumentOutOfRangeException("GTM_MAX_OPEN", "valid range 00:02:00 to 2.00:00:00")
            End If
            mGtmMaxOpen = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeGtmMaxOpen() As Boolean
        Return mGtmMaxOpen <> mDefault.GtmMaxOpen
    End Function
    Public Sub ResetGtmMaxOpen()
        GtmMaxOpen = mDefault.GtmMaxOpen
    End Sub

    Private mGtmProtocol As EGtmProtocol
    <PropertyOrder(15), Category(GTM_PROTOCOL_CATEGORY)> _
        <FriendlyPropertyName("Protocol")> _
            <Description("GTM_PROTOCOL: the protocol used to access the GTM server. Versa supports only UDP. Conecte supports UDP or TCP.")> _
    Public Property GtmProtocol() As EGtmProtocol
        Get
            Return mGtmProtocol
        End Get
        Set(ByVal value As EGtmProtocol)
            ' When TCP options are hidden, changing the protocol also changes PropertyVisible's
            ' answer for this row and for the TCP keep-alive row.
            mGtmProtocol = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeGtmProtocol() As Boolean
        Return GtmProtocol <> mDefault.GtmProtocol
    End Function
    Public Sub ResetGtmProtocol()
        GtmProtocol = mDefault.GtmProtocol
    End Sub

    Private mGtmUdpKeepAlive As Integer
    <PropertyOrder(16), Category(GTM_PROTOCOL_CATEGORY)> _
        <FriendlyPropertyName("UDP Keep Alive")> _
        <TypeConverter(GetType(CSecondsTypeConverter))> _
            <Description("GTM_UDP_KEEP_ALIVE: the time between keep-alive messages when using UDP (00:00:15 to 01:00:00, or 0 to disable)")> _
    Public Property GtmUdpKeepAlive() As Integer
        Get
            Return mGtmUdpKeepAlive
        End Get
        Set(ByVal value As Integer)
            ' 0 disables keep-alive. Otherwise the value must be 15 to 3600 seconds (one hour).
            If value <> 0 Then
                If value < 15 OrElse value > 3600 Then
                    Throw New ArgumentOutOfRangeException("GTM_UDP_KEEP_ALIVE", "valid range from 00:00:15 to 01:00:00")
                End If
            End If
            mGtmUdpKeepAlive = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeGtmUdpKeepAlive() As Boolean
        Return GtmUdpKeepAlive <> mDefault.GtmUdpKeepAlive
    End Function
    Public Sub ResetGtmUdpKeepAlive()
        GtmUdpKeepAlive = mDefault.GtmUdpKeepAlive
    End Sub

    Private mGtmTcpKeepAlive As Integer
    <PropertyOrder(17), Category(GTM_PROTOCOL_CATEGORY)> _
         <FriendlyPropertyName("TCP Keep Alive")> _
         <TypeConverter(GetType(CSecondsTypeConverter))> _
    <Description("GTM_TCP_KEEP_ALIVE: the time between keep-alive messages when using TCP (00:00:30 to 01:00:00, or 0 to disable)")> _
    Public Property GtmTcpKeepAlive() As Integer
        Get
            Return mGtmTcpKeepAlive
        End Get
        Set(ByVal value As Integer)
            ' 0 disables keep-alive. Otherwise the value must be 30 to 3600 seconds, a higher
            ' minimum than the UDP keep-alive.
            If value <> 0 Then
                If value < 30 OrElse value > 3600 Then
                    Throw New ArgumentOutOfRangeException("GTM_TCP_KEEP_ALIVE", "valid range from 00:00:30 to 01:00:00")
                End If
            End If
            mGtmTcpKeepAlive = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeGtmTcpKeepAlive() As Boolean
        Return GtmTcpKeepAlive <> mDefault.GtmTcpKeepAlive
    End Function
    Public Sub ResetGtmTcpKeepAlive()
        GtmTcpKeepAlive = mDefault.GtmTcpKeepAlive
    End Sub

    Private mGtmMaxTx As Integer
    <PropertyOrder(18), Category(GTM_PROTOCOL_CATEGORY)> _
        <FriendlyPropertyName("Maximum Retries")> _
    <Description("GTM_MAX_TX: the number of times the GTM protocol will attempt to transmit a message (2 to 6)")> _
    Public Property GtmMaxTx() As Integer
        Get
            Return mGtmMaxTx
        End Get
        Set(ByVal value As Integer)
            ' An attempt count from 2 to 6 inclusive.
            If value < 2 OrElse value > 6 Then
                Throw New ArgumentOutOfRangeException("GTM_MAX_TX", "valid range between 2 to 6")
            End If
            mGtmMaxTx = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeGtmMaxTx() As Boolean
        Return GtmMaxTx <> mDefault.GtmMaxTx
    End Function
    Public Sub ResetGtmMaxTx()
        GtmMaxTx = mDefault.GtmMaxTx
    End Sub

    Private mGtmResponseTimeout As Integer
    <PropertyOrder(19), Category(GTM_PROTOCOL_CATEGORY)> _
        <FriendlyPropertyName("Response Timeout")> _
    <Description("GTM_RESPONSE_TIMEOUT: the number of seconds to wait for an acknowledgement after sending a message (10 to 60)")> _
    Public Property GtmResponseTimeout() As Integer
        Get
            Return mGtmResponseTimeout
        End Get
        Set(ByVal value As Integer)
            ' Plain seconds from 10 to 60, with no TimeSpan converter, so the grid shows it as a
            ' number.
            If value < 10 OrElse value > 60 Then
                Throw New ArgumentOutOfRangeException("GTM_RESPONSE_TIMEOUT", "valid range between 10 and 60")
            End If
            mGtmResponseTimeout = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeGtmResponseTimeout() As Boolean
        Return GtmResponseTimeout <> mDefault.GtmResponseTimeout
    End Function
    Public Sub ResetGtmResponseTimeout()
        GtmResponseTimeout = mDefault.GtmResponseTimeout
    End Sub

    Private mGtmWait As Integer
    <PropertyOrder(20), Category(GTM_PROTOCOL_CATEGORY)> _
        <FriendlyPropertyName("Failover Delay")> _
    <TypeConverter(GetType(CSecondsTypeConverter))> _
    <Description("GTM_WAIT: the minimum time GTM session must be unavailable before failing over to satellite (00:00:00 to 02:46:39)")> _
    Public Property GtmWait() As Integer
        Get
            Return mGtmWait
        End Get
        Set(ByVal value As Integer)
            ' 0 is an ordinary in-range value here, not a special case. 9999 seconds is 2 h 46 min
            ' 39 s.
            If value < 0 OrElse value > 9999 Then
                Throw New ArgumentOutOfRangeException("GTM_WAIT", "valid range from 00:00:00 to 02:46:39")
            End If
            mGtmWait = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeGtmWait() As Boolean
        Return GtmWait <> mDefault.GtmWait
    End Function
    Public Sub ResetGtmWait()
        GtmWait = mDefault.GtmWait
    End Sub

    Private mAllowedBands As EAllowedBands
    <PropertyOrder(21), Category(GPRS_MODEM_CATEGORY)> _
    <Description("MODEM_INT_AT: The frequencies in MHz on which the GPRS modem is allowed to operate")> _
    <FriendlyPropertyName("Allowed Bands")> _
    <TypeConverter(GetType(CEnumDescriptionTypeConverter))> _
    Public Property AllowedBands() As EAllowedBands
        Get
            Return mAllowedBands
        End Get
        Set(ByVal value As EAllowedBands)
            ' Stored without checks, and Save maps it through BandValues.
            mAllowedBands = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializeAllowedBands() As Boolean
        Return AllowedBands <> mDefault.AllowedBands
    End Function
    Public Sub ResetAllowedBands()
        AllowedBands = mDefault.AllowedBands
    End Sub

    Private mPreferredBands As EPreferredBands
    <PropertyOrder(22), Category(GPRS_MODEM_CATEGORY)> _
    <Description("MODEM_INT_AT: The frequencies in MHz the GPRS modem will prefer to use if available")> _
    <FriendlyPropertyName("Preferred Bands")> _
    <TypeConverter(GetType(CEnumDescriptionTypeConverter))> _
    Public Property PreferredBands() As EPreferredBands
        Get
            Return mPreferredBands
        End Get
        Set(ByVal value As EPreferredBands)
            ' Stored without checks, and Save uses it as an index into BandValues.
            mPreferredBands = value
            mDirty = True
        End Set
    End Property
    Public Function ShouldSerializePreferredBands() As Boolean
        Return PreferredBands <> mDefault.PreferredBands
    End Function
    Public Sub ResetPreferredBands()
        PreferredBands = mDefault.PreferredBands
    End Sub

End Class
