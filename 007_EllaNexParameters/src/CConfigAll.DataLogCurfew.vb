' Exposes device configuration values as properties of CConfigAll so that a property grid can
' show, edit, persist and reset them. The file uses two storage patterns. ULong properties read
' and write one indexed slot in the shared mParameters store, and the index is the decimal form of
' the hex prefix in the property name. Composite properties wrap a parameter object kept in a
' field: the getter returns that field and the setter copies the incoming value into it. Each
' property has a ShouldSerialize and a Reset method that the component model links to it by name,
' so the grid and designer serialization can ask whether a value differs from its default and can
' restore it.
Imports System.ComponentModel

Partial Public Class CConfigAll
    Inherits Utilities.CFriendlyTypeDescriptor

    ''' <summary>
    ''' The Editor attribute gives this bitmask its own UITypeEditor in the grid, and
    ''' CHexTypeConverter handles turning the number into text and back. Category strings start with
    ''' a two-digit number because the grid sorts categories alphabetically. That is why "02 -
    ''' Satellite" is listed before "05 - Unit Control" whatever order the properties take in this
    ''' file.
    ''' </summary>
    <Editor(GetType(x00e7_SatelliteProhibitBitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Category("02 - Satellite")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Disallow use of specific satellites")> _
    Public Property x00e7_SatelliteProhibit() As ULong
        Get
            ' The slot number 231 is the name prefix 0x00e7 in decimal: 14 × 16 + 7 = 231. Every
            ' scalar property here follows that rule. A new one must use the decimal value of its
            ' own prefix, and reusing an index would make two properties share one slot.
            Return mParameters.Parameter(231)
        End Get
        Set(ByVal Value As ULong)
            ' Nothing in this setter limits the value, so the full ULong range is passed on to
            ' mParameters unchanged.
            mParameters.Parameter(231) = Value
        End Set
    End Property
    ''' <summary>
    ''' The component model finds this method by name: "ShouldSerialize" followed by the exact
    ''' property name. A True result makes the grid show the value in bold and tells designer
    ''' serialization to write it out. If the property is renamed and this method is not, the link
    ''' is lost without any compile error.
    ''' </summary>
    Public Function ShouldSerializex00e7_SatelliteProhibit() As Boolean
        Return mParameters.IsDefault(231) = False
    End Function
    ''' <summary>
    ''' Found by the same naming rule as ShouldSerialize. The grid's Reset command calls it, and it
    ''' asks mParameters to restore the default for slot 231, the same index the getter, setter and
    ''' IsDefault use.
    ''' </summary>
    Public Sub Resetx00e7_SatelliteProhibit()
        mParameters.Reset(231)
    End Sub

    ' ExpansionModule
    ''' <summary>
    ''' ReadOnly only stops editing in the grid. Code can still call the setter. The field must
    ''' already hold an instance, because the getter returns it and the setter dereferences it.
    ''' </summary>
    <[ReadOnly](True)> _
    <Description("Expansion module configuration")> _
    <Category("13 - Enhanced Feature")> _
    <TypeConverter(GetType(CExpansionModuleTypeConverter))> _
    Public Property x00ea_ExpansionModule() As CExpansionModuleParameter
        Get
            ' This getter does no lazy creation, so the field has to be filled before the grid or
            ' any caller first reads this property.
            Return x00ea
        End Get
        Set(ByVal Value As CExpansionModuleParameter)
            ' The field is never reassigned here. Value is passed to CopyValue on the object the
            ' field already holds, so the field keeps pointing at the same instance before and
            ' after the set. What happens when Value is Nothing is up to CopyValue.
            x00ea.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex00ea_ExpansionModule() As Boolean
        ' Composite properties ask the wrapped object, not mParameters, whether the value differs
        ' from its default. Each parameter type therefore decides for itself what counts as
        ' changed.
        Return x00ea.ShouldSerialize
    End Function
    Public Sub Resetx00ea_ExpansionModule()
        ' Reset is also delegated to the object, so the grid's Reset command and ShouldSerialize
        ' both depend on the same per-object default state.
        x00ea.Reset()
    End Sub

    ' ModelInfo
    ''' <summary>
    ''' Read-only in the grid, like ExpansionModule. Its value still changes through the setter or
    ''' through Reset.
    ''' </summary>
    <[ReadOnly](True)> _
    <Description("Model information about this terminal")> _
    <Category("13 - Enhanced Feature")> _
    <TypeConverter(GetType(CModelInfoTypeConverter))> _
    Public Property x00eb_ModelInfo() As CModelInfoParameter
        Get
            ' Returns the same object the setter copies into, so reading this property after a set
            ' shows the copied contents.
            Return x00eb
        End Get
        Set(ByVal Value As CModelInfoParameter)
            ' As with the other composites, assignment goes through CopyValue. The instance the
            ' grid is already showing therefore stays the one held in x00eb.
            x00eb.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex00eb_ModelInfo() As Boolean
        ' Even though the grid cannot edit this property, a non-default value still reports True
        ' here and is still serialized.
        Return x00eb.ShouldSerialize
    End Function
    Public Sub Resetx00eb_ModelInfo()
        x00eb.Reset()
    End Sub

    ' UserConfiguration
    ''' <summary>
    ''' Unlike the other "13 - Enhanced Feature" entries, this one has no ReadOnly attribute, so it
    ''' is editable in the grid.
    ''' </summary>
    <Category("13 - Enhanced Feature")> _
    <Description("Backward compatibility and minor issue workarounds")> _
    <TypeConverter(GetType(CUserConfigurationTypeConverter))> _
    Public Property x00ed_UserConfiguration() As CUserConfigurationParameter
        Get
            ' Because this property is editable in the grid, edits made through
            ' CUserConfigurationTypeConverter end up either in this returned object or in the
            ' setter below, depending on how the converter builds values.
            Return x00ed
        End Get
        Set(ByVal Value As CUserConfigurationParameter)
            ' Copies into x00ed in place. Any code that kept a reference from the getter sees the
            ' new contents without fetching the property again.
            x00ed.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex00ed_UserConfiguration() As Boolean
        Return x00ed.ShouldSerialize
    End Function
    Public Sub Resetx00ed_UserConfiguration()
        x00ed.Reset()
    End Sub

    ' EnhancedFeatures
    ''' <summary>
    ''' Read-only in the grid. Changes reach it only through code that calls the setter or Reset.
    ''' </summary>
    <[ReadOnly](True)> _
    <Description("Enable enhanced features (factory configuration)")> _
    <Category("13 - Enhanced Feature")> _
    <TypeConverter(GetType(CEnhancedFeaturesTypeConverter))> _
    Public Property x00ee_EnhancedFeatures() As CEnhancedFeaturesParameter
        Get
            ' Returns the live field. Code holding this reference reads the current state,
            ' including any changes made later by Reset.
            Return x00ee
        End Get
        Set(ByVal Value As CEnhancedFeaturesParameter)
            ' The setter is the only route for code to replace these contents as a whole. It
            ' copies rather than swaps, in the same way as every other composite in this file.
            x00ee.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex00ee_EnhancedFeatures() As Boolean
        Return x00ee.ShouldSerialize
    End Function
    Public Sub Resetx00ee_EnhancedFeatures()
        x00ee.Reset()
    End Sub

    ' Heater
    ''' <summary>
    ''' Grouped under "05 - Unit Control" together with LowPowerMisc, not with the other composites
    ''' near it in this file.
    ''' </summary>
    <Category("05 - Unit Control")> _
    <Description("Heater configuration (DMR-500 only)")> _
    <TypeConverter(GetType(CHeaterTypeConverter))> _
    Public Property x00f9_Heater() As CHeaterParameter
        Get
            ' The getter returns the field as is. The Category attribute, not the position in this
            ' file, decides where the grid lists this entry.
            Return x00f9
        End Get
        Set(ByVal Value As CHeaterParameter)
            ' In-place copy through CopyValue, matching the other composite setters.
            x00f9.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex00f9_Heater() As Boolean
        ' Non-default state is judged by the object's own ShouldSerialize, so nothing in
        ' mParameters is consulted for this property.
        Return x00f9.ShouldSerialize
    End Function
    Public Sub Resetx00f9_Heater()
        x00f9.Reset()
    End Sub

    ''' <summary>
    ''' 0x0100 is 256. The data-log scalars use only even slots here (256, 258, 260, 262, 264, 266
    ''' and 268), stepping by 2 in both the name prefix and the index. The odd slots between them
    ''' are not exposed in this file.
    ''' </summary>
    <Category("11 - Data Log")> _
    <Editor(GetType(x0100_StatusLogEnableBitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Enables writing of status reports to data log")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0100_StatusLogEnable() As ULong
        Get
            ' Reads slot 256 directly. For all the data-log bitmasks, the value shown in the grid
            ' is whatever mParameters holds at the moment the grid reads it.
            Return mParameters.Parameter(256)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(256) = Value
        End Set
    End Property
    Public Function ShouldSerializex0100_StatusLogEnable() As Boolean
        Return mParameters.IsDefault(256) = False
    End Function
    Public Sub Resetx0100_StatusLogEnable()
        mParameters.Reset(256)
    End Sub

    ''' <summary>
    ''' 0x0102 is 258. This scalar combines an Editor with ReadOnly(True): the grid blocks user
    ''' edits, but the setter below and Reset still change slot 258 when code calls them.
    ''' </summary>
    <Category("11 - Data Log")> _
    <Editor(GetType(x0102_StatusLogProhibitBitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Prohibits writing of status reports to data log")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <[ReadOnly](True)> _
    Public Property x0102_StatusLogProhibit() As ULong
        Get
            ' The getter is not affected by ReadOnly, so the current value of slot 258 is always
            ' readable.
            Return mParameters.Parameter(258)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(258) = Value
        End Set
    End Property
    Public Function ShouldSerializex0102_StatusLogProhibit() As Boolean
        ' A read-only value that has moved away from its default still reports True and is still
        ' persisted, just like editable ones.
        Return mParameters.IsDefault(258) = False
    End Function
    Public Sub Resetx0102_StatusLogProhibit()
        mParameters.Reset(258)
    End Sub

    ''' <summary>
    ''' 0x0104 is 260. This slot and ErrorLogProhibit at 262 follow the same enable/prohibit layout
    ''' as the status pair at 256 and 258.
    ''' </summary>
    <Category("11 - Data Log")> _
    <Editor(GetType(x0104_ErrorLogEnableBitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Enables writing of error reports to data log")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0104_ErrorLogEnable() As ULong
        Get
            Return mParameters.Parameter(260)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(260) = Value
        End Set
    End Property
    Public Function ShouldSerializex0104_ErrorLogEnable() As Boolean
        Return mParameters.IsDefault(260) = False
    End Function
    Public Sub Resetx0104_ErrorLogEnable()
        mParameters.Reset(260)
    End Sub

    ''' <summary>
    ''' 0x0106 is 262. As with StatusLogProhibit, ReadOnly(True) blocks grid edits only, and code
    ''' can still set or reset the slot.
    ''' </summary>
    <Category("11 - Data Log")> _
    <Editor(GetType(x0106_ErrorLogProhibitBitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Prohibits writing of error reports to data log")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <[ReadOnly](True)> _
    Public Property x0106_ErrorLogProhibit() As ULong
        Get
            Return mParameters.Parameter(262)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(262) = Value
        End Set
    End Property
    Public Function ShouldSerializex0106_ErrorLogProhibit() As Boolean
        Return mParameters.IsDefault(262) = False
    End Function
    Public Sub Resetx0106_ErrorLogProhibit()
        mParameters.Reset(262)
    End Sub

    ''' <summary>
    ''' 0x0108 is 264, the first of three upload bitmasks that continue the even-slot pattern: 264,
    ''' 266 and 268.
    ''' </summary>
    <Category("11 - Data Log")> _
    <Editor(GetType(x0108_StatusLogUploadBitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Enables automatic upload of status reports from data log")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0108_StatusLogUpload() As ULong
        Get
            Return mParameters.Parameter(264)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(264) = Value
        End Set
    End Property
    Public Function ShouldSerializex0108_StatusLogUpload() As Boolean
        Return mParameters.IsDefault(264) = False
    End Function
    Public Sub Resetx0108_StatusLogUpload()
        mParameters.Reset(264)
    End Sub

    ''' <summary>
    ''' The hex digit A is 10, so 0x010A is 256 + 10 = 266. The A is written in upper case here
    ''' while other prefixes use lower case, but only the numeric value has to match the index.
    ''' </summary>
    <Category("11 - Data Log")> _
    <Editor(GetType(x010A_ErrorLogUploadBitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Enables automatic upload of error reports from data log")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x010A_ErrorLogUpload() As ULong
        Get
            Return mParameters.Parameter(266)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(266) = Value
        End Set
    End Property
    Public Function ShouldSerializex010A_ErrorLogUpload() As Boolean
        Return mParameters.IsDefault(266) = False
    End Function
    Public Sub Resetx010A_ErrorLogUpload()
        mParameters.Reset(266)
    End Sub

    ''' <summary>
    ''' 0x010C is 256 + 12 = 268, the last slot in the data-log block exposed here.
    ''' </summary>
    <Category("11 - Data Log")> _
    <Editor(GetType(x010C_PollLogUploadBitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Enables automatic upload of poll reports from data log")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x010C_PollLogUpload() As ULong
        Get
            Return mParameters.Parameter(268)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(268) = Value
        End Set
    End Property
    Public Function ShouldSerializex010C_PollLogUpload() As Boolean
        Return mParameters.IsDefault(268) = False
    End Function
    Public Sub Resetx010C_PollLogUpload()
        mParameters.Reset(268)
    End Sub

    ''' <summary>
    ''' 0x01fc is 508. A ULong has 64 bits, which matches the 64 actions 0–63 named in the
    ''' description. ActionLog2 at 509 covers the next 64. From this property on, the log slots are
    ''' consecutive (508, 509, 510, 511) rather than spaced by 2.
    ''' </summary>
    <Category("11 - Data Log")> _
    <Editor(GetType(x01fc_ActionLog1BitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Action log enable bitmap for Actions 0-63.")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01fc_ActionLog1() As ULong
        Get
            ' Reads the whole 64-bit mask at once. The bit editor and CHexTypeConverter work on
            ' this single ULong, not on separate per-action values.
            Return mParameters.Parameter(508)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(508) = Value
        End Set
    End Property
    Public Function ShouldSerializex01fc_ActionLog1() As Boolean
        Return mParameters.IsDefault(508) = False
    End Function
    Public Sub Resetx01fc_ActionLog1()
        mParameters.Reset(508)
    End Sub

    ''' <summary>
    ''' 0x01fd is 509, the slot directly after ActionLog1. Together the two properties give 128 bits
    ''' for actions 0–127.
    ''' </summary>
    <Category("11 - Data Log")> _
    <Editor(GetType(x01fd_ActionLog2BitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Action log enable bitmap for Actions 64-127.")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01fd_ActionLog2() As ULong
        Get
            Return mParameters.Parameter(509)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(509) = Value
        End Set
    End Property
    Public Function ShouldSerializex01fd_ActionLog2() As Boolean
        Return mParameters.IsDefault(509) = False
    End Function
    Public Sub Resetx01fd_ActionLog2()
        mParameters.Reset(509)
    End Sub

    ''' <summary>
    ''' 0x01fe is 510. Like the action masks, it is one ULong edited through its own bit editor.
    ''' </summary>
    <Category("11 - Data Log")> _
    <Editor(GetType(x01fe_AlarmLogBitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Alarm log enable bitmap.")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01fe_AlarmLog() As ULong
        Get
            Return mParameters.Parameter(510)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(510) = Value
        End Set
    End Property
    Public Function ShouldSerializex01fe_AlarmLog() As Boolean
        Return mParameters.IsDefault(510) = False
    End Function
    Public Sub Resetx01fe_AlarmLog()
        mParameters.Reset(510)
    End Sub

    ''' <summary>
    ''' 0x01ff is 511, the highest slot in this log group.
    ''' </summary>
    <Category("11 - Data Log")> _
    <Editor(GetType(x01ff_TimerLogBitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Timer log enable bitmap.")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01ff_TimerLog() As ULong
        Get
            Return mParameters.Parameter(511)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(511) = Value
        End Set
    End Property
    Public Function ShouldSerializex01ff_TimerLog() As Boolean
        Return mParameters.IsDefault(511) = False
    End Function
    Public Sub Resetx01ff_TimerLog()
        mParameters.Reset(511)
    End Sub

    ''' <summary>
    ''' 0x01f0 is 496. The seven schedules use 496 plus a day number, with 0 for Sunday as the
    ''' descriptions show. For example, CurfewSchedule5 (Friday) is 496 + 5 = 501, and Saturday is
    ''' 502.
    ''' </summary>
    <Category("14 - Curfew")> _
    <Editor(GetType(x01f0_CurfewSchedule0BitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Curfew schedule for Sunday")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01f0_CurfewSchedule0() As ULong
        Get
            ' Each weekday's schedule is a separate ULong slot. Changing one day's value leaves
            ' the others unchanged.
            Return mParameters.Parameter(496)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(496) = Value
        End Set
    End Property
    Public Function ShouldSerializex01f0_CurfewSchedule0() As Boolean
        Return mParameters.IsDefault(496) = False
    End Function
    Public Sub Resetx01f0_CurfewSchedule0()
        mParameters.Reset(496)
    End Sub

    ''' <summary>
    ''' Monday: 496 + 1 = 497.
    ''' </summary>
    <Category("14 - Curfew")> _
    <Editor(GetType(x01f1_CurfewSchedule1BitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Curfew schedule for Monday")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01f1_CurfewSchedule1() As ULong
        Get
            Return mParameters.Parameter(497)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(497) = Value
        End Set
    End Property
    Public Function ShouldSerializex01f1_CurfewSchedule1() As Boolean
        Return mParameters.IsDefault(497) = False
    End Function
    Public Sub Resetx01f1_CurfewSchedule1()
        mParameters.Reset(497)
    End Sub

    ''' <summary>
    ''' Tuesday: 496 + 2 = 498.
    ''' </summary>
    <Category("14 - Curfew")> _
    <Editor(GetType(x01f2_CurfewSchedule2BitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Curfew schedule for Tuesday")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01f2_CurfewSchedule2() As ULong
        Get
            Return mParameters.Parameter(498)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(498) = Value
        End Set
    End Property
    Public Function ShouldSerializex01f2_CurfewSchedule2() As Boolean
        Return mParameters.IsDefault(498) = False
    End Function
    Public Sub Resetx01f2_CurfewSchedule2()
        mParameters.Reset(498)
    End Sub

    ''' <summary>
    ''' Wednesday: 496 + 3 = 499.
    ''' </summary>
    <Category("14 - Curfew")> _
    <Editor(GetType(x01f3_CurfewSchedule3BitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Curfew schedule for Wednesday")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01f3_CurfewSchedule3() As ULong
        Get
            Return mParameters.Parameter(499)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(499) = Value
        End Set
    End Property
    Public Function ShouldSerializex01f3_CurfewSchedule3() As Boolean
        Return mParameters.IsDefault(499) = False
    End Function
    Public Sub Resetx01f3_CurfewSchedule3()
        mParameters.Reset(499)
    End Sub

    ''' <summary>
    ''' Thursday: 496 + 4 = 500.
    ''' </summary>
    <Category("14 - Curfew")> _
    <Editor(GetType(x01f4_CurfewSchedule4BitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Curfew schedule for Thursday")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01f4_CurfewSchedule4() As ULong
        Get
            Return mParameters.Parameter(500)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(500) = Value
        End Set
    End Property
    Public Function ShouldSerializex01f4_CurfewSchedule4() As Boolean
        Return mParameters.IsDefault(500) = False
    End Function
    Public Sub Resetx01f4_CurfewSchedule4()
        mParameters.Reset(500)
    End Sub

    ''' <summary>
    ''' Friday: 496 + 5 = 501.
    ''' </summary>
    <Category("14 - Curfew")> _
    <Editor(GetType(x01f5_CurfewSchedule5BitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Curfew schedule for Friday")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01f5_CurfewSchedule5() As ULong
        Get
            Return mParameters.Parameter(501)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(501) = Value
        End Set
    End Property
    Public Function ShouldSerializex01f5_CurfewSchedule5() As Boolean
        Return mParameters.IsDefault(501) = False
    End Function
    Public Sub Resetx01f5_CurfewSchedule5()
        mParameters.Reset(501)
    End Sub

    ''' <summary>
    ''' Saturday: 496 + 6 = 502, the last of the consecutive schedule slots.
    ''' </summary>
    <Category("14 - Curfew")> _
    <Editor(GetType(x01f6_CurfewSchedule6BitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Curfew schedule for Saturday")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01f6_CurfewSchedule6() As ULong
        Get
            Return mParameters.Parameter(502)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(502) = Value
        End Set
    End Property
    Public Function ShouldSerializex01f6_CurfewSchedule6() As Boolean
        Return mParameters.IsDefault(502) = False
    End Function
    Public Sub Resetx01f6_CurfewSchedule6()
        mParameters.Reset(502)
    End Sub

    ' LocalTimeOffset
    ''' <summary>
    ''' The name prefix 0x01F7 (503) falls between the Saturday schedule (502) and DaylightSaving
    ''' (504). This value is still reached through its own parameter object rather than
    ''' mParameters.Parameter. It appears under "14 - Curfew" with the schedules.
    ''' </summary>
    <Category("14 - Curfew")> _
    <Description("Offset from Greenwich Mean Time to local time")> _
    <TypeConverter(GetType(CLocalTimeOffsetTypeConverter))> _
    Public Property x01f7_LocalTimeOffset() As CLocalTimeOffsetParameter
        Get
            ' The getter returns the parameter object itself. The grid expands and edits it
            ' through CLocalTimeOffsetTypeConverter rather than through a hex ULong.
            Return x01f7
        End Get
        Set(ByVal Value As CLocalTimeOffsetParameter)
            ' Copies into the existing x01f7 instance. The grid and any other holders of that
            ' reference therefore see the new offset at once.
            x01f7.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex01f7_LocalTimeOffset() As Boolean
        Return x01f7.ShouldSerialize
    End Function
    Public Sub Resetx01f7_LocalTimeOffset()
        x01f7.Reset()
    End Sub

    ''' <summary>
    ''' 0x01f8 is 504. This property uses CDaylightSavingEditor instead of a per-property bit
    ''' editor, but it still goes through CHexTypeConverter and the same mParameters slot pattern as
    ''' the other scalars.
    ''' </summary>
    <Category("14 - Curfew")> _
    <Editor(GetType(CDaylightSavingEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Automatic Daylight Saving Time")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x01f8_DaylightSaving() As ULong
        Get
            ' Reads slot 504 directly. LocalTimeOffset, though next to it in the grid, is kept in
            ' its own object and not in mParameters.
            Return mParameters.Parameter(504)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(504) = Value
        End Set
    End Property
    Public Function ShouldSerializex01f8_DaylightSaving() As Boolean
        Return mParameters.IsDefault(504) = False
    End Function
    Public Sub Resetx01f8_DaylightSaving()
        mParameters.Reset(504)
    End Sub

    ' GPSJammingDetect
    ''' <summary>
    ''' The GPS composites carry the name prefixes 0x0300 to 0x0304 (768 to 772). Each keeps its own
    ''' default state, which the matching ShouldSerialize and Reset read.
    ''' </summary>
    <Category("09 - GPS")> _
    <Description("GPS jamming detection")> _
    <TypeConverter(GetType(CGPSJammingDetectTypeConverter))> _
    Public Property x0300_GPSJammingDetect() As CGPSJammingDetectParameter
        Get
            ' Returns x0300 directly. Nested values edited in the grid through
            ' CGPSJammingDetectTypeConverter act on this object and do not pass through the
            ' setter.
            Return x0300
        End Get
        Set(ByVal Value As CGPSJammingDetectParameter)
            ' Copies into the existing instance rather than replacing the field, so x0300 keeps
            ' the same reference for the lifetime of this object.
            x0300.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex0300_GPSJammingDetect() As Boolean
        Return x0300.ShouldSerialize
    End Function
    Public Sub Resetx0300_GPSJammingDetect()
        x0300.Reset()
    End Sub

    ' GPSAccelerometer
    <Category("09 - GPS")> _
    <Description("GPS-based accelerometer configuration")> _
    <TypeConverter(GetType(CGPSAccelerometerTypeConverter))> _
    Public Property x0301_GPSAccelerometer() As CGPSAccelerometerParameter
        Get
            ' Same live-return pattern. The field must be filled before the grid asks for this
            ' property.
            Return x0301
        End Get
        Set(ByVal Value As CGPSAccelerometerParameter)
            ' In-place copy. The object passed in as Value is not stored, so changing it
            ' afterwards has no effect here.
            x0301.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex0301_GPSAccelerometer() As Boolean
        Return x0301.ShouldSerialize
    End Function
    Public Sub Resetx0301_GPSAccelerometer()
        x0301.Reset()
    End Sub

    ' GPSThreshold
    <Category("09 - GPS")> _
    <Description("GPS-based accelerometer thresholds")> _
    <TypeConverter(GetType(CGPSThresholdTypeConverter))> _
    Public Property x0302_GPSThreshold() As CGPSThresholdParameter
        Get
            ' Returns the object that holds the threshold settings; its default state is held by
            ' the object itself.
            Return x0302
        End Get
        Set(ByVal Value As CGPSThresholdParameter)
            x0302.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex0302_GPSThreshold() As Boolean
        ' The default check is delegated to x0302, in the same way as the other GPS composites.
        Return x0302.ShouldSerialize
    End Function
    Public Sub Resetx0302_GPSThreshold()
        x0302.Reset()
    End Sub

    ' GPSFilter
    <Category("09 - GPS")> _
    <Description("GPS NMEA message filtering")> _
    <TypeConverter(GetType(CGPSFilterTypeConverter))> _
    Public Property x0303_GPSFilter() As CGPSFilterParameter
        Get
            ' Live return of the filter object. Its category groups it with the other GPS
            ' composites in the grid.
            Return x0303
        End Get
        Set(ByVal Value As CGPSFilterParameter)
            ' Copying keeps x0303 as the single instance for this setting.
            x0303.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex0303_GPSFilter() As Boolean
        Return x0303.ShouldSerialize
    End Function
    Public Sub Resetx0303_GPSFilter()
        x0303.Reset()
    End Sub

    ' NMEARate
    ''' <summary>
    ''' Same pattern as the other GPS composites: the field is returned live and assigned only
    ''' through CopyValue.
    ''' </summary>
    <Category("09 - GPS")> _
    <Description("GPS NMEA message rates (ublox GPS only)")> _
    <TypeConverter(GetType(CNMEARateTypeConverter))> _
    Public Property x0304_NMEARate() As CNMEARateParameter
        Get
            Return x0304
        End Get
        Set(ByVal Value As CNMEARateParameter)
            x0304.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex0304_NMEARate() As Boolean
        Return x0304.ShouldSerialize
    End Function
    Public Sub Resetx0304_NMEARate()
        x0304.Reset()
    End Sub

    ''' <summary>
    ''' 0x0323 is 3 × 256 + 2 × 16 + 3 = 803. This is the only scalar in "16 - Bus Application
    ''' Controller"; BACMisc in the same category is a composite.
    ''' </summary>
    <Category("16 - Bus Application Controller")> _
    <Editor(GetType(x0323_BACNotificationBitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Enables unsolicited status reports to the Bus Application Controller")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0323_BACNotification() As ULong
        Get
            ' Reads slot 803 directly from mParameters.
            Return mParameters.Parameter(803)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(803) = Value
        End Set
    End Property
    Public Function ShouldSerializex0323_BACNotification() As Boolean
        Return mParameters.IsDefault(803) = False
    End Function
    Public Sub Resetx0323_BACNotification()
        mParameters.Reset(803)
    End Sub

    ' BACMisc
    ''' <summary>
    ''' The converter type name has no C prefix, unlike the others. It must match the existing type
    ''' exactly.
    ''' </summary>
    <Category("16 - Bus Application Controller")> _
    <Description("Miscellaneous configuration of the Bus Application Controller")> _
    <TypeConverter(GetType(BACMiscTypeConverter))> _
    Public Property x0324_BACMisc() As CBACMiscHandlingParameter
        Get
            ' The property type is CBACMiscHandlingParameter, while the property name ends in
            ' BACMisc. The converter is the one named in the attribute, not one derived from the
            ' property type.
            Return x0324
        End Get
        Set(ByVal Value As CBACMiscHandlingParameter)
            ' Copies into x0324 in place, like every other composite setter.
            x0324.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex0324_BACMisc() As Boolean
        Return x0324.ShouldSerialize
    End Function
    Public Sub Resetx0324_BACMisc()
        x0324.Reset()
    End Sub

    ' LowPowerMisc
    ''' <summary>
    ''' Grouped under "05 - Unit Control", so it appears beside Heater in the grid, not under the
    ''' Bus Application Controller category it follows here.
    ''' </summary>
    <Category("05 - Unit Control")> _
    <Description("Low power miscellaneous configuration")> _
    <TypeConverter(GetType(CLowPowerMiscTypeConverter))> _
    Public Property x0325_LowPowerMisc() As CLowPowerMiscParameter
        Get
            ' Returns the live x0325 object. It appears under "05 - Unit Control" with Heater.
            Return x0325
        End Get
        Set(ByVal Value As CLowPowerMiscParameter)
            ' The field keeps its instance, and Value's contents are copied into it.
            x0325.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex0325_LowPowerMisc() As Boolean
        Return x0325.ShouldSerialize
    End Function
    Public Sub Resetx0325_LowPowerMisc()
        x0325.Reset()
    End Sub

    ' PIN1
    ''' <summary>
    ''' PIN1 and PIN2 share a type and converter but need separate instances. The setters copy into
    ''' whatever object each field holds, so if both fields referenced one object, setting PIN1
    ''' would change PIN2 as well.
    ''' </summary>
    <Category("17 - GPRS")> _
    <Description("PIN1 for SIM card")> _
    <TypeConverter(GetType(CTextTypeConverter))> _
    Public Property x032a_PIN1() As CTextParameter
        Get
            ' Returns x032a, shown through CTextTypeConverter as text in the "17 - GPRS" category.
            Return x032a
        End Get
        Set(ByVal Value As CTextParameter)
            ' Copies into x032a only. PIN2's field is a separate field that this setter never
            ' touches.
            x032a.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex032a_PIN1() As Boolean
        Return x032a.ShouldSerialize
    End Function
    Public Sub Resetx032a_PIN1()
        x032a.Reset()
    End Sub

    ' PIN2
    ''' <summary>
    ''' Has its own field, x032b, distinct from PIN1's x032a, with independent reset and default
    ''' state.
    ''' </summary>
    <Category("17 - GPRS")> _
    <Description("PIN2 for SIM card")> _
    <TypeConverter(GetType(CTextTypeConverter))> _
    Public Property x032b_PIN2() As CTextParameter
        Get
            Return x032b
        End Get
        Set(ByVal Value As CTextParameter)
            ' Copies into x032b. Setting PIN2 leaves PIN1's object unchanged.
            x032b.CopyValue(Value)
        End Set
    End Property
    Public Function ShouldSerializex032b_PIN2() As Boolean
        Return x032b.ShouldSerialize
    End Function
    Public Sub Resetx032b_PIN2()
        x032b.Reset()
    End Sub

    ''' <summary>
    ''' 0x0070 is 112. Action NNN is stored in slot 112 + NNN, so these ten actions use slots 112 to
    ''' 121. All of them share one CActionEditor, given by its full namespace, unlike the
    ''' per-property bit editors elsewhere in this file.
    ''' </summary>
    <Category("06 - Actions")> _
    <Description("Action 000")> _
    <Editor(GetType(EllaNex.Parameters.CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0070_Action000() As ULong
        Get
            ' Each action is one ULong slot that is read and written whole, and the editor and
            ' converter work on that full 64-bit value.
            Return mParameters.Parameter(112)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(112) = Value
        End Set
    End Property
    Public Function ShouldSerializex0070_Action000() As Boolean
        Return mParameters.IsDefault(112) = False
    End Function
    Public Sub Resetx0070_Action000()
        mParameters.Reset(112)
    End Sub

    ''' <summary>
    ''' 112 + 1 = 113, which is 0x71.
    ''' </summary>
    <Category("06 - Actions")> _
    <Description("Action 001")> _
    <Editor(GetType(EllaNex.Parameters.CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0071_Action001() As ULong
        Get
            Return mParameters.Parameter(113)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(113) = Value
        End Set
    End Property
    Public Function ShouldSerializex0071_Action001() As Boolean
        Return mParameters.IsDefault(113) = False
    End Function
    Public Sub Resetx0071_Action001()
        mParameters.Reset(113)
    End Sub

    ''' <summary>
    ''' 112 + 2 = 114, which is 0x72.
    ''' </summary>
    <Category("06 - Actions")> _
    <Description("Action 002")> _
    <Editor(GetType(EllaNex.Parameters.CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0072_Action002() As ULong
        Get
            Return mParameters.Parameter(114)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(114) = Value
        End Set
    End Property
    Public Function ShouldSerializex0072_Action002() As Boolean
        Return mParameters.IsDefault(114) = False
    End Function
    Public Sub Resetx0072_Action002()
        mParameters.Reset(114)
    End Sub

    ''' <summary>
    ''' 112 + 3 = 115, which is 0x73.
    ''' </summary>
    <Category("06 - Actions")> _
    <Description("Action 003")> _
    <Editor(GetType(EllaNex.Parameters.CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0073_Action003() As ULong
        Get
            Return mParameters.Parameter(115)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(115) = Value
        End Set
    End Property
    Public Function ShouldSerializex0073_Action003() As Boolean
        Return mParameters.IsDefault(115) = False
    End Function
    Public Sub Resetx0073_Action003()
        mParameters.Reset(115)
    End Sub

    ''' <summary>
    ''' 112 + 4 = 116, which is 0x74.
    ''' </summary>
    <Category("06 - Actions")> _
    <Description("Action 004")> _
    <Editor(GetType(EllaNex.Parameters.CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0074_Action004() As ULong
        Get
            Return mParameters.Parameter(116)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(116) = Value
        End Set
    End Property
    Public Function ShouldSerializex0074_Action004() As Boolean
        Return mParameters.IsDefault(116) = False
    End Function
    Public Sub Resetx0074_Action004()
        mParameters.Reset(116)
    End Sub

    ''' <summary>
    ''' 112 + 5 = 117, which is 0x75.
    ''' </summary>
    <Category("06 - Actions")> _
    <Description("Action 005")> _
    <Editor(GetType(EllaNex.Parameters.CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0075_Action005() As ULong
        Get
            Return mParameters.Parameter(117)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(117) = Value
        End Set
    End Property
    Public Function ShouldSerializex0075_Action005() As Boolean
        Return mParameters.IsDefault(117) = False
    End Function
    Public Sub Resetx0075_Action005()
        mParameters.Reset(117)
    End Sub

    ''' <summary>
    ''' 112 + 6 = 118, which is 0x76.
    ''' </summary>
    <Category("06 - Actions")> _
    <Description("Action 006")> _
    <Editor(GetType(EllaNex.Parameters.CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0076_Action006() As ULong
        Get
            Return mParameters.Parameter(118)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(118) = Value
        End Set
    End Property
    Public Function ShouldSerializex0076_Action006() As Boolean
        Return mParameters.IsDefault(118) = False
    End Function
    Public Sub Resetx0076_Action006()
        mParameters.Reset(118)
    End Sub

    ''' <summary>
    ''' 112 + 7 = 119, which is 0x77.
    ''' </summary>
    <Category("06 - Actions")> _
    <Description("Action 007")> _
    <Editor(GetType(EllaNex.Parameters.CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0077_Action007() As ULong
        Get
            Return mParameters.Parameter(119)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(119) = Value
        End Set
    End Property
    Public Function ShouldSerializex0077_Action007() As Boolean
        Return mParameters.IsDefault(119) = False
    End Function
    Public Sub Resetx0077_Action007()
        mParameters.Reset(119)
    End Sub

    ''' <summary>
    ''' 112 + 8 = 120, which is 0x78.
    ''' </summary>
    <Category("06 - Actions")> _
    <Description("Action 008")> _
    <Editor(GetType(EllaNex.Parameters.CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0078_Action008() As ULong
        Get
            Return mParameters.Parameter(120)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(120) = Value
        End Set
    End Property
    Public Function ShouldSerializex0078_Action008() As Boolean
        Return mParameters.IsDefault(120) = False
    End Function
    Public Sub Resetx0078_Action008()
        mParameters.Reset(120)
    End Sub

    ''' <summary>
    ''' 112 + 9 = 121, which is 0x79.
    ''' </summary>
    <Category("06 - Actions")> _
    <Description("Action 009")> _
    <Editor(GetType(EllaNex.Parameters.CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0079_Action009() As ULong
        Get
            Return mParameters.Parameter(121)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(121) = Value
        End Set
    End Property
    Public Function ShouldSerializex0079_Action009() As Boolean
        Return mParameters.IsDefault(121) = False
    End Function
    ''' <summary>
    ''' Resets slot 121 through mParameters, like every other Action reset. Only that one slot is
    ''' restored; neighbouring actions stay as they are.
    ''' </summary>
    Public Sub Resetx0079_Action009()
        mParameters.Reset(121)
    End Sub

End Class
