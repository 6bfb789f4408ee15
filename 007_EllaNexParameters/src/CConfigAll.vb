' Presents a terminal's parameter store (CParameters) as a set of browsable properties, using the
' CFriendlyTypeDescriptor base and the component-model attributes Description, Category,
' TypeConverter and Editor. Every property is named xNNNN_Words, where NNNN is a four-digit hex
' parameter number. The three overrides parse that number to decide visibility and read-only state
' from mParameters, and to build a display name. Simple numeric parameters are read and written
' straight through the mParameters indexer by EParm key. Structured parameters are wrapper objects
' built once in the constructor and bound to the same mParameters; their properties return the
' wrapper and copy assigned values into it. Paired ShouldSerialize/Reset methods report and
' restore default values.
Option Strict On
Option Explicit On
Option Infer Off

Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Text.RegularExpressions
Imports EllaNex.Configuration
Imports EllaNex.Utilities

<AttributeUsage(AttributeTargets.Property, AllowMultiple:=False, Inherited:=True)> _
Partial Public Class CConfigAll
    Inherits CFriendlyTypeDescriptor

    ''' <summary>
    ''' The single store behind every property. Scalar properties index it by EParm key, and each
    ''' wrapper built in the constructor is given this same instance, so a change made through
    ''' either path lands in one place.
    ''' </summary>
    Private mParameters As CParameters
    ''' <summary>
    ''' When True, PropertyReadOnly also locks parameters that mParameters flags as script
    ''' parameters, even if they are writable. It is fixed at construction and read nowhere else.
    ''' </summary>
    Private mScriptReadOnly As Boolean

    ''' <summary>
    ''' Wrapper fields named after the hex parameter number they serve. Each one is assigned in the
    ''' constructor and is Nothing before then. The setters shown below copy into the existing
    ''' object rather than replacing it, so the reference a caller holds stays valid.
    ''' </summary>
    Private x001d As CTimeIntervalParameter
    Private x001e As CTimeIntervalParameter
    Private x0020 As CSatelliteConfigParameter
    Private x0021 As CSatelliteConfigParameter
    Private x0022 As CSatelliteConfigParameter
    Private x0023 As CSatelliteConfigParameter
    Private x0024 As CSatelliteConfigParameter
    Private x0025 As CSatelliteConfigParameter
    Private x0026 As CSatelliteConfigParameter
    Private x0027 As CSatelliteConfigParameter
    ''' <summary>
    ''' The SATConfig, SATBB and SATLimits groups each hold eight wrappers, matched index for index
    ''' to EParm keys 0 through 7 in the constructor.
    ''' </summary>
    Private x0028 As CSatelliteBBParameter
    Private x0029 As CSatelliteBBParameter
    Private x002a As CSatelliteBBParameter
    Private x002b As CSatelliteBBParameter
    Private x002c As CSatelliteBBParameter
    Private x002d As CSatelliteBBParameter
    Private x002e As CSatelliteBBParameter
    Private x002f As CSatelliteBBParameter
    Private x0030 As CSatelliteLimitParameter
    Private x0031 As CSatelliteLimitParameter
    Private x0032 As CSatelliteLimitParameter
    Private x0033 As CSatelliteLimitParameter
    Private x0034 As CSatelliteLimitParameter
    Private x0035 As CSatelliteLimitParameter
    Private x0036 As CSatelliteLimitParameter
    Private x0037 As CSatelliteLimitParameter
    Private x003b As CServiceIDParameter
    Private x003c As CServiceModeParameter
    Private x0042 As CRS232ConfigurationParameter
    Private x0044 As CSerialPortModeParameter
    Private x0047 As CRxMessageHandlingParameter
    Private x0048 As CTxMessageHandlingParameter
    Private x0049 As CTimeIntervalParameter
    Private x004a As CTimeIntervalParameter
    Private x004b As CConsolePortParameter
    Private x004c As CLEDsControlParameter
    Private x004d As CTimeIntervalParameter
    Private x0058 As CTimeIntervalParameter
    Private x0059 As CSyncDefaultParameter
    Private x005c As CDataLogConfigParameter
    Private x0064 As CTimeIntervalParameter
    Private x0065 As CIntegerParameter
    Private x0066 As CIntegerParameter
    Private x0067 As CIntegerParameter
    Private x0068 As CTimeIntervalParameter
    Private x0069 As CTimeIntervalParameter
    Private x006a As CTimeIntervalParameter
    Private x006b As CTimeIntervalParameter
    Private x00a7 As CRandomNumberParameter
    Private x00a0 As CGPSDataLifetimeParameter
    Private x00a1 As CGPSCommModeParameter
    Private x00a2 As CDegreesParameter
    Private x00a3 As CDegreesParameter
    Private x00a4 As CIntegerParameter
    Private x00a5 As CGPSConfigParameter
    Private x00a6 As CGeofenceConfigParameter
    Private x00a8 As CIntegerParameter
    Private x00a9 As CIAMRemoteDeviceParameter
    Private x00ab As CIOLinesSetup2Parameter
    Private x00ac As CTimeIntervalParameter
    Private x00af As CToneActionsParameter
    Private x00e0 As CSPFeaturesParameter
    Private x00e1 As CAccessLevelsParameter
    Private x00e3 As CTextParameter
    Private x00e4 As CModbusControlParameter
    Private x00e5 As CAuxilliarySerialParameter
    Private x00e6 As CServiceConfigParameter
    Private x00e9 As CApplicationController
    Private x00ea As CExpansionModuleParameter
    Private x00eb As CModelInfoParameter
    Private x00ed As CUserConfigurationParameter
    Private x00ee As CEnhancedFeaturesParameter
    Private x00f9 As CHeaterParameter
    Private x01f7 As CLocalTimeOffsetParameter
    Private x0300 As CGPSJammingDetectParameter
    Private x0301 As CGPSAccelerometerParameter
    Private x0302 As CGPSThresholdParameter
    Private x0303 As CGPSFilterParameter
    Private x0304 As CNMEARateParameter
    Private x0324 As CBACMiscHandlingParameter
    Private x0325 As CLowPowerMiscParameter
    Private x0329 As CUserMiscParameter
    Private x032a As CTextParameter
    Private x032b As CTextParameter

    ''' <summary>
    ''' Builds one wrapper for each structured parameter, each bound to Parameters and its own EParm
    ''' key. ScriptReadOnly defaults to False, so callers that omit it can edit script parameters
    ''' wherever they are writable. Scalar parameters such as the group IDs get no wrapper.
    ''' </summary>
    Public Sub New(ByVal Parameters As CParameters, Optional ByVal ScriptReadOnly As Boolean = False)
        ' Parameters is stored first because every wrapper constructor below receives mParameters.
        ' If it were assigned later, each wrapper would be bound to Nothing.
        mParameters = Parameters
        mScriptReadOnly = ScriptReadOnly

        ' The hex number in each property name is what gets passed to
        ' mParameters.IsWritable/IsReadable. A property's prefix must therefore be the number
        ' mParameters knows that parameter by, and the field names follow the same numbering
        ' (x0009 backs x0009_Satellite).
        x0009 = New CSatelliteParameter(mParameters, CParameters.EParm.eNewSatelliteSel)
        x000a = New CPSNParameter(mParameters, CParameters.EParm.iPagerSubsetSel)
        x000b = New CAORSControlParameter(mParameters, CParameters.EParm.eAORSControl)
        x000c = New CAORSReportingParameter(mParameters, CParameters.EParm.eAORSReporting)
        x000d = New CAORSModeParameter(mParameters, CParameters.EParm.eAORSMode)
        x000e = New CAORSControl2Parameter(mParameters, CParameters.EParm.eAORSControl2)
        x0011 = New CDopplerParameter(mParameters, CParameters.EParm.eReceiverDoppler)
        x0012 = New CMobileApplicationParameter(mParameters, CParameters.EParm.eMobileApplication)
        x0013 = New CNetworkDisabledParameter(mParameters, CParameters.EParm.eNetworkDisabledCfg)
        x0014 = New CNetworkBarredParameter(mParameters, CParameters.EParm.rNetworkBarredStatus)
        x0019 = New CTimeIntervalParameter(mParameters, CParameters.EParm.tRetryInterval)
        x001a = New CTimeIntervalParameter(mParameters, CParameters.EParm.tTimerRandomize)
        x001b = New CTimeIntervalParameter(mParameters, CParameters.EParm.tGroupRandomize1)
        x001c = New CTimeIntervalParameter(mParameters, CParameters.EParm.tGroupRandomize2)
        ' Several parameters share one wrapper class (CTimeIntervalParameter here, and
        ' CIntegerParameter and CTextParameter further down). Only the EParm key tells them apart.
        x001d = New CTimeIntervalParameter(mParameters, CParameters.EParm.GISN3Randomization)
        x001e = New CTimeIntervalParameter(mParameters, CParameters.EParm.GISN4Randomization)
        x0020 = New CSatelliteConfigParameter(mParameters, CParameters.EParm.SATConfig0)
        x0021 = New CSatelliteConfigParameter(mParameters, CParameters.EParm.SATConfig1)
        x0022 = New CSatelliteConfigParameter(mParameters, CParameters.EParm.SATConfig2)
        x0023 = New CSatelliteConfigParameter(mParameters, CParameters.EParm.SATConfig3)
        x0024 = New CSatelliteConfigParameter(mParameters, CParameters.EParm.SATConfig4)
        x0025 = New CSatelliteConfigParameter(mParameters, CParameters.EParm.SATConfig5)
        x0026 = New CSatelliteConfigParameter(mParameters, CParameters.EParm.SATConfig6)
        x0027 = New CSatelliteConfigParameter(mParameters, CParameters.EParm.SATConfig7)
        x0028 = New CSatelliteBBParameter(mParameters, CParameters.EParm.SATBB0)
        x0029 = New CSatelliteBBParameter(mParameters, CParameters.EParm.SATBB1)
        x002a = New CSatelliteBBParameter(mParameters, CParameters.EParm.SATBB2)
        x002b = New CSatelliteBBParameter(mParameters, CParameters.EParm.SATBB3)
        x002c = New CSatelliteBBParameter(mParameters, CParameters.EParm.SATBB4)
        x002d = New CSatelliteBBParameter(mParameters, CParameters.EParm.SATBB5)
        x002e = New CSatelliteBBParameter(mParameters, CParameters.EParm.SATBB6)
        x002f = New CSatelliteBBParameter(mParameters, CParameters.EParm.SATBB7)
        x0030 = New CSatelliteLimitParameter(mParameters, CParameters.EParm.SATLimits0)
        x0031 = New CSatelliteLimitParameter(mParameters, CParameters.EParm.SATLimits1)
        x0032 = New CSatelliteLimitParameter(mParameters, CParameters.EParm.SATLimits2)
        x0033 = New CSatelliteLimitParameter(mParameters, CParameters.EParm.SATLimits3)
        x0034 = New CSatelliteLimitParameter(mParameters, CParameters.EParm.SATLimits4)
        x0035 = New CSatelliteLimitParameter(mParameters, CParameters.EParm.SATLimits5)
        x0036 = New CSatelliteLimitParameter(mParameters, CParameters.EParm.SATLimits6)
        x0037 = New CSatelliteLimitParameter(mParameters, CParameters.EParm.SATLimits7)
        x003b = New CServiceIDParameter(mParameters, CParameters.EParm.nServiceID)
        x003c = New CServiceModeParameter(mParameters, CParameters.EParm.nServiceMode)
        x0042 = New CRS232ConfigurationParameter(mParameters, CParameters.EParm.nRS232Configuration)
        x0044 = New CSerialPortModeParameter(mParameters, CParameters.EParm.iSerialPortModeSel)
        x0047 = New CRxMessageHandlingParameter(mParameters, CParameters.EParm.nRxMsgHandling)
        x0048 = New CTxMessageHandlingParameter(mParameters, CParameters.EParm.nTxMsgHandling)
        x0049 = New CTimeIntervalParameter(mParameters, CParameters.EParm.RxMessageLifetime)
        x004a = New CTimeIntervalParameter(mParameters, CParameters.EParm.TxMessageLifetime)
        x004b = New CConsolePortParameter(mParameters, CParameters.EParm.wConsolePort)
        x004c = New CLEDsControlParameter(mParameters, CParameters.EParm.bLEDBehavior)
        x004d = New CTimeIntervalParameter(mParameters, CParameters.EParm.SerialPortActiveForceTime)
        x0058 = New CTimeIntervalParameter(mParameters, CParameters.EParm.ScheduleReferenceOffset)
        x0059 = New CSyncDefaultParameter(mParameters, CParameters.EParm.SyncDefault)
        x005c = New CDataLogConfigParameter(mParameters, CParameters.EParm.iDataLogConfig)
        x0064 = New CTimeIntervalParameter(mParameters, CParameters.EParm.DefaultLowPowerDuration)
        x0065 = New CIntegerParameter(mParameters, CParameters.EParm.LowBatteryThreshold)
        x0066 = New CIntegerParameter(mParameters, CParameters.EParm.LowTempThreshold)
        x0067 = New CIntegerParameter(mParameters, CParameters.EParm.HighTempThreshold)
        x0068 = New CTimeIntervalParameter(mParameters, CParameters.EParm.AlarmsActivationRate)
        x0069 = New CTimeIntervalParameter(mParameters, CParameters.EParm.TimersActivationRate)
        x006a = New CTimeIntervalParameter(mParameters, CParameters.EParm.PolledMessageTimeout)
        x006b = New CTimeIntervalParameter(mParameters, CParameters.EParm.ForcedLowPowerTimeout)
        x00a0 = New CGPSDataLifetimeParameter(mParameters, CParameters.EParm.nGPSDataLifetime)
        x00a1 = New CGPSCommModeParameter(mParameters, CParameters.EParm.iGPSCommMode)
        x00a2 = New CDegreesParameter(mParameters, CParameters.EParm.GPSRefLatitude)
        x00a3 = New CDegreesParameter(mParameters, CParameters.EParm.GPSRefLongitude)
        x00a4 = New CIntegerParameter(mParameters, CParameters.EParm.GPSRefAltitude)
        x00a5 = New CGPSConfigParameter(mParameters, CParameters.EParm.eGPSConfig)
        x00a6 = New CGeofenceConfigParameter(mParameters, CParameters.EParm.eGeofenceConfig)
        x00a7 = New CRandomNumberParameter(mParameters, CParameters.EParm.iRandomNumber)
        x00a8 = New CIntegerParameter(mParameters, CParameters.EParm.IAMRelayPulseDuration)
        x00a9 = New CIAMRemoteDeviceParameter(mParameters, CParameters.EParm.iIAMRemoteDevice)
        x00ab = New CIOLinesSetup2Parameter(mParameters, CParameters.EParm.iIOLinesSetup2)
        x00ac = New CTimeIntervalParameter(mParameters, CParameters.EParm.IOLPPolling)
        x00af = New CToneActionsParameter(mParameters, CParameters.EParm.tToneActions)
        x00e0 = New CSPFeaturesParameter(mParameters, CParameters.EParm.iSPFeatures)
        x00e1 = New CAccessLevelsParameter(mParameters, CParameters.EParm.iAccessLevels)
        x00e3 = New CTextParameter(mParameters, CParameters.EParm.ScriptID)
        x00e4 = New CModbusControlParameter(mParameters, CParameters.EParm.iModbusControl)
        x00e5 = New CAuxilliarySerialParameter(mParameters, CParameters.EParm.iAuxilliarySerial)
        x00e6 = New CServiceConfigParameter(mParameters, CParameters.EParm.iServiceConfig)
        x00e9 = New CApplicationController(mParameters, CParameters.EParm.iApplicationController)
        x00ea = New CExpansionModuleParameter(mParameters, CParameters.EParm.iExpansionModules)
        x00eb = New CModelInfoParameter(mParameters, CParameters.EParm.iModelInfo)
        x00ed = New CUserConfigurationParameter(mParameters, CParameters.EParm.iUserConfiguration)
        x00ee = New CEnhancedFeaturesParameter(mParameters, CParameters.EParm.iEnhancedFeatures)
        x00f9 = New CHeaterParameter(mParameters, CParameters.EParm.iHeater)
        x01f7 = New CLocalTimeOffsetParameter(mParameters, CParameters.EParm.iLocalTimeOffset)
        x0300 = New CGPSJammingDetectParameter(mParameters, CParameters.EParm.iGPSJammingDetect)
        x0301 = New CGPSAccelerometerParameter(mParameters, CParameters.EParm.iGPSAccelerometer)
        x0302 = New CGPSThresholdParameter(mParameters, CParameters.EParm.iGPSThreshold)
        x0303 = New CGPSFilterParameter(mParameters, CParameters.EParm.iGPSFilter)
        x0304 = New CNMEARateParameter(mParameters, CParameters.EParm.iNMEARate)
        x0324 = New CBACMiscHandlingParameter(mParameters, CParameters.EParm.iBACMiscHandling)
        x0325 = New CLowPowerMiscParameter(mParameters, CParameters.EParm.iLowPowerMisc)
        x0329 = New CUserMiscParameter(mParameters, CParameters.EParm.UnitControlMisc)
        x032a = New CTextParameter(mParameters, CParameters.EParm.GPRSPIN1)
        x032b = New CTextParameter(mParameters, CParameters.EParm.GPRSPIN2)
    End Sub

    ''' <summary>
    ''' Shows a property when the parameter numbered by its hex prefix can be read or written. Any
    ''' name not starting with "x" is hidden, so only the xNNNN_ properties appear.
    ''' </summary>
    Protected Overrides Function PropertyVisible(ByVal PropertyName As String) As Boolean
        If PropertyName.StartsWith("x") Then
            ' Reads the four characters after the leading "x" as hex. For example, "x000a_PSN"
            ' gives "000a" = 10 and "x01f7_..." gives 0x1F7 = 503. If a name starts with "x" but
            ' is shorter than five characters, or its next four characters are not hex digits,
            ' Substring or Integer.Parse throws instead of returning False.
            Dim Parm As Integer = Integer.Parse(PropertyName.Substring(1, 4), Globalization.NumberStyles.AllowHexSpecifier)
            ' Write-only parameters are shown too, so a value can be set even when IsReadable is
            ' False for it.
            Return mParameters.IsWritable(Parm) OrElse mParameters.IsReadable(Parm)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns read-only when mParameters says the parameter is not writable. When the object was
    ''' built with ScriptReadOnly, it also returns read-only for parameters flagged as script
    ''' parameters. Names not starting with "x" return False, but PropertyVisible already hides
    ''' them.
    ''' </summary>
    Protected Overrides Function PropertyReadOnly(ByVal PropertyName As String) As Boolean
        If PropertyName.StartsWith("x") Then
            ' Uses the same four-hex-digit parse as PropertyVisible, and throws the same way on
            ' malformed names.
            Dim Parm As Integer = Integer.Parse(PropertyName.Substring(1, 4), Globalization.NumberStyles.AllowHexSpecifier)
            ' Check for write access
            If Not mParameters.IsWritable(Parm) Then
                ' Write access is checked first, so a non-writable parameter is read-only whatever
                ' the script flag says.
                Return True
            End If
            ' Check for script access
            If mScriptReadOnly AndAlso mParameters.IsScript(Parm) Then Return True
            ' Reached only when the parameter is writable and either the script restriction is off
            ' or the parameter is not a script parameter.
            Return False
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds a display name of the form "NNN  Words". It drops the leading "x0", upper-cases the
    ''' next three hex digits, adds two spaces, then splits the text after the underscore into
    ''' words. Only names starting with "x0" get a friendly name, so a parameter number of 0x1000 or
    ''' above would return Nothing.
    ''' </summary>
    Protected Overrides Function PropertyFriendlyName(ByVal PropertyName As String) As String
        ' Static locals keep the compiled patterns across calls on the same instance. Splitter
        ' matches a run of capitals followed by lowercase letters or digits. Because the lowercase
        ' alternative can match empty, a capital run before a digit ends at the capitals:
        ' "GroupID1" becomes "Group " + "ID " + "1" = "Group ID 1".
        Static Splitter As New Regex("([A-Z]+([a-z]*|[0-9]*))")
        ' A second pass for acronyms that Splitter cannot separate. In "AORSControl" the capital
        ' run is "AORSC", so Splitter yields "AORSControl "; this pass adds a space after "AORS".
        ' An acronym that already has a space after it gets a second one: "PSN" becomes "PSN  ".
        Static Abbreviations As New Regex("((PSN)|(AORS)|(LP)|(SP)|(GPS)|(IAM)|(IO)|(NMEA)|(BAC))")
        If PropertyName.StartsWith("x0") Then
            ' Trace for "x000b_AORSControl": Substring(2, 3) is "00b", upper-cased to "00B".
            ' Substring(6) is "AORSControl", which the two passes turn into "AORS Control ". The
            ' result is "00B  AORS Control ", trailing space included. Substring(6) assumes
            ' exactly four hex digits and one underscore come before the words.
            Return PropertyName.Substring(2, 3).ToUpper & "  " & Abbreviations.Replace(Splitter.Replace(PropertyName.Substring(6), "$1 "), "$1 ")
        Else
            Return Nothing
        End If
    End Function

#Region " x0000 ISN  Inmarsat Serial Number "

    ''' <summary>
    ''' The ReadOnly attribute keeps this property read-only in the grid regardless of
    ''' PropertyReadOnly, but the setter still writes to mParameters if code calls it. Category
    ''' names begin with a number so the grid, which orders categories by name, shows them in the
    ''' intended order.
    ''' </summary>
    <Description("Inmarsat Serial Number: last 6 digits of the number starting with ""DCC"" printed on the bottom of the terminal"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CHexTypeConverter)), _
    [ReadOnly](True)> _
    Public Property x0000_ISN() As ULong
        Get
            ' Scalar properties hold no wrapper. They read and write mParameters by key on every
            ' access, so they always show the current stored value.
            Return mParameters(CParameters.EParm.nInmarsatSerialNumber)
        End Get
        Set(ByVal Value As ULong)
            mParameters(CParameters.EParm.nInmarsatSerialNumber) = Value
        End Set
    End Property

    ''' <summary>
    ''' Always returns True, so the serial number is persisted and shown as changed whatever its
    ''' value. With no Reset method for this property, the component model has nothing to call to
    ''' reset it.
    ''' </summary>
    Public Function ShouldSerializex0000_ISN() As Boolean
        Return True
    End Function

#End Region

#Region " x0005 Group ID 1 "

    ''' <summary>
    ''' Group IDs 1 to 4 share one pattern: a ULong stored directly under its own EParm key, shown
    ''' through CHexTypeConverter, serialized only when not default, and reset through
    ''' mParameters.Reset.
    ''' </summary>
    <Description("Group ID 1: all terminals programmed with this ID will receive broadcast messages for that group"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0005_GroupID1() As ULong
        Get
            Return mParameters(CParameters.EParm.nLES_net_ID)
        End Get
        Set(ByVal Value As ULong)
            mParameters(CParameters.EParm.nLES_net_ID) = Value
        End Set
    End Property

    ''' <summary>
    ''' The component model finds ShouldSerialize&lt;Name&gt; and Reset&lt;Name&gt; by their names.
    ''' Renaming a property without renaming these methods silently drops its default tracking and
    ''' reset support.
    ''' </summary>
    Public Function ShouldSerializex0005_GroupID1() As Boolean
        ' Returns True only when mParameters reports a non-default value, so untouched values are
        ' neither persisted nor shown as changed.
        Return Not mParameters.IsDefault(CParameters.EParm.nLES_net_ID)
    End Function

    Public Sub Resetx0005_GroupID1()
        ' Reset is delegated to the store, which decides what the default for nLES_net_ID is.
        mParameters.Reset(CParameters.EParm.nLES_net_ID)
    End Sub

#End Region

#Region " x0006 Group ID 2 "

    <Description("Group ID 2: all terminals programmed with this ID will receive broadcast messages for that group"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0006_GroupID2() As ULong
        Get
            Return mParameters(CParameters.EParm.nLES_net_ID2)
        End Get
        Set(ByVal Value As ULong)
            mParameters(CParameters.EParm.nLES_net_ID2) = Value
        End Set
    End Property

    Public Function ShouldSerializex0006_GroupID2() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.nLES_net_ID2)
    End Function

    Public Sub Resetx0006_GroupID2()
        mParameters.Reset(CParameters.EParm.nLES_net_ID2)
    End Sub

#End Region

#Region " x0007 Group ID 3 "

    <Description("Group ID 3: all terminals programmed with this ID will receive broadcast messages for that group"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0007_GroupID3() As ULong
        Get
            Return mParameters(CParameters.EParm.nLES_net_ID3)
        End Get
        Set(ByVal Value As ULong)
            mParameters(CParameters.EParm.nLES_net_ID3) = Value
        End Set
    End Property

    Public Function ShouldSerializex0007_GroupID3() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.nLES_net_ID3)
    End Function

    Public Sub Resetx0007_GroupID3()
        mParameters.Reset(CParameters.EParm.nLES_net_ID3)
    End Sub

#End Region

#Region " x0008 Group ID 4 "

    <Description("Group ID 4: all terminals programmed with this ID will receive broadcast messages for that group"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0008_GroupID4() As ULong
        Get
            Return mParameters(CParameters.EParm.nLES_net_ID4)
        End Get
        Set(ByVal Value As ULong)
            mParameters(CParameters.EParm.nLES_net_ID4) = Value
        End Set
    End Property

    Public Function ShouldSerializex0008_GroupID4() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.nLES_net_ID4)
    End Function

    Public Sub Resetx0008_GroupID4()
        mParameters.Reset(CParameters.EParm.nLES_net_ID4)
    End Sub

#End Region

#Region " x0009 Satellite Selection "

    ''' <summary>
    ''' Structured parameters use a different pattern from the scalars. The property returns the
    ''' wrapper object so its type converter can expand or edit it, and default tracking and reset
    ''' are delegated to the wrapper itself.
    ''' </summary>
    <Description("Active satellite selection"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CSatelliteParameterTypeConverter))> _
    Public Property x0009_Satellite() As CSatelliteParameter
        Get
            ' Returns the live wrapper, not a copy, so edits made to its sub-values act on the
            ' object bound to mParameters.
            Return x0009
        End Get
        Set(ByVal Value As CSatelliteParameter)
            ' CopyValue moves the assigned value into the existing wrapper instead of replacing
            ' the field. The field stays bound to mParameters under eNewSatelliteSel, and any
            ' reference already handed out stays current.
            x0009.CopyValue(Value)
        End Set
    End Property
    ''' <summary>
    ''' Declared next to its property but assigned in the constructor, like the wrappers listed at
    ''' the top of the class.
    ''' </summary>
    Private x0009 As CSatelliteParameter

    Public Function ShouldSerializex0009_Satellite() As Boolean
        ' The wrapper decides whether its value is worth persisting; this class adds no logic of
        ' its own.
        Return x0009.ShouldSerialize
    End Function

    Public Sub Resetx0009_Satellite()
        x0009.Reset()
    End Sub

#End Region

#Region " x000a Pager Subset Number "

    <Description("Pager Subset Number: allows terminal population to be evenly divided among available carriers"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CPSNParameterTypeConverter))> _
    Public Property x000a_PSN() As CPSNParameter
        Get
            Return x000a
        End Get
        Set(ByVal Value As CPSNParameter)
            x000a.CopyValue(Value)
        End Set
    End Property
    Private x000a As CPSNParameter

    Public Function ShouldSerializex000a_PSN() As Boolean
        Return x000a.ShouldSerialize
    End Function

    Public Sub Resetx000a_PSN()
        x000a.Reset()
    End Sub

#End Region

#Region " x000b AORS Control "

    <Description("Automatic Region Switching based on satellite signal strength"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CAORSControlTypeConverter))> _
    Public Property x000b_AORSControl() As CAORSControlParameter
        Get
            Return x000b
        End Get
        Set(ByVal Value As CAORSControlParameter)
            x000b.CopyValue(Value)
        End Set
    End Property
    Private x000b As CAORSControlParameter

    Public Function ShouldSerializex000b_AORSControl() As Boolean
        Return x000b.ShouldSerialize
    End Function

    Public Sub Resetx000b_AORSControl()
        x000b.Reset()
    End Sub

#End Region

#Region " x000c AORS Reporting "

    <Description("Send a message so forward messages go to the correct region after an automatic ocean region switch"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CAORSReportingTypeConverter))> _
    Public Property x000c_AORSReporting() As CAORSReportingParameter
        Get
            Return x000c
        End Get
        Set(ByVal Value As CAORSReportingParameter)
            x000c.CopyValue(Value)
        End Set
    End Property
    Private x000c As CAORSReportingParameter

    Public Function ShouldSerializex000c_AORSReporting() As Boolean
        Return x000c.ShouldSerialize
    End Function

    Public Sub Resetx000c_AORSReporting()
        x000c.Reset()
    End Sub

#End Region

#Region " x000d AORS Mode "

    <Description("Application-relating fine-tuning of automatic ocean region switch behavior"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CAORSModeTypeConverter))> _
    Public Property x000d_AORSMode() As CAORSModeParameter
        Get
            Return x000d
        End Get
        Set(ByVal Value As CAORSModeParameter)
            x000d.CopyValue(Value)
        End Set
    End Property
    Private x000d As CAORSModeParameter

    Public Function ShouldSerializex000d_AORSMode() As Boolean
        Return x000d.ShouldSerialize
    End Function

    Public Sub Resetx000d_AORSMode()
        x000d.Reset()
    End Sub

#End Region

#Region " x000e AORS Control 2 "

    <Description("Automatic Region Switching based on satellite signal strength"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CAORSControl2TypeConverter))> _
    Public Property x000e_AORSControl2() As CAORSControl2Parameter
        Get
            Return x000e
        End Get
        Set(ByVal Value As CAORSControl2Parameter)
            x000e.CopyValue(Value)
        End Set
    End Property
    Private x000e As CAORSControl2Parameter

    Public Function ShouldSerializex000e_AORSControl2() As Boolean
        Return x000e.ShouldSerialize
    End Function

    Public Sub Resetx000e_AORSControl2()
        x000e.Reset()
    End Sub

#End Region

#Region " x0011 Receiver Doppler "

    <Description("Degree of doppler shift adjustment required due to velocity of terminal relative to satellite"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CDopplerParameterTypeConverter))> _
    Public Property x0011_ReceiverDoppler() As CDopplerParameter
        Get
            Return x0011
        End Get
        Set(ByVal Value As CDopplerParameter)
            x0011.CopyValue(Value)
        End Set
    End Property
    Private x0011 As CDopplerParameter

    Public Function ShouldSerializex0011_ReceiverDoppler() As Boolean
        Return x0011.ShouldSerialize
    End Function

    Public Sub Resetx0011_ReceiverDoppler()
        x0011.Reset()
    End Sub

#End Region

#Region " x0012 Mobile Application "

    <Description("Type of application for which the terminal is optimized"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CMobileApplicationParameterTypeConverter))> _
    Public Property x0012_MobileApplication() As CMobileApplicationParameter
        Get
            Return x0012
        End Get
        Set(ByVal Value As CMobileApplicationParameter)
            x0012.CopyValue(Value)
        End Set
    End Property
    Private x0012 As CMobileApplicationParameter

    Public Function ShouldSerializex0012_MobileApplication() As Boolean
        Return x0012.ShouldSerialize
    End Function

    Public Sub Resetx0012_MobileApplication()
        x0012.Reset()
    End Sub

#End Region

#Region " x0013 Network Disabled "

    <Description("Disable the ability to receive and/or send messages"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CNetworkDisabledParameterTypeConverter))> _
    Public Property x0013_NetworkDisabled() As CNetworkDisabledParameter
        Get
            Return x0013
        End Get
        Set(ByVal Value As CNetworkDisabledParameter)
            x0013.CopyValue(Value)
        End Set
    End Property
    Private x0013 As CNetworkDisabledParameter

    Public Function ShouldSerializex0013_NetworkDisabled() As Boolean
        Return x0013.ShouldSerialize
    End Function

    Public Sub Resetx0013_NetworkDisabled()
        x0013.Reset()
    End Sub

#End Region

#Region " x0014 Network Barred "

    ''' <summary>
    ''' This property has no setter, so the wrapper cannot be replaced through it.
    ''' CExpandableParameterTypeConverter lets the grid open the wrapper to show its parts.
    ''' </summary>
    <Description("Terminal transmit disabled by network administrator"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CExpandableParameterTypeConverter))> _
    Public ReadOnly Property x0014_NetworkBarred() As CNetworkBarredParameter
        Get
            Return x0014
        End Get
    End Property
    Private x0014 As CNetworkBarredParameter

    Public Function ShouldSerializex0014_NetworkBarred() As Boolean
        Return x0014.ShouldSerialize
    End Function

    ''' <summary>
    ''' A Reset method exists even without a setter, so the value can still be returned to its
    ''' default through the wrapper.
    ''' </summary>
    Public Sub Resetx0014_NetworkBarred()
        x0014.Reset()
    End Sub

#End Region

#Region " x0015 Default Destination "

    <Description("If multiple control stations, destination address determines which one receives messages"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0015_DefaultDestination() As ULong
        Get
            ' Read fresh from the store on each access, like every other scalar property here.
            Return mParameters(CParameters.EParm.nDefaultDestination)
        End Get
        Set(ByVal Value As ULong)
            mParameters(CParameters.EParm.nDefaultDestination) = Value
        End Set
    End Property

    Public Function ShouldSerializex0015_DefaultDestination() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.nDefaultDestination)
    End Function

    Public Sub Resetx0015_DefaultDestination()
        mParameters.Reset(CParameters.EParm.nDefaultDestination)
    End Sub

#End Region

#Region " x0016 Default Descriptor "

    <Description("Default message descriptor for from-terminal user messages"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0016_DefaultDescriptor() As ULong
        Get
            Return mParameters(CParameters.EParm.nDefaultDescr)
        End Get
        Set(ByVal Value As ULong)
            mParameters(CParameters.EParm.nDefaultDescr) = Value
        End Set
    End Property

    Public Function ShouldSerializex0016_DefaultDescriptor() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.nDefaultDescr)
    End Function

    Public Sub Resetx0016_DefaultDescriptor()
        mParameters.Reset(CParameters.EParm.nDefaultDescr)
    End Sub

#End Region

#Region " x0017 Default Control "

    ''' <summary>
    ''' The Editor attribute makes the grid open CDefaultControlEditor, a UITypeEditor, to edit this
    ''' value, while CHexTypeConverter handles its text form.
    ''' </summary>
    <Description("Default message options for return messages"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CHexTypeConverter)), _
    Editor(GetType(CDefaultControlEditor), GetType(UITypeEditor))> _
    Public Property x0017_DefaultControl() As ULong
        Get
            Return mParameters(CParameters.EParm.nDefaultCtrl)
        End Get
        Set(ByVal Value As ULong)
            mParameters(CParameters.EParm.nDefaultCtrl) = Value
        End Set
    End Property

    Public Function ShouldSerializex0017_DefaultControl() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.nDefaultCtrl)
    End Function

    Public Sub Resetx0017_DefaultControl()
        mParameters.Reset(CParameters.EParm.nDefaultCtrl)
    End Sub

#End Region

#Region " x0018 Default Tx Slot "

    <Description("Default slot used when transmitting a pre-allocated message (not currently supported)"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0018_DefaultTxSlot() As ULong
        Get
            Return mParameters(CParameters.EParm.nDefaultTxSlot)
        End Get
        Set(ByVal Value As ULong)
            ' No range check happens here: any ULong the caller supplies is handed to mParameters
            ' unchanged.
            mParameters(CParameters.EParm.nDefaultTxSlot) = Value
        End Set
    End Property

    Public Function ShouldSerializex0018_DefaultTxSlot() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.nDefaultTxSlot)
    End Function

    Public Sub Resetx0018_DefaultTxSlot()
        mParameters.Reset(CParameters.EParm.nDefaultTxSlot)
    End Sub

#End Region

#Region " x0019 Retry Interval "

    ''' <summary>
    ''' The timing parameters all pair CTimeIntervalParameter with CTimeIntervalTypeConverter. Each
    ''' property differs only in which wrapper instance it exposes.
    ''' </summary>
    <Description("Interval between retries when sending with LES acknowledgement option"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CTimeIntervalTypeConverter))> _
    Public Property x0019_RetryInterval() As CTimeIntervalParameter
        Get
            Return x0019
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            ' Uses the same copy-in pattern as x0009_Satellite, so the wrapper stays bound to
            ' tRetryInterval.
            x0019.CopyValue(Value)
        End Set
    End Property
    Private x0019 As CTimeIntervalParameter

    Public Function ShouldSerializex0019_RetryInterval() As Boolean
        Return x0019.ShouldSerialize
    End Function

    Public Sub Resetx0019_RetryInterval()
        x0019.Reset()
    End Sub

#End Region

#Region " x001a Timer Randomize "

    <Description("Maximum additional randomization in terminal response time for a timer generated poll message"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CTimeIntervalTypeConverter))> _
    Public Property x001a_TimerRandomize() As CTimeIntervalParameter
        Get
            Return x001a
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            x001a.CopyValue(Value)
        End Set
    End Property
    Private x001a As CTimeIntervalParameter

    Public Function ShouldSerializex001a_TimerRandomize() As Boolean
        Return x001a.ShouldSerialize
    End Function

    Public Sub Resetx001a_TimerRandomize()
        x001a.Reset()
    End Sub

#End Region

#Region " x001b Group Randomize 1 "

    <Description("Maximum additional randomization in terminal response time for a group 1 broadcast poll request"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CTimeIntervalTypeConverter))> _
    Public Property x001b_GroupRandomize1() As CTimeIntervalParameter
        Get
            Return x001b
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            x001b.CopyValue(Value)
        End Set
    End Property
    Private x001b As CTimeIntervalParameter

    Public Function ShouldSerializex001b_GroupRandomize1() As Boolean
        Return x001b.ShouldSerialize
    End Function

    Public Sub Resetx001b_GroupRandomize1()
        x001b.Reset()
    End Sub

#End Region

#Region " x001c Group Randomize 2 "

    <Description("Maximum additional randomization in terminal response time for a group 2 broadcast poll request"), _
    Category("01 - Network"), _
    TypeConverter(GetType(CTimeIntervalTypeConverter))> _
    Public Property x001c_GroupRandomize2() As CTimeIntervalParameter
        Get
            Return x001c
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            x001c.CopyValue(Value)
        End Set
    End Property
    ''' <summary>
    ''' Created in the constructor with the tGroupRandomize2 key, like the other wrappers.
    ''' </summary>
    Private x001c As CTimeIntervalParameter

#End Region

End Class
