Option Strict Off
Option Explicit On

Imports EllaNex.Configuration
Imports System.ComponentModel
Imports EllaNex.Bits
Imports EllaNex.Utilities

Partial Public Class CConfigAll
    Inherits CFriendlyTypeDescriptor

#Region "Actions"

    ''' <summary>
    ''' Every setting follows one pattern. The hex part of the name is the store index, and the
    ''' action number is that index minus 256: 0x013A = 314, and 314 - 256 = 58. The four-digit,
    ''' zero-padded prefix makes the grid's alphabetical sort match index order. The "06 - " prefix
    ''' orders this category among the others by name. The Editor attribute needs UITypeEditor as
    ''' its base type, or the grid will not show the action editor button.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 058"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x013a_Action058() As UInt64
        Get
            ' The getter, setter, ShouldSerialize and Reset must all use the same index. A
            ' mismatch would display one setting but save or reset another. If the store's value
            ' type differs from UInt64, Option Strict Off lets the conversion compile and it is
            ' checked only at run time.
            Return mParameters.Parameter(314)
        End Get
        Set(ByVal value As UInt64)
            ' Whatever the grid or the action editor produces goes straight to the store. This
            ' class adds no range handling of its own. The hex converter changes only how the
            ' value is shown and parsed.
            mParameters.Parameter(314) = value
        End Set
    End Property

    ''' <summary>
    ''' The grid and designer serialization find this method by name, as ShouldSerialize plus the
    ''' exact property name. Renaming the property without renaming this method silently breaks the
    ''' link. Returning False for a default value keeps it out of saved output, and the grid shows
    ''' only non-default values in bold.
    ''' </summary>
    Public Function ShouldSerializex013a_Action058() As Boolean
        ' The store decides what counts as default, so its comparison alone decides what gets
        ' saved.
        Return Not mParameters.IsDefault(314)
    End Function

    ''' <summary>
    ''' This method is also matched by name. Its presence enables Reset in the grid's context menu,
    ''' which returns index 314 to the store's default and clears the bold state.
    ''' </summary>
    Public Sub Resetx013a_Action058()
        ' Passes the same literal, 314, that the getter, setter and ShouldSerialize use. Each
        ' member repeats the number rather than sharing a constant, so editing it here alone would
        ' reset a different slot of mParameters than the one this row shows.
        mParameters.Reset(314)
    End Sub

    ''' <summary>
    ''' Index 0x013B = 315; action 59 = 315 - 256. All four members use 315.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 059"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x013b_Action059() As UInt64
        Get
            ' Hex 13B is 1×256 + 3×16 + 11 = 315, so this literal agrees with the x013b in the
            ' name. The low byte 0x3B is 3×16 + 11 = 59, the action number.
            Return mParameters.Parameter(315)
        End Get
        Set(ByVal value As UInt64)
            ' Because the parameter is UInt64, only 0 through 18,446,744,073,709,551,615 can
            ' arrive here, so no negative number reaches slot 315 through this setter.
            mParameters.Parameter(315) = value
        End Set
    End Property

    Public Function ShouldSerializex013b_Action059() As Boolean
        ' If IsDefault(315) returns True, Not turns it into False and action 59 stays out of saved
        ' output. A False from the store marks the row for saving.
        Return Not mParameters.IsDefault(315)
    End Function

    Public Sub Resetx013b_Action059()
        ' Uses 315 like the other three members, so the reset lands on the slot this row displays.
        mParameters.Reset(315)
    End Sub

    ''' <summary>
    ''' Index 0x013C = 316; action 60 = 316 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 060"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x013c_Action060() As UInt64
        Get
            ' 0x13C works out as 256 + 48 + 12 = 316. Taking away 256 leaves 60, which is why both
            ' the name suffix and the Description read 060.
            Return mParameters.Parameter(316)
        End Get
        Set(ByVal value As UInt64)
            ' Nothing compares the new value with the current one first, so writing a value equal
            ' to what is stored still calls the store's setter.
            mParameters.Parameter(316) = value
        End Set
    End Property

    Public Function ShouldSerializex013c_Action060() As Boolean
        ' Asks the store on every call and keeps no flag of its own, so its answer follows
        ' mParameters and never a copy held in this class.
        Return Not mParameters.IsDefault(316)
    End Function

    Public Sub Resetx013c_Action060()
        ' Index 316 here must stay equal to the literal in the getter above, because the compiler
        ' does not tie the two together.
        mParameters.Reset(316)
    End Sub

    ''' <summary>
    ''' Index 0x013D = 317; action 61 = 317 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 061"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x013d_Action061() As UInt64
        Get
            ' 0x13D = 256 + 3×16 + 13 = 317, and 317 − 256 = 61, matching both x013d and
            ' Action061.
            Return mParameters.Parameter(317)
        End Get
        Set(ByVal value As UInt64)
            ' The value goes to slot 317 exactly as received. Any clamping or rejection would have
            ' to come from mParameters, because this class applies none.
            mParameters.Parameter(317) = value
        End Set
    End Property

    Public Function ShouldSerializex013d_Action061() As Boolean
        ' Returns the inverse of the store's answer for 317: a non-default slot gives True, and
        ' action 61 is then saved.
        Return Not mParameters.IsDefault(317)
    End Function

    Public Sub Resetx013d_Action061()
        ' Only slot 317 is named here. The neighbouring actions 60 and 62 use 316 and 318 in their
        ' own Reset methods.
        mParameters.Reset(317)
    End Sub

    ''' <summary>
    ''' Index 0x013E = 318; action 62 = 318 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 062"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x013e_Action062() As UInt64
        Get
            ' 0x13E = 256 + 48 + 14 = 318. The low byte 0x3E is 62, the action number, written
            ' with three digits as 062.
            Return mParameters.Parameter(318)
        End Get
        Set(ByVal value As UInt64)
            ' Every action in this region writes through this same mParameters field, so they
            ' share one store and differ only in the index they pass.
            mParameters.Parameter(318) = value
        End Set
    End Property

    Public Function ShouldSerializex013e_Action062() As Boolean
        ' For action 62 the only input is IsDefault(318). The value last written by the setter is
        ' not consulted directly.
        Return Not mParameters.IsDefault(318)
    End Function

    Public Sub Resetx013e_Action062()
        ' Reset takes only an index and no value, so the default it restores comes from
        ' mParameters.
        mParameters.Reset(318)
    End Sub

    ''' <summary>
    ''' Index 0x013F = 319; action 63 = 319 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 063"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x013f_Action063() As UInt64
        Get
            ' 0x13F = 256 + 48 + 15 = 319, the highest index before the middle hex digit rolls
            ' over from 3 to 4.
            Return mParameters.Parameter(319)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 319 is written directly, and the getter above reads that same slot, so the grid
            ' reads back whatever the store now holds there.
            mParameters.Parameter(319) = value
        End Set
    End Property

    Public Function ShouldSerializex013f_Action063() As Boolean
        ' Not IsDefault(319) means a False from the store becomes True, and action 63 is saved.
        Return Not mParameters.IsDefault(319)
    End Function

    Public Sub Resetx013f_Action063()
        ' Pairs with the getter's 319. When this block is copied to add another action, all four
        ' literals have to change together.
        mParameters.Reset(319)
    End Sub

    ''' <summary>
    ''' Index 0x0140 = 320; action 64. This name sorts right after x013f because the digit 4 follows
    ''' 3, which keeps the grid in index order.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 064"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0140_Action064() As UInt64
        Get
            ' Here the middle digit changes: 0x140 = 256 + 4×16 + 0 = 320, and 320 − 256 = 64.
            Return mParameters.Parameter(320)
        End Get
        Set(ByVal value As UInt64)
            ' Action 64 gets no special handling even though it starts a new run of sixteen in
            ' hex; the setter is the same single store write.
            mParameters.Parameter(320) = value
        End Set
    End Property

    Public Function ShouldSerializex0140_Action064() As Boolean
        ' The answer depends only on the index passed here, 320, so each action's save decision is
        ' asked of the store separately.
        Return Not mParameters.IsDefault(320)
    End Function

    Public Sub Resetx0140_Action064()
        ' Resets index 320, the same one the getter and setter for Action064 use.
        mParameters.Reset(320)
    End Sub

    ''' <summary>
    ''' Index 0x0141 = 321; action 65 = 321 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 065"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0141_Action065() As UInt64
        Get
            ' 0x141 = 256 + 64 + 1 = 321; subtracting 256 gives action 65.
            Return mParameters.Parameter(321)
        End Get
        Set(ByVal value As UInt64)
            ' A value of zero is written like any other. Whether zero counts as default is left to
            ' IsDefault(321).
            mParameters.Parameter(321) = value
        End Set
    End Property

    Public Function ShouldSerializex0141_Action065() As Boolean
        ' Traced case: the store reports 321 as default, so IsDefault returns True, Not gives
        ' False, and action 65 is not saved.
        Return Not mParameters.IsDefault(321)
    End Function

    Public Sub Resetx0141_Action065()
        ' Index 321 matches the x0141 prefix; a mismatch here would reset some other action.
        mParameters.Reset(321)
    End Sub

    ''' <summary>
    ''' Index 0x0142 = 322; action 66 = 322 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 066"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0142_Action066() As UInt64
        Get
            ' 0x142 = 256 + 64 + 2 = 322, and 322 − 256 = 66.
            Return mParameters.Parameter(322)
        End Get
        Set(ByVal value As UInt64)
            ' The largest value that fits, 0xFFFFFFFFFFFFFFFF (sixteen hex digits), is passed on
            ' unchanged to slot 322.
            mParameters.Parameter(322) = value
        End Set
    End Property

    Public Function ShouldSerializex0142_Action066() As Boolean
        ' Evaluated fresh on each call, so a value written through the setter a moment earlier is
        ' judged by the store's current answer for 322.
        Return Not mParameters.IsDefault(322)
    End Function

    Public Sub Resetx0142_Action066()
        ' Same 322 as the getter; the Reset menu entry for action 66 acts on this slot.
        mParameters.Reset(322)
    End Sub

    ''' <summary>
    ''' Index 0x0143 = 323; action 67 = 323 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 067"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0143_Action067() As UInt64
        Get
            ' 0x143 = 256 + 64 + 3 = 323; the low byte 0x43 is 4×16 + 3 = 67.
            Return mParameters.Parameter(323)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 323 with no check against the other actions' values, so two actions may
            ' hold the same number.
            mParameters.Parameter(323) = value
        End Set
    End Property

    Public Function ShouldSerializex0143_Action067() As Boolean
        ' True only when the store does not report 323 as default; that result is what puts action
        ' 67 into saved output.
        Return Not mParameters.IsDefault(323)
    End Function

    Public Sub Resetx0143_Action067()
        ' Index 323 here, 323 in the getter: keep them equal when editing.
        mParameters.Reset(323)
    End Sub

    ''' <summary>
    ''' Index 0x0144 = 324; action 68 = 324 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 068"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0144_Action068() As UInt64
        Get
            ' 0x144 = 256 + 64 + 4 = 324, giving action 68.
            Return mParameters.Parameter(324)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 324 receives the value as is; this class does no conversion beyond the
            ' assignment itself.
            mParameters.Parameter(324) = value
        End Set
    End Property

    Public Function ShouldSerializex0144_Action068() As Boolean
        ' Negates the store's default test for 324. The setter and this method share no other
        ' state.
        Return Not mParameters.IsDefault(324)
    End Function

    Public Sub Resetx0144_Action068()
        ' Reset for action 68 hands only 324 to the store.
        mParameters.Reset(324)
    End Sub

    ''' <summary>
    ''' Index 0x0145 = 325; action 69 = 325 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 069"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0145_Action069() As UInt64
        Get
            ' 0x145 = 256 + 64 + 5 = 325; 325 − 256 = 69.
            Return mParameters.Parameter(325)
        End Get
        Set(ByVal value As UInt64)
            ' Same single write as the other actions, aimed at slot 325.
            mParameters.Parameter(325) = value
        End Set
    End Property

    Public Function ShouldSerializex0145_Action069() As Boolean
        ' If IsDefault(325) is False, this returns True and action 69 is saved.
        Return Not mParameters.IsDefault(325)
    End Function

    Public Sub Resetx0145_Action069()
        ' Index 325, shared with the getter, setter and ShouldSerialize above.
        mParameters.Reset(325)
    End Sub

    ''' <summary>
    ''' Index 0x0146 = 326; action 70 = 326 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 070"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0146_Action070() As UInt64
        Get
            ' 0x146 = 256 + 64 + 6 = 326, so the action is 70, shown as 070.
            Return mParameters.Parameter(326)
        End Get
        Set(ByVal value As UInt64)
            ' No validation here; a value for action 70 goes straight into slot 326.
            mParameters.Parameter(326) = value
        End Set
    End Property

    Public Function ShouldSerializex0146_Action070() As Boolean
        ' Asks about 326 only, so another action's state plays no part in this answer.
        Return Not mParameters.IsDefault(326)
    End Function

    Public Sub Resetx0146_Action070()
        ' Resets slot 326, matching the x0146 prefix.
        mParameters.Reset(326)
    End Sub

    ''' <summary>
    ''' Index 0x0147 = 327; action 71 = 327 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 071"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0147_Action071() As UInt64
        Get
            ' 0x147 = 256 + 64 + 7 = 327; the low byte 0x47 is 71.
            Return mParameters.Parameter(327)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 327 is overwritten with the new value; the previous value is not kept by this
            ' class.
            mParameters.Parameter(327) = value
        End Set
    End Property

    Public Function ShouldSerializex0147_Action071() As Boolean
        ' Traced case: a changed slot 327 makes IsDefault False, Not makes it True, and action 71
        ' is saved.
        Return Not mParameters.IsDefault(327)
    End Function

    Public Sub Resetx0147_Action071()
        ' Same literal, 327, as the getter.
        mParameters.Reset(327)
    End Sub

    ''' <summary>
    ''' Index 0x0148 = 328; action 72 = 328 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 072"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0148_Action072() As UInt64
        Get
            ' 0x148 = 256 + 64 + 8 = 328, and 328 − 256 = 72.
            Return mParameters.Parameter(328)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 328 gets the value exactly as the grid or editor delivered it.
            mParameters.Parameter(328) = value
        End Set
    End Property

    Public Function ShouldSerializex0148_Action072() As Boolean
        ' The save decision for action 72 rests entirely on IsDefault(328).
        Return Not mParameters.IsDefault(328)
    End Function

    Public Sub Resetx0148_Action072()
        ' Index 328 keeps this reset on action 72's slot.
        mParameters.Reset(328)
    End Sub

    ''' <summary>
    ''' Index 0x0149 = 329; action 73 = 329 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 073"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0149_Action073() As UInt64
        Get
            ' 0x149 = 256 + 64 + 9 = 329, action 73, the last index before the hex letters start.
            Return mParameters.Parameter(329)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 329; the setter has no branches, so every value the type allows is
            ' passed on.
            mParameters.Parameter(329) = value
        End Set
    End Property

    Public Function ShouldSerializex0149_Action073() As Boolean
        ' Not IsDefault(329): True means action 73 has left its default.
        Return Not mParameters.IsDefault(329)
    End Function

    Public Sub Resetx0149_Action073()
        ' Reset for 329 matches the getter's literal.
        mParameters.Reset(329)
    End Sub

    ''' <summary>
    ''' Index 0x014A = 330; action 74. Lowercase hex letters sort after digits, so x014a follows
    ''' x0149 in the grid.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 074"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x014a_Action074() As UInt64
        Get
            ' 0x14A = 256 + 64 + 10 = 330; the letter a stands for 10, and 330 − 256 = 74.
            Return mParameters.Parameter(330)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 330 is written with the raw UInt64.
            mParameters.Parameter(330) = value
        End Set
    End Property

    Public Function ShouldSerializex014a_Action074() As Boolean
        ' True when the store does not call 330 default, which is when action 74 is saved.
        Return Not mParameters.IsDefault(330)
    End Function

    Public Sub Resetx014a_Action074()
        ' Uses 330, the same value the x014a prefix encodes.
        mParameters.Reset(330)
    End Sub

    ''' <summary>
    ''' Index 0x014B = 331; action 75 = 331 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 075"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x014b_Action075() As UInt64
        Get
            ' 0x14B = 256 + 64 + 11 = 331, so the action is 75.
            Return mParameters.Parameter(331)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 331 with no range test; the UInt64 type is the only limit here.
            mParameters.Parameter(331) = value
        End Set
    End Property

    Public Function ShouldSerializex014b_Action075() As Boolean
        ' A True from IsDefault(331) makes this False, so an untouched action 75 is not saved.
        Return Not mParameters.IsDefault(331)
    End Function

    Public Sub Resetx014b_Action075()
        ' Index 331, in step with the getter.
        mParameters.Reset(331)
    End Sub

    ''' <summary>
    ''' Index 0x014C = 332; action 76 = 332 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 076"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x014c_Action076() As UInt64
        Get
            ' 0x14C = 256 + 64 + 12 = 332; 332 − 256 = 76.
            Return mParameters.Parameter(332)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 332 receives the value unchanged.
            mParameters.Parameter(332) = value
        End Set
    End Property

    Public Function ShouldSerializex014c_Action076() As Boolean
        ' The answer comes from the store for 332 on each call.
        Return Not mParameters.IsDefault(332)
    End Function

    Public Sub Resetx014c_Action076()
        ' Resets 332 only through the store's Reset call.
        mParameters.Reset(332)
    End Sub

    ''' <summary>
    ''' Index 0x014D = 333; action 77 = 333 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 077"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x014d_Action077() As UInt64
        Get
            ' 0x14D = 256 + 64 + 13 = 333, action 77.
            Return mParameters.Parameter(333)
        End Get
        Set(ByVal value As UInt64)
            ' Writes to slot 333; the getter above reads the same slot.
            mParameters.Parameter(333) = value
        End Set
    End Property

    Public Function ShouldSerializex014d_Action077() As Boolean
        ' Inverts IsDefault(333) to decide whether action 77 is saved.
        Return Not mParameters.IsDefault(333)
    End Function

    Public Sub Resetx014d_Action077()
        ' Same 333 as the other members of action 77.
        mParameters.Reset(333)
    End Sub

    ''' <summary>
    ''' Index 0x014E = 334; action 78 = 334 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 078"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x014e_Action078() As UInt64
        Get
            ' 0x14E = 256 + 64 + 14 = 334, and 334 − 256 = 78.
            Return mParameters.Parameter(334)
        End Get
        Set(ByVal value As UInt64)
            ' Action 78's value goes to slot 334 without checks.
            mParameters.Parameter(334) = value
        End Set
    End Property

    Public Function ShouldSerializex014e_Action078() As Boolean
        ' False whenever the store reports 334 as default.
        Return Not mParameters.IsDefault(334)
    End Function

    Public Sub Resetx014e_Action078()
        ' Index 334 matches the x014e prefix.
        mParameters.Reset(334)
    End Sub

    ''' <summary>
    ''' Index 0x014F = 335; action 79 = 335 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 079"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x014f_Action079() As UInt64
        Get
            ' 0x14F = 256 + 64 + 15 = 335, the top of the 0x14_ run, so the action is 79.
            Return mParameters.Parameter(335)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 335 is written directly.
            mParameters.Parameter(335) = value
        End Set
    End Property

    Public Function ShouldSerializex014f_Action079() As Boolean
        ' Negates the store's answer for 335.
        Return Not mParameters.IsDefault(335)
    End Function

    Public Sub Resetx014f_Action079()
        ' Keep 335 equal to the getter's literal.
        mParameters.Reset(335)
    End Sub

    ''' <summary>
    ''' Index 0x0150 = 336; action 80 = 336 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 080"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0150_Action080() As UInt64
        Get
            ' 0x150 = 256 + 5×16 = 336, so action 80. The name x0150 sorts after x014f because 5
            ' follows 4.
            Return mParameters.Parameter(336)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 336 as received.
            mParameters.Parameter(336) = value
        End Set
    End Property

    Public Function ShouldSerializex0150_Action080() As Boolean
        ' Action 80 is saved only when IsDefault(336) returns False.
        Return Not mParameters.IsDefault(336)
    End Function

    Public Sub Resetx0150_Action080()
        ' Resets slot 336, the one shown for action 80.
        mParameters.Reset(336)
    End Sub

    ''' <summary>
    ''' Index 0x0151 = 337; action 81 = 337 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 081"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0151_Action081() As UInt64
        Get
            ' 0x151 = 256 + 80 + 1 = 337; 337 − 256 = 81.
            Return mParameters.Parameter(337)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 337 receives the new value.
            mParameters.Parameter(337) = value
        End Set
    End Property

    Public Function ShouldSerializex0151_Action081() As Boolean
        ' Traced case: a store answer of True for 337 gives False here, and action 81 is left out.
        Return Not mParameters.IsDefault(337)
    End Function

    Public Sub Resetx0151_Action081()
        ' Same 337 in all four members.
        mParameters.Reset(337)
    End Sub

    ''' <summary>
    ''' Index 0x0152 = 338; action 82 = 338 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 082"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0152_Action082() As UInt64
        Get
            ' 0x152 = 256 + 80 + 2 = 338, giving action 82.
            Return mParameters.Parameter(338)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 338 with no comparison to its old value.
            mParameters.Parameter(338) = value
        End Set
    End Property

    Public Function ShouldSerializex0152_Action082() As Boolean
        ' Asks the store about 338 only.
        Return Not mParameters.IsDefault(338)
    End Function

    Public Sub Resetx0152_Action082()
        ' Index 338 keeps the reset on action 82.
        mParameters.Reset(338)
    End Sub

    ''' <summary>
    ''' Index 0x0153 = 339; action 83 = 339 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 083"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0153_Action083() As UInt64
        Get
            ' 0x153 = 256 + 80 + 3 = 339; the low byte 0x53 is 83.
            Return mParameters.Parameter(339)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 339 is set directly.
            mParameters.Parameter(339) = value
        End Set
    End Property

    Public Function ShouldSerializex0153_Action083() As Boolean
        ' True only for a non-default slot 339.
        Return Not mParameters.IsDefault(339)
    End Function

    Public Sub Resetx0153_Action083()
        ' Matches the getter's 339.
        mParameters.Reset(339)
    End Sub

    ''' <summary>
    ''' Index 0x0154 = 340; action 84 = 340 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 084"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0154_Action084() As UInt64
        Get
            ' 0x154 = 256 + 80 + 4 = 340, and 340 − 256 = 84.
            Return mParameters.Parameter(340)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 340 without validation.
            mParameters.Parameter(340) = value
        End Set
    End Property

    Public Function ShouldSerializex0154_Action084() As Boolean
        ' Action 84's save decision comes from IsDefault(340).
        Return Not mParameters.IsDefault(340)
    End Function

    Public Sub Resetx0154_Action084()
        ' Resets index 340.
        mParameters.Reset(340)
    End Sub

    ''' <summary>
    ''' Index 0x0155 = 341; action 85 = 341 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 085"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0155_Action085() As UInt64
        Get
            ' 0x155 = 256 + 80 + 5 = 341, action 85.
            Return mParameters.Parameter(341)
        End Get
        Set(ByVal value As UInt64)
            ' The value is stored in slot 341 unchanged.
            mParameters.Parameter(341) = value
        End Set
    End Property

    Public Function ShouldSerializex0155_Action085() As Boolean
        ' Not IsDefault(341) gives True for a changed action 85.
        Return Not mParameters.IsDefault(341)
    End Function

    Public Sub Resetx0155_Action085()
        ' Same 341 as the getter and setter.
        mParameters.Reset(341)
    End Sub

    ''' <summary>
    ''' Index 0x0156 = 342; action 86 = 342 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 086"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0156_Action086() As UInt64
        Get
            ' 0x156 = 256 + 80 + 6 = 342; 342 − 256 = 86.
            Return mParameters.Parameter(342)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 342 receives the value.
            mParameters.Parameter(342) = value
        End Set
    End Property

    Public Function ShouldSerializex0156_Action086() As Boolean
        ' Queries the store for 342 on every call.
        Return Not mParameters.IsDefault(342)
    End Function

    Public Sub Resetx0156_Action086()
        ' Index 342 ties this reset to action 86.
        mParameters.Reset(342)
    End Sub

    ''' <summary>
    ''' Index 0x0157 = 343; action 87 = 343 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 087"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0157_Action087() As UInt64
        Get
            ' 0x157 = 256 + 80 + 7 = 343, giving action 87.
            Return mParameters.Parameter(343)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 343 directly.
            mParameters.Parameter(343) = value
        End Set
    End Property

    Public Function ShouldSerializex0157_Action087() As Boolean
        ' False when slot 343 is at its default, so action 87 is not saved.
        Return Not mParameters.IsDefault(343)
    End Function

    Public Sub Resetx0157_Action087()
        ' Resets 343, matching the x0157 prefix.
        mParameters.Reset(343)
    End Sub

    ''' <summary>
    ''' Index 0x0158 = 344; action 88 = 344 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 088"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0158_Action088() As UInt64
        Get
            ' 0x158 = 256 + 80 + 8 = 344, and 344 − 256 = 88.
            Return mParameters.Parameter(344)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 344 takes the value unchanged.
            mParameters.Parameter(344) = value
        End Set
    End Property

    Public Function ShouldSerializex0158_Action088() As Boolean
        ' Negates IsDefault(344).
        Return Not mParameters.IsDefault(344)
    End Function

    Public Sub Resetx0158_Action088()
        ' Same literal, 344, as the getter.
        mParameters.Reset(344)
    End Sub

    ''' <summary>
    ''' Index 0x0159 = 345; action 89 = 345 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 089"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0159_Action089() As UInt64
        Get
            ' 0x159 = 256 + 80 + 9 = 345, action 89.
            Return mParameters.Parameter(345)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 345.
            mParameters.Parameter(345) = value
        End Set
    End Property

    Public Function ShouldSerializex0159_Action089() As Boolean
        ' True only when the store reports 345 as changed from default.
        Return Not mParameters.IsDefault(345)
    End Function

    Public Sub Resetx0159_Action089()
        ' Index 345 matches the other members of action 89.
        mParameters.Reset(345)
    End Sub

    ''' <summary>
    ''' Index 0x015A = 346; action 90 = 346 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 090"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x015a_Action090() As UInt64
        Get
            ' 0x15A = 256 + 80 + 10 = 346; action 90. As with x014a, the letter makes x015a sort
            ' after x0159.
            Return mParameters.Parameter(346)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 346 is written as received.
            mParameters.Parameter(346) = value
        End Set
    End Property

    Public Function ShouldSerializex015a_Action090() As Boolean
        ' Action 90 is saved when IsDefault(346) is False.
        Return Not mParameters.IsDefault(346)
    End Function

    Public Sub Resetx015a_Action090()
        ' Resets 346.
        mParameters.Reset(346)
    End Sub

    ''' <summary>
    ''' Index 0x015B = 347; action 91 = 347 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 091"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x015b_Action091() As UInt64
        Get
            ' 0x15B = 256 + 80 + 11 = 347, giving action 91.
            Return mParameters.Parameter(347)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 347 without checks.
            mParameters.Parameter(347) = value
        End Set
    End Property

    Public Function ShouldSerializex015b_Action091() As Boolean
        ' Inverts the store's answer for 347.
        Return Not mParameters.IsDefault(347)
    End Function

    Public Sub Resetx015b_Action091()
        ' Same 347 as the getter.
        mParameters.Reset(347)
    End Sub

    ''' <summary>
    ''' Index 0x015C = 348; action 92 = 348 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 092"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x015c_Action092() As UInt64
        Get
            ' 0x15C = 256 + 80 + 12 = 348; 348 − 256 = 92.
            Return mParameters.Parameter(348)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 348 receives the value.
            mParameters.Parameter(348) = value
        End Set
    End Property

    Public Function ShouldSerializex015c_Action092() As Boolean
        ' Traced case: IsDefault(348) False, Not gives True, and action 92 is saved.
        Return Not mParameters.IsDefault(348)
    End Function

    Public Sub Resetx015c_Action092()
        ' Index 348 keeps the reset on action 92.
        mParameters.Reset(348)
    End Sub

    ''' <summary>
    ''' Index 0x015D = 349; action 93 = 349 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 093"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x015d_Action093() As UInt64
        Get
            ' 0x15D = 256 + 80 + 13 = 349, action 93.
            Return mParameters.Parameter(349)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 349 directly.
            mParameters.Parameter(349) = value
        End Set
    End Property

    Public Function ShouldSerializex015d_Action093() As Boolean
        ' Asks only about 349.
        Return Not mParameters.IsDefault(349)
    End Function

    Public Sub Resetx015d_Action093()
        ' Resets 349, in step with the getter.
        mParameters.Reset(349)
    End Sub

    ''' <summary>
    ''' Index 0x015E = 350; action 94 = 350 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 094"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x015e_Action094() As UInt64
        Get
            ' 0x15E = 256 + 80 + 14 = 350, and 350 − 256 = 94.
            Return mParameters.Parameter(350)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 350 is set unchanged.
            mParameters.Parameter(350) = value
        End Set
    End Property

    Public Function ShouldSerializex015e_Action094() As Boolean
        ' False for a default slot 350.
        Return Not mParameters.IsDefault(350)
    End Function

    Public Sub Resetx015e_Action094()
        ' Same 350 throughout action 94.
        mParameters.Reset(350)
    End Sub

    ''' <summary>
    ''' Index 0x015F = 351; action 95 = 351 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 095"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x015f_Action095() As UInt64
        Get
            ' 0x15F = 256 + 80 + 15 = 351, the end of the 0x15_ run, so action 95.
            Return mParameters.Parameter(351)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 351.
            mParameters.Parameter(351) = value
        End Set
    End Property

    Public Function ShouldSerializex015f_Action095() As Boolean
        ' Negates IsDefault(351).
        Return Not mParameters.IsDefault(351)
    End Function

    Public Sub Resetx015f_Action095()
        ' Index 351 matches the x015f prefix.
        mParameters.Reset(351)
    End Sub

    ''' <summary>
    ''' Index 0x0160 = 352; action 96 = 352 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 096"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0160_Action096() As UInt64
        Get
            ' 0x160 = 256 + 6×16 = 352, action 96. The name x0160 sorts after x015f because 6
            ' follows 5.
            Return mParameters.Parameter(352)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 352 receives the value with no range test.
            mParameters.Parameter(352) = value
        End Set
    End Property

    Public Function ShouldSerializex0160_Action096() As Boolean
        ' Action 96 is saved only for a non-default slot 352.
        Return Not mParameters.IsDefault(352)
    End Function

    Public Sub Resetx0160_Action096()
        ' Resets 352.
        mParameters.Reset(352)
    End Sub

    ''' <summary>
    ''' Index 0x0161 = 353; action 97 = 353 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 097"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0161_Action097() As UInt64
        Get
            ' 0x161 = 256 + 96 + 1 = 353; 353 − 256 = 97.
            Return mParameters.Parameter(353)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 353 as received.
            mParameters.Parameter(353) = value
        End Set
    End Property

    Public Function ShouldSerializex0161_Action097() As Boolean
        ' Queries the store for 353.
        Return Not mParameters.IsDefault(353)
    End Function

    Public Sub Resetx0161_Action097()
        ' Same 353 as the getter.
        mParameters.Reset(353)
    End Sub

    ''' <summary>
    ''' Index 0x0162 = 354; action 98 = 354 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 098"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0162_Action098() As UInt64
        Get
            ' 0x162 = 256 + 96 + 2 = 354, giving action 98.
            Return mParameters.Parameter(354)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 354 is written directly.
            mParameters.Parameter(354) = value
        End Set
    End Property

    Public Function ShouldSerializex0162_Action098() As Boolean
        ' True only when 354 is not at its default.
        Return Not mParameters.IsDefault(354)
    End Function

    Public Sub Resetx0162_Action098()
        ' Index 354 ties this reset to action 98.
        mParameters.Reset(354)
    End Sub

    ''' <summary>
    ''' Index 0x0163 = 355; action 99 = 355 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 099"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0163_Action099() As UInt64
        Get
            ' 0x163 = 256 + 96 + 3 = 355, and 355 − 256 = 99.
            Return mParameters.Parameter(355)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 355 unchanged.
            mParameters.Parameter(355) = value
        End Set
    End Property

    Public Function ShouldSerializex0163_Action099() As Boolean
        ' Inverts IsDefault(355).
        Return Not mParameters.IsDefault(355)
    End Function

    Public Sub Resetx0163_Action099()
        ' Resets 355.
        mParameters.Reset(355)
    End Sub

    ''' <summary>
    ''' Index 0x0164 = 356; action 100. Names and descriptions use three-digit action numbers, so
    ''' 058 through 105 stay the same width and sort in order.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 100"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0164_Action100() As UInt64
        Get
            ' 0x164 = 256 + 96 + 4 = 356, and 356 − 256 = 100, the first action here whose number
            ' needs no leading zero.
            Return mParameters.Parameter(356)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 356 receives the value.
            mParameters.Parameter(356) = value
        End Set
    End Property

    Public Function ShouldSerializex0164_Action100() As Boolean
        ' Action 100 is saved when IsDefault(356) is False.
        Return Not mParameters.IsDefault(356)
    End Function

    Public Sub Resetx0164_Action100()
        ' Same 356 as the getter.
        mParameters.Reset(356)
    End Sub

    ''' <summary>
    ''' Index 0x0165 = 357; action 101 = 357 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 101"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0165_Action101() As UInt64
        Get
            ' 0x165 = 256 + 96 + 5 = 357, action 101.
            Return mParameters.Parameter(357)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 357 directly.
            mParameters.Parameter(357) = value
        End Set
    End Property

    Public Function ShouldSerializex0165_Action101() As Boolean
        ' Negates the store's answer for 357.
        Return Not mParameters.IsDefault(357)
    End Function

    Public Sub Resetx0165_Action101()
        ' Index 357 matches the x0165 prefix.
        mParameters.Reset(357)
    End Sub

    ''' <summary>
    ''' Index 0x0166 = 358; action 102 = 358 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 102"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0166_Action102() As UInt64
        Get
            ' 0x166 = 256 + 96 + 6 = 358; 358 − 256 = 102.
            Return mParameters.Parameter(358)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 358 takes the value unchanged.
            mParameters.Parameter(358) = value
        End Set
    End Property

    Public Function ShouldSerializex0166_Action102() As Boolean
        ' False for a default slot 358.
        Return Not mParameters.IsDefault(358)
    End Function

    Public Sub Resetx0166_Action102()
        ' Resets 358.
        mParameters.Reset(358)
    End Sub

    ''' <summary>
    ''' Index 0x0167 = 359; action 103 = 359 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 103"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0167_Action103() As UInt64
        Get
            ' 0x167 = 256 + 96 + 7 = 359, giving action 103.
            Return mParameters.Parameter(359)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 359.
            mParameters.Parameter(359) = value
        End Set
    End Property

    Public Function ShouldSerializex0167_Action103() As Boolean
        ' True only for a changed slot 359.
        Return Not mParameters.IsDefault(359)
    End Function

    Public Sub Resetx0167_Action103()
        ' Same 359 as the getter.
        mParameters.Reset(359)
    End Sub

    ''' <summary>
    ''' Index 0x0168 = 360; action 104 = 360 - 256.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 104"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0168_Action104() As UInt64
        Get
            ' 0x168 = 256 + 96 + 8 = 360, and 360 − 256 = 104.
            Return mParameters.Parameter(360)
        End Get
        Set(ByVal value As UInt64)
            ' Slot 360 is written as received.
            mParameters.Parameter(360) = value
        End Set
    End Property

    Public Function ShouldSerializex0168_Action104() As Boolean
        ' Queries IsDefault(360).
        Return Not mParameters.IsDefault(360)
    End Function

    Public Sub Resetx0168_Action104()
        ' Index 360 ties this reset to action 104.
        mParameters.Reset(360)
    End Sub

    ''' <summary>
    ''' Index 0x0169 = 361; action 105, the last in this region. By the same rule, a following entry
    ''' would be x016a at index 362 for action 106.
    ''' </summary>
    <Category("06 - Actions"), Description("Action 105"), TypeConverter(GetType(CHexTypeConverter)), Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property x0169_Action105() As UInt64
        Get
            ' 0x169 = 256 + 96 + 9 = 361, and 361 − 256 = 105.
            Return mParameters.Parameter(361)
        End Get
        Set(ByVal value As UInt64)
            ' Writes slot 361 unchanged, like every setter in this region.
            mParameters.Parameter(361) = value
        End Set
    End Property

    Public Function ShouldSerializex0169_Action105() As Boolean
        ' Action 105 is saved only when IsDefault(361) returns False.
        Return Not mParameters.IsDefault(361)
    End Function

    Public Sub Resetx0169_Action105()
        ' Resets 361, the highest index this region touches.
        mParameters.Reset(361)
    End Sub

#End Region

End Class
