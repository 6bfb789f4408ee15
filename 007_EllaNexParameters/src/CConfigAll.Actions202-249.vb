' Exposes parameter slots 650 through 697 of the shared mParameters store as 48 ULong designer
' properties, labelled Action 202 to Action 249 and grouped under the "06 - Actions" category.
' Each property's getter and setter read and write their slot directly, with no copy kept in this
' class. Beside the properties sit methods that follow the System.ComponentModel
' ShouldSerialize<Name> and Reset<Name> naming pattern; the reflection-based type descriptor finds
' them by name and calls them to ask whether a value differs from its default and to restore it.
' The hex digits after the x in each name equal the slot index, and the action number is the slot
' minus 448: for example, x028a is 650, and 650 minus 448 gives 202.
Imports System.ComponentModel
Imports EllaNex.Configuration
Imports EllaNex.Utilities

Partial Public Class CConfigAll
    Inherits CFriendlyTypeDescriptor


#Region "Action #"
    ''' <summary>
    ''' Designer hosts read these attributes through TypeDescriptor. CActionEditor is registered as
    ''' the UITypeEditor that supplies the editing UI, and CHexTypeConverter turns the ULong to and
    ''' from the text shown in the grid. The "06" prefix fixes this group's place when categories
    ''' are listed by name. Slot 650 is hex 28a, which matches the x028a prefix.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 202"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x028a_Action202() As ULong
        Get
            ' Reads slot 650 on each call instead of caching it, so the displayed value is
            ' whatever mParameters holds at the moment the grid asks.
            Return mParameters.Parameter(650)
        End Get
        Set(value As ULong)
            ' The value arrives as a ULong, so it can be anything from 0 to 18446744073709551615.
            ' Nothing on this line narrows that range; any bound comes from mParameters, the
            ' editor or the converter.
            mParameters.Parameter(650) = value
        End Set
    End Property
    ''' <summary>
    ''' Found by name through the ShouldSerialize&lt;PropertyName&gt; convention and called by
    ''' PropertyDescriptor.ShouldSerializeValue. A grid typically draws the property in bold while
    ''' this returns True, which happens exactly when IsDefault(650) is False.
    ''' </summary>
    Public Function ShouldSerializex028a_Action202() As Boolean
        Return Not mParameters.IsDefault(650)
    End Function
    ''' <summary>
    ''' Found through the Reset&lt;PropertyName&gt; convention. When present,
    ''' PropertyDescriptor.CanResetValue lets the grid offer Reset, and ResetValue calls this
    ''' method.
    ''' </summary>
    Public Sub Resetx028a_Action202()
        ' The slot number must be the same here as in the getter, setter and ShouldSerialize.
        ' Otherwise resetting Action 202 would act on a different slot than the one displayed and
        ' tested for its default.
        mParameters.Reset(650)
    End Sub

    ''' <summary>
    ''' Action 203 maps to slot 651, hex 28b. Subtracting 448 from 651 gives the 203 in the
    ''' description, and the same offset holds for each property from Action 202 to Action 249.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 203"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x028b_Action203() As ULong
        Get
            Return mParameters.Parameter(651)
        End Get
        Set(value As ULong)
            mParameters.Parameter(651) = value
        End Set
    End Property
    Public Function ShouldSerializex028b_Action203() As Boolean
        ' Negates IsDefault(651). While the slot is at its default this reports False, and the
        ' grid leaves Action 203 in regular weight; once the slot changes it shows bold.
        Return Not mParameters.IsDefault(651)
    End Function
    Public Sub Resetx028b_Action203()
        mParameters.Reset(651)
    End Sub

    ''' <summary>
    ''' Slot 652 is hex 28c. Because every prefix has the same length, ordering the property names
    ''' alphabetically puts x028c right after x028b, so the list follows slot order.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 204"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x028c_Action204() As ULong
        Get
            Return mParameters.Parameter(652)
        End Get
        Set(value As ULong)
            ' Writes straight into slot 652 with no local copy, so the next read of Action 204
            ' returns whatever mParameters then holds for that slot.
            mParameters.Parameter(652) = value
        End Set
    End Property
    Public Function ShouldSerializex028c_Action204() As Boolean
        Return Not mParameters.IsDefault(652)
    End Function
    Public Sub Resetx028c_Action204()
        mParameters.Reset(652)
    End Sub

    ''' <summary>
    ''' Action 205 uses slot 653, hex 28d: 653 minus 448 equals 205.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 205"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x028d_Action205() As ULong
        Get
            Return mParameters.Parameter(653)
        End Get
        Set(value As ULong)
            mParameters.Parameter(653) = value
        End Set
    End Property
    Public Function ShouldSerializex028d_Action205() As Boolean
        Return Not mParameters.IsDefault(653)
    End Function
    ''' <summary>
    ''' Acts on slot 653, the same index used by the getter, setter and ShouldSerialize of Action
    ''' 205, so all four stay tied to one stored value.
    ''' </summary>
    Public Sub Resetx028d_Action205()
        mParameters.Reset(653)
    End Sub

    ''' <summary>
    ''' Slot 654 is hex 28e. The editor and converter attributes are the same as on the other
    ''' actions, so Action 206 is edited and displayed the same way as its neighbours.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 206"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x028e_Action206() As ULong
        Get
            Return mParameters.Parameter(654)
        End Get
        Set(value As ULong)
            mParameters.Parameter(654) = value
        End Set
    End Property
    Public Function ShouldSerializex028e_Action206() As Boolean
        ' Called through PropertyDescriptor.ShouldSerializeValue. For slot 654 the answer is
        ' simply the inverse of IsDefault.
        Return Not mParameters.IsDefault(654)
    End Function
    Public Sub Resetx028e_Action206()
        mParameters.Reset(654)
    End Sub

    ''' <summary>
    ''' Slot 655 is hex 28f, the last index before the middle hex digit rolls over; the next
    ''' property's prefix starts at 290.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 207"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x028f_Action207() As ULong
        Get
            Return mParameters.Parameter(655)
        End Get
        Set(value As ULong)
            mParameters.Parameter(655) = value
        End Set
    End Property
    Public Function ShouldSerializex028f_Action207() As Boolean
        Return Not mParameters.IsDefault(655)
    End Function
    Public Sub Resetx028f_Action207()
        mParameters.Reset(655)
    End Sub

    ''' <summary>
    ''' Slot 656 is hex 290, since 2×256 + 9×16 + 0 = 656. Then 656 minus 448 = 208, which matches
    ''' the Action 208 description.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 208"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0290_Action208() As ULong
        Get
            Return mParameters.Parameter(656)
        End Get
        Set(value As ULong)
            ' In a PropertyGrid, entered text passes through CHexTypeConverter before this setter
            ' runs. If the grid cannot convert the text, this line is not reached and slot 656
            ' keeps its value.
            mParameters.Parameter(656) = value
        End Set
    End Property
    Public Function ShouldSerializex0290_Action208() As Boolean
        Return Not mParameters.IsDefault(656)
    End Function
    Public Sub Resetx0290_Action208()
        mParameters.Reset(656)
    End Sub

    ''' <summary>
    ''' Action 209 is slot 657, hex 291. Keeping the prefix, the slot and the description in step is
    ''' what lets a reader find the slot from the property name alone.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 209"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0291_Action209() As ULong
        Get
            Return mParameters.Parameter(657)
        End Get
        Set(value As ULong)
            mParameters.Parameter(657) = value
        End Set
    End Property
    Public Function ShouldSerializex0291_Action209() As Boolean
        Return Not mParameters.IsDefault(657)
    End Function
    Public Sub Resetx0291_Action209()
        mParameters.Reset(657)
    End Sub

    ''' <summary>
    ''' Slot 658 is hex 292, and 658 minus 448 = 210.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 210"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0292_Action210() As ULong
        Get
            Return mParameters.Parameter(658)
        End Get
        Set(value As ULong)
            mParameters.Parameter(658) = value
        End Set
    End Property
    ''' <summary>
    ''' Returns True once slot 658 differs from its default. Designer serialization then writes
    ''' Action 210 out; while it is False, the value is left out.
    ''' </summary>
    Public Function ShouldSerializex0292_Action210() As Boolean
        Return Not mParameters.IsDefault(658)
    End Function
    Public Sub Resetx0292_Action210()
        mParameters.Reset(658)
    End Sub

    ''' <summary>
    ''' Action 211 uses slot 659, hex 293.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 211"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0293_Action211() As ULong
        Get
            Return mParameters.Parameter(659)
        End Get
        Set(value As ULong)
            mParameters.Parameter(659) = value
        End Set
    End Property
    Public Function ShouldSerializex0293_Action211() As Boolean
        Return Not mParameters.IsDefault(659)
    End Function
    ''' <summary>
    ''' Hands the reset of Action 211 to mParameters for slot 659. A later ShouldSerialize call then
    ''' reports whatever IsDefault(659) returns.
    ''' </summary>
    Public Sub Resetx0293_Action211()
        mParameters.Reset(659)
    End Sub

    ''' <summary>
    ''' Slot 660 is hex 294: 2×256 + 9×16 + 4 = 660, and 660 minus 448 = 212.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 212"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0294_Action212() As ULong
        Get
            Return mParameters.Parameter(660)
        End Get
        Set(value As ULong)
            ' The setter does no comparison with the old value, so assigning the same number still
            ' goes through mParameters.Parameter(660).
            mParameters.Parameter(660) = value
        End Set
    End Property
    Public Function ShouldSerializex0294_Action212() As Boolean
        Return Not mParameters.IsDefault(660)
    End Function
    Public Sub Resetx0294_Action212()
        mParameters.Reset(660)
    End Sub

    ''' <summary>
    ''' Action 213 is slot 661, hex 295.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 213"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0295_Action213() As ULong
        Get
            Return mParameters.Parameter(661)
        End Get
        Set(value As ULong)
            mParameters.Parameter(661) = value
        End Set
    End Property
    Public Function ShouldSerializex0295_Action213() As Boolean
        Return Not mParameters.IsDefault(661)
    End Function
    Public Sub Resetx0295_Action213()
        mParameters.Reset(661)
    End Sub

    ''' <summary>
    ''' Slot 662 is hex 296, and 662 minus 448 = 214.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 214"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0296_Action214() As ULong
        Get
            Return mParameters.Parameter(662)
        End Get
        Set(value As ULong)
            ' Any ULong the converter produces lands in slot 662 unchanged; this property adds no
            ' mapping or scaling.
            mParameters.Parameter(662) = value
        End Set
    End Property
    Public Function ShouldSerializex0296_Action214() As Boolean
        Return Not mParameters.IsDefault(662)
    End Function
    Public Sub Resetx0296_Action214()
        mParameters.Reset(662)
    End Sub

    ''' <summary>
    ''' Action 215 uses slot 663, hex 297.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 215"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0297_Action215() As ULong
        Get
            Return mParameters.Parameter(663)
        End Get
        Set(value As ULong)
            mParameters.Parameter(663) = value
        End Set
    End Property
    ''' <summary>
    ''' Negates IsDefault(663), so the grid can show Action 215 in bold while the slot holds a
    ''' non-default value.
    ''' </summary>
    Public Function ShouldSerializex0297_Action215() As Boolean
        Return Not mParameters.IsDefault(663)
    End Function
    Public Sub Resetx0297_Action215()
        mParameters.Reset(663)
    End Sub

    ''' <summary>
    ''' Slot 664 is hex 298, and 664 minus 448 = 216.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 216"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0298_Action216() As ULong
        Get
            Return mParameters.Parameter(664)
        End Get
        Set(value As ULong)
            mParameters.Parameter(664) = value
        End Set
    End Property
    Public Function ShouldSerializex0298_Action216() As Boolean
        Return Not mParameters.IsDefault(664)
    End Function
    ''' <summary>
    ''' Acts on slot 664, the same index the getter reads, so Reset and display cannot drift apart
    ''' for Action 216.
    ''' </summary>
    Public Sub Resetx0298_Action216()
        mParameters.Reset(664)
    End Sub

    ''' <summary>
    ''' Action 217 is slot 665, hex 299, the last prefix before the low digit moves into the letters
    ''' a to f.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 217"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0299_Action217() As ULong
        Get
            Return mParameters.Parameter(665)
        End Get
        Set(value As ULong)
            mParameters.Parameter(665) = value
        End Set
    End Property
    Public Function ShouldSerializex0299_Action217() As Boolean
        Return Not mParameters.IsDefault(665)
    End Function
    Public Sub Resetx0299_Action217()
        mParameters.Reset(665)
    End Sub

    ''' <summary>
    ''' Slot 666 is hex 29a, so the low hex digit is now a letter: 2×256 + 9×16 + 10 = 666, and 666
    ''' minus 448 = 218.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 218"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x029a_Action218() As ULong
        Get
            ' Reads slot 666 fresh each time, so a value changed through mParameters elsewhere is
            ' seen on the next refresh of the grid.
            Return mParameters.Parameter(666)
        End Get
        Set(value As ULong)
            mParameters.Parameter(666) = value
        End Set
    End Property
    Public Function ShouldSerializex029a_Action218() As Boolean
        Return Not mParameters.IsDefault(666)
    End Function
    Public Sub Resetx029a_Action218()
        mParameters.Reset(666)
    End Sub

    ''' <summary>
    ''' Action 219 uses slot 667, hex 29b.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 219"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x029b_Action219() As ULong
        Get
            Return mParameters.Parameter(667)
        End Get
        Set(value As ULong)
            mParameters.Parameter(667) = value
        End Set
    End Property
    Public Function ShouldSerializex029b_Action219() As Boolean
        Return Not mParameters.IsDefault(667)
    End Function
    Public Sub Resetx029b_Action219()
        mParameters.Reset(667)
    End Sub

    ''' <summary>
    ''' Slot 668 is hex 29c, and 668 minus 448 = 220.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 220"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x029c_Action220() As ULong
        Get
            Return mParameters.Parameter(668)
        End Get
        Set(value As ULong)
            mParameters.Parameter(668) = value
        End Set
    End Property
    ''' <summary>
    ''' ShouldSerializeValue reaches this for Action 220, and the result is the inverse of
    ''' IsDefault(668).
    ''' </summary>
    Public Function ShouldSerializex029c_Action220() As Boolean
        Return Not mParameters.IsDefault(668)
    End Function
    Public Sub Resetx029c_Action220()
        mParameters.Reset(668)
    End Sub

    ''' <summary>
    ''' Action 221 is slot 669, hex 29d.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 221"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x029d_Action221() As ULong
        Get
            Return mParameters.Parameter(669)
        End Get
        Set(value As ULong)
            mParameters.Parameter(669) = value
        End Set
    End Property
    Public Function ShouldSerializex029d_Action221() As Boolean
        Return Not mParameters.IsDefault(669)
    End Function
    Public Sub Resetx029d_Action221()
        mParameters.Reset(669)
    End Sub

    ''' <summary>
    ''' Slot 670 is hex 29e, and 670 minus 448 = 222.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 222"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x029e_Action222() As ULong
        Get
            Return mParameters.Parameter(670)
        End Get
        Set(value As ULong)
            mParameters.Parameter(670) = value
        End Set
    End Property
    Public Function ShouldSerializex029e_Action222() As Boolean
        Return Not mParameters.IsDefault(670)
    End Function
    ''' <summary>
    ''' Acts on slot 670, which matches the getter and setter of Action 222.
    ''' </summary>
    Public Sub Resetx029e_Action222()
        mParameters.Reset(670)
    End Sub

    ''' <summary>
    ''' Action 223 is slot 671, hex 29f, the last index before the middle hex digit advances from 9
    ''' to a.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 223"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x029f_Action223() As ULong
        Get
            Return mParameters.Parameter(671)
        End Get
        Set(value As ULong)
            mParameters.Parameter(671) = value
        End Set
    End Property
    Public Function ShouldSerializex029f_Action223() As Boolean
        Return Not mParameters.IsDefault(671)
    End Function
    Public Sub Resetx029f_Action223()
        mParameters.Reset(671)
    End Sub

    ''' <summary>
    ''' Slot 672 is hex 2a0: 2×256 + 10×16 + 0 = 672, and 672 minus 448 = 224. Letters sort after
    ''' digits, so x02a0 still follows x029f when names are ordered alphabetically.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 224"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02a0_Action224() As ULong
        Get
            Return mParameters.Parameter(672)
        End Get
        Set(value As ULong)
            ' Stores the converted ULong into slot 672 without any check of its own.
            mParameters.Parameter(672) = value
        End Set
    End Property
    Public Function ShouldSerializex02a0_Action224() As Boolean
        Return Not mParameters.IsDefault(672)
    End Function
    Public Sub Resetx02a0_Action224()
        mParameters.Reset(672)
    End Sub

    ''' <summary>
    ''' Action 225 uses slot 673, hex 2a1.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 225"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02a1_Action225() As ULong
        Get
            Return mParameters.Parameter(673)
        End Get
        Set(value As ULong)
            mParameters.Parameter(673) = value
        End Set
    End Property
    Public Function ShouldSerializex02a1_Action225() As Boolean
        Return Not mParameters.IsDefault(673)
    End Function
    Public Sub Resetx02a1_Action225()
        mParameters.Reset(673)
    End Sub

    ''' <summary>
    ''' Slot 674 is hex 2a2, and 674 minus 448 = 226.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 226"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02a2_Action226() As ULong
        Get
            Return mParameters.Parameter(674)
        End Get
        Set(value As ULong)
            mParameters.Parameter(674) = value
        End Set
    End Property
    ''' <summary>
    ''' Negates IsDefault(674) for Action 226, so only a changed slot is reported as worth
    ''' serializing.
    ''' </summary>
    Public Function ShouldSerializex02a2_Action226() As Boolean
        Return Not mParameters.IsDefault(674)
    End Function
    Public Sub Resetx02a2_Action226()
        mParameters.Reset(674)
    End Sub

    ''' <summary>
    ''' Action 227 is slot 675, hex 2a3.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 227"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02a3_Action227() As ULong
        Get
            Return mParameters.Parameter(675)
        End Get
        Set(value As ULong)
            mParameters.Parameter(675) = value
        End Set
    End Property
    Public Function ShouldSerializex02a3_Action227() As Boolean
        Return Not mParameters.IsDefault(675)
    End Function
    Public Sub Resetx02a3_Action227()
        mParameters.Reset(675)
    End Sub

    ''' <summary>
    ''' Slot 676 is hex 2a4, and 676 minus 448 = 228.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 228"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02a4_Action228() As ULong
        Get
            Return mParameters.Parameter(676)
        End Get
        Set(value As ULong)
            mParameters.Parameter(676) = value
        End Set
    End Property
    Public Function ShouldSerializex02a4_Action228() As Boolean
        Return Not mParameters.IsDefault(676)
    End Function
    ''' <summary>
    ''' Hands the reset of Action 228 to mParameters for slot 676, the index its getter and setter
    ''' also use.
    ''' </summary>
    Public Sub Resetx02a4_Action228()
        mParameters.Reset(676)
    End Sub

    ''' <summary>
    ''' Action 229 uses slot 677, hex 2a5.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 229"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02a5_Action229() As ULong
        Get
            Return mParameters.Parameter(677)
        End Get
        Set(value As ULong)
            mParameters.Parameter(677) = value
        End Set
    End Property
    Public Function ShouldSerializex02a5_Action229() As Boolean
        Return Not mParameters.IsDefault(677)
    End Function
    Public Sub Resetx02a5_Action229()
        mParameters.Reset(677)
    End Sub

    ''' <summary>
    ''' Slot 678 is hex 2a6: 2×256 + 10×16 + 6 = 678, and 678 minus 448 = 230.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 230"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02a6_Action230() As ULong
        Get
            Return mParameters.Parameter(678)
        End Get
        Set(value As ULong)
            ' Writes slot 678 directly. The grid reads it back through the getter on its next
            ' refresh, so the displayed value follows what mParameters accepted.
            mParameters.Parameter(678) = value
        End Set
    End Property
    Public Function ShouldSerializex02a6_Action230() As Boolean
        Return Not mParameters.IsDefault(678)
    End Function
    Public Sub Resetx02a6_Action230()
        mParameters.Reset(678)
    End Sub

    ''' <summary>
    ''' Action 231 is slot 679, hex 2a7.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 231"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02a7_Action231() As ULong
        Get
            Return mParameters.Parameter(679)
        End Get
        Set(value As ULong)
            mParameters.Parameter(679) = value
        End Set
    End Property
    Public Function ShouldSerializex02a7_Action231() As Boolean
        Return Not mParameters.IsDefault(679)
    End Function
    Public Sub Resetx02a7_Action231()
        mParameters.Reset(679)
    End Sub

    ''' <summary>
    ''' Slot 680 is hex 2a8, and 680 minus 448 = 232.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 232"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02a8_Action232() As ULong
        Get
            Return mParameters.Parameter(680)
        End Get
        Set(value As ULong)
            mParameters.Parameter(680) = value
        End Set
    End Property
    ''' <summary>
    ''' For Action 232 this returns True only while IsDefault(680) is False.
    ''' </summary>
    Public Function ShouldSerializex02a8_Action232() As Boolean
        Return Not mParameters.IsDefault(680)
    End Function
    Public Sub Resetx02a8_Action232()
        mParameters.Reset(680)
    End Sub

    ''' <summary>
    ''' Action 233 uses slot 681, hex 2a9.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 233"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02a9_Action233() As ULong
        Get
            Return mParameters.Parameter(681)
        End Get
        Set(value As ULong)
            mParameters.Parameter(681) = value
        End Set
    End Property
    Public Function ShouldSerializex02a9_Action233() As Boolean
        Return Not mParameters.IsDefault(681)
    End Function
    Public Sub Resetx02a9_Action233()
        mParameters.Reset(681)
    End Sub

    ''' <summary>
    ''' Slot 682 is hex 2aa, and 682 minus 448 = 234.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 234"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02aa_Action234() As ULong
        Get
            Return mParameters.Parameter(682)
        End Get
        Set(value As ULong)
            mParameters.Parameter(682) = value
        End Set
    End Property
    Public Function ShouldSerializex02aa_Action234() As Boolean
        Return Not mParameters.IsDefault(682)
    End Function
    ''' <summary>
    ''' Acts on slot 682, which keeps Reset of Action 234 in line with what the grid displays.
    ''' </summary>
    Public Sub Resetx02aa_Action234()
        mParameters.Reset(682)
    End Sub

    ''' <summary>
    ''' Action 235 is slot 683, hex 2ab.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 235"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02ab_Action235() As ULong
        Get
            Return mParameters.Parameter(683)
        End Get
        Set(value As ULong)
            mParameters.Parameter(683) = value
        End Set
    End Property
    Public Function ShouldSerializex02ab_Action235() As Boolean
        Return Not mParameters.IsDefault(683)
    End Function
    Public Sub Resetx02ab_Action235()
        mParameters.Reset(683)
    End Sub

    ''' <summary>
    ''' Slot 684 is hex 2ac: 2×256 + 10×16 + 12 = 684, and 684 minus 448 = 236.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 236"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02ac_Action236() As ULong
        Get
            Return mParameters.Parameter(684)
        End Get
        Set(value As ULong)
            ' Passes the value for Action 236 straight to slot 684.
            mParameters.Parameter(684) = value
        End Set
    End Property
    Public Function ShouldSerializex02ac_Action236() As Boolean
        Return Not mParameters.IsDefault(684)
    End Function
    Public Sub Resetx02ac_Action236()
        mParameters.Reset(684)
    End Sub

    ''' <summary>
    ''' Action 237 uses slot 685, hex 2ad.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 237"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02ad_Action237() As ULong
        Get
            Return mParameters.Parameter(685)
        End Get
        Set(value As ULong)
            mParameters.Parameter(685) = value
        End Set
    End Property
    Public Function ShouldSerializex02ad_Action237() As Boolean
        Return Not mParameters.IsDefault(685)
    End Function
    Public Sub Resetx02ad_Action237()
        mParameters.Reset(685)
    End Sub

    ''' <summary>
    ''' Slot 686 is hex 2ae, and 686 minus 448 = 238.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 238"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02ae_Action238() As ULong
        Get
            Return mParameters.Parameter(686)
        End Get
        Set(value As ULong)
            mParameters.Parameter(686) = value
        End Set
    End Property
    ''' <summary>
    ''' Negates IsDefault(686), so Action 238 appears changed exactly when the store says slot 686
    ''' is not at its default.
    ''' </summary>
    Public Function ShouldSerializex02ae_Action238() As Boolean
        Return Not mParameters.IsDefault(686)
    End Function
    Public Sub Resetx02ae_Action238()
        mParameters.Reset(686)
    End Sub

    ''' <summary>
    ''' Action 239 is slot 687, hex 2af, the last index before the middle hex digit advances from a
    ''' to b.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 239"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02af_Action239() As ULong
        Get
            Return mParameters.Parameter(687)
        End Get
        Set(value As ULong)
            mParameters.Parameter(687) = value
        End Set
    End Property
    Public Function ShouldSerializex02af_Action239() As Boolean
        Return Not mParameters.IsDefault(687)
    End Function
    Public Sub Resetx02af_Action239()
        mParameters.Reset(687)
    End Sub

    ''' <summary>
    ''' Slot 688 is hex 2b0: 2×256 + 11×16 + 0 = 688, and 688 minus 448 = 240.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 240"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02b0_Action240() As ULong
        Get
            Return mParameters.Parameter(688)
        End Get
        Set(value As ULong)
            mParameters.Parameter(688) = value
        End Set
    End Property
    Public Function ShouldSerializex02b0_Action240() As Boolean
        Return Not mParameters.IsDefault(688)
    End Function
    ''' <summary>
    ''' Acts on slot 688, matching the getter, setter and ShouldSerialize of Action 240.
    ''' </summary>
    Public Sub Resetx02b0_Action240()
        mParameters.Reset(688)
    End Sub

    ''' <summary>
    ''' Action 241 uses slot 689, hex 2b1.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 241"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02b1_Action241() As ULong
        Get
            Return mParameters.Parameter(689)
        End Get
        Set(value As ULong)
            mParameters.Parameter(689) = value
        End Set
    End Property
    Public Function ShouldSerializex02b1_Action241() As Boolean
        Return Not mParameters.IsDefault(689)
    End Function
    Public Sub Resetx02b1_Action241()
        mParameters.Reset(689)
    End Sub

    ''' <summary>
    ''' Slot 690 is hex 2b2, and 690 minus 448 = 242.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 242"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02b2_Action242() As ULong
        Get
            Return mParameters.Parameter(690)
        End Get
        Set(value As ULong)
            ' Writes slot 690. No other slot is touched, so editing Action 242 leaves its
            ' neighbours as they were.
            mParameters.Parameter(690) = value
        End Set
    End Property
    Public Function ShouldSerializex02b2_Action242() As Boolean
        Return Not mParameters.IsDefault(690)
    End Function
    Public Sub Resetx02b2_Action242()
        mParameters.Reset(690)
    End Sub

    ''' <summary>
    ''' Action 243 is slot 691, hex 2b3.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 243"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02b3_Action243() As ULong
        Get
            Return mParameters.Parameter(691)
        End Get
        Set(value As ULong)
            mParameters.Parameter(691) = value
        End Set
    End Property
    Public Function ShouldSerializex02b3_Action243() As Boolean
        Return Not mParameters.IsDefault(691)
    End Function
    Public Sub Resetx02b3_Action243()
        mParameters.Reset(691)
    End Sub

    ''' <summary>
    ''' Slot 692 is hex 2b4, and 692 minus 448 = 244.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 244"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02b4_Action244() As ULong
        Get
            Return mParameters.Parameter(692)
        End Get
        Set(value As ULong)
            mParameters.Parameter(692) = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the inverse of IsDefault(692) for Action 244.
    ''' </summary>
    Public Function ShouldSerializex02b4_Action244() As Boolean
        Return Not mParameters.IsDefault(692)
    End Function
    Public Sub Resetx02b4_Action244()
        mParameters.Reset(692)
    End Sub

    ''' <summary>
    ''' Action 245 uses slot 693, hex 2b5.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 245"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02b5_Action245() As ULong
        Get
            Return mParameters.Parameter(693)
        End Get
        Set(value As ULong)
            mParameters.Parameter(693) = value
        End Set
    End Property
    Public Function ShouldSerializex02b5_Action245() As Boolean
        Return Not mParameters.IsDefault(693)
    End Function
    Public Sub Resetx02b5_Action245()
        mParameters.Reset(693)
    End Sub

    ''' <summary>
    ''' Slot 694 is hex 2b6, and 694 minus 448 = 246.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 246"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02b6_Action246() As ULong
        Get
            Return mParameters.Parameter(694)
        End Get
        Set(value As ULong)
            mParameters.Parameter(694) = value
        End Set
    End Property
    Public Function ShouldSerializex02b6_Action246() As Boolean
        Return Not mParameters.IsDefault(694)
    End Function
    ''' <summary>
    ''' Acts on slot 694, the same index the getter of Action 246 reads.
    ''' </summary>
    Public Sub Resetx02b6_Action246()
        mParameters.Reset(694)
    End Sub

    ''' <summary>
    ''' Action 247 is slot 695, hex 2b7.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 247"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02b7_Action247() As ULong
        Get
            Return mParameters.Parameter(695)
        End Get
        Set(value As ULong)
            mParameters.Parameter(695) = value
        End Set
    End Property
    Public Function ShouldSerializex02b7_Action247() As Boolean
        Return Not mParameters.IsDefault(695)
    End Function
    Public Sub Resetx02b7_Action247()
        mParameters.Reset(695)
    End Sub

    ''' <summary>
    ''' Slot 696 is hex 2b8: 2×256 + 11×16 + 8 = 696, and 696 minus 448 = 248.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 248"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02b8_Action248() As ULong
        Get
            Return mParameters.Parameter(696)
        End Get
        Set(value As ULong)
            ' Stores the value for Action 248 in slot 696 unchanged.
            mParameters.Parameter(696) = value
        End Set
    End Property
    Public Function ShouldSerializex02b8_Action248() As Boolean
        Return Not mParameters.IsDefault(696)
    End Function
    Public Sub Resetx02b8_Action248()
        mParameters.Reset(696)
    End Sub

    ''' <summary>
    ''' Action 249 is the highest slot in this region, 697, hex 2b9, and 697 minus 448 = 249. From
    ''' 650 to 697 inclusive there are 697 − 650 + 1 = 48 slots, one per property.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), DescriptionAttribute("Action 249"), EditorAttribute(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x02b9_Action249() As ULong
        Get
            ' Reads slot 697 on each call, like every other getter here.
            Return mParameters.Parameter(697)
        End Get
        Set(value As ULong)
            ' Writes slot 697 with no range check of its own.
            mParameters.Parameter(697) = value
        End Set
    End Property
    ''' <summary>
    ''' Negates IsDefault(697), so Action 249 is reported as changed only while its slot differs
    ''' from the default.
    ''' </summary>
    Public Function ShouldSerializex02b9_Action249() As Boolean
        Return Not mParameters.IsDefault(697)
    End Function

#End Region

End Class
