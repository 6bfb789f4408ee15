' Exposes 48 numbered action slots of the shared parameter store as UInt64 properties on
' CConfigAll, so a property grid can show, edit, mark and reset them. Each property reads and
' writes one fixed index of mParameters. A matching ShouldSerialize method reports whether that
' index differs from its default, and a matching Reset method restores it; the component model
' finds both by name. Every entry sits in the "06 - Actions" category, is edited through
' CActionEditor and is converted to and from text by CHexTypeConverter. The hex prefix in each
' name equals the slot index, for example x007a is slot 122. As a result, alphabetical grid order
' follows index order across the three runs 122-127, 176-191 and 288-313.
Imports System.ComponentModel
Imports EllaNex.Utilities

Partial Public Class CConfigAll
    Inherits CFriendlyTypeDescriptor


#Region "Members"

#End Region


#Region "Properties"

    ''' <summary>
    ''' Action 010 is the first of six slots in the run 122-127, and its prefix x007a is 122 in hex
    ''' (7×16+10). CategoryAttribute groups every action under one heading, and the "06 -" prefix
    ''' places that heading by alphabetical order. Editor makes the grid open CActionEditor instead
    ''' of a plain text box, and TypeConverterAttribute governs how the UInt64 is shown and parsed.
    ''' When adding entries, keep the name prefix equal to the index, or grid order and slot order
    ''' drift apart.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 010"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x007a_Action010() As UInt64
        Get
            ' The read goes straight to the store and the property keeps no copy, so any other
            ' code that changes index 122 is seen the next time the grid reads.
            Return mParameters.Parameter(122)
        End Get
        Set(ByVal value As UInt64)
            ' This setter applies no range check of its own, so whatever UInt64 the editor or
            ' converter hands over is passed to index 122 as is.
            mParameters.Parameter(122) = value
        End Set
    End Property

    ''' <summary>
    ''' The grid locates this method through the ShouldSerialize plus property name convention, so
    ''' its name must match the property name exactly; renaming one without the other silently drops
    ''' this behaviour. Returning True while index 122 is off its default makes the grid show the
    ''' value in bold and lets designer serialization include it.
    ''' </summary>
    Public Function ShouldSerializex007a_Action010() As Boolean
        Return Not mParameters.IsDefault(122)
    End Function

    ''' <summary>
    ''' Found by the same Reset plus property name convention; its presence lets the grid offer
    ''' Reset for this entry. The work is handed to the store's Reset for index 122, so this class
    ''' never needs to know the default value itself.
    ''' </summary>
    Public Sub Resetx007a_Action010()
        mParameters.Reset(122)
    End Sub


    ''' <summary>
    ''' Action 011 uses index 123, matching prefix x007b (0x7b); it carries the same four attributes
    ''' as Action 010, so all six entries of this run edit alike.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 011"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x007b_Action011() As UInt64
        Get
            Return mParameters.Parameter(123)
        End Get
        Set(ByVal value As UInt64)
            ' Whether the entry then shows as changed depends only on IsDefault(123), not on
            ' whether this setter ran; writing the default value back therefore clears the bold
            ' mark.
            mParameters.Parameter(123) = value
        End Set
    End Property

    ''' <summary>
    ''' Must test the same index as the getter and setter above (123); if the numbers differ, the
    ''' bold state and Reset would refer to another slot than the one being edited.
    ''' </summary>
    Public Function ShouldSerializex007b_Action011() As Boolean
        Return Not mParameters.IsDefault(123)
    End Function

    Public Sub Resetx007b_Action011()
        mParameters.Reset(123)
    End Sub


    ''' <summary>
    ''' Action 012 maps to index 124 (0x7c). No two properties in this file share an index, so
    ''' editing one never changes another through this class.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 012"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x007c_Action012() As UInt64
        Get
            Return mParameters.Parameter(124)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(124) = value
        End Set
    End Property

    Public Function ShouldSerializex007c_Action012() As Boolean
        Return Not mParameters.IsDefault(124)
    End Function

    Public Sub Resetx007c_Action012()
        mParameters.Reset(124)
    End Sub


    ''' <summary>
    ''' Action 013 maps to index 125 (0x7d); within this first run the index is always the action
    ''' number plus 112, for example 13+112=125.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 013"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x007d_Action013() As UInt64
        Get
            Return mParameters.Parameter(125)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(125) = value
        End Set
    End Property

    Public Function ShouldSerializex007d_Action013() As Boolean
        Return Not mParameters.IsDefault(125)
    End Function

    Public Sub Resetx007d_Action013()
        mParameters.Reset(125)
    End Sub


    ''' <summary>
    ''' Action 014 maps to index 126 (0x7e), one below the end of the first run.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 014"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x007e_Action014() As UInt64
        Get
            Return mParameters.Parameter(126)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(126) = value
        End Set
    End Property

    Public Function ShouldSerializex007e_Action014() As Boolean
        Return Not mParameters.IsDefault(126)
    End Function

    Public Sub Resetx007e_Action014()
        mParameters.Reset(126)
    End Sub


    ''' <summary>
    ''' Action 015 maps to index 127 (0x7f), the last slot of the first run; the next entry jumps to
    ''' 176 even though the action numbers continue.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 015"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x007f_Action015() As UInt64
        Get
            Return mParameters.Parameter(127)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(127) = value
        End Set
    End Property

    Public Function ShouldSerializex007f_Action015() As Boolean
        Return Not mParameters.IsDefault(127)
    End Function

    Public Sub Resetx007f_Action015()
        mParameters.Reset(127)
    End Sub


    ''' <summary>
    ''' Action 016 opens the second run at index 176, and its prefix x00b0 is 11×16. Here the index
    ''' is the action number plus 160, not plus 112 as in the first run, so no single formula turns
    ''' an action number into its index across runs.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 016"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00b0_Action016() As UInt64
        Get
            Return mParameters.Parameter(176)
        End Get
        Set(ByVal value As UInt64)
            ' The write works the same as in the first run; the second run differs only in
            ' indices, not in behaviour.
            mParameters.Parameter(176) = value
        End Set
    End Property

    Public Function ShouldSerializex00b0_Action016() As Boolean
        Return Not mParameters.IsDefault(176)
    End Function

    ''' <summary>
    ''' Restores index 176 only; resetting one action leaves every other slot, including its
    ''' neighbours in this run, untouched through this class.
    ''' </summary>
    Public Sub Resetx00b0_Action016()
        mParameters.Reset(176)
    End Sub


    ''' <summary>
    ''' Action 017 maps to index 177 (0xb1), which is 17+160.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 017"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00b1_Action017() As UInt64
        Get
            Return mParameters.Parameter(177)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(177) = value
        End Set
    End Property

    Public Function ShouldSerializex00b1_Action017() As Boolean
        Return Not mParameters.IsDefault(177)
    End Function

    Public Sub Resetx00b1_Action017()
        mParameters.Reset(177)
    End Sub


    ''' <summary>
    ''' Action 018 maps to index 178 (0xb2); the prefix digit after b counts up with the action
    ''' number throughout this run.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 018"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00b2_Action018() As UInt64
        Get
            Return mParameters.Parameter(178)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(178) = value
        End Set
    End Property

    Public Function ShouldSerializex00b2_Action018() As Boolean
        Return Not mParameters.IsDefault(178)
    End Function

    Public Sub Resetx00b2_Action018()
        mParameters.Reset(178)
    End Sub


    ''' <summary>
    ''' Action 019 maps to index 179 (0xb3), which is 19+160.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 019"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00b3_Action019() As UInt64
        Get
            Return mParameters.Parameter(179)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(179) = value
        End Set
    End Property

    Public Function ShouldSerializex00b3_Action019() As Boolean
        Return Not mParameters.IsDefault(179)
    End Function

    Public Sub Resetx00b3_Action019()
        mParameters.Reset(179)
    End Sub


    ''' <summary>
    ''' Action 020 maps to index 180 (0xb4). The offset is 180-20=160 here, while in the first run
    ''' it is 122-10=112, which is why each entry spells out its own index.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 020"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00b4_Action020() As UInt64
        Get
            Return mParameters.Parameter(180)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(180) = value
        End Set
    End Property

    Public Function ShouldSerializex00b4_Action020() As Boolean
        Return Not mParameters.IsDefault(180)
    End Function

    Public Sub Resetx00b4_Action020()
        mParameters.Reset(180)
    End Sub


    ''' <summary>
    ''' Action 021 maps to index 181 (0xb5).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 021"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00b5_Action021() As UInt64
        Get
            Return mParameters.Parameter(181)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(181) = value
        End Set
    End Property

    Public Function ShouldSerializex00b5_Action021() As Boolean
        Return Not mParameters.IsDefault(181)
    End Function

    Public Sub Resetx00b5_Action021()
        mParameters.Reset(181)
    End Sub


    ''' <summary>
    ''' Action 022 maps to index 182 (0xb6), which is 22+160.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 022"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00b6_Action022() As UInt64
        Get
            Return mParameters.Parameter(182)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(182) = value
        End Set
    End Property

    Public Function ShouldSerializex00b6_Action022() As Boolean
        Return Not mParameters.IsDefault(182)
    End Function

    Public Sub Resetx00b6_Action022()
        mParameters.Reset(182)
    End Sub


    ''' <summary>
    ''' Action 023 maps to index 183 (0xb7).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 023"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00b7_Action023() As UInt64
        Get
            Return mParameters.Parameter(183)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(183) = value
        End Set
    End Property

    Public Function ShouldSerializex00b7_Action023() As Boolean
        Return Not mParameters.IsDefault(183)
    End Function

    Public Sub Resetx00b7_Action023()
        mParameters.Reset(183)
    End Sub


    ''' <summary>
    ''' Action 024 maps to index 184 (0xb8), the midpoint of the sixteen slots 176-191.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 024"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00b8_Action024() As UInt64
        Get
            Return mParameters.Parameter(184)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(184) = value
        End Set
    End Property

    Public Function ShouldSerializex00b8_Action024() As Boolean
        Return Not mParameters.IsDefault(184)
    End Function

    Public Sub Resetx00b8_Action024()
        mParameters.Reset(184)
    End Sub


    ''' <summary>
    ''' Action 025 maps to index 185 (0xb9).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 025"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00b9_Action025() As UInt64
        Get
            Return mParameters.Parameter(185)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(185) = value
        End Set
    End Property

    Public Function ShouldSerializex00b9_Action025() As Boolean
        Return Not mParameters.IsDefault(185)
    End Function

    Public Sub Resetx00b9_Action025()
        mParameters.Reset(185)
    End Sub


    ''' <summary>
    ''' Action 026 maps to index 186 (0xba); because the prefix is plain hex, x00ba sorts after
    ''' x00b9 just as 186 follows 185.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 026"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00ba_Action026() As UInt64
        Get
            Return mParameters.Parameter(186)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(186) = value
        End Set
    End Property

    Public Function ShouldSerializex00ba_Action026() As Boolean
        Return Not mParameters.IsDefault(186)
    End Function

    Public Sub Resetx00ba_Action026()
        mParameters.Reset(186)
    End Sub


    ''' <summary>
    ''' Action 027 maps to index 187 (0xbb), which is 27+160.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 027"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00bb_Action027() As UInt64
        Get
            Return mParameters.Parameter(187)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(187) = value
        End Set
    End Property

    Public Function ShouldSerializex00bb_Action027() As Boolean
        Return Not mParameters.IsDefault(187)
    End Function

    Public Sub Resetx00bb_Action027()
        mParameters.Reset(187)
    End Sub


    ''' <summary>
    ''' Action 028 maps to index 188 (0xbc).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 028"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00bc_Action028() As UInt64
        Get
            Return mParameters.Parameter(188)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(188) = value
        End Set
    End Property

    Public Function ShouldSerializex00bc_Action028() As Boolean
        Return Not mParameters.IsDefault(188)
    End Function

    Public Sub Resetx00bc_Action028()
        mParameters.Reset(188)
    End Sub


    ''' <summary>
    ''' Action 029 maps to index 189 (0xbd).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 029"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00bd_Action029() As UInt64
        Get
            Return mParameters.Parameter(189)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(189) = value
        End Set
    End Property

    Public Function ShouldSerializex00bd_Action029() As Boolean
        Return Not mParameters.IsDefault(189)
    End Function

    Public Sub Resetx00bd_Action029()
        mParameters.Reset(189)
    End Sub


    ''' <summary>
    ''' Action 030 maps to index 190 (0xbe), which is 30+160.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 030"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00be_Action030() As UInt64
        Get
            Return mParameters.Parameter(190)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(190) = value
        End Set
    End Property

    Public Function ShouldSerializex00be_Action030() As Boolean
        Return Not mParameters.IsDefault(190)
    End Function

    Public Sub Resetx00be_Action030()
        mParameters.Reset(190)
    End Sub


    ''' <summary>
    ''' Action 031 maps to index 191 (0xbf), the last slot of the second run; the next entry jumps
    ''' to 288.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 031"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x00bf_Action031() As UInt64
        Get
            Return mParameters.Parameter(191)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(191) = value
        End Set
    End Property

    Public Function ShouldSerializex00bf_Action031() As Boolean
        Return Not mParameters.IsDefault(191)
    End Function

    Public Sub Resetx00bf_Action031()
        mParameters.Reset(191)
    End Sub


    ''' <summary>
    ''' Action 032 opens the third run at index 288, and its prefix x0120 is 1×256+2×16. Here the
    ''' index is the action number plus 256, a third offset after 112 and 160.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 032"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0120_Action032() As UInt64
        Get
            Return mParameters.Parameter(288)
        End Get
        Set(ByVal value As UInt64)
            ' Pass-through write to index 288, with the same rules as in the earlier runs.
            mParameters.Parameter(288) = value
        End Set
    End Property

    Public Function ShouldSerializex0120_Action032() As Boolean
        Return Not mParameters.IsDefault(288)
    End Function

    Public Sub Resetx0120_Action032()
        mParameters.Reset(288)
    End Sub


    ''' <summary>
    ''' Action 033 maps to index 289 (0x121), which is 33+256.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 033"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0121_Action033() As UInt64
        Get
            Return mParameters.Parameter(289)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(289) = value
        End Set
    End Property

    ''' <summary>
    ''' Tests index 289, the same index the property above reads and writes; keep the two in step
    ''' when renumbering.
    ''' </summary>
    Public Function ShouldSerializex0121_Action033() As Boolean
        Return Not mParameters.IsDefault(289)
    End Function

    Public Sub Resetx0121_Action033()
        mParameters.Reset(289)
    End Sub


    ''' <summary>
    ''' Action 034 maps to index 290 (0x122).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 034"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0122_Action034() As UInt64
        Get
            Return mParameters.Parameter(290)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(290) = value
        End Set
    End Property

    Public Function ShouldSerializex0122_Action034() As Boolean
        Return Not mParameters.IsDefault(290)
    End Function

    Public Sub Resetx0122_Action034()
        mParameters.Reset(290)
    End Sub


    ''' <summary>
    ''' Action 035 maps to index 291 (0x123).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 035"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0123_Action035() As UInt64
        Get
            Return mParameters.Parameter(291)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(291) = value
        End Set
    End Property

    Public Function ShouldSerializex0123_Action035() As Boolean
        Return Not mParameters.IsDefault(291)
    End Function

    Public Sub Resetx0123_Action035()
        mParameters.Reset(291)
    End Sub


    ''' <summary>
    ''' Action 036 maps to index 292 (0x124), which is 36+256.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 036"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0124_Action036() As UInt64
        Get
            Return mParameters.Parameter(292)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(292) = value
        End Set
    End Property

    Public Function ShouldSerializex0124_Action036() As Boolean
        Return Not mParameters.IsDefault(292)
    End Function

    Public Sub Resetx0124_Action036()
        mParameters.Reset(292)
    End Sub


    ''' <summary>
    ''' Action 037 maps to index 293 (0x125).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 037"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0125_Action037() As UInt64
        Get
            Return mParameters.Parameter(293)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(293) = value
        End Set
    End Property

    Public Function ShouldSerializex0125_Action037() As Boolean
        Return Not mParameters.IsDefault(293)
    End Function

    Public Sub Resetx0125_Action037()
        mParameters.Reset(293)
    End Sub


    ''' <summary>
    ''' Action 038 maps to index 294 (0x126).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 038"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0126_Action038() As UInt64
        Get
            Return mParameters.Parameter(294)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(294) = value
        End Set
    End Property

    Public Function ShouldSerializex0126_Action038() As Boolean
        Return Not mParameters.IsDefault(294)
    End Function

    Public Sub Resetx0126_Action038()
        mParameters.Reset(294)
    End Sub


    ''' <summary>
    ''' Action 039 maps to index 295 (0x127).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 039"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0127_Action039() As UInt64
        Get
            Return mParameters.Parameter(295)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(295) = value
        End Set
    End Property

    Public Function ShouldSerializex0127_Action039() As Boolean
        Return Not mParameters.IsDefault(295)
    End Function

    Public Sub Resetx0127_Action039()
        mParameters.Reset(295)
    End Sub


    ''' <summary>
    ''' Action 040 maps to index 296 (0x128), which is 40+256.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 040"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0128_Action040() As UInt64
        Get
            Return mParameters.Parameter(296)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(296) = value
        End Set
    End Property

    Public Function ShouldSerializex0128_Action040() As Boolean
        Return Not mParameters.IsDefault(296)
    End Function

    Public Sub Resetx0128_Action040()
        mParameters.Reset(296)
    End Sub


    ''' <summary>
    ''' Action 041 maps to index 297 (0x129).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 041"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0129_Action041() As UInt64
        Get
            Return mParameters.Parameter(297)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(297) = value
        End Set
    End Property

    Public Function ShouldSerializex0129_Action041() As Boolean
        Return Not mParameters.IsDefault(297)
    End Function

    Public Sub Resetx0129_Action041()
        mParameters.Reset(297)
    End Sub


    ''' <summary>
    ''' Action 042 maps to index 298 (0x12a); x012a sorts after x0129 because digits precede
    ''' letters, so grid order still matches index order.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 042"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x012a_Action042() As UInt64
        Get
            Return mParameters.Parameter(298)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(298) = value
        End Set
    End Property

    Public Function ShouldSerializex012a_Action042() As Boolean
        Return Not mParameters.IsDefault(298)
    End Function

    Public Sub Resetx012a_Action042()
        mParameters.Reset(298)
    End Sub


    ''' <summary>
    ''' Action 043 maps to index 299 (0x12b).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 043"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x012b_Action043() As UInt64
        Get
            Return mParameters.Parameter(299)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(299) = value
        End Set
    End Property

    Public Function ShouldSerializex012b_Action043() As Boolean
        Return Not mParameters.IsDefault(299)
    End Function

    Public Sub Resetx012b_Action043()
        mParameters.Reset(299)
    End Sub


    ''' <summary>
    ''' Action 044 maps to index 300 (0x12c), which is 44+256.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 044"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x012c_Action044() As UInt64
        Get
            Return mParameters.Parameter(300)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(300) = value
        End Set
    End Property

    Public Function ShouldSerializex012c_Action044() As Boolean
        Return Not mParameters.IsDefault(300)
    End Function

    Public Sub Resetx012c_Action044()
        mParameters.Reset(300)
    End Sub


    ''' <summary>
    ''' Action 045 maps to index 301 (0x12d).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 045"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x012d_Action045() As UInt64
        Get
            Return mParameters.Parameter(301)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(301) = value
        End Set
    End Property

    Public Function ShouldSerializex012d_Action045() As Boolean
        Return Not mParameters.IsDefault(301)
    End Function

    ''' <summary>
    ''' Only index 301 goes back to its default; the grid calls this when the user picks Reset on
    ''' Action 045.
    ''' </summary>
    Public Sub Resetx012d_Action045()
        mParameters.Reset(301)
    End Sub


    ''' <summary>
    ''' Action 046 maps to index 302 (0x12e).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 046"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x012e_Action046() As UInt64
        Get
            Return mParameters.Parameter(302)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(302) = value
        End Set
    End Property

    Public Function ShouldSerializex012e_Action046() As Boolean
        Return Not mParameters.IsDefault(302)
    End Function

    Public Sub Resetx012e_Action046()
        mParameters.Reset(302)
    End Sub


    ''' <summary>
    ''' Action 047 maps to index 303 (0x12f).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 047"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x012f_Action047() As UInt64
        Get
            Return mParameters.Parameter(303)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(303) = value
        End Set
    End Property

    Public Function ShouldSerializex012f_Action047() As Boolean
        Return Not mParameters.IsDefault(303)
    End Function

    Public Sub Resetx012f_Action047()
        mParameters.Reset(303)
    End Sub


    ''' <summary>
    ''' Action 048 maps to index 304 (0x130), which is 48+256; the prefix rolls from x012f to x0130
    ''' without breaking sort order.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 048"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0130_Action048() As UInt64
        Get
            Return mParameters.Parameter(304)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(304) = value
        End Set
    End Property

    Public Function ShouldSerializex0130_Action048() As Boolean
        Return Not mParameters.IsDefault(304)
    End Function

    Public Sub Resetx0130_Action048()
        mParameters.Reset(304)
    End Sub


    ''' <summary>
    ''' Action 049 maps to index 305 (0x131).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 049"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0131_Action049() As UInt64
        Get
            Return mParameters.Parameter(305)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(305) = value
        End Set
    End Property

    Public Function ShouldSerializex0131_Action049() As Boolean
        Return Not mParameters.IsDefault(305)
    End Function

    Public Sub Resetx0131_Action049()
        mParameters.Reset(305)
    End Sub


    ''' <summary>
    ''' Action 050 maps to index 306 (0x132).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 050"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0132_Action050() As UInt64
        Get
            Return mParameters.Parameter(306)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(306) = value
        End Set
    End Property

    Public Function ShouldSerializex0132_Action050() As Boolean
        Return Not mParameters.IsDefault(306)
    End Function

    Public Sub Resetx0132_Action050()
        mParameters.Reset(306)
    End Sub


    ''' <summary>
    ''' Action 051 maps to index 307 (0x133).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 051"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0133_Action051() As UInt64
        Get
            Return mParameters.Parameter(307)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(307) = value
        End Set
    End Property

    Public Function ShouldSerializex0133_Action051() As Boolean
        Return Not mParameters.IsDefault(307)
    End Function

    Public Sub Resetx0133_Action051()
        mParameters.Reset(307)
    End Sub


    ''' <summary>
    ''' Action 052 maps to index 308 (0x134), which is 52+256.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 052"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0134_Action052() As UInt64
        Get
            Return mParameters.Parameter(308)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(308) = value
        End Set
    End Property

    Public Function ShouldSerializex0134_Action052() As Boolean
        Return Not mParameters.IsDefault(308)
    End Function

    Public Sub Resetx0134_Action052()
        mParameters.Reset(308)
    End Sub


    ''' <summary>
    ''' Action 053 maps to index 309 (0x135).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 053"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0135_Action053() As UInt64
        Get
            Return mParameters.Parameter(309)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(309) = value
        End Set
    End Property

    Public Function ShouldSerializex0135_Action053() As Boolean
        Return Not mParameters.IsDefault(309)
    End Function

    Public Sub Resetx0135_Action053()
        mParameters.Reset(309)
    End Sub


    ''' <summary>
    ''' Action 054 maps to index 310 (0x136).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 054"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0136_Action054() As UInt64
        Get
            Return mParameters.Parameter(310)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(310) = value
        End Set
    End Property

    Public Function ShouldSerializex0136_Action054() As Boolean
        Return Not mParameters.IsDefault(310)
    End Function

    Public Sub Resetx0136_Action054()
        mParameters.Reset(310)
    End Sub


    ''' <summary>
    ''' Action 055 maps to index 311 (0x137).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 055"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0137_Action055() As UInt64
        Get
            Return mParameters.Parameter(311)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(311) = value
        End Set
    End Property

    Public Function ShouldSerializex0137_Action055() As Boolean
        Return Not mParameters.IsDefault(311)
    End Function

    Public Sub Resetx0137_Action055()
        mParameters.Reset(311)
    End Sub


    ''' <summary>
    ''' Action 056 maps to index 312 (0x138).
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 056"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0138_Action056() As UInt64
        Get
            Return mParameters.Parameter(312)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(312) = value
        End Set
    End Property

    Public Function ShouldSerializex0138_Action056() As Boolean
        Return Not mParameters.IsDefault(312)
    End Function

    Public Sub Resetx0138_Action056()
        mParameters.Reset(312)
    End Sub


    ''' <summary>
    ''' Action 057 is the last entry, at index 313 (0x139), which is 57+256. Nothing here derives
    ''' indices, so a further action needs its own index chosen and written into all five places:
    ''' the getter, the setter, ShouldSerialize, Reset and the name prefix.
    ''' </summary>
    <CategoryAttribute("06 - Actions"), _
    DescriptionAttribute("Action 057"), _
    Editor(GetType(CActionEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverterAttribute(GetType(CHexTypeConverter))> Public Property x0139_Action057() As UInt64
        Get
            Return mParameters.Parameter(313)
        End Get
        Set(ByVal value As UInt64)
            mParameters.Parameter(313) = value
        End Set
    End Property

    Public Function ShouldSerializex0139_Action057() As Boolean
        Return Not mParameters.IsDefault(313)
    End Function

    ''' <summary>
    ''' Reset for the final slot, 313; like every other Reset in this file, it touches only its own
    ''' index.
    ''' </summary>
    Public Sub Resetx0139_Action057()
        mParameters.Reset(313)
    End Sub


#End Region


End Class
