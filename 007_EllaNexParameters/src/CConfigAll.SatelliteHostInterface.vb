' Exposes CConfigAll's group randomization, satellite, host interface, notification and low-power
' schedule settings to a property grid through System.ComponentModel attributes. The settings use
' two storage patterns. Object parameters such as time intervals, satellite configurations,
' bulletin boards and limits live in fields named like x001d; their getters return the field and
' their setters fill it through CopyValue. ULong values live in mParameters, keyed by a
' CParameters.EParm member and reached through its Parameter indexer. Each property has
' ShouldSerialize<Name> and Reset<Name> methods that the component model finds by name, so those
' names must follow the property name exactly.
Option Strict On
Option Explicit On

Imports EllaNex.Utilities
Imports EllaNex.Configuration
Imports System.ComponentModel

Partial Public Class CConfigAll
    Inherits CFriendlyTypeDescriptor


    ''' <summary>
    ''' Hands the persistence decision to x001c's own ShouldSerialize, so the test for a non-default
    ''' value belongs to the parameter type rather than to this class. The component model binds
    ''' this method through the suffix x001c_GroupRandomize2, so renaming that property means
    ''' renaming this method too.
    ''' </summary>
    Public Function ShouldSerializex001c_GroupRandomize2() As Boolean
        Return x001c.ShouldSerialize()
    End Function

    ''' <summary>
    ''' Restores x001c through its own Reset without rebinding the field. The grid's Reset command
    ''' and designer serialization find this method by its name.
    ''' </summary>
    Public Sub Resetx001c_GroupRandomize2()
        x001c.Reset()
    End Sub

    ''' <summary>
    ''' Group 3 uses the same time-interval type and converter as the other group randomization
    ''' entries, so the grid displays and parses all of them the same way. The '01 - ' prefix in
    ''' Category places this group before '02 - Satellite' when the grid sorts categories by text.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CTimeIntervalTypeConverter)), System.ComponentModel.Description("Maximum additional randomization in terminal response time for a group 3 broadcast poll request"), System.ComponentModel.Category("01 - Network")> _
    Public Property x001d_GroupRandomize3() As CTimeIntervalParameter
        Get
            ' Returns the field x001d as held. Writes through the setter go into this same field
            ' via CopyValue and never rebind it.
            Return x001d
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            ' Fills the existing x001d from Value instead of assigning the field, so this property
            ' never rebinds x001d. CopyValue decides what is copied and how an empty Value is
            ' treated.
            x001d.CopyValue(Value)
        End Set
    End Property

    ''' <summary>
    ''' When this returns False, the value stays out of serialized output and the grid shows it in
    ''' normal rather than bold type. The answer comes entirely from x001d.
    ''' </summary>
    Public Function ShouldSerializex001d_GroupRandomize3() As Boolean
        Return x001d.ShouldSerialize()
    End Function

    ''' <summary>
    ''' Because this method exists, the grid offers Reset for the property. It restores x001d in
    ''' place.
    ''' </summary>
    Public Sub Resetx001d_GroupRandomize3()
        x001d.Reset()
    End Sub

    ''' <summary>
    ''' Same shape as group 3. Only the backing field x001e and the group number in the description
    ''' differ.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CTimeIntervalTypeConverter)), System.ComponentModel.Description("Maximum additional randomization in terminal response time for a group 4 broadcast poll request"), System.ComponentModel.Category("01 - Network")> _
    Public Property x001e_GroupRandomize4() As CTimeIntervalParameter
        Get
            ' Returns x001e itself, so sub-property edits in the grid act on the stored
            ' configuration.
            Return x001e
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            ' Copies into x001e rather than replacing it, the same as every object-backed setter
            ' in this class.
            x001e.CopyValue(Value)
        End Set
    End Property

    ''' <summary>
    ''' Delegates to x001e. The grid's bold display and the serializer both follow this result.
    ''' </summary>
    Public Function ShouldSerializex001e_GroupRandomize4() As Boolean
        Return x001e.ShouldSerialize()
    End Function

    ''' <summary>
    ''' Grid Reset for group 4 resets x001e in place.
    ''' </summary>
    Public Sub Resetx001e_GroupRandomize4()
        x001e.Reset()
    End Sub

    ''' <summary>
    ''' The eight satellite configurations, indices 0 to 7, are held in fields x0020 to x0027. The
    ''' index in the property name is the last digit of the field name, so Satellite5 is x0025. All
    ''' eight share CSatelliteConfigTypeConverter and Category '02 - Satellite'.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteConfigTypeConverter)), System.ComponentModel.Description("Configuration for Satellite 0 (AORW)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0020_Satellite0() As CSatelliteConfigParameter
        Get
            ' Returns x0020 as held. The grid reads and displays it through
            ' CSatelliteConfigTypeConverter.
            Return x0020
        End Get
        Set(ByVal Value As CSatelliteConfigParameter)
            ' Fills x0020 from Value via CopyValue instead of rebinding the field.
            x0020.CopyValue(Value)
        End Set
    End Property

    ''' <summary>
    ''' Persisted only when x0020 itself reports a change from its default.
    ''' </summary>
    Public Function ShouldSerializex0020_Satellite0() As Boolean
        Return x0020.ShouldSerialize()
    End Function

    ''' <summary>
    ''' Resets x0020 in place, so the field keeps its identity after a grid Reset.
    ''' </summary>
    Public Sub Resetx0020_Satellite0()
        x0020.Reset()
    End Sub

    ''' <summary>
    ''' Identical to Satellite0 except for the field x0021 and the description. Any change to this
    ''' pattern has to be repeated across all eight satellite entries and their paired methods.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteConfigTypeConverter)), System.ComponentModel.Description("Configuration for Satellite 1 (AORE)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0021_Satellite1() As CSatelliteConfigParameter
        Get
            Return x0021
        End Get
        Set(ByVal Value As CSatelliteConfigParameter)
            ' Same copy-in rule as Satellite0: x0021 is filled, never replaced.
            x0021.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0021_Satellite1() As Boolean
        Return x0021.ShouldSerialize()
    End Function

    Public Sub Resetx0021_Satellite1()
        x0021.Reset()
    End Sub

    ''' <summary>
    ''' Satellite 2 is field x0022. Its paired ShouldSerialize and Reset methods below must keep the
    ''' exact suffix x0022_Satellite2.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteConfigTypeConverter)), System.ComponentModel.Description("Configuration for Satellite 2 (IOR)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0022_Satellite2() As CSatelliteConfigParameter
        Get
            Return x0022
        End Get
        Set(ByVal Value As CSatelliteConfigParameter)
            x0022.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0022_Satellite2() As Boolean
        Return x0022.ShouldSerialize()
    End Function

    Public Sub Resetx0022_Satellite2()
        x0022.Reset()
    End Sub

    ''' <summary>
    ''' Satellite 3 is field x0023 and follows the same getter, CopyValue setter, ShouldSerialize
    ''' and Reset pattern.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteConfigTypeConverter)), System.ComponentModel.Description("Configuration for Satellite 3 (POR)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0023_Satellite3() As CSatelliteConfigParameter
        Get
            Return x0023
        End Get
        Set(ByVal Value As CSatelliteConfigParameter)
            x0023.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0023_Satellite3() As Boolean
        Return x0023.ShouldSerialize()
    End Function

    Public Sub Resetx0023_Satellite3()
        x0023.Reset()
    End Sub

    ''' <summary>
    ''' Satellite 4 is field x0024 and is the last entry whose description carries a region tag in
    ''' parentheses.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteConfigTypeConverter)), System.ComponentModel.Description("Configuration for Satellite 4 (PACC)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0024_Satellite4() As CSatelliteConfigParameter
        Get
            Return x0024
        End Get
        Set(ByVal Value As CSatelliteConfigParameter)
            x0024.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0024_Satellite4() As Boolean
        Return x0024.ShouldSerialize()
    End Function

    Public Sub Resetx0024_Satellite4()
        x0024.Reset()
    End Sub

    ''' <summary>
    ''' Satellites 5 to 7 have no region tag in their descriptions. They are stored, edited and
    ''' serialized exactly like 0 to 4.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteConfigTypeConverter)), System.ComponentModel.Description("Configuration for Satellite 5"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0025_Satellite5() As CSatelliteConfigParameter
        Get
            Return x0025
        End Get
        Set(ByVal Value As CSatelliteConfigParameter)
            x0025.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0025_Satellite5() As Boolean
        Return x0025.ShouldSerialize()
    End Function

    Public Sub Resetx0025_Satellite5()
        x0025.Reset()
    End Sub

    ''' <summary>
    ''' Satellite 6 is field x0026. Its converter and category are the same as the other seven.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteConfigTypeConverter)), System.ComponentModel.Description("Configuration for Satellite 6"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0026_Satellite6() As CSatelliteConfigParameter
        Get
            Return x0026
        End Get
        Set(ByVal Value As CSatelliteConfigParameter)
            x0026.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0026_Satellite6() As Boolean
        Return x0026.ShouldSerialize()
    End Function

    Public Sub Resetx0026_Satellite6()
        x0026.Reset()
    End Sub

    ''' <summary>
    ''' Satellite 7 is field x0027, the last of the block that starts at x0020.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteConfigTypeConverter)), System.ComponentModel.Description("Configuration for Satellite 7"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0027_Satellite7() As CSatelliteConfigParameter
        Get
            Return x0027
        End Get
        Set(ByVal Value As CSatelliteConfigParameter)
            x0027.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0027_Satellite7() As Boolean
        Return x0027.ShouldSerialize()
    End Function

    Public Sub Resetx0027_Satellite7()
        x0027.Reset()
    End Sub

    ''' <summary>
    ''' Bulletin boards use the satellite numbering: board n is field x0028+n, so board 2 is x002a
    ''' and board 7 is x002f. Each board shares Category '02 - Satellite' with the satellite
    ''' configuration of the same index and uses CSatelliteBBTypeConverter.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteBBTypeConverter)), System.ComponentModel.Description("Bulletin board for Satellite 0 (AORW)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0028_SatelliteBB0() As CSatelliteBBParameter
        Get
            ' Returns x0028 as held, so edits to its sub-values through the grid land in this
            ' field.
            Return x0028
        End Get
        Set(ByVal Value As CSatelliteBBParameter)
            ' Copies into x0028 and leaves the field itself bound to the same instance.
            x0028.CopyValue(Value)
        End Set
    End Property

    ''' <summary>
    ''' Decided by x0028's own ShouldSerialize. Returning False omits the board from saved output.
    ''' </summary>
    Public Function ShouldSerializex0028_SatelliteBB0() As Boolean
        Return x0028.ShouldSerialize()
    End Function

    Public Sub Resetx0028_SatelliteBB0()
        x0028.Reset()
    End Sub

    ''' <summary>
    ''' Board 1 is x0029. The rest of the accessor and method pattern is unchanged from board 0.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteBBTypeConverter)), System.ComponentModel.Description("Bulletin board for Satellite 1 (AORE)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0029_SatelliteBB1() As CSatelliteBBParameter
        Get
            Return x0029
        End Get
        Set(ByVal Value As CSatelliteBBParameter)
            x0029.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0029_SatelliteBB1() As Boolean
        Return x0029.ShouldSerialize()
    End Function

    Public Sub Resetx0029_SatelliteBB1()
        x0029.Reset()
    End Sub

    ''' <summary>
    ''' Board 2 is x002a, with a lower-case hex digit. The property name and its ShouldSerialize and
    ''' Reset methods all keep that same spelling.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteBBTypeConverter)), System.ComponentModel.Description("Bulletin board for Satellite 2 (IOR)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x002a_SatelliteBB2() As CSatelliteBBParameter
        Get
            Return x002a
        End Get
        Set(ByVal Value As CSatelliteBBParameter)
            x002a.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex002a_SatelliteBB2() As Boolean
        Return x002a.ShouldSerialize()
    End Function

    Public Sub Resetx002a_SatelliteBB2()
        x002a.Reset()
    End Sub

    ''' <summary>
    ''' Board 3 is x002b and follows the same pattern.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteBBTypeConverter)), System.ComponentModel.Description("Bulletin board for Satellite 3 (POR)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x002b_SatelliteBB3() As CSatelliteBBParameter
        Get
            Return x002b
        End Get
        Set(ByVal Value As CSatelliteBBParameter)
            x002b.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex002b_SatelliteBB3() As Boolean
        Return x002b.ShouldSerialize()
    End Function

    Public Sub Resetx002b_SatelliteBB3()
        x002b.Reset()
    End Sub

    ''' <summary>
    ''' Board 4 is x002c and follows the same pattern.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteBBTypeConverter)), System.ComponentModel.Description("Bulletin board for Satellite 4 (PACC)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x002c_SatelliteBB4() As CSatelliteBBParameter
        Get
            Return x002c
        End Get
        Set(ByVal Value As CSatelliteBBParameter)
            x002c.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex002c_SatelliteBB4() As Boolean
        Return x002c.ShouldSerialize()
    End Function

    Public Sub Resetx002c_SatelliteBB4()
        x002c.Reset()
    End Sub

    ''' <summary>
    ''' Boards 5 to 7 have no region tag in their descriptions, matching the satellite
    ''' configurations of those indices.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteBBTypeConverter)), System.ComponentModel.Description("Bulletin board for Satellite 5"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x002d_SatelliteBB5() As CSatelliteBBParameter
        Get
            Return x002d
        End Get
        Set(ByVal Value As CSatelliteBBParameter)
            x002d.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex002d_SatelliteBB5() As Boolean
        Return x002d.ShouldSerialize()
    End Function

    Public Sub Resetx002d_SatelliteBB5()
        x002d.Reset()
    End Sub

    <System.ComponentModel.TypeConverter(GetType(CSatelliteBBTypeConverter)), System.ComponentModel.Description("Bulletin board for Satellite 6"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x002e_SatelliteBB6() As CSatelliteBBParameter
        Get
            Return x002e
        End Get
        Set(ByVal Value As CSatelliteBBParameter)
            x002e.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex002e_SatelliteBB6() As Boolean
        Return x002e.ShouldSerialize()
    End Function

    Public Sub Resetx002e_SatelliteBB6()
        x002e.Reset()
    End Sub

    ''' <summary>
    ''' Board 7 is x002f, the last field before the limits block at x0030.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteBBTypeConverter)), System.ComponentModel.Description("Bulletin board for Satellite 7"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x002f_SatelliteBB7() As CSatelliteBBParameter
        Get
            Return x002f
        End Get
        Set(ByVal Value As CSatelliteBBParameter)
            x002f.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex002f_SatelliteBB7() As Boolean
        Return x002f.ShouldSerialize()
    End Function

    Public Sub Resetx002f_SatelliteBB7()
        x002f.Reset()
    End Sub


    ''' <summary>
    ''' Limits occupy fields x0030 to x0037, with limit n at x0030+n; for example, limit 6 is x0036.
    ''' In hex this block follows directly after the bulletin boards, which end at x002f.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteLimitTypeConverter)), System.ComponentModel.Description("Limits for Satellite 0 (AORW)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0030_SatelliteLimits0() As CSatelliteLimitParameter
        Get
            ' Returns x0030 for display and editing through CSatelliteLimitTypeConverter.
            Return x0030
        End Get
        Set(ByVal Value As CSatelliteLimitParameter)
            ' Fills x0030 from Value and never rebinds the field.
            x0030.CopyValue(Value)
        End Set
    End Property

    ''' <summary>
    ''' Persisted only when x0030 itself reports a non-default value.
    ''' </summary>
    Public Function ShouldSerializex0030_SatelliteLimits0() As Boolean
        Return x0030.ShouldSerialize()
    End Function

    ''' <summary>
    ''' Resets x0030 in place.
    ''' </summary>
    Public Sub Resetx0030_SatelliteLimits0()
        x0030.Reset()
    End Sub

    ''' <summary>
    ''' Limit 1 is x0031 and is otherwise identical to limit 0.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteLimitTypeConverter)), System.ComponentModel.Description("Limits for Satellite 1 (AORE)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0031_SatelliteLimits1() As CSatelliteLimitParameter
        Get
            Return x0031
        End Get
        Set(ByVal Value As CSatelliteLimitParameter)
            x0031.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0031_SatelliteLimits1() As Boolean
        Return x0031.ShouldSerialize()
    End Function

    Public Sub Resetx0031_SatelliteLimits1()
        x0031.Reset()
    End Sub

    <System.ComponentModel.TypeConverter(GetType(CSatelliteLimitTypeConverter)), System.ComponentModel.Description("Limits for Satellite 2 (IOR)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0032_SatelliteLimits2() As CSatelliteLimitParameter
        Get
            Return x0032
        End Get
        Set(ByVal Value As CSatelliteLimitParameter)
            x0032.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0032_SatelliteLimits2() As Boolean
        Return x0032.ShouldSerialize()
    End Function

    Public Sub Resetx0032_SatelliteLimits2()
        x0032.Reset()
    End Sub

    <System.ComponentModel.TypeConverter(GetType(CSatelliteLimitTypeConverter)), System.ComponentModel.Description("Limits for Satellite 3 (POR)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0033_SatelliteLimits3() As CSatelliteLimitParameter
        Get
            Return x0033
        End Get
        Set(ByVal Value As CSatelliteLimitParameter)
            x0033.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0033_SatelliteLimits3() As Boolean
        Return x0033.ShouldSerialize()
    End Function

    Public Sub Resetx0033_SatelliteLimits3()
        x0033.Reset()
    End Sub

    <System.ComponentModel.TypeConverter(GetType(CSatelliteLimitTypeConverter)), System.ComponentModel.Description("Limits for Satellite 4 (PACC)"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0034_SatelliteLimits4() As CSatelliteLimitParameter
        Get
            Return x0034
        End Get
        Set(ByVal Value As CSatelliteLimitParameter)
            x0034.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0034_SatelliteLimits4() As Boolean
        Return x0034.ShouldSerialize()
    End Function

    Public Sub Resetx0034_SatelliteLimits4()
        x0034.Reset()
    End Sub

    ''' <summary>
    ''' Limits 5 to 7 carry no region tag in their descriptions but are handled exactly like 0 to 4.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteLimitTypeConverter)), System.ComponentModel.Description("Limits for Satellite 5"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0035_SatelliteLimits5() As CSatelliteLimitParameter
        Get
            Return x0035
        End Get
        Set(ByVal Value As CSatelliteLimitParameter)
            x0035.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0035_SatelliteLimits5() As Boolean
        Return x0035.ShouldSerialize()
    End Function

    Public Sub Resetx0035_SatelliteLimits5()
        x0035.Reset()
    End Sub

    <System.ComponentModel.TypeConverter(GetType(CSatelliteLimitTypeConverter)), System.ComponentModel.Description("Limits for Satellite 6"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0036_SatelliteLimits6() As CSatelliteLimitParameter
        Get
            Return x0036
        End Get
        Set(ByVal Value As CSatelliteLimitParameter)
            x0036.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0036_SatelliteLimits6() As Boolean
        Return x0036.ShouldSerialize()
    End Function

    Public Sub Resetx0036_SatelliteLimits6()
        x0036.Reset()
    End Sub

    ''' <summary>
    ''' Limit 7 is x0037, the last satellite limit entry.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSatelliteLimitTypeConverter)), System.ComponentModel.Description("Limits for Satellite 7"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x0037_SatelliteLimits7() As CSatelliteLimitParameter
        Get
            Return x0037
        End Get
        Set(ByVal Value As CSatelliteLimitParameter)
            x0037.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0037_SatelliteLimits7() As Boolean
        Return x0037.ShouldSerialize()
    End Function

    Public Sub Resetx0037_SatelliteLimits7()
        x0037.Reset()
    End Sub

    ''' <summary>
    ''' The property name uses an upper-case B, while the field is x003b. VB matches identifiers
    ''' regardless of case, but the component model matches ShouldSerializex003B_ServiceID and
    ''' Resetx003B_ServiceID to this property by exact name. All three names must therefore keep the
    ''' same spelling.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CServiceIDParameterTypeConverter)), System.ComponentModel.Description("Selects which satellite network is used"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x003B_ServiceID() As CServiceIDParameter
        Get
            ' Returns x003b, the network selection, for display through
            ' CServiceIDParameterTypeConverter.
            Return x003b
        End Get
        Set(ByVal Value As CServiceIDParameter)
            ' Copies into x003b. This class applies no check against the service mode stored in
            ' x003c.
            x003b.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex003B_ServiceID() As Boolean
        Return x003b.ShouldSerialize()
    End Function

    Public Sub Resetx003B_ServiceID()
        x003b.Reset()
    End Sub

    ''' <summary>
    ''' The service choice (x003c) is stored separately from the network choice (x003b). Each has
    ''' its own converter, serialization test and reset.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CServiceModeParameterTypeConverter)), System.ComponentModel.Description("Selects which satellite service is used"), System.ComponentModel.Category("02 - Satellite")> _
    Public Property x003C_ServiceMode() As CServiceModeParameter
        Get
            Return x003c
        End Get
        Set(ByVal Value As CServiceModeParameter)
            ' Fills x003c via CopyValue without rebinding the field.
            x003c.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex003C_ServiceMode() As Boolean
        Return x003c.ShouldSerialize()
    End Function

    Public Sub Resetx003C_ServiceMode()
        x003c.Reset()
    End Sub


    ''' <summary>
    ''' Unlike the object-backed entries, this value lives in mParameters under EParm.AlarmNotify.
    ''' The grid shows it in hex through CHexTypeConverter, and the UITypeEditor
    ''' x003d_AlarmNotifyBitEditor supplies the editing UI. According to the description, bit n
    ''' stands for alarm n, so 0x5 turns on notification for alarms 0 and 2.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(x003d_AlarmNotifyBitEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Category("07 - Alarms"), System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Description("Status notification enable bitmap for Alarms 0-63. Alarms must be enabled in 0x45. This parameter overrides 0x4e.")> _
    Public Property x003d_AlarmNotify() As ULong
        Get
            ' Reads the raw 64-bit value from the shared mParameters store. Every ULong property
            ' in this class reads and writes through this same indexer and differs only in its
            ' EParm key.
            Return mParameters.Parameter(CParameters.EParm.AlarmNotify)
        End Get
        Set(ByVal Value As ULong)
            ' Writes directly into mParameters with no range or dependency check. The enable bits
            ' in 0x45 and the precedence over 0x4e stated in the description are not consulted
            ' here.
            mParameters.Parameter(CParameters.EParm.AlarmNotify) = Value
        End Set
    End Property

    ''' <summary>
    ''' Persisted only when mParameters reports that the AlarmNotify entry is not at its default, so
    ''' an untouched bitmap is left out of saved output.
    ''' </summary>
    Public Function ShouldSerializex003d_AlarmNotify() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.AlarmNotify)
    End Function

    ''' <summary>
    ''' Asks mParameters to restore the default, because this class holds no default value of its
    ''' own.
    ''' </summary>
    Public Sub Resetx003d_AlarmNotify()
        mParameters.Reset(CParameters.EParm.AlarmNotify)
    End Sub

    ''' <summary>
    ''' Same storage and editing pattern as AlarmNotify, under EParm.TimerNotify. According to the
    ''' description, bit n stands for timer n, so 0x8000000000000000, the top bit of the ULong,
    ''' selects timer 63 alone.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(x003e_TimerNotifyBitEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Category("08 - Timers"), System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Description("Status notification enable bitmap for Timers 0-63. Timers must be enabled in 0x45. This parameter overrides 0x4e.")> _
    Public Property x003e_TimerNotify() As ULong
        Get
            Return mParameters.Parameter(CParameters.EParm.TimerNotify)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(CParameters.EParm.TimerNotify) = Value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same not-default test as every other mParameters-backed property here.
    ''' </summary>
    Public Function ShouldSerializex003e_TimerNotify() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.TimerNotify)
    End Function

    ''' <summary>
    ''' Restores TimerNotify through mParameters, so the field-based Reset pattern does not apply.
    ''' </summary>
    Public Sub Resetx003e_TimerNotify()
        mParameters.Reset(CParameters.EParm.TimerNotify)
    End Sub

    ''' <summary>
    ''' According to the description, this covers actions 64 to 127, so bit n maps to action 64+n:
    ''' bit 0 is action 64, and 0x10 (bit 4) is action 68. It shares Category '06 - Actions' with
    ''' x004f_ActionNotify1, which covers actions 0 to 63, even though the two parameter numbers are
    ''' far apart.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(x003f_ActionNotify2BitEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Category("06 - Actions"), System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Description("Status notification enable bitmap for Actions 64-127. Actions must be enabled in 0x45. This parameter overrides 0x4e.")> _
    Public Property x003f_ActionNotify2() As ULong
        Get
            Return mParameters.Parameter(CParameters.EParm.ActionNotify2)
        End Get
        Set(ByVal Value As ULong)
            ' Stores the whole 64-bit word at once, so changing one action means writing back the
            ' full bitmap with the other bits preserved.
            mParameters.Parameter(CParameters.EParm.ActionNotify2) = Value
        End Set
    End Property

    Public Function ShouldSerializex003f_ActionNotify2() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.ActionNotify2)
    End Function

    Public Sub Resetx003f_ActionNotify2()
        mParameters.Reset(CParameters.EParm.ActionNotify2)
    End Sub

    ''' <summary>
    ''' Stored as a plain ULong in mParameters and displayed in hex. The description treats 0 as
    ''' meaning no password is required, but this class neither interprets nor enforces that
    ''' meaning.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Description("Password for user access (0 means no password required)"), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x0040_UserPassword() As ULong
        Get
            Return mParameters.Parameter(CParameters.EParm.UserPassword)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(CParameters.EParm.UserPassword) = Value
        End Set
    End Property

    ''' <summary>
    ''' Left out of serialized output whenever mParameters says the value equals its default.
    ''' </summary>
    Public Function ShouldSerializex0040_UserPassword() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.UserPassword)
    End Function

    Public Sub Resetx0040_UserPassword()
        mParameters.Reset(CParameters.EParm.UserPassword)
    End Sub

    ''' <summary>
    ''' The property name says Provider, while the EParm key is ServiceProviderPassword. The key,
    ''' not the name, decides which stored value is read or written.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Description("Password for service provider access"), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x0041_ProviderPassword() As ULong
        Get
            Return mParameters.Parameter(CParameters.EParm.ServiceProviderPassword)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(CParameters.EParm.ServiceProviderPassword) = Value
        End Set
    End Property

    Public Function ShouldSerializex0041_ProviderPassword() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.ServiceProviderPassword)
    End Function

    Public Sub Resetx0041_ProviderPassword()
        mParameters.Reset(CParameters.EParm.ServiceProviderPassword)
    End Sub

    ''' <summary>
    ''' RS-232 settings are an object parameter in x0042, so they follow the field pattern rather
    ''' than the mParameters pattern used by the passwords above.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CRS232ConfigurationTypeConverter)), System.ComponentModel.Description("RS-232 configuration"), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x0042_RS232() As CRS232ConfigurationParameter
        Get
            Return x0042
        End Get
        Set(ByVal Value As CRS232ConfigurationParameter)
            ' Copies into x0042. The parameter type decides what a partial or empty value does.
            x0042.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0042_RS232() As Boolean
        Return x0042.ShouldSerialize()
    End Function

    Public Sub Resetx0042_RS232()
        x0042.Reset()
    End Sub

    ''' <summary>
    ''' Serial port options are held in x0044 and displayed through CSerialPortModeTypeConverter.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CSerialPortModeTypeConverter)), System.ComponentModel.Description("Serial port options"), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x0044_SerialPortMode() As CSerialPortModeParameter
        Get
            Return x0044
        End Get
        Set(ByVal Value As CSerialPortModeParameter)
            x0044.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0044_SerialPortMode() As Boolean
        Return x0044.ShouldSerialize()
    End Function

    Public Sub Resetx0044_SerialPortMode()
        x0044.Reset()
    End Sub

    ''' <summary>
    ''' This is the 0x45 enable map that the alarm, timer, action and combined notification bitmaps
    ''' refer to. Each of those descriptions requires its category to be enabled here, but their
    ''' setters do not read this value.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(x0045_AutoNotification0BitEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Category("03 - Host Interface"), System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Description("Enables unsolicited status reports to serial port")> _
    Public Property x0045_AutoNotification0() As ULong
        Get
            Return mParameters.Parameter(CParameters.EParm.AutoNotification0)
        End Get
        Set(ByVal Value As ULong)
            ' Stores the whole enable word. Clearing a bit here does not clear the matching bits
            ' in the notify bitmaps.
            mParameters.Parameter(CParameters.EParm.AutoNotification0) = Value
        End Set
    End Property

    Public Function ShouldSerializex0045_AutoNotification0() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.AutoNotification0)
    End Function

    Public Sub Resetx0045_AutoNotification0()
        mParameters.Reset(CParameters.EParm.AutoNotification0)
    End Sub

    ''' <summary>
    ''' Shares its description with AutoNotification0 but is a separate EParm entry with its own
    ''' editor type. Attribute order differs from its neighbours, which has no effect on behaviour.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(x0046_AutoNotification1BitEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Description("Enables unsolicited status reports to serial port"), System.ComponentModel.Category("03 - Host Interface"), System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0046_AutoNotification1() As ULong
        Get
            Return mParameters.Parameter(CParameters.EParm.AutoNotification1)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(CParameters.EParm.AutoNotification1) = Value
        End Set
    End Property

    Public Function ShouldSerializex0046_AutoNotification1() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.AutoNotification1)
    End Function

    Public Sub Resetx0046_AutoNotification1()
        mParameters.Reset(CParameters.EParm.AutoNotification1)
    End Sub

    ''' <summary>
    ''' Handling of received messages is an object parameter in x0047, displayed through
    ''' CRxMessageHandlingTypeConverter.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CRxMessageHandlingTypeConverter)), System.ComponentModel.Description("Control handling of received user messages"), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x0047_RxHandling() As CRxMessageHandlingParameter
        Get
            Return x0047
        End Get
        Set(ByVal Value As CRxMessageHandlingParameter)
            x0047.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0047_RxHandling() As Boolean
        Return x0047.ShouldSerialize()
    End Function

    Public Sub Resetx0047_RxHandling()
        x0047.Reset()
    End Sub

    ''' <summary>
    ''' Transmit-side handling is held separately in x0048. Rx and Tx settings are serialized and
    ''' reset independently.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CTxMessageHandlingTypeConverter)), System.ComponentModel.Description("Control handling of transmitted messages"), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x0048_TxHandling() As CTxMessageHandlingParameter
        Get
            Return x0048
        End Get
        Set(ByVal Value As CTxMessageHandlingParameter)
            x0048.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0048_TxHandling() As Boolean
        Return x0048.ShouldSerialize()
    End Function

    Public Sub Resetx0048_TxHandling()
        x0048.Reset()
    End Sub

    ''' <summary>
    ''' x0049 and x004a use CTimeIntervalParameter and its converter, the same type as the group
    ''' randomization entries, so one interval format serves all of them.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CTimeIntervalTypeConverter)), System.ComponentModel.Description("Time till an unread received message is moved to aged state"), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x0049_RxLifeTime() As CTimeIntervalParameter
        Get
            Return x0049
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            x0049.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex0049_RxLifeTime() As Boolean
        Return x0049.ShouldSerialize()
    End Function

    Public Sub Resetx0049_RxLifeTime()
        x0049.Reset()
    End Sub

    ''' <summary>
    ''' Transmit lifetime lives in x004a and is independent of the receive lifetime in x0049.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CTimeIntervalTypeConverter)), System.ComponentModel.Description("Time till unsent or unacked transmit message is moved to aged state"), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x004a_TxLifeTime() As CTimeIntervalParameter
        Get
            Return x004a
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            x004a.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex004a_TxLifeTime() As Boolean
        Return x004a.ShouldSerialize()
    End Function

    Public Sub Resetx004a_TxLifeTime()
        x004a.Reset()
    End Sub

    ''' <summary>
    ''' The console port selection is held in x004b and displayed through CConsolePortTypeConverter.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CConsolePortTypeConverter)), System.ComponentModel.Description("Port where all errors and notifications are sent"), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x004b_ConsolePort() As CConsolePortParameter
        Get
            Return x004b
        End Get
        Set(ByVal Value As CConsolePortParameter)
            x004b.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex004b_ConsolePort() As Boolean
        Return x004b.ShouldSerialize()
    End Function

    Public Sub Resetx004b_ConsolePort()
        x004b.Reset()
    End Sub

    ''' <summary>
    ''' The converter type name lacks the 's' that appears in the parameter type name. Both names
    ''' must match existing types exactly as written.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CLEDControlTypeConverter)), System.ComponentModel.Description("Control of status indicator LEDs"), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x004c_LEDsControl() As CLEDsControlParameter
        Get
            Return x004c
        End Get
        Set(ByVal Value As CLEDsControlParameter)
            x004c.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex004c_LEDsControl() As Boolean
        Return x004c.ShouldSerialize()
    End Function

    Public Sub Resetx004c_LEDsControl()
        x004c.Reset()
    End Sub

    ''' <summary>
    ''' The serial activity window reuses the time-interval type, so it is entered and shown in the
    ''' same format as x0049 and x004a.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CTimeIntervalTypeConverter)), System.ComponentModel.Description("Activity on serial port prevents entry into low power for this time interval"), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x004d_SerialActiveTime() As CTimeIntervalParameter
        Get
            Return x004d
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            x004d.CopyValue(Value)
        End Set
    End Property

    Public Function ShouldSerializex004d_SerialActiveTime() As Boolean
        Return x004d.ShouldSerialize()
    End Function

    Public Sub Resetx004d_SerialActiveTime()
        x004d.Reset()
    End Sub

    ''' <summary>
    ''' Combined notification map for timers and alarms, stored under EParm.TimerAlarmNotification.
    ''' The AlarmNotify, TimerNotify and both ActionNotify descriptions say they override this
    ''' value, but this class does not apply that precedence: each value is stored and reset
    ''' independently.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(x004e_TimerAlarmNotifyBitEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Description("Status notification for timers and alarms. Timers and alarms must be enabled in 0x45."), System.ComponentModel.Category("03 - Host Interface")> _
    Public Property x004e_TimerAlarmNotify() As ULong
        Get
            Return mParameters.Parameter(CParameters.EParm.TimerAlarmNotification)
        End Get
        Set(ByVal Value As ULong)
            ' Writes only this entry. The 0x3d, 0x3e, 0x3f and 0x4f bitmaps are left untouched.
            mParameters.Parameter(CParameters.EParm.TimerAlarmNotification) = Value
        End Set
    End Property

    Public Function ShouldSerializex004e_TimerAlarmNotify() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.TimerAlarmNotification)
    End Function

    Public Sub Resetx004e_TimerAlarmNotify()
        mParameters.Reset(CParameters.EParm.TimerAlarmNotification)
    End Sub

    ''' <summary>
    ''' Covers actions 0 to 63 according to the description, with bit n for action n, so 0x1 selects
    ''' action 0 only. Despite its higher parameter number, it is the lower half of the action range
    ''' that x003f_ActionNotify2 continues.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Category("06 - Actions"), System.ComponentModel.Editor(GetType(x004f_ActionNotify1BitEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Description("Status notification enable bitmap for Actions 0-63. Actions must be enabled in 0x45. This parameter overrides 0x4e.")> _
    Public Property x004f_ActionNotify1() As ULong
        Get
            Return mParameters.Parameter(CParameters.EParm.ActionNotify1)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(CParameters.EParm.ActionNotify1) = Value
        End Set
    End Property

    ''' <summary>
    ''' Persisted only when mParameters reports a non-default value for ActionNotify1.
    ''' </summary>
    Public Function ShouldSerializex004f_ActionNotify1() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.ActionNotify1)
    End Function

    Public Sub Resetx004f_ActionNotify1()
        mParameters.Reset(CParameters.EParm.ActionNotify1)
    End Sub

    ''' <summary>
    ''' The four low-power schedules share CScheduleEditor and differ only in their
    ''' CParameters.EParm key. Schedule n is parameter 0x50+n, so schedule 2 is x0052. The
    ''' description makes each schedule depend on the active operation mode, which this class
    ''' does not check.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(CScheduleEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Category("04 - Schedule"), System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Description("Low Power schedule 0 (must be enabled by active operation mode)")> _
    Public Property x0050_Schedule0() As ULong
        Get
            ' Schedule values are raw ULong words, edited through CScheduleEditor and displayed in
            ' hex. How their bits map to times is not decided in this class.
            Return mParameters.Parameter(CParameters.EParm.Schedule0)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(CParameters.EParm.Schedule0) = Value
        End Set
    End Property

    ''' <summary>
    ''' Same not-default test as the other mParameters-backed entries.
    ''' </summary>
    Public Function ShouldSerializex0050_Schedule0() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.Schedule0)
    End Function

    Public Sub Resetx0050_Schedule0()
        mParameters.Reset(CParameters.EParm.Schedule0)
    End Sub

    ''' <summary>
    ''' Schedule 1 differs from schedule 0 only in its EParm key and description.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(CScheduleEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Category("04 - Schedule"), System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Description("Low Power schedule 1 (must be enabled by active operation mode)")> _
    Public Property x0051_Schedule1() As ULong
        Get
            Return mParameters.Parameter(CParameters.EParm.Schedule1)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(CParameters.EParm.Schedule1) = Value
        End Set
    End Property

    Public Function ShouldSerializex0051_Schedule1() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.Schedule1)
    End Function

    Public Sub Resetx0051_Schedule1()
        mParameters.Reset(CParameters.EParm.Schedule1)
    End Sub

    ''' <summary>
    ''' Schedule 2 reads and writes EParm.Schedule2.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(CScheduleEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Category("04 - Schedule"), System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Description("Low Power schedule 2 (must be enabled by active operation mode)")> _
    Public Property x0052_Schedule2() As ULong
        Get
            Return mParameters.Parameter(CParameters.EParm.Schedule2)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(CParameters.EParm.Schedule2) = Value
        End Set
    End Property

    Public Function ShouldSerializex0052_Schedule2() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.Schedule2)
    End Function

    Public Sub Resetx0052_Schedule2()
        mParameters.Reset(CParameters.EParm.Schedule2)
    End Sub

    ''' <summary>
    ''' Schedule 3, under EParm.Schedule3, is the last of the four low-power schedules.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(CScheduleEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Category("04 - Schedule"), System.ComponentModel.TypeConverter(GetType(CHexTypeConverter)), System.ComponentModel.Description("Low Power schedule 3 (must be enabled by active operation mode)")> _
    Public Property x0053_Schedule3() As ULong
        Get
            Return mParameters.Parameter(CParameters.EParm.Schedule3)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(CParameters.EParm.Schedule3) = Value
        End Set
    End Property

    Public Function ShouldSerializex0053_Schedule3() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.Schedule3)
    End Function

    Public Sub Resetx0053_Schedule3()
        ' Restores schedule 3 through mParameters, like the other three schedules.
        mParameters.Reset(CParameters.EParm.Schedule3)
    End Sub

End Class
