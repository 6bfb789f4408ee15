<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CMessageHandelingForm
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
        Me.TransmitMessageGroupBox = New System.Windows.Forms.GroupBox()
        Me.DateTimePickerTimout = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerRetry = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerLifetime = New System.Windows.Forms.DateTimePicker()
        Me.PollTimeout = New System.Windows.Forms.Label()
        Me.OpenControl = New System.Windows.Forms.Button()
        Me.RetryIntervalLable = New System.Windows.Forms.Label()
        Me.MessageLifeTime = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.AbordButton = New System.Windows.Forms.Button()
        Me.TransmitMessageGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'TransmitMessageGroupBox
        '
        Me.TransmitMessageGroupBox.Controls.Add(Me.DateTimePickerTimout)
        Me.TransmitMessageGroupBox.Controls.Add(Me.DateTimePickerRetry)
        Me.TransmitMessageGroupBox.Controls.Add(Me.DateTimePickerLifetime)
        Me.TransmitMessageGroupBox.Controls.Add(Me.PollTimeout)
        Me.TransmitMessageGroupBox.Controls.Add(Me.OpenControl)
        Me.TransmitMessageGroupBox.Controls.Add(Me.RetryIntervalLable)
        Me.TransmitMessageGroupBox.Controls.Add(Me.MessageLifeTime)
        Me.TransmitMessageGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.TransmitMessageGroupBox.Name = "TransmitMessageGroupBox"
        Me.TransmitMessageGroupBox.Size = New System.Drawing.Size(210, 162)
        Me.TransmitMessageGroupBox.TabIndex = 0
        Me.TransmitMessageGroupBox.TabStop = False
        Me.TransmitMessageGroupBox.Text = "Transmission Handling"
        '
        'DateTimePickerTimout
        '
        Me.DateTimePickerTimout.CustomFormat = "HH:mm:ss"
        Me.DateTimePickerTimout.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerTimout.Location = New System.Drawing.Point(126, 91)
        Me.DateTimePickerTimout.Name = "DateTimePickerTimout"
        Me.DateTimePickerTimout.ShowUpDown = True
        Me.DateTimePickerTimout.Size = New System.Drawing.Size(75, 20)
        Me.DateTimePickerTimout.TabIndex = 5
        Me.DateTimePickerTimout.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'DateTimePickerRetry
        '
        Me.DateTimePickerRetry.CustomFormat = "HH:mm:ss"
        Me.DateTimePickerRetry.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerRetry.Location = New System.Drawing.Point(126, 61)
        Me.DateTimePickerRetry.Name = "DateTimePickerRetry"
        Me.DateTimePickerRetry.ShowUpDown = True
        Me.DateTimePickerRetry.Size = New System.Drawing.Size(75, 20)
        Me.DateTimePickerRetry.TabIndex = 3
        Me.DateTimePickerRetry.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'DateTimePickerLifetime
        '
        Me.DateTimePickerLifetime.CustomFormat = "HH:mm:ss"
        Me.DateTimePickerLifetime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerLifetime.Location = New System.Drawing.Point(126, 30)
        Me.DateTimePickerLifetime.Name = "DateTimePickerLifetime"
        Me.DateTimePickerLifetime.ShowUpDown = True
        Me.DateTimePickerLifetime.Size = New System.Drawing.Size(75, 20)
        Me.DateTimePickerLifetime.TabIndex = 1
        Me.DateTimePickerLifetime.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'PollTimeout
        '
        Me.PollTimeout.AutoSize = True
        Me.PollTimeout.Location = New System.Drawing.Point(10, 94)
        Me.PollTimeout.Name = "PollTimeout"
        Me.PollTimeout.Size = New System.Drawing.Size(68, 13)
        Me.PollTimeout.TabIndex = 4
        Me.PollTimeout.Text = "Poll Timeout:"
        '
        'OpenControl
        '
        Me.OpenControl.Location = New System.Drawing.Point(49, 127)
        Me.OpenControl.Name = "OpenControl"
        Me.OpenControl.Size = New System.Drawing.Size(112, 23)
        Me.OpenControl.TabIndex = 6
        Me.OpenControl.Text = "Default Control..."
        Me.OpenControl.UseVisualStyleBackColor = True
        '
        'RetryIntervalLable
        '
        Me.RetryIntervalLable.AutoSize = True
        Me.RetryIntervalLable.Location = New System.Drawing.Point(10, 64)
        Me.RetryIntervalLable.Name = "RetryIntervalLable"
        Me.RetryIntervalLable.Size = New System.Drawing.Size(76, 13)
        Me.RetryIntervalLable.TabIndex = 2
        Me.RetryIntervalLable.Text = "Retry Interval: "
        '
        'MessageLifeTime
        '
        Me.MessageLifeTime.AutoSize = True
        Me.MessageLifeTime.Location = New System.Drawing.Point(10, 33)
        Me.MessageLifeTime.Name = "MessageLifeTime"
        Me.MessageLifeTime.Size = New System.Drawing.Size(92, 13)
        Me.MessageLifeTime.TabIndex = 0
        Me.MessageLifeTime.Text = "Message Lifetime:"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(39, 180)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'AbordButton
        '
        Me.AbordButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbordButton.Location = New System.Drawing.Point(120, 180)
        Me.AbordButton.Name = "AbordButton"
        Me.AbordButton.Size = New System.Drawing.Size(75, 23)
        Me.AbordButton.TabIndex = 2
        Me.AbordButton.Text = "Cancel"
        Me.AbordButton.UseVisualStyleBackColor = True
        '
        'CMessageHandelingForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.AbordButton
        Me.ClientSize = New System.Drawing.Size(233, 210)
        Me.Controls.Add(Me.AbordButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.TransmitMessageGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CMessageHandelingForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Message Handling Configuration"
        Me.TransmitMessageGroupBox.ResumeLayout(False)
        Me.TransmitMessageGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TransmitMessageGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePickerTimout As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerRetry As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerLifetime As System.Windows.Forms.DateTimePicker
    Friend WithEvents PollTimeout As System.Windows.Forms.Label
    Friend WithEvents OpenControl As System.Windows.Forms.Button
    Friend WithEvents RetryIntervalLable As System.Windows.Forms.Label
    Friend WithEvents MessageLifeTime As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AbordButton As System.Windows.Forms.Button
End Class
