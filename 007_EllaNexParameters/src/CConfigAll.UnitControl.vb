' Exposes a block of terminal configuration parameters as browsable properties, grouped under
' schedule, data log, unit control, actions, GPS, IAM, geofence, enhanced feature and satellite
' categories. Each property takes one of two shapes. The first is a UInt64 that is read and
' written straight through the shared mParameters store, under a key equal to the hex digits in
' the property name. The second is a typed parameter object held in a field named after that
' number: its getter hands out the held object, and its setter passes the new value to that
' object's CopyValue. Every property has a matching ShouldSerialize and Reset method that follows
' the System.ComponentModel naming pattern, so property descriptors find them by reflection.
' Category, Description, TypeConverter and Editor attributes tell a property grid how to group,
' label, format and edit each value.
Imports EllaNex.Configuration.CMessage.CPayload

Imports System.ComponentModel
Imports System.Drawing.Design

Partial Public Class CConfigAll
    Inherits EllaNex.Utilities.CFriendlyTypeDescriptor


    '''' (0054) Schedule4
    <Category("04 - Schedule")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Low Power schedule 4 (must be enabled by active operation mode)")> _
    <Editor(GetType(CScheduleEditor), GetType(UITypeEditor))> _
    Public Property x0054_Schedule4() As UInt64
        Get
            ' Reads the UInt64 that mParameters holds under key &H54 (84 decimal). The x0054 in
            ' the property name is the same number in hex, and every direct-store property here
            ' keeps name and key in step that way.
            Return (Me.mParameters.Parameter(&H54))
        End Get
        Set(ByVal Value As UInt64)
            ' Writes straight into mParameters with no range check at this level, so whatever
            ' UInt64 the hex converter or CScheduleEditor produces is stored under &H54 unchanged.
            Me.mParameters.Parameter(&H54) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0054_Schedule4() As Boolean
        ' Property descriptors find this method by the ShouldSerialize<PropertyName> naming
        ' pattern. It returns True when mParameters.IsDefault reports False for &H54, which a
        ' property grid shows as a bold, changed value.
        Return (Not Me.mParameters.IsDefault(&H54))
    End Function

    '''' Rest to default value
    Public Sub Resetx0054_Schedule4()
        ' Found by reflection through the Reset<PropertyName> pattern, so the grid's Reset command
        ' reaches key &H54. If the property is renamed, this method name must change with it, or
        ' the descriptor no longer finds it.
        Me.mParameters.Reset(&H54)
    End Sub


    '''' (0055) Schedule5
    <Category("04 - Schedule")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Low Power schedule 5 (must be enabled by active operation mode)")> _
    <Editor(GetType(CScheduleEditor), GetType(UITypeEditor))> _
    Public Property x0055_Schedule5() As UInt64
        Get
            ' Schedules 4 to 7 sit on the consecutive keys &H54 to &H57 and differ only in that
            ' key. This one reads &H55 (85 decimal).
            Return (Me.mParameters.Parameter(&H55))
        End Get
        Set(ByVal Value As UInt64)
            ' Getter, setter, ShouldSerialize and Reset must all name the same key. Otherwise
            ' editing this schedule would alter or test a neighbouring slot in mParameters.
            Me.mParameters.Parameter(&H55) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0055_Schedule5() As Boolean
        ' Serialization is decided per key, so a change to schedule 5 marks only &H55 as
        ' non-default.
        Return (Not Me.mParameters.IsDefault(&H55))
    End Function

    '''' Rest to default value
    Public Sub Resetx0055_Schedule5()
        ' Resets only key &H55; the other schedule slots keep their values.
        Me.mParameters.Reset(&H55)
    End Sub


    '''' (0056) Schedule6
    <Category("04 - Schedule")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Low Power schedule 6 (must be enabled by active operation mode)")> _
    <Editor(GetType(CScheduleEditor), GetType(UITypeEditor))> _
    Public Property x0056_Schedule6() As UInt64
        Get
            ' Key &H56 (86 decimal), edited through the same CScheduleEditor as the other low
            ' power schedules.
            Return (Me.mParameters.Parameter(&H56))
        End Get
        Set(ByVal Value As UInt64)
            ' Stores the raw UInt64 for schedule 6 with no validation in this setter.
            Me.mParameters.Parameter(&H56) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0056_Schedule6() As Boolean
        ' True only while &H56 is reported as non-default by mParameters.
        Return (Not Me.mParameters.IsDefault(&H56))
    End Function

    '''' Rest to default value
    Public Sub Resetx0056_Schedule6()
        ' The grid's Reset for schedule 6 restores key &H56 through the shared store.
        Me.mParameters.Reset(&H56)
    End Sub


    '''' (0057) Schedule7
    <Category("04 - Schedule")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Low Power schedule 7 (must be enabled by active operation mode)")> _
    <Editor(GetType(CScheduleEditor), GetType(UITypeEditor))> _
    Public Property x0057_Schedule7() As UInt64
        Get
            ' Key &H57 (87 decimal) is the last of the four consecutive low power schedule slots.
            Return (Me.mParameters.Parameter(&H57))
        End Get
        Set(ByVal Value As UInt64)
            ' Written directly to mParameters, like the other schedule slots.
            Me.mParameters.Parameter(&H57) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0057_Schedule7() As Boolean
        ' Tests &H57 only, so each schedule's bold state in the grid is independent.
        Return (Not Me.mParameters.IsDefault(&H57))
    End Function

    '''' Rest to default value
    Public Sub Resetx0057_Schedule7()
        ' Restores &H57 alone.
        Me.mParameters.Reset(&H57)
    End Sub


    '''' (0058) ScheduleOffset
    <Category("04 - Schedule")> _
    <TypeConverter(GetType(CTimeIntervalTypeConverter))> _
    <Description("Schedule timeline offset from Jan 1, 1980, expressed as hh:mm or dd.hh:mm")> _
    Public Property x0058_ScheduleOffset() As CTimeIntervalParameter
        Get
            ' Unlike the schedule slots, this value lives in the x0058 object rather than in
            ' mParameters. The getter returns a reference to that very instance, which
            ' CTimeIntervalTypeConverter then formats for display.
            Return (Me.x0058)
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            ' The field is never reassigned. The incoming object is handed to CopyValue on the
            ' existing x0058, so any reference obtained earlier from the getter still points at
            ' the live parameter.
            Me.x0058.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0058_ScheduleOffset() As Boolean
        ' For object-backed properties, the serialize decision is delegated to the held object's
        ' own ShouldSerialize instead of mParameters.IsDefault.
        Return (Me.x0058.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx0058_ScheduleOffset()
        ' The reset is also delegated to the held object, and the x0058 reference itself stays the
        ' same.
        Me.x0058.Reset()
    End Sub


    '''' (0059) SCSDefaults
    <Category("04 - Schedule")> _
    <TypeConverter(GetType(CSyncDefaultTypeConverter))> _
    <Description("Synchronized Communication Schedule defaults")> _
    <[ReadOnly](True)> _
    Public Property x0059_SCSDefaults() As CSyncDefaultParameter
        Get
            ' The ReadOnly(True) attribute only stops a property grid from offering edits. This
            ' getter still returns the live x0059 object.
            Return (Me.x0059)
        End Get
        Set(ByVal Value As CSyncDefaultParameter)
            ' Code can still call this setter despite the ReadOnly attribute, because that
            ' attribute affects designers only. The value reaches x0059 through CopyValue.
            Me.x0059.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0059_SCSDefaults() As Boolean
        ' A read-only property can still be reported as changed, because the test comes from x0059
        ' and not from the grid's editability.
        Return (Me.x0059.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx0059_SCSDefaults()
        ' Resetting x0059 goes through the held object, whatever the ReadOnly attribute says.
        Me.x0059.Reset()
    End Sub


    '''' (005a) SCS
    <Category("04 - Schedule")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Synchronized Communication Schedule")> _
    <Editor(GetType(CSyncScheduleEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x005a_SCS() As UInt64
        Get
            ' Key &H5A (90 decimal). It is edited with CSyncScheduleEditor rather than
            ' CScheduleEditor, but is stored in the same UInt64 slot scheme as schedules 4 to 7.
            Return (Me.mParameters.Parameter(&H5A))
        End Get
        Set(ByVal Value As UInt64)
            ' The setter keeps no link to x0059's defaults; only key &H5A in mParameters changes.
            Me.mParameters.Parameter(&H5A) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex005a_SCS() As Boolean
        ' Returns True once &H5A is reported as non-default.
        Return (Not Me.mParameters.IsDefault(&H5A))
    End Function

    '''' Rest to default value
    Public Sub Resetx005a_SCS()
        ' Restores &H5A through mParameters.
        Me.mParameters.Reset(&H5A)
    End Sub


    '''' (005b) DataLogUpload
    <Category("11 - Data Log")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Enable specific events to be automatically uploaded by data log")> _
    <Editor(GetType(x005b_DataLogUploadBitEditor), GetType(UITypeEditor))> _
    Public Property x005b_DataLogUpload() As UInt64
        Get
            ' Key &H5B (91 decimal) is numbered next to the schedule keys but is grouped under
            ' category 11. A categorized grid therefore shows it with DataLogConfig and
            ' DataLogRecord, not with the schedules.
            Return (Me.mParameters.Parameter(&H5B))
        End Get
        Set(ByVal Value As UInt64)
            ' Whatever UInt64 the x005b_DataLogUploadBitEditor or the hex converter yields is
            ' stored under &H5B as is.
            Me.mParameters.Parameter(&H5B) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex005b_DataLogUpload() As Boolean
        ' The bold state in the grid follows mParameters.IsDefault for &H5B.
        Return (Not Me.mParameters.IsDefault(&H5B))
    End Function

    '''' Rest to default value
    Public Sub Resetx005b_DataLogUpload()
        ' Resets the upload setting only; the record setting under &H5D is untouched.
        Me.mParameters.Reset(&H5B)
    End Sub


    '''' (005c) DataLogConfig
    <Category("11 - Data Log")> _
    <TypeConverter(GetType(CDataLogConfigTypeConverter))> _
    <Description("General data log options")> _
    Public Property x005c_DataLogConfig() As CDataLogConfigParameter
        Get
            ' DataLogConfig sits between two direct-store keys, &H5B and &H5D. It is still held as
            ' a CDataLogConfigParameter object in x005c, so callers get that instance back.
            Return (Me.x005c)
        End Get
        Set(ByVal Value As CDataLogConfigParameter)
            ' The new value is passed to CopyValue on x005c, so the field keeps its object
            ' identity.
            Me.x005c.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex005c_DataLogConfig() As Boolean
        ' The serialize decision comes from x005c itself.
        Return (Me.x005c.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx005c_DataLogConfig()
        ' Reset is delegated to x005c.
        Me.x005c.Reset()
    End Sub


    '''' (005d) DataLogRecord
    <Category("11 - Data Log")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Enable specific events to be recorded by data log")> _
    <Editor(GetType(x005d_DataLogRecordBitEditor), GetType(UITypeEditor))> _
    Public Property x005d_DataLogRecord() As UInt64
        Get
            ' Key &H5D (93 decimal), the second raw bit-field value in the data log category.
            Return (Me.mParameters.Parameter(&H5D))
        End Get
        Set(ByVal Value As UInt64)
            ' Stored straight into mParameters, like DataLogUpload, with no masking in this
            ' setter.
            Me.mParameters.Parameter(&H5D) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex005d_DataLogRecord() As Boolean
        ' Reports &H5D as worth persisting only when mParameters says it is non-default.
        Return (Not Me.mParameters.IsDefault(&H5D))
    End Function

    '''' Rest to default value
    Public Sub Resetx005d_DataLogRecord()
        ' Restores &H5D only.
        Me.mParameters.Reset(&H5D)
    End Sub


    '''' (0060) PowerMode0
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Allows reduced power consumption by removing power from components when not needed")> _
    <Editor(GetType(CPowerModeEditor), GetType(UITypeEditor))> _
    Public Property x0060_PowerMode0 As UInt64
        Get
            ' Power modes 0 to 3 occupy keys &H60 to &H63, and PowerMode0 reads &H60 (96 decimal).
            ' The property is declared without parentheses, which Visual Basic treats the same as
            ' an empty parameter list.
            Return (Me.mParameters.Parameter(&H60))
        End Get
        Set(ByVal Value As UInt64)
            ' Writes the UInt64 under &H60; CPowerModeEditor and the hex converter are the only
            ' shaping the value gets before it arrives here.
            Me.mParameters.Parameter(&H60) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0060_PowerMode0() As Boolean
        ' The reflection lookup matches x0060_PowerMode0 exactly, including the key digits.
        Return (Not Me.mParameters.IsDefault(&H60))
    End Function

    '''' Rest to default value
    Public Sub Resetx0060_PowerMode0()
        ' Restores &H60 alone.
        Me.mParameters.Reset(&H60)
    End Sub


    '''' (0061) PowerMode1
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Allows reduced power consumption by removing power from components when not needed")> _
    <Editor(GetType(CPowerModeEditor), GetType(UITypeEditor))> _
    Public Property x0061_PowerMode1 As UInt64
        Get
            ' Key &H61 (97 decimal); each power mode gets its own slot and its own editor
            ' invocation.
            Return (Me.mParameters.Parameter(&H61))
        End Get
        Set(ByVal Value As UInt64)
            ' Direct write to mParameters under &H61.
            Me.mParameters.Parameter(&H61) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0061_PowerMode1() As Boolean
        ' True only while &H61 is non-default.
        Return (Not Me.mParameters.IsDefault(&H61))
    End Function

    '''' Rest to default value
    Public Sub Resetx0061_PowerMode1()
        ' Resets &H61.
        Me.mParameters.Reset(&H61)
    End Sub


    '''' (0062) PowerMode2
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Allows reduced power consumption by removing power from components when not needed")> _
    <Editor(GetType(CPowerModeEditor), GetType(UITypeEditor))> _
    Public Property x0062_PowerMode2 As UInt64
        Get
            ' Key &H62 (98 decimal).
            Return (Me.mParameters.Parameter(&H62))
        End Get
        Set(ByVal Value As UInt64)
            ' Direct write under &H62.
            Me.mParameters.Parameter(&H62) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0062_PowerMode2() As Boolean
        ' Follows mParameters.IsDefault for &H62.
        Return (Not Me.mParameters.IsDefault(&H62))
    End Function

    '''' Rest to default value
    Public Sub Resetx0062_PowerMode2()
        ' Resets &H62.
        Me.mParameters.Reset(&H62)
    End Sub


    '''' (0063) PowerMode3
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Allows reduced power consumption by removing power from components when not needed")> _
    <Editor(GetType(CPowerModeEditor), GetType(UITypeEditor))> _
    Public Property x0063_PowerMode3 As UInt64
        Get
            ' Key &H63 (99 decimal) closes the run of four power mode slots.
            Return (Me.mParameters.Parameter(&H63))
        End Get
        Set(ByVal Value As UInt64)
            ' Direct write under &H63.
            Me.mParameters.Parameter(&H63) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0063_PowerMode3() As Boolean
        ' Follows mParameters.IsDefault for &H63.
        Return (Not Me.mParameters.IsDefault(&H63))
    End Function

    '''' Rest to default value
    Public Sub Resetx0063_PowerMode3()
        ' Resets &H63.
        Me.mParameters.Reset(&H63)
    End Sub


    '''' (0064) DefaultLPDuration
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CTimeIntervalTypeConverter))> _
    <Description("Default low power duration, in seconds or minutes depending on shutdown method")> _
    Public Property x0064_DefaultLPDuration() As CTimeIntervalParameter
        Get
            ' Returns the held x0064 object. The description says its unit depends on the shutdown
            ' method, and this property applies no scaling itself.
            Return (Me.x0064)
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            ' Any conversion between seconds and minutes is up to the CTimeIntervalParameter and
            ' its converter. This setter only forwards Value to CopyValue.
            Me.x0064.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0064_DefaultLPDuration() As Boolean
        ' Delegates the serialize test to x0064.
        Return (Me.x0064.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx0064_DefaultLPDuration()
        ' Delegates the reset to x0064.
        Me.x0064.Reset()
    End Sub


    '''' (0065) LowBattery
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CIntegerTypeConverter))> _
    <Description("Voltage below which the battery is considered low (in millivolts)")> _
    Public Property x0065_LowBattery() As CIntegerParameter
        Get
            ' LowBattery is a CIntegerParameter whose description gives millivolts. Parsing and
            ' any range checks belong to that object and to CIntegerTypeConverter, not to this
            ' property.
            Return (Me.x0065)
        End Get
        Set(ByVal Value As CIntegerParameter)
            ' The existing x0065 instance takes the new value through CopyValue.
            Me.x0065.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0065_LowBattery() As Boolean
        ' Serialize state comes from x0065.
        Return (Me.x0065.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx0065_LowBattery()
        ' Resets through x0065.
        Me.x0065.Reset()
    End Sub


    '''' (0066) LowTemperature
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CIntegerTypeConverter))> _
    <Description("Temperature below which warning status report produced (in degrees Celcius)")> _
    Public Property x0066_LowTemperature() As CIntegerParameter
        Get
            ' The low and high temperature thresholds are separate CIntegerParameter objects,
            ' x0066 and x0067. Nothing here checks that the low value stays below the high one.
            Return (Me.x0066)
        End Get
        Set(ByVal Value As CIntegerParameter)
            ' Forwards Value to x0066.CopyValue, leaving the field itself unchanged.
            Me.x0066.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0066_LowTemperature() As Boolean
        ' Serialize state comes from x0066.
        Return (Me.x0066.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx0066_LowTemperature()
        ' Resets through x0066.
        Me.x0066.Reset()
    End Sub


    '''' (0067) HighTemperature
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CIntegerTypeConverter))> _
    <Description("Temperature above which warning status report produced (in degrees Celcius)")> _
    Public Property x0067_HighTemperature() As CIntegerParameter
        Get
            ' Returns the held x0067 object for the high threshold.
            Return (Me.x0067)
        End Get
        Set(ByVal Value As CIntegerParameter)
            ' Forwards Value to x0067.CopyValue.
            Me.x0067.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0067_HighTemperature() As Boolean
        ' Serialize state comes from x0067.
        Return (Me.x0067.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx0067_HighTemperature()
        ' Resets through x0067.
        Me.x0067.Reset()
    End Sub


    '''' (0068) AlarmActivateRate
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CTimeIntervalTypeConverter))> _
    <Description("Periodic rate at which alarm conditions are tested")> _
    Public Property x0068_AlarmActivateRate() As CTimeIntervalParameter
        Get
            ' AlarmActivateRate, TimerActivateRate, PollTimeout and ForcedLPTimeout all use
            ' CTimeIntervalParameter objects with the same converter. They differ only in which
            ' field backs them.
            Return (Me.x0068)
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            ' Forwards Value to x0068.CopyValue.
            Me.x0068.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0068_AlarmActivateRate() As Boolean
        ' Serialize state comes from x0068.
        Return (Me.x0068.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx0068_AlarmActivateRate()
        ' Resets through x0068.
        Me.x0068.Reset()
    End Sub


    '''' (0069) TimerActivateRate
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CTimeIntervalTypeConverter))> _
    <Description("Periodic rate at which timers are tested for expiry")> _
    Public Property x0069_TimerActivateRate() As CTimeIntervalParameter
        Get
            ' Returns the held x0069 object.
            Return (Me.x0069)
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            ' Forwards Value to x0069.CopyValue.
            Me.x0069.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex0069_TimerActivateRate() As Boolean
        ' Serialize state comes from x0069.
        Return (Me.x0069.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx0069_TimerActivateRate()
        ' Resets through x0069.
        Me.x0069.Reset()
    End Sub


    '''' (006a) PollTimeout
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CTimeIntervalTypeConverter))> _
    <Description("Maximum time the terminal will wait for a GPS fix before returning a poll with no position info")> _
    Public Property x006a_PollTimeout() As CTimeIntervalParameter
        Get
            ' Returns the held x006a object for the poll timeout. The GPS fix wait it describes is
            ' not enforced here.
            Return (Me.x006a)
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            ' Forwards Value to x006a.CopyValue.
            Me.x006a.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex006a_PollTimeout() As Boolean
        ' Serialize state comes from x006a.
        Return (Me.x006a.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx006a_PollTimeout()
        ' Resets through x006a.
        Me.x006a.Reset()
    End Sub


    '''' (006b) ForcedLPTimeout
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CTimeIntervalTypeConverter))> _
    <Description("Maximum period of time terminal will remain awake after low power mode pending (0 to disable LP mode)")> _
    Public Property x006b_ForcedLPTimeout() As CTimeIntervalParameter
        Get
            ' The description gives 0 a special meaning. Any handling of 0 lies in the
            ' CTimeIntervalParameter, because this getter and setter treat every value alike.
            Return (Me.x006b)
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            ' Forwards Value to x006b.CopyValue, so entering 0 changes the held object and does
            ' not replace it.
            Me.x006b.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex006b_ForcedLPTimeout() As Boolean
        ' Serialize state comes from x006b.
        Return (Me.x006b.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx006b_ForcedLPTimeout()
        ' Resets through x006b.
        Me.x006b.Reset()
    End Sub


    '''' (006c) OperationMode0
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(COperationModeEditor), GetType(UITypeEditor))> _
    Public Property x006c_OperationMode0() As UInt64
        Get
            ' Operation modes 0 to 3 use keys &H6C to &H6F (108 to 111 decimal). They carry no
            ' Description attribute, so the grid shows no help text for them.
            Return (Me.mParameters.Parameter(&H6C))
        End Get
        Set(ByVal Value As UInt64)
            ' Direct write under &H6C.
            Me.mParameters.Parameter(&H6C) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex006c_OperationMode0() As Boolean
        ' Follows mParameters.IsDefault for &H6C.
        Return (Not Me.mParameters.IsDefault(&H6C))
    End Function

    '''' Rest to default value
    Public Sub Resetx006c_OperationMode0()
        ' Resets &H6C.
        Me.mParameters.Reset(&H6C)
    End Sub


    '''' (006d) OperationMode1
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(COperationModeEditor), GetType(UITypeEditor))> _
    Public Property x006d_OperationMode1() As UInt64
        Get
            ' Key &H6D (109 decimal).
            Return (Me.mParameters.Parameter(&H6D))
        End Get
        Set(ByVal Value As UInt64)
            ' Direct write under &H6D.
            Me.mParameters.Parameter(&H6D) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex006d_OperationMode1() As Boolean
        ' Follows mParameters.IsDefault for &H6D.
        Return (Not Me.mParameters.IsDefault(&H6D))
    End Function

    '''' Rest to default value
    Public Sub Resetx006d_OperationMode1()
        ' Resets &H6D.
        Me.mParameters.Reset(&H6D)
    End Sub


    '''' (006e) OperationMode2
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(COperationModeEditor), GetType(UITypeEditor))> _
    Public Property x006e_OperationMode2() As UInt64
        Get
            ' Key &H6E (110 decimal).
            Return (Me.mParameters.Parameter(&H6E))
        End Get
        Set(ByVal Value As UInt64)
            ' Direct write under &H6E.
            Me.mParameters.Parameter(&H6E) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex006e_OperationMode2() As Boolean
        ' Follows mParameters.IsDefault for &H6E.
        Return (Not Me.mParameters.IsDefault(&H6E))
    End Function

    '''' Rest to default value
    Public Sub Resetx006e_OperationMode2()
        ' Resets &H6E.
        Me.mParameters.Reset(&H6E)
    End Sub


    '''' (006f) OperationMode3
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(COperationModeEditor), GetType(UITypeEditor))> _
    Public Property x006f_OperationMode3() As UInt64
        Get
            ' Key &H6F (111 decimal), the last operation mode slot.
            Return (Me.mParameters.Parameter(&H6F))
        End Get
        Set(ByVal Value As UInt64)
            ' Direct write under &H6F.
            Me.mParameters.Parameter(&H6F) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex006f_OperationMode3() As Boolean
        ' Follows mParameters.IsDefault for &H6F.
        Return (Not Me.mParameters.IsDefault(&H6F))
    End Function

    '''' Rest to default value
    Public Sub Resetx006f_OperationMode3()
        ' Resets &H6F.
        Me.mParameters.Reset(&H6F)
    End Sub


    '''' (00a7) RandomNumber
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CRandomNumberTypeConverter))> _
    <Description("Limits for random number generated when port [9:0D] read")> _
    Public Property x00a7_RandomNumber() As CRandomNumberParameter
        Get
            ' Key &HA7 is placed among the unit control keys, so file order does not follow key
            ' order. In a grid, the category name and the zero-padded hex prefix in the property
            ' name decide where each entry shows.
            Return (Me.x00a7)
        End Get
        Set(ByVal Value As CRandomNumberParameter)
            ' Any limits on the random number live in the CRandomNumberParameter; this setter only
            ' forwards Value to CopyValue.
            Me.x00a7.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00a7_RandomNumber() As Boolean
        ' Serialize state comes from x00a7.
        Return (Me.x00a7.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00a7_RandomNumber()
        ' Resets through x00a7.
        Me.x00a7.Reset()
    End Sub


    '''' (00af) ToneActions
    <Category("06 - Actions")> _
    <TypeConverter(GetType(CToneActionsTypeConverter))> _
    <Description("Actions which will execute automatically when a tone-only message is received")> _
    Public Property x00af_ToneAction() As CToneActionsParameter
        Get
            ' The field and key are x00af, but the property is named x00af_ToneAction. The
            ' ShouldSerialize and Reset names below must match that exact spelling for the
            ' reflection lookup to succeed.
            Return (Me.x00af)
        End Get
        Set(ByVal Value As CToneActionsParameter)
            ' Forwards Value to x00af.CopyValue.
            Me.x00af.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00af_ToneAction() As Boolean
        ' Serialize state comes from x00af.
        Return (Me.x00af.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00af_ToneAction()
        ' Resets through x00af.
        Me.x00af.Reset()
    End Sub


    '''' (00a0) GPSDataLifetime
    <Category("09 - GPS")> _
    <TypeConverter(GetType(CGPSDataLifetimeTypeConverter))> _
    <Description("Time interval after which GPS data is considered no longer valid")> _
    Public Property x00a0_GPSDataLifetime() As CGPSDataLifetimeParameter
        Get
            ' The GPS group runs from &HA0 to &HA5, and each entry is an object-backed parameter
            ' with its own converter.
            Return (Me.x00a0)
        End Get
        Set(ByVal Value As CGPSDataLifetimeParameter)
            ' Forwards Value to x00a0.CopyValue.
            Me.x00a0.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00a0_GPSDataLifetime() As Boolean
        ' Serialize state comes from x00a0.
        Return (Me.x00a0.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00a0_GPSDataLifetime()
        ' Resets through x00a0.
        Me.x00a0.Reset()
    End Sub


    '''' (00a1) GPSCommMode
    <Category("09 - GPS")> _
    <TypeConverter(GetType(CGPSCommModeTypeConverter))> _
    <Description("Control of the GPS module input and output streams")> _
    Public Property x00a1_GPSCommMode() As CGPSCommModeParameter
        Get
            ' Returns the held x00a1 object.
            Return (Me.x00a1)
        End Get
        Set(ByVal Value As CGPSCommModeParameter)
            ' Forwards Value to x00a1.CopyValue.
            Me.x00a1.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00a1_GPSCommMode() As Boolean
        ' Serialize state comes from x00a1.
        Return (Me.x00a1.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00a1_GPSCommMode()
        ' Resets through x00a1.
        Me.x00a1.Reset()
    End Sub


    '''' (00a2) GPSRefLatitude
    <Category("09 - GPS")> _
    <TypeConverter(GetType(CDegreesTypeConverter))> _
    <Description("Reference point for relative GPS position")> _
    Public Property x00a2_GPSRefLatitude() As CDegreesParameter
        Get
            ' Latitude and longitude share CDegreesTypeConverter and the same description text.
            ' They are kept apart only by their backing fields, x00a2 and x00a3.
            Return (Me.x00a2)
        End Get
        Set(ByVal Value As CDegreesParameter)
            ' Forwards Value to x00a2.CopyValue.
            Me.x00a2.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00a2_GPSRefLatitude() As Boolean
        ' Serialize state comes from x00a2.
        Return (Me.x00a2.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00a2_GPSRefLatitude()
        ' Resets through x00a2.
        Me.x00a2.Reset()
    End Sub


    '''' (00a3) GPSRefLongitude
    <Category("09 - GPS")> _
    <TypeConverter(GetType(CDegreesTypeConverter))> _
    <Description("Reference point for relative GPS position")> _
    Public Property x00a3_GPSRefLongitude() As CDegreesParameter
        Get
            ' Returns the held x00a3 object for the reference longitude.
            Return (Me.x00a3)
        End Get
        Set(ByVal Value As CDegreesParameter)
            ' Forwards Value to x00a3.CopyValue.
            Me.x00a3.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00a3_GPSRefLongitude() As Boolean
        ' Serialize state comes from x00a3.
        Return (Me.x00a3.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00a3_GPSRefLongitude()
        ' Resets through x00a3.
        Me.x00a3.Reset()
    End Sub


    '''' (00a4) GPSRefAltitude
    <Category("09 - GPS")> _
    <TypeConverter(GetType(CIntegerTypeConverter))> _
    <Description("Reference altitude for relative GPS position (in metres)")> _
    Public Property x00a4_GPSRefAltitude() As CIntegerParameter
        Get
            ' Reference altitude uses a plain CIntegerParameter in metres rather than the degrees
            ' type its latitude and longitude companions use.
            Return (Me.x00a4)
        End Get
        Set(ByVal Value As CIntegerParameter)
            ' Forwards Value to x00a4.CopyValue.
            Me.x00a4.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00a4_GPSRefAltitude() As Boolean
        ' Serialize state comes from x00a4.
        Return (Me.x00a4.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00a4_GPSRefAltitude()
        ' Resets through x00a4.
        Me.x00a4.Reset()
    End Sub


    '''' (00a5) GPSConfig
    <Category("09 - GPS")> _
    <TypeConverter(GetType(CGPSConfigTypeConverter))> _
    <Description("GPS miscellaneous configuration")> _
    Public Property x00a5_GPSConfig() As CGPSConfigParameter
        Get
            ' Returns the held x00a5 object.
            Return (Me.x00a5)
        End Get
        Set(ByVal Value As CGPSConfigParameter)
            ' Forwards Value to x00a5.CopyValue.
            Me.x00a5.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00a5_GPSConfig() As Boolean
        ' Serialize state comes from x00a5.
        Return (Me.x00a5.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00a5_GPSConfig()
        ' Resets through x00a5.
        Me.x00a5.Reset()
    End Sub


    '''' (00a8) IAMPulseDuration
    <Category("10 - IAM")> _
    <TypeConverter(GetType(CIntegerTypeConverter))> _
    <Description("Period over which cadenced pulses are delivered to the digital output (in milliseconds)")> _
    Public Property x00a8_IAMPulseDuration() As CIntegerParameter
        Get
            ' Pulse duration in milliseconds is held in a CIntegerParameter. Neither this getter
            ' nor the setter converts the unit.
            Return (Me.x00a8)
        End Get
        Set(ByVal Value As CIntegerParameter)
            ' Forwards Value to x00a8.CopyValue.
            Me.x00a8.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00a8_IAMPulseDuration() As Boolean
        ' Serialize state comes from x00a8.
        Return (Me.x00a8.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00a8_IAMPulseDuration()
        ' Resets through x00a8.
        Me.x00a8.Reset()
    End Sub


    '''' (00a9) IAMRemoteDevice
    <Category("10 - IAM")> _
    <TypeConverter(GetType(CIAMRemoteDeviceTypeConverter))> _
    <Description("Type of device connected for enhanced input/output")> _
    Public Property x00a9_IAMRemoteDevice() As CIAMRemoteDeviceParameter
        Get
            ' Returns the held x00a9 object.
            Return (Me.x00a9)
        End Get
        Set(ByVal Value As CIAMRemoteDeviceParameter)
            ' Forwards Value to x00a9.CopyValue.
            Me.x00a9.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00a9_IAMRemoteDevice() As Boolean
        ' Serialize state comes from x00a9.
        Return (Me.x00a9.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00a9_IAMRemoteDevice()
        ' Resets through x00a9.
        Me.x00a9.Reset()
    End Sub


    '''' (00aa) IOLinesSetup1
    <Category("10 - IAM")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Input/output lines")> _
    <Editor(GetType(CIOLinesSetup1Editor), GetType(UITypeEditor))> _
    Public Property x00aa_IOLinesSetup1() As UInt64
        Get
            ' Key &HAA (170 decimal) goes back to the direct-store shape inside the IAM group,
            ' edited through CIOLinesSetup1Editor.
            Return (Me.mParameters.Parameter(&HAA))
        End Get
        Set(ByVal Value As UInt64)
            ' Direct write under &HAA.
            Me.mParameters.Parameter(&HAA) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00aa_IOLinesSetup1() As Boolean
        ' Follows mParameters.IsDefault for &HAA.
        Return (Not Me.mParameters.IsDefault(&HAA))
    End Function

    '''' Rest to default value
    Public Sub Resetx00aa_IOLinesSetup1()
        ' Resets &HAA.
        Me.mParameters.Reset(&HAA)
    End Sub


    '''' (00ab) IOLinesSetup2
    <Category("10 - IAM")> _
    <TypeConverter(GetType(CIOLinesSetup2TypeConverter))> _
    <Description("Digital input on the RS-232 port")> _
    Public Property x00ab_IOLinesSetup2() As CIOLinesSetup2Parameter
        Get
            ' Returns the held x00ab object, and the setter passes new values to its CopyValue.
            Return (Me.x00ab)
        End Get
        Set(ByVal Value As CIOLinesSetup2Parameter)
            Me.x00ab.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00ab_IOLinesSetup2() As Boolean
        Return (Not Me.mParameters.IsDefault(&HAB))
    End Function

    '''' Rest to default value
    Public Sub Resetx00ab_IOLinesSetup2()
        Me.mParameters.Reset(&HAB)
    End Sub


    '''' (00ac) IOLPPolling
    <Category("10 - IAM")> _
    <TypeConverter(GetType(CTimeIntervalTypeConverter))> _
    <Description("I/O polling interval while in low power")> _
    Public Property x00ac_IOLPPolling() As CTimeIntervalParameter
        Get
            ' Returns the held x00ac object for the low power polling interval.
            Return (Me.x00ac)
        End Get
        Set(ByVal Value As CTimeIntervalParameter)
            ' Forwards Value to x00ac.CopyValue.
            Me.x00ac.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00ac_IOLPPolling() As Boolean
        ' Serialize state comes from x00ac.
        Return (Me.x00ac.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00ac_IOLPPolling()
        ' Resets through x00ac.
        Me.x00ac.Reset()
    End Sub


    '''' (00ad) IOLPWakeup1
    <Category("10 - IAM")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Wake up from low power triggered by input change")> _
    <Editor(GetType(CIOLPWakeup1Editor), GetType(UITypeEditor))> _
    Public Property x00ad_IOLPWakeup1() As UInt64
        Get
            ' Key &HAD (173 decimal). The two wake-up masks use separate keys and separate
            ' editors.
            Return (Me.mParameters.Parameter(&HAD))
        End Get
        Set(ByVal Value As UInt64)
            ' Direct write under &HAD.
            Me.mParameters.Parameter(&HAD) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00ad_IOLPWakeup1() As Boolean
        ' Follows mParameters.IsDefault for &HAD.
        Return (Not Me.mParameters.IsDefault(&HAD))
    End Function

    '''' Rest to default value
    Public Sub Resetx00ad_IOLPWakeup1()
        ' Resets &HAD.
        Me.mParameters.Reset(&HAD)
    End Sub


    '''' (00ae) IOLPWakeup2
    <Category("10 - IAM")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Wake up from low power triggered by input change")> _
    <Editor(GetType(CIOLPWakeup2Editor), GetType(UITypeEditor))> _
    Public Property x00ae_IOLPWakeup2() As UInt64
        Get
            ' Key &HAE (174 decimal).
            Return (Me.mParameters.Parameter(&HAE))
        End Get
        Set(ByVal Value As UInt64)
            ' Direct write under &HAE.
            Me.mParameters.Parameter(&HAE) = Value
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00ae_IOLPWakeup2() As Boolean
        ' Follows mParameters.IsDefault for &HAE.
        Return (Not Me.mParameters.IsDefault(&HAE))
    End Function

    '''' Rest to default value
    Public Sub Resetx00ae_IOLPWakeup2()
        ' Resets &HAE.
        Me.mParameters.Reset(&HAE)
    End Sub


    '''' (00a6) GeofenceConfig
    <Category("12 - Geofence")> _
    <TypeConverter(GetType(CGeofenceConfigTypeConverter))> _
    <Description("Geofence configuration")> _
    Public Property x00a6_GeofenceConfig() As CGeofenceConfigParameter
        Get
            ' GeofenceConfig uses key &HA6 but sits alone in category 12, so it does not appear
            ' with the GPS keys around it.
            Return (Me.x00a6)
        End Get
        Set(ByVal Value As CGeofenceConfigParameter)
            ' Forwards Value to x00a6.CopyValue.
            Me.x00a6.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00a6_GeofenceConfig() As Boolean
        ' Serialize state comes from x00a6.
        Return (Me.x00a6.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00a6_GeofenceConfig()
        ' Resets through x00a6.
        Me.x00a6.Reset()
    End Sub


    '''' (00e0) SPFeatures
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CSPFeaturesTypeConverter))> _
    <Description("Security features to prevent spoofing")> _
    Public Property x00e0_SPFeatures() As CSPFeaturesParameter
        Get
            ' Key &HE0 is grouped under 05 - Unit Control. The numeric prefix in each category
            ' name makes alphabetical category sorting follow that number.
            Return (Me.x00e0)
        End Get
        Set(ByVal Value As CSPFeaturesParameter)
            ' Forwards Value to x00e0.CopyValue.
            Me.x00e0.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00e0_SPFeatures() As Boolean
        ' Serialize state comes from x00e0.
        Return (Me.x00e0.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00e0_SPFeatures()
        ' Resets through x00e0.
        Me.x00e0.Reset()
    End Sub


    '''' (00e1) AccessLevels
    <Category("05 - Unit Control")> _
    <TypeConverter(GetType(CAccessLevelsTypeConverter))> _
    <Description("Default and required access levels for each command interface")> _
    Public Property x00e1_AccessLevels() As CAccessLevelsParameter
        Get
            ' Returns the held x00e1 object for the access levels.
            Return (Me.x00e1)
        End Get
        Set(ByVal Value As CAccessLevelsParameter)
            ' Forwards Value to x00e1.CopyValue.
            Me.x00e1.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00e1_AccessLevels() As Boolean
        ' Serialize state comes from x00e1.
        Return (Me.x00e1.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00e1_AccessLevels()
        ' Resets through x00e1.
        Me.x00e1.Reset()
    End Sub


    '''' (00e3) ScriptID
    <Category("13 - Enhanced Feature")> _
    <TypeConverter(GetType(CTextTypeConverter))> _
    <Description("User-assigned identifer for script")> _
    Public Property x00e3_ScriptID() As CTextParameter
        Get
            ' ScriptID is text held in a CTextParameter; any length or character limits belong to
            ' that type.
            Return (Me.x00e3)
        End Get
        Set(ByVal Value As CTextParameter)
            ' Forwards Value to x00e3.CopyValue.
            Me.x00e3.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00e3_ScriptID() As Boolean
        ' Serialize state comes from x00e3.
        Return (Me.x00e3.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00e3_ScriptID()
        ' Resets through x00e3.
        Me.x00e3.Reset()
    End Sub


    '''' (00e9) ApplicationController
    <Category("13 - Enhanced Feature")> _
    <TypeConverter(GetType(CApplicationControllerTypeConverter))> _
    <Description("Threshold for elapsed time since last communication from application controller before deemed non-functional")> _
    Public Property x00e9_ApplicationController() As CApplicationController
        Get
            ' The backing type is CApplicationController, without the Parameter suffix. It still
            ' supplies the CopyValue, ShouldSerialize and Reset members that this pattern relies
            ' on.
            Return (Me.x00e9)
        End Get
        Set(ByVal Value As CApplicationController)
            ' Forwards Value to x00e9.CopyValue.
            Me.x00e9.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00e9_ApplicationController() As Boolean
        ' Serialize state comes from x00e9.
        Return (Me.x00e9.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00e9_ApplicationController()
        ' Resets through x00e9.
        Me.x00e9.Reset()
    End Sub


    '''' (00e4) ModbusControl
    <Category("13 - Enhanced Feature")> _
    <TypeConverter(GetType(CModbusControlTypeConverter))> _
    <Description("Modbus configuration (requires terminal with RS-485 capability and 0x00ea ModuleType must be RS-485)")> _
    Public Property x00e4_ModbusControl() As CModbusControlParameter
        Get
            ' The RS-485 and ModuleType requirement in the description is shown to the user only.
            ' This getter and setter do not consult any other parameter.
            Return (Me.x00e4)
        End Get
        Set(ByVal Value As CModbusControlParameter)
            ' Forwards Value to x00e4.CopyValue.
            Me.x00e4.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00e4_ModbusControl() As Boolean
        ' Serialize state comes from x00e4.
        Return (Me.x00e4.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00e4_ModbusControl()
        ' Resets through x00e4.
        Me.x00e4.Reset()
    End Sub


    '''' (00e5) AuxilliarySerial
    <Category("13 - Enhanced Feature")> _
    <TypeConverter(GetType(CAuxilliarySerialTypeConverter))> _
    <Description("Auxilliary serial port configuration (typically RS-485)")> _
    Public Property x00e5_AuxilliarySerial() As CAuxilliarySerialParameter
        Get
            ' Returns the held x00e5 object for the auxiliary serial port.
            Return (Me.x00e5)
        End Get
        Set(ByVal Value As CAuxilliarySerialParameter)
            ' Forwards Value to x00e5.CopyValue.
            Me.x00e5.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00e5_AuxilliarySerial() As Boolean
        ' Serialize state comes from x00e5.
        Return (Me.x00e5.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00e5_AuxilliarySerial()
        ' Resets through x00e5.
        Me.x00e5.Reset()
    End Sub


    '''' (00e6) ServiceConfig
    <Category("02 - Satellite")> _
    <TypeConverter(GetType(CServiceConfigTypeConverter))> _
    <Description("Factory satellite service configuration")> _
    <[ReadOnly](True)> _
    Public Property x00e6_ServiceConfig() As CServiceConfigParameter
        Get
            ' Marked ReadOnly and placed under 02 - Satellite, so a grid shows it apart from the
            ' unit control entries and without an edit box.
            Return (Me.x00e6)
        End Get
        Set(ByVal Value As CServiceConfigParameter)
            ' Code can still replace the value here through CopyValue, because ReadOnly only
            ' affects designers.
            Me.x00e6.CopyValue(Value)
        End Set
    End Property

    '''' Test to see if property should be serialized
    Public Function ShouldSerializex00e6_ServiceConfig() As Boolean
        ' Serialize state comes from x00e6, whether or not the grid lets the user edit it.
        Return (Me.x00e6.ShouldSerialize)
    End Function

    '''' Rest to default value
    Public Sub Resetx00e6_ServiceConfig()
        ' Resets through x00e6. As with x0059, a grid typically offers no reset for a read-only
        ' property, but code can still call this.
        Me.x00e6.Reset()
    End Sub

End Class 'CConfigAll
