' Exposes alarm control and threshold settings 20 through 43 as ULong properties that a property
' grid can show and edit. Each property is a thin pass-through to the shared mParameters store,
' keyed by a CProtocol.eParameters member, so the values live in that store and this part of the
' class keeps no state of its own. Each property is paired with methods named ShouldSerialize and
' Reset plus the property name. By the component-model naming convention, a grid or designer can
' find these methods: ShouldSerialize asks mParameters.IsDefault whether the value differs from
' its default, and Reset calls mParameters.Reset to restore it. Control properties also attach
' CAlarmEditor as their UI editor, while threshold properties rely on CHexTypeConverter alone.
Imports System.ComponentModel

Partial Public Class CConfigAll
    Inherits EllaNex.Utilities.CFriendlyTypeDescriptor

#Region " Variables "

#End Region

    ''' <summary>
    ''' Pairs with the x0197_AlarmThreshold19 property of this class through the ShouldSerialize
    ''' naming convention. The suffix must match that property name exactly, character for
    ''' character, or the grid and designer silently ignore this method.
    ''' </summary>
    Public Function ShouldSerializex0197_AlarmThreshold19() As Boolean
        ' True means the stored value differs from the default that mParameters keeps for
        ' AlarmThreshold19, so a PropertyGrid shows it in bold and designer serialization writes
        ' it out. False leaves the value unbolded and unwritten.
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold19)
    End Function
    ''' <summary>
    ''' Found through the Reset naming convention for x0197_AlarmThreshold19. A grid enables its
    ''' Reset command for the row only while the matching ShouldSerialize method returns True.
    ''' </summary>
    Public Sub Resetx0197_AlarmThreshold19()
        ' The restore goes through mParameters rather than assigning a literal here, so the
        ' default value is never repeated in this class.
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold19)
    End Sub

    ''' <summary>
    ''' AlarmControl 20 opens 24 control and threshold pairs numbered 20 to 43. The name prefix
    ''' rises by one per property: x0198 here, x0199 for threshold 20, then x019a for control 21, so
    ''' every control sits at an even prefix and its threshold at the next odd one. CAlarmEditor
    ''' supplies the grid's custom editing UI, and CHexTypeConverter converts the value to and from
    ''' the text in the grid cell.
    ''' </summary>
    <Description("AlarmControl 20"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x0198_AlarmControl20() As ULong
        Get
            ' Nothing is cached, so each read, such as a grid refresh, fetches the current value
            ' from mParameters and shows a change made to the store elsewhere.
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl20)
        End Get
        Set(ByVal Value As ULong)
            ' No range check happens here. Any ULong from 0 to 18,446,744,073,709,551,615 that the
            ' converter or editor produces is written to mParameters under AlarmControl20
            ' unchanged.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl20) = Value
        End Set
    End Property
    ''' <summary>
    ''' The name is ShouldSerialize followed by the exact property name x0198_AlarmControl20.
    ''' Renaming the property without renaming this method breaks the pairing, and no compile error
    ''' reports it.
    ''' </summary>
    Public Function ShouldSerializex0198_AlarmControl20() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl20)
    End Function
    ''' <summary>
    ''' Together with the ShouldSerialize method above, this gives the grid a Reset item for
    ''' AlarmControl 20. The value then comes from whatever default mParameters keeps for that key.
    ''' </summary>
    Public Sub Resetx0198_AlarmControl20()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl20)
    End Sub

    ''' <summary>
    ''' AlarmThreshold 20 shares the Alarms category with its control at x0198 but has no Editor
    ''' attribute. The grid therefore offers no CAlarmEditor UI for it, and edits pass through
    ''' CHexTypeConverter only.
    ''' </summary>
    <Description("AlarmThreshold 20"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x0199_AlarmThreshold20() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold20)
        End Get
        Set(ByVal Value As ULong)
            ' A threshold of 0 is stored as 0; this setter gives no value special treatment.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold20) = Value
        End Set
    End Property
    ''' <summary>
    ''' Both the bold display and the serialization decision for this threshold depend solely on
    ''' IsDefault for AlarmThreshold20.
    ''' </summary>
    Public Function ShouldSerializex0199_AlarmThreshold20() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold20)
    End Function
    Public Sub Resetx0199_AlarmThreshold20()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold20)
    End Sub

    ''' <summary>
    ''' Control 21 has prefix x019a, which is 0x198 plus 2 × (21 − 20). That formula gives every
    ''' control prefix in this file, and adding one gives the matching threshold, here x019b.
    ''' </summary>
    <Description("AlarmControl 21"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x019a_AlarmControl21() As ULong
        Get
            ' Reads use the Parameter indexer of mParameters with AlarmControl21 as the key, so
            ' the shown value matches the store at the moment of reading.
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl21)
        End Get
        Set(ByVal Value As ULong)
            ' The write goes straight to the store, so any code that reads AlarmControl21 from
            ' mParameters afterward sees the new value.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl21) = Value
        End Set
    End Property
    ''' <summary>
    ''' The grid uses the result for bold text and designer serialization uses it to decide whether
    ''' to emit the value; the IsDefault check for AlarmControl21 is the only input to both.
    ''' </summary>
    Public Function ShouldSerializex019a_AlarmControl21() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl21)
    End Function
    Public Sub Resetx019a_AlarmControl21()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl21)
    End Sub

    ''' <summary>
    ''' Threshold 21 at x019b directly follows control 21 at x019a. The Description text is what the
    ''' grid's help pane shows when this row is selected.
    ''' </summary>
    <Description("AlarmThreshold 21"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x019b_AlarmThreshold21() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold21)
        End Get
        Set(ByVal Value As ULong)
            ' As with every setter here, the value is passed on without checks or conversion of
            ' its own.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold21) = Value
        End Set
    End Property
    Public Function ShouldSerializex019b_AlarmThreshold21() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold21)
    End Function
    ''' <summary>
    ''' Reset hands the AlarmThreshold21 key to mParameters, which chooses the restored value.
    ''' Nothing is held here that would need clearing afterward.
    ''' </summary>
    Public Sub Resetx019b_AlarmThreshold21()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold21)
    End Sub

    ''' <summary>
    ''' Every control attribute block repeats the same four attributes. The Category text must stay
    ''' exactly "07 - Alarms", because a grid in categorized view groups rows by that string and a
    ''' variant spelling would start a separate group.
    ''' </summary>
    <Description("AlarmControl 22"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x019c_AlarmControl22() As ULong
        Get
            ' The enum member, not the property name, decides which stored value is read. Pointing
            ' this getter at another member would silently show another setting.
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl22)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl22) = Value
        End Set
    End Property
    ''' <summary>
    ''' Property x019c_AlarmControl22 is matched to this method by name alone. The grid invokes it
    ''' when it draws the row, not when the value changes.
    ''' </summary>
    Public Function ShouldSerializex019c_AlarmControl22() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl22)
    End Function
    Public Sub Resetx019c_AlarmControl22()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl22)
    End Sub

    ''' <summary>
    ''' Threshold 22 is x019d, that is 0x198 + 2 × 2 + 1.
    ''' </summary>
    <Description("AlarmThreshold 22"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x019d_AlarmThreshold22() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold22)
        End Get
        Set(ByVal Value As ULong)
            ' The getter and setter use the same AlarmThreshold22 key, so a value written here
            ' reads back from the same entry in mParameters.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold22) = Value
        End Set
    End Property
    Public Function ShouldSerializex019d_AlarmThreshold22() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold22)
    End Function
    ''' <summary>
    ''' Calling this directly from code has the same effect as the grid's Reset command, because
    ''' both routes end in mParameters.Reset for AlarmThreshold22.
    ''' </summary>
    Public Sub Resetx019d_AlarmThreshold22()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold22)
    End Sub

    ''' <summary>
    ''' Control 23 is x019e: 408 + 2 × 3 = 414 in decimal.
    ''' </summary>
    <Description("AlarmControl 23"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x019e_AlarmControl23() As ULong
        Get
            ' Each read goes through the indexer, so the getter costs one lookup in mParameters
            ' per call.
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl23)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl23) = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the negation of IsDefault. A value equal to the default therefore yields False and
    ''' is left out of serialized output.
    ''' </summary>
    Public Function ShouldSerializex019e_AlarmControl23() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl23)
    End Function
    Public Sub Resetx019e_AlarmControl23()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl23)
    End Sub

    ''' <summary>
    ''' Threshold 23 at x019f is the last prefix before the count rolls into x01a0 for control 24.
    ''' </summary>
    <Description("AlarmThreshold 23"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x019f_AlarmThreshold23() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold23)
        End Get
        Set(ByVal Value As ULong)
            ' Writes land in mParameters under AlarmThreshold23 with no change notification raised
            ' by this setter.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold23) = Value
        End Set
    End Property
    Public Function ShouldSerializex019f_AlarmThreshold23() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold23)
    End Function
    Public Sub Resetx019f_AlarmThreshold23()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold23)
    End Sub

    ''' <summary>
    ''' Control 24 starts the x01a0 range: 0x198 + 2 × 4 = 0x1a0. With a zero-padded prefix of this
    ''' kind, an alphabetical sort by name keeps the properties in numeric order.
    ''' </summary>
    <Description("AlarmControl 24"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01a0_AlarmControl24() As ULong
        Get
            ' Returns whatever the store holds for AlarmControl24. Before any write, that is the
            ' store's own initial value.
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl24)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl24) = Value
        End Set
    End Property
    ''' <summary>
    ''' IsDefault and Reset take the same AlarmControl24 key, so after a Reset this method reports
    ''' whatever IsDefault then says for that key.
    ''' </summary>
    Public Function ShouldSerializex01a0_AlarmControl24() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl24)
    End Function
    Public Sub Resetx01a0_AlarmControl24()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl24)
    End Sub

    ''' <summary>
    ''' Threshold 24 at x01a1 pairs with control 24 at x01a0.
    ''' </summary>
    <Description("AlarmThreshold 24"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01a1_AlarmThreshold24() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold24)
        End Get
        Set(ByVal Value As ULong)
            ' A value typed into the grid reaches this setter only after CHexTypeConverter has
            ' parsed it.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold24) = Value
        End Set
    End Property
    Public Function ShouldSerializex01a1_AlarmThreshold24() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold24)
    End Function
    Public Sub Resetx01a1_AlarmThreshold24()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold24)
    End Sub

    ''' <summary>
    ''' Control 25 is x01a2: 408 + 2 × 5 = 418 in decimal.
    ''' </summary>
    <Description("AlarmControl 25"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01a2_AlarmControl25() As ULong
        Get
            ' Shares mParameters with every other property of the class, so reads here reflect
            ' writes made through any path to AlarmControl25.
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl25)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl25) = Value
        End Set
    End Property
    ''' <summary>
    ''' The grid calls this for each visible row when it draws, so the IsDefault check for
    ''' AlarmControl25 runs repeatedly, not once.
    ''' </summary>
    Public Function ShouldSerializex01a2_AlarmControl25() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl25)
    End Function
    Public Sub Resetx01a2_AlarmControl25()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl25)
    End Sub

    ''' <summary>
    ''' Threshold 25 is x01a3; its block differs from the control block only by the missing Editor
    ''' attribute.
    ''' </summary>
    <Description("AlarmThreshold 25"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01a3_AlarmThreshold25() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold25)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold25) = Value
        End Set
    End Property
    Public Function ShouldSerializex01a3_AlarmThreshold25() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold25)
    End Function
    ''' <summary>
    ''' Resetting this threshold leaves control 25 untouched, because each method passes only its
    ''' own enum key.
    ''' </summary>
    Public Sub Resetx01a3_AlarmThreshold25()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold25)
    End Sub

    ''' <summary>
    ''' Control 26 is x01a4: 0x198 + 2 × 6 = 0x1a4.
    ''' </summary>
    <Description("AlarmControl 26"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01a4_AlarmControl26() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl26)
        End Get
        Set(ByVal Value As ULong)
            ' The control value and its threshold, x01a5, are separate entries in mParameters.
            ' Setting one does not change the other here.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl26) = Value
        End Set
    End Property
    ''' <summary>
    ''' Serialization is decided per property, so control 26 may be written out while threshold 26
    ''' is skipped, or the reverse.
    ''' </summary>
    Public Function ShouldSerializex01a4_AlarmControl26() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl26)
    End Function
    Public Sub Resetx01a4_AlarmControl26()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl26)
    End Sub

    ''' <summary>
    ''' Threshold 26 is x01a5 = 421 in decimal.
    ''' </summary>
    <Description("AlarmThreshold 26"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01a5_AlarmThreshold26() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold26)
        End Get
        Set(ByVal Value As ULong)
            ' The value goes through unchanged; a full 64-bit value fits, since the property type
            ' is ULong.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold26) = Value
        End Set
    End Property
    Public Function ShouldSerializex01a5_AlarmThreshold26() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold26)
    End Function
    Public Sub Resetx01a5_AlarmThreshold26()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold26)
    End Sub

    ''' <summary>
    ''' Control 27 is x01a6: 408 + 2 × 7 = 422 in decimal.
    ''' </summary>
    <Description("AlarmControl 27"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01a6_AlarmControl27() As ULong
        Get
            ' The getter adds no formatting; display as text is left to CHexTypeConverter.
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl27)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl27) = Value
        End Set
    End Property
    Public Function ShouldSerializex01a6_AlarmControl27() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl27)
    End Function
    ''' <summary>
    ''' Reset affects AlarmControl27 only; other alarm entries keep their current values.
    ''' </summary>
    Public Sub Resetx01a6_AlarmControl27()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl27)
    End Sub

    ''' <summary>
    ''' Threshold 27 is x01a7, one above its control's prefix.
    ''' </summary>
    <Description("AlarmThreshold 27"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01a7_AlarmThreshold27() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold27)
        End Get
        Set(ByVal Value As ULong)
            ' This write and the ShouldSerialize check below use the same AlarmThreshold27 key, so
            ' the bold state follows the value just stored.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold27) = Value
        End Set
    End Property
    Public Function ShouldSerializex01a7_AlarmThreshold27() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold27)
    End Function
    Public Sub Resetx01a7_AlarmThreshold27()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold27)
    End Sub

    ''' <summary>
    ''' Control 28 is x01a8: 0x198 + 2 × 8 = 0x1a8.
    ''' </summary>
    <Description("AlarmControl 28"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01a8_AlarmControl28() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl28)
        End Get
        Set(ByVal Value As ULong)
            ' Editor and converter output both arrive here as a ULong before the store sees them.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl28) = Value
        End Set
    End Property
    ''' <summary>
    ''' Matched by name to x01a8_AlarmControl28. This method must stay Public or otherwise reachable
    ''' for the descriptor to find it.
    ''' </summary>
    Public Function ShouldSerializex01a8_AlarmControl28() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl28)
    End Function
    Public Sub Resetx01a8_AlarmControl28()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl28)
    End Sub

    ''' <summary>
    ''' Threshold 28 is x01a9 = 425 in decimal.
    ''' </summary>
    <Description("AlarmThreshold 28"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01a9_AlarmThreshold28() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold28)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold28) = Value
        End Set
    End Property
    Public Function ShouldSerializex01a9_AlarmThreshold28() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold28)
    End Function
    ''' <summary>
    ''' Restores AlarmThreshold28 through mParameters, leaving control 28 at x01a8 as it was.
    ''' </summary>
    Public Sub Resetx01a9_AlarmThreshold28()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold28)
    End Sub

    ''' <summary>
    ''' Control 29 is x01aa: 408 + 2 × 9 = 426 in decimal.
    ''' </summary>
    <Description("AlarmControl 29"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01aa_AlarmControl29() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl29)
        End Get
        Set(ByVal Value As ULong)
            ' Writes AlarmControl29 as given, with no link to threshold 29 enforced by this code.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl29) = Value
        End Set
    End Property
    Public Function ShouldSerializex01aa_AlarmControl29() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl29)
    End Function
    Public Sub Resetx01aa_AlarmControl29()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl29)
    End Sub

    ''' <summary>
    ''' Threshold 29 is x01ab. Like every threshold it has no CAlarmEditor, only the converter.
    ''' </summary>
    <Description("AlarmThreshold 29"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01ab_AlarmThreshold29() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold29)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold29) = Value
        End Set
    End Property
    Public Function ShouldSerializex01ab_AlarmThreshold29() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold29)
    End Function
    ''' <summary>
    ''' Same pattern as every Reset here: one key in, and mParameters decides the result.
    ''' </summary>
    Public Sub Resetx01ab_AlarmThreshold29()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold29)
    End Sub

    ''' <summary>
    ''' Control 30 is x01ac: 0x198 + 2 × 10 = 0x1ac, which is 428 in decimal.
    ''' </summary>
    <Description("AlarmControl 30"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01ac_AlarmControl30() As ULong
        Get
            ' Reads AlarmControl30 through the shared indexer on each access.
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl30)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl30) = Value
        End Set
    End Property
    ''' <summary>
    ''' False whenever AlarmControl30 still holds its default, so the grid shows the row in plain
    ''' text.
    ''' </summary>
    Public Function ShouldSerializex01ac_AlarmControl30() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl30)
    End Function
    Public Sub Resetx01ac_AlarmControl30()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl30)
    End Sub

    ''' <summary>
    ''' Threshold 30 is x01ad = 429 in decimal.
    ''' </summary>
    <Description("AlarmThreshold 30"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01ad_AlarmThreshold30() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold30)
        End Get
        Set(ByVal Value As ULong)
            ' Any value from 0 up to the ULong maximum is stored here without clamping.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold30) = Value
        End Set
    End Property
    Public Function ShouldSerializex01ad_AlarmThreshold30() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold30)
    End Function
    Public Sub Resetx01ad_AlarmThreshold30()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold30)
    End Sub

    ''' <summary>
    ''' Control 31 is x01ae: 408 + 2 × 11 = 430 in decimal.
    ''' </summary>
    <Description("AlarmControl 31"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01ae_AlarmControl31() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl31)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl31) = Value
        End Set
    End Property
    Public Function ShouldSerializex01ae_AlarmControl31() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl31)
    End Function
    ''' <summary>
    ''' Resets only AlarmControl31; threshold 31 at x01af keeps its value.
    ''' </summary>
    Public Sub Resetx01ae_AlarmControl31()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl31)
    End Sub

    ''' <summary>
    ''' Threshold 31 is x01af, the last prefix before x01b0.
    ''' </summary>
    <Description("AlarmThreshold 31"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01af_AlarmThreshold31() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold31)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold31) = Value
        End Set
    End Property
    Public Function ShouldSerializex01af_AlarmThreshold31() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold31)
    End Function
    Public Sub Resetx01af_AlarmThreshold31()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold31)
    End Sub

    ''' <summary>
    ''' Control 32 begins x01b0: 0x198 + 2 × 12 = 0x1b0.
    ''' </summary>
    <Description("AlarmControl 32"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01b0_AlarmControl32() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl32)
        End Get
        Set(ByVal Value As ULong)
            ' Stored directly under AlarmControl32; this class keeps no undo history of its own.
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl32) = Value
        End Set
    End Property
    Public Function ShouldSerializex01b0_AlarmControl32() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl32)
    End Function
    Public Sub Resetx01b0_AlarmControl32()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl32)
    End Sub

    ''' <summary>
    ''' Threshold 32 is x01b1 = 433 in decimal.
    ''' </summary>
    <Description("AlarmThreshold 32"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01b1_AlarmThreshold32() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold32)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold32) = Value
        End Set
    End Property
    ''' <summary>
    ''' The IsDefault comparison for AlarmThreshold32 is made by mParameters, not here.
    ''' </summary>
    Public Function ShouldSerializex01b1_AlarmThreshold32() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold32)
    End Function
    Public Sub Resetx01b1_AlarmThreshold32()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold32)
    End Sub

    ''' <summary>
    ''' Control 33 is x01b2: 408 + 2 × 13 = 434 in decimal.
    ''' </summary>
    <Description("AlarmControl 33"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01b2_AlarmControl33() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl33)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl33) = Value
        End Set
    End Property
    Public Function ShouldSerializex01b2_AlarmControl33() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl33)
    End Function
    Public Sub Resetx01b2_AlarmControl33()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl33)
    End Sub

    ''' <summary>
    ''' Threshold 33 is x01b3, paired with control 33 at x01b2.
    ''' </summary>
    <Description("AlarmThreshold 33"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01b3_AlarmThreshold33() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold33)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold33) = Value
        End Set
    End Property
    Public Function ShouldSerializex01b3_AlarmThreshold33() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold33)
    End Function
    Public Sub Resetx01b3_AlarmThreshold33()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold33)
    End Sub

    ''' <summary>
    ''' Control 34 is x01b4: 0x198 + 2 × 14 = 0x1b4.
    ''' </summary>
    <Description("AlarmControl 34"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01b4_AlarmControl34() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl34)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl34) = Value
        End Set
    End Property
    ''' <summary>
    ''' Bold state for control 34 follows IsDefault on each call, so it changes as soon as the
    ''' stored value does.
    ''' </summary>
    Public Function ShouldSerializex01b4_AlarmControl34() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl34)
    End Function
    Public Sub Resetx01b4_AlarmControl34()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl34)
    End Sub

    ''' <summary>
    ''' Threshold 34 is x01b5 = 437 in decimal.
    ''' </summary>
    <Description("AlarmThreshold 34"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01b5_AlarmThreshold34() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold34)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold34) = Value
        End Set
    End Property
    Public Function ShouldSerializex01b5_AlarmThreshold34() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold34)
    End Function
    Public Sub Resetx01b5_AlarmThreshold34()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold34)
    End Sub

    ''' <summary>
    ''' Control 35 is x01b6: 408 + 2 × 15 = 438 in decimal.
    ''' </summary>
    <Description("AlarmControl 35"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01b6_AlarmControl35() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl35)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl35) = Value
        End Set
    End Property
    Public Function ShouldSerializex01b6_AlarmControl35() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl35)
    End Function
    Public Sub Resetx01b6_AlarmControl35()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl35)
    End Sub

    ''' <summary>
    ''' Threshold 35 is x01b7, one above x01b6.
    ''' </summary>
    <Description("AlarmThreshold 35"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01b7_AlarmThreshold35() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold35)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold35) = Value
        End Set
    End Property
    Public Function ShouldSerializex01b7_AlarmThreshold35() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold35)
    End Function
    Public Sub Resetx01b7_AlarmThreshold35()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold35)
    End Sub

    ''' <summary>
    ''' Control 36 is x01b8: 0x198 + 2 × 16 = 0x1b8.
    ''' </summary>
    <Description("AlarmControl 36"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01b8_AlarmControl36() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl36)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl36) = Value
        End Set
    End Property
    Public Function ShouldSerializex01b8_AlarmControl36() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl36)
    End Function
    Public Sub Resetx01b8_AlarmControl36()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl36)
    End Sub

    ''' <summary>
    ''' Threshold 36 is x01b9 = 441 in decimal.
    ''' </summary>
    <Description("AlarmThreshold 36"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01b9_AlarmThreshold36() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold36)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold36) = Value
        End Set
    End Property
    Public Function ShouldSerializex01b9_AlarmThreshold36() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold36)
    End Function
    Public Sub Resetx01b9_AlarmThreshold36()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold36)
    End Sub

    ''' <summary>
    ''' Control 37 is x01ba: 408 + 2 × 17 = 442 in decimal.
    ''' </summary>
    <Description("AlarmControl 37"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01ba_AlarmControl37() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl37)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl37) = Value
        End Set
    End Property
    Public Function ShouldSerializex01ba_AlarmControl37() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl37)
    End Function
    Public Sub Resetx01ba_AlarmControl37()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl37)
    End Sub

    ''' <summary>
    ''' Threshold 37 is x01bb, paired with control 37 at x01ba.
    ''' </summary>
    <Description("AlarmThreshold 37"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01bb_AlarmThreshold37() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold37)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold37) = Value
        End Set
    End Property
    Public Function ShouldSerializex01bb_AlarmThreshold37() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold37)
    End Function
    Public Sub Resetx01bb_AlarmThreshold37()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold37)
    End Sub

    ''' <summary>
    ''' Control 38 is x01bc: 0x198 + 2 × 18 = 0x1bc.
    ''' </summary>
    <Description("AlarmControl 38"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01bc_AlarmControl38() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl38)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl38) = Value
        End Set
    End Property
    Public Function ShouldSerializex01bc_AlarmControl38() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl38)
    End Function
    Public Sub Resetx01bc_AlarmControl38()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl38)
    End Sub

    ''' <summary>
    ''' Threshold 38 is x01bd = 445 in decimal.
    ''' </summary>
    <Description("AlarmThreshold 38"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01bd_AlarmThreshold38() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold38)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold38) = Value
        End Set
    End Property
    Public Function ShouldSerializex01bd_AlarmThreshold38() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold38)
    End Function
    Public Sub Resetx01bd_AlarmThreshold38()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold38)
    End Sub

    ''' <summary>
    ''' Control 39 is x01be: 408 + 2 × 19 = 446 in decimal.
    ''' </summary>
    <Description("AlarmControl 39"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01be_AlarmControl39() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl39)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl39) = Value
        End Set
    End Property
    Public Function ShouldSerializex01be_AlarmControl39() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl39)
    End Function
    Public Sub Resetx01be_AlarmControl39()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl39)
    End Sub

    ''' <summary>
    ''' Threshold 39 is x01bf, the last prefix before the x01c0 range.
    ''' </summary>
    <Description("AlarmThreshold 39"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01bf_AlarmThreshold39() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold39)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold39) = Value
        End Set
    End Property
    Public Function ShouldSerializex01bf_AlarmThreshold39() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold39)
    End Function
    Public Sub Resetx01bf_AlarmThreshold39()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold39)
    End Sub

    ''' <summary>
    ''' Control 40 starts x01c0: 0x198 + 2 × 20 = 0x1c0, which is 448 in decimal.
    ''' </summary>
    <Description("AlarmControl 40"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01c0_AlarmControl40() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl40)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl40) = Value
        End Set
    End Property
    Public Function ShouldSerializex01c0_AlarmControl40() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl40)
    End Function
    Public Sub Resetx01c0_AlarmControl40()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl40)
    End Sub

    ''' <summary>
    ''' Threshold 40 is x01c1 = 449 in decimal.
    ''' </summary>
    <Description("AlarmThreshold 40"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01c1_AlarmThreshold40() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold40)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold40) = Value
        End Set
    End Property
    Public Function ShouldSerializex01c1_AlarmThreshold40() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold40)
    End Function
    Public Sub Resetx01c1_AlarmThreshold40()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold40)
    End Sub

    ''' <summary>
    ''' Control 41 is x01c2: 408 + 2 × 21 = 450 in decimal.
    ''' </summary>
    <Description("AlarmControl 41"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01c2_AlarmControl41() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl41)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl41) = Value
        End Set
    End Property
    Public Function ShouldSerializex01c2_AlarmControl41() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl41)
    End Function
    Public Sub Resetx01c2_AlarmControl41()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl41)
    End Sub

    ''' <summary>
    ''' Threshold 41 is x01c3, paired with control 41 at x01c2.
    ''' </summary>
    <Description("AlarmThreshold 41"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01c3_AlarmThreshold41() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold41)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold41) = Value
        End Set
    End Property
    Public Function ShouldSerializex01c3_AlarmThreshold41() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold41)
    End Function
    Public Sub Resetx01c3_AlarmThreshold41()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold41)
    End Sub

    ''' <summary>
    ''' Control 42 is x01c4: 0x198 + 2 × 22 = 0x1c4.
    ''' </summary>
    <Description("AlarmControl 42"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01c4_AlarmControl42() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl42)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl42) = Value
        End Set
    End Property
    Public Function ShouldSerializex01c4_AlarmControl42() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl42)
    End Function
    Public Sub Resetx01c4_AlarmControl42()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl42)
    End Sub

    ''' <summary>
    ''' Threshold 42 is x01c5 = 453 in decimal.
    ''' </summary>
    <Description("AlarmThreshold 42"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01c5_AlarmThreshold42() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold42)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold42) = Value
        End Set
    End Property
    Public Function ShouldSerializex01c5_AlarmThreshold42() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold42)
    End Function
    Public Sub Resetx01c5_AlarmThreshold42()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmThreshold42)
    End Sub

    ''' <summary>
    ''' Control 43 is x01c6: 408 + 2 × 23 = 454 in decimal, the last control in this file.
    ''' </summary>
    <Description("AlarmControl 43"), _
     Category("07 - Alarms"), _
     Editor(GetType(CAlarmEditor), GetType(System.Drawing.Design.UITypeEditor)), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01c6_AlarmControl43() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl43)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmControl43) = Value
        End Set
    End Property
    Public Function ShouldSerializex01c6_AlarmControl43() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmControl43)
    End Function
    Public Sub Resetx01c6_AlarmControl43()
        Me.mParameters.Reset(CProtocol.eParameters.AlarmControl43)
    End Sub

    ''' <summary>
    ''' Threshold 43 is x01c7 = 455 in decimal. Counting from x0198 at 408, that makes it the 48th
    ''' property here: 24 controls and 24 thresholds.
    ''' </summary>
    <Description("AlarmThreshold 43"), _
     Category("07 - Alarms"), _
     TypeConverter(GetType(CHexTypeConverter))> _
     Public Property x01c7_AlarmThreshold43() As ULong
        Get
            Return Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold43)
        End Get
        Set(ByVal Value As ULong)
            Me.mParameters.Parameter(CProtocol.eParameters.AlarmThreshold43) = Value
        End Set
    End Property
    ''' <summary>
    ''' Matched by name to x01c7_AlarmThreshold43. As with the others, the grid's bold display for
    ''' this row follows IsDefault for AlarmThreshold43.
    ''' </summary>
    Public Function ShouldSerializex01c7_AlarmThreshold43() As Boolean
        Return Not Me.mParameters.IsDefault(CProtocol.eParameters.AlarmThreshold43)
    End Function

End Class
