Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Runtime.InteropServices
Imports EllaNex.Configuration
Imports EllaNex.Utilities


Partial Public Class CConfigAll
    Inherits CFriendlyTypeDescriptor


#Region "Timers"
    ''' <summary>
    ''' The property grid sorts categories as text, so the numeric prefix on each category name
    ''' sets group order. "08 - Timers", "10 - IAM" and "15 - Advanced" come out in that order
    ''' only because every prefix has two digits. Written as "8 - Timers", the timer group would
    ''' sort after "15 - Advanced", since "8" compares greater than "1". New categories need the
    ''' same two-digit scheme.
    ''' </summary>
    <Category("08 - Timers")> _
    <Description("Timer 55")> _
    <Editor(GetType(CTimerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0237_Timer55() As ULong
        Get
            ' The getter, setter, ShouldSerialize and Reset members of one property must all
            ' name the same Param member. Every block below is a copy of this template. A key
            ' left unchanged after pasting makes the property read, write or reset another
            ' parameter's value, and nothing reports an error.
            Return mParameters.Parameter(Param.x0237_Timer55)

        End Get
        Set(ByVal NewValue As ULong)
            ' NewValue is passed to mParameters unchanged. No range or format check is made
            ' here, so whatever CHexTypeConverter or CTimerEditor returns is what gets stored.
            mParameters.Parameter(Param.x0237_Timer55) = NewValue
        End Set
    End Property

    ''' <summary>
    ''' The grid's property descriptor finds this method by name: "ShouldSerialize" followed by
    ''' the exact property name. No attribute links the two. If the property is renamed and this
    ''' method is not, the link is lost and no error is reported. While the link holds, False
    ''' means the value equals its default. The grid then shows it in normal type rather than
    ''' bold, and it is left out when only changed values are saved.
    ''' </summary>
    Public Function ShouldSerializex0237_Timer55() As Boolean
        ' IsDefault is asked about the same key the getter reads, and the Not turns "equals its
        ' default" into "should be saved". With Timer55 at its default, IsDefault gives True and
        ' this returns False.
        Return Not mParameters.IsDefault(Param.x0237_Timer55)
    End Function
    ''' <summary>
    ''' This method is also found by name: "Reset" followed by the property name. The grid
    ''' offers its Reset command for this property only while ShouldSerializex0237_Timer55
    ''' returns True, so a value already at its default cannot be reset. The default itself is
    ''' held by mParameters, not here.
    ''' </summary>
    Public Sub Resetx0237_Timer55()
        ' The value is restored inside mParameters, not by assigning x0237_Timer55, so the
        ' property setter does not run during a reset. The restored value becomes visible the next
        ' time the getter is read.
        mParameters.Reset(Param.x0237_Timer55)
    End Sub

    ''' <summary>
    ''' Timer56 is the second of nine timer entries, keyed x0237 to x023f one hex step apart. The
    ''' key offset matches the name offset: 0x238 − 0x237 = 1 and 56 − 55 = 1.
    ''' </summary>
    <Category("08 - Timers")> _
    <Description("Timer 56")> _
    <Editor(GetType(CTimerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0238_Timer56() As ULong
        Get
            ' No field in this class holds the value; each read goes to mParameters. A change made
            ' there by any other path shows up on the grid's next read of this property.
            Return mParameters.Parameter(Param.x0238_Timer56)

        End Get
        Set(ByVal NewValue As ULong)
            ' NewValue is typed ULong, so whatever reaches mParameters lies between 0 and
            ' 18446744073709551615. Text that cannot become a ULong fails in the converter, before
            ' this setter is called.
            mParameters.Parameter(Param.x0238_Timer56) = NewValue
        End Set
    End Property

    ''' <summary>
    ''' No flag in this class records a reset or an edit. The result depends only on what
    ''' mParameters.IsDefault reports for this key at the moment of the call.
    ''' </summary>
    Public Function ShouldSerializex0238_Timer56() As Boolean
        Return Not mParameters.IsDefault(Param.x0238_Timer56)
    End Function
    ''' <summary>
    ''' Any code can call this method directly, not only the grid's Reset command. It takes no
    ''' argument, so the Param key on the next line alone decides which parameter is restored.
    ''' </summary>
    Public Sub Resetx0238_Timer56()
        mParameters.Reset(Param.x0238_Timer56)
    End Sub

    ''' <summary>
    ''' For each entry in this region the grid creates a CTimerEditor when the value is edited
    ''' through the editor. Whatever that editor hands back is then passed to the property setter.
    ''' </summary>
    <Category("08 - Timers")> _
    <Description("Timer 57")> _
    <Editor(GetType(CTimerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0239_Timer57() As ULong
        Get
            ' Param.x0239_Timer57 is the key for the third timer: 0x239 − 0x237 = 2 and 57 − 55 =
            ' 2. Checking that both offsets agree is a quick way to catch a key pasted into the
            ' wrong block.
            Return mParameters.Parameter(Param.x0239_Timer57)

        End Get
        Set(ByVal NewValue As ULong)
            ' A value equal to the default is stored like any other. Whether the row then turns
            ' normal depends only on what IsDefault reports, not on how the value got there.
            mParameters.Parameter(Param.x0239_Timer57) = NewValue
        End Set
    End Property

    ''' <summary>
    ''' These methods sit right after their property only by layout. The grid matches them by name,
    ''' so moving them elsewhere in the class changes nothing.
    ''' </summary>
    Public Function ShouldSerializex0239_Timer57() As Boolean
        Return Not mParameters.IsDefault(Param.x0239_Timer57)
    End Function
    ''' <summary>
    ''' Timer57 is reset on its own. The call names one key, and nothing in this block touches the
    ''' other timers.
    ''' </summary>
    Public Sub Resetx0239_Timer57()
        mParameters.Reset(Param.x0239_Timer57)
    End Sub

    ''' <summary>
    ''' Within a category the grid also sorts properties as text by name, which is why each name
    ''' starts with a fixed four-digit hex code. "x023a" follows "x0239" because the letter a
    ''' compares after the digit 9, so Timer58 lands directly after Timer57. Dropping a leading
    ''' zero would break this order: "x238" would sort after every "x02..." name.
    ''' </summary>
    <Category("08 - Timers")> _
    <Description("Timer 58")> _
    <Editor(GetType(CTimerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x023a_Timer58() As ULong
        Get
            ' Timer58's key x023a is offset 3 from x0237: a is 10, and 10 − 7 = 3. This matches 58
            ' − 55 = 3.
            Return mParameters.Parameter(Param.x023a_Timer58)

        End Get
        Set(ByVal NewValue As ULong)
            ' The setter raises no event of its own. The grid learns of the new value because it
            ' made the assignment itself and reads the getter back afterwards.
            mParameters.Parameter(Param.x023a_Timer58) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex023a_Timer58() As Boolean
        Return Not mParameters.IsDefault(Param.x023a_Timer58)
    End Function
    ''' <summary>
    ''' Restoring Timer58 goes through the same mParameters.Reset call as every other entry, with
    ''' only the key differing.
    ''' </summary>
    Public Sub Resetx023a_Timer58()
        mParameters.Reset(Param.x023a_Timer58)
    End Sub

    ''' <summary>
    ''' The Category text must match the other entries in this region character for character,
    ''' spaces and hyphen included. The grid groups rows by exact category text, so "08 - Timer" or
    ''' "08-Timers" would open a separate group.
    ''' </summary>
    <Category("08 - Timers")> _
    <Description("Timer 59")> _
    <Editor(GetType(CTimerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x023b_Timer59() As ULong
        Get
            ' Timer59: x023b is 4 past x0237 (b is 11, 11 − 7 = 4), matching 59 − 55 = 4.
            Return mParameters.Parameter(Param.x023b_Timer59)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x023b_Timer59) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex023b_Timer59() As Boolean
        Return Not mParameters.IsDefault(Param.x023b_Timer59)
    End Function
    Public Sub Resetx023b_Timer59()
        mParameters.Reset(Param.x023b_Timer59)
    End Sub

    ''' <summary>
    ''' The Description text "Timer 60" is what the grid's help pane shows when this row is
    ''' selected. It is independent of the property name, so the two can drift apart without any
    ''' error.
    ''' </summary>
    <Category("08 - Timers")> _
    <Description("Timer 60")> _
    <Editor(GetType(CTimerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x023c_Timer60() As ULong
        Get
            ' Timer60: x023c is 5 past x0237 (c is 12, 12 − 7 = 5), as 60 − 55 = 5.
            Return mParameters.Parameter(Param.x023c_Timer60)

        End Get
        Set(ByVal NewValue As ULong)
            ' Apart from Resetx023c_Timer60, this assignment is the only way this class writes
            ' Timer60. The grid, its editor and any code setting the property all end here.
            mParameters.Parameter(Param.x023c_Timer60) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex023c_Timer60() As Boolean
        Return Not mParameters.IsDefault(Param.x023c_Timer60)
    End Function
    Public Sub Resetx023c_Timer60()
        mParameters.Reset(Param.x023c_Timer60)
    End Sub

    ''' <summary>
    ''' The leading x is needed because a VB identifier cannot begin with a digit, so a name such as
    ''' 023d_Timer61 would not compile. The same letter on every name also leaves the hex code that
    ''' follows it to decide the sort.
    ''' </summary>
    <Category("08 - Timers")> _
    <Description("Timer 61")> _
    <Editor(GetType(CTimerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x023d_Timer61() As ULong
        Get
            ' Timer61: x023d is 6 past x0237 (d is 13, 13 − 7 = 6), matching 61 − 55 = 6.
            Return mParameters.Parameter(Param.x023d_Timer61)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x023d_Timer61) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex023d_Timer61() As Boolean
        Return Not mParameters.IsDefault(Param.x023d_Timer61)
    End Function
    ''' <summary>
    ''' Resetting Timer61 leaves every other timer as it is. The method names one key and contains
    ''' no loop over the region.
    ''' </summary>
    Public Sub Resetx023d_Timer61()
        mParameters.Reset(Param.x023d_Timer61)
    End Sub

    ''' <summary>
    ''' The Editor attribute's second argument names the editor's base type. The grid asks for its
    ''' value editor as a UITypeEditor, and that pairing is what lets it find CTimerEditor.
    ''' </summary>
    <Category("08 - Timers")> _
    <Description("Timer 62")> _
    <Editor(GetType(CTimerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x023e_Timer62() As ULong
        Get
            ' Timer62: x023e is 7 past x0237 (e is 14, 14 − 7 = 7), as 62 − 55 = 7.
            Return mParameters.Parameter(Param.x023e_Timer62)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x023e_Timer62) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex023e_Timer62() As Boolean
        Return Not mParameters.IsDefault(Param.x023e_Timer62)
    End Function
    Public Sub Resetx023e_Timer62()
        mParameters.Reset(Param.x023e_Timer62)
    End Sub

    ''' <summary>
    ''' A TypeConverter attribute on the property replaces the converter ULong would get by default.
    ''' All text shown in or typed into Timer63's cell therefore passes through CHexTypeConverter.
    ''' </summary>
    <Category("08 - Timers")> _
    <Description("Timer 63")> _
    <Editor(GetType(CTimerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x023f_Timer63() As ULong
        Get
            ' x023f closes the timers: f is 15, 15 − 7 = 8, and 63 − 55 = 8. That makes nine timer
            ' entries in all, Timer55 through Timer63.
            Return mParameters.Parameter(Param.x023f_Timer63)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x023f_Timer63) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex023f_Timer63() As Boolean
        Return Not mParameters.IsDefault(Param.x023f_Timer63)
    End Function
    Public Sub Resetx023f_Timer63()
        mParameters.Reset(Param.x023f_Timer63)
    End Sub

#End Region
#Region "IAM"
    ''' <summary>
    ''' The IAM hex codes start at x00d0, below the timer codes from x0237, yet this group is
    ''' listed after the timers. Group order comes from the category prefix, not from the codes
    ''' in the property names. These entries use CDataTransformerEditor as their value editor
    ''' but share CHexTypeConverter with the timers, so text typed into the cell is parsed the
    ''' same way in both groups.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 00")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00d0_DataTransformer00() As ULong
        Get
            ' DataTransformer00 opens the first run of sixteen keys, x00d0 to x00df. In this run
            ' the low hex digit equals the name's number: x00d0 is 00, x00d9 is 09 and x00df is
            ' 15.
            Return mParameters.Parameter(Param.x00d0_DataTransformer00)

        End Get
        Set(ByVal NewValue As ULong)
            ' The value may come from CDataTransformerEditor or from typed text. Either way it
            ' arrives here as a ULong and is stored under x00d0 with no further check.
            mParameters.Parameter(Param.x00d0_DataTransformer00) = NewValue
        End Set
    End Property

    ''' <summary>
    ''' Each of the thirty-two DataTransformer entries answers this for its own key only. Bold
    ''' display and saving are therefore decided row by row, never for the group as a whole.
    ''' </summary>
    Public Function ShouldSerializex00d0_DataTransformer00() As Boolean
        Return Not mParameters.IsDefault(Param.x00d0_DataTransformer00)
    End Function
    Public Sub Resetx00d0_DataTransformer00()
        ' This restores DataTransformer00 alone; nothing in this region resets a whole category at
        ' once.
        mParameters.Reset(Param.x00d0_DataTransformer00)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 01")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00d1_DataTransformer01() As ULong
        Get
            ' x00d1 ends in 1, the same as the name's number 01.
            Return mParameters.Parameter(Param.x00d1_DataTransformer01)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00d1_DataTransformer01) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00d1_DataTransformer01() As Boolean
        Return Not mParameters.IsDefault(Param.x00d1_DataTransformer01)
    End Function
    Public Sub Resetx00d1_DataTransformer01()
        mParameters.Reset(Param.x00d1_DataTransformer01)
    End Sub

    ''' <summary>
    ''' Every one of the thirty-two entries must repeat "10 - IAM" exactly. The grid builds the
    ''' group from matching text, not from the #Region around it, which only folds code in the
    ''' editor.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 02")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00d2_DataTransformer02() As ULong
        Get
            Return mParameters.Parameter(Param.x00d2_DataTransformer02)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00d2_DataTransformer02) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00d2_DataTransformer02() As Boolean
        Return Not mParameters.IsDefault(Param.x00d2_DataTransformer02)
    End Function
    Public Sub Resetx00d2_DataTransformer02()
        mParameters.Reset(Param.x00d2_DataTransformer02)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 03")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00d3_DataTransformer03() As ULong
        Get
            Return mParameters.Parameter(Param.x00d3_DataTransformer03)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00d3_DataTransformer03) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00d3_DataTransformer03() As Boolean
        Return Not mParameters.IsDefault(Param.x00d3_DataTransformer03)
    End Function
    Public Sub Resetx00d3_DataTransformer03()
        mParameters.Reset(Param.x00d3_DataTransformer03)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 04")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00d4_DataTransformer04() As ULong
        Get
            Return mParameters.Parameter(Param.x00d4_DataTransformer04)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00d4_DataTransformer04) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00d4_DataTransformer04() As Boolean
        Return Not mParameters.IsDefault(Param.x00d4_DataTransformer04)
    End Function
    Public Sub Resetx00d4_DataTransformer04()
        mParameters.Reset(Param.x00d4_DataTransformer04)
    End Sub

    ''' <summary>
    ''' DataTransformer05: the low digit of x00d5 is 5.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 05")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00d5_DataTransformer05() As ULong
        Get
            Return mParameters.Parameter(Param.x00d5_DataTransformer05)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00d5_DataTransformer05) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00d5_DataTransformer05() As Boolean
        Return Not mParameters.IsDefault(Param.x00d5_DataTransformer05)
    End Function
    Public Sub Resetx00d5_DataTransformer05()
        mParameters.Reset(Param.x00d5_DataTransformer05)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 06")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00d6_DataTransformer06() As ULong
        Get
            Return mParameters.Parameter(Param.x00d6_DataTransformer06)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00d6_DataTransformer06) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00d6_DataTransformer06() As Boolean
        Return Not mParameters.IsDefault(Param.x00d6_DataTransformer06)
    End Function
    Public Sub Resetx00d6_DataTransformer06()
        mParameters.Reset(Param.x00d6_DataTransformer06)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 07")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00d7_DataTransformer07() As ULong
        Get
            Return mParameters.Parameter(Param.x00d7_DataTransformer07)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00d7_DataTransformer07) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00d7_DataTransformer07() As Boolean
        Return Not mParameters.IsDefault(Param.x00d7_DataTransformer07)
    End Function
    Public Sub Resetx00d7_DataTransformer07()
        mParameters.Reset(Param.x00d7_DataTransformer07)
    End Sub

    ''' <summary>
    ''' DataTransformer08: the low digit of x00d8 is 8.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 08")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00d8_DataTransformer08() As ULong
        Get
            Return mParameters.Parameter(Param.x00d8_DataTransformer08)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00d8_DataTransformer08) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00d8_DataTransformer08() As Boolean
        Return Not mParameters.IsDefault(Param.x00d8_DataTransformer08)
    End Function
    Public Sub Resetx00d8_DataTransformer08()
        mParameters.Reset(Param.x00d8_DataTransformer08)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 09")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00d9_DataTransformer09() As ULong
        Get
            Return mParameters.Parameter(Param.x00d9_DataTransformer09)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00d9_DataTransformer09) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00d9_DataTransformer09() As Boolean
        Return Not mParameters.IsDefault(Param.x00d9_DataTransformer09)
    End Function
    Public Sub Resetx00d9_DataTransformer09()
        mParameters.Reset(Param.x00d9_DataTransformer09)
    End Sub

    ''' <summary>
    ''' x00da is DataTransformer10 because a is 10 in hex. The low digit still equals the name's
    ''' number after the count passes 9.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 10")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00da_DataTransformer10() As ULong
        Get
            Return mParameters.Parameter(Param.x00da_DataTransformer10)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00da_DataTransformer10) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00da_DataTransformer10() As Boolean
        Return Not mParameters.IsDefault(Param.x00da_DataTransformer10)
    End Function
    Public Sub Resetx00da_DataTransformer10()
        mParameters.Reset(Param.x00da_DataTransformer10)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 11")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00db_DataTransformer11() As ULong
        Get
            Return mParameters.Parameter(Param.x00db_DataTransformer11)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00db_DataTransformer11) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00db_DataTransformer11() As Boolean
        Return Not mParameters.IsDefault(Param.x00db_DataTransformer11)
    End Function
    Public Sub Resetx00db_DataTransformer11()
        mParameters.Reset(Param.x00db_DataTransformer11)
    End Sub

    ''' <summary>
    ''' DataTransformer12 at x00dc: c is 12.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 12")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00dc_DataTransformer12() As ULong
        Get
            Return mParameters.Parameter(Param.x00dc_DataTransformer12)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00dc_DataTransformer12) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00dc_DataTransformer12() As Boolean
        Return Not mParameters.IsDefault(Param.x00dc_DataTransformer12)
    End Function
    Public Sub Resetx00dc_DataTransformer12()
        mParameters.Reset(Param.x00dc_DataTransformer12)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 13")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00dd_DataTransformer13() As ULong
        Get
            Return mParameters.Parameter(Param.x00dd_DataTransformer13)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00dd_DataTransformer13) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00dd_DataTransformer13() As Boolean
        Return Not mParameters.IsDefault(Param.x00dd_DataTransformer13)
    End Function
    Public Sub Resetx00dd_DataTransformer13()
        mParameters.Reset(Param.x00dd_DataTransformer13)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 14")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00de_DataTransformer14() As ULong
        Get
            Return mParameters.Parameter(Param.x00de_DataTransformer14)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00de_DataTransformer14) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00de_DataTransformer14() As Boolean
        Return Not mParameters.IsDefault(Param.x00de_DataTransformer14)
    End Function
    Public Sub Resetx00de_DataTransformer14()
        mParameters.Reset(Param.x00de_DataTransformer14)
    End Sub

    ''' <summary>
    ''' x00df ends the first run, since f is 15, the largest single hex digit. Past it a single low
    ''' digit cannot equal the name's number, and DataTransformer16 starts a second run at x0110.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 15")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x00df_DataTransformer15() As ULong
        Get
            Return mParameters.Parameter(Param.x00df_DataTransformer15)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x00df_DataTransformer15) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex00df_DataTransformer15() As Boolean
        Return Not mParameters.IsDefault(Param.x00df_DataTransformer15)
    End Function
    Public Sub Resetx00df_DataTransformer15()
        mParameters.Reset(Param.x00df_DataTransformer15)
    End Sub

    ''' <summary>
    ''' Between DataTransformer15 and DataTransformer16 the hex code jumps from x00df to x0110,
    ''' while the number at the end of the name keeps counting. The grid still lists them in
    ''' that count's order only because "x00df" sorts before "x0110" as text: the names first
    ''' differ at the third character, where "0" comes before "1".
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 16")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0110_DataTransformer16() As ULong
        Get
            ' In the second run the low digit equals the name's number minus 16. For this entry
            ' that is 16 − 16 = 0, so the key is x0110.
            Return mParameters.Parameter(Param.x0110_DataTransformer16)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0110_DataTransformer16) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0110_DataTransformer16() As Boolean
        Return Not mParameters.IsDefault(Param.x0110_DataTransformer16)
    End Function
    Public Sub Resetx0110_DataTransformer16()
        mParameters.Reset(Param.x0110_DataTransformer16)
    End Sub

    ''' <summary>
    ''' DataTransformer17: 17 − 16 = 1, so the key is x0111.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 17")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0111_DataTransformer17() As ULong
        Get
            Return mParameters.Parameter(Param.x0111_DataTransformer17)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0111_DataTransformer17) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0111_DataTransformer17() As Boolean
        Return Not mParameters.IsDefault(Param.x0111_DataTransformer17)
    End Function
    Public Sub Resetx0111_DataTransformer17()
        mParameters.Reset(Param.x0111_DataTransformer17)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 18")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0112_DataTransformer18() As ULong
        Get
            Return mParameters.Parameter(Param.x0112_DataTransformer18)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0112_DataTransformer18) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0112_DataTransformer18() As Boolean
        Return Not mParameters.IsDefault(Param.x0112_DataTransformer18)
    End Function
    Public Sub Resetx0112_DataTransformer18()
        mParameters.Reset(Param.x0112_DataTransformer18)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 19")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0113_DataTransformer19() As ULong
        Get
            Return mParameters.Parameter(Param.x0113_DataTransformer19)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0113_DataTransformer19) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0113_DataTransformer19() As Boolean
        Return Not mParameters.IsDefault(Param.x0113_DataTransformer19)
    End Function
    Public Sub Resetx0113_DataTransformer19()
        mParameters.Reset(Param.x0113_DataTransformer19)
    End Sub

    ''' <summary>
    ''' DataTransformer20: 20 − 16 = 4, so the key is x0114.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 20")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0114_DataTransformer20() As ULong
        Get
            Return mParameters.Parameter(Param.x0114_DataTransformer20)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0114_DataTransformer20) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0114_DataTransformer20() As Boolean
        Return Not mParameters.IsDefault(Param.x0114_DataTransformer20)
    End Function
    Public Sub Resetx0114_DataTransformer20()
        mParameters.Reset(Param.x0114_DataTransformer20)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 21")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0115_DataTransformer21() As ULong
        Get
            Return mParameters.Parameter(Param.x0115_DataTransformer21)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0115_DataTransformer21) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0115_DataTransformer21() As Boolean
        Return Not mParameters.IsDefault(Param.x0115_DataTransformer21)
    End Function
    Public Sub Resetx0115_DataTransformer21()
        mParameters.Reset(Param.x0115_DataTransformer21)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 22")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0116_DataTransformer22() As ULong
        Get
            Return mParameters.Parameter(Param.x0116_DataTransformer22)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0116_DataTransformer22) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0116_DataTransformer22() As Boolean
        Return Not mParameters.IsDefault(Param.x0116_DataTransformer22)
    End Function
    Public Sub Resetx0116_DataTransformer22()
        mParameters.Reset(Param.x0116_DataTransformer22)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 23")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0117_DataTransformer23() As ULong
        Get
            Return mParameters.Parameter(Param.x0117_DataTransformer23)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0117_DataTransformer23) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0117_DataTransformer23() As Boolean
        Return Not mParameters.IsDefault(Param.x0117_DataTransformer23)
    End Function
    Public Sub Resetx0117_DataTransformer23()
        mParameters.Reset(Param.x0117_DataTransformer23)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 24")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0118_DataTransformer24() As ULong
        Get
            Return mParameters.Parameter(Param.x0118_DataTransformer24)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0118_DataTransformer24) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0118_DataTransformer24() As Boolean
        Return Not mParameters.IsDefault(Param.x0118_DataTransformer24)
    End Function
    Public Sub Resetx0118_DataTransformer24()
        mParameters.Reset(Param.x0118_DataTransformer24)
    End Sub

    ''' <summary>
    ''' DataTransformer25: 25 − 16 = 9, so the key is x0119.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 25")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0119_DataTransformer25() As ULong
        Get
            Return mParameters.Parameter(Param.x0119_DataTransformer25)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0119_DataTransformer25) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0119_DataTransformer25() As Boolean
        Return Not mParameters.IsDefault(Param.x0119_DataTransformer25)
    End Function
    Public Sub Resetx0119_DataTransformer25()
        mParameters.Reset(Param.x0119_DataTransformer25)
    End Sub

    ''' <summary>
    ''' DataTransformer26: 26 − 16 = 10, which is a in hex, so the key is x011a. Sorted as text,
    ''' x011a comes right after x0119, since a compares after 9.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 26")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x011a_DataTransformer26() As ULong
        Get
            Return mParameters.Parameter(Param.x011a_DataTransformer26)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x011a_DataTransformer26) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex011a_DataTransformer26() As Boolean
        Return Not mParameters.IsDefault(Param.x011a_DataTransformer26)
    End Function
    Public Sub Resetx011a_DataTransformer26()
        mParameters.Reset(Param.x011a_DataTransformer26)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 27")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x011b_DataTransformer27() As ULong
        Get
            Return mParameters.Parameter(Param.x011b_DataTransformer27)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x011b_DataTransformer27) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex011b_DataTransformer27() As Boolean
        Return Not mParameters.IsDefault(Param.x011b_DataTransformer27)
    End Function
    Public Sub Resetx011b_DataTransformer27()
        mParameters.Reset(Param.x011b_DataTransformer27)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 28")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x011c_DataTransformer28() As ULong
        Get
            Return mParameters.Parameter(Param.x011c_DataTransformer28)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x011c_DataTransformer28) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex011c_DataTransformer28() As Boolean
        Return Not mParameters.IsDefault(Param.x011c_DataTransformer28)
    End Function
    Public Sub Resetx011c_DataTransformer28()
        mParameters.Reset(Param.x011c_DataTransformer28)
    End Sub

    ''' <summary>
    ''' DataTransformer29: 29 − 16 = 13, which is d in hex, so the key is x011d.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 29")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x011d_DataTransformer29() As ULong
        Get
            Return mParameters.Parameter(Param.x011d_DataTransformer29)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x011d_DataTransformer29) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex011d_DataTransformer29() As Boolean
        Return Not mParameters.IsDefault(Param.x011d_DataTransformer29)
    End Function
    Public Sub Resetx011d_DataTransformer29()
        mParameters.Reset(Param.x011d_DataTransformer29)
    End Sub

    <Category("10 - IAM")> _
    <Description("DataTransformer 30")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x011e_DataTransformer30() As ULong
        Get
            Return mParameters.Parameter(Param.x011e_DataTransformer30)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x011e_DataTransformer30) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex011e_DataTransformer30() As Boolean
        Return Not mParameters.IsDefault(Param.x011e_DataTransformer30)
    End Function
    Public Sub Resetx011e_DataTransformer30()
        mParameters.Reset(Param.x011e_DataTransformer30)
    End Sub

    ''' <summary>
    ''' x011f is the last key of the second run: 31 − 16 = 15, which is f. That gives sixteen
    ''' entries per run and thirty-two in this category.
    ''' </summary>
    <Category("10 - IAM")> _
    <Description("DataTransformer 31")> _
    <Editor(GetType(CDataTransformerEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x011f_DataTransformer31() As ULong
        Get
            Return mParameters.Parameter(Param.x011f_DataTransformer31)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x011f_DataTransformer31) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex011f_DataTransformer31() As Boolean
        Return Not mParameters.IsDefault(Param.x011f_DataTransformer31)
    End Function
    ''' <summary>
    ''' This restores DataTransformer31 only; the category's other entries keep whatever values they
    ''' hold.
    ''' </summary>
    Public Sub Resetx011f_DataTransformer31()
        mParameters.Reset(Param.x011f_DataTransformer31)
    End Sub
#End Region
#Region "Advanced"
    ''' <summary>
    ''' The reserved entries carry no Editor attribute, so the grid offers only in-place text
    ''' editing for them, parsed by CHexTypeConverter. All five share the description
    ''' "Reserved", so in the grid's help pane they can be told apart only by property name.
    ''' </summary>
    <Category("15 - Advanced")> _
    <Description("Reserved")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0001_Reserved() As ULong
        Get
            ' The reserved entries read and write through the same mParameters members as the
            ' timers and DataTransformer entries. Between the three groups only the attributes
            ' above each property differ.
            Return mParameters.Parameter(Param.x0001_Reserved)

        End Get
        Set(ByVal NewValue As ULong)
            ' A value typed here is stored as in the other groups. Nothing in this setter limits
            ' what a reserved entry may hold beyond the ULong range.
            mParameters.Parameter(Param.x0001_Reserved) = NewValue
        End Set
    End Property

    ''' <summary>
    ''' The reserved entries are bolded and saved by the same IsDefault rule as the rest. A
    ''' non-default value here is saved along with the named parameters.
    ''' </summary>
    Public Function ShouldSerializex0001_Reserved() As Boolean
        Return Not mParameters.IsDefault(Param.x0001_Reserved)
    End Function
    Public Sub Resetx0001_Reserved()
        mParameters.Reset(Param.x0001_Reserved)
    End Sub

    ''' <summary>
    ''' x0002 follows x0001 in the grid. The four entries x0001 to x0004 differ only in the last
    ''' character of their code, so that character alone sets their order.
    ''' </summary>
    <Category("15 - Advanced")> _
    <Description("Reserved")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0002_Reserved() As ULong
        Get
            Return mParameters.Parameter(Param.x0002_Reserved)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0002_Reserved) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0002_Reserved() As Boolean
        Return Not mParameters.IsDefault(Param.x0002_Reserved)
    End Function
    Public Sub Resetx0002_Reserved()
        mParameters.Reset(Param.x0002_Reserved)
    End Sub

    <Category("15 - Advanced")> _
    <Description("Reserved")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0003_Reserved() As ULong
        Get
            Return mParameters.Parameter(Param.x0003_Reserved)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0003_Reserved) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0003_Reserved() As Boolean
        Return Not mParameters.IsDefault(Param.x0003_Reserved)
    End Function
    Public Sub Resetx0003_Reserved()
        mParameters.Reset(Param.x0003_Reserved)
    End Sub

    ''' <summary>
    ''' x0004 is followed in the grid by x0010, although 0x0010 − 0x0004 = 12. No name in this group
    ''' sorts between the two.
    ''' </summary>
    <Category("15 - Advanced")> _
    <Description("Reserved")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0004_Reserved() As ULong
        Get
            Return mParameters.Parameter(Param.x0004_Reserved)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0004_Reserved) = NewValue
        End Set
    End Property

    Public Function ShouldSerializex0004_Reserved() As Boolean
        Return Not mParameters.IsDefault(Param.x0004_Reserved)
    End Function
    Public Sub Resetx0004_Reserved()
        mParameters.Reset(Param.x0004_Reserved)
    End Sub

    ''' <summary>
    ''' Sorted by name, x0010 comes after x0004 because at the fourth character "1" follows "0".
    ''' It therefore appears last in the Advanced group.
    ''' </summary>
    <Category("15 - Advanced")> _
    <Description("Reserved")> _
    <TypeConverter(GetType(CHexTypeConverter))> _
    Public Property x0010_Reserved() As ULong
        Get
            ' Like every getter here, this returns the stored value unchanged. How the value looks
            ' in the cell comes from CHexTypeConverter, not from this line.
            Return mParameters.Parameter(Param.x0010_Reserved)

        End Get
        Set(ByVal NewValue As ULong)
            mParameters.Parameter(Param.x0010_Reserved) = NewValue
        End Set
    End Property

    ''' <summary>
    ''' As with the other entries, the grid bolds this value only while this returns True, and
    ''' it is saved only then.
    ''' </summary>
    Public Function ShouldSerializex0010_Reserved() As Boolean
        ' IsDefault for x0010 is asked afresh on every call and no earlier answer is kept. A
        ' change made elsewhere in mParameters therefore shows on the next call.
        Return Not mParameters.IsDefault(Param.x0010_Reserved)
    End Function

#End Region

End Class
