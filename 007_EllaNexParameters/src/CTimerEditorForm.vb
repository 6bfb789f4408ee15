''' <summary>
''' Edits a timer setting packed into a ULong, using a two-step wizard. The first page chooses
''' interval or time-of-day, Next opens the matching page, and Back returns to the first page.
''' Setting Value unpacks the number through CTimerParameter into the controls. Reading Value starts
''' from the last value set, overwrites it from the controls and packs it again. Times are seconds
''' counted from midnight of 1980-01-01, the base date the pickers use.
''' </summary>
Public Class CTimerEditorForm

    Private Const SECSPERDAY = 86400

    Dim mValue As ULong

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub CTimerEditorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Button-style tabs moved 21 pixels above the client area push the tab strip out of view,
        ' and the form shrinks by the same height, so pages change only through the wizard
        ' buttons.
        TimerTabControl.Appearance = TabAppearance.Buttons
        TimerTabControl.Location = New Point(2, -21)
        Me.Size = New Size(Me.Size.Width, Me.Size.Height - 21)

    End Sub

    Public Property Value() As ULong
        Get
            Dim timer As CTimerParameter
            timer = New CTimerParameter(mValue)

            If TypeIntervalRadioButton.Checked = True Then
                timer.TimeType = CTimerParameter.eTimerType.Interval
                With timer
                    ' Whole days are added to the picker's offset, for example 2 days at 01:30
                    ' gives 172800 + 5400 = 178200.
                    .Time = CInt(IntervalDaysNumericUpDown.Value * SECSPERDAY) + CInt(IntervalDateTimePicker.Value.Subtract(New Date(1980, 1, 1)).TotalSeconds)
                End With
            ElseIf TypeTimeOfDayRadioButton.Checked = True Then
                timer.TimeType = CTimerParameter.eTimerType.TimeOfDay
                With timer
                    .Time = CInt(TimeOfDayDateTimePicker.Value.Subtract(New Date(1980, 1, 1)).TotalSeconds)
                End With
            End If

            timer.StartType = CType(StartComboBox.SelectedIndex, CTimerParameter.eStartType)
            timer.OneShot = Not RepeatCheckBox.Checked

            timer.ActionEnable = TriggerActionCheckBox.Checked
            timer.Action = CInt(ActionNumericUpDown.Value)

            ' Inside Get, assigning to the property name sets the return value and does not call
            ' Set.
            Value = timer.Data
        End Get
        Set(ByVal Value As ULong)
            mValue = Value
            Dim timer As CTimerParameter
            timer = New CTimerParameter(Value)

            With timer
                ' Any other TimeType leaves both radio buttons as they were.
                Select Case .TimeType
                    Case CTimerParameter.eTimerType.Interval
                        TypeIntervalRadioButton.Checked = True

                    Case CTimerParameter.eTimerType.TimeOfDay
                        TypeTimeOfDayRadioButton.Checked = True
                End Select

                ' The Time value 178200 splits into 2 days with a remainder of 5400, shown as
                ' 01:30 in both pickers.
                IntervalDaysNumericUpDown.Value = .Time \ SECSPERDAY
                IntervalDateTimePicker.Value = New Date(1980, 1, 1).AddSeconds(.Time Mod SECSPERDAY)
                TimeOfDayDateTimePicker.Value = New Date(1980, 1, 1).AddSeconds(.Time Mod SECSPERDAY)

                ' The combo index and eStartType values are cast directly, so their order must
                ' match.
                StartComboBox.SelectedIndex = .StartType
                RepeatCheckBox.Checked = Not .OneShot

                TriggerActionCheckBox.Checked = .ActionEnable
                ActionNumericUpDown.Value = .Action

            End With

        End Set

    End Property

    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click

        If TypeIntervalRadioButton.Checked Then
            TimerTabControl.SelectedTab = IntervalTabPage
        ElseIf TypeTimeOfDayRadioButton.Checked Then
            TimerTabControl.SelectedTab = TimeOfDayTabPage
        End If
        BackButton.Visible = True
        NextButton.Visible = False
        FinishButton.Visible = True

    End Sub

    Private Sub BackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackButton.Click

        TimerTabControl.SelectedIndex = 0

        BackButton.Visible = False
        NextButton.Visible = True
        FinishButton.Visible = False

    End Sub

    Private Sub ForceNumericValidation( _
        ByVal sender As System.Object, ByVal e As System.EventArgs _
        ) Handles IntervalDaysNumericUpDown.Validated

        ' Reading Value makes the control parse any text typed into it.
        Dim v As Decimal = CType(sender, NumericUpDown).Value

    End Sub
End Class
