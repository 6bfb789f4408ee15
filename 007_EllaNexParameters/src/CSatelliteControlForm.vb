' Edits two satellite-modem settings, a mode word and a reporting word, on a working copy of a
' parameter set. Parameters must be assigned before the form loads: the setter builds the copy,
' then Load decodes both words from the copy into the controls. OK encodes the controls back into
' the copy and then writes each of the two words to the original set only when it differs. Cancel
' leaves the original set as it was.
Imports EllaNex.Configuration

''' <summary>
''' Modem satellite control dialog box.
''' </summary>
Public Class CSatelliteControlForm

    'Parameters
    Private mOriginalParameters As CParameters
    ''' <summary>
    ''' Working copy that the dialog edits; only the AORSMode and AORSReportingMode words are ever
    ''' copied back to mOriginalParameters.
    ''' </summary>
    Private mTemporaryParameters As CParameters

    ''' <summary>
    ''' Set/Get the parameters to edit.
    ''' </summary>
    Public Property Parameters() As CParameters
        Get
            Return mOriginalParameters
        End Get
        Set(ByVal value As CParameters)
            mOriginalParameters = value
            mTemporaryParameters = New CParameters
            ' These calls copy into the arrays that the new set already owns, so each array must
            ' be at least as long as the original's or Array.Copy throws.
            Array.Copy(mOriginalParameters.Values, mTemporaryParameters.Values, mOriginalParameters.Values.Length)
            Array.Copy(mOriginalParameters.HighValues, mTemporaryParameters.HighValues, mOriginalParameters.HighValues.Length)
            Array.Copy(mOriginalParameters.ExtendedValues, mTemporaryParameters.ExtendedValues, mOriginalParameters.ExtendedValues.Length)
            mTemporaryParameters.BuildNumber = mOriginalParameters.BuildNumber
            mTemporaryParameters.Stream = mOriginalParameters.Stream
            mTemporaryParameters.InitDefaults() 'to create a core of coherentes default values to be used for non visible values
        End Set
    End Property

    ''' <summary>
    ''' Load the form
    ''' </summary>
    Private Sub CSatelliteControlForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'poll type
        Dim PollTypeType As Type = GetType(CAORSReportingParameter.ePollType)
        ' Combo positions follow GetNames, which orders names by underlying value; Poll is later
        ' used directly as SelectedIndex, so the enum values must run 0, 1, 2 and so on without
        ' gaps.
        Dim Types() As String = [Enum].GetNames(PollTypeType)
        For i As Integer = 0 To Types.Length - 1
            PollComboBox.Items.Add(Types(i))
        Next

        'action type
        Dim ActionType As Type = GetType(CAORSReportingParameter.EAction)
        Dim Actions() As String = [Enum].GetNames(ActionType)
        For j As Integer = 0 To Actions.Length - 1
            ActionComboBox.Items.Add(Actions(j))
        Next

        'pick values
        Dim modeParameter As New CAORSModeParameter(mTemporaryParameters, CParameters.EParm.AORSMode)
        Dim reportingParameter As New CAORSReportingParameter(mTemporaryParameters, CParameters.EParm.AORSReportingMode)

        'display
        BlockageDateTimePicker.Value = New Date(1980, 1, 1).AddMinutes(modeParameter.BlockageInterval)
        Try
            ' An out-of-range class index makes SelectedIndex throw, and the catch shows it as no
            ' selection.
            ApplClassComboBox.SelectedIndex = modeParameter.ApplicationClass
        Catch : ApplClassComboBox.SelectedIndex = -1
        End Try
        PollEnableCheckBox.Checked = reportingParameter.PollEnable
        ' The enabled state is set here because CheckedChanged does not fire when Checked is
        ' assigned the value it already has.
        PollComboBox.Enabled = PollEnableCheckBox.Checked
        PollAckCheckBox.Checked = reportingParameter.PollAck
        PollComboBox.SelectedIndex = reportingParameter.Poll
        ActionEnableCheckBox.Checked = reportingParameter.ActionEnable
        ActionComboBox.Enabled = ActionEnableCheckBox.Checked
        ActionComboBox.SelectedIndex = reportingParameter.Action
    End Sub

    ''' <summary>
    ''' Enable/disable the poll gui zone depending in the status of the enable flag
    ''' </summary>
    Private Sub PollEnableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PollEnableCheckBox.CheckedChanged
        PollComboBox.Enabled = PollEnableCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Enable/disable the action gui zone depending in the status of the enable flag
    ''' </summary>
    Private Sub ActionEnableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ActionEnableCheckBox.CheckedChanged
        ActionComboBox.Enabled = ActionEnableCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Hit ok.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkButton.Click
        CommitChange()
        ' Callers using ShowDialog read this result to decide whether the original set was
        ' changed.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Cancel click
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AbordButton.Click
        ' The working copy is simply dropped, so nothing reaches mOriginalParameters.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Save changes
    ''' </summary>
    Private Sub CommitChange()
        'pick values
        Dim reportingParameter As New CAORSReportingParameter(mTemporaryParameters, CParameters.EParm.AORSReportingMode)
        Dim modeParameter As New CAORSModeParameter(mTemporaryParameters, CParameters.EParm.AORSMode)

        'more refined copy
        reportingParameter.PollEnable = PollEnableCheckBox.Checked
        reportingParameter.Poll = PollComboBox.SelectedIndex
        reportingParameter.PollAck = PollAckCheckBox.Checked
        reportingParameter.ActionEnable = ActionEnableCheckBox.Checked
        reportingParameter.Action = ActionComboBox.SelectedIndex

        'Convert time value
        Dim time As Date = BlockageDateTimePicker.Value
        ' Only the hour and minute are read. For example, 01:30 gives 1*60+30 = 90, and a stored
        ' 1500 loads as 01:00 and is saved back as 60.
        modeParameter.BlockageInterval = time.Hour * 60 + time.Minute

        ' If nothing is selected, -1 is written as it is.
        modeParameter.ApplicationClass = ApplClassComboBox.SelectedIndex

        'copy values
        If (mTemporaryParameters.Parameter(CParameters.EParm.AORSMode) <> mOriginalParameters.Parameter(CParameters.EParm.AORSMode)) Then mOriginalParameters.Parameter(CParameters.EParm.AORSMode) = mTemporaryParameters.Parameter(CParameters.EParm.AORSMode)
        If (mTemporaryParameters.Parameter(CParameters.EParm.AORSReportingMode) <> mOriginalParameters.Parameter(CParameters.EParm.AORSReportingMode)) Then mOriginalParameters.Parameter(CParameters.EParm.AORSReportingMode) = mTemporaryParameters.Parameter(CParameters.EParm.AORSReportingMode)
    End Sub
End Class
