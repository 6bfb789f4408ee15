' A wizard dialog that edits one action parameter, a packed ULong that CActionParameter decodes
' into fields and encodes back. Assigning Value stores the raw number and loads its fields into
' the controls. Reading Value starts again from that stored number and overwrites only the fields
' of the action type now checked, so other bits keep their stored values. The first tab picks the
' type, Next opens that type's tab, and Back returns to the first tab. Changing any module combo
' refills its paired port combo through the shared ModuleChanged.
Imports EllaNex.Configuration

Public Class ActionEditorForm


    '--------------------------------------------------------------------------------
    ' operations

    Public Sub New()
        InitializeComponent()

        ' fill combo boxes in
        Me.WriteModuleComboBox.Items.AddRange(CPortDescription.ModuleDescription)
        ' All four module combos get the same list in the same order, so a SelectedIndex can be
        ' cast straight to eModule in Value and an eModule assigned straight back as an index.
        Me.ReadModuleComboBox.Items.AddRange(CPortDescription.ModuleDescription)
        Me.CopySourceModuleComboBox.Items.AddRange(CPortDescription.ModuleDescription)
        Me.CopyDestinationModuleComboBox.Items.AddRange(CPortDescription.ModuleDescription)
    End Sub

    Private Sub ActionEditorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' hack around tabcontrol drawing bug
        Me.ActionTabControl.Appearance = TabAppearance.Buttons
        ' With button-style tabs, moving the control up 21 pixels pushes the tab strip out of
        ' view, and the form shrinks by the same 21 pixels so no gap is left below; pages then
        ' change only through Next and Back.
        Me.ActionTabControl.Location = New Point(2, -21)
        Me.Size = New Size(Me.Size.Width, Me.Size.Height - 21)

        ' make sure there's a module selected
        If WriteModuleComboBox.SelectedIndex = -1 Then
            ' Defaults apply only where the index is still -1, so a selection already made, for
            ' example by the Value setter, is kept; setting a module index also raises
            ' SelectedIndexChanged, which fills the matching port combo.
            WriteModuleComboBox.SelectedIndex = 0
        End If
        ' The number base is reset to index 0 (decimal) every time, whatever was chosen before.
        WriteBaseComboBox.SelectedIndex = 0

        If ReadModuleComboBox.SelectedIndex = -1 Then
            ReadModuleComboBox.SelectedIndex = 0
        End If

        ' make sure the poll options are correct
        If PollTransportComboBox.SelectedIndex = -1 Then
            PollTransportComboBox.SelectedIndex = 0
        End If
        If PollLogCategoryComboBox.SelectedIndex = -1 Then
            PollLogCategoryComboBox.SelectedIndex = 0
        End If

        ' make sure there's a module selected
        If CopySourceModuleComboBox.SelectedIndex = -1 Then
            CopySourceModuleComboBox.SelectedIndex = 0
        End If
        If CopyDestinationModuleComboBox.SelectedIndex = -1 Then
            CopyDestinationModuleComboBox.SelectedIndex = 0
        End If
    End Sub


    '--------------------------------------------------------------------------------
    ' parameters

    Public Property Value() As ULong
        Get
            ' Starting from mValue rather than zero keeps every bit the branches below do not
            ' assign; with None checked only ChainToNext and ActionType change.
            Dim Parameter As New CActionParameter(mValue)

            ' update Parameter
            Parameter.ChainToNext = ChainCheckBox.Checked
            If TypeNoneRadioButton.Checked Then
                ' none
                Parameter.ActionType = CActionParameter.eActionType.None
            ElseIf TypeWriteRadioButton.Checked Then
                ' write value to port
                Parameter.ActionType = CActionParameter.eActionType.Write
                ' Module and port are stored as the combo indexes, so combo item order must match
                ' the enum and port numbering.
                Parameter.WriteModule = CType(WriteModuleComboBox.SelectedIndex, CActionParameter.eModule)
                Parameter.WritePort = WritePortComboBox.SelectedIndex
                Parameter.WriteData = Convert.ToInt32(WriteValueNumericUpDown.Value)
            ElseIf TypeReadRadioButton.Checked Then
                ' read value from port
                Parameter.ActionType = CActionParameter.eActionType.Read
                ' Read keeps its module and port in the WriteModule and WritePort fields, and the
                ' setter reads them back from the same fields.
                Parameter.WriteModule = CType(ReadModuleComboBox.SelectedIndex, CActionParameter.eModule)
                Parameter.WritePort = ReadPortComboBox.SelectedIndex
            ElseIf TypePollRadioButton.Checked Then
                ' poll report
                Parameter.ActionType = CActionParameter.eActionType.Message
                Parameter.MessageFormat = CActionParameter.eMessageFormat.Poll
                ' The number in the spin box is cast directly to ePollType, so it must equal the
                ' enum's numeric value.
                Parameter.PollType = CType(CInt(PollNumericUpDown.Value), CActionParameter.ePollType)
                Parameter.PollTransmit = PollTransmitCheckBox.Checked
                ' Transport and log category are read even when their combos are disabled, so they
                ' are saved whatever the transmit and log boxes say.
                Parameter.PollTransport = CType(PollTransportComboBox.SelectedIndex, CActionParameter.eTransport)
                Parameter.PollLog = PollLogCheckBox.Checked
                Parameter.PollLogCategory = CType(PollLogCategoryComboBox.SelectedIndex, CActionParameter.ePollLogCategory)
                Parameter.PollAlarm = PollAlarmCheckBox.Checked
                Parameter.PollImmediate = PollImmediateCheckBox.Checked
                Parameter.PollLESAck = PollAckCheckBox.Checked
                Parameter.PollUpdate = PollUpdateCheckBox.Checked
            ElseIf TypeCopyRadioButton.Checked Then
                ' copy port to port
                Parameter.ActionType = CActionParameter.eActionType.Copy
                Parameter.CopySourceModule = CType(CopySourceModuleComboBox.SelectedIndex, CActionParameter.eModule)
                Parameter.CopySourcePort = CopySourcePortComboBox.SelectedIndex
                Parameter.CopyDestinationModule = CType(CopyDestinationModuleComboBox.SelectedIndex, CActionParameter.eModule)
                Parameter.CopyDestinationPort = CopyDestinationPortComboBox.SelectedIndex
            End If

            ' return value
            Return Parameter.Data
        End Get

        Set(ByVal Value As ULong)
            ' The full raw value is kept so the getter can rebuild from it and keep the bits this
            ' dialog never edits.
            mValue = Value

            ' update dialog
            Dim Parameter As New CActionParameter(Value)
            ChainCheckBox.Checked = Parameter.ChainToNext
            Select Case Parameter.ActionType
                Case CActionParameter.eActionType.None
                    ' none
                    TypeNoneRadioButton.Checked = True
                Case CActionParameter.eActionType.Write
                    ' write value to port
                    TypeWriteRadioButton.Checked = True
                    ' The module is set before the port because setting the module refills the
                    ' port list; a port index assigned while the list is still empty or short
                    ' would be out of range.
                    WriteModuleComboBox.SelectedIndex = Parameter.WriteModule
                    WritePortComboBox.SelectedIndex = Parameter.WritePort
                    ' NumericUpDown rejects a value outside its Minimum and Maximum, so WriteData
                    ' must fit the range set on the control.
                    WriteValueNumericUpDown.Value = Parameter.WriteData
                Case CActionParameter.eActionType.Read
                    ' read value from port
                    TypeReadRadioButton.Checked = True
                    ReadModuleComboBox.SelectedIndex = Parameter.WriteModule
                    ReadPortComboBox.SelectedIndex = Parameter.WritePort
                Case CActionParameter.eActionType.Message
                    ' poll report
                    TypePollRadioButton.Checked = True
                    PollNumericUpDown.Value = CInt(Parameter.PollType)
                    ' Setting the check boxes raises their CheckedChanged handlers, so the enabled
                    ' state of the dependent controls follows the loaded value.
                    PollTransmitCheckBox.Checked = Parameter.PollTransmit
                    PollTransportComboBox.SelectedIndex = Parameter.PollTransport
                    PollLogCheckBox.Checked = Parameter.PollLog
                    PollLogCategoryComboBox.SelectedIndex = Parameter.PollLogCategory
                    PollAlarmCheckBox.Checked = Parameter.PollAlarm
                    PollImmediateCheckBox.Checked = Parameter.PollImmediate
                    PollAckCheckBox.Checked = Parameter.PollLESAck
                    PollUpdateCheckBox.Checked = Parameter.PollUpdate
                Case CActionParameter.eActionType.Copy
                    ' copy port to port
                    TypeCopyRadioButton.Checked = True
                    CopySourceModuleComboBox.SelectedIndex = Parameter.CopySourceModule
                    CopySourcePortComboBox.SelectedIndex = Parameter.CopySourcePort
                    CopyDestinationModuleComboBox.SelectedIndex = Parameter.CopyDestinationModule
                    CopyDestinationPortComboBox.SelectedIndex = Parameter.CopyDestinationPort
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Raw parameter last given to the Value setter; it stays 0 until the setter is called.
    ''' </summary>
    Private mValue As ULong


    ''' <summary>
    ''' With None checked the tab stays on the first page, but the buttons still switch to the
    ''' detail-page layout below.
    ''' </summary>
    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click
        If TypeNoneRadioButton.Checked Then
        ElseIf TypeWriteRadioButton.Checked Then
            ' write value to port
            Me.ActionTabControl.SelectedTab = WriteTabPage
        ElseIf TypeReadRadioButton.Checked Then
            Me.ActionTabControl.SelectedTab = ReadTabPage
        ElseIf TypePollRadioButton.Checked Then
            ' send message poll
            Me.ActionTabControl.SelectedTab = PollTabPage
        ElseIf TypeCopyRadioButton.Checked Then
            ' copy port to port
            Me.ActionTabControl.SelectedTab = CopyTabPage
        End If

        ' On a detail page Back and Finish are shown and Next is hidden; BackButton_Click restores
        ' the opposite layout.
        Me.BackButton.Visible = True
        NextButton.Visible = False
        FinishButton.Visible = True
    End Sub

    Private Sub BackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackButton.Click
        ' Index 0 is the type-selection page.
        Me.ActionTabControl.SelectedIndex = 0
        BackButton.Visible = False
        NextButton.Visible = True
        FinishButton.Visible = False
    End Sub


    ''' <summary>
    ''' None has no detail page, so Finish appears on the first page only while None is checked; the
    ''' event also fires on uncheck, which hides it again.
    ''' </summary>
    Private Sub TypeNoneRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeNoneRadioButton.CheckedChanged
        ' show or hide finish button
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

    ''' <summary>
    ''' The transport choice is editable only while transmit is checked.
    ''' </summary>
    Private Sub PollTransmitCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollTransmitCheckBox.CheckedChanged
        PollTransportComboBox.Enabled = PollTransmitCheckBox.Checked
    End Sub

    Private Sub PollLogCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollLogCheckBox.CheckedChanged
        PollLogCategoryComboBox.Enabled = PollLogCheckBox.Checked
    End Sub

    ''' <summary>
    ''' A checked alarm box disables the immediate, acknowledge and update boxes, but their checked
    ''' states are still read into the parameter.
    ''' </summary>
    Private Sub PollAlarmCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollAlarmCheckBox.CheckedChanged
        PollImmediateCheckBox.Enabled = Not PollAlarmCheckBox.Checked
        PollAckCheckBox.Enabled = Not PollAlarmCheckBox.Checked
        PollUpdateCheckBox.Enabled = Not PollAlarmCheckBox.Checked
    End Sub

    ''' <summary>
    ''' The value is saved and written back so the text is redrawn in the new base; for example 255
    ''' shows as FF once any index other than 0 is chosen.
    ''' </summary>
    Private Sub WriteBaseComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteBaseComboBox.SelectedIndexChanged
        Dim Value As Decimal = WriteValueNumericUpDown.Value
        WriteValueNumericUpDown.Hexadecimal = (WriteBaseComboBox.SelectedIndex <> 0)
        WriteValueNumericUpDown.Value = Value
    End Sub

    Private Sub ForceNumericValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles PollNumericUpDown.Validated, WriteValueNumericUpDown.Validated
        ' Reading Value makes the control parse any pending typed text and commit it; the local
        ' variable itself is not used.
        Dim Value As Decimal = DirectCast(sender, NumericUpDown).Value
    End Sub

    ''' <summary>
    ''' Shared so any module/port combo pair can use it; the port list is rebuilt from
    ''' CPortDescription.PortDescription for the selected module index.
    ''' </summary>
    Public Shared Sub ModuleChanged(ByVal ModuleComboBox As ComboBox, _
        ByVal PortComboBox As ComboBox)
        ' The port index is taken before Clear, because clearing the items resets SelectedIndex to
        ' -1.
        Dim PortIndex As Integer = PortComboBox.SelectedIndex


        ' delete contents
        PortComboBox.Items.Clear()

        ' insert entries
        Dim [Module] As Integer = ModuleComboBox.SelectedIndex
        ' A module index of -1 means nothing is selected, and the port list stays empty.
        If [Module] <> -1 Then
            PortComboBox.Items.AddRange(CPortDescription.PortDescription([Module]))
        End If
        ' The previous port index is reapplied unchanged, so the new module's list must hold at
        ' least that many ports; a list that had no selection falls back to port 0.
        If PortIndex >= 0 Then
            PortComboBox.SelectedIndex = PortIndex
        Else
            PortComboBox.SelectedIndex = 0
        End If
    End Sub

End Class
