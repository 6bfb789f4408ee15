' Edits the data-log recording and upload settings of a CParameters set in a dialog, working on a
' scratch set so that Cancel writes nothing back into the caller's parameters. The caller assigns
' Parameters before the form is shown. The setter builds mTemporaryParameters, and Load fills the
' mask list and the upload controls from it. Edit opens a CBitEditor on one mask at a time and
' stores the result in the scratch set. Only the OK path runs CommitChange, which packs the
' control values into eDataLogConfig and copies twelve parameters back into the original set where
' they differ.
Imports EllaNex.Configuration

Public Class CDataLogConfigForm

    ''' <summary>
    ''' The caller's parameter set; only CommitChange writes into it.
    ''' </summary>
    Private mOriginalParameters As CParameters
    ''' <summary>
    ''' Scratch set that every edit and control value goes into until OK is pressed.
    ''' </summary>
    Private mTemporaryParameters As CParameters
    ''' <summary>
    ''' Whole days last computed by DayTimeCalculation; TimeInSecondCalculation reads it, so the two
    ''' must be called in that order.
    ''' </summary>
    Private mNumbersOfDays As Integer

    ''' <summary>
    ''' Must be assigned before the form loads, because Load and BitMaskListRefresh read
    ''' mTemporaryParameters, which only this setter creates.
    ''' </summary>
    Public Property Parameters() As CParameters
        Get
            Return Me.mOriginalParameters
        End Get
        Set(ByVal value As CParameters)
            Me.mOriginalParameters = value
            ' A fresh set for each assignment, so edits left over from an earlier assignment do
            ' not carry into the next one.
            mTemporaryParameters = New CParameters

            ' Array.Copy needs the three destination arrays of the new set to be at least as long
            ' as the source arrays, or it throws.
            Array.Copy(mOriginalParameters.Values, mTemporaryParameters.Values, mOriginalParameters.Values.Length)
            Array.Copy(mOriginalParameters.HighValues, mTemporaryParameters.HighValues, mOriginalParameters.HighValues.Length)
            Array.Copy(mOriginalParameters.ExtendedValues, mTemporaryParameters.ExtendedValues, mOriginalParameters.ExtendedValues.Length)
            mTemporaryParameters.BuildNumber = mOriginalParameters.BuildNumber
            mTemporaryParameters.Stream = mOriginalParameters.Stream

            ' Runs after the copied values, build number and stream are in place on the scratch
            ' set.
            mTemporaryParameters.InitDefaults()
        End Set
    End Property

    Private Sub CDataLogConfigForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Builds the mask rows first, then reads the packed eDataLogConfig word into the
        ' transport, upload, record, direction and age-limit controls.
        BitMaskListRefresh()

        Dim dataLogconfig As CDataLogConfigParameter
        dataLogconfig = New CDataLogConfigParameter(mTemporaryParameters, EllaNex.Configuration.CParameters.EParm.eDataLogConfig)

        ' Combo box indices are taken directly as the stored values, so the item order in
        ' TransportComboBox and UploadDirectionComboBox must match the values
        ' CDataLogConfigParameter uses.
        TransportComboBox.SelectedIndex = Convert.ToInt32(dataLogconfig.SatelliteUpload)
        UploadCheckBox.Checked = dataLogconfig.Upload
        RecordCheckBox.Checked = dataLogconfig.Record
        UploadDirectionComboBox.SelectedIndex = dataLogconfig.UploadDirection
        ' Splits the age limit in seconds into whole days plus a remainder, for example 90061
        ' seconds gives 1 day here and 3661 seconds on the next call.
        Dim days As Integer = DayTimeCalculation(dataLogconfig.UploadAgeLimit)
        DaysNumericUpDown.Value = days
        Dim time As Integer = TimeInSecondCalculation(dataLogconfig.UploadAgeLimit)
        ' The remainder is shown as a time of day on a fixed base date, so 3661 seconds displays
        ' as 01:01:01; CommitChange reads back only the hour, minute and second.
        AgeLimitDateTimePicker.Value = New Date(1980, 1, 1).AddSeconds(time)

    End Sub

    ''' <summary>
    ''' Runs on both focus gain and focus loss, so EditButton stays enabled while focus moves
    ''' between the list and the button.
    ''' </summary>
    Private Sub BitMaskListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BitMaskListView.LostFocus, BitMaskListView.LostFocus, BitMaskListView.GotFocus
        EditButton.Enabled = (BitMaskListView.Focused OrElse EditButton.Focused)
    End Sub

    ''' <summary>
    ''' Clicking the button and double-clicking a row both lead to the same Edit routine.
    ''' </summary>
    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click
        Edit()
    End Sub

    Private Sub MaskListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MaskListView.MouseDoubleClick
        Edit()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Committing before closing means the caller sees the updated Parameters once ShowDialog
        ' returns OK.
        CommitChange()
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without CommitChange, so all bit-mask and control edits stay in mTemporaryParameters
    ''' and are dropped.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds all eleven rows from the scratch set. The row order is what Edit uses to select a
    ''' parameter, so any row added or moved here must also change the matching Case there.
    ''' </summary>
    Private Sub BitMaskListRefresh()
        Dim listItem As ListViewItem

        ' Clearing first keeps the row indices starting at 0 each time the list is rebuilt after
        ' an edit.
        MaskListView.Items.Clear()

        ' Each row shows its parameter in hexadecimal, so a value of 255 appears as FF.
        listItem = New ListViewItem("Master")
        listItem.SubItems.Add(mTemporaryParameters.Parameter(CParameters.EParm.eDataLogControl).ToString("X"))
        ' Rows 0 to 6 go into the first designer group and rows 7 to 10 into the second, so the
        ' list view needs both groups defined.
        listItem.Group = MaskListView.Groups(0)
        MaskListView.Items.Add(listItem)

        listItem = New ListViewItem("Terminal Status")
        listItem.SubItems.Add(mTemporaryParameters.Parameter(CParameters.EParm.eStatusLogConfig).ToString("X"))
        listItem.Group = MaskListView.Groups(0)
        MaskListView.Items.Add(listItem)

        listItem = New ListViewItem("Terminal Errors")
        listItem.SubItems.Add(mTemporaryParameters.Parameter(CParameters.EParm.eErrorLogConfig).ToString("X"))
        listItem.Group = MaskListView.Groups(0)
        MaskListView.Items.Add(listItem)

        listItem = New ListViewItem("Script Actions (0-63)")
        listItem.SubItems.Add(mTemporaryParameters.Parameter(CParameters.EParm.x1FC_ActionLog1Config).ToString("X"))
        listItem.Group = MaskListView.Groups(0)
        MaskListView.Items.Add(listItem)

        listItem = New ListViewItem("Script Actions (64-127)")
        listItem.SubItems.Add(mTemporaryParameters.Parameter(CParameters.EParm.x1FD_ActionLog2Config).ToString("X"))
        listItem.Group = MaskListView.Groups(0)
        MaskListView.Items.Add(listItem)

        listItem = New ListViewItem("Script Alarms")
        listItem.SubItems.Add(mTemporaryParameters.Parameter(CParameters.EParm.x1FE_AlarmLogConfig).ToString("X"))
        listItem.Group = MaskListView.Groups(0)
        MaskListView.Items.Add(listItem)

        listItem = New ListViewItem("Script Timers")
        listItem.SubItems.Add(mTemporaryParameters.Parameter(CParameters.EParm.x1FF_TimerLogConfig).ToString("X"))
        listItem.Group = MaskListView.Groups(0)
        MaskListView.Items.Add(listItem)

        ' Labels repeat across the two groups, so only the row index tells the two Master rows
        ' apart.
        listItem = New ListViewItem("Master")
        listItem.SubItems.Add(mTemporaryParameters.Parameter(CParameters.EParm.eDataLogTransport).ToString("X"))
        listItem.Group = MaskListView.Groups(1)
        MaskListView.Items.Add(listItem)

        listItem = New ListViewItem("Terminal Status")
        listItem.SubItems.Add(mTemporaryParameters.Parameter(CParameters.EParm.eStatusLogUpload).ToString("X"))
        listItem.Group = MaskListView.Groups(1)
        MaskListView.Items.Add(listItem)

        listItem = New ListViewItem("Terminal Errors")
        listItem.SubItems.Add(mTemporaryParameters.Parameter(CParameters.EParm.eErrorLogUpload).ToString("X"))
        listItem.Group = MaskListView.Groups(1)
        MaskListView.Items.Add(listItem)

        listItem = New ListViewItem("Poll Reports")
        listItem.SubItems.Add(mTemporaryParameters.Parameter(CParameters.EParm.ePollLogUpload).ToString("X"))
        listItem.Group = MaskListView.Groups(1)
        MaskListView.Items.Add(listItem)
    End Sub

    ''' <summary>
    ''' Integer division truncates, so 86399 seconds gives 0 days and 86400 gives 1. It also stores
    ''' the result for TimeInSecondCalculation.
    ''' </summary>
    Private Function DayTimeCalculation(ByVal Seconds As Integer) As Integer
        mNumbersOfDays = Seconds \ (24 * 60 * 60)
        Return mNumbersOfDays
    End Function

    ''' <summary>
    ''' Subtracts the days stored by the last DayTimeCalculation call, so 90061 seconds after 1 day
    ''' leaves 3661.
    ''' </summary>
    Private Function TimeInSecondCalculation(ByVal Seconds As Integer) As Integer
        Return Seconds - (mNumbersOfDays * 24 * 60 * 60)
    End Function

    ''' <summary>
    ''' Opens the bit editor for the one selected mask row and writes the edited value back into the
    ''' scratch set.
    ''' </summary>
    Private Sub Edit()
        ' Does nothing unless exactly one row is selected.
        If MaskListView.SelectedIndices.Count = 1 Then
            Dim bitEditor As CBitEditor
            Dim index As Integer = MaskListView.SelectedIndices(0)
            ' The parameter is held as an Object so it can be handed to EditValue and then turned
            ' back into ULong with CULng before it is stored.
            Dim value As Object
            Select Case index
                Case 0
                    value = mTemporaryParameters.Parameter(CParameters.EParm.eDataLogControl)
                    ' The first argument is 32 for the two data-log rows (0 and 7) and 64 for the
                    ' other rows.
                    bitEditor = New CBitEditor(32, "05D DataLogRecord", "Record to data log", DataLogBitEditor.mBitTitles, 0)
                    bitEditor.EditValue(value)
                    mTemporaryParameters.Parameter(CParameters.EParm.eDataLogControl) = CULng(value)
                Case 1
                    value = mTemporaryParameters.Parameter(CParameters.EParm.eStatusLogConfig)
                    bitEditor = New CBitEditor(64, "100 StatusLogEnable", "Status Messages", StatusLogBitEditor.mBitTitles, 0)
                    bitEditor.EditValue(value)
                    mTemporaryParameters.Parameter(CParameters.EParm.eStatusLogConfig) = CULng(value)
                Case 2
                    value = mTemporaryParameters.Parameter(CParameters.EParm.eErrorLogConfig)
                    bitEditor = New CBitEditor(64, "104 ErrorLogEnable", "Error Messages", ErrorLogBitEditor.mBitTitles, 0)
                    bitEditor.EditValue(value)
                    mTemporaryParameters.Parameter(CParameters.EParm.eErrorLogConfig) = CULng(value)
                Case 3
                    value = mTemporaryParameters.Parameter(CParameters.EParm.x1FC_ActionLog1Config)
                    bitEditor = New CBitEditor(64, "1FC ActionLog1", "Actions 00-63", 0)
                    bitEditor.EditValue(value)
                    mTemporaryParameters.Parameter(CParameters.EParm.x1FC_ActionLog1Config) = CULng(value)
                Case 4
                    value = mTemporaryParameters.Parameter(CParameters.EParm.x1FD_ActionLog2Config)
                    bitEditor = New CBitEditor(64, "1FD ActionLog2", "Actions 64-127", 64)
                    bitEditor.EditValue(value)
                    mTemporaryParameters.Parameter(CParameters.EParm.x1FD_ActionLog2Config) = CULng(value)
                Case 5 '00 - 63
                    value = mTemporaryParameters.Parameter(CParameters.EParm.x1FE_AlarmLogConfig)
                    bitEditor = New CBitEditor(64, "1FE AlarmLog", "Alarms 00-63", 0)
                    bitEditor.EditValue(value)
                    mTemporaryParameters.Parameter(CParameters.EParm.x1FE_AlarmLogConfig) = CULng(value)
                Case 6
                    value = mTemporaryParameters.Parameter(CParameters.EParm.x1FF_TimerLogConfig)
                    bitEditor = New CBitEditor(64, "1FF TimerLog", "Timers 00-63", 0)
                    bitEditor.EditValue(value)
                    mTemporaryParameters.Parameter(CParameters.EParm.x1FF_TimerLogConfig) = CULng(value)
                Case 7
                    value = mTemporaryParameters.Parameter(CParameters.EParm.eDataLogTransport)
                    bitEditor = New CBitEditor(32, "05B DataLogUpload", "GPRS upload of data log", DataLogBitEditor.mBitTitles, 0)
                    bitEditor.EditValue(value)
                    mTemporaryParameters.Parameter(CParameters.EParm.eDataLogTransport) = CULng(value)
                Case 8
                    value = mTemporaryParameters.Parameter(CParameters.EParm.eStatusLogUpload)
                    bitEditor = New CBitEditor(64, "108 StatusLogUpload", "Status Messages", StatusLogBitEditor.mBitTitles, 0)
                    bitEditor.EditValue(value)
                    mTemporaryParameters.Parameter(CParameters.EParm.eStatusLogUpload) = CULng(value)
                Case 9
                    value = mTemporaryParameters.Parameter(CParameters.EParm.eErrorLogUpload)
                    bitEditor = New CBitEditor(64, "10A ErrorLogUpload", "Error Messages", ErrorLogBitEditor.mBitTitles, 0)
                    bitEditor.EditValue(value)
                    mTemporaryParameters.Parameter(CParameters.EParm.eErrorLogUpload) = CULng(value)
                Case 10
                    value = mTemporaryParameters.Parameter(CParameters.EParm.ePollLogUpload)
                    bitEditor = New CBitEditor(64, "10C PollLogUpload", "Poll Reports", x010C_PollLogUploadBitEditor.mBitTitles, 80)
                    bitEditor.EditValue(value)
                    mTemporaryParameters.Parameter(CParameters.EParm.ePollLogUpload) = CULng(value)
            End Select
            ' Redraws the list so the row shows the new hexadecimal value. It also runs when the
            ' index matches no Case.
            BitMaskListRefresh()
        End If
    End Sub

    ''' <summary>
    ''' Writes the dialog state into the scratch set, then copies back only the twelve parameters
    ''' this form manages. Any other parameter that differs in the scratch set is not copied.
    ''' </summary>
    Private Sub CommitChange()
        Dim dataLogConfig As CDataLogConfigParameter
        ' Wraps the eDataLogConfig word of the scratch set, so each property set below updates
        ' that word before it is compared with the original.
        dataLogConfig = New CDataLogConfigParameter(mTemporaryParameters, EllaNex.Configuration.CParameters.EParm.eDataLogConfig)

        dataLogConfig.SatelliteUpload = TransportComboBox.SelectedIndex
        dataLogConfig.Upload = UploadCheckBox.Checked
        dataLogConfig.Record = RecordCheckBox.Checked
        dataLogConfig.UploadDirection = CType(UploadDirectionComboBox.SelectedIndex, CDataLogConfigParameter.EUploadDirection)
        Dim time As Date = AgeLimitDateTimePicker.Value
        ' Rebuilds the total in seconds, so 1 day at 01:01:01 gives 3600 + 60 + 1 + 86400 = 90061,
        ' the same value Load split. DaysNumericUpDown.Value is Decimal, so a total above
        ' Int32.MaxValue (reached at about 24855 days) makes CInt throw OverflowException.
        dataLogConfig.UploadAgeLimit = CInt((time.Hour * 60 * 60) + ((time.Minute) * 60) + time.Second + DaysNumericUpDown.Value * (24 * 60 * 60))

        ' Each parameter is assigned on the original set only when its value differs from the
        ' scratch value, so parameters the user left alone are not written to.
        If mTemporaryParameters.Parameter(CParameters.EParm.eDataLogConfig) <> mOriginalParameters.Parameter(CParameters.EParm.eDataLogConfig) Then mOriginalParameters.Parameter(CParameters.EParm.eDataLogConfig) = mTemporaryParameters.Parameter(CParameters.EParm.eDataLogConfig)
        If mTemporaryParameters.Parameter(CParameters.EParm.eDataLogTransport) <> mOriginalParameters.Parameter(CParameters.EParm.eDataLogTransport) Then mOriginalParameters.Parameter(CParameters.EParm.eDataLogTransport) = mTemporaryParameters.Parameter(CParameters.EParm.eDataLogTransport)
        If mTemporaryParameters.Parameter(CParameters.EParm.eDataLogControl) <> mOriginalParameters.Parameter(CParameters.EParm.eDataLogControl) Then mOriginalParameters.Parameter(CParameters.EParm.eDataLogControl) = mTemporaryParameters.Parameter(CParameters.EParm.eDataLogControl)
        If mTemporaryParameters.Parameter(CParameters.EParm.eStatusLogUpload) <> mOriginalParameters.Parameter(CParameters.EParm.eStatusLogUpload) Then mOriginalParameters.Parameter(CParameters.EParm.eStatusLogUpload) = mTemporaryParameters.Parameter(CParameters.EParm.eStatusLogUpload)
        If mTemporaryParameters.Parameter(CParameters.EParm.eErrorLogUpload) <> mOriginalParameters.Parameter(CParameters.EParm.eErrorLogUpload) Then mOriginalParameters.Parameter(CParameters.EParm.eErrorLogUpload) = mTemporaryParameters.Parameter(CParameters.EParm.eErrorLogUpload)
        If mTemporaryParameters.Parameter(CParameters.EParm.ePollLogUpload) <> mOriginalParameters.Parameter(CParameters.EParm.ePollLogUpload) Then mOriginalParameters.Parameter(CParameters.EParm.ePollLogUpload) = mTemporaryParameters.Parameter(CParameters.EParm.ePollLogUpload)
        If mTemporaryParameters.Parameter(CParameters.EParm.eStatusLogConfig) <> mOriginalParameters.Parameter(CParameters.EParm.eStatusLogConfig) Then mOriginalParameters.Parameter(CParameters.EParm.eStatusLogConfig) = mTemporaryParameters.Parameter(CParameters.EParm.eStatusLogConfig)
        If mTemporaryParameters.Parameter(CParameters.EParm.eErrorLogConfig) <> mOriginalParameters.Parameter(CParameters.EParm.eErrorLogConfig) Then mOriginalParameters.Parameter(CParameters.EParm.eErrorLogConfig) = mTemporaryParameters.Parameter(CParameters.EParm.eErrorLogConfig)
        If mTemporaryParameters.Parameter(CParameters.EParm.x1FC_ActionLog1Config) <> mOriginalParameters.Parameter(CParameters.EParm.x1FC_ActionLog1Config) Then mOriginalParameters.Parameter(CParameters.EParm.x1FC_ActionLog1Config) = mTemporaryParameters.Parameter(CParameters.EParm.x1FC_ActionLog1Config)
        If mTemporaryParameters.Parameter(CParameters.EParm.x1FD_ActionLog2Config) <> mOriginalParameters.Parameter(CParameters.EParm.x1FD_ActionLog2Config) Then mOriginalParameters.Parameter(CParameters.EParm.x1FD_ActionLog2Config) = mTemporaryParameters.Parameter(CParameters.EParm.x1FD_ActionLog2Config)
        If mTemporaryParameters.Parameter(CParameters.EParm.x1FE_AlarmLogConfig) <> mOriginalParameters.Parameter(CParameters.EParm.x1FE_AlarmLogConfig) Then mOriginalParameters.Parameter(CParameters.EParm.x1FE_AlarmLogConfig) = mTemporaryParameters.Parameter(CParameters.EParm.x1FE_AlarmLogConfig)
        If mTemporaryParameters.Parameter(CParameters.EParm.x1FF_TimerLogConfig) <> mOriginalParameters.Parameter(CParameters.EParm.x1FF_TimerLogConfig) Then mOriginalParameters.Parameter(CParameters.EParm.x1FF_TimerLogConfig) = mTemporaryParameters.Parameter(CParameters.EParm.x1FF_TimerLogConfig)
    End Sub

End Class
