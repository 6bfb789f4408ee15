Imports EllaNex.Configuration
Imports EllaNex.Utilities
Imports System.ComponentModel

Partial Public Class CConfigAll
 Inherits CFriendlyTypeDescriptor

#Region "Actions"

 ''' <summary>
 ''' Each action follows the same pattern. The hex part of the property name equals the parameter
 ''' index, and the index is the action number plus 448. For example, x025a is 0x25A, which is 602,
 ''' which is 154 plus 448. Nothing checks that the name, Description and index agree, so all three
 ''' must be changed together.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 154"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x025a_Action154() As ULong
  Get
   ' This index must match the one in the setter, ShouldSerialize and Reset of the same property.
   ' A mismatch would show one slot but save or reset another.
   Return mParameters.Parameter(602)
  End Get
  Set(ByVal value As ULong)
   ' The value is passed on unchanged. No range or format check is made here, so any ULong the
   ' hex converter or editor produces is accepted.
   mParameters.Parameter(602) = value
  End Set
 End Property

 ''' <summary>
 ''' The property grid finds this method only by its name, ShouldSerialize plus the exact property
 ''' name. If the property is renamed and this is not, the link breaks silently and the value is
 ''' always treated as changed. The same holds for every ShouldSerialize and Reset pair below.
 ''' </summary>
 Public Function ShouldSerializex025a_Action154() As Boolean
  ' A true result makes the grid show the value in bold and marks it for saving. Because of this,
  ' only actions that differ from their default are written out.
  Return Not mParameters.IsDefault(602)
 End Function

 ''' <summary>
 ''' The grid calls this for its Reset command. Because a matching ShouldSerialize method exists,
 ''' Reset is offered only while that method returns true, which means only for non-default values.
 ''' </summary>
 Public Sub Resetx025a_Action154()
  ' This resets only parameter 602. The other action slots and the rest of the store are left as
  ' they are.
  mParameters.Reset(602)
 End Sub

 ''' <summary>
 ''' The four-digit, zero-padded, lowercase hex prefix makes the grid's alphabetical sort within
 ''' the category follow index order. For example, x025f sorts before x0260 because '5' sorts
 ''' before '6'.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 155"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x025b_Action155() As ULong
  Get
   ' Index 603 is 155 plus 448, and in hex it is 0x25B, which is where the x025b prefix comes
   ' from. The getter only reads the store, so the grid shows whatever the store holds at the
   ' moment it asks.
   Return mParameters.Parameter(603)
  End Get
  Set(ByVal value As ULong)
   ' Nothing in this setter raises a change event or touches another slot, so one assignment from
   ' the grid changes parameter 603 and nothing else.
   mParameters.Parameter(603) = value
  End Set
 End Property

 ''' <summary>
 ''' The grid calls this with no arguments, and the answer depends only on slot 603, so whether
 ''' Action155 shows in bold never depends on its neighbours.
 ''' </summary>
 Public Function ShouldSerializex025b_Action155() As Boolean
  ' The Not turns the store's default check into a changed-value check. Without it the rule would
  ' be inverted: default values would be bold and saved, and edited ones skipped.
  Return Not mParameters.IsDefault(603)
 End Function

 ''' <summary>
 ''' The grid looks for a Reset method that takes no parameters and returns nothing, so a version
 ''' with a parameter would not be matched even if its name were right.
 ''' </summary>
 Public Sub Resetx025b_Action155()
  ' If this index drifted to 604, the grid would offer Reset on the Action155 row but restore
  ' Action156, and Action155 would keep its value.
  mParameters.Reset(603)
 End Sub

 ''' <summary>
 ''' Every slot repeats the category text as a literal, so changing a single character on one slot
 ''' would move that action into a group of its own in the grid's categorized view. The "06 - "
 ''' prefix is what places this category when the grid sorts categories by name.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 156"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x025c_Action156() As ULong
  Get
   ' 604 is 0x25C, and 156 plus 448 also gives 604, so prefix, Description and index agree for
   ' this slot.
   Return mParameters.Parameter(604)
  End Get
  Set(ByVal value As ULong)
   ' The grid reaches this setter only after the type converter has produced a ULong from the
   ' typed text; text that cannot be converted raises an error before any assignment happens.
   mParameters.Parameter(604) = value
  End Set
 End Property

 Public Function ShouldSerializex025c_Action156() As Boolean
  ' This property keeps no flag of its own about slot 604; the answer is whatever the store
  ' reports at the moment of the call.
  Return Not mParameters.IsDefault(604)
 End Function

 Public Sub Resetx025c_Action156()
  ' The grid reads the property again through its getter after a reset, so the value it then shows
  ' comes from the store and not from anything the grid remembered.
  mParameters.Reset(604)
 End Sub

 ''' <summary>
 ''' The Editor attribute hands the grid CActionEditor, keyed by the UITypeEditor base type given as
 ''' the second argument. Whether the user types a value or uses that editor, the result lands in
 ''' the same setter and the same slot.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 157"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x025d_Action157() As ULong
  Get
   ' 605 is 0x25D: 2 times 256 plus 5 times 16 plus 13 gives 605, which is also 157 plus 448.
   Return mParameters.Parameter(605)
  End Get
  Set(ByVal value As ULong)
   ' Because the property is a ULong, only values from 0 to 18446744073709551615 can arrive here,
   ' which is at most 16 hex digits.
   mParameters.Parameter(605) = value
  End Set
 End Property

 Public Function ShouldSerializex025d_Action157() As Boolean
  ' This is a single store lookup and nothing more, which matters because the grid asks it each
  ' time it draws the row to choose between bold and normal text.
  Return Not mParameters.IsDefault(605)
 End Function

 Public Sub Resetx025d_Action157()
  mParameters.Reset(605)
 End Sub

 ''' <summary>
 ''' The prefix is hex and the suffix is decimal, so x025e and Action158 agree only once the prefix
 ''' is read as 0x25E, which is 606, and 448 is taken off to give 158.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 158"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x025e_Action158() As ULong
  Get
   Return mParameters.Parameter(606)
  End Get
  Set(ByVal value As ULong)
   ' Writing the value the slot already holds is not filtered out here; the store receives it like
   ' any other write.
   mParameters.Parameter(606) = value
  End Set
 End Property

 Public Function ShouldSerializex025e_Action158() As Boolean
  Return Not mParameters.IsDefault(606)
 End Function

 Public Sub Resetx025e_Action158()
  mParameters.Reset(606)
 End Sub

 ''' <summary>
 ''' The Description is a plain string that the grid shows in its help pane for the selected row. It
 ''' is not derived from the property name, so a rename leaves it showing the old action number.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 159"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x025f_Action159() As ULong
  Get
   ' 607 is 0x25F, which is 159 plus 448, and it is the highest index in this region whose prefix
   ' still begins with x025.
   Return mParameters.Parameter(607)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(607) = value
  End Set
 End Property

 Public Function ShouldSerializex025f_Action159() As Boolean
  Return Not mParameters.IsDefault(607)
 End Function

 Public Sub Resetx025f_Action159()
  mParameters.Reset(607)
 End Sub

 ''' <summary>
 ''' 0x260 is 2 times 256 plus 6 times 16, which is 608, and 160 plus 448 is 608 too, so the hex
 ''' carry from x025f to x0260 is an ordinary step of one in the index.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 160"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0260_Action160() As ULong
  Get
   Return mParameters.Parameter(608)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(608) = value
  End Set
 End Property

 ''' <summary>
 ''' Nothing in this class calls this method; it is reached only by the grid's lookup by name, so
 ''' deleting it still builds but changes which values are bold and written out.
 ''' </summary>
 Public Function ShouldSerializex0260_Action160() As Boolean
  Return Not mParameters.IsDefault(608)
 End Function

 Public Sub Resetx0260_Action160()
  mParameters.Reset(608)
 End Sub

 ''' <summary>
 ''' 609 is 0x261, which is 161 plus 448; from here to the end, both the hex prefix and the action
 ''' number rise by exactly one per slot.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 161"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0261_Action161() As ULong
  Get
   ' Apart from the read itself this getter does nothing, so the grid can call it on every redraw
   ' without changing what will be saved.
   Return mParameters.Parameter(609)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(609) = value
  End Set
 End Property

 Public Function ShouldSerializex0261_Action161() As Boolean
  Return Not mParameters.IsDefault(609)
 End Function

 Public Sub Resetx0261_Action161()
  mParameters.Reset(609)
 End Sub

 ''' <summary>
 ''' The type converter is attached to each property on its own because the grid reads attributes
 ''' per property; a slot without it would fall back to the standard ULong converter and show
 ''' decimal text.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 162"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0262_Action162() As ULong
  Get
   ' Index 610 is 0x262, which is 162 plus 448, in step with the x0262 prefix above.
   Return mParameters.Parameter(610)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(610) = value
  End Set
 End Property

 Public Function ShouldSerializex0262_Action162() As Boolean
  Return Not mParameters.IsDefault(610)
 End Function

 Public Sub Resetx0262_Action162()
  mParameters.Reset(610)
 End Sub

 ''' <summary>
 ''' Action163 sits at 611, which is 0x263; the leading zero in x0263 only pads the prefix to four
 ''' digits and adds nothing to the value.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 163"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0263_Action163() As ULong
  Get
   Return mParameters.Parameter(611)
  End Get
  Set(ByVal value As ULong)
   ' Assigning 0 is an ordinary write here; whether 0 then counts as the default is decided by the
   ' store's IsDefault, not by this setter.
   mParameters.Parameter(611) = value
  End Set
 End Property

 Public Function ShouldSerializex0263_Action163() As Boolean
  Return Not mParameters.IsDefault(611)
 End Function

 Public Sub Resetx0263_Action163()
  mParameters.Reset(611)
 End Sub

 ''' <summary>
 ''' 612 is 0x264, which is 164 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 164"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0264_Action164() As ULong
  Get
   Return mParameters.Parameter(612)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(612) = value
  End Set
 End Property

 Public Function ShouldSerializex0264_Action164() As Boolean
  Return Not mParameters.IsDefault(612)
 End Function

 Public Sub Resetx0264_Action164()
  mParameters.Reset(612)
 End Sub

 ''' <summary>
 ''' 613 is 0x265, which is 165 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 165"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0265_Action165() As ULong
  Get
   Return mParameters.Parameter(613)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(613) = value
  End Set
 End Property

 ''' <summary>
 ''' If this asked about one slot while the Reset below cleared another, the grid could offer Reset
 ''' on the Action165 row and change a different action instead.
 ''' </summary>
 Public Function ShouldSerializex0265_Action165() As Boolean
  Return Not mParameters.IsDefault(613)
 End Function

 Public Sub Resetx0265_Action165()
  mParameters.Reset(613)
 End Sub

 ''' <summary>
 ''' 614 is 0x266, which is 166 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 166"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0266_Action166() As ULong
  Get
   Return mParameters.Parameter(614)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(614) = value
  End Set
 End Property

 Public Function ShouldSerializex0266_Action166() As Boolean
  Return Not mParameters.IsDefault(614)
 End Function

 Public Sub Resetx0266_Action166()
  mParameters.Reset(614)
 End Sub

 ''' <summary>
 ''' 615 is 0x267: 2 times 256 plus 6 times 16 plus 7, which equals 167 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 167"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0267_Action167() As ULong
  Get
   Return mParameters.Parameter(615)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(615) = value
  End Set
 End Property

 Public Function ShouldSerializex0267_Action167() As Boolean
  Return Not mParameters.IsDefault(615)
 End Function

 Public Sub Resetx0267_Action167()
  mParameters.Reset(615)
 End Sub

 ''' <summary>
 ''' 616 is 0x268, which is 168 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 168"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0268_Action168() As ULong
  Get
   Return mParameters.Parameter(616)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(616) = value
  End Set
 End Property

 Public Function ShouldSerializex0268_Action168() As Boolean
  Return Not mParameters.IsDefault(616)
 End Function

 Public Sub Resetx0268_Action168()
  mParameters.Reset(616)
 End Sub

 ''' <summary>
 ''' 617 is 0x269, which is 169 plus 448. The next prefix switches to the letter digit a while the
 ''' index simply goes on to 618.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 169"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0269_Action169() As ULong
  Get
   Return mParameters.Parameter(617)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(617) = value
  End Set
 End Property

 Public Function ShouldSerializex0269_Action169() As Boolean
  Return Not mParameters.IsDefault(617)
 End Function

 Public Sub Resetx0269_Action169()
  mParameters.Reset(617)
 End Sub

 ''' <summary>
 ''' Visual Basic does not distinguish case in identifiers, so x026a and x026A would be one and the
 ''' same name. 618 is 0x26A, which is 170 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 170"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x026a_Action170() As ULong
  Get
   Return mParameters.Parameter(618)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(618) = value
  End Set
 End Property

 Public Function ShouldSerializex026a_Action170() As Boolean
  Return Not mParameters.IsDefault(618)
 End Function

 Public Sub Resetx026a_Action170()
  mParameters.Reset(618)
 End Sub

 ''' <summary>
 ''' 619 is 0x26B, which is 171 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 171"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x026b_Action171() As ULong
  Get
   Return mParameters.Parameter(619)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(619) = value
  End Set
 End Property

 Public Function ShouldSerializex026b_Action171() As Boolean
  Return Not mParameters.IsDefault(619)
 End Function

 Public Sub Resetx026b_Action171()
  mParameters.Reset(619)
 End Sub

 ''' <summary>
 ''' 620 is 0x26C, which is 172 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 172"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x026c_Action172() As ULong
  Get
   Return mParameters.Parameter(620)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(620) = value
  End Set
 End Property

 Public Function ShouldSerializex026c_Action172() As Boolean
  Return Not mParameters.IsDefault(620)
 End Function

 Public Sub Resetx026c_Action172()
  mParameters.Reset(620)
 End Sub

 ''' <summary>
 ''' 621 is 0x26D, which is 173 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 173"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x026d_Action173() As ULong
  Get
   Return mParameters.Parameter(621)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(621) = value
  End Set
 End Property

 Public Function ShouldSerializex026d_Action173() As Boolean
  Return Not mParameters.IsDefault(621)
 End Function

 Public Sub Resetx026d_Action173()
  mParameters.Reset(621)
 End Sub

 ''' <summary>
 ''' 622 is 0x26E, which is 174 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 174"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x026e_Action174() As ULong
  Get
   Return mParameters.Parameter(622)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(622) = value
  End Set
 End Property

 Public Function ShouldSerializex026e_Action174() As Boolean
  Return Not mParameters.IsDefault(622)
 End Function

 Public Sub Resetx026e_Action174()
  mParameters.Reset(622)
 End Sub

 ''' <summary>
 ''' 623 is 0x26F, which is 175 plus 448, the last index whose prefix begins with x026.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 175"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x026f_Action175() As ULong
  Get
   Return mParameters.Parameter(623)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(623) = value
  End Set
 End Property

 Public Function ShouldSerializex026f_Action175() As Boolean
  Return Not mParameters.IsDefault(623)
 End Function

 Public Sub Resetx026f_Action175()
  mParameters.Reset(623)
 End Sub

 ''' <summary>
 ''' 0x270 is 2 times 256 plus 7 times 16, which is 624, and 176 plus 448 is 624 as well.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 176"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0270_Action176() As ULong
  Get
   Return mParameters.Parameter(624)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(624) = value
  End Set
 End Property

 Public Function ShouldSerializex0270_Action176() As Boolean
  Return Not mParameters.IsDefault(624)
 End Function

 Public Sub Resetx0270_Action176()
  mParameters.Reset(624)
 End Sub

 <Category("06 - Actions"), _
 Description("Action 177"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0271_Action177() As ULong
  Get
   Return mParameters.Parameter(625)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(625) = value
  End Set
 End Property

 Public Function ShouldSerializex0271_Action177() As Boolean
  Return Not mParameters.IsDefault(625)
 End Function

 Public Sub Resetx0271_Action177()
  mParameters.Reset(625)
 End Sub

 ''' <summary>
 ''' 626 is 0x272, which is 178 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 178"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0272_Action178() As ULong
  Get
   Return mParameters.Parameter(626)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(626) = value
  End Set
 End Property

 Public Function ShouldSerializex0272_Action178() As Boolean
  Return Not mParameters.IsDefault(626)
 End Function

 Public Sub Resetx0272_Action178()
  mParameters.Reset(626)
 End Sub

 <Category("06 - Actions"), _
 Description("Action 179"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0273_Action179() As ULong
  Get
   Return mParameters.Parameter(627)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(627) = value
  End Set
 End Property

 Public Function ShouldSerializex0273_Action179() As Boolean
  Return Not mParameters.IsDefault(627)
 End Function

 Public Sub Resetx0273_Action179()
  mParameters.Reset(627)
 End Sub

 ''' <summary>
 ''' 628 is 0x274, which is 180 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 180"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0274_Action180() As ULong
  Get
   Return mParameters.Parameter(628)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(628) = value
  End Set
 End Property

 Public Function ShouldSerializex0274_Action180() As Boolean
  Return Not mParameters.IsDefault(628)
 End Function

 Public Sub Resetx0274_Action180()
  mParameters.Reset(628)
 End Sub

 ''' <summary>
 ''' The name starts with the letter x because a Visual Basic identifier cannot begin with a digit,
 ''' so the hex prefix is written x0275 and not 0275. 629 is 0x275, which is 181 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 181"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0275_Action181() As ULong
  Get
   Return mParameters.Parameter(629)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(629) = value
  End Set
 End Property

 Public Function ShouldSerializex0275_Action181() As Boolean
  Return Not mParameters.IsDefault(629)
 End Function

 Public Sub Resetx0275_Action181()
  mParameters.Reset(629)
 End Sub

 <Category("06 - Actions"), _
 Description("Action 182"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0276_Action182() As ULong
  Get
   Return mParameters.Parameter(630)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(630) = value
  End Set
 End Property

 Public Function ShouldSerializex0276_Action182() As Boolean
  Return Not mParameters.IsDefault(630)
 End Function

 Public Sub Resetx0276_Action182()
  mParameters.Reset(630)
 End Sub

 ''' <summary>
 ''' 631 is 0x277, which is 183 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 183"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0277_Action183() As ULong
  Get
   Return mParameters.Parameter(631)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(631) = value
  End Set
 End Property

 Public Function ShouldSerializex0277_Action183() As Boolean
  Return Not mParameters.IsDefault(631)
 End Function

 Public Sub Resetx0277_Action183()
  mParameters.Reset(631)
 End Sub

 <Category("06 - Actions"), _
 Description("Action 184"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0278_Action184() As ULong
  Get
   Return mParameters.Parameter(632)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(632) = value
  End Set
 End Property

 Public Function ShouldSerializex0278_Action184() As Boolean
  Return Not mParameters.IsDefault(632)
 End Function

 Public Sub Resetx0278_Action184()
  mParameters.Reset(632)
 End Sub

 ''' <summary>
 ''' 633 is 0x279, which is 185 plus 448; the next prefix moves on to the letter digit a at x027a.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 185"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0279_Action185() As ULong
  Get
   Return mParameters.Parameter(633)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(633) = value
  End Set
 End Property

 Public Function ShouldSerializex0279_Action185() As Boolean
  Return Not mParameters.IsDefault(633)
 End Function

 Public Sub Resetx0279_Action185()
  mParameters.Reset(633)
 End Sub

 ''' <summary>
 ''' 634 is 0x27A, which is 186 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 186"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x027a_Action186() As ULong
  Get
   Return mParameters.Parameter(634)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(634) = value
  End Set
 End Property

 Public Function ShouldSerializex027a_Action186() As Boolean
  Return Not mParameters.IsDefault(634)
 End Function

 Public Sub Resetx027a_Action186()
  mParameters.Reset(634)
 End Sub

 <Category("06 - Actions"), _
 Description("Action 187"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x027b_Action187() As ULong
  Get
   Return mParameters.Parameter(635)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(635) = value
  End Set
 End Property

 Public Function ShouldSerializex027b_Action187() As Boolean
  Return Not mParameters.IsDefault(635)
 End Function

 Public Sub Resetx027b_Action187()
  mParameters.Reset(635)
 End Sub

 ''' <summary>
 ''' Four hex digits reach 0xFFFF, which is 65535, so the prefix scheme has room for any action up
 ''' to 65087 under the plus-448 rule. Here 636 is 0x27C, which is 188 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 188"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x027c_Action188() As ULong
  Get
   Return mParameters.Parameter(636)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(636) = value
  End Set
 End Property

 Public Function ShouldSerializex027c_Action188() As Boolean
  Return Not mParameters.IsDefault(636)
 End Function

 Public Sub Resetx027c_Action188()
  mParameters.Reset(636)
 End Sub

 <Category("06 - Actions"), _
 Description("Action 189"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x027d_Action189() As ULong
  Get
   Return mParameters.Parameter(637)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(637) = value
  End Set
 End Property

 Public Function ShouldSerializex027d_Action189() As Boolean
  Return Not mParameters.IsDefault(637)
 End Function

 Public Sub Resetx027d_Action189()
  mParameters.Reset(637)
 End Sub

 ''' <summary>
 ''' 638 is 0x27E, which is 190 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 190"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x027e_Action190() As ULong
  Get
   Return mParameters.Parameter(638)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(638) = value
  End Set
 End Property

 Public Function ShouldSerializex027e_Action190() As Boolean
  Return Not mParameters.IsDefault(638)
 End Function

 Public Sub Resetx027e_Action190()
  mParameters.Reset(638)
 End Sub

 ''' <summary>
 ''' 639 is 0x27F, which is 191 plus 448, the last index whose prefix begins with x027.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 191"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x027f_Action191() As ULong
  Get
   Return mParameters.Parameter(639)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(639) = value
  End Set
 End Property

 Public Function ShouldSerializex027f_Action191() As Boolean
  Return Not mParameters.IsDefault(639)
 End Function

 Public Sub Resetx027f_Action191()
  mParameters.Reset(639)
 End Sub

 ''' <summary>
 ''' 0x280 is 2 times 256 plus 8 times 16, which is 640, and 192 plus 448 is 640 as well.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 192"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0280_Action192() As ULong
  Get
   Return mParameters.Parameter(640)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(640) = value
  End Set
 End Property

 Public Function ShouldSerializex0280_Action192() As Boolean
  Return Not mParameters.IsDefault(640)
 End Function

 Public Sub Resetx0280_Action192()
  mParameters.Reset(640)
 End Sub

 <Category("06 - Actions"), _
 Description("Action 193"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0281_Action193() As ULong
  Get
   Return mParameters.Parameter(641)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(641) = value
  End Set
 End Property

 Public Function ShouldSerializex0281_Action193() As Boolean
  Return Not mParameters.IsDefault(641)
 End Function

 Public Sub Resetx0281_Action193()
  mParameters.Reset(641)
 End Sub

 ''' <summary>
 ''' 642 is 0x282, which is 194 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 194"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0282_Action194() As ULong
  Get
   Return mParameters.Parameter(642)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(642) = value
  End Set
 End Property

 Public Function ShouldSerializex0282_Action194() As Boolean
  Return Not mParameters.IsDefault(642)
 End Function

 Public Sub Resetx0282_Action194()
  mParameters.Reset(642)
 End Sub

 <Category("06 - Actions"), _
 Description("Action 195"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0283_Action195() As ULong
  Get
   Return mParameters.Parameter(643)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(643) = value
  End Set
 End Property

 Public Function ShouldSerializex0283_Action195() As Boolean
  Return Not mParameters.IsDefault(643)
 End Function

 Public Sub Resetx0283_Action195()
  mParameters.Reset(643)
 End Sub

 ''' <summary>
 ''' 644 is 0x284, which is 196 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 196"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0284_Action196() As ULong
  Get
   Return mParameters.Parameter(644)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(644) = value
  End Set
 End Property

 Public Function ShouldSerializex0284_Action196() As Boolean
  Return Not mParameters.IsDefault(644)
 End Function

 Public Sub Resetx0284_Action196()
  mParameters.Reset(644)
 End Sub

 <Category("06 - Actions"), _
 Description("Action 197"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0285_Action197() As ULong
  Get
   Return mParameters.Parameter(645)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(645) = value
  End Set
 End Property

 Public Function ShouldSerializex0285_Action197() As Boolean
  Return Not mParameters.IsDefault(645)
 End Function

 Public Sub Resetx0285_Action197()
  mParameters.Reset(645)
 End Sub

 ''' <summary>
 ''' 646 is 0x286, which is 198 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 198"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0286_Action198() As ULong
  Get
   Return mParameters.Parameter(646)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(646) = value
  End Set
 End Property

 Public Function ShouldSerializex0286_Action198() As Boolean
  Return Not mParameters.IsDefault(646)
 End Function

 Public Sub Resetx0286_Action198()
  mParameters.Reset(646)
 End Sub

 <Category("06 - Actions"), _
 Description("Action 199"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0287_Action199() As ULong
  Get
   Return mParameters.Parameter(647)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(647) = value
  End Set
 End Property

 Public Function ShouldSerializex0287_Action199() As Boolean
  Return Not mParameters.IsDefault(647)
 End Function

 Public Sub Resetx0287_Action199()
  mParameters.Reset(647)
 End Sub

 ''' <summary>
 ''' 648 is 0x288, which is 200 plus 448.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 200"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0288_Action200() As ULong
  Get
   Return mParameters.Parameter(648)
  End Get
  Set(ByVal value As ULong)
   mParameters.Parameter(648) = value
  End Set
 End Property

 Public Function ShouldSerializex0288_Action200() As Boolean
  Return Not mParameters.IsDefault(648)
 End Function

 Public Sub Resetx0288_Action200()
  mParameters.Reset(648)
 End Sub

 ''' <summary>
 ''' This is the last slot in the region. Together the slots cover actions 154 to 201, which are
 ''' parameter indexes 602 to 649 (0x25A to 0x289), 48 slots in all. A new slot continues at x028a,
 ''' index 650, Action202.
 ''' </summary>
 <Category("06 - Actions"), _
 Description("Action 201"), _
 Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
 TypeConverter(GetType(CHexTypeConverter))> _
 Public Property x0289_Action201() As ULong
  Get
   ' 649 is 0x289: 2 times 256 plus 8 times 16 plus 9, which equals 201 plus 448.
   Return mParameters.Parameter(649)
  End Get
  Set(ByVal value As ULong)
   ' Index 649 is the highest used in this region. Properties added after it must keep the
   ' plus-448 rule so that names and indexes stay in step.
   mParameters.Parameter(649) = value
  End Set
 End Property

 ''' <summary>
 ''' Like every other ShouldSerialize here, this is reached only through the grid's lookup by name,
 ''' and it decides alone whether Action201 is bold and written out.
 ''' </summary>
 Public Function ShouldSerializex0289_Action201() As Boolean
  ' The answer follows slot 649 only, so resetting or editing any lower action never changes
  ' whether this one is saved.
  Return Not mParameters.IsDefault(649)
 End Function

 ''' <summary>
 ''' After this runs, the grid reads x0289_Action201 again through its getter, so the row shows what
 ''' the store now holds for slot 649.
 ''' </summary>
 Public Sub Resetx0289_Action201()
  ' This index has to stay equal to the 649 used by the getter, setter and ShouldSerialize above,
  ' or the Reset on this row would act on a different action.
  mParameters.Reset(649)
 End Sub

#End Region

End Class
