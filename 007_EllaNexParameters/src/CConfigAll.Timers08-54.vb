Imports System.ComponentModel
Imports EllaNex.Configuration
Imports EllaNex.Utilities
Imports System.Drawing.Design

Partial Public Class CConfigAll
    Inherits CFriendlyTypeDescriptor

#Region "Parameters"

#Region "Timers"

    ''' <summary>
    ''' Index 151 is 0x97, the hex in this method's name. The designer only calls a Reset method
    ''' when a property with the matching name, x0097_Timer07, exists on the class.
    ''' </summary>
    Public Sub Resetx0097_Timer07()
        ' Slot 151 sits one below Timer 08's 152. This call only forwards the index, and the store
        ' decides what value the slot goes back to.
        Me.mParameters.Reset(151)
    End Sub

#Region "Category: 08 - Timers"

#Region "062C Timer 08"
    ''' <summary>
    ''' The hex after "x" in the property name is the store index in hex: 0x98 = 152. The four hex
    ''' digits in the region label are not that index (062C here against 152), so don't use them to
    ''' pick a slot.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 08"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0098_Timer08() As UInt64
        Get
            ' Read straight from the store on every call, with no copy kept in this class, so a
            ' grid refresh shows whatever the store currently holds.
            Return Me.mParameters.Parameter(152)
        End Get
        Set(ByVal value As UInt64)
            ' No range check happens at this layer. Any UInt64 the hex converter or the timer
            ' editor produces goes straight into the shared store, where other readers see it.
            Me.mParameters.Parameter(152) = value
        End Set
    End Property

    ''' <summary>
    ''' The property grid finds this method by its name, "ShouldSerialize" plus the exact property
    ''' name. Renaming the property without renaming this method silently drops the bold non-default
    ''' display.
    ''' </summary>
    Public Function ShouldSerializex0098_Timer08() As Boolean
        ' True means the value differs from the store's default. The grid shows such values in
        ' bold and only then enables the Reset command for the row.
        Return Not Me.mParameters.IsDefault(152)
    End Function

    ''' <summary>
    ''' Called by the grid's Reset command, which is offered only while ShouldSerializex0098_Timer08
    ''' returns True. The getter, setter, ShouldSerialize and Reset must all use the same index. A
    ''' copied block with one index left unchanged would show one slot and reset another.
    ''' </summary>
    Public Sub Resetx0098_Timer08()
        ' Forwards 152 to the store, which alone holds the default. The next getter read then
        ' returns whatever the store restored, since this class keeps no copy of it.
        Me.mParameters.Reset(152)
    End Sub

#End Region

#Region "062D Timer 09"
    ''' <summary>
    ''' Same pattern as Timer 08: index 153 = 0x99. The getter, setter, ShouldSerialize and Reset
    ''' all use 153.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 09"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0099_Timer09() As UInt64
        Get
            ' 0x99 = 9 × 16 + 9 = 153, so the read targets the slot that the name encodes.
            Return Me.mParameters.Parameter(153)
        End Get
        Set(ByVal value As UInt64)
            ' A UInt64 has no negative values, so the smallest value this setter can pass to slot
            ' 153 is 0 and the largest is 18446744073709551615.
            Me.mParameters.Parameter(153) = value
        End Set
    End Property

    ''' <summary>
    ''' The grid's non-default test for Timer 09 comes entirely from the store. This class keeps no
    ''' flag of its own for the row.
    ''' </summary>
    Public Function ShouldSerializex0099_Timer09() As Boolean
        ' Trace: if slot 153 holds its default, IsDefault gives True and Not turns it into False,
        ' so the row shows as unchanged.
        Return Not Me.mParameters.IsDefault(153)
    End Function

    ''' <summary>
    ''' Keep the suffix identical to x0099_Timer09. A method named for any other property is never
    ''' reached from this row.
    ''' </summary>
    Public Sub Resetx0099_Timer09()
        ' Restores the same slot 153 that the getter reads, so the row's next read reflects the
        ' restored value.
        Me.mParameters.Reset(153)
    End Sub

#End Region

#Region "062E Timer 10"
    ''' <summary>
    ''' Index 154 = 0x9A. The name uses lower-case hex digits, and the designer matches the method
    ''' names by the exact property name.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 10"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x009a_Timer10() As UInt64
        Get
            ' 0x9A = 9 × 16 + 10 = 154. The decimal index carries no letter, so the lower-case a
            ' appears only in the member names.
            Return Me.mParameters.Parameter(154)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 154 is shared, so any later read of it through mParameters returns the value
            ' written here, whether that read comes from this grid or from other code.
            Me.mParameters.Parameter(154) = value
        End Set
    End Property

    ''' <summary>
    ''' Negates IsDefault(154), so a changed Timer 10 yields True and a default one yields False.
    ''' </summary>
    Public Function ShouldSerializex009a_Timer10() As Boolean
        Return Not Me.mParameters.IsDefault(154)
    End Function

    Public Sub Resetx009a_Timer10()
        ' Names only slot 154. Timers 09 and 11 in slots 153 and 155 are not touched by this call.
        Me.mParameters.Reset(154)
    End Sub

#End Region

#Region "062F Timer 11"
    ''' <summary>
    ''' 0x9B = 9 × 16 + 11 = 155. The attributes repeat the other timers' set, so only the
    ''' Description text, the name and the four indices change from block to block.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 11"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x009b_Timer11() As UInt64
        Get
            ' Reads slot 155 on each call. The grid turns the UInt64 into display text through the
            ' type converter named in the attributes.
            Return Me.mParameters.Parameter(155)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(155) = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Not IsDefault(155), so the row counts as changed exactly while the store says slot
    ''' 155 is off its default.
    ''' </summary>
    Public Function ShouldSerializex009b_Timer11() As Boolean
        Return Not Me.mParameters.IsDefault(155)
    End Function

    ''' <summary>
    ''' Takes no parameters and returns nothing, which is the shape the component model accepts for
    ''' a Reset method tied to a property.
    ''' </summary>
    Public Sub Resetx009b_Timer11()
        ' Names only slot 155, so Timers 10 and 12 in the neighbouring slots keep their values.
        Me.mParameters.Reset(155)
    End Sub

#End Region

#Region "0630 Timer 12"
    ''' <summary>
    ''' 0x9C = 9 × 16 + 12 = 156. The region label rolls from 062F to 0630 while the index steps
    ''' from 155 to 156, so both move by one per timer inside this run.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 12"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x009c_Timer12() As UInt64
        Get
            ' Reads slot 156. Nothing is cached, so two reads in a row can differ if other code
            ' writes the slot between them.
            Return Me.mParameters.Parameter(156)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 156. The Set accessor returns nothing, so a value the store rejects or
            ' alters cannot be reported back through this property.
            Me.mParameters.Parameter(156) = value
        End Set
    End Property

    Public Function ShouldSerializex009c_Timer12() As Boolean
        ' Trace: a user edit that stores a value other than the default makes IsDefault(156)
        ' False, so this returns True and the grid marks Timer 12 as changed.
        Return Not Me.mParameters.IsDefault(156)
    End Function

    Public Sub Resetx009c_Timer12()
        ' Resets slot 156 and nothing else. Any follow-up such as repainting the row is left to
        ' the grid.
        Me.mParameters.Reset(156)
    End Sub
#End Region

#Region "0631 Timer 13"
    ''' <summary>
    ''' 0x9D = 9 × 16 + 13 = 157. The region label 0631 is one above Timer 12's 0630, just as the
    ''' index is one above 156.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 13"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x009d_Timer13() As UInt64
        Get
            ' Reads slot 157. The getter performs no conversion itself, and the TypeConverter
            ' attribute affects only how the grid shows and parses the value.
            Return Me.mParameters.Parameter(157)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 157. Code that sets x009d_Timer13 directly, outside the grid, bypasses
            ' the timer editor but still reaches the same slot.
            Me.mParameters.Parameter(157) = value
        End Set
    End Property

    Public Function ShouldSerializex009d_Timer13() As Boolean
        ' Returns the opposite of IsDefault(157). If the store reports 157 as default, the row is
        ' plain and its Reset entry stays unavailable.
        Return Not Me.mParameters.IsDefault(157)
    End Function

    Public Sub Resetx009d_Timer13()
        ' Restores slot 157. The getter above reads from the same index, so the restored value is
        ' what the next read returns.
        Me.mParameters.Reset(157)
    End Sub

#End Region

#Region "0632 Timer 14"
    ''' <summary>
    ''' 0x9E = 9 × 16 + 14 = 158. The Editor attribute names UITypeEditor as the base type, which is
    ''' how the grid recognises CTimerEditor as the row's editor.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 14"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x009e_Timer14() As UInt64
        Get
            ' Reads slot 158 each time the grid or other code asks for Timer 14.
            Return Me.mParameters.Parameter(158)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 158. Because the type is UInt64, a text value from the grid has to pass
            ' through the converter before it reaches this setter.
            Me.mParameters.Parameter(158) = value
        End Set
    End Property

    Public Function ShouldSerializex009e_Timer14() As Boolean
        ' Negates IsDefault(158). Returning True here is what lets the grid treat Timer 14 as
        ' holding a user value.
        Return Not Me.mParameters.IsDefault(158)
    End Function

    Public Sub Resetx009e_Timer14()
        ' Passes 158 to the store's Reset. This class does not check afterwards whether the slot
        ' actually changed.
        Me.mParameters.Reset(158)
    End Sub

#End Region

#Region "0633 Timer 15"
    ''' <summary>
    ''' Last timer of the first run of store indices. Timers 08 to 15 occupy 152 to 159, 0x98 to
    ''' 0x9F, which is eight contiguous slots.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 15"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x009f_Timer15() As UInt64
        Get
            ' The hex F stands for 15, giving 9 × 16 + 15 = 159.
            Return Me.mParameters.Parameter(159)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 159. The next index this category uses is 528, so no timer setter in
            ' this class writes the slots from 160 to 527.
            Me.mParameters.Parameter(159) = value
        End Set
    End Property

    Public Function ShouldSerializex009f_Timer15() As Boolean
        ' Returns True only while slot 159 differs from its default according to the store.
        Return Not Me.mParameters.IsDefault(159)
    End Function

    Public Sub Resetx009f_Timer15()
        ' Resets slot 159. It is the last call in the first run, and Resetx0210_Timer16 continues
        ' with 528.
        Me.mParameters.Reset(159)
    End Sub

#End Region

#Region "0834 Timer 16"
    ''' <summary>
    ''' The store index jumps here from 159 to 528 (0x210 = 2 × 256 + 16). Timer numbers are not a
    ''' linear offset into the store, so a slot can't be computed from the timer number.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 16"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0210_Timer16() As UInt64
        Get
            ' Index 528 must match the 0x210 in the name and the indices used by
            ' ShouldSerializex0210_Timer16 and Resetx0210_Timer16.
            Return Me.mParameters.Parameter(528)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 528. A copy of this block made for a new timer has to change the 528
            ' here as well as in the getter, or edits would land in a different slot from the one
            ' shown.
            Me.mParameters.Parameter(528) = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when slot 528 differs from its default, which decides both the bold
    ''' display and whether Reset is enabled.
    ''' </summary>
    Public Function ShouldSerializex0210_Timer16() As Boolean
        ' Trace: after a user stores a non-default value in 528, IsDefault gives False and this
        ' returns True.
        Return Not Me.mParameters.IsDefault(528)
    End Function

    ''' <summary>
    ''' Region label 0834 follows 0633 with a gap of 0x201 = 513, while the index gap is 528 − 159 =
    ''' 369, so labels and indices do not even jump by the same amount.
    ''' </summary>
    Public Sub Resetx0210_Timer16()
        ' Restores slot 528 through the store, using the same index as the getter and setter
        ' above.
        Me.mParameters.Reset(528)
    End Sub

#End Region

#Region "0835 Timer 17"
    ''' <summary>
    ''' 0x211 = 2 × 256 + 1 × 16 + 1 = 529, one slot above Timer 16.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 17"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0211_Timer17() As UInt64
        Get
            ' Reads slot 529. The getter does no bounds check, so the index has to be one the
            ' store accepts.
            Return Me.mParameters.Parameter(529)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 529 with the UInt64 that the grid or a caller supplies.
            Me.mParameters.Parameter(529) = value
        End Set
    End Property

    Public Function ShouldSerializex0211_Timer17() As Boolean
        ' Returns Not IsDefault(529), so the Timer 17 row shows as changed while the slot is off
        ' its default.
        Return Not Me.mParameters.IsDefault(529)
    End Function

    Public Sub Resetx0211_Timer17()
        ' Restores slot 529 only.
        Me.mParameters.Reset(529)
    End Sub

#End Region

#Region "0836 Timer 18"
    ''' <summary>
    ''' 0x212 = 512 + 16 + 2 = 530. Region label 0836 and index 530 both advance by one from Timer
    ''' 17.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 18"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0212_Timer18() As UInt64
        Get
            ' Reads slot 530, the third slot of the second run.
            Return Me.mParameters.Parameter(530)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(530) = value
        End Set
    End Property

    ''' <summary>
    ''' The grid looks this method up by the exact text ShouldSerialize followed by x0212_Timer18.
    ''' </summary>
    Public Function ShouldSerializex0212_Timer18() As Boolean
        Return Not Me.mParameters.IsDefault(530)
    End Function

    ''' <summary>
    ''' Resets slot 530. The grid invokes it from its Reset command, so no code in this class needs
    ''' to call it.
    ''' </summary>
    Public Sub Resetx0212_Timer18()
        Me.mParameters.Reset(530)
    End Sub

#End Region

#Region "0837 Timer 19"
    ''' <summary>
    ''' 0x213 = 512 + 16 + 3 = 531.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 19"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0213_Timer19() As UInt64
        Get
            Return Me.mParameters.Parameter(531)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 531. Nothing here raises a change notification, so other views learn of
            ' the change only when they read the slot again.
            Me.mParameters.Parameter(531) = value
        End Set
    End Property

    Public Function ShouldSerializex0213_Timer19() As Boolean
        ' Negates IsDefault(531). Both the bold display and the Reset entry for Timer 19 depend on
        ' this answer.
        Return Not Me.mParameters.IsDefault(531)
    End Function

    Public Sub Resetx0213_Timer19()
        Me.mParameters.Reset(531)
    End Sub

#End Region

#Region "0838 Timer 20"
    ''' <summary>
    ''' 0x214 = 512 + 16 + 4 = 532.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 20"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0214_Timer20() As UInt64
        Get
            Return Me.mParameters.Parameter(532)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 532. Two properties pointing at one slot would overwrite each other, so
            ' 532 must stay unique among these timers.
            Me.mParameters.Parameter(532) = value
        End Set
    End Property

    Public Function ShouldSerializex0214_Timer20() As Boolean
        Return Not Me.mParameters.IsDefault(532)
    End Function

    Public Sub Resetx0214_Timer20()
        ' Restores slot 532.
        Me.mParameters.Reset(532)
    End Sub

#End Region

#Region "0839 Timer 21"
    ''' <summary>
    ''' 0x215 = 512 + 16 + 5 = 533.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 21"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0215_Timer21() As UInt64
        Get
            Return Me.mParameters.Parameter(533)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(533) = value
        End Set
    End Property

    Public Function ShouldSerializex0215_Timer21() As Boolean
        ' Trace: with slot 533 at its default, IsDefault returns True and this returns False.
        Return Not Me.mParameters.IsDefault(533)
    End Function

    Public Sub Resetx0215_Timer21()
        Me.mParameters.Reset(533)
    End Sub

#End Region

#Region "083A Timer 22"
    ''' <summary>
    ''' 0x216 = 512 + 16 + 6 = 534. Region label 083A is 0834 + 6, just as 534 is 528 + 6.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 22"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0216_Timer22() As UInt64
        Get
            Return Me.mParameters.Parameter(534)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 534.
            Me.mParameters.Parameter(534) = value
        End Set
    End Property

    Public Function ShouldSerializex0216_Timer22() As Boolean
        Return Not Me.mParameters.IsDefault(534)
    End Function

    Public Sub Resetx0216_Timer22()
        ' Resets slot 534 and leaves every other slot as it was.
        Me.mParameters.Reset(534)
    End Sub

#End Region

#Region "083B Timer 23"
    ''' <summary>
    ''' 0x217 = 512 + 16 + 7 = 535.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 23"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0217_Timer23() As UInt64
        Get
            Return Me.mParameters.Parameter(535)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(535) = value
        End Set
    End Property

    Public Function ShouldSerializex0217_Timer23() As Boolean
        ' Returns Not IsDefault(535).
        Return Not Me.mParameters.IsDefault(535)
    End Function

    Public Sub Resetx0217_Timer23()
        Me.mParameters.Reset(535)
    End Sub

#End Region

#Region "083C Timer 24"
    ''' <summary>
    ''' 0x218 = 512 + 16 + 8 = 536.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 24"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0218_Timer24() As UInt64
        Get
            Return Me.mParameters.Parameter(536)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 536. A converter or editor that fails never reaches this line, so the
            ' slot keeps its previous value in that case.
            Me.mParameters.Parameter(536) = value
        End Set
    End Property

    Public Function ShouldSerializex0218_Timer24() As Boolean
        Return Not Me.mParameters.IsDefault(536)
    End Function

    Public Sub Resetx0218_Timer24()
        ' Restores slot 536.
        Me.mParameters.Reset(536)
    End Sub

#End Region

#Region "083D Timer 25"
    ''' <summary>
    ''' 0x219 = 512 + 16 + 9 = 537. The next index, 538, brings the first letter digit into a
    ''' second-run name.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 25"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0219_Timer25() As UInt64
        Get
            Return Me.mParameters.Parameter(537)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(537) = value
        End Set
    End Property

    Public Function ShouldSerializex0219_Timer25() As Boolean
        ' Negates IsDefault(537) for the Timer 25 row.
        Return Not Me.mParameters.IsDefault(537)
    End Function

    Public Sub Resetx0219_Timer25()
        Me.mParameters.Reset(537)
    End Sub

#End Region

#Region "083E Timer 26"
    ''' <summary>
    ''' Index 538 = 0x21A. The category string must match the other timers character for character,
    ''' or the grid puts this row under a separate heading.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 26"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x021a_Timer26() As UInt64
        Get
            ' 0x21A = 512 + 16 + 10 = 538, written with a lower-case a in the member names.
            Return Me.mParameters.Parameter(538)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(538) = value
        End Set
    End Property

    Public Function ShouldSerializex021a_Timer26() As Boolean
        ' Trace: a stored value that differs from slot 538's default gives IsDefault False, so
        ' this returns True.
        Return Not Me.mParameters.IsDefault(538)
    End Function

    Public Sub Resetx021a_Timer26()
        Me.mParameters.Reset(538)
    End Sub

#End Region

#Region "083F Timer 27"
    ''' <summary>
    ''' 0x21B = 512 + 16 + 11 = 539.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 27"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x021b_Timer27() As UInt64
        Get
            Return Me.mParameters.Parameter(539)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 539.
            Me.mParameters.Parameter(539) = value
        End Set
    End Property

    Public Function ShouldSerializex021b_Timer27() As Boolean
        Return Not Me.mParameters.IsDefault(539)
    End Function

    Public Sub Resetx021b_Timer27()
        ' Restores slot 539.
        Me.mParameters.Reset(539)
    End Sub

#End Region

#Region "0840 Timer 28"
    ''' <summary>
    ''' 0x21C = 512 + 16 + 12 = 540. Region label 0840 is 0834 + 12 and rolls over from 083F in step
    ''' with the index.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 28"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x021c_Timer28() As UInt64
        Get
            Return Me.mParameters.Parameter(540)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(540) = value
        End Set
    End Property

    ''' <summary>
    ''' The suffix x021c_Timer28 must match the property exactly, including the lower-case c.
    ''' </summary>
    Public Function ShouldSerializex021c_Timer28() As Boolean
        Return Not Me.mParameters.IsDefault(540)
    End Function

    Public Sub Resetx021c_Timer28()
        Me.mParameters.Reset(540)
    End Sub

#End Region

#Region "0841 Timer 29"
    ''' <summary>
    ''' 0x21D = 512 + 16 + 13 = 541.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 29"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x021d_Timer29() As UInt64
        Get
            Return Me.mParameters.Parameter(541)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(541) = value
        End Set
    End Property

    Public Function ShouldSerializex021d_Timer29() As Boolean
        ' Returns Not IsDefault(541).
        Return Not Me.mParameters.IsDefault(541)
    End Function

    Public Sub Resetx021d_Timer29()
        Me.mParameters.Reset(541)
    End Sub

#End Region

#Region "0842 Timer 30"
    ''' <summary>
    ''' 0x21E = 512 + 16 + 14 = 542.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 30"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x021e_Timer30() As UInt64
        Get
            Return Me.mParameters.Parameter(542)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(542) = value
        End Set
    End Property

    Public Function ShouldSerializex021e_Timer30() As Boolean
        Return Not Me.mParameters.IsDefault(542)
    End Function

    Public Sub Resetx021e_Timer30()
        ' Restores slot 542.
        Me.mParameters.Reset(542)
    End Sub

#End Region

#Region "0843 Timer 31"
    ''' <summary>
    ''' 0x21F = 512 + 16 + 15 = 543. The next name carries on as 0x220 and the next index as 544.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 31"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x021f_Timer31() As UInt64
        Get
            Return Me.mParameters.Parameter(543)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(543) = value
        End Set
    End Property

    Public Function ShouldSerializex021f_Timer31() As Boolean
        ' Trace: with slot 543 at its default the result is False, so Timer 31 shows in normal
        ' weight.
        Return Not Me.mParameters.IsDefault(543)
    End Function

    Public Sub Resetx021f_Timer31()
        Me.mParameters.Reset(543)
    End Sub

#End Region

#Region "0844 Timer 32"
    ''' <summary>
    ''' Index 544 = 0x220 (2 × 256 + 2 × 16). The second run stays contiguous from 528, so each
    ''' later timer is one slot above the one before it.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 32"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0220_Timer32() As UInt64
        Get
            ' Reads slot 544, the sixteenth slot counted from 528.
            Return Me.mParameters.Parameter(544)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(544) = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Not IsDefault(544) for Timer 32.
    ''' </summary>
    Public Function ShouldSerializex0220_Timer32() As Boolean
        Return Not Me.mParameters.IsDefault(544)
    End Function

    Public Sub Resetx0220_Timer32()
        Me.mParameters.Reset(544)
    End Sub

#End Region

#Region "0845 Timer 33"
    ''' <summary>
    ''' 0x221 = 512 + 32 + 1 = 545.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 33"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0221_Timer33() As UInt64
        Get
            Return Me.mParameters.Parameter(545)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(545) = value
        End Set
    End Property

    Public Function ShouldSerializex0221_Timer33() As Boolean
        Return Not Me.mParameters.IsDefault(545)
    End Function

    Public Sub Resetx0221_Timer33()
        ' Restores slot 545.
        Me.mParameters.Reset(545)
    End Sub

#End Region

#Region "0846 Timer 34"
    ''' <summary>
    ''' 0x222 = 512 + 32 + 2 = 546.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 34"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0222_Timer34() As UInt64
        Get
            Return Me.mParameters.Parameter(546)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(546) = value
        End Set
    End Property

    Public Function ShouldSerializex0222_Timer34() As Boolean
        ' Negates IsDefault(546).
        Return Not Me.mParameters.IsDefault(546)
    End Function

    Public Sub Resetx0222_Timer34()
        Me.mParameters.Reset(546)
    End Sub

#End Region

#Region "0847 Timer 35"
    ''' <summary>
    ''' 0x223 = 512 + 32 + 3 = 547.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 35"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0223_Timer35() As UInt64
        Get
            Return Me.mParameters.Parameter(547)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 547.
            Me.mParameters.Parameter(547) = value
        End Set
    End Property

    Public Function ShouldSerializex0223_Timer35() As Boolean
        Return Not Me.mParameters.IsDefault(547)
    End Function

    Public Sub Resetx0223_Timer35()
        Me.mParameters.Reset(547)
    End Sub

#End Region

#Region "0848 Timer 36"
    ''' <summary>
    ''' 0x224 = 512 + 32 + 4 = 548.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 36"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0224_Timer36() As UInt64
        Get
            Return Me.mParameters.Parameter(548)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(548) = value
        End Set
    End Property

    Public Function ShouldSerializex0224_Timer36() As Boolean
        Return Not Me.mParameters.IsDefault(548)
    End Function

    Public Sub Resetx0224_Timer36()
        ' Restores slot 548 only.
        Me.mParameters.Reset(548)
    End Sub

#End Region

#Region "0849 Timer 37"
    ''' <summary>
    ''' 0x225 = 512 + 32 + 5 = 549.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 37"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0225_Timer37() As UInt64
        Get
            Return Me.mParameters.Parameter(549)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(549) = value
        End Set
    End Property

    Public Function ShouldSerializex0225_Timer37() As Boolean
        ' Returns True while slot 549 is off its default.
        Return Not Me.mParameters.IsDefault(549)
    End Function

    Public Sub Resetx0225_Timer37()
        Me.mParameters.Reset(549)
    End Sub

#End Region

#Region "084A Timer 38"
    ''' <summary>
    ''' 0x226 = 512 + 32 + 6 = 550. Region label 084A is 0834 + 22, just as 550 is 528 + 22.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 38"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0226_Timer38() As UInt64
        Get
            Return Me.mParameters.Parameter(550)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(550) = value
        End Set
    End Property

    Public Function ShouldSerializex0226_Timer38() As Boolean
        Return Not Me.mParameters.IsDefault(550)
    End Function

    Public Sub Resetx0226_Timer38()
        ' Restores slot 550.
        Me.mParameters.Reset(550)
    End Sub

#End Region

#Region "084B Timer 39"
    ''' <summary>
    ''' 0x227 = 512 + 32 + 7 = 551.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 39"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0227_Timer39() As UInt64
        Get
            Return Me.mParameters.Parameter(551)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(551) = value
        End Set
    End Property

    Public Function ShouldSerializex0227_Timer39() As Boolean
        ' Negates IsDefault(551).
        Return Not Me.mParameters.IsDefault(551)
    End Function

    Public Sub Resetx0227_Timer39()
        Me.mParameters.Reset(551)
    End Sub

#End Region

#Region "084C Timer 40"
    ''' <summary>
    ''' 0x228 = 512 + 32 + 8 = 552.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 40"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0228_Timer40() As UInt64
        Get
            Return Me.mParameters.Parameter(552)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(552) = value
        End Set
    End Property

    Public Function ShouldSerializex0228_Timer40() As Boolean
        Return Not Me.mParameters.IsDefault(552)
    End Function

    Public Sub Resetx0228_Timer40()
        ' Restores slot 552.
        Me.mParameters.Reset(552)
    End Sub

#End Region

#Region "084D Timer 41"
    ''' <summary>
    ''' 0x229 = 512 + 32 + 9 = 553.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 41"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0229_Timer41() As UInt64
        Get
            Return Me.mParameters.Parameter(553)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 553.
            Me.mParameters.Parameter(553) = value
        End Set
    End Property

    Public Function ShouldSerializex0229_Timer41() As Boolean
        Return Not Me.mParameters.IsDefault(553)
    End Function

    Public Sub Resetx0229_Timer41()
        Me.mParameters.Reset(553)
    End Sub

#End Region

#Region "084E Timer 42"
    ''' <summary>
    ''' 0x22A = 512 + 32 + 10 = 554, with a lower-case a in the names.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 42"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x022a_Timer42() As UInt64
        Get
            Return Me.mParameters.Parameter(554)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(554) = value
        End Set
    End Property

    Public Function ShouldSerializex022a_Timer42() As Boolean
        ' Trace: a non-default value in slot 554 makes IsDefault False and this method True.
        Return Not Me.mParameters.IsDefault(554)
    End Function

    Public Sub Resetx022a_Timer42()
        Me.mParameters.Reset(554)
    End Sub

#End Region

#Region "084F Timer 43"
    ''' <summary>
    ''' 0x22B = 512 + 32 + 11 = 555.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 43"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x022b_Timer43() As UInt64
        Get
            Return Me.mParameters.Parameter(555)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(555) = value
        End Set
    End Property

    Public Function ShouldSerializex022b_Timer43() As Boolean
        Return Not Me.mParameters.IsDefault(555)
    End Function

    Public Sub Resetx022b_Timer43()
        ' Restores slot 555.
        Me.mParameters.Reset(555)
    End Sub

#End Region

#Region "0850 Timer 44"
    ''' <summary>
    ''' 0x22C = 512 + 32 + 12 = 556. Region label 0850 is 0834 + 28, just as 556 is 528 + 28.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 44"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x022c_Timer44() As UInt64
        Get
            Return Me.mParameters.Parameter(556)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(556) = value
        End Set
    End Property

    Public Function ShouldSerializex022c_Timer44() As Boolean
        ' Returns Not IsDefault(556).
        Return Not Me.mParameters.IsDefault(556)
    End Function

    Public Sub Resetx022c_Timer44()
        Me.mParameters.Reset(556)
    End Sub

#End Region

#Region "0851 Timer 45"
    ''' <summary>
    ''' 0x22D = 512 + 32 + 13 = 557.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 45"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x022d_Timer45() As UInt64
        Get
            Return Me.mParameters.Parameter(557)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(557) = value
        End Set
    End Property

    Public Function ShouldSerializex022d_Timer45() As Boolean
        Return Not Me.mParameters.IsDefault(557)
    End Function

    Public Sub Resetx022d_Timer45()
        ' Restores slot 557.
        Me.mParameters.Reset(557)
    End Sub

#End Region

#Region "0852 Timer 46"
    ''' <summary>
    ''' 0x22E = 512 + 32 + 14 = 558.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 46"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x022e_Timer46() As UInt64
        Get
            Return Me.mParameters.Parameter(558)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 558.
            Me.mParameters.Parameter(558) = value
        End Set
    End Property

    Public Function ShouldSerializex022e_Timer46() As Boolean
        Return Not Me.mParameters.IsDefault(558)
    End Function

    Public Sub Resetx022e_Timer46()
        Me.mParameters.Reset(558)
    End Sub

#End Region

#Region "0853 Timer 47"
    ''' <summary>
    ''' 0x22F = 512 + 32 + 15 = 559. The next name moves on to 0x230.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 47"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x022f_Timer47() As UInt64
        Get
            Return Me.mParameters.Parameter(559)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(559) = value
        End Set
    End Property

    Public Function ShouldSerializex022f_Timer47() As Boolean
        ' Negates IsDefault(559).
        Return Not Me.mParameters.IsDefault(559)
    End Function

    Public Sub Resetx022f_Timer47()
        Me.mParameters.Reset(559)
    End Sub

#End Region

#Region "0854 Timer 48"
    ''' <summary>
    ''' 0x230 = 512 + 48 = 560, the thirty-third slot counted from 528.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 48"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0230_Timer48() As UInt64
        Get
            Return Me.mParameters.Parameter(560)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(560) = value
        End Set
    End Property

    Public Function ShouldSerializex0230_Timer48() As Boolean
        Return Not Me.mParameters.IsDefault(560)
    End Function

    Public Sub Resetx0230_Timer48()
        ' Restores slot 560.
        Me.mParameters.Reset(560)
    End Sub

#End Region

#Region "0855 Timer 49"
    ''' <summary>
    ''' 0x231 = 512 + 48 + 1 = 561.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 49"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0231_Timer49() As UInt64
        Get
            Return Me.mParameters.Parameter(561)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(561) = value
        End Set
    End Property

    Public Function ShouldSerializex0231_Timer49() As Boolean
        ' Returns True while slot 561 differs from its default.
        Return Not Me.mParameters.IsDefault(561)
    End Function

    Public Sub Resetx0231_Timer49()
        Me.mParameters.Reset(561)
    End Sub

#End Region

#Region "0856 Timer 50"
    ''' <summary>
    ''' 0x232 = 512 + 48 + 2 = 562.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 50"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0232_Timer50() As UInt64
        Get
            Return Me.mParameters.Parameter(562)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(562) = value
        End Set
    End Property

    Public Function ShouldSerializex0232_Timer50() As Boolean
        Return Not Me.mParameters.IsDefault(562)
    End Function

    Public Sub Resetx0232_Timer50()
        ' Restores slot 562.
        Me.mParameters.Reset(562)
    End Sub

#End Region

#Region "0857 Timer 51"
    ''' <summary>
    ''' 0x233 = 512 + 48 + 3 = 563.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 51"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0233_Timer51() As UInt64
        Get
            Return Me.mParameters.Parameter(563)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(563) = value
        End Set
    End Property

    Public Function ShouldSerializex0233_Timer51() As Boolean
        ' Negates IsDefault(563).
        Return Not Me.mParameters.IsDefault(563)
    End Function

    Public Sub Resetx0233_Timer51()
        Me.mParameters.Reset(563)
    End Sub

#End Region

#Region "0858 Timer 52"
    ''' <summary>
    ''' 0x234 = 512 + 48 + 4 = 564.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 52"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0234_Timer52() As UInt64
        Get
            Return Me.mParameters.Parameter(564)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(564) = value
        End Set
    End Property

    Public Function ShouldSerializex0234_Timer52() As Boolean
        Return Not Me.mParameters.IsDefault(564)
    End Function

    Public Sub Resetx0234_Timer52()
        ' Restores slot 564.
        Me.mParameters.Reset(564)
    End Sub

#End Region

#Region "0859 Timer 53"
    ''' <summary>
    ''' 0x235 = 512 + 48 + 5 = 565, the second-to-last index in this category.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 53"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0235_Timer53() As UInt64
        Get
            Return Me.mParameters.Parameter(565)
        End Get
        Set(ByVal value As UInt64)
            Me.mParameters.Parameter(565) = value
        End Set
    End Property

    Public Function ShouldSerializex0235_Timer53() As Boolean
        ' Returns Not IsDefault(565) for Timer 53.
        Return Not Me.mParameters.IsDefault(565)
    End Function

    Public Sub Resetx0235_Timer53()
        Me.mParameters.Reset(565)
    End Sub

#End Region

#Region "085A Timer 54"
    ''' <summary>
    ''' Last timer of the second run. Index 566 = 0x236 (512 + 48 + 6). Timers 16 to 54 cover 528 to
    ''' 566, 39 slots, which with the first run's eight gives 47 timer properties in this category.
    ''' </summary>
    <Category("08 - Timers"), Description("Timer 54"), Editor(GetType(CTimerEditor), GetType(UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> Public Property x0236_Timer54() As UInt64
        Get
            ' Reads slot 566. A new timer added after this one needs a new index, a matching hex
            ' prefix in its name, and ShouldSerialize and Reset methods named after it.
            Return Me.mParameters.Parameter(566)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 566, the highest index this category uses.
            Me.mParameters.Parameter(566) = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Not IsDefault(566). The grid reads this before it offers Reset for Timer 54.
    ''' </summary>
    Public Function ShouldSerializex0236_Timer54() As Boolean
        Return Not Me.mParameters.IsDefault(566)
    End Function

    ''' <summary>
    ''' Restores slot 566 to the store's default. Afterwards ShouldSerializex0236_Timer54 returns
    ''' False, so the row loses its bold display and the Reset command is disabled again.
    ''' </summary>
    Public Sub Resetx0236_Timer54()
        ' Passes 566 to the store, the same index as the getter and setter above.
        Me.mParameters.Reset(566)
    End Sub

#End Region

#End Region

#End Region

#End Region

End Class
