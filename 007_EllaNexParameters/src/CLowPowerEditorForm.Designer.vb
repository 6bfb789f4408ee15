<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CLowPowerEditorForm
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
        Me.PowerModeGroupBox = New System.Windows.Forms.GroupBox
        Me.PowerModeEditButton = New System.Windows.Forms.Button
        Me.PowerModeListView = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ScheduleGroupBox = New System.Windows.Forms.GroupBox
        Me.ViewSchedulesButton = New System.Windows.Forms.Button
        Me.ScheduleOffsetEditButton = New System.Windows.Forms.Button
        Me.ScheduleOffsetTextBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ScheduleEditButton = New System.Windows.Forms.Button
        Me.ScheduleListView = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.OperationModeGroupBox = New System.Windows.Forms.GroupBox
        Me.OperationModeEditButton = New System.Windows.Forms.Button
        Me.OperationModeListView = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PowerModeGroupBox.SuspendLayout()
        Me.ScheduleGroupBox.SuspendLayout()
        Me.OperationModeGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(249, 498)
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
        'PowerModeGroupBox
        '
        Me.PowerModeGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PowerModeGroupBox.Controls.Add(Me.PowerModeEditButton)
        Me.PowerModeGroupBox.Controls.Add(Me.PowerModeListView)
        Me.PowerModeGroupBox.Location = New System.Drawing.Point(10, 374)
        Me.PowerModeGroupBox.Name = "PowerModeGroupBox"
        Me.PowerModeGroupBox.Size = New System.Drawing.Size(386, 115)
        Me.PowerModeGroupBox.TabIndex = 3
        Me.PowerModeGroupBox.TabStop = False
        Me.PowerModeGroupBox.Text = "Power Mode"
        '
        'PowerModeEditButton
        '
        Me.PowerModeEditButton.Enabled = False
        Me.PowerModeEditButton.Location = New System.Drawing.Point(324, 48)
        Me.PowerModeEditButton.Name = "PowerModeEditButton"
        Me.PowerModeEditButton.Size = New System.Drawing.Size(52, 23)
        Me.PowerModeEditButton.TabIndex = 1
        Me.PowerModeEditButton.Text = "Edit..."
        Me.PowerModeEditButton.UseVisualStyleBackColor = True
        '
        'PowerModeListView
        '
        Me.PowerModeListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
        Me.PowerModeListView.FullRowSelect = True
        Me.PowerModeListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.PowerModeListView.Location = New System.Drawing.Point(20, 19)
        Me.PowerModeListView.MultiSelect = False
        Me.PowerModeListView.Name = "PowerModeListView"
        Me.PowerModeListView.Size = New System.Drawing.Size(298, 81)
        Me.PowerModeListView.TabIndex = 0
        Me.PowerModeListView.UseCompatibleStateImageBehavior = False
        Me.PowerModeListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "#"
        Me.ColumnHeader9.Width = 30
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Description"
        Me.ColumnHeader10.Width = 246
        '
        'ScheduleGroupBox
        '
        Me.ScheduleGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ScheduleGroupBox.Controls.Add(Me.ViewSchedulesButton)
        Me.ScheduleGroupBox.Controls.Add(Me.ScheduleOffsetEditButton)
        Me.ScheduleGroupBox.Controls.Add(Me.ScheduleOffsetTextBox)
        Me.ScheduleGroupBox.Controls.Add(Me.Label1)
        Me.ScheduleGroupBox.Controls.Add(Me.ScheduleEditButton)
        Me.ScheduleGroupBox.Controls.Add(Me.ScheduleListView)
        Me.ScheduleGroupBox.Location = New System.Drawing.Point(10, 136)
        Me.ScheduleGroupBox.Name = "ScheduleGroupBox"
        Me.ScheduleGroupBox.Size = New System.Drawing.Size(388, 232)
        Me.ScheduleGroupBox.TabIndex = 2
        Me.ScheduleGroupBox.TabStop = False
        Me.ScheduleGroupBox.Text = "Schedule"
        '
        'ViewSchedulesButton
        '
        Me.ViewSchedulesButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ViewSchedulesButton.AutoSize = True
        Me.ViewSchedulesButton.Location = New System.Drawing.Point(276, 198)
        Me.ViewSchedulesButton.Name = "ViewSchedulesButton"
        Me.ViewSchedulesButton.Size = New System.Drawing.Size(102, 23)
        Me.ViewSchedulesButton.TabIndex = 5
        Me.ViewSchedulesButton.Text = "View Schedules..."
        Me.ViewSchedulesButton.UseVisualStyleBackColor = True
        '
        'ScheduleOffsetEditButton
        '
        Me.ScheduleOffsetEditButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ScheduleOffsetEditButton.Location = New System.Drawing.Point(179, 200)
        Me.ScheduleOffsetEditButton.Name = "ScheduleOffsetEditButton"
        Me.ScheduleOffsetEditButton.Size = New System.Drawing.Size(52, 23)
        Me.ScheduleOffsetEditButton.TabIndex = 4
        Me.ScheduleOffsetEditButton.Text = "Edit..."
        Me.ScheduleOffsetEditButton.UseVisualStyleBackColor = True
        '
        'ScheduleOffsetTextBox
        '
        Me.ScheduleOffsetTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ScheduleOffsetTextBox.Location = New System.Drawing.Point(111, 202)
        Me.ScheduleOffsetTextBox.Name = "ScheduleOffsetTextBox"
        Me.ScheduleOffsetTextBox.ReadOnly = True
        Me.ScheduleOffsetTextBox.Size = New System.Drawing.Size(62, 20)
        Me.ScheduleOffsetTextBox.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 205)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Schedule Offset:"
        '
        'ScheduleEditButton
        '
        Me.ScheduleEditButton.Enabled = False
        Me.ScheduleEditButton.Location = New System.Drawing.Point(326, 48)
        Me.ScheduleEditButton.Name = "ScheduleEditButton"
        Me.ScheduleEditButton.Size = New System.Drawing.Size(52, 23)
        Me.ScheduleEditButton.TabIndex = 1
        Me.ScheduleEditButton.Text = "Edit..."
        Me.ScheduleEditButton.UseVisualStyleBackColor = True
        '
        'ScheduleListView
        '
        Me.ScheduleListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ScheduleListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ScheduleListView.FullRowSelect = True
        Me.ScheduleListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ScheduleListView.Location = New System.Drawing.Point(22, 19)
        Me.ScheduleListView.MultiSelect = False
        Me.ScheduleListView.Name = "ScheduleListView"
        Me.ScheduleListView.Size = New System.Drawing.Size(298, 173)
        Me.ScheduleListView.TabIndex = 0
        Me.ScheduleListView.UseCompatibleStateImageBehavior = False
        Me.ScheduleListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "#"
        Me.ColumnHeader5.Width = 41
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Period"
        Me.ColumnHeader6.Width = 70
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Active Time"
        Me.ColumnHeader7.Width = 80
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Randomize"
        Me.ColumnHeader8.Width = 85
        '
        'OperationModeGroupBox
        '
        Me.OperationModeGroupBox.Controls.Add(Me.OperationModeEditButton)
        Me.OperationModeGroupBox.Controls.Add(Me.OperationModeListView)
        Me.OperationModeGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.OperationModeGroupBox.Name = "OperationModeGroupBox"
        Me.OperationModeGroupBox.Size = New System.Drawing.Size(386, 118)
        Me.OperationModeGroupBox.TabIndex = 1
        Me.OperationModeGroupBox.TabStop = False
        Me.OperationModeGroupBox.Text = "Operation Mode"
        '
        'OperationModeEditButton
        '
        Me.OperationModeEditButton.Enabled = False
        Me.OperationModeEditButton.Location = New System.Drawing.Point(324, 48)
        Me.OperationModeEditButton.Name = "OperationModeEditButton"
        Me.OperationModeEditButton.Size = New System.Drawing.Size(52, 23)
        Me.OperationModeEditButton.TabIndex = 1
        Me.OperationModeEditButton.Text = "Edit..."
        Me.OperationModeEditButton.UseVisualStyleBackColor = True
        '
        'OperationModeListView
        '
        Me.OperationModeListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.OperationModeListView.FullRowSelect = True
        Me.OperationModeListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.OperationModeListView.Location = New System.Drawing.Point(20, 19)
        Me.OperationModeListView.MultiSelect = False
        Me.OperationModeListView.Name = "OperationModeListView"
        Me.OperationModeListView.Size = New System.Drawing.Size(298, 81)
        Me.OperationModeListView.TabIndex = 0
        Me.OperationModeListView.UseCompatibleStateImageBehavior = False
        Me.OperationModeListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "#"
        Me.ColumnHeader1.Width = 30
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Low Power"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Schedule"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Power Mode"
        Me.ColumnHeader4.Width = 77
        '
        'CLowPowerEditorForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(407, 539)
        Me.Controls.Add(Me.PowerModeGroupBox)
        Me.Controls.Add(Me.ScheduleGroupBox)
        Me.Controls.Add(Me.OperationModeGroupBox)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(415, 1024)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(415, 481)
        Me.Name = "CLowPowerEditorForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Low Power Configuration"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PowerModeGroupBox.ResumeLayout(False)
        Me.ScheduleGroupBox.ResumeLayout(False)
        Me.ScheduleGroupBox.PerformLayout()
        Me.OperationModeGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents PowerModeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PowerModeEditButton As System.Windows.Forms.Button
    Friend WithEvents PowerModeListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ScheduleGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ScheduleEditButton As System.Windows.Forms.Button
    Friend WithEvents ScheduleListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents OperationModeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents OperationModeEditButton As System.Windows.Forms.Button
    Friend WithEvents OperationModeListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ScheduleOffsetTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ScheduleOffsetEditButton As System.Windows.Forms.Button
    Friend WithEvents ViewSchedulesButton As System.Windows.Forms.Button
End Class
