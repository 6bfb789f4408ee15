<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CIOLinesEditorForm
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
    Me.OK_Button = New System.Windows.Forms.Button
    Me.Cancel_Button = New System.Windows.Forms.Button
    Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
    Me.Line2GroupBox = New System.Windows.Forms.GroupBox
    Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
    Me.Line2InputLatchLabel = New System.Windows.Forms.Label
    Me.Line2InputInvertLabel = New System.Windows.Forms.Label
    Me.Line2InputLatchComboBox = New System.Windows.Forms.ComboBox
    Me.Line2TypeLabel = New System.Windows.Forms.Label
    Me.Line2InputInvertComboBox = New System.Windows.Forms.ComboBox
    Me.Line2TypeComboBox = New System.Windows.Forms.ComboBox
    Me.Line2OutputDefaultComboBox = New System.Windows.Forms.ComboBox
    Me.Line2OutputDefaultLabel = New System.Windows.Forms.Label
    Me.Line2OutputInvertLabel = New System.Windows.Forms.Label
    Me.Line2OutputInvertComboBox = New System.Windows.Forms.ComboBox
    Me.Line1GroupBox = New System.Windows.Forms.GroupBox
    Me.Line1TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel
    Me.Line1InputLatchLabel = New System.Windows.Forms.Label
    Me.Line1InputInvertLabel = New System.Windows.Forms.Label
    Me.Line1InputLatchComboBox = New System.Windows.Forms.ComboBox
    Me.Line1TypeLabel = New System.Windows.Forms.Label
    Me.Line1InputInvertComboBox = New System.Windows.Forms.ComboBox
    Me.Line1TypeComboBox = New System.Windows.Forms.ComboBox
    Me.Line1OutputDefaultComboBox = New System.Windows.Forms.ComboBox
    Me.Line1OutputDefaultLabel = New System.Windows.Forms.Label
    Me.Line1OutputInvertLabel = New System.Windows.Forms.Label
    Me.Line1OutputInvertComboBox = New System.Windows.Forms.ComboBox
    Me.Line3GroupBox = New System.Windows.Forms.GroupBox
    Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
    Me.Line3InputLatchLabel = New System.Windows.Forms.Label
    Me.Line3InputInvertLabel = New System.Windows.Forms.Label
    Me.Line3InputLatchComboBox = New System.Windows.Forms.ComboBox
    Me.Line3TypeLabel = New System.Windows.Forms.Label
    Me.Line3InputInvertComboBox = New System.Windows.Forms.ComboBox
    Me.Line3TypeComboBox = New System.Windows.Forms.ComboBox
    Me.Line3OutputDefaultComboBox = New System.Windows.Forms.ComboBox
    Me.Line3OutputDefaultLabel = New System.Windows.Forms.Label
    Me.Line3OutputInvertLabel = New System.Windows.Forms.Label
    Me.Line3OutputInvertComboBox = New System.Windows.Forms.ComboBox
    Me.Line4GroupBox = New System.Windows.Forms.GroupBox
    Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
    Me.Line4InputLatchLabel = New System.Windows.Forms.Label
    Me.Line4InputInvertLabel = New System.Windows.Forms.Label
    Me.Line4InputLatchComboBox = New System.Windows.Forms.ComboBox
    Me.Line4TypeLabel = New System.Windows.Forms.Label
    Me.Line4InputInvertComboBox = New System.Windows.Forms.ComboBox
    Me.Line4TypeComboBox = New System.Windows.Forms.ComboBox
    Me.Line4OutputDefaultComboBox = New System.Windows.Forms.ComboBox
    Me.Line4OutputDefaultLabel = New System.Windows.Forms.Label
    Me.Line4OutputInvertLabel = New System.Windows.Forms.Label
    Me.Line4OutputInvertComboBox = New System.Windows.Forms.ComboBox
    Me.TableLayoutPanel1.SuspendLayout()
    Me.TableLayoutPanel2.SuspendLayout()
    Me.Line2GroupBox.SuspendLayout()
    Me.TableLayoutPanel3.SuspendLayout()
    Me.Line1GroupBox.SuspendLayout()
    Me.Line1TableLayoutPanel.SuspendLayout()
    Me.Line3GroupBox.SuspendLayout()
    Me.TableLayoutPanel4.SuspendLayout()
    Me.Line4GroupBox.SuspendLayout()
    Me.TableLayoutPanel5.SuspendLayout()
    Me.SuspendLayout()
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TableLayoutPanel1.ColumnCount = 2
    Me.TableLayoutPanel2.SetColumnSpan(Me.TableLayoutPanel1, 2)
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(421, 361)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 1
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
    Me.TableLayoutPanel1.TabIndex = 0
    '
    'OK_Button
    '
    Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.OK_Button.Location = New System.Drawing.Point(3, 3)
    Me.OK_Button.Name = "OK_Button"
    Me.OK_Button.Size = New System.Drawing.Size(67, 23)
    Me.OK_Button.TabIndex = 0
    Me.OK_Button.Text = "OK"
    '
    'Cancel_Button
    '
    Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
    Me.Cancel_Button.Name = "Cancel_Button"
    Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
    Me.Cancel_Button.TabIndex = 1
    Me.Cancel_Button.Text = "Cancel"
    '
    'TableLayoutPanel2
    '
    Me.TableLayoutPanel2.AutoSize = True
    Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.TableLayoutPanel2.ColumnCount = 2
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
    Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 2)
    Me.TableLayoutPanel2.Controls.Add(Me.Line2GroupBox, 0, 1)
    Me.TableLayoutPanel2.Controls.Add(Me.Line1GroupBox, 0, 0)
    Me.TableLayoutPanel2.Controls.Add(Me.Line3GroupBox, 1, 0)
    Me.TableLayoutPanel2.Controls.Add(Me.Line4GroupBox, 1, 1)
    Me.TableLayoutPanel2.Location = New System.Drawing.Point(1, 2)
    Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
    Me.TableLayoutPanel2.RowCount = 3
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel2.Size = New System.Drawing.Size(570, 393)
    Me.TableLayoutPanel2.TabIndex = 0
    '
    'Line2GroupBox
    '
    Me.Line2GroupBox.AutoSize = True
    Me.Line2GroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.Line2GroupBox.Controls.Add(Me.TableLayoutPanel3)
    Me.Line2GroupBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Line2GroupBox.Location = New System.Drawing.Point(3, 182)
    Me.Line2GroupBox.Name = "Line2GroupBox"
    Me.Line2GroupBox.Size = New System.Drawing.Size(279, 173)
    Me.Line2GroupBox.TabIndex = 2
    Me.Line2GroupBox.TabStop = False
    Me.Line2GroupBox.Text = "Line 2"
    '
    'TableLayoutPanel3
    '
    Me.TableLayoutPanel3.AutoSize = True
    Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.TableLayoutPanel3.ColumnCount = 2
    Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
    Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
    Me.TableLayoutPanel3.Controls.Add(Me.Line2InputLatchLabel, 0, 2)
    Me.TableLayoutPanel3.Controls.Add(Me.Line2InputInvertLabel, 0, 1)
    Me.TableLayoutPanel3.Controls.Add(Me.Line2InputLatchComboBox, 1, 2)
    Me.TableLayoutPanel3.Controls.Add(Me.Line2TypeLabel, 0, 0)
    Me.TableLayoutPanel3.Controls.Add(Me.Line2InputInvertComboBox, 1, 1)
    Me.TableLayoutPanel3.Controls.Add(Me.Line2TypeComboBox, 1, 0)
    Me.TableLayoutPanel3.Controls.Add(Me.Line2OutputDefaultComboBox, 1, 4)
    Me.TableLayoutPanel3.Controls.Add(Me.Line2OutputDefaultLabel, 0, 4)
    Me.TableLayoutPanel3.Controls.Add(Me.Line2OutputInvertLabel, 0, 3)
    Me.TableLayoutPanel3.Controls.Add(Me.Line2OutputInvertComboBox, 1, 3)
    Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 19)
    Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
    Me.TableLayoutPanel3.RowCount = 5
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel3.Size = New System.Drawing.Size(267, 135)
    Me.TableLayoutPanel3.TabIndex = 0
    '
    'Line2InputLatchLabel
    '
    Me.Line2InputLatchLabel.AutoSize = True
    Me.Line2InputLatchLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line2InputLatchLabel.Location = New System.Drawing.Point(11, 54)
    Me.Line2InputLatchLabel.Name = "Line2InputLatchLabel"
    Me.Line2InputLatchLabel.Size = New System.Drawing.Size(76, 27)
    Me.Line2InputLatchLabel.TabIndex = 4
    Me.Line2InputLatchLabel.Text = "Latch:"
    Me.Line2InputLatchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line2InputInvertLabel
    '
    Me.Line2InputInvertLabel.AutoSize = True
    Me.Line2InputInvertLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line2InputInvertLabel.Location = New System.Drawing.Point(24, 27)
    Me.Line2InputInvertLabel.Name = "Line2InputInvertLabel"
    Me.Line2InputInvertLabel.Size = New System.Drawing.Size(63, 27)
    Me.Line2InputInvertLabel.TabIndex = 2
    Me.Line2InputInvertLabel.Text = "Input Level:"
    Me.Line2InputInvertLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line2InputLatchComboBox
    '
    Me.Line2InputLatchComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line2InputLatchComboBox.FormattingEnabled = True
    Me.Line2InputLatchComboBox.Items.AddRange(New Object() {"Disabled", "Falling edge (>2.5V to <0.8V)", "Rising edge (<0.8V to >2.5V)", "Either edge"})
    Me.Line2InputLatchComboBox.Location = New System.Drawing.Point(93, 57)
    Me.Line2InputLatchComboBox.Name = "Line2InputLatchComboBox"
    Me.Line2InputLatchComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line2InputLatchComboBox.TabIndex = 5
    '
    'Line2TypeLabel
    '
    Me.Line2TypeLabel.AutoSize = True
    Me.Line2TypeLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line2TypeLabel.Location = New System.Drawing.Point(53, 0)
    Me.Line2TypeLabel.Name = "Line2TypeLabel"
    Me.Line2TypeLabel.Size = New System.Drawing.Size(34, 27)
    Me.Line2TypeLabel.TabIndex = 0
    Me.Line2TypeLabel.Text = "Type:"
    Me.Line2TypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line2InputInvertComboBox
    '
    Me.Line2InputInvertComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line2InputInvertComboBox.FormattingEnabled = True
    Me.Line2InputInvertComboBox.Items.AddRange(New Object() {"Normal (<0.8V=0, >2.5V=1)", "Inverted (<0.8V=1, >2.5V=0)"})
    Me.Line2InputInvertComboBox.Location = New System.Drawing.Point(93, 30)
    Me.Line2InputInvertComboBox.Name = "Line2InputInvertComboBox"
    Me.Line2InputInvertComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line2InputInvertComboBox.TabIndex = 3
    '
    'Line2TypeComboBox
    '
    Me.Line2TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line2TypeComboBox.FormattingEnabled = True
    Me.Line2TypeComboBox.Items.AddRange(New Object() {"Digital Input", "Digital Output", "Analog Voltage Input", "High-Z"})
    Me.Line2TypeComboBox.Location = New System.Drawing.Point(93, 3)
    Me.Line2TypeComboBox.Name = "Line2TypeComboBox"
    Me.Line2TypeComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line2TypeComboBox.TabIndex = 1
    '
    'Line2OutputDefaultComboBox
    '
    Me.Line2OutputDefaultComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line2OutputDefaultComboBox.FormattingEnabled = True
    Me.Line2OutputDefaultComboBox.Items.AddRange(New Object() {"0V on reset", "High-Z on reset"})
    Me.Line2OutputDefaultComboBox.Location = New System.Drawing.Point(93, 111)
    Me.Line2OutputDefaultComboBox.Name = "Line2OutputDefaultComboBox"
    Me.Line2OutputDefaultComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line2OutputDefaultComboBox.TabIndex = 9
    '
    'Line2OutputDefaultLabel
    '
    Me.Line2OutputDefaultLabel.AutoSize = True
    Me.Line2OutputDefaultLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line2OutputDefaultLabel.Location = New System.Drawing.Point(8, 108)
    Me.Line2OutputDefaultLabel.Name = "Line2OutputDefaultLabel"
    Me.Line2OutputDefaultLabel.Size = New System.Drawing.Size(79, 27)
    Me.Line2OutputDefaultLabel.TabIndex = 8
    Me.Line2OutputDefaultLabel.Text = "Output Default:"
    Me.Line2OutputDefaultLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line2OutputInvertLabel
    '
    Me.Line2OutputInvertLabel.AutoSize = True
    Me.Line2OutputInvertLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line2OutputInvertLabel.Location = New System.Drawing.Point(16, 81)
    Me.Line2OutputInvertLabel.Name = "Line2OutputInvertLabel"
    Me.Line2OutputInvertLabel.Size = New System.Drawing.Size(71, 27)
    Me.Line2OutputInvertLabel.TabIndex = 6
    Me.Line2OutputInvertLabel.Text = "Output Level:"
    Me.Line2OutputInvertLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line2OutputInvertComboBox
    '
    Me.Line2OutputInvertComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line2OutputInvertComboBox.FormattingEnabled = True
    Me.Line2OutputInvertComboBox.Items.AddRange(New Object() {"Normal (0=0V, 1=high-Z)", "Inverted (1=0V, 0=high-Z)"})
    Me.Line2OutputInvertComboBox.Location = New System.Drawing.Point(93, 84)
    Me.Line2OutputInvertComboBox.Name = "Line2OutputInvertComboBox"
    Me.Line2OutputInvertComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line2OutputInvertComboBox.TabIndex = 7
    '
    'Line1GroupBox
    '
    Me.Line1GroupBox.AutoSize = True
    Me.Line1GroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.Line1GroupBox.Controls.Add(Me.Line1TableLayoutPanel)
    Me.Line1GroupBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Line1GroupBox.Location = New System.Drawing.Point(3, 3)
    Me.Line1GroupBox.Name = "Line1GroupBox"
    Me.Line1GroupBox.Size = New System.Drawing.Size(279, 173)
    Me.Line1GroupBox.TabIndex = 1
    Me.Line1GroupBox.TabStop = False
    Me.Line1GroupBox.Text = "Line 1"
    '
    'Line1TableLayoutPanel
    '
    Me.Line1TableLayoutPanel.AutoSize = True
    Me.Line1TableLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.Line1TableLayoutPanel.ColumnCount = 2
    Me.Line1TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
    Me.Line1TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
    Me.Line1TableLayoutPanel.Controls.Add(Me.Line1InputLatchLabel, 0, 2)
    Me.Line1TableLayoutPanel.Controls.Add(Me.Line1InputInvertLabel, 0, 1)
    Me.Line1TableLayoutPanel.Controls.Add(Me.Line1InputLatchComboBox, 1, 2)
    Me.Line1TableLayoutPanel.Controls.Add(Me.Line1TypeLabel, 0, 0)
    Me.Line1TableLayoutPanel.Controls.Add(Me.Line1InputInvertComboBox, 1, 1)
    Me.Line1TableLayoutPanel.Controls.Add(Me.Line1TypeComboBox, 1, 0)
    Me.Line1TableLayoutPanel.Controls.Add(Me.Line1OutputDefaultComboBox, 1, 4)
    Me.Line1TableLayoutPanel.Controls.Add(Me.Line1OutputDefaultLabel, 0, 4)
    Me.Line1TableLayoutPanel.Controls.Add(Me.Line1OutputInvertLabel, 0, 3)
    Me.Line1TableLayoutPanel.Controls.Add(Me.Line1OutputInvertComboBox, 1, 3)
    Me.Line1TableLayoutPanel.Location = New System.Drawing.Point(6, 19)
    Me.Line1TableLayoutPanel.Name = "Line1TableLayoutPanel"
    Me.Line1TableLayoutPanel.RowCount = 5
    Me.Line1TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.Line1TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.Line1TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.Line1TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.Line1TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.Line1TableLayoutPanel.Size = New System.Drawing.Size(267, 135)
    Me.Line1TableLayoutPanel.TabIndex = 0
    '
    'Line1InputLatchLabel
    '
    Me.Line1InputLatchLabel.AutoSize = True
    Me.Line1InputLatchLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line1InputLatchLabel.Location = New System.Drawing.Point(11, 54)
    Me.Line1InputLatchLabel.Name = "Line1InputLatchLabel"
    Me.Line1InputLatchLabel.Size = New System.Drawing.Size(76, 27)
    Me.Line1InputLatchLabel.TabIndex = 4
    Me.Line1InputLatchLabel.Text = "Latch:"
    Me.Line1InputLatchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line1InputInvertLabel
    '
    Me.Line1InputInvertLabel.AutoSize = True
    Me.Line1InputInvertLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line1InputInvertLabel.Location = New System.Drawing.Point(24, 27)
    Me.Line1InputInvertLabel.Name = "Line1InputInvertLabel"
    Me.Line1InputInvertLabel.Size = New System.Drawing.Size(63, 27)
    Me.Line1InputInvertLabel.TabIndex = 2
    Me.Line1InputInvertLabel.Text = "Input Level:"
    Me.Line1InputInvertLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line1InputLatchComboBox
    '
    Me.Line1InputLatchComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line1InputLatchComboBox.FormattingEnabled = True
    Me.Line1InputLatchComboBox.Items.AddRange(New Object() {"Disabled", "Falling edge (>2.5V to <0.8V)", "Rising edge (<0.8V to >2.5V)", "Either edge"})
    Me.Line1InputLatchComboBox.Location = New System.Drawing.Point(93, 57)
    Me.Line1InputLatchComboBox.Name = "Line1InputLatchComboBox"
    Me.Line1InputLatchComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line1InputLatchComboBox.TabIndex = 5
    '
    'Line1TypeLabel
    '
    Me.Line1TypeLabel.AutoSize = True
    Me.Line1TypeLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line1TypeLabel.Location = New System.Drawing.Point(53, 0)
    Me.Line1TypeLabel.Name = "Line1TypeLabel"
    Me.Line1TypeLabel.Size = New System.Drawing.Size(34, 27)
    Me.Line1TypeLabel.TabIndex = 0
    Me.Line1TypeLabel.Text = "Type:"
    Me.Line1TypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line1InputInvertComboBox
    '
    Me.Line1InputInvertComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line1InputInvertComboBox.FormattingEnabled = True
    Me.Line1InputInvertComboBox.Items.AddRange(New Object() {"Normal (<0.8V=0, >2.5V=1)", "Inverted (<0.8V=1, >2.5V=0)"})
    Me.Line1InputInvertComboBox.Location = New System.Drawing.Point(93, 30)
    Me.Line1InputInvertComboBox.Name = "Line1InputInvertComboBox"
    Me.Line1InputInvertComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line1InputInvertComboBox.TabIndex = 3
    '
    'Line1TypeComboBox
    '
    Me.Line1TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line1TypeComboBox.FormattingEnabled = True
    Me.Line1TypeComboBox.Items.AddRange(New Object() {"Digital Input", "Digital Output", "Analog Voltage Input", "High-Z"})
    Me.Line1TypeComboBox.Location = New System.Drawing.Point(93, 3)
    Me.Line1TypeComboBox.Name = "Line1TypeComboBox"
    Me.Line1TypeComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line1TypeComboBox.TabIndex = 1
    '
    'Line1OutputDefaultComboBox
    '
    Me.Line1OutputDefaultComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line1OutputDefaultComboBox.FormattingEnabled = True
    Me.Line1OutputDefaultComboBox.Items.AddRange(New Object() {"0V on reset", "High-Z on reset"})
    Me.Line1OutputDefaultComboBox.Location = New System.Drawing.Point(93, 111)
    Me.Line1OutputDefaultComboBox.Name = "Line1OutputDefaultComboBox"
    Me.Line1OutputDefaultComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line1OutputDefaultComboBox.TabIndex = 9
    '
    'Line1OutputDefaultLabel
    '
    Me.Line1OutputDefaultLabel.AutoSize = True
    Me.Line1OutputDefaultLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line1OutputDefaultLabel.Location = New System.Drawing.Point(8, 108)
    Me.Line1OutputDefaultLabel.Name = "Line1OutputDefaultLabel"
    Me.Line1OutputDefaultLabel.Size = New System.Drawing.Size(79, 27)
    Me.Line1OutputDefaultLabel.TabIndex = 8
    Me.Line1OutputDefaultLabel.Text = "Output Default:"
    Me.Line1OutputDefaultLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line1OutputInvertLabel
    '
    Me.Line1OutputInvertLabel.AutoSize = True
    Me.Line1OutputInvertLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line1OutputInvertLabel.Location = New System.Drawing.Point(16, 81)
    Me.Line1OutputInvertLabel.Name = "Line1OutputInvertLabel"
    Me.Line1OutputInvertLabel.Size = New System.Drawing.Size(71, 27)
    Me.Line1OutputInvertLabel.TabIndex = 6
    Me.Line1OutputInvertLabel.Text = "Output Level:"
    Me.Line1OutputInvertLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line1OutputInvertComboBox
    '
    Me.Line1OutputInvertComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line1OutputInvertComboBox.FormattingEnabled = True
    Me.Line1OutputInvertComboBox.Items.AddRange(New Object() {"Normal (0=0V, 1=high-Z)", "Inverted (1=0V, 0=high-Z)"})
    Me.Line1OutputInvertComboBox.Location = New System.Drawing.Point(93, 84)
    Me.Line1OutputInvertComboBox.Name = "Line1OutputInvertComboBox"
    Me.Line1OutputInvertComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line1OutputInvertComboBox.TabIndex = 7
    '
    'Line3GroupBox
    '
    Me.Line3GroupBox.AutoSize = True
    Me.Line3GroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.Line3GroupBox.Controls.Add(Me.TableLayoutPanel4)
    Me.Line3GroupBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Line3GroupBox.Location = New System.Drawing.Point(288, 3)
    Me.Line3GroupBox.Name = "Line3GroupBox"
    Me.Line3GroupBox.Size = New System.Drawing.Size(279, 173)
    Me.Line3GroupBox.TabIndex = 3
    Me.Line3GroupBox.TabStop = False
    Me.Line3GroupBox.Text = "Line 3"
    '
    'TableLayoutPanel4
    '
    Me.TableLayoutPanel4.AutoSize = True
    Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.TableLayoutPanel4.ColumnCount = 2
    Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
    Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
    Me.TableLayoutPanel4.Controls.Add(Me.Line3InputLatchLabel, 0, 2)
    Me.TableLayoutPanel4.Controls.Add(Me.Line3InputInvertLabel, 0, 1)
    Me.TableLayoutPanel4.Controls.Add(Me.Line3InputLatchComboBox, 1, 2)
    Me.TableLayoutPanel4.Controls.Add(Me.Line3TypeLabel, 0, 0)
    Me.TableLayoutPanel4.Controls.Add(Me.Line3InputInvertComboBox, 1, 1)
    Me.TableLayoutPanel4.Controls.Add(Me.Line3TypeComboBox, 1, 0)
    Me.TableLayoutPanel4.Controls.Add(Me.Line3OutputDefaultComboBox, 1, 4)
    Me.TableLayoutPanel4.Controls.Add(Me.Line3OutputDefaultLabel, 0, 4)
    Me.TableLayoutPanel4.Controls.Add(Me.Line3OutputInvertLabel, 0, 3)
    Me.TableLayoutPanel4.Controls.Add(Me.Line3OutputInvertComboBox, 1, 3)
    Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 19)
    Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
    Me.TableLayoutPanel4.RowCount = 5
    Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel4.Size = New System.Drawing.Size(267, 135)
    Me.TableLayoutPanel4.TabIndex = 0
    '
    'Line3InputLatchLabel
    '
    Me.Line3InputLatchLabel.AutoSize = True
    Me.Line3InputLatchLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line3InputLatchLabel.Location = New System.Drawing.Point(11, 54)
    Me.Line3InputLatchLabel.Name = "Line3InputLatchLabel"
    Me.Line3InputLatchLabel.Size = New System.Drawing.Size(76, 27)
    Me.Line3InputLatchLabel.TabIndex = 4
    Me.Line3InputLatchLabel.Text = "Latch:"
    Me.Line3InputLatchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line3InputInvertLabel
    '
    Me.Line3InputInvertLabel.AutoSize = True
    Me.Line3InputInvertLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line3InputInvertLabel.Location = New System.Drawing.Point(24, 27)
    Me.Line3InputInvertLabel.Name = "Line3InputInvertLabel"
    Me.Line3InputInvertLabel.Size = New System.Drawing.Size(63, 27)
    Me.Line3InputInvertLabel.TabIndex = 2
    Me.Line3InputInvertLabel.Text = "Input Level:"
    Me.Line3InputInvertLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line3InputLatchComboBox
    '
    Me.Line3InputLatchComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line3InputLatchComboBox.FormattingEnabled = True
    Me.Line3InputLatchComboBox.Items.AddRange(New Object() {"Disabled", "Falling edge (>2.5V to <0.8V)", "Rising edge (<0.8V to >2.5V)", "Either edge"})
    Me.Line3InputLatchComboBox.Location = New System.Drawing.Point(93, 57)
    Me.Line3InputLatchComboBox.Name = "Line3InputLatchComboBox"
    Me.Line3InputLatchComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line3InputLatchComboBox.TabIndex = 5
    '
    'Line3TypeLabel
    '
    Me.Line3TypeLabel.AutoSize = True
    Me.Line3TypeLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line3TypeLabel.Location = New System.Drawing.Point(53, 0)
    Me.Line3TypeLabel.Name = "Line3TypeLabel"
    Me.Line3TypeLabel.Size = New System.Drawing.Size(34, 27)
    Me.Line3TypeLabel.TabIndex = 0
    Me.Line3TypeLabel.Text = "Type:"
    Me.Line3TypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line3InputInvertComboBox
    '
    Me.Line3InputInvertComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line3InputInvertComboBox.FormattingEnabled = True
    Me.Line3InputInvertComboBox.Items.AddRange(New Object() {"Normal (<0.8V=0, >2.5V=1)", "Inverted (<0.8V=1, >2.5V=0)"})
    Me.Line3InputInvertComboBox.Location = New System.Drawing.Point(93, 30)
    Me.Line3InputInvertComboBox.Name = "Line3InputInvertComboBox"
    Me.Line3InputInvertComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line3InputInvertComboBox.TabIndex = 3
    '
    'Line3TypeComboBox
    '
    Me.Line3TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line3TypeComboBox.FormattingEnabled = True
    Me.Line3TypeComboBox.Items.AddRange(New Object() {"Digital Input", "Digital Output", "Analog Voltage Input", "High-Z"})
    Me.Line3TypeComboBox.Location = New System.Drawing.Point(93, 3)
    Me.Line3TypeComboBox.Name = "Line3TypeComboBox"
    Me.Line3TypeComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line3TypeComboBox.TabIndex = 1
    '
    'Line3OutputDefaultComboBox
    '
    Me.Line3OutputDefaultComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line3OutputDefaultComboBox.FormattingEnabled = True
    Me.Line3OutputDefaultComboBox.Items.AddRange(New Object() {"0V on reset", "High-Z on reset"})
    Me.Line3OutputDefaultComboBox.Location = New System.Drawing.Point(93, 111)
    Me.Line3OutputDefaultComboBox.Name = "Line3OutputDefaultComboBox"
    Me.Line3OutputDefaultComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line3OutputDefaultComboBox.TabIndex = 9
    '
    'Line3OutputDefaultLabel
    '
    Me.Line3OutputDefaultLabel.AutoSize = True
    Me.Line3OutputDefaultLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line3OutputDefaultLabel.Location = New System.Drawing.Point(8, 108)
    Me.Line3OutputDefaultLabel.Name = "Line3OutputDefaultLabel"
    Me.Line3OutputDefaultLabel.Size = New System.Drawing.Size(79, 27)
    Me.Line3OutputDefaultLabel.TabIndex = 8
    Me.Line3OutputDefaultLabel.Text = "Output Default:"
    Me.Line3OutputDefaultLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line3OutputInvertLabel
    '
    Me.Line3OutputInvertLabel.AutoSize = True
    Me.Line3OutputInvertLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line3OutputInvertLabel.Location = New System.Drawing.Point(16, 81)
    Me.Line3OutputInvertLabel.Name = "Line3OutputInvertLabel"
    Me.Line3OutputInvertLabel.Size = New System.Drawing.Size(71, 27)
    Me.Line3OutputInvertLabel.TabIndex = 6
    Me.Line3OutputInvertLabel.Text = "Output Level:"
    Me.Line3OutputInvertLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line3OutputInvertComboBox
    '
    Me.Line3OutputInvertComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line3OutputInvertComboBox.FormattingEnabled = True
    Me.Line3OutputInvertComboBox.Items.AddRange(New Object() {"Normal (0=0V, 1=high-Z)", "Inverted (1=0V, 0=high-Z)"})
    Me.Line3OutputInvertComboBox.Location = New System.Drawing.Point(93, 84)
    Me.Line3OutputInvertComboBox.Name = "Line3OutputInvertComboBox"
    Me.Line3OutputInvertComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line3OutputInvertComboBox.TabIndex = 7
    '
    'Line4GroupBox
    '
    Me.Line4GroupBox.AutoSize = True
    Me.Line4GroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.Line4GroupBox.Controls.Add(Me.TableLayoutPanel5)
    Me.Line4GroupBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Line4GroupBox.Location = New System.Drawing.Point(288, 182)
    Me.Line4GroupBox.Name = "Line4GroupBox"
    Me.Line4GroupBox.Size = New System.Drawing.Size(279, 173)
    Me.Line4GroupBox.TabIndex = 4
    Me.Line4GroupBox.TabStop = False
    Me.Line4GroupBox.Text = "Line 4"
    '
    'TableLayoutPanel5
    '
    Me.TableLayoutPanel5.AutoSize = True
    Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.TableLayoutPanel5.ColumnCount = 2
    Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
    Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
    Me.TableLayoutPanel5.Controls.Add(Me.Line4InputLatchLabel, 0, 2)
    Me.TableLayoutPanel5.Controls.Add(Me.Line4InputInvertLabel, 0, 1)
    Me.TableLayoutPanel5.Controls.Add(Me.Line4InputLatchComboBox, 1, 2)
    Me.TableLayoutPanel5.Controls.Add(Me.Line4TypeLabel, 0, 0)
    Me.TableLayoutPanel5.Controls.Add(Me.Line4InputInvertComboBox, 1, 1)
    Me.TableLayoutPanel5.Controls.Add(Me.Line4TypeComboBox, 1, 0)
    Me.TableLayoutPanel5.Controls.Add(Me.Line4OutputDefaultComboBox, 1, 4)
    Me.TableLayoutPanel5.Controls.Add(Me.Line4OutputDefaultLabel, 0, 4)
    Me.TableLayoutPanel5.Controls.Add(Me.Line4OutputInvertLabel, 0, 3)
    Me.TableLayoutPanel5.Controls.Add(Me.Line4OutputInvertComboBox, 1, 3)
    Me.TableLayoutPanel5.Location = New System.Drawing.Point(6, 19)
    Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
    Me.TableLayoutPanel5.RowCount = 5
    Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel5.Size = New System.Drawing.Size(267, 135)
    Me.TableLayoutPanel5.TabIndex = 0
    '
    'Line4InputLatchLabel
    '
    Me.Line4InputLatchLabel.AutoSize = True
    Me.Line4InputLatchLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line4InputLatchLabel.Location = New System.Drawing.Point(11, 54)
    Me.Line4InputLatchLabel.Name = "Line4InputLatchLabel"
    Me.Line4InputLatchLabel.Size = New System.Drawing.Size(76, 27)
    Me.Line4InputLatchLabel.TabIndex = 4
    Me.Line4InputLatchLabel.Text = "Latch:"
    Me.Line4InputLatchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line4InputInvertLabel
    '
    Me.Line4InputInvertLabel.AutoSize = True
    Me.Line4InputInvertLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line4InputInvertLabel.Location = New System.Drawing.Point(24, 27)
    Me.Line4InputInvertLabel.Name = "Line4InputInvertLabel"
    Me.Line4InputInvertLabel.Size = New System.Drawing.Size(63, 27)
    Me.Line4InputInvertLabel.TabIndex = 2
    Me.Line4InputInvertLabel.Text = "Input Level:"
    Me.Line4InputInvertLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line4InputLatchComboBox
    '
    Me.Line4InputLatchComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line4InputLatchComboBox.FormattingEnabled = True
    Me.Line4InputLatchComboBox.Items.AddRange(New Object() {"Disabled", "Falling edge (>2.5V to <0.8V)", "Rising edge (<0.8V to >2.5V)", "Either edge"})
    Me.Line4InputLatchComboBox.Location = New System.Drawing.Point(93, 57)
    Me.Line4InputLatchComboBox.Name = "Line4InputLatchComboBox"
    Me.Line4InputLatchComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line4InputLatchComboBox.TabIndex = 5
    '
    'Line4TypeLabel
    '
    Me.Line4TypeLabel.AutoSize = True
    Me.Line4TypeLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line4TypeLabel.Location = New System.Drawing.Point(53, 0)
    Me.Line4TypeLabel.Name = "Line4TypeLabel"
    Me.Line4TypeLabel.Size = New System.Drawing.Size(34, 27)
    Me.Line4TypeLabel.TabIndex = 0
    Me.Line4TypeLabel.Text = "Type:"
    Me.Line4TypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line4InputInvertComboBox
    '
    Me.Line4InputInvertComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line4InputInvertComboBox.FormattingEnabled = True
    Me.Line4InputInvertComboBox.Items.AddRange(New Object() {"Normal (<0.8V=0, >2.5V=1)", "Inverted (<0.8V=1, >2.5V=0)"})
    Me.Line4InputInvertComboBox.Location = New System.Drawing.Point(93, 30)
    Me.Line4InputInvertComboBox.Name = "Line4InputInvertComboBox"
    Me.Line4InputInvertComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line4InputInvertComboBox.TabIndex = 3
    '
    'Line4TypeComboBox
    '
    Me.Line4TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line4TypeComboBox.FormattingEnabled = True
    Me.Line4TypeComboBox.Items.AddRange(New Object() {"Digital Input", "Digital Output", "Analog Voltage Input", "Analog Current Input", "High-Z"})
    Me.Line4TypeComboBox.Location = New System.Drawing.Point(93, 3)
    Me.Line4TypeComboBox.Name = "Line4TypeComboBox"
    Me.Line4TypeComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line4TypeComboBox.TabIndex = 1
    '
    'Line4OutputDefaultComboBox
    '
    Me.Line4OutputDefaultComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line4OutputDefaultComboBox.FormattingEnabled = True
    Me.Line4OutputDefaultComboBox.Items.AddRange(New Object() {"0V on reset", "High-Z on reset"})
    Me.Line4OutputDefaultComboBox.Location = New System.Drawing.Point(93, 111)
    Me.Line4OutputDefaultComboBox.Name = "Line4OutputDefaultComboBox"
    Me.Line4OutputDefaultComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line4OutputDefaultComboBox.TabIndex = 9
    '
    'Line4OutputDefaultLabel
    '
    Me.Line4OutputDefaultLabel.AutoSize = True
    Me.Line4OutputDefaultLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line4OutputDefaultLabel.Location = New System.Drawing.Point(8, 108)
    Me.Line4OutputDefaultLabel.Name = "Line4OutputDefaultLabel"
    Me.Line4OutputDefaultLabel.Size = New System.Drawing.Size(79, 27)
    Me.Line4OutputDefaultLabel.TabIndex = 8
    Me.Line4OutputDefaultLabel.Text = "Output Default:"
    Me.Line4OutputDefaultLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line4OutputInvertLabel
    '
    Me.Line4OutputInvertLabel.AutoSize = True
    Me.Line4OutputInvertLabel.Dock = System.Windows.Forms.DockStyle.Right
    Me.Line4OutputInvertLabel.Location = New System.Drawing.Point(16, 81)
    Me.Line4OutputInvertLabel.Name = "Line4OutputInvertLabel"
    Me.Line4OutputInvertLabel.Size = New System.Drawing.Size(71, 27)
    Me.Line4OutputInvertLabel.TabIndex = 6
    Me.Line4OutputInvertLabel.Text = "Output Level:"
    Me.Line4OutputInvertLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Line4OutputInvertComboBox
    '
    Me.Line4OutputInvertComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Line4OutputInvertComboBox.FormattingEnabled = True
    Me.Line4OutputInvertComboBox.Items.AddRange(New Object() {"Normal (0=0V, 1=high-Z)", "Inverted (1=0V, 0=high-Z)"})
    Me.Line4OutputInvertComboBox.Location = New System.Drawing.Point(93, 84)
    Me.Line4OutputInvertComboBox.Name = "Line4OutputInvertComboBox"
    Me.Line4OutputInvertComboBox.Size = New System.Drawing.Size(171, 21)
    Me.Line4OutputInvertComboBox.TabIndex = 7
    '
    'CInputOutputLinesEditorForm
    '
    Me.AcceptButton = Me.OK_Button
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.CancelButton = Me.Cancel_Button
    Me.ClientSize = New System.Drawing.Size(576, 441)
    Me.Controls.Add(Me.TableLayoutPanel2)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "CInputOutputLinesEditorForm"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "I/O Lines"
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.TableLayoutPanel2.ResumeLayout(False)
    Me.TableLayoutPanel2.PerformLayout()
    Me.Line2GroupBox.ResumeLayout(False)
    Me.Line2GroupBox.PerformLayout()
    Me.TableLayoutPanel3.ResumeLayout(False)
    Me.TableLayoutPanel3.PerformLayout()
    Me.Line1GroupBox.ResumeLayout(False)
    Me.Line1GroupBox.PerformLayout()
    Me.Line1TableLayoutPanel.ResumeLayout(False)
    Me.Line1TableLayoutPanel.PerformLayout()
    Me.Line3GroupBox.ResumeLayout(False)
    Me.Line3GroupBox.PerformLayout()
    Me.TableLayoutPanel4.ResumeLayout(False)
    Me.TableLayoutPanel4.PerformLayout()
    Me.Line4GroupBox.ResumeLayout(False)
    Me.Line4GroupBox.PerformLayout()
    Me.TableLayoutPanel5.ResumeLayout(False)
    Me.TableLayoutPanel5.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents OK_Button As System.Windows.Forms.Button
  Friend WithEvents Cancel_Button As System.Windows.Forms.Button
  Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Line1GroupBox As System.Windows.Forms.GroupBox
  Friend WithEvents Line1TypeComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line1InputLatchComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line1InputInvertComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line1TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Line1InputLatchLabel As System.Windows.Forms.Label
  Friend WithEvents Line1InputInvertLabel As System.Windows.Forms.Label
  Friend WithEvents Line1TypeLabel As System.Windows.Forms.Label
  Friend WithEvents Line1OutputDefaultLabel As System.Windows.Forms.Label
  Friend WithEvents Line1OutputDefaultComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line1OutputInvertLabel As System.Windows.Forms.Label
  Friend WithEvents Line1OutputInvertComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line2GroupBox As System.Windows.Forms.GroupBox
  Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Line2InputLatchLabel As System.Windows.Forms.Label
  Friend WithEvents Line2InputInvertLabel As System.Windows.Forms.Label
  Friend WithEvents Line2InputLatchComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line2TypeLabel As System.Windows.Forms.Label
  Friend WithEvents Line2InputInvertComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line2TypeComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line2OutputDefaultComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line2OutputDefaultLabel As System.Windows.Forms.Label
  Friend WithEvents Line2OutputInvertLabel As System.Windows.Forms.Label
  Friend WithEvents Line2OutputInvertComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line3GroupBox As System.Windows.Forms.GroupBox
  Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Line3InputLatchLabel As System.Windows.Forms.Label
  Friend WithEvents Line3InputInvertLabel As System.Windows.Forms.Label
  Friend WithEvents Line3InputLatchComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line3TypeLabel As System.Windows.Forms.Label
  Friend WithEvents Line3InputInvertComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line3TypeComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line3OutputDefaultComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line3OutputDefaultLabel As System.Windows.Forms.Label
  Friend WithEvents Line3OutputInvertLabel As System.Windows.Forms.Label
  Friend WithEvents Line3OutputInvertComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line4GroupBox As System.Windows.Forms.GroupBox
  Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Line4InputLatchLabel As System.Windows.Forms.Label
  Friend WithEvents Line4InputInvertLabel As System.Windows.Forms.Label
  Friend WithEvents Line4InputLatchComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line4TypeLabel As System.Windows.Forms.Label
  Friend WithEvents Line4InputInvertComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line4TypeComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line4OutputDefaultComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents Line4OutputDefaultLabel As System.Windows.Forms.Label
  Friend WithEvents Line4OutputInvertLabel As System.Windows.Forms.Label
  Friend WithEvents Line4OutputInvertComboBox As System.Windows.Forms.ComboBox

End Class
