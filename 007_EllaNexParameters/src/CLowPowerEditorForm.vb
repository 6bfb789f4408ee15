' Lets the user edit a device's low-power settings: four operation modes, eight schedules plus an
' optional sync schedule, a global schedule offset and four power modes. Setting Parameters copies
' the caller's CParameters into a private working copy, and that copy must be set before the form
' loads, because Load fills every list from it. Each list's Edit button or double-click opens a
' child editor on one parameter value; on OK that value goes back into the working copy and the
' list is rebuilt. Only the OK button copies the low-power fields back into the caller's object,
' so Cancel leaves it untouched.
Imports EllaNex.Configuration

Public Class CLowPowerEditorForm

    ''' <summary>
    ''' 86400 seconds, used to split the schedule offset into a day count and a time of day.
    ''' </summary>
    Private Const SECSPERDAY As Integer = 24 * 60 * 60
    ''' <summary>
    ''' 1440 minutes, used to split schedule periods into a day count and a time of day, and as the
    ''' last entry of the sync interval table.
    ''' </summary>
    Private Const MINSPERDAY As Integer = 24 * 60

    ''' <summary>
    ''' The caller's object; this form writes to it only in OK_Button_Click.
    ''' </summary>
    Private mOriginalParameters As CParameters
    ''' <summary>
    ''' Working copy that every refresh and child editor reads and writes; changes in it are
    ''' discarded unless OK copies them back.
    ''' </summary>
    Private mTemporaryParameters As CParameters

    ''' <summary>
    ''' Serial number last chosen in the schedule viewer; kept between viewer openings and readable
    ''' by the caller.
    ''' </summary>
    Private mISN As Integer

    'PRIVATE SUBS

    Private Sub CLowPowerEditorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The four refreshes are independent; each reads only mTemporaryParameters, so Parameters
        ' must already be set when the form loads.
        OperationModeListRefresh()
        ScheduleListRefresh()
        ScheduleOffsetRefresh()
        PowerModeListRefresh()
    End Sub

    Public Property Parameters() As EllaNex.Configuration.CParameters
        Get
            Return mOriginalParameters
        End Get
        Set(ByVal aValue As EllaNex.Configuration.CParameters)
            ' The caller's object is kept as is, and the edits happen on a new CParameters built
            ' from its arrays.
            mOriginalParameters = aValue
            mTemporaryParameters = New CParameters
            ' Array.Copy throws if the new object's arrays are shorter than the source ones; on
            ' success the working copy holds its own copies of the values, so edits do not reach
            ' the original.
            Array.Copy(mOriginalParameters.Values, mTemporaryParameters.Values, mOriginalParameters.Values.Length)
            Array.Copy(mOriginalParameters.HighValues, mTemporaryParameters.HighValues, mOriginalParameters.HighValues.Length)
            Array.Copy(mOriginalParameters.ExtendedValues, mTemporaryParameters.ExtendedValues, mOriginalParameters.ExtendedValues.Length)
            mTemporaryParameters.BuildNumber = mOriginalParameters.BuildNumber
            mTemporaryParameters.Stream = mOriginalParameters.Stream
            ' InitDefaults runs only after the values, build number and stream are in place.
            mTemporaryParameters.InitDefaults()
        End Set
    End Property

    Public Property ISN() As Integer
        Get
            Return mISN
        End Get
        Set(ByVal aValue As Integer)
            mISN = aValue
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only the low-power fields are copied back: four operation modes, eight consecutive
        ' schedule slots from Schedule0Period, the offset and four power modes. Other parameters
        ' in the caller's object keep their values.
        mOriginalParameters.Parameter(CParameters.EParm.LowPowerDisable1) = mTemporaryParameters.Parameter(CParameters.EParm.LowPowerDisable1)
        mOriginalParameters.Parameter(CParameters.EParm.LowPowerDisable2) = mTemporaryParameters.Parameter(CParameters.EParm.LowPowerDisable2)
        mOriginalParameters.Parameter(CParameters.EParm.LowPowerDisable3) = mTemporaryParameters.Parameter(CParameters.EParm.LowPowerDisable3)
        mOriginalParameters.Parameter(CParameters.EParm.LowPowerDisable4) = mTemporaryParameters.Parameter(CParameters.EParm.LowPowerDisable4)
        mOriginalParameters.Parameter(CParameters.EParm.Schedule0Period) = mTemporaryParameters.Parameter(CParameters.EParm.Schedule0Period)
        mOriginalParameters.Parameter(CParameters.EParm.Schedule0Period + 1) = mTemporaryParameters.Parameter(CParameters.EParm.Schedule0Period + 1)
        mOriginalParameters.Parameter(CParameters.EParm.Schedule0Period + 2) = mTemporaryParameters.Parameter(CParameters.EParm.Schedule0Period + 2)
        mOriginalParameters.Parameter(CParameters.EParm.Schedule0Period + 3) = mTemporaryParameters.Parameter(CParameters.EParm.Schedule0Period + 3)
        mOriginalParameters.Parameter(CParameters.EParm.Schedule0Period + 4) = mTemporaryParameters.Parameter(CParameters.EParm.Schedule0Period + 4)
        mOriginalParameters.Parameter(CParameters.EParm.Schedule0Period + 5) = mTemporaryParameters.Parameter(CParameters.EParm.Schedule0Period + 5)
        mOriginalParameters.Parameter(CParameters.EParm.Schedule0Period + 6) = mTemporaryParameters.Parameter(CParameters.EParm.Schedule0Period + 6)
        mOriginalParameters.Parameter(CParameters.EParm.Schedule0Period + 7) = mTemporaryParameters.Parameter(CParameters.EParm.Schedule0Period + 7)
        mOriginalParameters.Parameter(CParameters.EParm.ScheduleOffsetSecs) = mTemporaryParameters.Parameter(CParameters.EParm.ScheduleOffsetSecs)
        mOriginalParameters.Parameter(CParameters.EParm.PowerMode0) = mTemporaryParameters.Parameter(CParameters.EParm.PowerMode0)
        mOriginalParameters.Parameter(CParameters.EParm.PowerMode1) = mTemporaryParameters.Parameter(CParameters.EParm.PowerMode1)
        mOriginalParameters.Parameter(CParameters.EParm.PowerMode2) = mTemporaryParameters.Parameter(CParameters.EParm.PowerMode2)
        mOriginalParameters.Parameter(CParameters.EParm.PowerMode3) = mTemporaryParameters.Parameter(CParameters.EParm.PowerMode3)
        ' SyncSchedule is copied only when the original reports it writable; otherwise the
        ' original keeps its own value even if the user edited it here.
        If mOriginalParameters.IsWritable(CParameters.EParm.SyncSchedule) Then
            mOriginalParameters.Parameter(CParameters.EParm.SyncSchedule) = mTemporaryParameters.Parameter(CParameters.EParm.SyncSchedule)
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Nothing is copied back, so the caller's parameters stay as they were before the dialog
        ' opened.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the four operation-mode rows from LowPowerDisable1 onward and reselects the row
    ''' that was selected before, matched by position.
    ''' </summary>
    Private Sub OperationModeListRefresh()
        Dim itm As ListViewItem
        Dim mode As COperationModeParameter
        Dim eParm As EllaNex.Configuration.CParameters.EParm
        Dim index As Integer
        Dim selected As ListViewItem = Nothing
        Dim selectedIndex As Integer

        selectedIndex = -1
        ' The selection is recorded by index before Clear, because clearing the items drops it.
        If OperationModeListView.SelectedIndices.Count() = 1 Then
            selectedIndex = OperationModeListView.SelectedIndices(0)
        End If

        OperationModeListView.Items.Clear()
        For index = 0 To 3
            ' The four operation modes are taken to be consecutive EParm values starting at
            ' LowPowerDisable1.
            eParm = CParameters.EParm.LowPowerDisable1 + index
            mode = New COperationModeParameter(mTemporaryParameters, eParm)
            itm = New ListViewItem(index.ToString)
            ' Rows whose low-power setting is disabled show "None" instead of a type; the schedule
            ' and power mode numbers are shown either way.
            If mode.LPEnabled() Then
                itm.SubItems.Add(mode.LPType.ToString)
            Else
                itm.SubItems.Add("None")
            End If
            itm.SubItems.Add(CInt(mode.Schedule).ToString)
            itm.SubItems.Add(CInt(mode.PowerMode).ToString)
            If (index = selectedIndex) Then selected = itm
            OperationModeListView.Items.Add(itm)
        Next

        If selected Is Nothing Then
            selectedIndex = 0
        Else
            selected.Selected = True
        End If
    End Sub

    Private Sub OperationModeListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles OperationModeListView.GotFocus, OperationModeListView.LostFocus, OperationModeEditButton.LostFocus
        ' The Edit button stays enabled while the list or the button itself has focus; the
        ' ActiveControl test covers the moment focus passes from the list to the button, so a
        ' click from the list can still reach it.
        OperationModeEditButton.Enabled = OperationModeListView.Focused() OrElse OperationModeEditButton.Focused OrElse ActiveControl Is OperationModeEditButton
    End Sub

    Private Sub OperationModeListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OperationModeListView.MouseDoubleClick
        OperationModeEdit()
    End Sub

    Private Sub OperationModeEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OperationModeEditButton.Click
        OperationModeEdit()
    End Sub

    ''' <summary>
    ''' Opens the operation-mode editor for the single selected row; with no selection or several
    ''' selected rows nothing is shown, but the editor built on the first line is still disposed.
    ''' </summary>
    Private Sub OperationModeEdit()
        Dim frmOperationModeEditor As New COperationModeEditorForm
        Dim operationModeIndex As Integer

        If OperationModeListView.SelectedIndices.Count = 1 Then
            operationModeIndex = OperationModeListView.SelectedIndices(0)
            ' Row position maps directly to the parameter: row 2 edits LowPowerDisable1 + 2.
            frmOperationModeEditor.Value = mTemporaryParameters.Parameter(CParameters.EParm.LowPowerDisable1 + operationModeIndex)
            frmOperationModeEditor.Number = operationModeIndex
            ' The trigger-action part of the editor is hidden in this form.
            frmOperationModeEditor.HideTriggerAction()
            If frmOperationModeEditor.ShowDialog = DialogResult.OK Then
                mTemporaryParameters.Parameter(CParameters.EParm.LowPowerDisable1 + operationModeIndex) = frmOperationModeEditor.Value()
                OperationModeListRefresh()
            End If
            OperationModeListView.Focus()
        End If
        frmOperationModeEditor.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the schedule list. When the sync schedule is in use, two sync rows come first and
    ''' the eight regular schedules follow, so list positions shift by firstScheduleIndex.
    ''' </summary>
    Private Sub ScheduleListRefresh()
        Dim itm As ListViewItem
        Dim schedule As CScheduleParameter
        Dim syncSchedule As CSyncScheduleParameter
        Dim eParm As EllaNex.Configuration.CParameters.EParm
        Dim index As Integer
        Dim selected As ListViewItem = Nothing
        Dim selectedIndex As Integer
        Dim firstScheduleIndex As Integer = 0

        selectedIndex = -1
        If ScheduleListView.SelectedIndices.Count = 1 Then
            selectedIndex = ScheduleListView.SelectedIndices(0)
        End If

        ScheduleListView.Items.Clear()

        ' Two rows come from one SyncSchedule parameter: the first shows the individual (ISN)
        ' interval, the second shows the group (GID) interval and which group key applies.
        If mTemporaryParameters.IsUsed(CParameters.EParm.SyncSchedule) Then
            firstScheduleIndex = 2
            syncSchedule = New CSyncScheduleParameter(mTemporaryParameters, CParameters.EParm.SyncSchedule)

            itm = New ListViewItem("SCS")
            itm.SubItems.Add(GetSyncSchedulePeriod(syncSchedule.ISNInterval))
            itm.SubItems.Add("Automatic")
            itm.SubItems.Add("Individual")
            If selectedIndex = 0 Then selected = itm
            ScheduleListView.Items.Add(itm)

            itm = New ListViewItem("SCS")
            itm.SubItems.Add(GetSyncSchedulePeriod(syncSchedule.GIDInterval))
            itm.SubItems.Add("Automatic")
            ' A group key outside GID1 to GID4 falls back to the plain label "Group".
            Select Case syncSchedule.GIDKey
                Case CSyncScheduleParameter.EGIDKey.GID1
                    itm.SubItems.Add("Group 1")
                Case CSyncScheduleParameter.EGIDKey.GID2
                    itm.SubItems.Add("Group 2")
                Case CSyncScheduleParameter.EGIDKey.GID3
                    itm.SubItems.Add("Group 3")
                Case CSyncScheduleParameter.EGIDKey.GID4
                    itm.SubItems.Add("Group 4")
                Case Else
                    itm.SubItems.Add("Group")
            End Select
            If selectedIndex = 1 Then selected = itm
            ScheduleListView.Items.Add(itm)

        End If

        For index = 0 To 7
            'Get EParm offset
            eParm = CParameters.EParm.Schedule0Period + index
            Dim minutes As Integer
            schedule = New CScheduleParameter(mTemporaryParameters, eParm)

            itm = New ListViewItem(index.ToString)
            ' A period of 0 shows "None". From 1440 minutes on, the whole days come before the
            ' time of day: 1530 minutes gives 1530 \ 1440 = 1 and a time of 01:30, so "1.01:30".
            ' Under a day, 90 shows as "01:30".
            minutes = schedule.Period
            If minutes = 0 Then
                itm.SubItems.Add("None")
            Else
                If minutes >= MINSPERDAY Then
                    itm.SubItems.Add(String.Format("{0}.{1:HH:mm}", minutes \ MINSPERDAY, Date.MinValue.AddMinutes(minutes)))
                Else
                    itm.SubItems.Add(String.Format("{0:HH:mm}", Date.MinValue.AddMinutes(minutes)))
                End If
            End If

            minutes = schedule.ActiveDuration
            If minutes = 0 Then
                itm.SubItems.Add("None")
            Else
                ' The duration is shown as hours and minutes, each as two digits. For example, 45
                ' shows as 00:45 and 90 shows as 01:30.
                itm.SubItems.Add(String.Format("{0:d2}:{1:d2}", minutes \ 60, minutes Mod 60))
            End If

            ' The offset source is shown as a label; values not listed here show "Other".
            Select Case schedule.OffsetType
                Case CScheduleParameter.EOffsetType.ScheduleOffset
                    itm.SubItems.Add("None")
                Case CScheduleParameter.EOffsetType.CalcFromISN
                    itm.SubItems.Add("Individual")
                Case CScheduleParameter.EOffsetType.CalcFromGID1
                    itm.SubItems.Add("Group 1")
                Case CScheduleParameter.EOffsetType.CalcFromGID2
                    itm.SubItems.Add("Group 2")
                Case CScheduleParameter.EOffsetType.CalcFromGID3
                    itm.SubItems.Add("Group 3")
                Case CScheduleParameter.EOffsetType.CalcFromGID4
                    itm.SubItems.Add("Group 4")
                Case Else
                    itm.SubItems.Add("Other")
            End Select

            ' The saved index is in list positions, so the schedule number is shifted by the sync
            ' rows before comparing: with sync rows, schedule 0 sits at position 2.
            If (index + firstScheduleIndex) = selectedIndex Then selected = itm
            ScheduleListView.Items.Add(itm)
        Next

        If selected Is Nothing Then
            selectedIndex = 0
        Else
            selected.Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Turns a sync interval enum into a period string in the same style as the schedule column.
    ''' </summary>
    Private Function GetSyncSchedulePeriod(ByVal Period As CSyncScheduleParameter.EInterval) As String
        ' Minutes for each interval, indexed by the enum value minus one; Static builds the table
        ' once for all calls.
        Static intervalMinutes() As Integer = {1, 2, 4, 5, 10, 15, 20, 30, 60, 120, 240, 360, 480, 720, MINSPERDAY}

        If Period = CSyncScheduleParameter.EInterval.Disabled Then
            Return "None"
        End If
        ' The 24-hour case is handled on its own so it shows as one day, "1.00:00", where the time
        ' format alone would give 00:00.
        If Period = CSyncScheduleParameter.EInterval.Hours24 Then
            Return "1.00:00"
        End If
        ' An interval whose value is 3 reads the third entry, 4 minutes, and shows "00:04". A
        ' value outside the table range throws IndexOutOfRangeException.
        Return String.Format("{0:HH:mm}", Date.MinValue.AddMinutes(intervalMinutes(Period - 1)))
    End Function

    Private Sub ScheduleListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScheduleEditButton.LostFocus, ScheduleListView.GotFocus, ScheduleListView.LostFocus
        ' Same focus rule as the operation-mode list, applied to the schedule list and its Edit
        ' button.
        ScheduleEditButton.Enabled = ScheduleListView.Focused OrElse ScheduleEditButton.Focused OrElse ActiveControl Is ScheduleEditButton
    End Sub

    Private Sub ScheduleListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScheduleListView.MouseDoubleClick
        ScheduleEdit()
    End Sub

    Private Sub ScheduleEditButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScheduleEditButton.Click
        ScheduleEdit()
    End Sub

    ''' <summary>
    ''' Maps the selected list position back to what it shows and opens the matching editor; nothing
    ''' happens unless exactly one row is selected.
    ''' </summary>
    Private Sub ScheduleEdit()
        Dim scheduleIndex As Integer
        Dim firstScheduleIndex As Integer
        If ScheduleListView.SelectedIndices.Count = 1 Then
            scheduleIndex = ScheduleListView.SelectedIndices(0)
            firstScheduleIndex = 0
            ' This must match the offset used by ScheduleListRefresh, or a selected row would open
            ' the wrong schedule.
            If mTemporaryParameters.IsUsed(CParameters.EParm.SyncSchedule) Then
                firstScheduleIndex = 2
            End If
            If scheduleIndex < firstScheduleIndex Then
                Dim frmSyncSchedule As New CSyncScheduleEditorForm
                frmSyncSchedule.Value = mTemporaryParameters.Parameter(CParameters.EParm.SyncSchedule)
                ' Both sync rows edit the same SyncSchedule value; the row decides whether the
                ' editor shows the individual or the group part.
                If scheduleIndex = 0 Then frmSyncSchedule.ShowOnlyIndividualSCS()
                If scheduleIndex = 1 Then frmSyncSchedule.ShowOnlyGroupSCS()
                If frmSyncSchedule.ShowDialog() = DialogResult.OK Then
                    mTemporaryParameters.Parameter(CParameters.EParm.SyncSchedule) = frmSyncSchedule.Value()
                    ScheduleListRefresh()
                End If
                frmSyncSchedule.Dispose()
            Else
                Dim frmSchedule As New CScheduleEditorForm
                Dim index As Integer
                ' With the two sync rows present, position 3 becomes schedule 1; without them,
                ' position 3 is schedule 3.
                index = scheduleIndex - firstScheduleIndex
                frmSchedule.Number = index
                ' The schedule editor is told whether the sync schedule is in use.
                frmSchedule.SCSEnabled = mTemporaryParameters.IsUsed(CParameters.EParm.SyncSchedule)
                frmSchedule.Value = mTemporaryParameters.Parameter(CParameters.EParm.Schedule0Period + index)
                frmSchedule.HideActions()
                If frmSchedule.ShowDialog = DialogResult.OK Then
                    mTemporaryParameters.Parameter(CParameters.EParm.Schedule0Period + index) = frmSchedule.Value()
                    ScheduleListRefresh()
                End If
                frmSchedule.Dispose()
            End If
            ScheduleListView.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shows the offset in seconds as hours, minutes and seconds, with a day count in front from
    ''' one day on: 90061 gives 90061 \ 86400 = 1 and a time of 01:01:01, so "1.01:01:01".
    ''' </summary>
    Private Sub ScheduleOffsetRefresh()
        Dim value As Integer
        value = mTemporaryParameters.Parameter(CParameters.EParm.ScheduleOffsetSecs)
        If value >= SECSPERDAY Then
            ScheduleOffsetTextBox.Text = String.Format("{0}.{1:HH:mm:ss}", value \ SECSPERDAY, Date.MinValue.AddSeconds(value))
        Else
            ScheduleOffsetTextBox.Text = String.Format("{0:HH:mm:ss}", Date.MinValue.AddSeconds(value))
        End If
    End Sub

    Private Sub ScheduleOffsetEditButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScheduleOffsetEditButton.Click
        Dim value As Integer
        Dim frmScheduleOffsetEditor As CScheduleOffsetEditorForm

        ' The offset editor works in the same seconds that are stored in ScheduleOffsetSecs; on OK
        ' its result is written back and the text box is refreshed.
        value = mTemporaryParameters.Parameter(CParameters.EParm.ScheduleOffsetSecs)

        frmScheduleOffsetEditor = New CScheduleOffsetEditorForm
        frmScheduleOffsetEditor.ScheduleOffset = value

        If frmScheduleOffsetEditor.ShowDialog = DialogResult.OK Then
            mTemporaryParameters.Parameter(CParameters.EParm.ScheduleOffsetSecs) = frmScheduleOffsetEditor.ScheduleOffset
            ScheduleOffsetRefresh()
        End If
        frmScheduleOffsetEditor.Dispose()
    End Sub

    Private Sub ViewSchedulesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewSchedulesButton.Click
        Dim form As CScheduleViewerForm

        form = New CScheduleViewerForm
        ' The viewer gets the working copy, so it shows edits that have not yet been accepted with
        ' OK.
        form.Parameters = mTemporaryParameters
        ' A zero ISN is not passed on, leaving the viewer with its own starting value; whatever
        ' ISN the viewer ends with is kept for next time.
        If mISN <> 0 Then form.ISN = mISN
        form.ShowDialog()
        mISN = form.ISN
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the four power-mode rows and restores the previous selection by position, the same
    ''' way as the operation-mode list.
    ''' </summary>
    Private Sub PowerModeListRefresh()
        Dim itm As ListViewItem
        Dim mode As CPowerModeParameter
        Dim eParm As EllaNex.Configuration.CParameters.EParm
        Dim index As Integer
        Dim selected As ListViewItem = Nothing
        Dim selectedIndex As Integer

        selectedIndex = -1
        If PowerModeListView.SelectedIndices.Count() = 1 Then
            selectedIndex = PowerModeListView.SelectedIndices(0)
        End If

        PowerModeListView.Items.Clear()
        For index = 0 To 3
            ' The four power modes are taken to be consecutive EParm values starting at
            ' PowerMode0.
            eParm = CParameters.EParm.PowerMode0 + index
            mode = New CPowerModeParameter(mTemporaryParameters, eParm)
            itm = New ListViewItem(index.ToString)
            ' Object.Equals compares the two values with their Equals method rather than by
            ' reference, so a row reads "Default" only when the stored data matches its default
            ' value.
            If Object.Equals(mode.Data, mode.DefaultValue) Then
                itm.SubItems.Add("Default")
            Else
                itm.SubItems.Add("Non-default")
            End If
            If (index = selectedIndex) Then selected = itm
            PowerModeListView.Items.Add(itm)
        Next

        If selected Is Nothing Then
            selectedIndex = 0
        Else
            selected.Selected = True
        End If
    End Sub

    Private Sub PowerModeListView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerModeListView.GotFocus, PowerModeListView.LostFocus, PowerModeEditButton.LostFocus
        ' Same focus rule again, for the power-mode list and its Edit button.
        PowerModeEditButton.Enabled = PowerModeListView.Focused() OrElse PowerModeEditButton.Focused OrElse ActiveControl Is PowerModeEditButton
    End Sub

    Private Sub PowerModeListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PowerModeListView.MouseDoubleClick
        PowerModeEdit()
    End Sub

    Private Sub PowerModeEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerModeEditButton.Click
        PowerModeEdit()
    End Sub

    ''' <summary>
    ''' Edits the power mode at the selected row, PowerMode0 + row. On OK the working copy and the
    ''' list are updated; the editor is disposed whether or not anything was selected.
    ''' </summary>
    Private Sub PowerModeEdit()
        Dim frmPowerModeEditor As New CPowerModeEditorForm
        Dim powerModeIndex As Integer

        If PowerModeListView.SelectedIndices.Count = 1 Then
            powerModeIndex = PowerModeListView.SelectedIndices(0)
            frmPowerModeEditor.Value = mTemporaryParameters.Parameter(CParameters.EParm.PowerMode0 + powerModeIndex)
            frmPowerModeEditor.Number = powerModeIndex
            If frmPowerModeEditor.ShowDialog = DialogResult.OK Then
                mTemporaryParameters.Parameter(CParameters.EParm.PowerMode0 + powerModeIndex) = frmPowerModeEditor.Value()
                PowerModeListRefresh()
            End If
            PowerModeListView.Focus()
        End If
        frmPowerModeEditor.Dispose()
    End Sub

End Class
