' Lists the wake-up times a device would use over a chosen number of days, built from a
' CParameters object: one SCS individual schedule, an optional SCS group schedule and eight
' numbered schedules. Parameters must be set before the form loads, because UpdateSchedule does
' nothing while mParameters is Nothing. Each schedule gets an offset from GetOffsetSeconds or from
' a stored value. WakeupTimes then builds the times on a UTC basis, and AddTimesToListView shifts
' them by the optional hour adjustment for display. Every input change rebuilds the whole list,
' and column clicks re-sort it through ListViewItemComparer.
Imports System.Collections.Generic
Imports EllaNex.Configuration
Imports System.Text.RegularExpressions
Public Class CScheduleViewerForm
    Private mParameters As CParameters
    Private mISN As Integer
    Private mSortColumn As Integer
    Private mSortDescending As Boolean

    Private Sub CScheduleViewerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The start is today's UTC date at midnight, not the local date, matching the UTC basis
        ' used by WakeupTimes.
        StartDateDateTimePicker.Value = New Date(Date.UtcNow.Year, Date.UtcNow.Month, Date.UtcNow.Day)
        ' The local offset from UTC is rounded to whole hours, so UTC+5:30 gives 5.5, which rounds
        ' to 6.
        Dim TimeDifference As Integer = CInt(Math.Round((Now - Date.UtcNow).TotalHours))
        If TimeDifference >= -12 AndAlso TimeDifference <= 12 Then
            ' Combo index 12 means no shift, because AdjustTimeSpan subtracts 12 from the index.
            ' Zones outside ±12 hours leave the selection unchanged.
            AdjustTimeComboBox.SelectedIndex = 12 + TimeDifference
        End If
        ' The list is filled before sorting, and sorting by column 0 ascending also sets the
        ' header icons.
        UpdateSchedule()
        SortSchedules(0, False)
    End Sub

    Public Property Parameters() As CParameters
        Get
            Return mParameters
        End Get
        Set(ByVal Value As CParameters)
            mParameters = Value
            ' Assigning Parameters also loads the stored ISN into the text box. It does not
            ' rebuild the list; Load or a later input change does that.
            ISN = mParameters.Parameter(CParameters.EParm.SCSISN)
        End Set
    End Property

    Public Property ISN() As Integer
        Get
            Return mISN
        End Get
        Set(ByVal Value As Integer)
            mISN = Value
            ' The ISN is shown as the fixed prefix plus at least six uppercase hex digits, the
            ' same shape the Validated handler parses back.
            ISNMaskedTextBox.Text = String.Format("DCCXXX{0:X6}", mISN)
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub UpdateSchedule()
        Dim StartDate As Date
        Dim Days As Integer
        Dim Offset As Integer
        Dim GIDOffset As Integer

        If mParameters Is Nothing Then Exit Sub
        ' The picker value is in display time, so the adjustment is subtracted to get the UTC
        ' basis, and AddTimesToListView adds it back. With +2 hours and a midnight pick, StartDate
        ' is 22:00 UTC the day before, and the first shown times start at the picked midnight.
        StartDate = StartDateDateTimePicker.Value - AdjustTimeSpan()
        Days = DaysNumericUpDown.Value

        Dim SCSIndParameter As CSyncScheduleParameter = _
            New CSyncScheduleParameter(mParameters, CParameters.EParm.SCSConfig)
        ' Rows from all ten sources are appended after this single clear, so each rebuild starts
        ' empty.
        ScheduleListView.Items.Clear()
        With SCSIndParameter
            ' The individual schedule's offset is seeded from the device ISN, which spreads
            ' devices across the period.
            Dim IndividualTimes As List(Of Date) = WakeupTimes( _
                .ISNMinutes, _
                GetOffsetSeconds(mISN, .ISNMinutes), _
                StartDate, _
                Days)
            AddTimesToListView(IndividualTimes, "SCS Individual")
            ' The group schedule is listed only when a group key is chosen. The key picks which
            ' GID parameter seeds the offset, and an unrecognised key falls back to zero offset.
            If .GIDKey <> CSyncScheduleParameter.EGIDKey.None Then
                Select Case .GIDKey
                    Case CSyncScheduleParameter.EGIDKey.GID1
                        GIDOffset = GetOffsetSeconds( _
                        mParameters.Parameter(CParameters.EParm.GID1), _
                        .GIDMinutes)
                    Case CSyncScheduleParameter.EGIDKey.GID2
                        GIDOffset = GetOffsetSeconds( _
                        mParameters.Parameter(CParameters.EParm.GID2), _
                        .GIDMinutes)
                    Case CSyncScheduleParameter.EGIDKey.GID3
                        GIDOffset = GetOffsetSeconds( _
                        mParameters.Parameter(CParameters.EParm.GID3), _
                        .GIDMinutes)
                    Case CSyncScheduleParameter.EGIDKey.GID4
                        GIDOffset = GetOffsetSeconds( _
                        mParameters.Parameter(CParameters.EParm.GID4), _
                        .GIDMinutes)
                    Case Else
                        GIDOffset = 0
                End Select
                Dim GroupTimes As List(Of Date) = WakeupTimes( _
                    .GIDMinutes, _
                    GIDOffset, _
                    StartDate, _
                    Days)
                AddTimesToListView(GroupTimes, "SCS Group")
            End If
        End With
        ' The eight schedules are read from consecutive enum values starting at Schedule0Config.
        For ScheduleIndex As Integer = 0 To 7
            Dim ScheduleParameter As New CScheduleParameter( _
                mParameters, _
                CParameters.EParm.Schedule0Config + ScheduleIndex)
            Dim ScheduleTimes As List(Of Date)
            With ScheduleParameter
                Select Case .OffsetType
                    Case CScheduleParameter.EOffsetType.CalcFromISN
                        Offset = GetOffsetSeconds(mISN, .Period)
                    Case CScheduleParameter.EOffsetType.CalcFromGID1
                        Offset = GetOffsetSeconds( _
                            mParameters.Parameter(CParameters.EParm.GID1), _
                            .Period)
                    Case CScheduleParameter.EOffsetType.CalcFromGID2
                        Offset = GetOffsetSeconds( _
                            mParameters.Parameter(CParameters.EParm.GID2), _
                            .Period)
                    Case CScheduleParameter.EOffsetType.CalcFromGID3
                        Offset = GetOffsetSeconds( _
                            mParameters.Parameter(CParameters.EParm.GID3), _
                            .Period)
                    Case CScheduleParameter.EOffsetType.CalcFromGID4
                        Offset = GetOffsetSeconds( _
                            mParameters.Parameter(CParameters.EParm.GID4), _
                            .Period)
                    Case CScheduleParameter.EOffsetType.ScheduleOffset
                        ' This offset type takes the stored value directly as seconds instead of
                        ' deriving it from a key.
                        Offset = mParameters.Parameter(CParameters.EParm.Schedule0Offset)
                    Case Else
                        Offset = 0
                End Select
                ' A zero Period makes WakeupTimes return an empty list, so that schedule adds no
                ' rows.
                ScheduleTimes = WakeupTimes( _
                    .Period, _
                    Offset, _
                    StartDate, _
                    Days)
            End With
            AddTimesToListView(ScheduleTimes, String.Format("Schedule {0}", ScheduleIndex))
        Next
    End Sub

    ''' <summary>
    ''' Returns times on a grid of PeriodMinutes anchored at 1980-01-01 plus OffsetSeconds. Times
    ''' run from StartTime inclusive to StartTime plus Days exclusive.
    ''' </summary>
    Private Shared Function WakeupTimes( _
        ByVal PeriodMinutes As Integer, _
        ByVal OffsetSeconds As Integer, _
        ByVal StartTime As Date, _
        ByVal Days As Integer) _
        As List(Of Date)

        Dim ReferenceTime As Date
        Dim EndTime As Date
        Dim RemainingSeconds As Integer
        Dim TotalSeconds As Integer
        Dim WakeTime As Date

        Dim Times As New List(Of Date)

        If PeriodMinutes = 0 Then Return Times

        ReferenceTime = New Date(1980, 1, 1).AddSeconds(OffsetSeconds)
        ' The elapsed seconds are converted to Integer, which holds about 68 years of seconds, so
        ' start dates that far past the reference overflow here.
        TotalSeconds = (StartTime - ReferenceTime).TotalSeconds
        RemainingSeconds = TotalSeconds Mod (PeriodMinutes * 60)
        ' Example: period 60, offset 1800 and start 10:00. The remainder is 1800, so WakeTime
        ' becomes 09:30 and the loop yields 10:30, 11:30 and so on.
        WakeTime = StartTime.AddSeconds(-RemainingSeconds)
        ' The aligned time is kept only when it falls exactly on the start. Otherwise it lies
        ' before the start and only serves as the base for the loop.
        If RemainingSeconds = 0 Then
            Times.Add(WakeTime)
        End If
        EndTime = StartTime.AddDays(Days)
        Do
            WakeTime = WakeTime.AddMinutes(PeriodMinutes)
            ' The end is exclusive, so a time exactly Days after the start is not listed.
            If WakeTime >= EndTime Then Exit Do
            Times.Add(WakeTime)
        Loop
        Return Times
    End Function

    ''' <summary>
    ''' Returns the key modulo twice the period, in half-minute steps, giving 0 up to just under one
    ''' period. Example: key 1000 and period 60 give 1000 mod 120 = 40, so 1200 seconds. A period of
    ''' zero or less gives 0.
    ''' </summary>
    Private Shared Function GetOffsetSeconds(ByVal Key As Integer, ByVal PeriodMinutes As Integer) As Integer
        If PeriodMinutes <= 0 Then Return 0
        Return (Key Mod (PeriodMinutes * 2)) * 30
    End Function

    Private Sub AddTimesToListView(ByVal Times As List(Of Date), ByVal ScheduleName As String)
        Dim LVI As ListViewItem
        For Each T As Date In Times
            ' The display adjustment is added back here. The fixed-width format makes plain string
            ' order match time order, which the comparer relies on.
            LVI = ScheduleListView.Items.Add(T.Add(AdjustTimeSpan).ToString("yyyy-MM-dd HH:mm:ss"))
            LVI.SubItems.Add(ScheduleName)
        Next
    End Sub

    Private Function AdjustTimeSpan() As TimeSpan
        If AdjustTimeCheckBox.Checked AndAlso AdjustTimeComboBox.SelectedIndex >= 0 Then
            ' Indexes 0 to 24 map to -12 to +12 hours. An unchecked box or no selection means no
            ' shift.
            Return New TimeSpan(AdjustTimeComboBox.SelectedIndex - 12, 0, 0)
        Else
            Return New TimeSpan(0, 0, 0)
        End If
    End Function

    Public Class ListViewItemComparer
        Implements System.Collections.IComparer

        Private mColumn As Integer
        Private mDecending As Boolean

        Public Sub New(Optional ByVal column As Integer = 0, Optional ByVal Decending As Boolean = False)
            mColumn = column
            mDecending = Decending
        End Sub

        ''' <summary>
        ''' Compares the text in one column as integers when both values look numeric, otherwise as
        ''' strings, and negates the result for descending order.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim ReturnValue As Integer = 0
            Try
                Dim String1 As String = DirectCast(x, ListViewItem).SubItems(mColumn).Text
                Dim String2 As String = DirectCast(y, ListViewItem).SubItems(mColumn).Text
                ' IsNumeric accepts text that Integer.Parse rejects, such as decimals. Any such
                ' exception, or a missing subitem, is caught and the two items are treated as
                ' equal.
                If IsNumeric(String1) AndAlso IsNumeric(String2) Then
                    Dim Number1 As Integer = Integer.Parse(String1)
                    Dim Number2 As Integer = Integer.Parse(String2)
                    If Number1 > Number2 Then
                        ReturnValue = 1
                    ElseIf Number1 < Number2 Then
                        ReturnValue = -1
                    Else
                        ReturnValue = 0
                    End If
                Else
                    ReturnValue = String.Compare(String1, String2)
                End If
                If mDecending Then
                    ReturnValue = -ReturnValue
                End If
            Catch ex As Exception
            End Try
            Return ReturnValue
        End Function
    End Class

    Private Sub AdjustTimeCheckBox_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles AdjustTimeCheckBox.CheckedChanged
        AdjustTimeComboBox.Enabled = AdjustTimeCheckBox.Checked
        UpdateSchedule()
    End Sub

    Private Sub AdjustTimeComboBox_SelectedIndexChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles AdjustTimeComboBox.SelectedIndexChanged
        UpdateSchedule()
    End Sub

    Private Sub StartDateDateTimePicker_ValueChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles StartDateDateTimePicker.ValueChanged
        UpdateSchedule()
    End Sub

    Private Sub DaysNumericUpDown_ValueChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles DaysNumericUpDown.ValueChanged
        UpdateSchedule()
    End Sub

    Private Sub ListView_ColumnClick( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.ColumnClickEventArgs) _
        Handles ScheduleListView.ColumnClick

        Dim Descending As Boolean
        ' Clicking the current sort column toggles its direction, and clicking a new column starts
        ' ascending.
        If e.Column = mSortColumn Then
            Descending = Not mSortDescending
        Else
            Descending = False
        End If
        SortSchedules(e.Column, Descending)
    End Sub
    Private Sub SortSchedules(ByVal SortColumn As Integer, ByVal Descending As Boolean)
        ' Create an instance of a ListView column sorter and assign it 
        ' to the ListView control.
        ScheduleListView.ListViewItemSorter = New ListViewItemComparer(SortColumn, Descending)
        ' The chosen column and direction are stored so the next click can decide whether to
        ' toggle.
        mSortColumn = SortColumn
        mSortDescending = Descending
        ' The sorted column shows image 1 for descending or 2 for ascending, and every other
        ' column shows image 0.
        For ColumnIndex As Integer = 0 To ScheduleListView.Columns.Count - 1
            If ColumnIndex = SortColumn Then
                If Descending Then
                    ScheduleListView.Columns(ColumnIndex).ImageIndex = 1
                Else
                    ScheduleListView.Columns(ColumnIndex).ImageIndex = 2
                End If
            Else
                ScheduleListView.Columns(ColumnIndex).ImageIndex = 0
            End If
        Next

        ' Perform the sort with these new sort options.
        ScheduleListView.Sort()
    End Sub

    Private Sub ISNMaskedTextBox_Validated( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles ISNMaskedTextBox.Validated

        Dim ISNString As String = ISNMaskedTextBox.Text

        ' Length is checked first so that a short or long entry gets its own message. With exactly
        ' 12 characters, the unanchored 12-character pattern can only match the whole text.
        If ISNString.Length <> 12 Then
            ISNErrorProvider.SetError(ISNMaskedTextBox, "ISN must be 12 characters long")
        ElseIf Not Regex.IsMatch(ISNString, "DCCXXX[0-9a-fA-F][0-9a-fA-F][0-9a-fA-F][0-9a-fA-F][0-9a-fA-F][0-9a-fA-F]") Then
            ISNErrorProvider.SetError(ISNMaskedTextBox, "ISN must end in 6 hexadecimal digits")
        Else
            ISNErrorProvider.SetError(ISNMaskedTextBox, String.Empty)
            ' The last six characters are parsed as hex into mISN directly, so the text box is not
            ' reformatted. The list is then rebuilt with the new ISN.
            mISN = Integer.Parse(ISNString.Substring(6), Globalization.NumberStyles.AllowHexSpecifier)
            UpdateSchedule()
        End If
    End Sub
End Class
