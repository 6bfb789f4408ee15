''' <summary>
''' Dialog that edits a schedule offset held as whole seconds, shown as a day count plus a time of
''' day on the fixed base date 1/1/1980.
''' </summary>
Public Class CScheduleOffsetEditorForm

    Private Const SECSPERDAY As Integer = 86400

    Public Property ScheduleOffset() As Integer
        Get
            ' Adds the picker's seconds past the base date to the days times 86400, so 2 days at
            ' 06:30 gives 172800 + 23400 = 196200.
            Return _
                CInt((OffsetDateTimePicker.Value.Subtract(#1/1/1980#).TotalSeconds) _
                + OffsetDaysNumericUpDown.Value * SECSPERDAY)
        End Get
        Set(ByVal Value As Integer)
            ' 196200 splits into 2 days and 23400 seconds, which shows as 06:30.
            OffsetDaysNumericUpDown.Value = Value \ SECSPERDAY
            OffsetDateTimePicker.Value = #1/1/1980#.AddSeconds(Value Mod SECSPERDAY)
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
