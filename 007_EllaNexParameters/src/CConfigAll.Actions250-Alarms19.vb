Option Strict On

Imports EllaNex.Utilities

Partial Public Class CConfigAll
    Inherits CFriendlyTypeDescriptor

    ' ***********************************************************************************************************
    ' *
    ' * Public routines
    ' *
    ' ***********************************************************************************************************

    Public Sub Resetx02b9_Action249()
        ' The property grid finds Reset methods by name: "Reset" followed by the exact property
        ' name. This one must keep the name x02b9_Action249 to be found. Its index is 697, which
        ' is 0x02b9, the same number as the name prefix.
        mParameters.Reset(697)
    End Sub

    ''' <summary>Define a trigger action, which sends an event to the IDP when the specified condition ("when") and optional parameter ("mask") are satisfied.</summary>
    <System.ComponentModel.Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("Action 250")> _
    <System.ComponentModel.Category("06 - Actions")> _
    Public Property x02ba_Action250() As UInt64
        Get
            ' The hex prefix of each member name equals the store index it uses. For example,
            ' 0x02ba = 2*256 + 186 = 698. If a name or an index is changed, the other must change
            ' too, or the grid shows one parameter under another's label.
            Return mParameters.Parameter(698)
        End Get
        Set(ByVal Value As UInt64)
            ' No range or format check is done here. Any UInt64 the editor or converter produces
            ' is passed straight to the store for index 698.
            mParameters.Parameter(698) = Value
        End Set
    End Property

    ''' <summary>
    ''' The grid calls this by naming convention ("ShouldSerialize" plus the property name). When it
    ''' returns True, the value is shown in bold and is written out. When it returns False, the
    ''' value is treated as the default and skipped. Renaming the property without renaming this
    ''' method silently breaks that behaviour.
    ''' </summary>
    Public Function ShouldSerializex02ba_Action250() As Boolean
        ' This returns True only when the stored value differs from the store's default for index
        ' 698. Setting a value back to the default makes it unsaved again, just as a Reset would.
        Return Not mParameters.IsDefault(698)
    End Function

    ''' <summary>
    ''' The grid pairs this with x02ba_Action250 by name and offers it as "Reset" only while
    ''' ShouldSerializex02ba_Action250 returns True.
    ''' </summary>
    Public Sub Resetx02ba_Action250()
        mParameters.Reset(698)
    End Sub

    ''' <summary>Define a trigger action, which sends an event to the IDP when the specified condition ("when") and optional parameter ("mask") are satisfied.</summary>
    <System.ComponentModel.Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("Action 251")> _
    <System.ComponentModel.Category("06 - Actions")> _
    Public Property x02bb_Action251() As UInt64
        Get
            ' Actions 250–255 follow the same pattern on consecutive indices, 698 through 703.
            ' Action n uses index 448 + n here, for example 251 + 448 = 699.
            Return mParameters.Parameter(699)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(699) = Value
        End Set
    End Property

    Public Function ShouldSerializex02bb_Action251() As Boolean
        Return Not mParameters.IsDefault(699)
    End Function

    Public Sub Resetx02bb_Action251()
        mParameters.Reset(699)
    End Sub

    ''' <summary>Define a trigger action, which sends an event to the IDP when the specified condition ("when") and optional parameter ("mask") are satisfied.</summary>
    <System.ComponentModel.Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("Action 252")> _
    <System.ComponentModel.Category("06 - Actions")> _
    Public Property x02bc_Action252() As UInt64
        Get
            Return mParameters.Parameter(700)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(700) = Value
        End Set
    End Property

    Public Function ShouldSerializex02bc_Action252() As Boolean
        Return Not mParameters.IsDefault(700)
    End Function

    Public Sub Resetx02bc_Action252()
        mParameters.Reset(700)
    End Sub

    ''' <summary>Define a trigger action, which sends an event to the IDP when the specified condition ("when") and optional parameter ("mask") are satisfied.</summary>
    <System.ComponentModel.Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("Action 253")> _
    <System.ComponentModel.Category("06 - Actions")> _
    Public Property x02bd_Action253() As UInt64
        Get
            Return mParameters.Parameter(701)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(701) = Value
        End Set
    End Property

    Public Function ShouldSerializex02bd_Action253() As Boolean
        Return Not mParameters.IsDefault(701)
    End Function

    Public Sub Resetx02bd_Action253()
        mParameters.Reset(701)
    End Sub

    ''' <summary>Define a trigger action, which sends an event to the IDP when the specified condition ("when") and optional parameter ("mask") are satisfied.</summary>
    <System.ComponentModel.Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("Action 254")> _
    <System.ComponentModel.Category("06 - Actions")> _
    Public Property x02be_Action254() As UInt64
        Get
            Return mParameters.Parameter(702)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(702) = Value
        End Set
    End Property

    Public Function ShouldSerializex02be_Action254() As Boolean
        Return Not mParameters.IsDefault(702)
    End Function

    Public Sub Resetx02be_Action254()
        mParameters.Reset(702)
    End Sub

    ''' <summary>Define a trigger action, which sends an event to the IDP when the specified condition ("when") and optional parameter ("mask") are satisfied.</summary>
    <System.ComponentModel.Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("Action 255")> _
    <System.ComponentModel.Category("06 - Actions")> _
    Public Property x02bf_Action255() As UInt64
        Get
            ' Action 255 is the last action, at index 703 (0x02bf). The two notification bitmaps
            ' follow at 704 and 705.
            Return mParameters.Parameter(703)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(703) = Value
        End Set
    End Property

    Public Function ShouldSerializex02bf_Action255() As Boolean
        Return Not mParameters.IsDefault(703)
    End Function

    Public Sub Resetx02bf_Action255()
        mParameters.Reset(703)
    End Sub

    ''' <summary>Status notification enable bitmap for Actions 0x7f-0xbf. Actions must be enabled in 0x45. This parameter overrides 0x4e.</summary>
    <System.ComponentModel.Editor(GetType(x02c0_ActionNotify3BitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("Status notification enable bitmap for Actions 127-191. Actions must be enabled in 0x45. This parameter overrides 0x4e.")> _
    <System.ComponentModel.Category("06 - Actions")> _
    Public Property x02c0_ActionNotify3() As UInt64
        Get
            ' This property holds a bitmap rather than a single action, so it uses its own editor
            ' type instead of CActionEditor. The stored value is a full UInt64, which gives 64 bit
            ' positions.
            Return mParameters.Parameter(704)
        End Get
        Set(ByVal Value As UInt64)
            ' The bitmap is stored as one whole value. Changing a single bit means writing back
            ' the complete 64-bit word, and any bits the caller does not preserve are lost.
            mParameters.Parameter(704) = Value
        End Set
    End Property

    ''' <summary>
    ''' Because the whole word is compared with its default, any one differing bit marks the entire
    ''' bitmap for saving.
    ''' </summary>
    Public Function ShouldSerializex02c0_ActionNotify3() As Boolean
        Return Not mParameters.IsDefault(704)
    End Function

    Public Sub Resetx02c0_ActionNotify3()
        mParameters.Reset(704)
    End Sub

    ''' <summary>Status notification enable bitmap for Actions 0xc0-0xff. Actions must be enabled in 0x45. This parameter overrides 0x4e.</summary>
    <System.ComponentModel.Editor(GetType(x02c1_ActionNotify4BitEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("Status notification enable bitmap for Actions 192-255. Actions must be enabled in 0x45. This parameter overrides 0x4e.")> _
    <System.ComponentModel.Category("06 - Actions")> _
    Public Property x02c1_ActionNotify4() As UInt64
        Get
            ' Actions 192–255 are exactly 64 actions, which matches the 64 bits of the UInt64 held
            ' at index 705 (0x02c1).
            Return mParameters.Parameter(705)
        End Get
        Set(ByVal Value As UInt64)
            ' As with index 704, the whole word is replaced on every write.
            mParameters.Parameter(705) = Value
        End Set
    End Property

    Public Function ShouldSerializex02c1_ActionNotify4() As Boolean
        Return Not mParameters.IsDefault(705)
    End Function

    Public Sub Resetx02c1_ActionNotify4()
        mParameters.Reset(705)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 00")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0080_AlarmControl00() As UInt64
        Get
            ' The alarm properties are not laid out in one run of indices. Alarms 0–7 use 128–143
            ' (0x80–0x8f), alarms 8–15 use 192–207 (0xc0–0xcf), and alarms 16–19 use 400–407
            ' (0x190–0x197). Within each run, alarm n's control sits at an even index and its
            ' threshold at the next odd one.
            Return mParameters.Parameter(128)
        End Get
        Set(ByVal Value As UInt64)
            ' Control values are written whole. Anything CAlarmEditor builds from the individual
            ' fields reaches the store only through this single assignment.
            mParameters.Parameter(128) = Value
        End Set
    End Property

    ''' <summary>
    ''' A control and its threshold are saved independently. One can differ from its default while
    ''' the other does not, so only part of an alarm may be written out.
    ''' </summary>
    Public Function ShouldSerializex0080_AlarmControl00() As Boolean
        Return Not mParameters.IsDefault(128)
    End Function

    Public Sub Resetx0080_AlarmControl00()
        mParameters.Reset(128)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 00")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0081_AlarmThreshold00() As UInt64
        Get
            ' The threshold for alarm 00 is index 129, one above its control at 128. It has no
            ' custom editor, so it is edited as a plain value through the type converter.
            Return mParameters.Parameter(129)
        End Get
        Set(ByVal Value As UInt64)
            ' The threshold is stored as an unsigned 64-bit value with no check against the
            ' control's settings. Any relation between the two is enforced, if at all, outside
            ' this setter.
            mParameters.Parameter(129) = Value
        End Set
    End Property

    Public Function ShouldSerializex0081_AlarmThreshold00() As Boolean
        Return Not mParameters.IsDefault(129)
    End Function

    Public Sub Resetx0081_AlarmThreshold00()
        mParameters.Reset(129)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 01")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0082_AlarmControl01() As UInt64
        Get
            ' Alarm 01 follows the even/odd pairing: control at 130, threshold at 131. Within the
            ' first run, alarm n's control index is 128 + 2n.
            Return mParameters.Parameter(130)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(130) = Value
        End Set
    End Property

    Public Function ShouldSerializex0082_AlarmControl01() As Boolean
        Return Not mParameters.IsDefault(130)
    End Function

    Public Sub Resetx0082_AlarmControl01()
        mParameters.Reset(130)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 01")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0083_AlarmThreshold01() As UInt64
        Get
            Return mParameters.Parameter(131)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(131) = Value
        End Set
    End Property

    Public Function ShouldSerializex0083_AlarmThreshold01() As Boolean
        Return Not mParameters.IsDefault(131)
    End Function

    Public Sub Resetx0083_AlarmThreshold01()
        mParameters.Reset(131)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 02")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0084_AlarmControl02() As UInt64
        Get
            Return mParameters.Parameter(132)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(132) = Value
        End Set
    End Property

    Public Function ShouldSerializex0084_AlarmControl02() As Boolean
        Return Not mParameters.IsDefault(132)
    End Function

    Public Sub Resetx0084_AlarmControl02()
        mParameters.Reset(132)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 02")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0085_AlarmThreshold02() As UInt64
        Get
            Return mParameters.Parameter(133)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(133) = Value
        End Set
    End Property

    Public Function ShouldSerializex0085_AlarmThreshold02() As Boolean
        Return Not mParameters.IsDefault(133)
    End Function

    Public Sub Resetx0085_AlarmThreshold02()
        mParameters.Reset(133)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 03")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0086_AlarmControl03() As UInt64
        Get
            Return mParameters.Parameter(134)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(134) = Value
        End Set
    End Property

    Public Function ShouldSerializex0086_AlarmControl03() As Boolean
        Return Not mParameters.IsDefault(134)
    End Function

    Public Sub Resetx0086_AlarmControl03()
        mParameters.Reset(134)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 03")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0087_AlarmThreshold03() As UInt64
        Get
            Return mParameters.Parameter(135)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(135) = Value
        End Set
    End Property

    Public Function ShouldSerializex0087_AlarmThreshold03() As Boolean
        Return Not mParameters.IsDefault(135)
    End Function

    Public Sub Resetx0087_AlarmThreshold03()
        mParameters.Reset(135)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 04")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0088_AlarmControl04() As UInt64
        Get
            Return mParameters.Parameter(136)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(136) = Value
        End Set
    End Property

    Public Function ShouldSerializex0088_AlarmControl04() As Boolean
        Return Not mParameters.IsDefault(136)
    End Function

    Public Sub Resetx0088_AlarmControl04()
        mParameters.Reset(136)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 04")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0089_AlarmThreshold04() As UInt64
        Get
            Return mParameters.Parameter(137)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(137) = Value
        End Set
    End Property

    Public Function ShouldSerializex0089_AlarmThreshold04() As Boolean
        Return Not mParameters.IsDefault(137)
    End Function

    Public Sub Resetx0089_AlarmThreshold04()
        mParameters.Reset(137)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 05")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x008a_AlarmControl05() As UInt64
        Get
            ' Alarm 05's control is at 128 + 2*5 = 138 (0x8a). Its threshold is at 139.
            Return mParameters.Parameter(138)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(138) = Value
        End Set
    End Property

    Public Function ShouldSerializex008a_AlarmControl05() As Boolean
        Return Not mParameters.IsDefault(138)
    End Function

    Public Sub Resetx008a_AlarmControl05()
        mParameters.Reset(138)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 05")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x008b_AlarmThreshold05() As UInt64
        Get
            Return mParameters.Parameter(139)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(139) = Value
        End Set
    End Property

    Public Function ShouldSerializex008b_AlarmThreshold05() As Boolean
        Return Not mParameters.IsDefault(139)
    End Function

    Public Sub Resetx008b_AlarmThreshold05()
        mParameters.Reset(139)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 06")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x008c_AlarmControl06() As UInt64
        Get
            Return mParameters.Parameter(140)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(140) = Value
        End Set
    End Property

    Public Function ShouldSerializex008c_AlarmControl06() As Boolean
        Return Not mParameters.IsDefault(140)
    End Function

    Public Sub Resetx008c_AlarmControl06()
        mParameters.Reset(140)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 06")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x008d_AlarmThreshold06() As UInt64
        Get
            Return mParameters.Parameter(141)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(141) = Value
        End Set
    End Property

    Public Function ShouldSerializex008d_AlarmThreshold06() As Boolean
        Return Not mParameters.IsDefault(141)
    End Function

    Public Sub Resetx008d_AlarmThreshold06()
        mParameters.Reset(141)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 07")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x008e_AlarmControl07() As UInt64
        Get
            ' Alarm 07 is the last alarm in the first run. Its control is at 142 and its threshold
            ' at 143 (0x8f).
            Return mParameters.Parameter(142)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(142) = Value
        End Set
    End Property

    Public Function ShouldSerializex008e_AlarmControl07() As Boolean
        Return Not mParameters.IsDefault(142)
    End Function

    Public Sub Resetx008e_AlarmControl07()
        mParameters.Reset(142)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 07")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x008f_AlarmThreshold07() As UInt64
        Get
            Return mParameters.Parameter(143)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(143) = Value
        End Set
    End Property

    Public Function ShouldSerializex008f_AlarmThreshold07() As Boolean
        Return Not mParameters.IsDefault(143)
    End Function

    Public Sub Resetx008f_AlarmThreshold07()
        mParameters.Reset(143)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 08")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00c0_AlarmControl08() As UInt64
        Get
            ' The indices jump here. Alarm 08's control is at 192 (0xc0), not at 128 + 2*8 = 144.
            ' A single formula over all alarm numbers would address the wrong parameter from this
            ' alarm onward.
            Return mParameters.Parameter(192)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(192) = Value
        End Set
    End Property

    Public Function ShouldSerializex00c0_AlarmControl08() As Boolean
        Return Not mParameters.IsDefault(192)
    End Function

    Public Sub Resetx00c0_AlarmControl08()
        mParameters.Reset(192)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 08")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00c1_AlarmThreshold08() As UInt64
        Get
            ' Alarm 08's threshold keeps the pairing, at 193, one above its control.
            Return mParameters.Parameter(193)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(193) = Value
        End Set
    End Property

    Public Function ShouldSerializex00c1_AlarmThreshold08() As Boolean
        Return Not mParameters.IsDefault(193)
    End Function

    Public Sub Resetx00c1_AlarmThreshold08()
        mParameters.Reset(193)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 09")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00c2_AlarmControl09() As UInt64
        Get
            ' In the second run, alarm n's control index is 192 + 2*(n - 8). For example, alarm 09
            ' gives 192 + 2 = 194.
            Return mParameters.Parameter(194)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(194) = Value
        End Set
    End Property

    Public Function ShouldSerializex00c2_AlarmControl09() As Boolean
        Return Not mParameters.IsDefault(194)
    End Function

    Public Sub Resetx00c2_AlarmControl09()
        mParameters.Reset(194)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 09")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00c3_AlarmThreshold09() As UInt64
        Get
            Return mParameters.Parameter(195)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(195) = Value
        End Set
    End Property

    Public Function ShouldSerializex00c3_AlarmThreshold09() As Boolean
        Return Not mParameters.IsDefault(195)
    End Function

    Public Sub Resetx00c3_AlarmThreshold09()
        mParameters.Reset(195)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 10")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00c4_AlarmControl10() As UInt64
        Get
            Return mParameters.Parameter(196)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(196) = Value
        End Set
    End Property

    Public Function ShouldSerializex00c4_AlarmControl10() As Boolean
        Return Not mParameters.IsDefault(196)
    End Function

    Public Sub Resetx00c4_AlarmControl10()
        mParameters.Reset(196)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 10")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00c5_AlarmThreshold10() As UInt64
        Get
            Return mParameters.Parameter(197)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(197) = Value
        End Set
    End Property

    Public Function ShouldSerializex00c5_AlarmThreshold10() As Boolean
        Return Not mParameters.IsDefault(197)
    End Function

    Public Sub Resetx00c5_AlarmThreshold10()
        mParameters.Reset(197)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 11")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00c6_AlarmControl11() As UInt64
        Get
            Return mParameters.Parameter(198)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(198) = Value
        End Set
    End Property

    Public Function ShouldSerializex00c6_AlarmControl11() As Boolean
        Return Not mParameters.IsDefault(198)
    End Function

    Public Sub Resetx00c6_AlarmControl11()
        mParameters.Reset(198)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 11")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00c7_AlarmThreshold11() As UInt64
        Get
            Return mParameters.Parameter(199)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(199) = Value
        End Set
    End Property

    Public Function ShouldSerializex00c7_AlarmThreshold11() As Boolean
        Return Not mParameters.IsDefault(199)
    End Function

    Public Sub Resetx00c7_AlarmThreshold11()
        mParameters.Reset(199)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 12")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00c8_AlarmControl12() As UInt64
        Get
            Return mParameters.Parameter(200)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(200) = Value
        End Set
    End Property

    Public Function ShouldSerializex00c8_AlarmControl12() As Boolean
        Return Not mParameters.IsDefault(200)
    End Function

    Public Sub Resetx00c8_AlarmControl12()
        mParameters.Reset(200)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 12")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00c9_AlarmThreshold12() As UInt64
        Get
            Return mParameters.Parameter(201)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(201) = Value
        End Set
    End Property

    Public Function ShouldSerializex00c9_AlarmThreshold12() As Boolean
        Return Not mParameters.IsDefault(201)
    End Function

    Public Sub Resetx00c9_AlarmThreshold12()
        mParameters.Reset(201)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 13")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00ca_AlarmControl13() As UInt64
        Get
            Return mParameters.Parameter(202)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(202) = Value
        End Set
    End Property

    Public Function ShouldSerializex00ca_AlarmControl13() As Boolean
        Return Not mParameters.IsDefault(202)
    End Function

    Public Sub Resetx00ca_AlarmControl13()
        mParameters.Reset(202)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 13")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00cb_AlarmThreshold13() As UInt64
        Get
            Return mParameters.Parameter(203)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(203) = Value
        End Set
    End Property

    Public Function ShouldSerializex00cb_AlarmThreshold13() As Boolean
        Return Not mParameters.IsDefault(203)
    End Function

    Public Sub Resetx00cb_AlarmThreshold13()
        mParameters.Reset(203)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 14")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00cc_AlarmControl14() As UInt64
        Get
            Return mParameters.Parameter(204)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(204) = Value
        End Set
    End Property

    Public Function ShouldSerializex00cc_AlarmControl14() As Boolean
        Return Not mParameters.IsDefault(204)
    End Function

    Public Sub Resetx00cc_AlarmControl14()
        mParameters.Reset(204)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 14")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00cd_AlarmThreshold14() As UInt64
        Get
            Return mParameters.Parameter(205)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(205) = Value
        End Set
    End Property

    Public Function ShouldSerializex00cd_AlarmThreshold14() As Boolean
        Return Not mParameters.IsDefault(205)
    End Function

    Public Sub Resetx00cd_AlarmThreshold14()
        mParameters.Reset(205)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 15")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00ce_AlarmControl15() As UInt64
        Get
            ' Alarm 15 is the last alarm in the second run. Its control is at 206 and its
            ' threshold at 207 (0xcf).
            Return mParameters.Parameter(206)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(206) = Value
        End Set
    End Property

    Public Function ShouldSerializex00ce_AlarmControl15() As Boolean
        Return Not mParameters.IsDefault(206)
    End Function

    Public Sub Resetx00ce_AlarmControl15()
        mParameters.Reset(206)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 15")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x00cf_AlarmThreshold15() As UInt64
        Get
            Return mParameters.Parameter(207)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(207) = Value
        End Set
    End Property

    Public Function ShouldSerializex00cf_AlarmThreshold15() As Boolean
        Return Not mParameters.IsDefault(207)
    End Function

    Public Sub Resetx00cf_AlarmThreshold15()
        mParameters.Reset(207)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 16")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0190_AlarmControl16() As UInt64
        Get
            ' The indices jump again. Alarm 16's control is at 400 (0x190) rather than 208. In
            ' this run, alarm n's control index is 400 + 2*(n - 16).
            Return mParameters.Parameter(400)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(400) = Value
        End Set
    End Property

    Public Function ShouldSerializex0190_AlarmControl16() As Boolean
        Return Not mParameters.IsDefault(400)
    End Function

    Public Sub Resetx0190_AlarmControl16()
        mParameters.Reset(400)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 16")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0191_AlarmThreshold16() As UInt64
        Get
            ' Alarm 16's threshold is at 401, keeping the pairing one above its control.
            Return mParameters.Parameter(401)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(401) = Value
        End Set
    End Property

    Public Function ShouldSerializex0191_AlarmThreshold16() As Boolean
        Return Not mParameters.IsDefault(401)
    End Function

    Public Sub Resetx0191_AlarmThreshold16()
        mParameters.Reset(401)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 17")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0192_AlarmControl17() As UInt64
        Get
            Return mParameters.Parameter(402)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(402) = Value
        End Set
    End Property

    Public Function ShouldSerializex0192_AlarmControl17() As Boolean
        Return Not mParameters.IsDefault(402)
    End Function

    Public Sub Resetx0192_AlarmControl17()
        mParameters.Reset(402)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 17")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0193_AlarmThreshold17() As UInt64
        Get
            Return mParameters.Parameter(403)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(403) = Value
        End Set
    End Property

    Public Function ShouldSerializex0193_AlarmThreshold17() As Boolean
        Return Not mParameters.IsDefault(403)
    End Function

    Public Sub Resetx0193_AlarmThreshold17()
        mParameters.Reset(403)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 18")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0194_AlarmControl18() As UInt64
        Get
            Return mParameters.Parameter(404)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(404) = Value
        End Set
    End Property

    Public Function ShouldSerializex0194_AlarmControl18() As Boolean
        Return Not mParameters.IsDefault(404)
    End Function

    Public Sub Resetx0194_AlarmControl18()
        mParameters.Reset(404)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 18")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0195_AlarmThreshold18() As UInt64
        Get
            Return mParameters.Parameter(405)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(405) = Value
        End Set
    End Property

    Public Function ShouldSerializex0195_AlarmThreshold18() As Boolean
        Return Not mParameters.IsDefault(405)
    End Function

    Public Sub Resetx0195_AlarmThreshold18()
        mParameters.Reset(405)
    End Sub

    ''' <summary>Definition of a single alarm. Used to monitor internal parameters for transitions and generate notification events.</summary>
    <System.ComponentModel.Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmControl 19")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0196_AlarmControl19() As UInt64
        Get
            ' Alarm 19's control is at 400 + 2*3 = 406 (0x196).
            Return mParameters.Parameter(406)
        End Get
        Set(ByVal Value As UInt64)
            mParameters.Parameter(406) = Value
        End Set
    End Property

    Public Function ShouldSerializex0196_AlarmControl19() As Boolean
        Return Not mParameters.IsDefault(406)
    End Function

    Public Sub Resetx0196_AlarmControl19()
        mParameters.Reset(406)
    End Sub

    ''' <summary>Monitors the level of the specified parameter in units appropriate for that parameter. Triggers if the parameter goes above or below this value.</summary>
    <System.ComponentModel.TypeConverter(GetType(CHexTypeConverter))> _
    <System.ComponentModel.Description("AlarmThreshold 19")> _
    <System.ComponentModel.Category("07 - Alarms")> _
    Public Property x0197_AlarmThreshold19() As UInt64
        Get
            ' This is the last index exposed here, 407 (0x197), for alarm 19's threshold.
            Return mParameters.Parameter(407)
        End Get
        Set(ByVal Value As UInt64)
            ' This write goes to the store like every other setter here. Whether the grid treats
            ' the value as default depends only on the store's own state for index 407.
            mParameters.Parameter(407) = Value
        End Set
    End Property

End Class
