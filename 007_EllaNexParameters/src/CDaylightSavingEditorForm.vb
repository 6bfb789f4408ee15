' Edits a daylight-saving rule packed into a ULong through CDaylightSavingParameter, showing each
' transition as week of month, day of week, month and time of day. The Value setter unpacks a rule
' into the controls, and the getter packs the controls back. A zero week or month in either
' transition marks the rule as off. The enable check box decides which controls can be edited and
' clears them when it is turned off, while EnableOkButton keeps OK disabled until every selector
' has a choice. PresetButton_Click fills the controls from a time zone chosen in CTimeZoneForm,
' converting its adjustment rule through GetWeekAndDayOfWeek.
Imports Microsoft.Win32

Public Class CDaylightSavingEditorForm

    Private mValue As ULong
    '------------------------------------------------------------------------------
    Public Sub New()
        InitializeComponent()
    End Sub
    '------------------------------------------------------------------------------
    Public Property Value() As ULong
        Get
            Dim vDaylightSavingParameter As New CDaylightSavingParameter(mValue)

            ' Combo indices are zero-based, so week and month are stored one higher (index 0 is
            ' week 1 and January). The day-of-week index is stored as it is, matching DayOfWeek,
            ' where 0 is Sunday.
            If EnableCheckBox.Checked Then
                vDaylightSavingParameter.StartWeekOfMonth = StartWeekOfMonthComboBox.SelectedIndex + 1
                vDaylightSavingParameter.StartMonth = StartMonthComboBox.SelectedIndex + 1
                vDaylightSavingParameter.StartDayOfWeek = StartDayOfWeekComboBox.SelectedIndex
                ' The time is the picker's offset from the base date in minutes: 02:30 on that
                ' date gives 150 minutes, so the hour is 150 \ 60 = 2 and the minute is 150 Mod 60
                ' = 30. The setter, the reset and the preset all put the pickers on that same
                ' date.
                Dim vStartTimeSpan As TimeSpan = StartDateTimePicker.Value - New DateTime(624511296000000000L)
                vDaylightSavingParameter.StartHour = CInt(vStartTimeSpan.TotalMinutes) \ 60
                vDaylightSavingParameter.StartMinute = CInt(vStartTimeSpan.TotalMinutes) Mod 60

                vDaylightSavingParameter.EndWeekOfMonth = EndWeekOfMonthComboBox.SelectedIndex + 1
                vDaylightSavingParameter.EndMonth = EndMonthComboBox.SelectedIndex + 1
                vDaylightSavingParameter.EndDayOfWeek = EndDayOfWeekComboBox.SelectedIndex
                Dim vEndTimeSpan As TimeSpan = EndDateTimePicker.Value - New DateTime(624511296000000000L)
                vDaylightSavingParameter.EndHour = CInt(vEndTimeSpan.TotalMinutes) \ 60
                vDaylightSavingParameter.EndMinute = CInt(vEndTimeSpan.TotalMinutes) Mod 60
            Else
                ' Off is stored as every field zero, which the setter reads back as an unchecked
                ' box.
                vDaylightSavingParameter.StartWeekOfMonth = 0
                vDaylightSavingParameter.StartMonth = 0
                vDaylightSavingParameter.StartDayOfWeek = 0
                vDaylightSavingParameter.StartHour = 0
                vDaylightSavingParameter.StartMinute = 0
                vDaylightSavingParameter.EndWeekOfMonth = 0
                vDaylightSavingParameter.EndMonth = 0
                vDaylightSavingParameter.EndDayOfWeek = 0
                vDaylightSavingParameter.EndHour = 0
                vDaylightSavingParameter.EndMinute = 0
            End If

            Return vDaylightSavingParameter.Data
        End Get
        Set(ByVal value As ULong)
            Dim vDaylightSavingParameter As New CDaylightSavingParameter(value)

            ' Week and month are stored one above their combo index, so a zero in any of them
            ' would mean no selection and the rule is treated as off. Day of week and time can be
            ' zero in a real rule.
            If vDaylightSavingParameter.StartWeekOfMonth = 0 _
                OrElse vDaylightSavingParameter.StartMonth = 0 _
                OrElse vDaylightSavingParameter.EndWeekOfMonth = 0 _
                OrElse vDaylightSavingParameter.EndMonth = 0 Then
                ' Unchecking raises CheckedChanged, which disables and clears the controls, but
                ' only if the box was checked before.
                EnableCheckBox.Checked = False
            Else
                ' Checking enables the controls through CheckedChanged, and each index set below
                ' then refreshes the OK button through SelectedIndexChanged.
                EnableCheckBox.Checked = True

                StartWeekOfMonthComboBox.SelectedIndex = vDaylightSavingParameter.StartWeekOfMonth - 1
                StartMonthComboBox.SelectedIndex = vDaylightSavingParameter.StartMonth - 1
                StartDayOfWeekComboBox.SelectedIndex = vDaylightSavingParameter.StartDayOfWeek
                ' This is the inverse of the getter: hour 2 and minute 30 give 2 * 60 + 30 = 150
                ' minutes after the base date.
                StartDateTimePicker.Value() = New DateTime(624511296000000000L).AddMinutes(vDaylightSavingParameter.StartHour * 60 + vDaylightSavingParameter.StartMinute)

                EndWeekOfMonthComboBox.SelectedIndex = vDaylightSavingParameter.EndWeekOfMonth - 1
                EndMonthComboBox.SelectedIndex = vDaylightSavingParameter.EndMonth - 1
                EndDayOfWeekComboBox.SelectedIndex = vDaylightSavingParameter.EndDayOfWeek
                EndDateTimePicker.Value() = New DateTime(624511296000000000L).AddMinutes(vDaylightSavingParameter.EndHour * 60 + vDaylightSavingParameter.EndMinute)
            End If
        End Set
    End Property
    '------------------------------------------------------------------------------
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before Close makes ShowDialog return OK, which tells the caller to
        ' read Value.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub EnableOkButton()
        ' The time pickers always hold a value, so only the six combos are tested. With the rule
        ' off, there is nothing to choose.
        If EnableCheckBox.Checked Then
            OK_Button.Enabled = (StartWeekOfMonthComboBox.SelectedIndex > -1 _
                        AndAlso StartDayOfWeekComboBox.SelectedIndex > -1 _
                        AndAlso StartMonthComboBox.SelectedIndex > -1 _
                        AndAlso EndWeekOfMonthComboBox.SelectedIndex > -1 _
                        AndAlso EndDayOfWeekComboBox.SelectedIndex > -1 _
                        AndAlso EndMonthComboBox.SelectedIndex > -1)
        Else
            OK_Button.Enabled = True
        End If
    End Sub
    '------------------------------------------------------------------------------
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartWeekOfMonthComboBox.SelectedIndexChanged, StartDayOfWeekComboBox.SelectedIndexChanged, StartMonthComboBox.SelectedIndexChanged, EndWeekOfMonthComboBox.SelectedIndexChanged, EndDayOfWeekComboBox.SelectedIndexChanged, EndMonthComboBox.SelectedIndexChanged
        EnableOkButton()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub EnableCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableCheckBox.CheckedChanged
        If EnableCheckBox.Checked Then
            StartWeekOfMonthComboBox.Enabled = True
            StartDayOfWeekComboBox.Enabled = True
            StartMonthComboBox.Enabled = True
            StartDateTimePicker.Enabled = True

            EndWeekOfMonthComboBox.Enabled = True
            EndDayOfWeekComboBox.Enabled = True
            EndMonthComboBox.Enabled = True
            EndDateTimePicker.Enabled = True
        Else
            StartWeekOfMonthComboBox.Enabled = False
            StartDayOfWeekComboBox.Enabled = False
            StartMonthComboBox.Enabled = False
            StartDateTimePicker.Enabled = False

            EndWeekOfMonthComboBox.Enabled = False
            EndDayOfWeekComboBox.Enabled = False
            EndMonthComboBox.Enabled = False
            EndDateTimePicker.Enabled = False

            ' Clearing the selections means a re-enabled rule starts blank, so OK stays disabled
            ' until every combo is chosen again. The pickers go back to the base date, which the
            ' getter reads as 00:00.
            StartWeekOfMonthComboBox.SelectedIndex = -1
            StartMonthComboBox.SelectedIndex = -1
            StartDayOfWeekComboBox.SelectedIndex = -1
            StartDateTimePicker.Value() = New DateTime(624511296000000000L)

            EndWeekOfMonthComboBox.SelectedIndex = -1
            EndMonthComboBox.SelectedIndex = -1
            EndDayOfWeekComboBox.SelectedIndex = -1
            EndDateTimePicker.Value() = New DateTime(624511296000000000L)
        End If

        ' Re-checking the box raises no SelectedIndexChanged, so the OK state is recomputed here
        ' as well.
        EnableOkButton()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub PresetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresetButton.Click
        ' A missing key or Install value reads as zero, which leads to the message-box branch.
        Dim vDotNet35Version As Integer = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.5", "Install", 0)
        If vDotNet35Version > 0 Then
            ' .NET 3.5 or greater installed
            Using vForm As New CTimeZoneForm()
            If vForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim vAdjustmentRule As TimeZoneInfo.AdjustmentRule = vForm.SelectedAdjustment
                If Not vAdjustmentRule Is Nothing Then
                    EnableCheckBox.Checked = True
                    Dim vWeek, vDayOfWeek As Integer
                    ' A rule with a negative delta (Mono's Europe/Dublin) is the winter, so the
                    ' clocks go forward at its end and back at its start.
                    Dim vForward As Boolean = vAdjustmentRule.DaylightDelta > TimeSpan.Zero
                    Dim vStart As TimeZoneInfo.TransitionTime = If(vForward, vAdjustmentRule.DaylightTransitionStart, vAdjustmentRule.DaylightTransitionEnd)
                    Dim vEnd As TimeZoneInfo.TransitionTime = If(vForward, vAdjustmentRule.DaylightTransitionEnd, vAdjustmentRule.DaylightTransitionStart)
                    ' A fixed date needs a year to find its weekday. The start transition takes
                    ' DateStart's year for an ordinary rule and DateEnd's year when the rule is
                    ' swapped.
                    GetWeekAndDayOfWeek(vStart, If(vForward, vAdjustmentRule.DateStart, vAdjustmentRule.DateEnd).Year, vWeek, vDayOfWeek)
                    ' Week and month go back to zero-based indices; the day of week is already
                    ' one.
                    StartWeekOfMonthComboBox.SelectedIndex = vWeek - 1
                    StartDayOfWeekComboBox.SelectedIndex = vDayOfWeek
                    StartMonthComboBox.SelectedIndex = vStart.Month - 1
                    ' TimeOfDay holds only a time on the minimum date, so subtracting
                    ' DateTime.MinValue leaves that time as a span to add to the base date, in whole
                    ' minutes as Value stores it (Mono's 01:59:59 is 02:00).
                    StartDateTimePicker.Value = New DateTime(624511296000000000L).AddMinutes(CInt((vStart.TimeOfDay - DateTime.MinValue).TotalMinutes))

                    ' The end transition takes the year from the opposite bound to the one used
                    ' for the start.
                    GetWeekAndDayOfWeek(vEnd, If(vForward, vAdjustmentRule.DateEnd, vAdjustmentRule.DateStart).Year, vWeek, vDayOfWeek)
                    EndWeekOfMonthComboBox.SelectedIndex = vWeek - 1
                    EndDayOfWeekComboBox.SelectedIndex = vDayOfWeek
                    EndMonthComboBox.SelectedIndex = vEnd.Month - 1
                    EndDateTimePicker.Value = New DateTime(624511296000000000L).AddMinutes(CInt((vEnd.TimeOfDay - DateTime.MinValue).TotalMinutes))
                Else
                    ' no adjustment -> uncheck
                    EnableCheckBox.Checked = False
                End If
            End If
            End Using
        Else
            ' .NET 3.5 or greater *not* installed
            If MessageBox.Show("Time zone presets requires the .NET Framework 3.5 or higher." & vbCr & "Go to the Microsoft web site to download an upgrade?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Process.Start("http://www.microsoft.com/net/Download.aspx")
            End If
        End If
    End Sub
    '------------------------------------------------------------------------------
    Private Shared Sub GetWeekAndDayOfWeek(ByVal vTransition As TimeZoneInfo.TransitionTime, ByVal vYear As Integer, ByRef vWeek As Integer, ByRef vDayOfWeek As Integer)
        ' A fixed-date transition (Mono gives only these) holds no week or day of the week, so both
        ' come from its date in the rule's year; the week is the last (5) when the same day of the
        ' week does not come again in that month.
        If vTransition.IsFixedDateRule Then
            ' For 25 March, adding seven days reaches April, so the week is 5. For 10 March, it is
            ' (10 - 1) \ 7 + 1 = 2.
            Dim vDate As New DateTime(vYear, vTransition.Month, vTransition.Day)
            vWeek = If(vDate.AddDays(7).Month <> vDate.Month, 5, (vDate.Day - 1) \ 7 + 1)
            vDayOfWeek = vDate.DayOfWeek
        Else
            ' A floating rule already holds its week, with 5 meaning the last, and its day of the
            ' week.
            vWeek = vTransition.Week
            vDayOfWeek = vTransition.DayOfWeek
        End If
    End Sub
    '------------------------------------------------------------------------------
End Class
