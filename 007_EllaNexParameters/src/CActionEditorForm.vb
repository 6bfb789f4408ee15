' Edits one packed 64-bit action word through a wizard-style dialog. The Value setter decodes the
' word with CActionParameter and loads it into radio buttons, combo boxes and numeric fields. The
' getter starts again from the last word it was given, writes in only the fields of the selected
' action type, and returns the re-encoded Data. The first page picks the action type. Next jumps
' to that type's tab and Back returns to the first page. Each module combo box refills its paired
' port combo box through the shared ModuleChanged, which keeps the port index across refills.
Imports EllaNex.Configuration

Partial Public Class CActionEditorForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        WriteModuleComboBox.Items.AddRange(CPortDescription.ModuleDescription)
        ReadModuleComboBox.Items.AddRange(CPortDescription.ModuleDescription)
        CopySourceModuleComboBox.Items.AddRange(CPortDescription.ModuleDescription)
        CopyDestinationModuleComboBox.Items.AddRange(CPortDescription.ModuleDescription)

    End Sub 'New

    Private Sub CActionEditorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With button-style tabs moved 21 pixels up, the tab strip sits outside the visible area
        ' and only the page content shows. The form is shrunk by the same 21 pixels so no gap is
        ' left at the bottom.
        ActionTabControl.Appearance = TabAppearance.Buttons
        ActionTabControl.Location = New Point(2, -21)
        Me.Size = New Size(Me.Size.Width, Me.Size.Height - 21)
        ' These defaults apply only where nothing is selected yet. A selection made by the Value
        ' setter before Load runs is kept.
        If WriteModuleComboBox.SelectedIndex = -1 Then
            WriteModuleComboBox.SelectedIndex = 0
        End If
        ' Unlike the others, the base selector is always reset to index 0. Its change handler then
        ' turns off hexadecimal display.
        WriteBaseComboBox.SelectedIndex = 0
        If ReadModuleComboBox.SelectedIndex = -1 Then
            ReadModuleComboBox.SelectedIndex = 0
        End If
        If PollTransportComboBox.SelectedIndex = -1 Then
            PollTransportComboBox.SelectedIndex = 0
        End If
        If PollLogCategoryComboBox.SelectedIndex = -1 Then
            PollLogCategoryComboBox.SelectedIndex = 0
        End If
        If CopySourceModuleComboBox.SelectedIndex = -1 Then
            CopySourceModuleComboBox.SelectedIndex = 0
        End If
        If CopyDestinationModuleComboBox.SelectedIndex = -1 Then
            CopyDestinationModuleComboBox.SelectedIndex = 0
        End If
        If PollFallbackType1ComboBox.SelectedIndex = -1 Then
            PollFallbackType1ComboBox.SelectedIndex = 0
        End If
        If PollFallbackType2ComboBox.SelectedIndex = -1 Then
            PollFallbackType2ComboBox.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' This is the last word given to the setter. The getter builds on it, so any field the
    ''' selected action type does not assign comes from this word instead of being reset.
    ''' </summary>
    Private mValue As ULong

    Public Property Value() As ULong
        Get
            Dim action As CActionParameter

            action = New CActionParameter(mValue)

            action.ChainToNext = ChainCheckBox.Checked

            ' If no type radio button is checked, ActionType keeps whatever was decoded from
            ' mValue.
            If TypeNoneRadioButton.Checked Then
                action.ActionType = CActionParameter.eActionType.None
            ElseIf TypeWriteRadioButton.Checked Then
                action.ActionType = CActionParameter.eActionType.Write
                action.WriteModule = WriteModuleComboBox.SelectedIndex
                action.WritePort = WritePortComboBox.SelectedIndex
                action.WriteData = WriteValueNumericUpDown.Value
            ElseIf TypeReadRadioButton.Checked Then
                action.ActionType = CActionParameter.eActionType.Read
                ' Read actions store their module and port in the same WriteModule and WritePort
                ' fields as Write actions. The setter reads them back from there too.
                action.WriteModule = ReadModuleComboBox.SelectedIndex
                action.WritePort = ReadPortComboBox.SelectedIndex
            ElseIf TypePollRadioButton.Checked Then
                action.ActionType = CActionParameter.eActionType.Message
                action.MessageFormat = CActionParameter.eMessageFormat.Poll
                action.PollType = PollNumericUpDown.Value
                action.PollTransmit = PollTransmitCheckBox.Checked
                action.PollTransport = PollTransportComboBox.SelectedIndex
                action.PollLog = PollLogCheckBox.Checked
                action.PollLogCategory = PollLogCategoryComboBox.SelectedIndex
                action.PollAlarm = PollAlarmCheckBox.Checked
                action.PollImmediate = PollImmediateCheckBox.Checked
                action.PollLESAck = PollAckCheckBox.Checked
                action.PollUpdate = PollUpdateCheckBox.Checked
                action.Fallback1Type = PollFallbackType1ComboBox.SelectedIndex
                action.Fallback1PollType = PollFallback1NumericUpDown.Value
                action.Fallback2Type = PollFallbackType2ComboBox.SelectedIndex
                action.Fallback2PollType = PollFallback2NumericUpDown.Value
            ElseIf TypeCopyRadioButton.Checked Then
                action.ActionType = CActionParameter.eActionType.Copy
                action.CopySourceModule = CopySourceModuleComboBox.SelectedIndex
                action.CopySourcePort = CopySourcePortComboBox.SelectedIndex
                action.CopyDestinationModule = CopyDestinationModuleComboBox.SelectedIndex
                action.CopyDestinationPort = CopyDestinationPortComboBox.SelectedIndex
            End If
            ' The whole parameter is re-encoded into one word. The getter never updates mValue, so
            ' each read starts again from the last word that was set.
            Return action.Data
        End Get
        Set(ByVal Value As ULong)
            Dim action As CActionParameter

            ' The raw word is kept before the controls change, so later reads of Value start from
            ' it.
            mValue = Value

            action = New CActionParameter(Value)

            ChainCheckBox.Checked = action.ChainToNext

            ' An action type not listed here leaves the radio buttons as they were. Only the chain
            ' flag is updated in that case.
            Select Case action.ActionType
                Case CActionParameter.eActionType.None
                    TypeNoneRadioButton.Checked = True
                Case CActionParameter.eActionType.Write
                    TypeWriteRadioButton.Checked = True
                    ' The module must be set before the port. Changing the module index refills
                    ' the port list through ModuleChanged, and only then is a port index valid to
                    ' select.
                    WriteModuleComboBox.SelectedIndex = CInt(action.WriteModule)
                    WritePortComboBox.SelectedIndex = action.WritePort
                    ' NumericUpDown raises ArgumentOutOfRangeException for a value outside its
                    ' Minimum and Maximum.
                    WriteValueNumericUpDown.Value = action.WriteData
                Case CActionParameter.eActionType.Read
                    TypeReadRadioButton.Checked = True
                    ReadModuleComboBox.SelectedIndex = CInt(action.WriteModule)
                    ReadPortComboBox.SelectedIndex = action.WritePort
                Case CActionParameter.eActionType.Message
                    TypePollRadioButton.Checked = True
                    PollNumericUpDown.Value = CInt(action.PollType)
                    PollTransmitCheckBox.Checked = action.PollTransmit
                    PollTransportComboBox.SelectedIndex = CInt(action.PollTransport)
                    PollLogCheckBox.Checked = action.PollLog
                    PollLogCategoryComboBox.SelectedIndex = CInt(action.PollLogCategory)
                    PollAlarmCheckBox.Checked = action.PollAlarm
                    PollImmediateCheckBox.Checked = action.PollImmediate
                    PollAckCheckBox.Checked = action.PollLESAck
                    PollUpdateCheckBox.Checked = action.PollUpdate
                    PollFallbackType1ComboBox.SelectedIndex = CInt(action.Fallback1Type)
                    PollFallback1NumericUpDown.Value = CInt(action.Fallback1PollType)
                    PollFallbackType2ComboBox.SelectedIndex = CInt(action.Fallback2Type)
                    PollFallback2NumericUpDown.Value = CInt(action.Fallback2PollType)
                Case CActionParameter.eActionType.Copy
                    TypeCopyRadioButton.Checked = True
                    CopySourceModuleComboBox.SelectedIndex = CInt(action.CopySourceModule)
                    CopySourcePortComboBox.SelectedIndex = action.CopySourcePort
                    CopyDestinationModuleComboBox.SelectedIndex = CInt(action.CopyDestinationModule)
                    CopyDestinationPortComboBox.SelectedIndex = action.CopyDestinationPort
            End Select
        End Set
    End Property

    Private Sub NextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextButton.Click
        ' None has no detail page, so the dialog stays on the type selection page. The button
        ' changes below still apply.
        If TypeNoneRadioButton.Checked Then
        ElseIf TypeWriteRadioButton.Checked Then
            ActionTabControl.SelectedTab = WriteTabPage
        ElseIf TypeReadRadioButton.Checked Then
            ActionTabControl.SelectedTab = ReadTabPage
        ElseIf TypePollRadioButton.Checked Then
            ActionTabControl.SelectedTab = PollTabPage
        ElseIf TypeCopyRadioButton.Checked Then
            ActionTabControl.SelectedTab = CopyTabPage
        End If
        ' On a detail page the dialog offers only Back and Finish.
        BackButton.Visible = True
        NextButton.Visible = False
        FinishButton.Visible = True
    End Sub

    Private Sub BackButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackButton.Click
        ' Index 0 is the type selection page.
        ActionTabControl.SelectedIndex = 0
        BackButton.Visible = False
        NextButton.Visible = True
        FinishButton.Visible = False
    End Sub

    Private Sub TypeNoneRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TypeNoneRadioButton.CheckedChanged
        ' None needs no further input, so Finish appears on the first page while it is checked. It
        ' hides again when another type is chosen.
        FinishButton.Visible = TypeNoneRadioButton.Checked
    End Sub

    Private Sub WriteModuleComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteModuleComboBox.SelectedIndexChanged
        ModuleChanged(WriteModuleComboBox, WritePortComboBox)
    End Sub

    Private Sub ReadModuleComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadModuleComboBox.SelectedIndexChanged
        ModuleChanged(ReadModuleComboBox, ReadPortComboBox)
    End Sub

    Private Sub CopySourceModuleComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopySourceModuleComboBox.SelectedIndexChanged
        ModuleChanged(CopySourceModuleComboBox, CopySourcePortComboBox)
    End Sub

    Private Sub CopyDestinationModuleComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyDestinationModuleComboBox.SelectedIndexChanged
        ModuleChanged(CopyDestinationModuleComboBox, CopyDestinationPortComboBox)
    End Sub

    Private Sub PollTransmitCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PollTransmitCheckBox.CheckedChanged
        PollTransportComboBox.Enabled = PollTransmitCheckBox.Checked
    End Sub

    Private Sub PollLogCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PollLogCheckBox.CheckedChanged
        PollLogCategoryComboBox.Enabled = PollLogCheckBox.Checked
    End Sub

    Private Sub PollAlarmCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PollAlarmCheckBox.CheckedChanged
        ' An alarm turns off these three options, but their checked state is left as it is. The
        ' Value getter still copies them into the action.
        PollImmediateCheckBox.Enabled = Not PollAlarmCheckBox.Checked
        PollAckCheckBox.Enabled = Not PollAlarmCheckBox.Checked
        PollUpdateCheckBox.Enabled = Not PollAlarmCheckBox.Checked
    End Sub

    Private Sub WriteBaseComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteBaseComboBox.SelectedIndexChanged
        Dim value As Decimal
        ' The value is saved and assigned again so the control redraws its text in the new base.
        ' For example, 255 shows as FF once any index other than 0 is chosen.
        value = WriteValueNumericUpDown.Value
        WriteValueNumericUpDown.Hexadecimal = Not (WriteBaseComboBox.SelectedIndex = 0)
        WriteValueNumericUpDown.Value = value
    End Sub

    Private Sub ForceNumericValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteValueNumericUpDown.Validated, PollNumericUpDown.Validated
        Dim value As Decimal
        ' Reading Value makes the NumericUpDown parse text that was typed but not yet committed.
        ' Later reads of Value in the getter then see the typed number.
        value = CType(sender, NumericUpDown).Value
    End Sub

    ''' <summary>
    ''' Refills a port combo box from the selected module's port descriptions. All four module/port
    ''' pairs on this form use it.
    ''' </summary>
    Public Shared Sub ModuleChanged(ByVal ModuleComboBox As ComboBox, ByVal PortComboBox As ComboBox)
        Dim index As Integer
        Dim [module] As Integer

        ' The old port index is saved before clearing, so after a module change the same port
        ' position is selected again in the new list.
        index = PortComboBox.SelectedIndex
        PortComboBox.Items.Clear()

        [module] = ModuleComboBox.SelectedIndex
        ' When no module is selected, the port list is left empty.
        If [module] <> -1 Then
            PortComboBox.Items.AddRange(CPortDescription.PortDescription([module]))
        End If
        ' An index of -1, as on the first fill, falls back to the first port. For example, if port
        ' 2 was selected and the module changes, the new list is loaded and index 2 is selected
        ' again.
        If index >= 0 Then
            PortComboBox.SelectedIndex = index
        Else
            PortComboBox.SelectedIndex = 0
        End If

    End Sub
End Class
