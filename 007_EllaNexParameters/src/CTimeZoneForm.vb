''' <summary>
''' Dialog that lists every system time zone sorted by base UTC offset, shows each zone's recurring
''' daylight-saving start and end as text, preselects the local zone and hands the chosen zone's
''' daylight-saving rule to the caller. Load stores each TimeZoneInfo in its list item's Tag, and
''' SelectedAdjustment reads that Tag back through GetCurrentAdjustment, the same lookup Load uses.
''' OK and Cancel set DialogResult before closing, so ShowDialog returns the button the user
''' pressed.
''' </summary>
Public Class CTimeZoneForm

    ''' <summary>
    ''' Values follow TransitionTime.Week numbering from 1 to 5, where 5 means the last such weekday
    ''' of the month, so casting Week and calling ToString gives a word such as Second or Last.
    ''' </summary>
    Private Enum WeekOfMonth
        First = 1
        Second
        Third
        Fourth
        Last
    End Enum

    Private Sub CTimeZoneForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TimeZoneListView.Items.Clear()

        Dim TimeZoneInfoCollection As List(Of TimeZoneInfo) = New List(Of TimeZoneInfo)
        TimeZoneInfoCollection.AddRange(TimeZoneInfo.GetSystemTimeZones())
        ' Only BaseUtcOffset is compared, so zones sharing an offset have no defined order among
        ' themselves.
        TimeZoneInfoCollection.Sort(New CTimeZoneComparer)
        Dim SelectedId As String = TimeZoneInfo.Local.Id
        Dim NewSelection As ListViewItem = Nothing

        For Each ZoneInfo As TimeZoneInfo In TimeZoneInfoCollection
            Dim LVI As ListViewItem = TimeZoneListView.Items.Add(ZoneInfo.DisplayName)
            LVI.Tag = ZoneInfo

            If SelectedId = ZoneInfo.Id Then
                NewSelection = LVI
            End If

            Dim CurrentRule As TimeZoneInfo.AdjustmentRule = GetCurrentAdjustment(ZoneInfo)

            If Not CurrentRule Is Nothing Then
                ' GetCurrentAdjustment can return a rule that has not started yet; such zones get
                ' no date columns.
                If CurrentRule.DateStart < DateTime.UtcNow AndAlso DateTime.UtcNow < CurrentRule.DateEnd Then
                    Dim StartDay As TimeZoneInfo.TransitionTime = CurrentRule.DaylightTransitionStart
                    Dim EndDay As TimeZoneInfo.TransitionTime = CurrentRule.DaylightTransitionEnd

                    ' Week and DayOfWeek mean something only for floating rules, so fixed-date
                    ' rules leave the columns empty. For Week 2, Sunday, Month 3 and 02:00, the
                    ' text reads "Second Sunday of March at 02:00".
                    If Not StartDay.IsFixedDateRule AndAlso Not EndDay.IsFixedDateRule Then
                        LVI.SubItems.Add(String.Format("{0} {1} of {2} at {3:HH:mm}", CType(StartDay.Week, WeekOfMonth).ToString, StartDay.DayOfWeek.ToString, MonthName(StartDay.Month, False), StartDay.TimeOfDay))
                        LVI.SubItems.Add(String.Format("{0} {1} of {2} at {3:HH:mm}", CType(EndDay.Week, WeekOfMonth).ToString, EndDay.DayOfWeek.ToString, MonthName(EndDay.Month, False), EndDay.TimeOfDay))
                    End If
                End If
            End If
        Next

        ' If the local zone's Id is not in the list, nothing is selected.
        If Not NewSelection Is Nothing Then
            TimeZoneListView.Focus()
            NewSelection.Selected = True
            NewSelection.EnsureVisible()
        End If


    End Sub

    Private Class CTimeZoneComparer
        Implements IComparer(Of TimeZoneInfo)

        Public Function Compare(ByVal x As System.TimeZoneInfo, ByVal y As System.TimeZoneInfo) As Integer Implements System.Collections.Generic.IComparer(Of System.TimeZoneInfo).Compare
            Return TimeSpan.Compare(x.BaseUtcOffset, y.BaseUtcOffset)
        End Function

    End Class

    Private Function GetCurrentAdjustment(TZI As TimeZoneInfo) As TimeZoneInfo.AdjustmentRule
        For Each Rule As TimeZoneInfo.AdjustmentRule In TZI.GetAdjustmentRules()
            ' This returns the first rule that shifts the clock and has not ended yet, or Nothing
            ' for zones without daylight saving. On Windows that is the rule in effect now; Mono
            ' gives one fixed-date rule per period, winter ones and "no change" ones included.
            If Rule.DaylightDelta <> TimeSpan.Zero AndAlso DateTime.UtcNow < Rule.DateEnd Then
                Return Rule
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' This is Nothing when no zone is selected or the selected zone has no daylight saving rule
    ''' that has not ended yet.
    ''' </summary>
    Public ReadOnly Property SelectedAdjustment() As TimeZoneInfo.AdjustmentRule
        Get
            ' None or several selected items both give Nothing.
            If TimeZoneListView.SelectedItems.Count = 1 Then
                Dim TZI As TimeZoneInfo = CType(TimeZoneListView.SelectedItems(0).Tag, TimeZoneInfo)

                If Not TZI Is Nothing Then
                    Return GetCurrentAdjustment(TZI)
                End If

            End If

            Return Nothing
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
