' Edits one alarm parameter that is packed into a ULong and spread over two wizard pages of
' controls. The Value setter unpacks the number into the controls and keeps it. The getter starts
' a CAlarmParameter from that kept number, overwrites it with the control states and returns the
' packed data. Choosing a module refills the port list through the shared ModuleChanged.
Imports EllaNex.Configuration.CPortDescription

Public Class AlarmEditorForm

    '---------------------------------------------------------------------------
    ' Description
    ' Form for editing alarms.
    '---------------------------------------------------------------------------
    ' Public methods
    ' Inherits      : System.Form
    ' New           : Initializes the form and loads the module combo box
    ' Properties    : Value - Sets and gets the value of the alarm parameter
    '---------------------------------------------------------------------------
    Public Sub New()
        InitializeComponent()

        ' Module combo indices double as indices into PortDescription in ModuleChanged, so both
        ' tables must stay in the same order.
        ModuleComboBox.Items.AddRange(ModuleDescription)
    End Sub

    Private Sub AlarmEditorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Remove labels
        AlarmTabControl.Appearance = TabAppearance.Buttons
        ' The tab control is lifted 21 pixels so its button strip sits above the visible area, and
        ' the form is shortened by the same 21 pixels; keep both numbers equal.
        AlarmTabControl.Location = New Point(2, -21)
        Me.Size = New Size(Size.Width, Size.Height - 21)

    End Sub

    ''' <summary>
    ''' Last number passed to the setter; the getter packs on top of it, so before any set the
    ''' packing starts from zero.
    ''' </summary>
    Private mValue As ULong

    Property Value() As ULong
        Get
            Dim AlarmParam As CAlarmParameter
            AlarmParam = New CAlarmParameter(mValue)

            With AlarmParam
                .Module = ModuleComboBox.SelectedIndex
                .Port = PortComboBox.SelectedIndex
                .CompareType = ComparisonComboBox.SelectedIndex
                .CompareSigned = SignedCheckBox.Checked
                .CompareInvert = InvertCheckBox.Checked
                .TriggerOnCompare = LatchComboBox.SelectedIndex
                .LinkPrevious = LinkComboBox.SelectedIndex
                .EnableOnPowerup = EnableOnPowerUpCheckBox.Checked
                .CompareOnRead = CheckOnActionCheckBox.Checked
                .FalseOnPowerUp = ForceToFalseCheckBox.Checked
                ' The checkbox is worded the opposite way, so it is negated here and in the
                ' setter: checked means ResetOnTrigger is False.
                .ResetOnTrigger = DoNotResetCheckBox.Checked = False
                .ActionEnable = TriggerActionCheckBox.Checked
                .Action = ActionNumericUpDown.Value
            End With

            Return AlarmParam.Data

        End Get

        Set(ByVal Value As ULong)
            Dim AlarmParam As CAlarmParameter

            mValue = Value

            AlarmParam = New CAlarmParameter(Value)

            ' Set controls
            With AlarmParam
                ' The module is set first so its SelectedIndexChanged handler fills the port list
                ' before the port index is applied.
                ModuleComboBox.SelectedIndex = .Module
                PortComboBox.SelectedIndex = .Port

                ComparisonComboBox.SelectedIndex = .CompareType
                SignedCheckBox.Checked = .CompareSigned
                InvertCheckBox.Checked = .CompareInvert

                LatchComboBox.SelectedIndex = .TriggerOnCompare
                LinkComboBox.SelectedIndex = .LinkPrevious
                EnableOnPowerUpCheckBox.Checked = .EnableOnPowerup
                CheckOnActionCheckBox.Checked = .CompareOnRead
                ForceToFalseCheckBox.Checked = .FalseOnPowerUp
                DoNotResetCheckBox.Checked = Not .ResetOnTrigger
                TriggerActionCheckBox.Checked = .ActionEnable
                ActionNumericUpDown.Value = .Action
            End With
        End Set
    End Property

    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click
        ' The second page shows Back and Finish; BackButton_Click reverses exactly these three
        ' visibility changes.
        AlarmTabControl.SelectedTab = OptionsTabPage

        ' Show back + finish buttons, hide next button
        BackButton.Visible = True
        NextButton.Visible = False
        FinishButton.Visible = True

    End Sub

    Private Sub BackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackButton.Click
        AlarmTabControl.SelectedIndex = 0

        ' Show next button, hide back + finish buttons
        BackButton.Visible = False
        NextButton.Visible = True
        FinishButton.Visible = False

    End Sub

    Private Sub ModuleComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModuleComboBox.SelectedIndexChanged
        ModuleChanged(ModuleComboBox, PortComboBox)
    End Sub

    '--------------------------------------------------------------------------
    ' Name      : ComparisonComboBox_SelectedIndexChanged
    ' Notes     : Enable/disable the signed checkbox if comparison type uses signed run-time numbers
    '--------------------------------------------------------------------------
    Private Sub ComparisonComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComparisonComboBox.SelectedIndexChanged
        ' Indices 0 to 3 enable the signed option: index 3 enables it, index 4 disables it, and no
        ' selection (-1) also enables it.
        SignedCheckBox.Enabled = (ComparisonComboBox.SelectedIndex < 4)
    End Sub

    '--------------------------------------------------------------------------
    ' Name      : ModuleChanged
    ' Notes     : Shared function for setting the ports to the new module
    '--------------------------------------------------------------------------
    Public Shared Sub ModuleChanged(ByVal ModuleComboBox As ComboBox, ByVal PortComboBox As ComboBox)
        Dim Port As Integer
        Dim ModuleIndex As Integer

        ' The old port index is read before Clear wipes the selection, then reapplied to the new
        ' list, so switching module keeps the same port position; with no prior selection (-1) the
        ' first port is chosen.
        Port = PortComboBox.SelectedIndex
        PortComboBox.Items.Clear()
        ModuleIndex = ModuleComboBox.SelectedIndex
        If ModuleIndex <> -1 Then
            PortComboBox.Items.AddRange(PortDescription(ModuleIndex))
        End If
        If Port >= 0 Then
            PortComboBox.SelectedIndex = Port
        Else
            PortComboBox.SelectedIndex = 0
        End If
    End Sub

End Class
