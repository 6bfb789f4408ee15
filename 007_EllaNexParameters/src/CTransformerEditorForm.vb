''' <summary>
''' Edits one transformer configuration word, a UInt64 in which a function id and that function's
''' parameters share bit sections, through a form whose tab pages work as steps. The Value setter
''' unpacks a word into the controls and records it in mValue, and the Value getter packs whatever
''' the controls show into a fresh word with the same section layout. NextButton_Click compares the
''' user's function choice with mValue and, when it differs, pushes a cleared word through the
''' setter so the parameter page starts from defaults before it is shown. Event handlers keep port
''' lists in step with the chosen module, keep numeric ranges in step with the signed flags, and
''' show the Back, Next and Finish buttons for the current step.
''' </summary>
Public Class CTransformerEditorForm

    Private Shared bvExtParameters As Bits.CBits.Section = Bits.CBits.CreateSection(39, 32)
    Private Shared bvFunction As Bits.CBits.Section = Bits.CBits.CreateSection(31, 27)
    ''' <summary>
    ''' The bounds of every function-specific section below lie within 26 to 12, so writing 0 here,
    ''' as NextButton_Click does, resets all of them in one step. Sections for different functions
    ''' reuse the same bounds because bvFunction decides which layout applies to a word.
    ''' </summary>
    Private Shared bvParameters As Bits.CBits.Section = Bits.CBits.CreateSection(26, 12)
    Private Shared bvModule As Bits.CBits.Section = Bits.CBits.CreateSection(11, 8)
    Private Shared bvPort As Bits.CBits.Section = Bits.CBits.CreateSection(7, 0)
    Private Shared bvLatchRelease As Bits.CBits.Section = Bits.CBits.CreateSection(26, 26)
    Private Shared bvLatchRising As Bits.CBits.Section = Bits.CBits.CreateSection(25, 25)
    Private Shared bvLatchFalling As Bits.CBits.Section = Bits.CBits.CreateSection(24, 24)
    ''' <summary>
    ''' Shares bounds 26 to 24 with bvLatchRelease, bvLatchRising and bvLatchFalling. This works
    ''' only because those belong to the Latch layout and this one to Debounce.
    ''' </summary>
    Private Shared bvDebounceB As Bits.CBits.Section = Bits.CBits.CreateSection(26, 24)
    Private Shared bvDebounceA As Bits.CBits.Section = Bits.CBits.CreateSection(23, 20)
    Private Shared bvDebounceN1 As Bits.CBits.Section = Bits.CBits.CreateSection(19, 16)
    Private Shared bvDebounceN0 As Bits.CBits.Section = Bits.CBits.CreateSection(15, 12)
    Private Shared bvResponseB As Bits.CBits.Section = Bits.CBits.CreateSection(26, 24)
    Private Shared bvReserved As Bits.CBits.Section = Bits.CBits.CreateSection(23, 22)
    Private Shared bvResponseA As Bits.CBits.Section = Bits.CBits.CreateSection(21, 12)
    Private Shared bvValidateSigned As Bits.CBits.Section = Bits.CBits.CreateSection(26, 26)
    Private Shared bvValidatePolarity As Bits.CBits.Section = Bits.CBits.CreateSection(24, 24)
    Private Shared bvValidateUpper As Bits.CBits.Section = Bits.CBits.CreateSection(23, 18)
    Private Shared bvValidateLower As Bits.CBits.Section = Bits.CBits.CreateSection(17, 12)
    Private Shared bvConvertSigned As Bits.CBits.Section = Bits.CBits.CreateSection(26, 26)
    Private Shared bvConvertType As Bits.CBits.Section = Bits.CBits.CreateSection(25, 24)
    Private Shared bvConvertValue As Bits.CBits.Section = Bits.CBits.CreateSection(23, 12)
    Private Shared bvCopyActive As Bits.CBits.Section = Bits.CBits.CreateSection(24, 24)
    Private Shared bvCopyModule As Bits.CBits.Section = Bits.CBits.CreateSection(23, 20)
    Private Shared bvCopyPort As Bits.CBits.Section = Bits.CBits.CreateSection(19, 12)
    Private Shared bvAccumulateReset As Bits.CBits.Section = Bits.CBits.CreateSection(26, 26)
    Private Shared bvAccumulateOverflow As Bits.CBits.Section = Bits.CBits.CreateSection(25, 25)
    Private Shared bvAccumulateReserved As Bits.CBits.Section = Bits.CBits.CreateSection(24, 21)
    Private Shared bvAccumulateMode As Bits.CBits.Section = Bits.CBits.CreateSection(20, 19)
    Private Shared bvAccumulateB As Bits.CBits.Section = Bits.CBits.CreateSection(18, 16)
    Private Shared bvAccumulateA As Bits.CBits.Section = Bits.CBits.CreateSection(15, 12)
    Private Shared bvBitOp As Bits.CBits.Section = Bits.CBits.CreateSection(26, 24)
    Private Shared bvBitOpModule As Bits.CBits.Section = Bits.CBits.CreateSection(23, 20)
    Private Shared bvBitOpPort As Bits.CBits.Section = Bits.CBits.CreateSection(19, 12)
    ''' <summary>
    ''' Same bounds as bvExtParameters, 39 to 32, which lie outside bvParameters, so clearing
    ''' parameters in NextButton_Click leaves the shift count as it was.
    ''' </summary>
    Private Shared bvBitNumber As Bits.CBits.Section = Bits.CBits.CreateSection(39, 32)
    ''' <summary>
    ''' The last word given to the Value setter, whether from the caller or from NextButton_Click.
    ''' The getter never reads it; only NextButton_Click uses it, to tell whether the function
    ''' choice changed.
    ''' </summary>
    Private mValue As UInt64

    ''' <summary>
    ''' Indexed by FunctionComboBox.SelectedIndex and gives the bvFunction id for that entry:
    ''' indexes 0 to 5 map to themselves, 6 (Copy) to &amp;H10, 7 (Accumulate) to 10, and 8 to 11
    ''' all to &amp;H13, where bvBitOp tells the four bit operations apart.
    ''' </summary>
    Private Shared FunctionIndexToId() As Integer = New Integer() {0, 1, 2, 3, 4, 5, &H10, 10, &H13, &H13, &H13, &H13}

    ''' <summary>
    ''' Maps a bvBitOp code to the FunctionComboBox index of its bit operation.
    ''' </summary>
    Private Shared Function BitOpToIndex(ByVal op As Integer) As Integer
        ' Example: a stored bvBitOp of 5 falls to Case Else and gives 11, the Swap page, and 0 or
        ' 1 give 10 because the Shift page uses the code itself as its direction.
        Select Case op
            Case 3
                Return 8
            Case 2
                Return 9
            Case 0, 1
                Return 10
            Case Else
                Return 11
        End Select
    End Function

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Each module list is filled once here in the same order as ModuleDescription, so a
        ' module's SelectedIndex can be used both as the bvModule value and as the index into
        ' PortDescription.
        SourceModuleComboBox.Items.AddRange(Configuration.CPortDescription.ModuleDescription)
        CopyModuleComboBox.Items.AddRange(Configuration.CPortDescription.ModuleDescription)
        AndModuleComboBox.Items.AddRange(Configuration.CPortDescription.ModuleDescription)
        ORModuleComboBox.Items.AddRange(Configuration.CPortDescription.ModuleDescription)
    End Sub

    Private Sub CTransformerEditorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hide tabs
        TransformerTabControl.Appearance = TabAppearance.Buttons
        ' With button-style tabs the tab strip sits above the pages, so moving the control up 21
        ' pixels pushes the strip off the top and shrinking the form by the same 21 pixels removes
        ' the gap left below. The user can then reach pages only through NextButton_Click and
        ' BackButton_Click.
        TransformerTabControl.Location = New Point(2, -21)
        Me.Size = New System.Drawing.Size(Me.Size.Width, Me.Size.Height - 21)
    End Sub

    Property Value() As UInt64
        Get
            ' Starts from an all-zero word, so any section not written below, such as the source
            ' fields for Pass or bvAccumulateMode when no mode button is checked, reads back as 0.
            Dim TransformerBits As New Bits.CBits(Convert.ToUInt64(0))
            ' For Pass, or with nothing selected at all, the source module and port stay 0 in the
            ' result.
            If FunctionComboBox.SelectedIndex <> 0 Then
                TransformerBits(bvModule) = SourceModuleComboBox.SelectedIndex
                TransformerBits(bvPort) = SourcePortComboBox.SelectedIndex
            End If
            Select Case FunctionComboBox.SelectedIndex
                Case 0 ' None
                    TransformerBits(bvFunction) = 0
                Case 1 ' Latch
                    TransformerBits(bvFunction) = 1
                    TransformerBits(bvLatchRising) = CInt(LatchRisingCheckBox.Checked)
                    TransformerBits(bvLatchFalling) = CInt(LatchFallingCheckBox.Checked)
                    TransformerBits(bvLatchRelease) = CInt(LatchReleaseCheckBox.Checked)
                Case 2 ' Debounce
                    TransformerBits(bvFunction) = 2
                    TransformerBits(bvDebounceA) = CType(DebounceANumericUpDown.Value, Integer)
                    TransformerBits(bvDebounceB) = DebounceBComboBox.SelectedIndex
                    ' The control shows 85 and up, and only the offset from 85 is stored, so a
                    ' shown 100 is stored as 15; the setter adds 85 back.
                    TransformerBits(bvDebounceN0) = CType(DebounceN0NumericUpDown.Value, Integer) - 85
                    TransformerBits(bvDebounceN1) = CType(DebounceN1NumericUpDown.Value, Integer) - 85
                Case 3 ' Filter
                    TransformerBits(bvFunction) = 3
                    TransformerBits(bvResponseA) = CType(FilterANumericUpDown.Value, Integer)
                    TransformerBits(bvReserved) = 0
                    TransformerBits(bvResponseB) = FilterBComboBox.SelectedIndex
                Case 4 ' Validate
                    TransformerBits(bvFunction) = 4
                    TransformerBits(bvValidateSigned) = CInt(ValidateSignedCheckBox.Checked)
                    TransformerBits(bvValidateUpper) = CType(ValidateUpperNumericUpDown.Value, Integer)
                    TransformerBits(bvValidateLower) = CType(ValidateLowerNumericUpDown.Value, Integer)
                    TransformerBits(bvValidatePolarity) = CInt(ValidatePolarity1RadioButton.Checked)
                Case 5 ' Convert
                    TransformerBits(bvFunction) = 5
                    TransformerBits(bvConvertType) = ConvertTypeComboBox.SelectedIndex
                    TransformerBits(bvConvertSigned) = CInt(ConvertSignedCheckBox.Checked)
                    TransformerBits(bvConvertValue) = CType(ConvertValueNumericUpDown.Value, Integer)
                Case 6 ' Copy
                    ' Copy's function id is &H10, not its list index 6, and Accumulate below uses
                    ' id 10 for index 7; the setter and FunctionIndexToId use the same pairs.
                    TransformerBits(bvFunction) = 16
                    TransformerBits(bvCopyActive) = CInt(CopyActiveCheckBox.Checked)
                    TransformerBits(bvCopyModule) = CopyModuleComboBox.SelectedIndex
                    TransformerBits(bvCopyPort) = CopyPortComboBox.SelectedIndex
                Case 7 ' Accumulate
                    TransformerBits(bvFunction) = 10
                    TransformerBits(bvAccumulateA) = CType(AccumulateANumericUpDown.Value, Integer)
                    TransformerBits(bvAccumulateB) = AccumulateBComboBox.SelectedIndex
                    If AccumulateWriteRadioButton.Checked Then
                        TransformerBits(bvAccumulateMode) = 0
                    ElseIf AccumulateReadRadioButton.Checked Then
                        TransformerBits(bvAccumulateMode) = 1
                    ElseIf AccumulatePeriodicRadioButton.Checked Then
                        TransformerBits(bvAccumulateMode) = 2
                    End If
                    TransformerBits(bvAccumulateReserved) = 0
                    If AccumulateAllowOverflowCheckBox.Checked Then
                        TransformerBits(bvAccumulateOverflow) = 1
                    Else
                        TransformerBits(bvAccumulateOverflow) = 0
                    End If
                    If AccumulateResetOnReadCheckBox.Checked Then
                        TransformerBits(bvAccumulateReset) = 1
                    Else
                        TransformerBits(bvAccumulateReset) = 0
                    End If
                Case 8 ' Bit AND
                    ' All four bit operations share function id &H13 and differ only in the
                    ' bvBitOp code written next: 3 for AND, 2 for OR, the direction index 0 or 1
                    ' for Shift, and 4 to 7 for Swap.
                    TransformerBits(bvFunction) = &H13
                    TransformerBits(bvBitOp) = 3
                    TransformerBits(bvBitOpModule) = AndModuleComboBox.SelectedIndex
                    TransformerBits(bvBitOpPort) = AndPortComboBox.SelectedIndex
                Case 9 ' Bit OR
                    TransformerBits(bvFunction) = &H13
                    TransformerBits(bvBitOp) = 2
                    TransformerBits(bvBitOpModule) = ORModuleComboBox.SelectedIndex
                    TransformerBits(bvBitOpPort) = ORPortComboBox.SelectedIndex
                Case 10 ' Bit Shift
                    TransformerBits(bvFunction) = &H13
                    ' The direction index becomes the bvBitOp code itself, which is why
                    ' BitOpToIndex sends both 0 and 1 to the Shift page.
                    TransformerBits(bvBitOp) = DirectionComboBox.SelectedIndex
                    TransformerBits(bvBitNumber) = CType(BitsNumericUpDown.Value, Integer)
                Case 11 ' Bit Swap
                    TransformerBits(bvFunction) = &H13
                    ' If no swap button were checked, bvBitOp would stay 0 and the word would read
                    ' back as a shift; NextButton_Click checks Swap4 when the page opens to
                    ' prevent that.
                    If Swap4RadioButton.Checked Then
                        TransformerBits(bvBitOp) = 4
                    ElseIf Swap5RadioButton.Checked Then
                        TransformerBits(bvBitOp) = 5
                    ElseIf Swap6RadioButton.Checked Then
                        TransformerBits(bvBitOp) = 6
                    ElseIf Swap7RadioButton.Checked Then
                        TransformerBits(bvBitOp) = 7
                    End If
            End Select
            Return TransformerBits.Data
        End Get
        Set(ByVal Value As UInt64)
            ' Recorded before any control changes, so the handlers fired by the assignments below
            ' never see an older word in mValue.
            mValue = Value
            Dim TransformerBits As New Bits.CBits(Value)         ' Create a bit value object
            ' Module comes before port because setting the module fires
            ' SourceModuleComboBox_SelectedIndexChanged, which replaces the port list and would
            ' lose a port chosen earlier.
            SourceModuleComboBox.SelectedIndex = TransformerBits(bvModule)
            SourcePortComboBox.SelectedIndex = TransformerBits(bvPort)
            ' Setting FunctionComboBox.SelectedIndex in each case fires
            ' FunctionComboBox_SelectedIndexChanged; for Pass that clears the source selections
            ' just made and shows Finish instead of Next.
            Select Case TransformerBits(bvFunction)
                Case 0 ' Pass
                    FunctionComboBox.SelectedIndex = 0
                Case 1 ' Latch
                    FunctionComboBox.SelectedIndex = 1
                    LatchRisingCheckBox.Checked = (TransformerBits(bvLatchRising) = 1)
                    LatchFallingCheckBox.Checked = (TransformerBits(bvLatchFalling) = 1)
                    LatchReleaseCheckBox.Checked = (TransformerBits(bvLatchRelease) = 1)
                Case 2 ' Debounce
                    FunctionComboBox.SelectedIndex = 2
                    Dim DebounceA As Integer = TransformerBits(bvDebounceA)
                    ' Values outside 1 to 15, including the 0 left by the parameter reset in
                    ' NextButton_Click, load defaults instead: 1, scale index 2, and 100 for both
                    ' N values.
                    If DebounceA < 1 OrElse DebounceA > 15 Then
                        ' Error
                        DebounceANumericUpDown.Value = 1
                        DebounceBComboBox.SelectedIndex = 2
                        DebounceN0NumericUpDown.Value = 100
                        DebounceN1NumericUpDown.Value = 100
                    Else
                        DebounceANumericUpDown.Value = DebounceA
                        DebounceBComboBox.SelectedIndex = TransformerBits(bvDebounceB)
                        ' Adds back the 85 offset removed by the getter, so a stored 15 shows as
                        ' 100.
                        DebounceN0NumericUpDown.Value = TransformerBits(bvDebounceN0) + 85
                        DebounceN1NumericUpDown.Value = TransformerBits(bvDebounceN1) + 85
                    End If
                Case 3 ' Filter
                    FunctionComboBox.SelectedIndex = 3
                    Dim ResponseA As Integer = TransformerBits(bvResponseA)
                    ' A ResponseA of 0 from a cleared word is outside 100 to 999, so a fresh
                    ' Filter page shows 100 with scale index 2, which FilterRecalcSecs turns into
                    ' 100 × 10^(2-3) = 10.
                    If ResponseA < 100 OrElse ResponseA > 999 Then
                        ' Error
                        FilterANumericUpDown.Value = 100
                        FilterBComboBox.SelectedIndex = 2
                    Else
                        FilterANumericUpDown.Value = ResponseA
                        FilterBComboBox.SelectedIndex = TransformerBits(bvResponseB)
                    End If
                Case 4 ' Validate
                    FunctionComboBox.SelectedIndex = 4
                    ' The checkbox is set before the values because its CheckedChanged handler
                    ' widens the ranges to -32 to 31 first; a negative value assigned while the
                    ' minimum is still 0 would be rejected by the NumericUpDown.
                    If TransformerBits(bvValidateSigned) = 1 Then
                        ValidateSignedCheckBox.Checked = True
                        ValidateUpperNumericUpDown.Value = TransformerBits.getSigned(bvValidateUpper)
                        ValidateLowerNumericUpDown.Value = TransformerBits.getSigned(bvValidateLower)
                    Else
                        ValidateSignedCheckBox.Checked = False
                        ValidateUpperNumericUpDown.Value = TransformerBits(bvValidateUpper)
                        ValidateLowerNumericUpDown.Value = TransformerBits(bvValidateLower)
                    End If
                    ValidatePolarity0RadioButton.Checked = (TransformerBits(bvValidatePolarity) = 0)
                    ValidatePolarity1RadioButton.Checked = (TransformerBits(bvValidatePolarity) = 1)
                Case 5 ' Convert
                    FunctionComboBox.SelectedIndex = 5
                    ConvertTypeComboBox.SelectedIndex = TransformerBits(bvConvertType)
                    ' Same ordering as Validate: the checkbox handler sets the range to -2048 to
                    ' 2047 or 0 to 4095 before the value is assigned.
                    If TransformerBits(bvConvertSigned) = 1 Then
                        ConvertSignedCheckBox.Checked = True
                        ConvertValueNumericUpDown.Value = TransformerBits.getSigned(bvConvertValue)
                    Else
                        ConvertSignedCheckBox.Checked = False
                        ConvertValueNumericUpDown.Value = TransformerBits(bvConvertValue)
                    End If
                Case &H10 ' Copy
                    FunctionComboBox.SelectedIndex = 6
                    CopyActiveCheckBox.Checked = (TransformerBits(bvCopyActive) = 1)
                    CopyModuleComboBox.SelectedIndex = TransformerBits(bvCopyModule)
                    CopyPortComboBox.SelectedIndex = TransformerBits(bvCopyPort)
                Case 10 ' Accumulate
                    FunctionComboBox.SelectedIndex = 7
                    ' A cleared word has AccumulateA 0, so it gets the same defaults as Debounce:
                    ' 1 with scale index 2.
                    Dim AccumulateA As Integer = TransformerBits(bvAccumulateA)
                    If AccumulateA < 1 OrElse AccumulateA > 15 Then
                        ' Error
                        AccumulateANumericUpDown.Value = 1
                        AccumulateBComboBox.SelectedIndex = 2
                    Else
                        AccumulateANumericUpDown.Value = AccumulateA
                        AccumulateBComboBox.SelectedIndex = TransformerBits(bvAccumulateB)
                    End If
                    ' Both controls start disabled, and checking the Periodic button below fires
                    ' AccumulatePeriodicRadioButton_CheckedChanged, which turns them on again only
                    ' for periodic mode.
                    AccumulateANumericUpDown.Enabled = False
                    AccumulateBComboBox.Enabled = False
                    Select Case TransformerBits(bvAccumulateMode)
                        Case 0
                            AccumulateWriteRadioButton.Checked = True
                        Case 1
                            AccumulateReadRadioButton.Checked = True
                        Case 2
                            AccumulatePeriodicRadioButton.Checked = True
                    End Select
                    AccumulateAllowOverflowCheckBox.Checked = (TransformerBits(bvAccumulateOverflow) = 1)
                    AccumulateResetOnReadCheckBox.Checked = (TransformerBits(bvAccumulateReset) = 1)
                Case &H13 ' Bit Ops
                    ' An existing selection of 8 to 11 wins over the stored bvBitOp, so when
                    ' NextButton_Click reloads a word the page the user chose is kept; bvBitOp
                    ' decides only when nothing is selected yet (-1). If the list shows 0 to 7, no
                    ' branch runs and the bit-operation controls are left unchanged.
                    If FunctionComboBox.SelectedIndex = 8 OrElse _
                        (FunctionComboBox.SelectedIndex = -1 AndAlso TransformerBits(bvBitOp) = 3) Then
                        ' Bit AND
                        FunctionComboBox.SelectedIndex = 8
                        AndModuleComboBox.SelectedIndex = TransformerBits(bvBitOpModule)
                        AndPortComboBox.SelectedIndex = TransformerBits(bvBitOpPort)
                    ElseIf FunctionComboBox.SelectedIndex = 9 OrElse _
                        (FunctionComboBox.SelectedIndex = -1 AndAlso TransformerBits(bvBitOp) = 2) Then
                        ' Bit OR
                        FunctionComboBox.SelectedIndex = 9
                        ORModuleComboBox.SelectedIndex = TransformerBits(bvBitOpModule)
                        ORPortComboBox.SelectedIndex = TransformerBits(bvBitOpPort)
                    ElseIf FunctionComboBox.SelectedIndex = 10 OrElse _
                        (FunctionComboBox.SelectedIndex = -1 AndAlso _
                            (TransformerBits(bvBitOp) = 1 OrElse TransformerBits(bvBitOp) = 0)) Then
                        ' Bit Shift
                        FunctionComboBox.SelectedIndex = 10
                        DirectionComboBox.SelectedIndex = TransformerBits(bvBitOp)
                        ' The shift count is capped at 32, so a stored 40 shows as 32.
                        BitsNumericUpDown.Value = Math.Min(32, TransformerBits(bvBitNumber))
                    ElseIf FunctionComboBox.SelectedIndex = 11 OrElse _
                        (FunctionComboBox.SelectedIndex = -1 AndAlso _
                            (TransformerBits(bvBitOp) = 4 OrElse TransformerBits(bvBitOp) = 5 _
                                OrElse TransformerBits(bvBitOp) = 6 OrElse TransformerBits(bvBitOp) = 7)) Then
                        ' Bit Swap
                        FunctionComboBox.SelectedIndex = 11
                        ' Case Else covers a word whose bvBitOp is not 4 to 7 while the Swap page
                        ' is already selected, and falls back to Swap4.
                        Select Case TransformerBits(bvBitOp)
                            Case 4
                                Swap4RadioButton.Checked = True
                            Case 5
                                Swap5RadioButton.Checked = True
                            Case 6
                                Swap6RadioButton.Checked = True
                            Case 7
                                Swap7RadioButton.Checked = True
                            Case Else
                                Swap4RadioButton.Checked = True
                        End Select
                    End If
            End Select
        End Set
    End Property

    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click
        ' Pass (0) has no parameter page, and -1 means nothing is chosen.
        If FunctionComboBox.SelectedIndex <= 0 Then
            Return
        End If

        ' Works on a copy of mValue, not on the controls, so the comparison below sees the
        ' function that was last loaded and not what the Value getter would pack.
        Dim TransformerBits As New Bits.CBits(mValue)
        ' Parameters are cleared only when the chosen function id, or the bit operation for
        ' id &H13, differs from the stored one.
        ' Going Back and Next again with the same function keeps what was entered. The Value
        ' setter updates mValue, so later comparisons use the new id.
        If TransformerBits(bvFunction) <> FunctionIndexToId(FunctionComboBox.SelectedIndex) OrElse _
            (TransformerBits(bvFunction) = &H13 AndAlso BitOpToIndex(TransformerBits(bvBitOp)) <> FunctionComboBox.SelectedIndex) Then
            ' Example: stored word is OR (id &H13, bvBitOp 2) and the user picks AND (index 8).
            ' The ids match, but BitOpToIndex(2) gives 9, not 8, so the word is rebuilt with the
            ' current source, id &H13, cleared parameters and bvBitOp 3.
            TransformerBits(bvModule) = SourceModuleComboBox.SelectedIndex
            TransformerBits(bvPort) = SourcePortComboBox.SelectedIndex
            TransformerBits(bvFunction) = FunctionIndexToId(FunctionComboBox.SelectedIndex)
            TransformerBits(bvParameters) = 0
            ' The preset code keeps the choice stable when the setter reloads it; Shift (index 10)
            ' needs no preset because clearing leaves bvBitOp at 0, the first direction.
            If FunctionComboBox.SelectedIndex = 8 Then TransformerBits(bvBitOp) = 3
            If FunctionComboBox.SelectedIndex = 9 Then TransformerBits(bvBitOp) = 2
            If FunctionComboBox.SelectedIndex = 11 Then TransformerBits(bvBitOp) = 4
            ' Passing the rebuilt word through the setter loads each page's defaults, through its
            ' out-of-range branch, and updates mValue for the next comparison.
            Value = TransformerBits.Data
        End If
        Select Case FunctionComboBox.SelectedIndex
            Case 0
                ' No parameters
            Case 1
                TransformerTabControl.SelectedTab = LatchTabPage
            Case 2
                TransformerTabControl.SelectedTab = DebounceTabPage
            Case 3
                TransformerTabControl.SelectedTab = FilterTabPage
            Case 4
                TransformerTabControl.SelectedTab = ValidateTabPage
            Case 5
                TransformerTabControl.SelectedTab = ConvertTabPage
            Case 6
                TransformerTabControl.SelectedTab = CopyTabPage
            Case 7
                TransformerTabControl.SelectedTab = AccumulateTabPage
            Case 8
                TransformerTabControl.SelectedTab = ANDTabPage
            Case 9
                TransformerTabControl.SelectedTab = ORTabPage
            Case 10
                TransformerTabControl.SelectedTab = BitShiftTabPage
                ' Guards against an empty direction, which the getter would otherwise pack as -1
                ' into bvBitOp.
                If DirectionComboBox.SelectedIndex = -1 Then
                    DirectionComboBox.SelectedIndex = 0
                End If
            Case 11
                TransformerTabControl.SelectedTab = SwapTabPage
                ' Ensures the getter always finds a checked swap button and writes a code from 4
                ' to 7.
                If Not Swap4RadioButton.Checked AndAlso Not Swap5RadioButton.Checked AndAlso Not Swap6RadioButton.Checked AndAlso Not Swap7RadioButton.Checked Then
                    Swap4RadioButton.Checked = True
                End If
        End Select
        ' Finish replaces Next on a parameter page; BackButton_Click reverses all three.
        BackButton.Visible = True
        NextButton.Visible = False
        FinishButton.Visible = True
    End Sub

    Private Sub BackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackButton.Click
        ' Returns to the first page without touching any values, so choosing the same function and
        ' pressing Next again keeps what was entered.
        TransformerTabControl.SelectedIndex = 0
        BackButton.Visible = False
        NextButton.Visible = True
        FinishButton.Visible = False
    End Sub

    Private Sub DebounceRecalcSecs(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebounceANumericUpDown.ValueChanged, DebounceBComboBox.SelectedIndexChanged
        ' Seconds = A × 10^(index - 1), so A 5 with index 0 gives 0.5 and with index 2 gives 50.
        DebounceSecondsTextBox.Text = CStr(CDbl(DebounceANumericUpDown.Value) * Math.Pow(10, DebounceBComboBox.SelectedIndex - 1))
    End Sub

    Private Sub FilterRecalcSecs(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterANumericUpDown.ValueChanged, FilterBComboBox.SelectedIndexChanged
        ' The exponent offset here is 3, not 1: A 250 with index 2 gives 250 × 0.1 = 25.
        FilterSecondsTextBox.Text = CStr(CDbl(FilterANumericUpDown.Value) * Math.Pow(10, FilterBComboBox.SelectedIndex - 3))
    End Sub

    Private Sub AccumulateRecalcSecs(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccumulateANumericUpDown.ValueChanged, AccumulateBComboBox.SelectedIndexChanged
        ' Same scale as Debounce: A 3 with index 1 gives 3.
        AccumulateSecondsTextBox.Text = CStr(CDbl(AccumulateANumericUpDown.Value) * Math.Pow(10, AccumulateBComboBox.SelectedIndex - 1))
    End Sub

    Private Sub ForceNumericValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles DebounceANumericUpDown.Validated, FilterANumericUpDown.Validated, AccumulateANumericUpDown.Validated, ConvertValueNumericUpDown.Validated, ValidateUpperNumericUpDown.Validated, ValidateLowerNumericUpDown.Validated, DebounceN1NumericUpDown.Validated, DebounceN0NumericUpDown.Validated
        ' The cast needs a NumericUpDown sender, which holds for every control in the Handles list
        ' above.
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        Dim v As Double = CDbl(nud.Value)
    End Sub

    Private Sub FunctionComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FunctionComboBox.SelectedIndexChanged
        ' Pass uses no source, so both source lists are cleared and locked and the dialog can
        ' finish from this step.
        If FunctionComboBox.SelectedIndex = 0 Then
            ' Disable source selections for the "Pass" function
            SourceModuleComboBox.SelectedIndex = -1
            SourceModuleComboBox.Enabled = False
            SourcePortComboBox.SelectedIndex = -1
            SourcePortComboBox.Enabled = False
            NextButton.Visible = False
            FinishButton.Visible = True
        Else
            SourceModuleComboBox.Enabled = True
            SourcePortComboBox.Enabled = True
            NextButton.Visible = True
            FinishButton.Visible = False
        End If
    End Sub

    Private Sub ValidateSignedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidateSignedCheckBox.CheckedChanged
        ' Signed limits -32 to 31 and unsigned 0 to 63 match the six-bit bounds of bvValidateUpper
        ' and bvValidateLower. When the range narrows, the NumericUpDown moves its value into
        ' range, so an unsigned 50 becomes 31 on checking Signed, and -10 becomes 0 on unchecking.
        If ValidateSignedCheckBox.Checked Then
            ValidateUpperNumericUpDown.Maximum = 31
            ValidateLowerNumericUpDown.Maximum = 31
            ValidateUpperNumericUpDown.Minimum = -32
            ValidateLowerNumericUpDown.Minimum = -32
        Else
            ValidateUpperNumericUpDown.Maximum = 63
            ValidateLowerNumericUpDown.Maximum = 63
            ValidateUpperNumericUpDown.Minimum = 0
            ValidateLowerNumericUpDown.Minimum = 0
        End If
        Dim v As Double
        v = ValidateUpperNumericUpDown.Value
        v = ValidateLowerNumericUpDown.Value
    End Sub

    Private Sub ConvertSignedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertSignedCheckBox.CheckedChanged
        If ConvertSignedCheckBox.Checked Then
            ' Twelve-bit limits matching bvConvertValue, 23 to 12: -2048 to 2047 signed, 0 to 4095
            ' unsigned.
            ConvertValueNumericUpDown.Maximum = 2047
            ConvertValueNumericUpDown.Minimum = -2048
        Else
            ConvertValueNumericUpDown.Maximum = 4095
            ConvertValueNumericUpDown.Minimum = 0
        End If
        Dim v As Double
        v = ConvertValueNumericUpDown.Value
    End Sub

    Private Sub SourceModuleComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SourceModuleComboBox.SelectedIndexChanged
        Dim i As Integer = SourceModuleComboBox.SelectedIndex
        If i <> -1 Then
            ' Clearing the items also drops the port selection to -1, so Next stays disabled until
            ' a port of the new module is picked. When the module is cleared to -1 the old port
            ' list stays in place.
            SourcePortComboBox.Items.Clear()
            SourcePortComboBox.Items.AddRange(Configuration.CPortDescription.PortDescription(i))
        End If
        ' Next needs both a module and a port; the same rule is repeated in
        ' SourcePortComboBox_SelectedIndexChanged.
        NextButton.Enabled = (SourceModuleComboBox.SelectedIndex <> -1 AndAlso SourcePortComboBox.SelectedIndex <> -1)
    End Sub

    Private Sub SourcePortComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SourcePortComboBox.SelectedIndexChanged
        NextButton.Enabled = (SourceModuleComboBox.SelectedIndex <> -1 AndAlso SourcePortComboBox.SelectedIndex <> -1)
    End Sub

    Private Sub AccumulatePeriodicRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccumulatePeriodicRadioButton.CheckedChanged
        AccumulateANumericUpDown.Enabled = AccumulatePeriodicRadioButton.Checked
        AccumulateBComboBox.Enabled = AccumulatePeriodicRadioButton.Checked
    End Sub

    Private Sub CopyModuleComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyModuleComboBox.SelectedIndexChanged
        ' Read before Items.Clear, which resets the selection, so the same port index is picked
        ' again in the new module's list.
        Dim PortIndex As Integer = CopyPortComboBox.SelectedIndex
        CopyPortComboBox.Items.Clear()
        Dim ModuleIndex As Integer = CopyModuleComboBox.SelectedIndex
        If ModuleIndex <> -1 Then
            CopyPortComboBox.Items.AddRange(Configuration.CPortDescription.PortDescription(ModuleIndex))
        End If
        ' When no port was chosen yet, the first port is selected so the getter never packs -1
        ' into bvCopyPort.
        If PortIndex >= 0 Then
            CopyPortComboBox.SelectedIndex = PortIndex
        Else
            CopyPortComboBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub AndModulComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AndModuleComboBox.SelectedIndexChanged
        ' Same as CopyModuleComboBox_SelectedIndexChanged for the AND page: keeps the previous
        ' port index across a module change, or picks the first port.
        Dim PortIndex As Integer = AndPortComboBox.SelectedIndex
        AndPortComboBox.Items.Clear()
        Dim ModuleIndex As Integer = AndModuleComboBox.SelectedIndex
        If ModuleIndex <> -1 Then
            AndPortComboBox.Items.AddRange(Configuration.CPortDescription.PortDescription(ModuleIndex))
        End If
        If PortIndex >= 0 Then
            AndPortComboBox.SelectedIndex = PortIndex
        Else
            AndPortComboBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub ORModuleComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ORModuleComboBox.SelectedIndexChanged
        ' Same as the Copy and AND handlers, for the OR page's port list.
        Dim PortIndex As Integer = ORPortComboBox.SelectedIndex
        ORPortComboBox.Items.Clear()
        Dim ModuleIndex As Integer = ORModuleComboBox.SelectedIndex
        If ModuleIndex <> -1 Then
            ORPortComboBox.Items.AddRange(Configuration.CPortDescription.PortDescription(ModuleIndex))
        End If
        If PortIndex >= 0 Then
            ORPortComboBox.SelectedIndex = PortIndex
        Else
            ORPortComboBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub BitsNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BitsNumericUpDown.ValueChanged

    End Sub
End Class
