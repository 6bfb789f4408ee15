Imports System.ComponentModel
Imports System.Drawing.Design
Imports EllaNex.Configuration

Partial Public Class CConfigAll
    Inherits EllaNex.Utilities.CFriendlyTypeDescriptor

#Region "Member Variables"
#End Region

#Region "Actions"
#Region "Action 106"
    ''' <summary>
    ''' The two-digit prefix in the category name sets the category order when the grid sorts by
    ''' text. With one digit, "10" would sort before "6". The hex type converter only changes how
    ''' the value is shown and parsed in the grid; the stored value stays a ULong.
    ''' </summary>
    <Description("Action 106"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x016a_Action106() As ULong
        Get
            ' This index must be the same in the getter, setter, ShouldSerialize and Reset
            ' members, and must match the hex prefix of the property name (&H16A is 362). If only
            ' one of them is changed, the grid shows one parameter but saves or resets another.
            Return mParameters.Parameter(&H16A)
        End Get
        Set(ByVal Value As ULong)
            ' The value goes straight into the shared table, so any other view over the same
            ' CParameters object sees it at once.
            mParameters.Parameter(&H16A) = Value
        End Set
    End Property

    ''' <summary>
    ''' The property grid and the designer serializer find this method through reflection, by the
    ''' name "ShouldSerialize" followed by the exact property name. If the property is renamed
    ''' without renaming this method, the check silently stops applying. A False result shows the
    ''' value in normal weight and leaves it out when saving.
    ''' </summary>
    Public Function ShouldSerializex016a_Action106() As Boolean
        ' This compares against the table's default rather than a value held here. A value edited
        ' back to its default by hand therefore also stops being saved.
        Return Not mParameters.IsDefault(&H16A)
    End Function

    ''' <summary>
    ''' This is found by name in the same way as ShouldSerialize. It enables Reset in the grid's
    ''' context menu for this property only. Renaming the property without renaming this method
    ''' removes that menu entry.
    ''' </summary>
    Public Sub Resetx016a_Action106()
        ' The reset goes through the table, so the default comes from CParameters and not from
        ' this class. ShouldSerialize then reads the same table on the next check.
        mParameters.Reset(&H16A)
    End Sub
#End Region

#Region "Action 107"
    ''' <summary>
    ''' Same pattern as Action 106 at index &amp;H16B (363). Actions 106 to 127 all sit at action
    ''' number plus 256, for example 107 + 256 = 363.
    ''' </summary>
    <Description("Action 107"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x016b_Action107() As ULong
        Get
            ' &H16B works out as 1 × 256 + 6 × 16 + 11 = 363, one above Action 106's 362, so
            ' consecutive actions read consecutive table slots.
            Return mParameters.Parameter(&H16B)
        End Get
        Set(ByVal Value As ULong)
            ' The grid reaches this setter only after the converter has produced a ULong, so text
            ' that cannot be parsed never reaches the table.
            mParameters.Parameter(&H16B) = Value
        End Set
    End Property

    ''' <summary>
    ''' The name must repeat x016b_Action107 character for character. A single wrong hex digit is
    ''' enough for the grid to stop finding this method.
    ''' </summary>
    Public Function ShouldSerializex016b_Action107() As Boolean
        ' If this literal were left at &H16A, Action 107 would show as changed whenever Action 106
        ' changed, and not when its own value did.
        Return Not mParameters.IsDefault(&H16B)
    End Function

    Public Sub Resetx016b_Action107()
        ' After this call the getter above reads slot 363 again, so the grid shows the table's
        ' default without any copy of it being kept in this class.
        mParameters.Reset(&H16B)
    End Sub
#End Region

#Region "Action 108"
    ''' <summary>
    ''' The category text must equal "06 - Actions" exactly, spaces included. Any other spelling
    ''' makes the grid open a separate group for this one entry.
    ''' </summary>
    <Description("Action 108"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x016c_Action108() As ULong
        Get
            ' &H16C is 364, which is 108 + 256.
            Return mParameters.Parameter(&H16C)
        End Get
        Set(ByVal Value As ULong)
            ' A ULong spans 0 to 18446744073709551615, so any value the editor or converter hands
            ' over fits here as it is.
            mParameters.Parameter(&H16C) = Value
        End Set
    End Property

    Public Function ShouldSerializex016c_Action108() As Boolean
        ' Slot 364 is asked here, the same one the getter and setter use, so the weight shown in
        ' the grid and the saved data describe the same value.
        Return Not mParameters.IsDefault(&H16C)
    End Function

    Public Sub Resetx016c_Action108()
        mParameters.Reset(&H16C)
    End Sub
#End Region

#Region "Action 109"
    ''' <summary>
    ''' CActionEditor is registered as the UITypeEditor, so the grid gives that editor the ULong
    ''' from the getter and writes the editor's result back through the setter.
    ''' </summary>
    <Description("Action 109"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x016d_Action109() As ULong
        Get
            ' &H16D is 365, which is 109 + 256.
            Return mParameters.Parameter(&H16D)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H16D) = Value
        End Set
    End Property

    ''' <summary>
    ''' Because a ShouldSerialize method exists, the grid enables Reset only while it returns True,
    ''' that is, while slot 365 differs from its default.
    ''' </summary>
    Public Function ShouldSerializex016d_Action109() As Boolean
        Return Not mParameters.IsDefault(&H16D)
    End Function

    Public Sub Resetx016d_Action109()
        ' The index alone tells the table which slot to restore. No value is passed, so a wrong
        ' literal here would silently restore a different action.
        mParameters.Reset(&H16D)
    End Sub
#End Region

#Region "Action 110"
    ''' <summary>
    ''' The order of these attributes carries no meaning. The grid looks up each one by its type,
    ''' not by its position in the list.
    ''' </summary>
    <Description("Action 110"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x016e_Action110() As ULong
        Get
            ' &H16E is 366, which is 110 + 256.
            Return mParameters.Parameter(&H16E)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H16E) = Value
        End Set
    End Property

    Public Function ShouldSerializex016e_Action110() As Boolean
        ' Nothing here caches the answer. Each call asks the table again, so the result follows
        ' edits made to slot 366 from anywhere.
        Return Not mParameters.IsDefault(&H16E)
    End Function

    Public Sub Resetx016e_Action110()
        mParameters.Reset(&H16E)
    End Sub
#End Region

#Region "Action 111"
    ''' <summary>
    ''' The Description text is what the grid shows in its help pane when this entry is selected.
    ''' </summary>
    <Description("Action 111"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x016f_Action111() As ULong
        Get
            ' &H16F is 367, the last slot before the low hex digit wraps from F to 0 at Action
            ' 112.
            Return mParameters.Parameter(&H16F)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H16F) = Value
        End Set
    End Property

    Public Function ShouldSerializex016f_Action111() As Boolean
        ' Slot 367 is checked here. It must stay paired with the getter's literal, or bold display
        ' and saving would follow another action.
        Return Not mParameters.IsDefault(&H16F)
    End Function

    Public Sub Resetx016f_Action111()
        mParameters.Reset(&H16F)
    End Sub
#End Region

#Region "Action 112"
    ''' <summary>
    ''' The name prefix x0170 follows x016f, so an alphabetical sort in the grid keeps index order
    ''' across the step from &amp;H16F to &amp;H170. The lowercase hex digits with four-digit zero
    ''' padding keep that order. A shorter prefix such as x170 would sort differently.
    ''' </summary>
    <Description("Action 112"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0170_Action112() As ULong
        Get
            ' &H170 is 368, which is 112 + 256, so this entry still follows the first run of
            ' indices.
            Return mParameters.Parameter(&H170)
        End Get
        Set(ByVal Value As ULong)
            ' Slot 368 is written here. The getter above and the two members below must keep &H170
            ' as well.
            mParameters.Parameter(&H170) = Value
        End Set
    End Property

    Public Function ShouldSerializex0170_Action112() As Boolean
        ' IsDefault receives 368, the same slot the getter reads, so what the grid draws and what
        ' it saves refer to one value.
        Return Not mParameters.IsDefault(&H170)
    End Function

    Public Sub Resetx0170_Action112()
        mParameters.Reset(&H170)
    End Sub
#End Region

#Region "Action 113"
    ''' <summary>
    ''' These attributes are the same on every action entry. Only the Description text and the hex
    ''' literals in the four members differ from one entry to the next.
    ''' </summary>
    <Description("Action 113"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0171_Action113() As ULong
        Get
            ' &H171 is 369, which is 113 + 256.
            Return mParameters.Parameter(&H171)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H171) = Value
        End Set
    End Property

    Public Function ShouldSerializex0171_Action113() As Boolean
        ' Slot 369 is the only index passed here, so whether another action sits at its default
        ' plays no part in this answer.
        Return Not mParameters.IsDefault(&H171)
    End Function

    Public Sub Resetx0171_Action113()
        mParameters.Reset(&H171)
    End Sub
#End Region

#Region "Action 114"
    ''' <summary>
    ''' x0172 sorts between x0171 and x0173 because every prefix has the same width of four hex
    ''' digits.
    ''' </summary>
    <Description("Action 114"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0172_Action114() As ULong
        Get
            ' &H172 is 370, which is 114 + 256.
            Return mParameters.Parameter(&H172)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H172) = Value
        End Set
    End Property

    Public Function ShouldSerializex0172_Action114() As Boolean
        Return Not mParameters.IsDefault(&H172)
    End Function

    Public Sub Resetx0172_Action114()
        mParameters.Reset(&H172)
    End Sub
#End Region

#Region "Action 115"
    <Description("Action 115"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0173_Action115() As ULong
        Get
            ' &H173 is 371. As a hex literal without a type suffix it is an Integer in Visual
            ' Basic, and 371 lies well inside that range.
            Return mParameters.Parameter(&H173)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H173) = Value
        End Set
    End Property

    Public Function ShouldSerializex0173_Action115() As Boolean
        ' The literal here must stay &H173 so that the check concerns the same slot 371 the getter
        ' reads.
        Return Not mParameters.IsDefault(&H173)
    End Function

    Public Sub Resetx0173_Action115()
        mParameters.Reset(&H173)
    End Sub
#End Region

#Region "Action 116"
    <Description("Action 116"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0174_Action116() As ULong
        Get
            ' &H174 is 372, which is 116 + 256.
            Return mParameters.Parameter(&H174)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H174) = Value
        End Set
    End Property

    Public Function ShouldSerializex0174_Action116() As Boolean
        ' Slot 372 decides the result. If the table reports it as default, the grid shows Action
        ' 116 in normal weight.
        Return Not mParameters.IsDefault(&H174)
    End Function

    Public Sub Resetx0174_Action116()
        mParameters.Reset(&H174)
    End Sub
#End Region

#Region "Action 117"
    <Description("Action 117"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0175_Action117() As ULong
        Get
            ' &H175 is 373, which is 117 + 256.
            Return mParameters.Parameter(&H175)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H175) = Value
        End Set
    End Property

    Public Function ShouldSerializex0175_Action117() As Boolean
        ' Nothing in this class records that a value was changed. The answer comes only from
        ' asking the table about slot 373.
        Return Not mParameters.IsDefault(&H175)
    End Function

    Public Sub Resetx0175_Action117()
        mParameters.Reset(&H175)
    End Sub
#End Region

#Region "Action 118"
    <Description("Action 118"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0176_Action118() As ULong
        Get
            ' &H176 is 374, which is 118 + 256.
            Return mParameters.Parameter(&H176)
        End Get
        Set(ByVal Value As ULong)
            ' The property has both Get and Set, so the grid treats it as editable. Without this
            ' Set block the entry would appear read-only.
            mParameters.Parameter(&H176) = Value
        End Set
    End Property

    Public Function ShouldSerializex0176_Action118() As Boolean
        Return Not mParameters.IsDefault(&H176)
    End Function

    Public Sub Resetx0176_Action118()
        mParameters.Reset(&H176)
    End Sub
#End Region

#Region "Action 119"
    <Description("Action 119"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0177_Action119() As ULong
        Get
            ' &H177 is 375, which is 119 + 256.
            Return mParameters.Parameter(&H177)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H177) = Value
        End Set
    End Property

    ''' <summary>
    ''' The grid expects exactly this shape: no parameters and a Boolean result. A version taking a
    ''' parameter would not be recognised for Action 119.
    ''' </summary>
    Public Function ShouldSerializex0177_Action119() As Boolean
        Return Not mParameters.IsDefault(&H177)
    End Function

    Public Sub Resetx0177_Action119()
        mParameters.Reset(&H177)
    End Sub
#End Region

#Region "Action 120"
    <Description("Action 120"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0178_Action120() As ULong
        Get
            ' &H178 is 376, which is 120 + 256.
            Return mParameters.Parameter(&H178)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H178) = Value
        End Set
    End Property

    Public Function ShouldSerializex0178_Action120() As Boolean
        Return Not mParameters.IsDefault(&H178)
    End Function

    ''' <summary>
    ''' A Reset method counts for the grid only when it is a Sub without parameters, as here, and
    ''' its name ends in the exact property name x0178_Action120.
    ''' </summary>
    Public Sub Resetx0178_Action120()
        mParameters.Reset(&H178)
    End Sub
#End Region

#Region "Action 121"
    ''' <summary>
    ''' With both a TypeConverter and an Editor set, typed text passes through the converter while
    ''' CActionEditor returns a value itself. Either way the result lands in the setter below.
    ''' </summary>
    <Description("Action 121"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0179_Action121() As ULong
        Get
            ' &H179 is 377, which is 121 + 256.
            Return mParameters.Parameter(&H179)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H179) = Value
        End Set
    End Property

    Public Function ShouldSerializex0179_Action121() As Boolean
        Return Not mParameters.IsDefault(&H179)
    End Function

    Public Sub Resetx0179_Action121()
        mParameters.Reset(&H179)
    End Sub
#End Region

#Region "Action 122"
    <Description("Action 122"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x017a_Action122() As ULong
        Get
            ' &H17A is 378, which is 122 + 256. The name prefix writes the same digit A in
            ' lowercase as x017a.
            Return mParameters.Parameter(&H17A)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H17A) = Value
        End Set
    End Property

    Public Function ShouldSerializex017a_Action122() As Boolean
        ' Slot 378 here. The lowercase name prefix and the uppercase literal differ only in letter
        ' case, not in value.
        Return Not mParameters.IsDefault(&H17A)
    End Function

    Public Sub Resetx017a_Action122()
        mParameters.Reset(&H17A)
    End Sub
#End Region

#Region "Action 123"
    <Description("Action 123"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x017b_Action123() As ULong
        Get
            ' &H17B is 379, which is 123 + 256.
            Return mParameters.Parameter(&H17B)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H17B) = Value
        End Set
    End Property

    Public Function ShouldSerializex017b_Action123() As Boolean
        ' Asking slot 379 keeps this check in step with the getter and setter of Action 123.
        Return Not mParameters.IsDefault(&H17B)
    End Function

    Public Sub Resetx017b_Action123()
        mParameters.Reset(&H17B)
    End Sub
#End Region

#Region "Action 124"
    <Description("Action 124"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x017c_Action124() As ULong
        Get
            ' &H17C is 380, which is 124 + 256.
            Return mParameters.Parameter(&H17C)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H17C) = Value
        End Set
    End Property

    Public Function ShouldSerializex017c_Action124() As Boolean
        ' Slot 380 is checked. An entry whose four literals disagree would show one value but save
        ' or reset another.
        Return Not mParameters.IsDefault(&H17C)
    End Function

    Public Sub Resetx017c_Action124()
        mParameters.Reset(&H17C)
    End Sub
#End Region

#Region "Action 125"
    <Description("Action 125"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x017d_Action125() As ULong
        Get
            ' &H17D is 381, which is 125 + 256.
            Return mParameters.Parameter(&H17D)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H17D) = Value
        End Set
    End Property

    Public Function ShouldSerializex017d_Action125() As Boolean
        ' Slot 381 here, in step with the getter and setter above.
        Return Not mParameters.IsDefault(&H17D)
    End Function

    Public Sub Resetx017d_Action125()
        mParameters.Reset(&H17D)
    End Sub
#End Region

#Region "Action 126"
    <Description("Action 126"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x017e_Action126() As ULong
        Get
            ' &H17E is 382, which is 126 + 256, one slot below the end of the first run.
            Return mParameters.Parameter(&H17E)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H17E) = Value
        End Set
    End Property

    Public Function ShouldSerializex017e_Action126() As Boolean
        ' Slot 382 here. Its neighbour Action 127 at 383 is the last slot the first run checks.
        Return Not mParameters.IsDefault(&H17E)
    End Function

    Public Sub Resetx017e_Action126()
        mParameters.Reset(&H17E)
    End Sub
#End Region

#Region "Action 127"
    ''' <summary>
    ''' This is the last entry of the first run: &amp;H17F is 383, which is 127 + 256.
    ''' </summary>
    <Description("Action 127"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x017f_Action127() As ULong
        Get
            ' The index here is &H17F, and the next action jumps to &H240. Anything written to
            ' indices 384 to 575 is not exposed by this class.
            Return mParameters.Parameter(&H17F)
        End Get
        Set(ByVal Value As ULong)
            ' Slot 383 is the highest index the first run writes. No setter in this class writes
            ' 384.
            mParameters.Parameter(&H17F) = Value
        End Set
    End Property

    Public Function ShouldSerializex017f_Action127() As Boolean
        ' Slot 383 here. The next ShouldSerialize method checks 576, not 384.
        Return Not mParameters.IsDefault(&H17F)
    End Function

    Public Sub Resetx017f_Action127()
        mParameters.Reset(&H17F)
    End Sub
#End Region

#Region "Action 128"
    ''' <summary>
    ''' The indices jump here from &amp;H17F (383) to &amp;H240 (576), while the action numbers
    ''' continue without a break. From this point on, the index is the action number plus 448, for
    ''' example 128 + 448 = 576. A single offset cannot turn action numbers into indices across the
    ''' whole list.
    ''' </summary>
    <Description("Action 128"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0240_Action128() As ULong
        Get
            ' &H240 is 576. The property name prefix x0240 still sorts after x017f, so the grid
            ' keeps this entry after Action 127 when sorted alphabetically.
            Return mParameters.Parameter(&H240)
        End Get
        Set(ByVal Value As ULong)
            ' Slot 576 is the first of the second run. 576 − 128 = 448 confirms the new offset
            ' that every entry below uses.
            mParameters.Parameter(&H240) = Value
        End Set
    End Property

    Public Function ShouldSerializex0240_Action128() As Boolean
        ' IsDefault gets 576 here. Writing 384, as if the first run simply went on, would check a
        ' slot that no property in this class shows.
        Return Not mParameters.IsDefault(&H240)
    End Function

    Public Sub Resetx0240_Action128()
        ' Reset must use 576 as well. With 384 here the grid's Reset would leave Action 128
        ' unchanged.
        mParameters.Reset(&H240)
    End Sub
#End Region

#Region "Action 129"
    ''' <summary>
    ''' This uses the second run: &amp;H241 is 577, which is 129 + 448.
    ''' </summary>
    <Description("Action 129"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0241_Action129() As ULong
        Get
            ' Worked check: &H241 = 2 × 256 + 4 × 16 + 1 = 577.
            Return mParameters.Parameter(&H241)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H241) = Value
        End Set
    End Property

    Public Function ShouldSerializex0241_Action129() As Boolean
        ' Slot 577 is checked here, matching the getter and setter of Action 129.
        Return Not mParameters.IsDefault(&H241)
    End Function

    Public Sub Resetx0241_Action129()
        mParameters.Reset(&H241)
    End Sub
#End Region

#Region "Action 130"
    <Description("Action 130"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0242_Action130() As ULong
        Get
            ' &H242 is 578, which is 130 + 448.
            Return mParameters.Parameter(&H242)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H242) = Value
        End Set
    End Property

    Public Function ShouldSerializex0242_Action130() As Boolean
        ' Slot 578 here. Using the first run's rule instead, 130 + 256 = 386, would point into the
        ' range this class does not show.
        Return Not mParameters.IsDefault(&H242)
    End Function

    Public Sub Resetx0242_Action130()
        mParameters.Reset(&H242)
    End Sub
#End Region

#Region "Action 131"
    <Description("Action 131"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0243_Action131() As ULong
        Get
            ' &H243 is 579, which is 131 + 448.
            Return mParameters.Parameter(&H243)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H243) = Value
        End Set
    End Property

    Public Function ShouldSerializex0243_Action131() As Boolean
        ' Slot 579 here, the same as the getter and setter above.
        Return Not mParameters.IsDefault(&H243)
    End Function

    Public Sub Resetx0243_Action131()
        mParameters.Reset(&H243)
    End Sub
#End Region

#Region "Action 132"
    <Description("Action 132"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0244_Action132() As ULong
        Get
            ' &H244 is 580, which is 132 + 448.
            Return mParameters.Parameter(&H244)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H244) = Value
        End Set
    End Property

    Public Function ShouldSerializex0244_Action132() As Boolean
        ' Slot 580 decides whether Action 132 is drawn in bold and saved.
        Return Not mParameters.IsDefault(&H244)
    End Function

    Public Sub Resetx0244_Action132()
        mParameters.Reset(&H244)
    End Sub
#End Region

#Region "Action 133"
    <Description("Action 133"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0245_Action133() As ULong
        Get
            ' &H245 is 581, which is 133 + 448.
            Return mParameters.Parameter(&H245)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H245) = Value
        End Set
    End Property

    Public Function ShouldSerializex0245_Action133() As Boolean
        ' Slot 581 here. Each call asks the table afresh, so a change made elsewhere shows up the
        ' next time the grid asks.
        Return Not mParameters.IsDefault(&H245)
    End Function

    Public Sub Resetx0245_Action133()
        mParameters.Reset(&H245)
    End Sub
#End Region

#Region "Action 134"
    <Description("Action 134"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0246_Action134() As ULong
        Get
            ' &H246 is 582, which is 134 + 448.
            Return mParameters.Parameter(&H246)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H246) = Value
        End Set
    End Property

    Public Function ShouldSerializex0246_Action134() As Boolean
        ' Slot 582 here, in step with the other three members of Action 134.
        Return Not mParameters.IsDefault(&H246)
    End Function

    Public Sub Resetx0246_Action134()
        mParameters.Reset(&H246)
    End Sub
#End Region

#Region "Action 135"
    <Description("Action 135"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0247_Action135() As ULong
        Get
            ' &H247 is 583, which is 135 + 448.
            Return mParameters.Parameter(&H247)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H247) = Value
        End Set
    End Property

    Public Function ShouldSerializex0247_Action135() As Boolean
        ' Slot 583 is checked. A value that differs from its default makes this return True, so
        ' Reset stays enabled for this entry.
        Return Not mParameters.IsDefault(&H247)
    End Function

    Public Sub Resetx0247_Action135()
        mParameters.Reset(&H247)
    End Sub
#End Region

#Region "Action 136"
    <Description("Action 136"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0248_Action136() As ULong
        Get
            ' &H248 is 584, which is 136 + 448.
            Return mParameters.Parameter(&H248)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H248) = Value
        End Set
    End Property

    Public Function ShouldSerializex0248_Action136() As Boolean
        ' Slot 584 here, matching the getter and setter above.
        Return Not mParameters.IsDefault(&H248)
    End Function

    Public Sub Resetx0248_Action136()
        mParameters.Reset(&H248)
    End Sub
#End Region

#Region "Action 137"
    <Description("Action 137"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0249_Action137() As ULong
        Get
            ' &H249 is 585, which is 137 + 448.
            Return mParameters.Parameter(&H249)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H249) = Value
        End Set
    End Property

    Public Function ShouldSerializex0249_Action137() As Boolean
        ' Slot 585 here. The next entry's check moves to 586.
        Return Not mParameters.IsDefault(&H249)
    End Function

    Public Sub Resetx0249_Action137()
        mParameters.Reset(&H249)
    End Sub
#End Region

#Region "Action 138"
    ''' <summary>
    ''' The name prefix uses lowercase hex, x024a, while the literal uses &amp;H24A. Both mean 586,
    ''' which is 138 + 448. Only the literal in the four members decides which parameter is read or
    ''' written.
    ''' </summary>
    <Description("Action 138"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x024a_Action138() As ULong
        Get
            ' Slot 586 is read here, the value given by the literal regardless of how the name
            ' prefix is written.
            Return mParameters.Parameter(&H24A)
        End Get
        Set(ByVal Value As ULong)
            ' The same slot 586 is written, so a value typed for Action 138 reads back unchanged
            ' through the getter.
            mParameters.Parameter(&H24A) = Value
        End Set
    End Property

    Public Function ShouldSerializex024a_Action138() As Boolean
        ' Slot 586 here as well, keeping the grid's bold marking tied to Action 138.
        Return Not mParameters.IsDefault(&H24A)
    End Function

    Public Sub Resetx024a_Action138()
        mParameters.Reset(&H24A)
    End Sub
#End Region

#Region "Action 139"
    <Description("Action 139"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x024b_Action139() As ULong
        Get
            ' &H24B is 587, which is 139 + 448.
            Return mParameters.Parameter(&H24B)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H24B) = Value
        End Set
    End Property

    Public Function ShouldSerializex024b_Action139() As Boolean
        ' Slot 587 here, matching the getter and setter.
        Return Not mParameters.IsDefault(&H24B)
    End Function

    Public Sub Resetx024b_Action139()
        mParameters.Reset(&H24B)
    End Sub
#End Region

#Region "Action 140"
    <Description("Action 140"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x024c_Action140() As ULong
        Get
            ' &H24C is 588, which is 140 + 448.
            Return mParameters.Parameter(&H24C)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H24C) = Value
        End Set
    End Property

    Public Function ShouldSerializex024c_Action140() As Boolean
        ' Slot 588 decides whether Action 140 is saved.
        Return Not mParameters.IsDefault(&H24C)
    End Function

    Public Sub Resetx024c_Action140()
        mParameters.Reset(&H24C)
    End Sub
#End Region

#Region "Action 141"
    <Description("Action 141"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x024d_Action141() As ULong
        Get
            ' &H24D is 589, which is 141 + 448.
            Return mParameters.Parameter(&H24D)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H24D) = Value
        End Set
    End Property

    Public Function ShouldSerializex024d_Action141() As Boolean
        ' Slot 589 here, in step with the other members of Action 141.
        Return Not mParameters.IsDefault(&H24D)
    End Function

    Public Sub Resetx024d_Action141()
        mParameters.Reset(&H24D)
    End Sub
#End Region

#Region "Action 142"
    <Description("Action 142"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x024e_Action142() As ULong
        Get
            ' &H24E is 590, which is 142 + 448.
            Return mParameters.Parameter(&H24E)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H24E) = Value
        End Set
    End Property

    Public Function ShouldSerializex024e_Action142() As Boolean
        ' Slot 590 here. Reset below restores this same slot.
        Return Not mParameters.IsDefault(&H24E)
    End Function

    Public Sub Resetx024e_Action142()
        mParameters.Reset(&H24E)
    End Sub
#End Region

#Region "Action 143"
    <Description("Action 143"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x024f_Action143() As ULong
        Get
            ' &H24F is 591, which is 143 + 448, the last slot before the low digit wraps to 0 at
            ' &H250.
            Return mParameters.Parameter(&H24F)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H24F) = Value
        End Set
    End Property

    Public Function ShouldSerializex024f_Action143() As Boolean
        ' Slot 591 here, matching the getter and setter of Action 143.
        Return Not mParameters.IsDefault(&H24F)
    End Function

    Public Sub Resetx024f_Action143()
        mParameters.Reset(&H24F)
    End Sub
#End Region

#Region "Action 144"
    ''' <summary>
    ''' The step from x024f to x0250 keeps the sort order, in the same way as the step from x016f to
    ''' x0170 in the first run.
    ''' </summary>
    <Description("Action 144"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0250_Action144() As ULong
        Get
            ' &H250 is 592, which is 144 + 448.
            Return mParameters.Parameter(&H250)
        End Get
        Set(ByVal Value As ULong)
            ' The setter writes slot 592, the same slot the getter reads.
            mParameters.Parameter(&H250) = Value
        End Set
    End Property

    Public Function ShouldSerializex0250_Action144() As Boolean
        ' Slot 592 here. Reset below passes the same literal, so resetting turns this check back
        ' to False.
        Return Not mParameters.IsDefault(&H250)
    End Function

    Public Sub Resetx0250_Action144()
        mParameters.Reset(&H250)
    End Sub
#End Region

#Region "Action 145"
    <Description("Action 145"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0251_Action145() As ULong
        Get
            ' &H251 is 593, which is 145 + 448.
            Return mParameters.Parameter(&H251)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H251) = Value
        End Set
    End Property

    Public Function ShouldSerializex0251_Action145() As Boolean
        ' Slot 593 here, in step with the getter and setter.
        Return Not mParameters.IsDefault(&H251)
    End Function

    Public Sub Resetx0251_Action145()
        mParameters.Reset(&H251)
    End Sub
#End Region

#Region "Action 146"
    <Description("Action 146"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0252_Action146() As ULong
        Get
            ' &H252 is 594, which is 146 + 448.
            Return mParameters.Parameter(&H252)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H252) = Value
        End Set
    End Property

    Public Function ShouldSerializex0252_Action146() As Boolean
        ' Slot 594 decides the bold marking and saving of Action 146.
        Return Not mParameters.IsDefault(&H252)
    End Function

    Public Sub Resetx0252_Action146()
        mParameters.Reset(&H252)
    End Sub
#End Region

#Region "Action 147"
    <Description("Action 147"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0253_Action147() As ULong
        Get
            ' &H253 is 595, which is 147 + 448.
            Return mParameters.Parameter(&H253)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H253) = Value
        End Set
    End Property

    Public Function ShouldSerializex0253_Action147() As Boolean
        ' Slot 595 here, matching the other members of Action 147.
        Return Not mParameters.IsDefault(&H253)
    End Function

    Public Sub Resetx0253_Action147()
        mParameters.Reset(&H253)
    End Sub
#End Region

#Region "Action 148"
    <Description("Action 148"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0254_Action148() As ULong
        Get
            ' &H254 is 596, which is 148 + 448.
            Return mParameters.Parameter(&H254)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H254) = Value
        End Set
    End Property

    Public Function ShouldSerializex0254_Action148() As Boolean
        ' Slot 596 here, in step with Reset below.
        Return Not mParameters.IsDefault(&H254)
    End Function

    Public Sub Resetx0254_Action148()
        mParameters.Reset(&H254)
    End Sub
#End Region

#Region "Action 149"
    <Description("Action 149"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0255_Action149() As ULong
        Get
            ' &H255 is 597, which is 149 + 448. Its name prefix x0255 reads the same digits in
            ' hex.
            Return mParameters.Parameter(&H255)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H255) = Value
        End Set
    End Property

    Public Function ShouldSerializex0255_Action149() As Boolean
        ' Slot 597 here, matching the getter and setter.
        Return Not mParameters.IsDefault(&H255)
    End Function

    Public Sub Resetx0255_Action149()
        mParameters.Reset(&H255)
    End Sub
#End Region

#Region "Action 150"
    <Description("Action 150"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0256_Action150() As ULong
        Get
            ' &H256 is 598, which is 150 + 448.
            Return mParameters.Parameter(&H256)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H256) = Value
        End Set
    End Property

    Public Function ShouldSerializex0256_Action150() As Boolean
        ' Slot 598 here. Each call reads the table again instead of a flag kept in this class.
        Return Not mParameters.IsDefault(&H256)
    End Function

    Public Sub Resetx0256_Action150()
        mParameters.Reset(&H256)
    End Sub
#End Region

#Region "Action 151"
    <Description("Action 151"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0257_Action151() As ULong
        Get
            ' &H257 is 599, which is 151 + 448.
            Return mParameters.Parameter(&H257)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H257) = Value
        End Set
    End Property

    Public Function ShouldSerializex0257_Action151() As Boolean
        ' Slot 599 here, in step with the other members of Action 151.
        Return Not mParameters.IsDefault(&H257)
    End Function

    Public Sub Resetx0257_Action151()
        mParameters.Reset(&H257)
    End Sub
#End Region

#Region "Action 152"
    <Description("Action 152"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0258_Action152() As ULong
        Get
            ' &H258 is 600, which is 152 + 448.
            Return mParameters.Parameter(&H258)
        End Get
        Set(ByVal Value As ULong)
            mParameters.Parameter(&H258) = Value
        End Set
    End Property

    Public Function ShouldSerializex0258_Action152() As Boolean
        ' Slot 600 decides whether Action 152 is drawn in bold and saved.
        Return Not mParameters.IsDefault(&H258)
    End Function

    Public Sub Resetx0258_Action152()
        mParameters.Reset(&H258)
    End Sub
#End Region

#Region "Action 153"
    ''' <summary>
    ''' This is the last entry: &amp;H259 is 601, which is 153 + 448. The action entries cover 22
    ''' indices in the first run (&amp;H16A to &amp;H17F) and 26 in the second run (&amp;H240 to
    ''' &amp;H259).
    ''' </summary>
    <Description("Action 153"), Category("06 - Actions")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Editor(GetType(CActionEditor), GetType(UITypeEditor))> _
    Public Property x0259_Action153() As ULong
        Get
            ' Like every getter here, this returns whatever the table holds for the index, with no
            ' range check in this class. Any limit on the value must come from CParameters or from
            ' the editor.
            Return mParameters.Parameter(&H259)
        End Get
        Set(ByVal Value As ULong)
            ' The setter passes the value on unchanged, so a value typed in hex through the
            ' converter is stored exactly as entered.
            mParameters.Parameter(&H259) = Value
        End Set
    End Property

    Public Function ShouldSerializex0259_Action153() As Boolean
        ' Slot 601 here, the highest index any ShouldSerialize method in this class checks.
        Return Not mParameters.IsDefault(&H259)
    End Function

    Public Sub Resetx0259_Action153()
        ' Reset passes 601 as well, so after it runs the check above reads the restored slot.
        mParameters.Reset(&H259)
    End Sub
#End Region

#End Region

End Class
