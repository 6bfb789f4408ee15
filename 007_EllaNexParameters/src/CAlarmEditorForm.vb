' Edits an alarm parameter that is packed into a single ULong, as a two-page wizard. Setting Value
' unpacks the number through CAlarmParameter into the controls. Reading Value starts again from
' the stored raw number and overwrites only the fields the controls hold. Choosing a module
' refills the port list through the shared ModuleChanged. Next and Back switch between the pages
' and swap which buttons are visible.
Imports EllaNex.Configuration

Public Class CAlarmEditorForm

  ''' <summary>
  ''' Holds the raw number last assigned to Value, so bits that no control edits keep their state
  ''' when Value is read back.
  ''' </summary>
  Private mValue As ULong

  ''' <summary>
  ''' The module list is filled here so that module indexes are valid before Value is first
  ''' assigned.
  ''' </summary>
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

    ModuleComboBox.Items.AddRange(CPortDescription.ModuleDescription)

  End Sub

  Private Sub CAlarmEditorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    AlarmTabControl.Appearance = TabAppearance.Buttons
    ' The tabs are drawn as buttons and moved 21 pixels up, out of view, so only the wizard
    ' buttons change pages; the form shrinks by the same 21 pixels to match.
    AlarmTabControl.Location = New Point(2, -21)
    Me.Size = New Size(Me.Size.Width, Me.Size.Height - 21)

  End Sub

  Public Property Value() As ULong
    Get
      Dim param As New CAlarmParameter(Me.mValue)

      param.Module = Me.ModuleComboBox.SelectedIndex
      param.Port = Me.PortComboBox.SelectedIndex
      param.CompareType = ComparisonComboBox.SelectedIndex
      param.CompareSigned = Me.SignedCheckBox.Checked
      param.CompareInvert = Me.InvertCheckBox.Checked
      param.TriggerOnCompare = Me.LatchComboBox.SelectedIndex
      param.LinkPrevious = Me.LinkComboBox.SelectedIndex
      param.EnableOnPowerup = Me.EnableOnPowerUpCheckBox.Checked ' True when the check box is ticked and vice versa
      param.CompareOnRead = Me.CheckOnActionCheckBox.Checked
      param.FalseOnPowerUp = Me.ForceToFalseCheckBox.Checked
      ' The check box means the opposite of ResetOnTrigger, so it is inverted here and again in
      ' the setter.
      param.ResetOnTrigger = Not Me.DoNotResetCheckBox.Checked
      param.ActionEnable = Me.ActionCheckBox.Checked
      param.Action = Me.ActionNumericUpDown.Value
      param.ElseActionEnable = Me.ElseActionCheckBox.Checked
      param.ElseAction = Me.ElseActionNumericUpDown.Value

      Return param.Data

    End Get
    Set(ByVal Value As ULong)

      Me.mValue = Value
      Dim param As New CAlarmParameter(Value)

      ' The module is set before the port because changing the module index refills the port list
      ' through ModuleChanged.
      Me.ModuleComboBox.SelectedIndex = param.Module
      Me.PortComboBox.SelectedIndex = param.Port
      Me.ComparisonComboBox.SelectedIndex = param.CompareType
      Me.SignedCheckBox.Checked = param.CompareSigned
      Me.InvertCheckBox.Checked = param.CompareInvert
      Me.LatchComboBox.SelectedIndex = param.TriggerOnCompare
      Me.LinkComboBox.SelectedIndex = param.LinkPrevious
      Me.EnableOnPowerUpCheckBox.Checked = param.EnableOnPowerup
      Me.CheckOnActionCheckBox.Checked = param.CompareOnRead
      Me.ForceToFalseCheckBox.Checked = param.FalseOnPowerUp
      Me.DoNotResetCheckBox.Checked = Not param.ResetOnTrigger
      Me.ActionCheckBox.Checked = param.ActionEnable
      Me.ActionNumericUpDown.Value = param.Action
      Me.ElseActionCheckBox.Checked = param.ElseActionEnable
      Me.ElseActionNumericUpDown.Value = param.ElseAction

    End Set
  End Property

  Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click

    Me.AlarmTabControl.SelectedTab = Me.OptionsTabPage
    Me.BackButton.Visible = True
    Me.NextButton.Visible = False
    Me.FinishButton.Visible = True

  End Sub

  Private Sub BackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackButton.Click

    Me.AlarmTabControl.SelectedIndex = 0
    Me.BackButton.Visible = False
    Me.NextButton.Visible = True
    Me.FinishButton.Visible = False

  End Sub

  Private Sub ModuleComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModuleComboBox.SelectedIndexChanged

    ModuleChanged(Me.ModuleComboBox, Me.PortComboBox)

  End Sub

  Private Sub ComparisonComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComparisonComboBox.SelectedIndexChanged

    ' Only comparison types 0 to 3 allow the signed option; index 4 or higher greys it out, though
    ' its checked state is still read.
    Me.SignedCheckBox.Enabled = (Me.ComparisonComboBox.SelectedIndex < 4)

  End Sub

  ''' <summary>
  ''' Shared, so other forms can link their own module and port combo boxes in the same way.
  ''' </summary>
  Public Shared Sub ModuleChanged(ByVal ModuleComboBox As ComboBox, ByVal PortComboBox As ComboBox)

    Dim index As Integer
    Dim module_index As Integer

    ' The port index is saved before Clear empties the list, then restored; the new module must
    ' offer that many ports, e.g. index 3 needs at least four.
    index = PortComboBox.SelectedIndex
    PortComboBox.Items.Clear()
    module_index = ModuleComboBox.SelectedIndex

    If (module_index <> -1) Then
      'Add all ports for the selected module
      PortComboBox.Items.AddRange(CPortDescription.PortDescription(module_index))
    End If

    'Restore the previously selected index if valid
    If (index >= 0) Then
      PortComboBox.SelectedIndex = index
    Else
      'Otherwise, default to LOCAL
      PortComboBox.SelectedIndex = 0
    End If

  End Sub

  ''' <summary>
  ''' One handler serves both numeric controls through its Handles list.
  ''' </summary>
  Private Sub ActionNumericUpDown_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionNumericUpDown.Validated, ElseActionNumericUpDown.Validated

    Dim value As Decimal = CType(sender, NumericUpDown).Value

  End Sub

End Class
