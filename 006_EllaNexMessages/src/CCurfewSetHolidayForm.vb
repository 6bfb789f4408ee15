Public Class CCurfewSetHolidayForm

    '// Holidays database.
    Private mHolidays As New List(Of Date)

    '// Disable updates.
    Private mDisableUpdate As Boolean

    '// Month pattern.
    Public ReadOnly Property MonthBase() As String
        Get
            ' Indexed by the base quarter from GetBaseMonth.
            Static lMonths() As String = {"jan", "apr", "jul", "oct"}
            Dim lBase As Integer = GetBaseMonth()
            If lBase < 0 Then Return "???"
            Return lMonths(lBase)
        End Get
    End Property

    '// Months.
    Public ReadOnly Property Months() As Integer
        Get
            Dim lMonthIndex As Integer
            Dim lBase As Integer
            Dim lrc As Integer

            lrc = 0
            lBase = GetBaseMonth()
            For L = 0 To 5
                ' Bit L is the L-th month from the base quarter's first month. With base 3, bits
                ' 0-5 map to October through March, hence Mod 12. Relies on GetBaseMonth returning
                ' 0 to 3.
                lMonthIndex = (lBase * 3 + L) Mod 12
                If Me.MonthCheckedListBox.GetItemChecked(lMonthIndex) Then lrc = lrc Or (1 << L)
            Next L
            Return lrc
        End Get
    End Property

    '// Days.
    Public ReadOnly Property Days() As List(Of Integer)
        Get
            ' Holds one entry per checked month, in the same order as the Months bits. When months
            ' are unchecked, a list index no longer equals the bit number.
            Dim lrc As New List(Of Integer)
            Dim lBase As Integer = GetBaseMonth()
            Dim lMonthIndex As Integer
            For L = 0 To 5
                lMonthIndex = (lBase * 3 + L) Mod 12
                If Me.MonthCheckedListBox.GetItemChecked(lMonthIndex) Then
                    Dim lDays As Integer = 0
                    For Each lDay In mHolidays
                        ' Bit d-1 marks day d. Holidays on January 1 and 31 give 1 Or (1 << 30) =
                        ' &H40000001.
                        If lMonthIndex = lDay.Month - 1 Then lDays = lDays Or (1 << (lDay.Day - 1))
                    Next
                    lrc.Add(lDays)
                End If
            Next L
            Return lrc
        End Get
    End Property

    ''' <summary>
    ''' Returns the first of the two adjacent quarters (0 = Jan-Mar to 3 = Oct-Dec) that hold every
    ''' checked month, with Oct-Dec wrapping to Jan-Mar. Returns -1 when no month is checked or the
    ''' checked months don't fit such a pair.
    ''' </summary>
    Private Function GetBaseMonth() As Integer
        Dim lMonthIndex As Integer
        Dim lQuarterChecked(3) As Boolean

        For lQuarter = 0 To 3
            For lMonthInQuarter = 0 To 2
                If Me.MonthCheckedListBox.GetItemChecked(lMonthIndex) Then lQuarterChecked(lQuarter) = True
                lMonthIndex += 1
            Next lMonthInQuarter
        Next lQuarter

        If lQuarterChecked(0) AndAlso Not lQuarterChecked(2) AndAlso Not lQuarterChecked(3) Then Return 0
        If lQuarterChecked(1) AndAlso Not lQuarterChecked(0) AndAlso Not lQuarterChecked(3) Then Return 1
        If lQuarterChecked(2) AndAlso Not lQuarterChecked(0) AndAlso Not lQuarterChecked(1) Then Return 2
        If lQuarterChecked(3) AndAlso Not lQuarterChecked(1) AndAlso Not lQuarterChecked(2) Then Return 3
        Return -1
    End Function

    '// Update holidays.
    Private Sub UpdateHolidays()
        ' Sorting keeps list box positions equal to mHolidays indices, because Remove and the
        ' selection handler index mHolidays by list position.
        mHolidays.Sort()
        Me.HolidayListBox.Items.Clear()
        Me.RemoveButton.Enabled = False
        For Each lDate In mHolidays
            Me.HolidayListBox.Items.Add(lDate.ToString("MMMM dd"))
        Next
        ' Annual bolding marks the month and day in every year shown, so the stored 1980 year does
        ' not matter.
        Me.HolidayMonthCalendar.AnnuallyBoldedDates = mHolidays.ToArray
        Me.HolidayMonthCalendar.UpdateBoldedDates()
    End Sub

    '// Add.
    Private Sub AddButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim lError As Boolean
        Dim lUpdate As Boolean

        Dim lDay As Date = Me.HolidayMonthCalendar.SelectionStart
        Do While lDay <= Me.HolidayMonthCalendar.SelectionEnd
            ' Holidays are kept in 1980, a leap year, so equality compares only month and day and
            ' February 29 stays valid.
            Dim lHoliday As New Date(1980, lDay.Month, lDay.Day)
            Dim lFound As Boolean = False
            For Each lItem In mHolidays
                If lHoliday = lItem Then
                    lFound = True
                    Exit For
                End If
            Next
            ' Dates already present are skipped silently. Dates in unchecked months produce one
            ' message after the loop.
            If Not lFound Then
                If Me.MonthCheckedListBox.GetItemChecked(lHoliday.Month - 1) Then
                    lUpdate = True
                    mHolidays.Add(lHoliday)
                Else
                    lError = True
                End If
            End If
            lDay = lDay.AddDays(1)
        Loop

        If lError Then MessageBox.Show("The month must be enabled before this date can be added.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        If lUpdate Then
            Me.UpdateHolidays()
            ' UpdateHolidays rebuilds the list with no selection, so the calendar range is
            ' selected again.
            Me.SelectListFromCalendar()
        End If
    End Sub

    '// Remove.
    Private Sub RemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        ' Removes from the highest selected index down so earlier removals don't shift the indices
        ' still to go.
        For L = Me.HolidayListBox.SelectedIndices.Count - 1 To 0 Step -1
            mHolidays.RemoveAt(Me.HolidayListBox.SelectedIndices(L))
        Next L
        Me.UpdateHolidays()
    End Sub

    '// Select change.
    Private Sub HolidayListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HolidayListBox.SelectedIndexChanged
        '// Enable or disable the remove button.  The remove button is only enabled if an item is selected in the list.
        Me.RemoveButton.Enabled = (Me.HolidayListBox.SelectedIndices.Count > 0)

        '// If we are not updating and if an item is selected, correct the calendar to reflect the item in the list box.
        If mDisableUpdate Then Return
        If Me.HolidayListBox.SelectedIndices.Count <= 0 Then Return

        Dim lDate As Date = mHolidays(Me.HolidayListBox.SelectedIndices(0))
        ' The stored 1980 year is replaced with the calendar's current year so the selection stays
        ' in the year shown.
        Dim lYear As Integer = Me.HolidayMonthCalendar.SelectionStart.Year
        Me.HolidayMonthCalendar.SelectionStart = New Date(lYear, lDate.Month, Math.Min(lDate.Day, Date.DaysInMonth(lYear, lDate.Month)))

        ' The calendar selects one contiguous range, so the end extends only over consecutive
        ' selected days and stops at the first gap. December 31 to January 1 never counts as
        ' consecutive.
        For L = 1 To Me.HolidayListBox.SelectedIndices.Count - 1
            Dim lNewDate As Date = mHolidays(Me.HolidayListBox.SelectedIndices(L))
            If lNewDate = lDate.AddDays(1) Then
                lDate = lDate.AddDays(1)
            Else
                Exit For
            End If
        Next L

        Me.HolidayMonthCalendar.SelectionEnd = New Date(lYear, lDate.Month, Math.Min(lDate.Day, Date.DaysInMonth(lYear, lDate.Month)))
    End Sub

    '// Date selection change.
    Private Sub HolidayMonthCalendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles HolidayMonthCalendar.DateSelected
        Me.SelectListFromCalendar()
    End Sub

    '// Select list from calendar.
    Private Sub SelectListFromCalendar()
        '// Disable updating.
        mDisableUpdate = True

        '// Use the calendar cursor. 
        Dim lDay As Date = Me.HolidayMonthCalendar.SelectionStart
        ' Each selection change raises SelectedIndexChanged, and mDisableUpdate stops it from
        ' resetting the calendar range read here. Every earlier selection is cleared first.
        Me.HolidayListBox.SelectedIndex = -1
        Do While lDay <= Me.HolidayMonthCalendar.SelectionEnd
            '// Standardize the year to 1980.
            Dim lHoliday As New Date(1980, lDay.Month, lDay.Day)
            For lHolidayIndex = 0 To mHolidays.Count - 1
                If lHoliday = mHolidays(lHolidayIndex) Then
                    '// If a match is found, select the item.
                    Me.HolidayListBox.SetSelected(lHolidayIndex, True)
                    Exit For
                End If
            Next lHolidayIndex
            lDay = lDay.AddDays(1)
        Loop

        '// Enable updating.
        mDisableUpdate = False
    End Sub

    '// Month checked or unchecked.
    Private Sub MonthCheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles MonthCheckedListBox.ItemCheck
        Dim CheckedCount As Integer
        Dim lQuarterChecked() As Boolean

        '// If a new month is being checked..
        If e.NewValue = CheckState.Checked Then
            '// Determine which quarters have a month selected.
            ReDim lQuarterChecked(3)
            For L = 0 To 11
                If Me.MonthCheckedListBox.GetItemChecked(L) Then lQuarterChecked(L \ 3) = True
            Next L

            '// Right now, a maximum of 6 months may be enabled.  This logic determines the maximum number of months.
            If Me.MonthCheckedListBox.CheckedIndices.Count >= 6 Then
                ' The month being checked is not counted yet, so six already checked blocks a
                ' seventh.
                MessageBox.Show("Up to 6 months may be selected.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.NewValue = CheckState.Unchecked
            Else
                ' Opposite quarters exclude each other, so checked months always fit within two
                ' adjacent quarters, which GetBaseMonth depends on.
                Select Case e.Index \ 3
                    Case 0
                        '// If January, February or March are checked, don't allow July, August or September to be checked.
                        If lQuarterChecked(2) Then
                            MessageBox.Show("January, February, or March cannot be selected" & vbCr & "if July, August, or September are selected.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.NewValue = CheckState.Unchecked
                        End If

                    Case 1
                        '// If April, May or June are checked, don't allow October, November or December to be checked.
                        If lQuarterChecked(3) Then
                            MessageBox.Show("April, May or June cannot be selected" & vbCr & "if October, November, or December are selected.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.NewValue = CheckState.Unchecked
                        End If

                    Case 2
                        '// If July, August or September are checked, don't allow January, February or March to be checked.
                        If lQuarterChecked(0) Then
                            MessageBox.Show("July, August, or September cannot be selected" & vbCr & "if January, February, or March are selected.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.NewValue = CheckState.Unchecked
                        End If

                    Case 3
                        '// If October, November or December are checked, don't allow April, May or June to be checked.
                        If lQuarterChecked(1) Then
                            MessageBox.Show("October, November, or December cannot be selected" & vbCr & "if April, May or June are selected.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.NewValue = CheckState.Unchecked
                        End If

                End Select
            End If

        Else
            '// If the status of the month is being cleared, don't allow the month to be cleared if it has holidays assigned to it.
            For Each lHoliday In mHolidays
                ' List indices are zero-based while Date.Month is one-based.
                If e.Index = lHoliday.Month - 1 Then
                    MessageBox.Show("The holidays for this month must be removed" & vbCr & "before the month can be deselected.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.NewValue = CheckState.Checked
                    Exit For
                End If
            Next

        End If

        '// This logic disables the OK button if a month has not been selected.  This forces at least one month to be selected.
        CheckedCount = Me.MonthCheckedListBox.CheckedIndices.Count
        If e.CurrentValue = CheckState.Unchecked AndAlso e.NewValue = CheckState.Checked Then
            CheckedCount += 1
        ElseIf e.CurrentValue = CheckState.Checked AndAlso e.NewValue = CheckState.Unchecked Then
            CheckedCount -= 1
        End If
        Me.OK_Button.Enabled = (CheckedCount > 0)

    End Sub

End Class
