<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActionEditorForm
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

    Friend WithEvents FinishButton As System.Windows.Forms.Button
    Friend WithEvents BackButton As System.Windows.Forms.Button
    Friend WithEvents TypeTabPage As System.Windows.Forms.TabPage
    Friend WithEvents WriteTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ReadTabPage As System.Windows.Forms.TabPage
    Friend WithEvents CopyTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TypeNoneRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TypeWriteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TypeReadRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TypeCopyRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ChainCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents WritePortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents WriteModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CopySourcePortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CopySourceModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CopyDestinationPortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CopyDestinationModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents WriteBaseComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ReadPortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ReadModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ActionTabControl As System.Windows.Forms.TabControl
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents PollTabPage As System.Windows.Forms.TabPage
    Friend WithEvents SendMessageGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents PollAckCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PollAlarmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PollUpdateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PollImmediateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PollTransportComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PollLogCategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PollLogCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PollTransmitCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TypePollRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PollNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents WriteValueNumericUpDown As EllaNex.Parameters.HexNumericUpdown
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ActionTabControl = New System.Windows.Forms.TabControl
        Me.TypeTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChainCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TypePollRadioButton = New System.Windows.Forms.RadioButton
        Me.TypeCopyRadioButton = New System.Windows.Forms.RadioButton
        Me.TypeReadRadioButton = New System.Windows.Forms.RadioButton
        Me.TypeWriteRadioButton = New System.Windows.Forms.RadioButton
        Me.TypeNoneRadioButton = New System.Windows.Forms.RadioButton
        Me.PollTabPage = New System.Windows.Forms.TabPage
        Me.SendMessageGroupBox = New System.Windows.Forms.GroupBox
        Me.PollNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.PollTransportComboBox = New System.Windows.Forms.ComboBox
        Me.PollLogCategoryComboBox = New System.Windows.Forms.ComboBox
        Me.PollLogCheckBox = New System.Windows.Forms.CheckBox
        Me.PollTransmitCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.PollAckCheckBox = New System.Windows.Forms.CheckBox
        Me.PollAlarmCheckBox = New System.Windows.Forms.CheckBox
        Me.PollUpdateCheckBox = New System.Windows.Forms.CheckBox
        Me.PollImmediateCheckBox = New System.Windows.Forms.CheckBox
        Me.WriteTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.WriteValueNumericUpDown = New EllaNex.Parameters.HexNumericUpdown
        Me.WriteBaseComboBox = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.WritePortComboBox = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.WriteModuleComboBox = New System.Windows.Forms.ComboBox
        Me.ReadTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ReadPortComboBox = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ReadModuleComboBox = New System.Windows.Forms.ComboBox
        Me.CopyTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.CopyDestinationPortComboBox = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.CopyDestinationModuleComboBox = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.CopySourcePortComboBox = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.CopySourceModuleComboBox = New System.Windows.Forms.ComboBox
        Me.FinishButton = New System.Windows.Forms.Button
        Me.BackButton = New System.Windows.Forms.Button
        Me.NextButton = New System.Windows.Forms.Button
        Me.ActionTabControl.SuspendLayout()
        Me.TypeTabPage.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PollTabPage.SuspendLayout()
        Me.SendMessageGroupBox.SuspendLayout()
        CType(Me.PollNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.WriteTabPage.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.WriteValueNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ReadTabPage.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.CopyTabPage.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ActionTabControl
        '
        Me.ActionTabControl.Controls.Add(Me.TypeTabPage)
        Me.ActionTabControl.Controls.Add(Me.PollTabPage)
        Me.ActionTabControl.Controls.Add(Me.WriteTabPage)
        Me.ActionTabControl.Controls.Add(Me.ReadTabPage)
        Me.ActionTabControl.Controls.Add(Me.CopyTabPage)
        Me.ActionTabControl.Location = New System.Drawing.Point(0, 0)
        Me.ActionTabControl.Name = "ActionTabControl"
        Me.ActionTabControl.SelectedIndex = 0
        Me.ActionTabControl.Size = New System.Drawing.Size(304, 224)
        Me.ActionTabControl.TabIndex = 2
        '
        'TypeTabPage
        '
        Me.TypeTabPage.Controls.Add(Me.GroupBox2)
        Me.TypeTabPage.Controls.Add(Me.GroupBox1)
        Me.TypeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.TypeTabPage.Name = "TypeTabPage"
        Me.TypeTabPage.Size = New System.Drawing.Size(296, 198)
        Me.TypeTabPage.TabIndex = 0
        Me.TypeTabPage.Text = "Type"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ChainCheckBox)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 128)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 64)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options"
        '
        'ChainCheckBox
        '
        Me.ChainCheckBox.Location = New System.Drawing.Point(16, 20)
        Me.ChainCheckBox.Name = "ChainCheckBox"
        Me.ChainCheckBox.Size = New System.Drawing.Size(272, 24)
        Me.ChainCheckBox.TabIndex = 0
        Me.ChainCheckBox.Text = "Execute the next action after this one"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TypePollRadioButton)
        Me.GroupBox1.Controls.Add(Me.TypeCopyRadioButton)
        Me.GroupBox1.Controls.Add(Me.TypeReadRadioButton)
        Me.GroupBox1.Controls.Add(Me.TypeWriteRadioButton)
        Me.GroupBox1.Controls.Add(Me.TypeNoneRadioButton)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Action"
        '
        'TypePollRadioButton
        '
        Me.TypePollRadioButton.Location = New System.Drawing.Point(24, 71)
        Me.TypePollRadioButton.Name = "TypePollRadioButton"
        Me.TypePollRadioButton.Size = New System.Drawing.Size(216, 24)
        Me.TypePollRadioButton.TabIndex = 3
        Me.TypePollRadioButton.Text = "Poll report"
        '
        'TypeCopyRadioButton
        '
        Me.TypeCopyRadioButton.Location = New System.Drawing.Point(24, 90)
        Me.TypeCopyRadioButton.Name = "TypeCopyRadioButton"
        Me.TypeCopyRadioButton.Size = New System.Drawing.Size(216, 24)
        Me.TypeCopyRadioButton.TabIndex = 4
        Me.TypeCopyRadioButton.Text = "Copy data between API ports"
        '
        'TypeReadRadioButton
        '
        Me.TypeReadRadioButton.Location = New System.Drawing.Point(24, 52)
        Me.TypeReadRadioButton.Name = "TypeReadRadioButton"
        Me.TypeReadRadioButton.Size = New System.Drawing.Size(216, 24)
        Me.TypeReadRadioButton.TabIndex = 2
        Me.TypeReadRadioButton.Text = "Read data from API port"
        '
        'TypeWriteRadioButton
        '
        Me.TypeWriteRadioButton.Location = New System.Drawing.Point(24, 34)
        Me.TypeWriteRadioButton.Name = "TypeWriteRadioButton"
        Me.TypeWriteRadioButton.Size = New System.Drawing.Size(216, 24)
        Me.TypeWriteRadioButton.TabIndex = 1
        Me.TypeWriteRadioButton.Text = "Write data to API port"
        '
        'TypeNoneRadioButton
        '
        Me.TypeNoneRadioButton.Location = New System.Drawing.Point(24, 15)
        Me.TypeNoneRadioButton.Name = "TypeNoneRadioButton"
        Me.TypeNoneRadioButton.Size = New System.Drawing.Size(216, 24)
        Me.TypeNoneRadioButton.TabIndex = 0
        Me.TypeNoneRadioButton.Text = "None"
        '
        'PollTabPage
        '
        Me.PollTabPage.Controls.Add(Me.SendMessageGroupBox)
        Me.PollTabPage.Controls.Add(Me.GroupBox7)
        Me.PollTabPage.Location = New System.Drawing.Point(4, 22)
        Me.PollTabPage.Name = "PollTabPage"
        Me.PollTabPage.Size = New System.Drawing.Size(296, 198)
        Me.PollTabPage.TabIndex = 4
        Me.PollTabPage.Text = "Poll"
        '
        'SendMessageGroupBox
        '
        Me.SendMessageGroupBox.Controls.Add(Me.PollNumericUpDown)
        Me.SendMessageGroupBox.Controls.Add(Me.Label11)
        Me.SendMessageGroupBox.Controls.Add(Me.PollTransportComboBox)
        Me.SendMessageGroupBox.Controls.Add(Me.PollLogCategoryComboBox)
        Me.SendMessageGroupBox.Controls.Add(Me.PollLogCheckBox)
        Me.SendMessageGroupBox.Controls.Add(Me.PollTransmitCheckBox)
        Me.SendMessageGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.SendMessageGroupBox.Name = "SendMessageGroupBox"
        Me.SendMessageGroupBox.Size = New System.Drawing.Size(296, 96)
        Me.SendMessageGroupBox.TabIndex = 0
        Me.SendMessageGroupBox.TabStop = False
        Me.SendMessageGroupBox.Text = "Poll Report"
        '
        'PollNumericUpDown
        '
        Me.PollNumericUpDown.Hexadecimal = True
        Me.PollNumericUpDown.Location = New System.Drawing.Point(56, 20)
        Me.PollNumericUpDown.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.PollNumericUpDown.Name = "PollNumericUpDown"
        Me.PollNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.PollNumericUpDown.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(24, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Poll:"
        '
        'PollTransportComboBox
        '
        Me.PollTransportComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PollTransportComboBox.Items.AddRange(New Object() {"Satellite only", "GPRS or Satellite", "Reserved", "GPRS only"})
        Me.PollTransportComboBox.Location = New System.Drawing.Point(168, 40)
        Me.PollTransportComboBox.Name = "PollTransportComboBox"
        Me.PollTransportComboBox.Size = New System.Drawing.Size(112, 21)
        Me.PollTransportComboBox.TabIndex = 3
        '
        'PollLogCategoryComboBox
        '
        Me.PollLogCategoryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PollLogCategoryComboBox.Enabled = False
        Me.PollLogCategoryComboBox.Items.AddRange(New Object() {"Category 1", "Category 2", "Category 3", "Category 4"})
        Me.PollLogCategoryComboBox.Location = New System.Drawing.Point(168, 64)
        Me.PollLogCategoryComboBox.Name = "PollLogCategoryComboBox"
        Me.PollLogCategoryComboBox.Size = New System.Drawing.Size(112, 21)
        Me.PollLogCategoryComboBox.TabIndex = 5
        '
        'PollLogCheckBox
        '
        Me.PollLogCheckBox.Location = New System.Drawing.Point(24, 64)
        Me.PollLogCheckBox.Name = "PollLogCheckBox"
        Me.PollLogCheckBox.Size = New System.Drawing.Size(136, 24)
        Me.PollLogCheckBox.TabIndex = 4
        Me.PollLogCheckBox.Text = "Write to data log as:"
        '
        'PollTransmitCheckBox
        '
        Me.PollTransmitCheckBox.Checked = True
        Me.PollTransmitCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PollTransmitCheckBox.Location = New System.Drawing.Point(24, 40)
        Me.PollTransmitCheckBox.Name = "PollTransmitCheckBox"
        Me.PollTransmitCheckBox.Size = New System.Drawing.Size(136, 24)
        Me.PollTransmitCheckBox.TabIndex = 2
        Me.PollTransmitCheckBox.Text = "Send message using:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.PollAckCheckBox)
        Me.GroupBox7.Controls.Add(Me.PollAlarmCheckBox)
        Me.GroupBox7.Controls.Add(Me.PollUpdateCheckBox)
        Me.GroupBox7.Controls.Add(Me.PollImmediateCheckBox)
        Me.GroupBox7.Location = New System.Drawing.Point(0, 104)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(296, 88)
        Me.GroupBox7.TabIndex = 6
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Satellite Options"
        '
        'PollAckCheckBox
        '
        Me.PollAckCheckBox.Location = New System.Drawing.Point(16, 48)
        Me.PollAckCheckBox.Name = "PollAckCheckBox"
        Me.PollAckCheckBox.Size = New System.Drawing.Size(193, 16)
        Me.PollAckCheckBox.TabIndex = 2
        Me.PollAckCheckBox.Text = "Request acknowledgement"
        '
        'PollAlarmCheckBox
        '
        Me.PollAlarmCheckBox.Location = New System.Drawing.Point(16, 16)
        Me.PollAlarmCheckBox.Name = "PollAlarmCheckBox"
        Me.PollAlarmCheckBox.Size = New System.Drawing.Size(193, 16)
        Me.PollAlarmCheckBox.TabIndex = 0
        Me.PollAlarmCheckBox.Text = "Alarm message (triple burst)"
        '
        'PollUpdateCheckBox
        '
        Me.PollUpdateCheckBox.Location = New System.Drawing.Point(16, 64)
        Me.PollUpdateCheckBox.Name = "PollUpdateCheckBox"
        Me.PollUpdateCheckBox.Size = New System.Drawing.Size(193, 16)
        Me.PollUpdateCheckBox.TabIndex = 3
        Me.PollUpdateCheckBox.Text = "Update payload before transmit"
        '
        'PollImmediateCheckBox
        '
        Me.PollImmediateCheckBox.Location = New System.Drawing.Point(16, 32)
        Me.PollImmediateCheckBox.Name = "PollImmediateCheckBox"
        Me.PollImmediateCheckBox.Size = New System.Drawing.Size(193, 16)
        Me.PollImmediateCheckBox.TabIndex = 1
        Me.PollImmediateCheckBox.Text = "Send immediately"
        '
        'WriteTabPage
        '
        Me.WriteTabPage.Controls.Add(Me.GroupBox3)
        Me.WriteTabPage.Location = New System.Drawing.Point(4, 22)
        Me.WriteTabPage.Name = "WriteTabPage"
        Me.WriteTabPage.Size = New System.Drawing.Size(296, 198)
        Me.WriteTabPage.TabIndex = 1
        Me.WriteTabPage.Text = "Write"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.WriteValueNumericUpDown)
        Me.GroupBox3.Controls.Add(Me.WriteBaseComboBox)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.WritePortComboBox)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.WriteModuleComboBox)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 192)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Write Data"
        '
        'WriteValueNumericUpDown
        '
        Me.WriteValueNumericUpDown.Location = New System.Drawing.Point(88, 112)
        Me.WriteValueNumericUpDown.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.WriteValueNumericUpDown.Minimum = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.WriteValueNumericUpDown.Name = "WriteValueNumericUpDown"
        Me.WriteValueNumericUpDown.Size = New System.Drawing.Size(96, 20)
        Me.WriteValueNumericUpDown.TabIndex = 5
        '
        'WriteBaseComboBox
        '
        Me.WriteBaseComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WriteBaseComboBox.Items.AddRange(New Object() {"decimal", "hex"})
        Me.WriteBaseComboBox.Location = New System.Drawing.Point(192, 112)
        Me.WriteBaseComboBox.Name = "WriteBaseComboBox"
        Me.WriteBaseComboBox.Size = New System.Drawing.Size(72, 21)
        Me.WriteBaseComboBox.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(24, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Value:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WritePortComboBox
        '
        Me.WritePortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WritePortComboBox.Location = New System.Drawing.Point(88, 80)
        Me.WritePortComboBox.Name = "WritePortComboBox"
        Me.WritePortComboBox.Size = New System.Drawing.Size(151, 21)
        Me.WritePortComboBox.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Port:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Module:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WriteModuleComboBox
        '
        Me.WriteModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WriteModuleComboBox.Location = New System.Drawing.Point(88, 48)
        Me.WriteModuleComboBox.Name = "WriteModuleComboBox"
        Me.WriteModuleComboBox.Size = New System.Drawing.Size(151, 21)
        Me.WriteModuleComboBox.TabIndex = 1
        '
        'ReadTabPage
        '
        Me.ReadTabPage.Controls.Add(Me.GroupBox4)
        Me.ReadTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ReadTabPage.Name = "ReadTabPage"
        Me.ReadTabPage.Size = New System.Drawing.Size(296, 198)
        Me.ReadTabPage.TabIndex = 2
        Me.ReadTabPage.Text = "Read"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ReadPortComboBox)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.ReadModuleComboBox)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(296, 192)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Read Data"
        '
        'ReadPortComboBox
        '
        Me.ReadPortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReadPortComboBox.Location = New System.Drawing.Point(88, 80)
        Me.ReadPortComboBox.Name = "ReadPortComboBox"
        Me.ReadPortComboBox.Size = New System.Drawing.Size(151, 21)
        Me.ReadPortComboBox.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Port:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Module:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReadModuleComboBox
        '
        Me.ReadModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReadModuleComboBox.Location = New System.Drawing.Point(88, 48)
        Me.ReadModuleComboBox.Name = "ReadModuleComboBox"
        Me.ReadModuleComboBox.Size = New System.Drawing.Size(151, 21)
        Me.ReadModuleComboBox.TabIndex = 1
        '
        'CopyTabPage
        '
        Me.CopyTabPage.Controls.Add(Me.GroupBox6)
        Me.CopyTabPage.Controls.Add(Me.GroupBox5)
        Me.CopyTabPage.Location = New System.Drawing.Point(4, 22)
        Me.CopyTabPage.Name = "CopyTabPage"
        Me.CopyTabPage.Size = New System.Drawing.Size(296, 198)
        Me.CopyTabPage.TabIndex = 3
        Me.CopyTabPage.Text = "Copy"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CopyDestinationPortComboBox)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.CopyDestinationModuleComboBox)
        Me.GroupBox6.Location = New System.Drawing.Point(0, 96)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(296, 96)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Copy Data Destination"
        '
        'CopyDestinationPortComboBox
        '
        Me.CopyDestinationPortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CopyDestinationPortComboBox.Location = New System.Drawing.Point(80, 56)
        Me.CopyDestinationPortComboBox.Name = "CopyDestinationPortComboBox"
        Me.CopyDestinationPortComboBox.Size = New System.Drawing.Size(152, 21)
        Me.CopyDestinationPortComboBox.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Port:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Module:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CopyDestinationModuleComboBox
        '
        Me.CopyDestinationModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CopyDestinationModuleComboBox.Location = New System.Drawing.Point(80, 24)
        Me.CopyDestinationModuleComboBox.Name = "CopyDestinationModuleComboBox"
        Me.CopyDestinationModuleComboBox.Size = New System.Drawing.Size(152, 21)
        Me.CopyDestinationModuleComboBox.TabIndex = 1
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CopySourcePortComboBox)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.CopySourceModuleComboBox)
        Me.GroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(296, 88)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Copy Data Source"
        '
        'CopySourcePortComboBox
        '
        Me.CopySourcePortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CopySourcePortComboBox.Location = New System.Drawing.Point(80, 56)
        Me.CopySourcePortComboBox.Name = "CopySourcePortComboBox"
        Me.CopySourcePortComboBox.Size = New System.Drawing.Size(152, 21)
        Me.CopySourcePortComboBox.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Port:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Module:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CopySourceModuleComboBox
        '
        Me.CopySourceModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CopySourceModuleComboBox.Location = New System.Drawing.Point(80, 24)
        Me.CopySourceModuleComboBox.Name = "CopySourceModuleComboBox"
        Me.CopySourceModuleComboBox.Size = New System.Drawing.Size(151, 21)
        Me.CopySourceModuleComboBox.TabIndex = 1
        '
        'FinishButton
        '
        Me.FinishButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FinishButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.FinishButton.Location = New System.Drawing.Point(224, 224)
        Me.FinishButton.Name = "FinishButton"
        Me.FinishButton.TabIndex = 1
        Me.FinishButton.Text = "Finish"
        Me.FinishButton.Visible = False
        '
        'BackButton
        '
        Me.BackButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BackButton.Location = New System.Drawing.Point(136, 224)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.TabIndex = 0
        Me.BackButton.Text = "< Back"
        Me.BackButton.Visible = False
        '
        'NextButton
        '
        Me.NextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NextButton.Location = New System.Drawing.Point(224, 224)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.TabIndex = 6
        Me.NextButton.Text = "Next >"
        '
        'ActionEditorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(306, 256)
        Me.Controls.Add(Me.FinishButton)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.ActionTabControl)
        Me.Controls.Add(Me.NextButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActionEditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Action"
        Me.ActionTabControl.ResumeLayout(False)
        Me.TypeTabPage.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.PollTabPage.ResumeLayout(False)
        Me.SendMessageGroupBox.ResumeLayout(False)
        CType(Me.PollNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.WriteTabPage.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.WriteValueNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ReadTabPage.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.CopyTabPage.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
