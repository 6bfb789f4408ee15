<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTransformerEditorForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TransformerTabControl As System.Windows.Forms.TabControl
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents BackButton As System.Windows.Forms.Button
    Friend WithEvents FunctionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FinishButton As System.Windows.Forms.Button
    Friend WithEvents SourceModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LatchReleaseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LatchRisingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LatchFallingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DebounceN1NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents DebounceN0NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents DebounceSecondsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DebounceBComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DebounceANumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents TypeTabPage As System.Windows.Forms.TabPage
    Friend WithEvents LatchTabPage As System.Windows.Forms.TabPage
    Friend WithEvents DebounceTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FilterTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ValidateTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ConvertTabPage As System.Windows.Forms.TabPage
    Friend WithEvents CopyTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FilterBComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FilterANumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ConvertSignedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ConvertValueNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ConvertTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ValidateLowerNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ValidateUpperNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ValidateSignedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ValidatePolarity1RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ValidatePolarity0RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CopyActiveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CopyModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FilterSecondsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AccumulateTabPage As System.Windows.Forms.TabPage
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents AccumulateSecondsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents AccumulateBComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AccumulateANumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents AccumulateReadRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents AccumulateWriteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents AccumulatePeriodicRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents AccumulateAllowOverflowCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AccumulateResetOnReadCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SourcePortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ANDTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents AndPortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents AndModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ORTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents ORPortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ORModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BitShiftTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents BitsNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents DirectionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents SwapTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Swap7RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Swap6RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Swap5RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Swap4RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CopyPortComboBox As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FunctionComboBox = New System.Windows.Forms.ComboBox
        Me.NextButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SourceModuleComboBox = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SourcePortComboBox = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BackButton = New System.Windows.Forms.Button
        Me.TransformerTabControl = New System.Windows.Forms.TabControl
        Me.TypeTabPage = New System.Windows.Forms.TabPage
        Me.ConvertTabPage = New System.Windows.Forms.TabPage
        Me.ConvertSignedCheckBox = New System.Windows.Forms.CheckBox
        Me.ConvertValueNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.ConvertTypeComboBox = New System.Windows.Forms.ComboBox
        Me.FilterTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.FilterSecondsTextBox = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.FilterBComboBox = New System.Windows.Forms.ComboBox
        Me.FilterANumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.AccumulateTabPage = New System.Windows.Forms.TabPage
        Me.AccumulateAllowOverflowCheckBox = New System.Windows.Forms.CheckBox
        Me.AccumulateReadRadioButton = New System.Windows.Forms.RadioButton
        Me.Label22 = New System.Windows.Forms.Label
        Me.AccumulateSecondsTextBox = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.AccumulateBComboBox = New System.Windows.Forms.ComboBox
        Me.AccumulateANumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.AccumulateWriteRadioButton = New System.Windows.Forms.RadioButton
        Me.AccumulatePeriodicRadioButton = New System.Windows.Forms.RadioButton
        Me.AccumulateResetOnReadCheckBox = New System.Windows.Forms.CheckBox
        Me.CopyTabPage = New System.Windows.Forms.TabPage
        Me.CopyActiveCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.CopyPortComboBox = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.CopyModuleComboBox = New System.Windows.Forms.ComboBox
        Me.LatchTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LatchRisingCheckBox = New System.Windows.Forms.CheckBox
        Me.LatchFallingCheckBox = New System.Windows.Forms.CheckBox
        Me.LatchReleaseCheckBox = New System.Windows.Forms.CheckBox
        Me.ValidateTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ValidateLowerNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.ValidateUpperNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.ValidateSignedCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ValidatePolarity1RadioButton = New System.Windows.Forms.RadioButton
        Me.ValidatePolarity0RadioButton = New System.Windows.Forms.RadioButton
        Me.DebounceTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.DebounceN1NumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.DebounceN0NumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.DebounceSecondsTextBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.DebounceBComboBox = New System.Windows.Forms.ComboBox
        Me.DebounceANumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.ANDTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.AndPortComboBox = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.AndModuleComboBox = New System.Windows.Forms.ComboBox
        Me.ORTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.ORPortComboBox = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.ORModuleComboBox = New System.Windows.Forms.ComboBox
        Me.BitShiftTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.BitsNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.DirectionComboBox = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.SwapTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Swap7RadioButton = New System.Windows.Forms.RadioButton
        Me.Swap6RadioButton = New System.Windows.Forms.RadioButton
        Me.Swap5RadioButton = New System.Windows.Forms.RadioButton
        Me.Swap4RadioButton = New System.Windows.Forms.RadioButton
        Me.FinishButton = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TransformerTabControl.SuspendLayout()
        Me.TypeTabPage.SuspendLayout()
        Me.ConvertTabPage.SuspendLayout()
        CType(Me.ConvertValueNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterTabPage.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.FilterANumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AccumulateTabPage.SuspendLayout()
        CType(Me.AccumulateANumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CopyTabPage.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.LatchTabPage.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ValidateTabPage.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.ValidateLowerNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidateUpperNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.DebounceTabPage.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DebounceN1NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DebounceN0NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DebounceANumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ANDTabPage.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.ORTabPage.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.BitShiftTabPage.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.BitsNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SwapTabPage.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.SuspendLayout()
        '
        'FunctionComboBox
        '
        Me.FunctionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FunctionComboBox.ItemHeight = 13
        Me.FunctionComboBox.Items.AddRange(New Object() {"None", "Latch", "Debounce", "Filter", "Validate", "Convert", "Copy", "Accumulate", "Bit AND", "Bit OR", "Bit Shift", "Bit Swap"})
        Me.FunctionComboBox.Location = New System.Drawing.Point(80, 24)
        Me.FunctionComboBox.MaxDropDownItems = 12
        Me.FunctionComboBox.Name = "FunctionComboBox"
        Me.FunctionComboBox.Size = New System.Drawing.Size(104, 21)
        Me.FunctionComboBox.TabIndex = 1
        '
        'NextButton
        '
        Me.NextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NextButton.Enabled = False
        Me.NextButton.Location = New System.Drawing.Point(224, 224)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(75, 23)
        Me.NextButton.TabIndex = 4
        Me.NextButton.Text = "Next >"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Module:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Port:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SourceModuleComboBox
        '
        Me.SourceModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SourceModuleComboBox.Enabled = False
        Me.SourceModuleComboBox.Location = New System.Drawing.Point(80, 24)
        Me.SourceModuleComboBox.Name = "SourceModuleComboBox"
        Me.SourceModuleComboBox.Size = New System.Drawing.Size(151, 21)
        Me.SourceModuleComboBox.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SourcePortComboBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.SourceModuleComboBox)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(280, 88)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data Source"
        '
        'SourcePortComboBox
        '
        Me.SourcePortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SourcePortComboBox.Location = New System.Drawing.Point(80, 56)
        Me.SourcePortComboBox.Name = "SourcePortComboBox"
        Me.SourcePortComboBox.Size = New System.Drawing.Size(151, 21)
        Me.SourcePortComboBox.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.FunctionComboBox)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(280, 64)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Transformer Function"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Type:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BackButton
        '
        Me.BackButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BackButton.Location = New System.Drawing.Point(136, 224)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(75, 23)
        Me.BackButton.TabIndex = 2
        Me.BackButton.Text = "< Back"
        Me.BackButton.Visible = False
        '
        'TransformerTabControl
        '
        Me.TransformerTabControl.Controls.Add(Me.TypeTabPage)
        Me.TransformerTabControl.Controls.Add(Me.ConvertTabPage)
        Me.TransformerTabControl.Controls.Add(Me.FilterTabPage)
        Me.TransformerTabControl.Controls.Add(Me.AccumulateTabPage)
        Me.TransformerTabControl.Controls.Add(Me.CopyTabPage)
        Me.TransformerTabControl.Controls.Add(Me.LatchTabPage)
        Me.TransformerTabControl.Controls.Add(Me.ValidateTabPage)
        Me.TransformerTabControl.Controls.Add(Me.DebounceTabPage)
        Me.TransformerTabControl.Controls.Add(Me.ANDTabPage)
        Me.TransformerTabControl.Controls.Add(Me.ORTabPage)
        Me.TransformerTabControl.Controls.Add(Me.BitShiftTabPage)
        Me.TransformerTabControl.Controls.Add(Me.SwapTabPage)
        Me.TransformerTabControl.Location = New System.Drawing.Point(0, 8)
        Me.TransformerTabControl.Name = "TransformerTabControl"
        Me.TransformerTabControl.SelectedIndex = 0
        Me.TransformerTabControl.Size = New System.Drawing.Size(304, 208)
        Me.TransformerTabControl.TabIndex = 0
        Me.TransformerTabControl.TabStop = False
        '
        'TypeTabPage
        '
        Me.TypeTabPage.Controls.Add(Me.GroupBox1)
        Me.TypeTabPage.Controls.Add(Me.GroupBox2)
        Me.TypeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.TypeTabPage.Name = "TypeTabPage"
        Me.TypeTabPage.Size = New System.Drawing.Size(296, 182)
        Me.TypeTabPage.TabIndex = 0
        Me.TypeTabPage.Text = "Type"
        '
        'ConvertTabPage
        '
        Me.ConvertTabPage.Controls.Add(Me.ConvertSignedCheckBox)
        Me.ConvertTabPage.Controls.Add(Me.ConvertValueNumericUpDown)
        Me.ConvertTabPage.Controls.Add(Me.Label14)
        Me.ConvertTabPage.Controls.Add(Me.Label15)
        Me.ConvertTabPage.Controls.Add(Me.ConvertTypeComboBox)
        Me.ConvertTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ConvertTabPage.Name = "ConvertTabPage"
        Me.ConvertTabPage.Size = New System.Drawing.Size(296, 182)
        Me.ConvertTabPage.TabIndex = 5
        Me.ConvertTabPage.Text = "Convert"
        '
        'ConvertSignedCheckBox
        '
        Me.ConvertSignedCheckBox.Location = New System.Drawing.Point(16, 80)
        Me.ConvertSignedCheckBox.Name = "ConvertSignedCheckBox"
        Me.ConvertSignedCheckBox.Size = New System.Drawing.Size(168, 24)
        Me.ConvertSignedCheckBox.TabIndex = 4
        Me.ConvertSignedCheckBox.Text = "Use signed arithmetic"
        '
        'ConvertValueNumericUpDown
        '
        Me.ConvertValueNumericUpDown.Location = New System.Drawing.Point(96, 56)
        Me.ConvertValueNumericUpDown.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.ConvertValueNumericUpDown.Name = "ConvertValueNumericUpDown"
        Me.ConvertValueNumericUpDown.Size = New System.Drawing.Size(56, 20)
        Me.ConvertValueNumericUpDown.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 16)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Value:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(16, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Conversion:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ConvertTypeComboBox
        '
        Me.ConvertTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ConvertTypeComboBox.Items.AddRange(New Object() {"Add", "Divide by", "Multiply by"})
        Me.ConvertTypeComboBox.Location = New System.Drawing.Point(96, 24)
        Me.ConvertTypeComboBox.Name = "ConvertTypeComboBox"
        Me.ConvertTypeComboBox.Size = New System.Drawing.Size(80, 21)
        Me.ConvertTypeComboBox.TabIndex = 1
        '
        'FilterTabPage
        '
        Me.FilterTabPage.Controls.Add(Me.GroupBox9)
        Me.FilterTabPage.Location = New System.Drawing.Point(4, 22)
        Me.FilterTabPage.Name = "FilterTabPage"
        Me.FilterTabPage.Size = New System.Drawing.Size(296, 182)
        Me.FilterTabPage.TabIndex = 3
        Me.FilterTabPage.Text = "Filter"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label19)
        Me.GroupBox9.Controls.Add(Me.FilterSecondsTextBox)
        Me.GroupBox9.Controls.Add(Me.Label20)
        Me.GroupBox9.Controls.Add(Me.Label21)
        Me.GroupBox9.Controls.Add(Me.FilterBComboBox)
        Me.GroupBox9.Controls.Add(Me.FilterANumericUpDown)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(280, 64)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Filter Response Time"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(232, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "secs"
        '
        'FilterSecondsTextBox
        '
        Me.FilterSecondsTextBox.Location = New System.Drawing.Point(168, 32)
        Me.FilterSecondsTextBox.Name = "FilterSecondsTextBox"
        Me.FilterSecondsTextBox.ReadOnly = True
        Me.FilterSecondsTextBox.Size = New System.Drawing.Size(56, 20)
        Me.FilterSecondsTextBox.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(152, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "="
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(72, 34)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "X"
        '
        'FilterBComboBox
        '
        Me.FilterBComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterBComboBox.Items.AddRange(New Object() {"0.001", "0.01", "0.1", "1", "10", "100", "1000", "10000"})
        Me.FilterBComboBox.Location = New System.Drawing.Point(88, 32)
        Me.FilterBComboBox.Name = "FilterBComboBox"
        Me.FilterBComboBox.Size = New System.Drawing.Size(64, 21)
        Me.FilterBComboBox.TabIndex = 2
        '
        'FilterANumericUpDown
        '
        Me.FilterANumericUpDown.Location = New System.Drawing.Point(16, 32)
        Me.FilterANumericUpDown.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.FilterANumericUpDown.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.FilterANumericUpDown.Name = "FilterANumericUpDown"
        Me.FilterANumericUpDown.Size = New System.Drawing.Size(48, 20)
        Me.FilterANumericUpDown.TabIndex = 0
        Me.FilterANumericUpDown.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'AccumulateTabPage
        '
        Me.AccumulateTabPage.Controls.Add(Me.AccumulateAllowOverflowCheckBox)
        Me.AccumulateTabPage.Controls.Add(Me.AccumulateReadRadioButton)
        Me.AccumulateTabPage.Controls.Add(Me.Label22)
        Me.AccumulateTabPage.Controls.Add(Me.AccumulateSecondsTextBox)
        Me.AccumulateTabPage.Controls.Add(Me.Label23)
        Me.AccumulateTabPage.Controls.Add(Me.Label24)
        Me.AccumulateTabPage.Controls.Add(Me.AccumulateBComboBox)
        Me.AccumulateTabPage.Controls.Add(Me.AccumulateANumericUpDown)
        Me.AccumulateTabPage.Controls.Add(Me.AccumulateWriteRadioButton)
        Me.AccumulateTabPage.Controls.Add(Me.AccumulatePeriodicRadioButton)
        Me.AccumulateTabPage.Controls.Add(Me.AccumulateResetOnReadCheckBox)
        Me.AccumulateTabPage.Location = New System.Drawing.Point(4, 22)
        Me.AccumulateTabPage.Name = "AccumulateTabPage"
        Me.AccumulateTabPage.Size = New System.Drawing.Size(296, 182)
        Me.AccumulateTabPage.TabIndex = 7
        Me.AccumulateTabPage.Text = "Accumulate"
        '
        'AccumulateAllowOverflowCheckBox
        '
        Me.AccumulateAllowOverflowCheckBox.Location = New System.Drawing.Point(16, 120)
        Me.AccumulateAllowOverflowCheckBox.Name = "AccumulateAllowOverflowCheckBox"
        Me.AccumulateAllowOverflowCheckBox.Size = New System.Drawing.Size(248, 24)
        Me.AccumulateAllowOverflowCheckBox.TabIndex = 0
        Me.AccumulateAllowOverflowCheckBox.Text = "Allow accumulator to overflow"
        '
        'AccumulateReadRadioButton
        '
        Me.AccumulateReadRadioButton.Location = New System.Drawing.Point(16, 32)
        Me.AccumulateReadRadioButton.Name = "AccumulateReadRadioButton"
        Me.AccumulateReadRadioButton.Size = New System.Drawing.Size(256, 24)
        Me.AccumulateReadRadioButton.TabIndex = 0
        Me.AccumulateReadRadioButton.Text = "Accumulate on read"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(248, 90)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "secs"
        '
        'AccumulateSecondsTextBox
        '
        Me.AccumulateSecondsTextBox.Location = New System.Drawing.Point(184, 88)
        Me.AccumulateSecondsTextBox.Name = "AccumulateSecondsTextBox"
        Me.AccumulateSecondsTextBox.ReadOnly = True
        Me.AccumulateSecondsTextBox.Size = New System.Drawing.Size(56, 20)
        Me.AccumulateSecondsTextBox.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(168, 90)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 13)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "="
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(78, 90)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "X"
        '
        'AccumulateBComboBox
        '
        Me.AccumulateBComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AccumulateBComboBox.Items.AddRange(New Object() {"0.1", "1", "10", "100", "1000", "10000", "100000", "1000000"})
        Me.AccumulateBComboBox.Location = New System.Drawing.Point(96, 88)
        Me.AccumulateBComboBox.Name = "AccumulateBComboBox"
        Me.AccumulateBComboBox.Size = New System.Drawing.Size(72, 21)
        Me.AccumulateBComboBox.TabIndex = 7
        '
        'AccumulateANumericUpDown
        '
        Me.AccumulateANumericUpDown.Location = New System.Drawing.Point(32, 88)
        Me.AccumulateANumericUpDown.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.AccumulateANumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AccumulateANumericUpDown.Name = "AccumulateANumericUpDown"
        Me.AccumulateANumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.AccumulateANumericUpDown.TabIndex = 3
        Me.AccumulateANumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'AccumulateWriteRadioButton
        '
        Me.AccumulateWriteRadioButton.Location = New System.Drawing.Point(16, 8)
        Me.AccumulateWriteRadioButton.Name = "AccumulateWriteRadioButton"
        Me.AccumulateWriteRadioButton.Size = New System.Drawing.Size(256, 24)
        Me.AccumulateWriteRadioButton.TabIndex = 1
        Me.AccumulateWriteRadioButton.Text = "Accumulate on writing -1"
        '
        'AccumulatePeriodicRadioButton
        '
        Me.AccumulatePeriodicRadioButton.Location = New System.Drawing.Point(16, 56)
        Me.AccumulatePeriodicRadioButton.Name = "AccumulatePeriodicRadioButton"
        Me.AccumulatePeriodicRadioButton.Size = New System.Drawing.Size(256, 24)
        Me.AccumulatePeriodicRadioButton.TabIndex = 2
        Me.AccumulatePeriodicRadioButton.Text = "Accumulate every:"
        '
        'AccumulateResetOnReadCheckBox
        '
        Me.AccumulateResetOnReadCheckBox.Location = New System.Drawing.Point(16, 144)
        Me.AccumulateResetOnReadCheckBox.Name = "AccumulateResetOnReadCheckBox"
        Me.AccumulateResetOnReadCheckBox.Size = New System.Drawing.Size(248, 24)
        Me.AccumulateResetOnReadCheckBox.TabIndex = 1
        Me.AccumulateResetOnReadCheckBox.Text = "Reset accumulator to zero when read"
        '
        'CopyTabPage
        '
        Me.CopyTabPage.Controls.Add(Me.CopyActiveCheckBox)
        Me.CopyTabPage.Controls.Add(Me.GroupBox8)
        Me.CopyTabPage.Location = New System.Drawing.Point(4, 22)
        Me.CopyTabPage.Name = "CopyTabPage"
        Me.CopyTabPage.Size = New System.Drawing.Size(296, 182)
        Me.CopyTabPage.TabIndex = 6
        Me.CopyTabPage.Text = "Copy"
        '
        'CopyActiveCheckBox
        '
        Me.CopyActiveCheckBox.Location = New System.Drawing.Point(16, 104)
        Me.CopyActiveCheckBox.Name = "CopyActiveCheckBox"
        Me.CopyActiveCheckBox.Size = New System.Drawing.Size(224, 24)
        Me.CopyActiveCheckBox.TabIndex = 1
        Me.CopyActiveCheckBox.Text = "Automatically copy data periodically"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CopyPortComboBox)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.CopyModuleComboBox)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(280, 88)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Copy to Destination"
        '
        'CopyPortComboBox
        '
        Me.CopyPortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CopyPortComboBox.Location = New System.Drawing.Point(80, 56)
        Me.CopyPortComboBox.Name = "CopyPortComboBox"
        Me.CopyPortComboBox.Size = New System.Drawing.Size(151, 21)
        Me.CopyPortComboBox.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(24, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Module:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(24, 58)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 16)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Port:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CopyModuleComboBox
        '
        Me.CopyModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CopyModuleComboBox.Location = New System.Drawing.Point(80, 24)
        Me.CopyModuleComboBox.Name = "CopyModuleComboBox"
        Me.CopyModuleComboBox.Size = New System.Drawing.Size(151, 21)
        Me.CopyModuleComboBox.TabIndex = 1
        '
        'LatchTabPage
        '
        Me.LatchTabPage.Controls.Add(Me.GroupBox3)
        Me.LatchTabPage.Controls.Add(Me.LatchReleaseCheckBox)
        Me.LatchTabPage.Location = New System.Drawing.Point(4, 22)
        Me.LatchTabPage.Name = "LatchTabPage"
        Me.LatchTabPage.Size = New System.Drawing.Size(296, 182)
        Me.LatchTabPage.TabIndex = 1
        Me.LatchTabPage.Text = "Latch"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LatchRisingCheckBox)
        Me.GroupBox3.Controls.Add(Me.LatchFallingCheckBox)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(280, 104)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Latch"
        '
        'LatchRisingCheckBox
        '
        Me.LatchRisingCheckBox.Location = New System.Drawing.Point(16, 32)
        Me.LatchRisingCheckBox.Name = "LatchRisingCheckBox"
        Me.LatchRisingCheckBox.Size = New System.Drawing.Size(160, 16)
        Me.LatchRisingCheckBox.TabIndex = 0
        Me.LatchRisingCheckBox.Text = "On 0 to 1 transition"
        '
        'LatchFallingCheckBox
        '
        Me.LatchFallingCheckBox.Location = New System.Drawing.Point(16, 64)
        Me.LatchFallingCheckBox.Name = "LatchFallingCheckBox"
        Me.LatchFallingCheckBox.Size = New System.Drawing.Size(160, 16)
        Me.LatchFallingCheckBox.TabIndex = 1
        Me.LatchFallingCheckBox.Text = "On 1 to 0 transition"
        '
        'LatchReleaseCheckBox
        '
        Me.LatchReleaseCheckBox.Location = New System.Drawing.Point(16, 120)
        Me.LatchReleaseCheckBox.Name = "LatchReleaseCheckBox"
        Me.LatchReleaseCheckBox.Size = New System.Drawing.Size(216, 24)
        Me.LatchReleaseCheckBox.TabIndex = 1
        Me.LatchReleaseCheckBox.Text = "Automatically release latch when read"
        '
        'ValidateTabPage
        '
        Me.ValidateTabPage.Controls.Add(Me.GroupBox6)
        Me.ValidateTabPage.Controls.Add(Me.GroupBox7)
        Me.ValidateTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ValidateTabPage.Name = "ValidateTabPage"
        Me.ValidateTabPage.Size = New System.Drawing.Size(296, 182)
        Me.ValidateTabPage.TabIndex = 4
        Me.ValidateTabPage.Text = "Validate"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ValidateLowerNumericUpDown)
        Me.GroupBox6.Controls.Add(Me.ValidateUpperNumericUpDown)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.ValidateSignedCheckBox)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(280, 88)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Validation Limits"
        '
        'ValidateLowerNumericUpDown
        '
        Me.ValidateLowerNumericUpDown.Location = New System.Drawing.Point(64, 56)
        Me.ValidateLowerNumericUpDown.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.ValidateLowerNumericUpDown.Name = "ValidateLowerNumericUpDown"
        Me.ValidateLowerNumericUpDown.Size = New System.Drawing.Size(48, 20)
        Me.ValidateLowerNumericUpDown.TabIndex = 3
        '
        'ValidateUpperNumericUpDown
        '
        Me.ValidateUpperNumericUpDown.Location = New System.Drawing.Point(64, 24)
        Me.ValidateUpperNumericUpDown.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.ValidateUpperNumericUpDown.Name = "ValidateUpperNumericUpDown"
        Me.ValidateUpperNumericUpDown.Size = New System.Drawing.Size(48, 20)
        Me.ValidateUpperNumericUpDown.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Upper:"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 16)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Lower:"
        '
        'ValidateSignedCheckBox
        '
        Me.ValidateSignedCheckBox.Location = New System.Drawing.Point(128, 32)
        Me.ValidateSignedCheckBox.Name = "ValidateSignedCheckBox"
        Me.ValidateSignedCheckBox.Size = New System.Drawing.Size(144, 24)
        Me.ValidateSignedCheckBox.TabIndex = 4
        Me.ValidateSignedCheckBox.Text = "Use signed arithmetic"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ValidatePolarity1RadioButton)
        Me.GroupBox7.Controls.Add(Me.ValidatePolarity0RadioButton)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(280, 72)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Polarity"
        '
        'ValidatePolarity1RadioButton
        '
        Me.ValidatePolarity1RadioButton.Location = New System.Drawing.Point(16, 40)
        Me.ValidatePolarity1RadioButton.Name = "ValidatePolarity1RadioButton"
        Me.ValidatePolarity1RadioButton.Size = New System.Drawing.Size(176, 24)
        Me.ValidatePolarity1RadioButton.TabIndex = 1
        Me.ValidatePolarity1RadioButton.Text = "Return 1 when outside limits"
        '
        'ValidatePolarity0RadioButton
        '
        Me.ValidatePolarity0RadioButton.Location = New System.Drawing.Point(16, 16)
        Me.ValidatePolarity0RadioButton.Name = "ValidatePolarity0RadioButton"
        Me.ValidatePolarity0RadioButton.Size = New System.Drawing.Size(176, 24)
        Me.ValidatePolarity0RadioButton.TabIndex = 0
        Me.ValidatePolarity0RadioButton.Text = "Return 1 when inside limits"
        '
        'DebounceTabPage
        '
        Me.DebounceTabPage.Controls.Add(Me.GroupBox4)
        Me.DebounceTabPage.Controls.Add(Me.GroupBox5)
        Me.DebounceTabPage.Location = New System.Drawing.Point(4, 22)
        Me.DebounceTabPage.Name = "DebounceTabPage"
        Me.DebounceTabPage.Size = New System.Drawing.Size(296, 182)
        Me.DebounceTabPage.TabIndex = 2
        Me.DebounceTabPage.Text = "Debounce"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.DebounceN1NumericUpDown)
        Me.GroupBox4.Controls.Add(Me.DebounceN0NumericUpDown)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(280, 96)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Stability"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(158, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "% of samples are 1"
        '
        'DebounceN1NumericUpDown
        '
        Me.DebounceN1NumericUpDown.Location = New System.Drawing.Point(104, 24)
        Me.DebounceN1NumericUpDown.Minimum = New Decimal(New Integer() {85, 0, 0, 0})
        Me.DebounceN1NumericUpDown.Name = "DebounceN1NumericUpDown"
        Me.DebounceN1NumericUpDown.Size = New System.Drawing.Size(48, 20)
        Me.DebounceN1NumericUpDown.TabIndex = 8
        Me.DebounceN1NumericUpDown.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'DebounceN0NumericUpDown
        '
        Me.DebounceN0NumericUpDown.Location = New System.Drawing.Point(104, 56)
        Me.DebounceN0NumericUpDown.Minimum = New Decimal(New Integer() {85, 0, 0, 0})
        Me.DebounceN0NumericUpDown.Name = "DebounceN0NumericUpDown"
        Me.DebounceN0NumericUpDown.Size = New System.Drawing.Size(48, 20)
        Me.DebounceN0NumericUpDown.TabIndex = 11
        Me.DebounceN0NumericUpDown.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(158, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "% of samples are 0"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Change to 1 when"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Change to 0 when"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.DebounceSecondsTextBox)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.DebounceBComboBox)
        Me.GroupBox5.Controls.Add(Me.DebounceANumericUpDown)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(280, 64)
        Me.GroupBox5.TabIndex = 17
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Debounce Time"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(232, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "secs"
        '
        'DebounceSecondsTextBox
        '
        Me.DebounceSecondsTextBox.Location = New System.Drawing.Point(168, 32)
        Me.DebounceSecondsTextBox.Name = "DebounceSecondsTextBox"
        Me.DebounceSecondsTextBox.ReadOnly = True
        Me.DebounceSecondsTextBox.Size = New System.Drawing.Size(56, 20)
        Me.DebounceSecondsTextBox.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(153, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "="
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(61, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "X"
        '
        'DebounceBComboBox
        '
        Me.DebounceBComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DebounceBComboBox.Items.AddRange(New Object() {"0.1", "1", "10", "100", "1000", "10000", "100000", "1000000"})
        Me.DebounceBComboBox.Location = New System.Drawing.Point(80, 32)
        Me.DebounceBComboBox.Name = "DebounceBComboBox"
        Me.DebounceBComboBox.Size = New System.Drawing.Size(72, 21)
        Me.DebounceBComboBox.TabIndex = 8
        '
        'DebounceANumericUpDown
        '
        Me.DebounceANumericUpDown.Location = New System.Drawing.Point(16, 32)
        Me.DebounceANumericUpDown.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.DebounceANumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DebounceANumericUpDown.Name = "DebounceANumericUpDown"
        Me.DebounceANumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.DebounceANumericUpDown.TabIndex = 7
        Me.DebounceANumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ANDTabPage
        '
        Me.ANDTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.ANDTabPage.Controls.Add(Me.GroupBox10)
        Me.ANDTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ANDTabPage.Name = "ANDTabPage"
        Me.ANDTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ANDTabPage.Size = New System.Drawing.Size(296, 182)
        Me.ANDTabPage.TabIndex = 8
        Me.ANDTabPage.Text = "AND"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.AndPortComboBox)
        Me.GroupBox10.Controls.Add(Me.Label4)
        Me.GroupBox10.Controls.Add(Me.Label18)
        Me.GroupBox10.Controls.Add(Me.AndModuleComboBox)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(280, 95)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Bit AND with Destination "
        '
        'AndPortComboBox
        '
        Me.AndPortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AndPortComboBox.Location = New System.Drawing.Point(80, 56)
        Me.AndPortComboBox.Name = "AndPortComboBox"
        Me.AndPortComboBox.Size = New System.Drawing.Size(151, 21)
        Me.AndPortComboBox.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Module:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(24, 58)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 16)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Port:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AndModuleComboBox
        '
        Me.AndModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AndModuleComboBox.Location = New System.Drawing.Point(80, 24)
        Me.AndModuleComboBox.Name = "AndModuleComboBox"
        Me.AndModuleComboBox.Size = New System.Drawing.Size(151, 21)
        Me.AndModuleComboBox.TabIndex = 1
        '
        'ORTabPage
        '
        Me.ORTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.ORTabPage.Controls.Add(Me.GroupBox11)
        Me.ORTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ORTabPage.Name = "ORTabPage"
        Me.ORTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ORTabPage.Size = New System.Drawing.Size(296, 182)
        Me.ORTabPage.TabIndex = 9
        Me.ORTabPage.Text = "OR"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.ORPortComboBox)
        Me.GroupBox11.Controls.Add(Me.Label25)
        Me.GroupBox11.Controls.Add(Me.Label26)
        Me.GroupBox11.Controls.Add(Me.ORModuleComboBox)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(280, 95)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Bit OR with Destination"
        '
        'ORPortComboBox
        '
        Me.ORPortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ORPortComboBox.Location = New System.Drawing.Point(80, 56)
        Me.ORPortComboBox.Name = "ORPortComboBox"
        Me.ORPortComboBox.Size = New System.Drawing.Size(151, 21)
        Me.ORPortComboBox.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(24, 26)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 16)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Module:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(24, 58)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 16)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Port:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ORModuleComboBox
        '
        Me.ORModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ORModuleComboBox.Location = New System.Drawing.Point(80, 24)
        Me.ORModuleComboBox.Name = "ORModuleComboBox"
        Me.ORModuleComboBox.Size = New System.Drawing.Size(151, 21)
        Me.ORModuleComboBox.TabIndex = 1
        '
        'BitShiftTabPage
        '
        Me.BitShiftTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.BitShiftTabPage.Controls.Add(Me.GroupBox12)
        Me.BitShiftTabPage.Location = New System.Drawing.Point(4, 22)
        Me.BitShiftTabPage.Name = "BitShiftTabPage"
        Me.BitShiftTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.BitShiftTabPage.Size = New System.Drawing.Size(296, 182)
        Me.BitShiftTabPage.TabIndex = 10
        Me.BitShiftTabPage.Text = "Bit Shift"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label28)
        Me.GroupBox12.Controls.Add(Me.BitsNumericUpDown)
        Me.GroupBox12.Controls.Add(Me.DirectionComboBox)
        Me.GroupBox12.Controls.Add(Me.Label27)
        Me.GroupBox12.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(282, 97)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Bit Shift "
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(64, 61)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 13)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "Bits:"
        '
        'BitsNumericUpDown
        '
        Me.BitsNumericUpDown.Location = New System.Drawing.Point(100, 59)
        Me.BitsNumericUpDown.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.BitsNumericUpDown.Name = "BitsNumericUpDown"
        Me.BitsNumericUpDown.Size = New System.Drawing.Size(54, 20)
        Me.BitsNumericUpDown.TabIndex = 2
        '
        'DirectionComboBox
        '
        Me.DirectionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DirectionComboBox.FormattingEnabled = True
        Me.DirectionComboBox.Items.AddRange(New Object() {"Left", "Right"})
        Me.DirectionComboBox.Location = New System.Drawing.Point(100, 26)
        Me.DirectionComboBox.Name = "DirectionComboBox"
        Me.DirectionComboBox.Size = New System.Drawing.Size(54, 21)
        Me.DirectionComboBox.TabIndex = 1
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(39, 29)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(52, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Direction:"
        '
        'SwapTabPage
        '
        Me.SwapTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.SwapTabPage.Controls.Add(Me.GroupBox13)
        Me.SwapTabPage.Location = New System.Drawing.Point(4, 22)
        Me.SwapTabPage.Name = "SwapTabPage"
        Me.SwapTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SwapTabPage.Size = New System.Drawing.Size(296, 182)
        Me.SwapTabPage.TabIndex = 11
        Me.SwapTabPage.Text = "Swap"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Swap7RadioButton)
        Me.GroupBox13.Controls.Add(Me.Swap6RadioButton)
        Me.GroupBox13.Controls.Add(Me.Swap5RadioButton)
        Me.GroupBox13.Controls.Add(Me.Swap4RadioButton)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(285, 148)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Bit Swap"
        '
        'Swap7RadioButton
        '
        Me.Swap7RadioButton.AutoSize = True
        Me.Swap7RadioButton.Location = New System.Drawing.Point(15, 116)
        Me.Swap7RadioButton.Name = "Swap7RadioButton"
        Me.Swap7RadioButton.Size = New System.Drawing.Size(188, 17)
        Me.Swap7RadioButton.TabIndex = 11
        Me.Swap7RadioButton.TabStop = True
        Me.Swap7RadioButton.Text = "Input 0xABCD -=> Output 0xBADC"
        Me.Swap7RadioButton.UseVisualStyleBackColor = True
        '
        'Swap6RadioButton
        '
        Me.Swap6RadioButton.AutoSize = True
        Me.Swap6RadioButton.Location = New System.Drawing.Point(15, 87)
        Me.Swap6RadioButton.Name = "Swap6RadioButton"
        Me.Swap6RadioButton.Size = New System.Drawing.Size(188, 17)
        Me.Swap6RadioButton.TabIndex = 10
        Me.Swap6RadioButton.TabStop = True
        Me.Swap6RadioButton.Text = "Input 0xABCD -=> Output 0xCDAB"
        Me.Swap6RadioButton.UseVisualStyleBackColor = True
        '
        'Swap5RadioButton
        '
        Me.Swap5RadioButton.AutoSize = True
        Me.Swap5RadioButton.Location = New System.Drawing.Point(15, 58)
        Me.Swap5RadioButton.Name = "Swap5RadioButton"
        Me.Swap5RadioButton.Size = New System.Drawing.Size(188, 17)
        Me.Swap5RadioButton.TabIndex = 9
        Me.Swap5RadioButton.TabStop = True
        Me.Swap5RadioButton.Text = "Input 0xABCD -=> Output 0xDCBA"
        Me.Swap5RadioButton.UseVisualStyleBackColor = True
        '
        'Swap4RadioButton
        '
        Me.Swap4RadioButton.AutoSize = True
        Me.Swap4RadioButton.Location = New System.Drawing.Point(15, 29)
        Me.Swap4RadioButton.Name = "Swap4RadioButton"
        Me.Swap4RadioButton.Size = New System.Drawing.Size(186, 17)
        Me.Swap4RadioButton.TabIndex = 8
        Me.Swap4RadioButton.TabStop = True
        Me.Swap4RadioButton.Text = "Input 0xABCD -=> Output 0x00DC"
        Me.Swap4RadioButton.UseVisualStyleBackColor = True
        '
        'FinishButton
        '
        Me.FinishButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FinishButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.FinishButton.Location = New System.Drawing.Point(224, 224)
        Me.FinishButton.Name = "FinishButton"
        Me.FinishButton.Size = New System.Drawing.Size(75, 23)
        Me.FinishButton.TabIndex = 3
        Me.FinishButton.Text = "Finish"
        Me.FinishButton.Visible = False
        '
        'CTransformerEditorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(306, 256)
        Me.Controls.Add(Me.FinishButton)
        Me.Controls.Add(Me.TransformerTabControl)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.BackButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CTransformerEditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data Transformer"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TransformerTabControl.ResumeLayout(False)
        Me.TypeTabPage.ResumeLayout(False)
        Me.ConvertTabPage.ResumeLayout(False)
        CType(Me.ConvertValueNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilterTabPage.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.FilterANumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AccumulateTabPage.ResumeLayout(False)
        Me.AccumulateTabPage.PerformLayout()
        CType(Me.AccumulateANumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CopyTabPage.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.LatchTabPage.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ValidateTabPage.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.ValidateLowerNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidateUpperNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.DebounceTabPage.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DebounceN1NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DebounceN0NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.DebounceANumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ANDTabPage.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.ORTabPage.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.BitShiftTabPage.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.BitsNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SwapTabPage.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
