#If CONFIG = "ALL" Or CONFIG = "GPSC" Then

Partial Public Class CConfigAll
    Inherits EllaNex.Utilities.CFriendlyTypeDescriptor

#Region "07 - Alarms"
    ''' <summary>
    ''' The grid finds Reset methods by reflection, matching "Reset" plus the exact property
    ''' name. This one therefore belongs to x01c7_AlarmThreshold43 and must be renamed with it.
    ''' 455 is 0x01c7, the hex in the name.
    ''' </summary>
    Public Sub Resetx01c7_AlarmThreshold43()
        ' Reset takes the raw index, so this literal is the only thing tying the method to its
        ' property. 455 is 2 × 43 + 369, the odd slot just above control 43 at 2 × 43 + 368 = 454.
        ' Like every member here, it compiles only when CONFIG is "ALL" or "GPSC".
        Call mParameters.Reset(455)
    End Sub
    ''' <summary>
    ''' The four-digit hex in each property name is its parameter index: 0x01c8 = 456. The name,
    ''' getter, setter, ShouldSerialize and Reset must all use that same index. Controls sit on
    ''' even indices and thresholds on the next odd one. Control n is at 2n + 368 and threshold
    ''' n at 2n + 369, so control 50 is 468 = 0x01d4. The zero-padded hex also keeps
    ''' alphabetical name order equal to index order.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 44")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01c8_AlarmControl44() As System.UInt64

        Get

            ' This reads the store on every call and caches nothing here, so a change to index
            ' 456 made elsewhere shows on the next grid refresh.
            Return mParameters.Parameter(456)

        End Get

        Set(ByVal Value As System.UInt64)

            ' This layer does no range or format check. Whatever UInt64 the hex converter
            ' yields is written straight to index 456.
            mParameters.Parameter(456) = Value

        End Set

    End Property
    ''' <summary>
    ''' This is found by reflection as "ShouldSerialize" plus the property name. True makes the
    ''' grid show the value in bold and lets designer serialization write it. False means the
    ''' value equals the default and is skipped.
    ''' </summary>
    Public Function ShouldSerializex01c8_AlarmControl44() As Boolean

        ' IsDefault(456) being True gives False here. The grid also enables its Reset command only
        ' while this returns True, so Reset is greyed out for a control that is already at its
        ' default.
        Return Not mParameters.IsDefault(456)

    End Function
    ''' <summary>
    ''' This is also found by name. It enables the grid's Reset command, which puts index 456
    ''' back to its default.
    ''' </summary>
    Public Sub Resetx01c8_AlarmControl44()

        ' This uses the same index as the getter and ShouldSerialize above. If this literal
        ' drifted to 457, resetting control 44 would quietly reset threshold 44 and leave 456
        ' untouched.
        Call mParameters.Reset(456)

    End Sub
    ''' <summary>
    ''' Thresholds have no custom editor. Only the hex converter applies, so they are typed as
    ''' text. 0x01c9 = 457, one above control 44.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 44")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01c9_AlarmThreshold44() As System.UInt64

        Get

            ' 0x01c9 = 1 × 256 + 12 × 16 + 9 = 457. The threshold rule gives the same number: 2 ×
            ' 44 + 369 = 457.
            Return mParameters.Parameter(457)

        End Get

        Set(ByVal Value As System.UInt64)

            ' The value reaches this setter as hex text already converted to UInt64. With no
            ' editor attribute, that text box is the only way the grid writes index 457.
            mParameters.Parameter(457) = Value

        End Set

    End Property
    ''' <summary>
    ''' This follows the same pattern as control 44. It is True whenever IsDefault(457) is False,
    ''' and that one result drives both the bold text and whether Reset is offered.
    ''' </summary>
    Public Function ShouldSerializex01c9_AlarmThreshold44() As Boolean

        Return Not mParameters.IsDefault(457)

    End Function
    ''' <summary>
    ''' This resets only index 457. Control 44 at 456 is left as it is, so a control and its
    ''' threshold are reset one at a time, never as a pair.
    ''' </summary>
    Public Sub Resetx01c9_AlarmThreshold44()

        Call mParameters.Reset(457)

    End Sub
    ''' <summary>
    ''' 0x01ca = 458, which is 456 + 2 × (45 − 44).
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 45")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01ca_AlarmControl45() As System.UInt64

        Get

            ' 0x01ca has a last digit of 10, so 256 + 192 + 10 = 458. In the grid's alphabetical
            ' list x01c9 still sorts before x01ca, because digits come before letters. That keeps
            ' threshold 44 directly above control 45.
            Return mParameters.Parameter(458)

        End Get

        Set(ByVal Value As System.UInt64)

            ' Control setters carry the CAlarmEditor attribute, so the value here may come from
            ' that editor as well as from typed hex text. Either way it arrives as one UInt64,
            ' which is written to 458 unchanged.
            mParameters.Parameter(458) = Value

        End Set

    End Property
    ''' <summary>
    ''' To check the index, 458 − 368 = 90 and 90 ÷ 2 = 45. That matches the 45 in the name, so this
    ''' really asks about control 45.
    ''' </summary>
    Public Function ShouldSerializex01ca_AlarmControl45() As Boolean

        Return Not mParameters.IsDefault(458)

    End Function
    Public Sub Resetx01ca_AlarmControl45()

        ' A Reset goes to the store directly, not through the setter above. No code in this class
        ' runs when the value goes back to its default.
        Call mParameters.Reset(458)

    End Sub
    ''' <summary>
    ''' 0x01cb = 459, one above control 45.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 45")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01cb_AlarmThreshold45() As System.UInt64

        Get

            ' Thresholds sit on odd indices: 459 mod 2 = 1. (459 − 369) ÷ 2 = 45 names threshold
            ' 45, the partner of control 45 at 458.
            Return mParameters.Parameter(459)

        End Get

        Set(ByVal Value As System.UInt64)

            ' Writing threshold 45 changes only 459. Control 45 at 458 keeps its value, because
            ' the two are separate indices in the store.
            mParameters.Parameter(459) = Value

        End Set

    End Property
    Public Function ShouldSerializex01cb_AlarmThreshold45() As Boolean

        Return Not mParameters.IsDefault(459)

    End Function
    ''' <summary>
    ''' The Reset name differs from the property name only by its "Reset" prefix:
    ''' Resetx01cb_AlarmThreshold45 pairs with x01cb_AlarmThreshold45. Renaming one without the
    ''' other makes the grid stop offering Reset.
    ''' </summary>
    Public Sub Resetx01cb_AlarmThreshold45()

        Call mParameters.Reset(459)

    End Sub
    ''' <summary>
    ''' 0x01cc = 460, which is 2 × 46 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 46")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01cc_AlarmControl46() As System.UInt64

        Get

            ' 0x01cc = 256 + 12 × 16 + 12 = 460, so control 46 sits four slots above control 44 at
            ' 456.
            Return mParameters.Parameter(460)

        End Get

        Set(ByVal Value As System.UInt64)

            ' In the example module, the same CParameters object goes into this sheet's
            ' constructor and is set as each dialog's Parameters. A value stored here and the one
            ' a dialog works on therefore share one store.
            mParameters.Parameter(460) = Value

        End Set

    End Property
    Public Function ShouldSerializex01cc_AlarmControl46() As Boolean

        Return Not mParameters.IsDefault(460)

    End Function
    ''' <summary>
    ''' This resets index 460 only. After it, the getter above reads whatever the store now holds
    ''' for 460 on the next refresh.
    ''' </summary>
    Public Sub Resetx01cc_AlarmControl46()

        Call mParameters.Reset(460)

    End Sub
    ''' <summary>
    ''' 0x01cd = 461, one above control 46.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 46")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01cd_AlarmThreshold46() As System.UInt64

        Get

            ' 0x01cd = 461, the odd partner of control 46 at 460.
            Return mParameters.Parameter(461)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(461) = Value

        End Set

    End Property
    ''' <summary>
    ''' Nothing is cached, so this reports the state of 461 at the moment the grid asks. That
    ''' includes changes made by a dialog and shown after the example's mGrid.Refresh().
    ''' </summary>
    Public Function ShouldSerializex01cd_AlarmThreshold46() As Boolean

        Return Not mParameters.IsDefault(461)

    End Function
    Public Sub Resetx01cd_AlarmThreshold46()

        Call mParameters.Reset(461)

    End Sub
    ''' <summary>
    ''' 0x01ce = 462, which is 2 × 47 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 47")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01ce_AlarmControl47() As System.UInt64

        Get

            ' 0x01ce = 462. The digit e is 14, so 256 + 192 + 14.
            Return mParameters.Parameter(462)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(462) = Value

        End Set

    End Property
    Public Function ShouldSerializex01ce_AlarmControl47() As Boolean

        Return Not mParameters.IsDefault(462)

    End Function
    Public Sub Resetx01ce_AlarmControl47()

        ' Index 462 again. The getter, setter, ShouldSerialize and this call must all carry the
        ' same literal for control 47 to behave as one property.
        Call mParameters.Reset(462)

    End Sub
    ''' <summary>
    ''' 0x01cf = 463, one above control 47.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 47")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01cf_AlarmThreshold47() As System.UInt64

        Get

            ' 0x01cf = 463 is the last index with c as its third hex digit. The next one, 464,
            ' carries over to 0x01d0.
            Return mParameters.Parameter(463)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(463) = Value

        End Set

    End Property
    ''' <summary>
    ''' The description text "AlarmThreshold 47" is only what the help pane shows. The index used
    ''' comes from the literals in these members alone.
    ''' </summary>
    Public Function ShouldSerializex01cf_AlarmThreshold47() As Boolean

        Return Not mParameters.IsDefault(463)

    End Function
    Public Sub Resetx01cf_AlarmThreshold47()

        Call mParameters.Reset(463)

    End Sub
    ''' <summary>
    ''' 0x01d0 = 464, which is 2 × 48 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 48")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01d0_AlarmControl48() As System.UInt64

        Get

            ' 0x01d0 = 256 + 13 × 16 + 0 = 464. Alphabetically x01cf comes before x01d0 because c
            ' comes before d, so the sorted list stays in index order across the carry.
            Return mParameters.Parameter(464)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(464) = Value

        End Set

    End Property
    Public Function ShouldSerializex01d0_AlarmControl48() As Boolean

        ' This asks about 464, the same index the getter reads. If the two disagreed, the bold
        ' mark would follow one parameter while the row showed another.
        Return Not mParameters.IsDefault(464)

    End Function
    Public Sub Resetx01d0_AlarmControl48()

        Call mParameters.Reset(464)

    End Sub
    ''' <summary>
    ''' 0x01d1 = 465, one above control 48.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 48")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01d1_AlarmThreshold48() As System.UInt64

        Get

            ' 0x01d1 = 465, threshold 48, since (465 − 369) ÷ 2 = 48.
            Return mParameters.Parameter(465)

        End Get

        Set(ByVal Value As System.UInt64)

            ' The grid calls this setter only after the type converter accepts the typed text.
            ' Text the converter rejects is reported by the grid and never reaches index 465.
            mParameters.Parameter(465) = Value

        End Set

    End Property
    Public Function ShouldSerializex01d1_AlarmThreshold48() As Boolean

        Return Not mParameters.IsDefault(465)

    End Function
    Public Sub Resetx01d1_AlarmThreshold48()

        Call mParameters.Reset(465)

    End Sub
    ''' <summary>
    ''' 0x01d2 = 466, which is 2 × 49 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 49")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01d2_AlarmControl49() As System.UInt64

        Get

            ' The getter's literal decides what the grid shows. If it read 467, the row named
            ' control 49 would show threshold 49's value.
            Return mParameters.Parameter(466)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(466) = Value

        End Set

    End Property
    Public Function ShouldSerializex01d2_AlarmControl49() As Boolean

        ' This only queries the store; calling it leaves index 466 unchanged.
        Return Not mParameters.IsDefault(466)

    End Function
    Public Sub Resetx01d2_AlarmControl49()

        Call mParameters.Reset(466)

    End Sub
    ''' <summary>
    ''' 0x01d3 = 467, one above control 49.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 49")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01d3_AlarmThreshold49() As System.UInt64

        Get

            ' 0x01d3 = 467. It is odd, so it is a threshold, and (467 − 369) ÷ 2 = 49.
            Return mParameters.Parameter(467)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(467) = Value

        End Set

    End Property
    Public Function ShouldSerializex01d3_AlarmThreshold49() As Boolean

        Return Not mParameters.IsDefault(467)

    End Function
    ''' <summary>
    ''' Reset methods take no arguments and return nothing. That is the only shape the grid's lookup
    ''' by name accepts.
    ''' </summary>
    Public Sub Resetx01d3_AlarmThreshold49()

        Call mParameters.Reset(467)

    End Sub
    ''' <summary>
    ''' 0x01d4 = 468, which is 2 × 50 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 50")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01d4_AlarmControl50() As System.UInt64

        Get

            ' Control 50 sits exactly 12 slots above control 44: 468 − 456 = 12 = 2 × (50 − 44).
            Return mParameters.Parameter(468)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(468) = Value

        End Set

    End Property
    Public Function ShouldSerializex01d4_AlarmControl50() As Boolean

        ' This uses the same index, 468, as the getter and setter of control 50. The bold mark and
        ' the Reset command both depend on it.
        Return Not mParameters.IsDefault(468)

    End Function
    Public Sub Resetx01d4_AlarmControl50()

        Call mParameters.Reset(468)

    End Sub
    ''' <summary>
    ''' 0x01d5 = 469, one above control 50.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 50")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01d5_AlarmThreshold50() As System.UInt64

        Get

            ' 0x01d5 = 256 + 13 × 16 + 5 = 469, threshold 50.
            Return mParameters.Parameter(469)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(469) = Value

        End Set

    End Property
    Public Function ShouldSerializex01d5_AlarmThreshold50() As Boolean

        Return Not mParameters.IsDefault(469)

    End Function
    Public Sub Resetx01d5_AlarmThreshold50()

        ' Resetting 469 touches no other index. Each threshold from 44 to 63 resets on its own.
        Call mParameters.Reset(469)

    End Sub
    ''' <summary>
    ''' 0x01d6 = 470, which is 2 × 51 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 51")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01d6_AlarmControl51() As System.UInt64

        Get

            ' 0x01d6 has d = 13 as its third digit, so 256 + 208 + 6 = 470, control 51.
            Return mParameters.Parameter(470)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(470) = Value

        End Set

    End Property
    Public Function ShouldSerializex01d6_AlarmControl51() As Boolean

        Return Not mParameters.IsDefault(470)

    End Function
    Public Sub Resetx01d6_AlarmControl51()

        Call mParameters.Reset(470)

    End Sub
    ''' <summary>
    ''' 0x01d7 = 471, one above control 51.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 51")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01d7_AlarmThreshold51() As System.UInt64

        Get

            ' 0x01d7 = 471 = 2 × 51 + 369.
            Return mParameters.Parameter(471)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(471) = Value

        End Set

    End Property
    Public Function ShouldSerializex01d7_AlarmThreshold51() As Boolean

        ' This returns True when IsDefault(471) is False. That enables Reset and shows threshold
        ' 51 in bold.
        Return Not mParameters.IsDefault(471)

    End Function
    Public Sub Resetx01d7_AlarmThreshold51()

        Call mParameters.Reset(471)

    End Sub
    ''' <summary>
    ''' 0x01d8 = 472, which is 2 × 52 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 52")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01d8_AlarmControl52() As System.UInt64

        Get

            ' 0x01d8 = 472, control 52, since (472 − 368) ÷ 2 = 52.
            Return mParameters.Parameter(472)

        End Get

        Set(ByVal Value As System.UInt64)

            ' The store is written even when Value equals what it already holds. This setter does
            ' no comparison first.
            mParameters.Parameter(472) = Value

        End Set

    End Property
    Public Function ShouldSerializex01d8_AlarmControl52() As Boolean

        Return Not mParameters.IsDefault(472)

    End Function
    Public Sub Resetx01d8_AlarmControl52()

        Call mParameters.Reset(472)

    End Sub
    ''' <summary>
    ''' 0x01d9 = 473, one above control 52.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 52")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01d9_AlarmThreshold52() As System.UInt64

        Get

            ' 0x01d9 = 256 + 208 + 9 = 473.
            Return mParameters.Parameter(473)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(473) = Value

        End Set

    End Property
    Public Function ShouldSerializex01d9_AlarmThreshold52() As Boolean

        Return Not mParameters.IsDefault(473)

    End Function
    Public Sub Resetx01d9_AlarmThreshold52()

        Call mParameters.Reset(473)

    End Sub
    ''' <summary>
    ''' 0x01da = 474, which is 2 × 53 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 53")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01da_AlarmControl53() As System.UInt64

        Get

            ' 0x01da = 256 + 208 + 10 = 474. x01d9 still sorts before x01da, because 9 comes
            ' before a.
            Return mParameters.Parameter(474)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(474) = Value

        End Set

    End Property
    Public Function ShouldSerializex01da_AlarmControl53() As Boolean

        Return Not mParameters.IsDefault(474)

    End Function
    Public Sub Resetx01da_AlarmControl53()

        ' Resets 474, control 53. The matching threshold 53 at 475 has its own Reset below.
        Call mParameters.Reset(474)

    End Sub
    ''' <summary>
    ''' 0x01db = 475, one above control 53.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 53")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01db_AlarmThreshold53() As System.UInt64

        Get

            ' 0x01db = 475, and (475 − 369) ÷ 2 = 53.
            Return mParameters.Parameter(475)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(475) = Value

        End Set

    End Property
    Public Function ShouldSerializex01db_AlarmThreshold53() As Boolean

        Return Not mParameters.IsDefault(475)

    End Function
    Public Sub Resetx01db_AlarmThreshold53()

        Call mParameters.Reset(475)

    End Sub
    ''' <summary>
    ''' 0x01dc = 476, which is 2 × 54 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 54")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01dc_AlarmControl54() As System.UInt64

        Get

            ' 0x01dc = 256 + 208 + 12 = 476 = 2 × 54 + 368.
            Return mParameters.Parameter(476)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(476) = Value

        End Set

    End Property
    Public Function ShouldSerializex01dc_AlarmControl54() As Boolean

        ' This is True whenever IsDefault(476) is False. The getter above reads the same index.
        Return Not mParameters.IsDefault(476)

    End Function
    Public Sub Resetx01dc_AlarmControl54()

        Call mParameters.Reset(476)

    End Sub
    ''' <summary>
    ''' 0x01dd = 477, one above control 54.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 54")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01dd_AlarmThreshold54() As System.UInt64

        Get

            ' 0x01dd = 477, threshold 54, the odd slot after 476.
            Return mParameters.Parameter(477)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(477) = Value

        End Set

    End Property
    Public Function ShouldSerializex01dd_AlarmThreshold54() As Boolean

        Return Not mParameters.IsDefault(477)

    End Function
    Public Sub Resetx01dd_AlarmThreshold54()

        Call mParameters.Reset(477)

    End Sub
    ''' <summary>
    ''' 0x01de = 478, which is 2 × 55 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 55")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01de_AlarmControl55() As System.UInt64

        Get

            ' 0x01de = 478. The digit e is 14, so 256 + 208 + 14.
            Return mParameters.Parameter(478)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(478) = Value

        End Set

    End Property
    Public Function ShouldSerializex01de_AlarmControl55() As Boolean

        Return Not mParameters.IsDefault(478)

    End Function
    Public Sub Resetx01de_AlarmControl55()

        Call mParameters.Reset(478)

    End Sub
    ''' <summary>
    ''' 0x01df = 479, one above control 55.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 55")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01df_AlarmThreshold55() As System.UInt64

        Get

            ' 0x01df = 479 is the last index with d as its third hex digit. 480 carries over to
            ' 0x01e0.
            Return mParameters.Parameter(479)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(479) = Value

        End Set

    End Property
    Public Function ShouldSerializex01df_AlarmThreshold55() As Boolean

        Return Not mParameters.IsDefault(479)

    End Function
    Public Sub Resetx01df_AlarmThreshold55()

        Call mParameters.Reset(479)

    End Sub
    ''' <summary>
    ''' 0x01e0 = 480, which is 2 × 56 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 56")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01e0_AlarmControl56() As System.UInt64

        Get

            ' 0x01e0 = 256 + 14 × 16 = 480. Because d comes before e, x01df still sorts ahead of
            ' x01e0.
            Return mParameters.Parameter(480)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(480) = Value

        End Set

    End Property
    Public Function ShouldSerializex01e0_AlarmControl56() As Boolean

        ' IsDefault(480) decides both the bold text and whether the Reset below is enabled for
        ' control 56.
        Return Not mParameters.IsDefault(480)

    End Function
    Public Sub Resetx01e0_AlarmControl56()

        Call mParameters.Reset(480)

    End Sub
    ''' <summary>
    ''' 0x01e1 = 481, one above control 56.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 56")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01e1_AlarmThreshold56() As System.UInt64

        Get

            ' 0x01e1 = 481, threshold 56.
            Return mParameters.Parameter(481)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(481) = Value

        End Set

    End Property
    Public Function ShouldSerializex01e1_AlarmThreshold56() As Boolean

        Return Not mParameters.IsDefault(481)

    End Function
    Public Sub Resetx01e1_AlarmThreshold56()

        Call mParameters.Reset(481)

    End Sub
    ''' <summary>
    ''' 0x01e2 = 482, which is 2 × 57 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 57")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01e2_AlarmControl57() As System.UInt64

        Get

            ' 0x01e2 = 256 + 224 + 2 = 482, control 57.
            Return mParameters.Parameter(482)

        End Get

        Set(ByVal Value As System.UInt64)

            ' Any UInt64 passes through this layer, including values wider than the four hex
            ' digits in the name. Those digits give the index, not a width limit on the value.
            mParameters.Parameter(482) = Value

        End Set

    End Property
    Public Function ShouldSerializex01e2_AlarmControl57() As Boolean

        Return Not mParameters.IsDefault(482)

    End Function
    Public Sub Resetx01e2_AlarmControl57()

        Call mParameters.Reset(482)

    End Sub
    ''' <summary>
    ''' 0x01e3 = 483, one above control 57.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 57")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01e3_AlarmThreshold57() As System.UInt64

        Get

            ' 0x01e3 = 483, and (483 − 369) ÷ 2 = 57.
            Return mParameters.Parameter(483)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(483) = Value

        End Set

    End Property
    Public Function ShouldSerializex01e3_AlarmThreshold57() As Boolean

        Return Not mParameters.IsDefault(483)

    End Function
    Public Sub Resetx01e3_AlarmThreshold57()

        Call mParameters.Reset(483)

    End Sub
    ''' <summary>
    ''' 0x01e4 = 484, which is 2 × 58 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 58")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01e4_AlarmControl58() As System.UInt64

        Get

            ' 0x01e4 = 484 = 2 × 58 + 368.
            Return mParameters.Parameter(484)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(484) = Value

        End Set

    End Property
    Public Function ShouldSerializex01e4_AlarmControl58() As Boolean

        Return Not mParameters.IsDefault(484)

    End Function
    Public Sub Resetx01e4_AlarmControl58()

        ' Resets index 484 only. The row for control 58 shows the store's value again on the next
        ' read.
        Call mParameters.Reset(484)

    End Sub
    ''' <summary>
    ''' 0x01e5 = 485, one above control 58.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 58")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01e5_AlarmThreshold58() As System.UInt64

        Get

            ' 0x01e5 = 485, threshold 58.
            Return mParameters.Parameter(485)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(485) = Value

        End Set

    End Property
    Public Function ShouldSerializex01e5_AlarmThreshold58() As Boolean

        Return Not mParameters.IsDefault(485)

    End Function
    Public Sub Resetx01e5_AlarmThreshold58()

        Call mParameters.Reset(485)

    End Sub
    ''' <summary>
    ''' 0x01e6 = 486, which is 2 × 59 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 59")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01e6_AlarmControl59() As System.UInt64

        Get

            ' 0x01e6 = 256 + 224 + 6 = 486, control 59.
            Return mParameters.Parameter(486)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(486) = Value

        End Set

    End Property
    Public Function ShouldSerializex01e6_AlarmControl59() As Boolean

        Return Not mParameters.IsDefault(486)

    End Function
    Public Sub Resetx01e6_AlarmControl59()

        Call mParameters.Reset(486)

    End Sub
    ''' <summary>
    ''' 0x01e7 = 487, one above control 59.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 59")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01e7_AlarmThreshold59() As System.UInt64

        Get

            ' 0x01e7 = 487, the odd partner of 486.
            Return mParameters.Parameter(487)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(487) = Value

        End Set

    End Property
    Public Function ShouldSerializex01e7_AlarmThreshold59() As Boolean

        Return Not mParameters.IsDefault(487)

    End Function
    Public Sub Resetx01e7_AlarmThreshold59()

        Call mParameters.Reset(487)

    End Sub
    ''' <summary>
    ''' 0x01e8 = 488, which is 2 × 60 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 60")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01e8_AlarmControl60() As System.UInt64

        Get

            ' 0x01e8 = 488, and (488 − 368) ÷ 2 = 60.
            Return mParameters.Parameter(488)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(488) = Value

        End Set

    End Property
    Public Function ShouldSerializex01e8_AlarmControl60() As Boolean

        Return Not mParameters.IsDefault(488)

    End Function
    Public Sub Resetx01e8_AlarmControl60()

        Call mParameters.Reset(488)

    End Sub
    ''' <summary>
    ''' 0x01e9 = 489, one above control 60.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 60")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01e9_AlarmThreshold60() As System.UInt64

        Get

            ' 0x01e9 = 489, threshold 60.
            Return mParameters.Parameter(489)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(489) = Value

        End Set

    End Property
    Public Function ShouldSerializex01e9_AlarmThreshold60() As Boolean

        Return Not mParameters.IsDefault(489)

    End Function
    Public Sub Resetx01e9_AlarmThreshold60()

        Call mParameters.Reset(489)

    End Sub
    ''' <summary>
    ''' 0x01ea = 490, which is 2 × 61 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 61")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01ea_AlarmControl61() As System.UInt64

        Get

            ' 0x01ea = 256 + 224 + 10 = 490. x01e9 sorts before x01ea, because 9 comes before a.
            Return mParameters.Parameter(490)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(490) = Value

        End Set

    End Property
    Public Function ShouldSerializex01ea_AlarmControl61() As Boolean

        Return Not mParameters.IsDefault(490)

    End Function
    Public Sub Resetx01ea_AlarmControl61()

        Call mParameters.Reset(490)

    End Sub
    ''' <summary>
    ''' 0x01eb = 491, one above control 61.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 61")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01eb_AlarmThreshold61() As System.UInt64

        Get

            ' 0x01eb = 491 = 2 × 61 + 369.
            Return mParameters.Parameter(491)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(491) = Value

        End Set

    End Property
    Public Function ShouldSerializex01eb_AlarmThreshold61() As Boolean

        Return Not mParameters.IsDefault(491)

    End Function
    Public Sub Resetx01eb_AlarmThreshold61()

        Call mParameters.Reset(491)

    End Sub
    ''' <summary>
    ''' 0x01ec = 492, which is 2 × 62 + 368.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 62")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01ec_AlarmControl62() As System.UInt64

        Get

            ' 0x01ec = 492, control 62.
            Return mParameters.Parameter(492)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(492) = Value

        End Set

    End Property
    Public Function ShouldSerializex01ec_AlarmControl62() As Boolean

        Return Not mParameters.IsDefault(492)

    End Function
    Public Sub Resetx01ec_AlarmControl62()

        Call mParameters.Reset(492)

    End Sub
    ''' <summary>
    ''' 0x01ed = 493, one above control 62.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 62")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01ed_AlarmThreshold62() As System.UInt64

        Get

            ' 0x01ed = 493, threshold 62.
            Return mParameters.Parameter(493)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(493) = Value

        End Set

    End Property
    Public Function ShouldSerializex01ed_AlarmThreshold62() As Boolean

        Return Not mParameters.IsDefault(493)

    End Function
    Public Sub Resetx01ed_AlarmThreshold62()

        Call mParameters.Reset(493)

    End Sub
    ''' <summary>
    ''' 0x01ee = 494, which is 2 × 63 + 368, the last control in this block.
    ''' </summary>
    <System.ComponentModel.Description("AlarmControl 63")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01ee_AlarmControl63() As System.UInt64

        Get

            ' 0x01ee has e = 14 in both lower places: 256 + 14 × 16 + 14 = 494.
            Return mParameters.Parameter(494)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(494) = Value

        End Set

    End Property
    Public Function ShouldSerializex01ee_AlarmControl63() As Boolean

        ' This is the same test as every control above, here on 494. Control 63 is bold whenever
        ' IsDefault(494) is False.
        Return Not mParameters.IsDefault(494)

    End Function
    Public Sub Resetx01ee_AlarmControl63()

        Call mParameters.Reset(494)

    End Sub
    ''' <summary>
    ''' 0x01ef = 495, one above control 63 and the last index in this region.
    ''' </summary>
    <System.ComponentModel.Description("AlarmThreshold 63")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Category("07 - Alarms")> Public Property x01ef_AlarmThreshold63() As System.UInt64

        Get

            ' 0x01ef = 256 + 224 + 15 = 495 = 2 × 63 + 369.
            Return mParameters.Parameter(495)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(495) = Value

        End Set

    End Property
    Public Function ShouldSerializex01ef_AlarmThreshold63() As Boolean

        Return Not mParameters.IsDefault(495)

    End Function
    Public Sub Resetx01ef_AlarmThreshold63()

        ' This resets only 495 and closes the alarm block. Each of the 40 properties from 456 to
        ' 495 has its own Reset call like this one.
        Call mParameters.Reset(495)

    End Sub
#End Region
#Region "08 - Timers"
    ''' <summary>
    ''' Timers use a separate run of indices, with timer k at 144 + k: 0x0090 = 144 up to 0x0097
    ''' = 151. These sit far below the alarm block, yet "08 - Timers" still shows after "07 -
    ''' Alarms", because grouping follows the category text. Timers use CTimerEditor in place of
    ''' CAlarmEditor.
    ''' </summary>
    <System.ComponentModel.Description("Timer 00")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CTimerEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("08 - Timers")> Public Property x0090_Timer00() As System.UInt64

        Get

            ' This reads index 144 live on each call, like the alarm getters.
            Return mParameters.Parameter(144)

        End Get

        Set(ByVal Value As System.UInt64)

            ' No check here either, so any UInt64 from the converter lands in index 144.
            mParameters.Parameter(144) = Value

        End Set

    End Property
    ''' <summary>
    ''' The name must stay "ShouldSerialize" plus the exact property name, or the grid stops
    ''' marking a changed timer in bold.
    ''' </summary>
    Public Function ShouldSerializex0090_Timer00() As Boolean

        ' IsDefault(144) controls the bold mark and Reset for Timer 00. The timer block follows
        ' the same rule as the alarms, only at lower indices.
        Return Not mParameters.IsDefault(144)

    End Function
    ''' <summary>
    ''' The name must match x0090_Timer00 exactly for the grid to offer Reset on it.
    ''' </summary>
    Public Sub Resetx0090_Timer00()

        ' Resets 144 only. The timers beside it at 145 to 151 are left as they are.
        Call mParameters.Reset(144)

    End Sub
    ''' <summary>
    ''' 0x0091 = 145, which is 144 + 1.
    ''' </summary>
    <System.ComponentModel.Description("Timer 01")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CTimerEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("08 - Timers")> Public Property x0091_Timer01() As System.UInt64

        Get

            ' 0x0091 = 9 × 16 + 1 = 145. In the grid's plain alphabetical view, with no
            ' categories, x0090 to x0097 list ahead of every x01.. alarm, because 0 comes before
            ' 1.
            Return mParameters.Parameter(145)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(145) = Value

        End Set

    End Property
    Public Function ShouldSerializex0091_Timer01() As Boolean

        Return Not mParameters.IsDefault(145)

    End Function
    Public Sub Resetx0091_Timer01()

        Call mParameters.Reset(145)

    End Sub
    ''' <summary>
    ''' 0x0092 = 146, which is 144 + 2.
    ''' </summary>
    <System.ComponentModel.Description("Timer 02")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CTimerEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("08 - Timers")> Public Property x0092_Timer02() As System.UInt64

        Get

            ' 0x0092 = 9 × 16 + 2 = 146, Timer 02.
            Return mParameters.Parameter(146)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(146) = Value

        End Set

    End Property
    Public Function ShouldSerializex0092_Timer02() As Boolean

        Return Not mParameters.IsDefault(146)

    End Function
    Public Sub Resetx0092_Timer02()

        Call mParameters.Reset(146)

    End Sub
    ''' <summary>
    ''' 0x0093 = 147, which is 144 + 3.
    ''' </summary>
    <System.ComponentModel.Description("Timer 03")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CTimerEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("08 - Timers")> Public Property x0093_Timer03() As System.UInt64

        Get

            ' 0x0093 = 147, Timer 03.
            Return mParameters.Parameter(147)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(147) = Value

        End Set

    End Property
    Public Function ShouldSerializex0093_Timer03() As Boolean

        Return Not mParameters.IsDefault(147)

    End Function
    Public Sub Resetx0093_Timer03()

        Call mParameters.Reset(147)

    End Sub
    ''' <summary>
    ''' 0x0094 = 148, which is 144 + 4.
    ''' </summary>
    <System.ComponentModel.Description("Timer 04")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CTimerEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("08 - Timers")> Public Property x0094_Timer04() As System.UInt64

        Get

            ' 0x0094 = 148 = 144 + 4.
            Return mParameters.Parameter(148)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(148) = Value

        End Set

    End Property
    Public Function ShouldSerializex0094_Timer04() As Boolean

        Return Not mParameters.IsDefault(148)

    End Function
    Public Sub Resetx0094_Timer04()

        Call mParameters.Reset(148)

    End Sub
    ''' <summary>
    ''' 0x0095 = 149, which is 144 + 5.
    ''' </summary>
    <System.ComponentModel.Description("Timer 05")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CTimerEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("08 - Timers")> Public Property x0095_Timer05() As System.UInt64

        Get

            ' 0x0095 = 9 × 16 + 5 = 149.
            Return mParameters.Parameter(149)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(149) = Value

        End Set

    End Property
    Public Function ShouldSerializex0095_Timer05() As Boolean

        Return Not mParameters.IsDefault(149)

    End Function
    Public Sub Resetx0095_Timer05()

        Call mParameters.Reset(149)

    End Sub
    ''' <summary>
    ''' 0x0096 = 150, which is 144 + 6.
    ''' </summary>
    <System.ComponentModel.Description("Timer 06")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CTimerEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("08 - Timers")> Public Property x0096_Timer06() As System.UInt64

        Get

            ' 0x0096 = 150, Timer 06.
            Return mParameters.Parameter(150)

        End Get

        Set(ByVal Value As System.UInt64)

            mParameters.Parameter(150) = Value

        End Set

    End Property
    Public Function ShouldSerializex0096_Timer06() As Boolean

        Return Not mParameters.IsDefault(150)

    End Function
    Public Sub Resetx0096_Timer06()

        Call mParameters.Reset(150)

    End Sub
    ''' <summary>
    ''' 0x0097 = 151, which is 144 + 7, the last timer in this region.
    ''' </summary>
    <System.ComponentModel.Description("Timer 07")> <System.ComponentModel.TypeConverter(GetType(EllaNex.Parameters.CHexTypeConverter))> <System.ComponentModel.Editor(GetType(EllaNex.Parameters.CTimerEditor), GetType(System.Drawing.Design.UITypeEditor))> <System.ComponentModel.Category("08 - Timers")> Public Property x0097_Timer07() As System.UInt64

        Get

            ' 0x0097 = 9 × 16 + 7 = 151, the highest timer index here.
            Return mParameters.Parameter(151)

        End Get

        Set(ByVal Value As System.UInt64)

            ' This is the same unchecked write as Timer 00, here into index 151, with the value
            ' passed through from the converter or CTimerEditor.
            mParameters.Parameter(151) = Value

        End Set

    End Property
    ''' <summary>
    ''' This returns true whenever index 151 differs from its default, which makes the grid show
    ''' Timer 07 in bold.
    ''' </summary>
    Public Function ShouldSerializex0097_Timer07() As Boolean

        ' This uses Not IsDefault(151), the same form as every other ShouldSerialize in this
        ' class, so only the index distinguishes it.
        Return Not mParameters.IsDefault(151)

    End Function
#End Region
End Class

#End If
