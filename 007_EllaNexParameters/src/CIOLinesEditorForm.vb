' Edits the setup of four I/O lines as one packed UInt64, one byte per line, through per-line
' combo boxes in a dialog. The constructor gathers the designer's per-line controls into arrays
' indexed 0 to 3, which the Value property and the visibility handler share. Setting Value fills
' the combo boxes from each byte through CIOLinesSetup1Parameter, and reading Value rebuilds the
' packed number from the current selections. Changing a type combo box shows only the invert,
' latch or default controls that fit that type, and ShowLine can narrow the dialog to one line.
#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

Public Class CIOLinesEditorForm

#Region " Private Members "

  ''' <summary>
  ''' Each array below holds the control for Line1 to Line4 at index 0 to 3, so one index picks the
  ''' same line in every array.
  ''' </summary>
  Private mLineGroupBox() As GroupBox

  Private mTypeComboBox() As ComboBox

  Private mInputInvertLabel() As Label
  Private mInputInvertComboBox() As ComboBox
  Private mInputLatchLabel() As Label
  Private mInputLatchComboBox() As ComboBox

  Private mOutputInvertLabel() As Label
  Private mOutputInvertComboBox() As ComboBox
  Private mOutputDefaultLabel() As Label
  Private mOutputDefaultComboBox() As ComboBox

#End Region

#Region " Constructor "

  Public Sub New()
    ' The arrays must be built after InitializeComponent, because the designer fields they copy
    ' are created there.
    Me.InitializeComponent()

    mLineGroupBox = New GroupBox() {Me.Line1GroupBox, Me.Line2GroupBox, Me.Line3GroupBox, Me.Line4GroupBox}

    mTypeComboBox = New ComboBox() {Me.Line1TypeComboBox, Me.Line2TypeComboBox, Me.Line3TypeComboBox, Me.Line4TypeComboBox}

    mInputInvertLabel = New Label() {Me.Line1InputInvertLabel, Me.Line2InputInvertLabel, Me.Line3InputInvertLabel, Me.Line4InputInvertLabel}
    mInputInvertComboBox = New ComboBox() {Me.Line1InputInvertComboBox, Me.Line2InputInvertComboBox, Me.Line3InputInvertComboBox, Me.Line4InputInvertComboBox}
    mInputLatchLabel = New Label() {Me.Line1InputLatchLabel, Me.Line2InputLatchLabel, Me.Line3InputLatchLabel, Me.Line4InputLatchLabel}
    mInputLatchComboBox = New ComboBox() {Me.Line1InputLatchComboBox, Me.Line2InputLatchComboBox, Me.Line3InputLatchComboBox, Me.Line4InputLatchComboBox}

    mOutputInvertLabel = New Label() {Me.Line1OutputInvertLabel, Me.Line2OutputInvertLabel, Me.Line3OutputInvertLabel, Me.Line4OutputInvertLabel}
    mOutputInvertComboBox = New ComboBox() {Me.Line1OutputInvertComboBox, Me.Line2OutputInvertComboBox, Me.Line3OutputInvertComboBox, Me.Line4OutputInvertComboBox}
    mOutputDefaultLabel = New Label() {Me.Line1OutputDefaultLabel, Me.Line2OutputDefaultLabel, Me.Line3OutputDefaultLabel, Me.Line4OutputDefaultLabel}
    mOutputDefaultComboBox = New ComboBox() {Me.Line1OutputDefaultComboBox, Me.Line2OutputDefaultComboBox, Me.Line3OutputDefaultComboBox, Me.Line4OutputDefaultComboBox}
  End Sub

#End Region

#Region " Control Event Handlers "

  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

#End Region

#Region " Form Properties "

  Public Property Value() As UInt64
    Get
      Dim result As New CIOLinesSetup1Parameter(0UL)
      Dim line As Int32

      For line = 3 To 0 Step -1
        result = New CIOLinesSetup1Parameter(result.Data << 8)
        Select Case Me.mTypeComboBox(line).SelectedIndex
          Case 0
            result.Line1Type = CIOLinesSetup1Parameter.EIOType.DigitalIn
            result.Line1Invert = Me.mInputInvertComboBox(line).SelectedIndex = 1
          Case 1
            result.Line1Type = CIOLinesSetup1Parameter.EIOType.DigitalOut
            result.Line1Invert = Me.mOutputInvertComboBox(line).SelectedIndex = 1
          Case 2
            result.Line1Type = CIOLinesSetup1Parameter.EIOType.AnalogInVoltage
          Case 3
            If line = 3 Then
              result.Line1Type = CIOLinesSetup1Parameter.EIOType.AnalogInCurrent
            Else
              result.Line1Type = CIOLinesSetup1Parameter.EIOType.HighImpedance
            End If
          Case 4
            result.Line1Type = CIOLinesSetup1Parameter.EIOType.HighImpedance
        End Select
        ' Latch and default are stored whatever the type, so controls that are hidden still feed
        ' the result. The latch index is cast straight to the enum, so the list order must match
        ' ELatchType.
        result.Line1Latch = CType(Me.mInputLatchComboBox(line).SelectedIndex, CIOLinesSetup1Parameter.ELatchType)
        ' Comparisons bind tighter than Xor, so the stored default is the shown default flipped by
        ' the output invert. For example, invert index 1 and default index 1 store False. The Set
        ' accessor applies the same Xor to undo it.
        result.Line1Default = Me.mOutputInvertComboBox(line).SelectedIndex = 1 Xor Me.mOutputDefaultComboBox(line).SelectedIndex = 1
      Next

      Return result.Data
    End Get
    Set(ByVal value As UInt64)
      Dim line As Int32
      For line = 0 To 3 Step 1
        ' Shifting brings this line's byte down to the position the Line1 members read.
        Dim parsed As New CIOLinesSetup1Parameter(value >> (line * 8))
        ' Changing SelectedIndex raises SelectedIndexChanged, which runs LineTypeComboBoxChanged
        ' and updates which option controls this line shows.
        Select Case parsed.Line1Type
          Case CIOLinesSetup1Parameter.EIOType.DigitalIn
            Me.mTypeComboBox(line).SelectedIndex = 0
          Case CIOLinesSetup1Parameter.EIOType.DigitalOut
            Me.mTypeComboBox(line).SelectedIndex = 1
          Case CIOLinesSetup1Parameter.EIOType.AnalogInVoltage
            Me.mTypeComboBox(line).SelectedIndex = 2
          Case CIOLinesSetup1Parameter.EIOType.AnalogInCurrent
            If line = 3 Then
              Me.mTypeComboBox(line).SelectedIndex = 3
            End If
          Case CIOLinesSetup1Parameter.EIOType.HighImpedance
            If line = 3 Then
              Me.mTypeComboBox(line).SelectedIndex = 4
            Else
              Me.mTypeComboBox(line).SelectedIndex = 3
            End If
        End Select
        ' The single invert bit drives both invert boxes, so the choice carries over if the user
        ' switches between digital in and digital out.
        If parsed.Line1Invert Then
          Me.mInputInvertComboBox(line).SelectedIndex = 1
        Else
          Me.mInputInvertComboBox(line).SelectedIndex = 0
        End If
        Me.mInputLatchComboBox(line).SelectedIndex = CInt(parsed.Line1Latch)
        If parsed.Line1Invert Then
          Me.mOutputInvertComboBox(line).SelectedIndex = 1
        Else
          Me.mOutputInvertComboBox(line).SelectedIndex = 0
        End If
        If parsed.Line1Default Xor parsed.Line1Invert Then
          Me.mOutputDefaultComboBox(line).SelectedIndex = 1
        Else
          Me.mOutputDefaultComboBox(line).SelectedIndex = 0
        End If
      Next
    End Set
  End Property

  ''' <summary>
  ''' Hides every group box except the one at Line. This method never shows a box again, so a Line
  ''' outside 0 to 3 leaves all four hidden.
  ''' </summary>
  Public Sub ShowLine(ByVal Line As Int32)
    Me.SuspendLayout()
    Dim index As Int32
    For index = 0 To 3
      If index <> Line Then
        Me.mLineGroupBox(index).Hide()
      End If
    Next
    Me.ResumeLayout()
  End Sub

#End Region

#Region " I/O Type Combo Boxes Changed "

  Private Sub Line1TypeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Line1TypeComboBox.SelectedIndexChanged
    Me.LineTypeComboBoxChanged(0)
  End Sub

  Private Sub Line2TypeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Line2TypeComboBox.SelectedIndexChanged
    Me.LineTypeComboBoxChanged(1)
  End Sub

  Private Sub Line3TypeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Line3TypeComboBox.SelectedIndexChanged
    Me.LineTypeComboBoxChanged(2)
  End Sub

  Private Sub Line4TypeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Line4TypeComboBox.SelectedIndexChanged
    Me.LineTypeComboBoxChanged(3)
  End Sub

  ''' <summary>
  ''' Hides all eight option controls of the line first, then shows the input pair for index 0 or
  ''' the output pair for index 1. The analog and high-impedance choices add no options.
  ''' </summary>
  Private Sub LineTypeComboBoxChanged(ByVal Line As Int32)
    Me.SuspendLayout()
    Me.mInputInvertLabel(Line).Visible = False
    Me.mInputInvertComboBox(Line).Visible = False
    Me.mInputLatchLabel(Line).Visible = False
    Me.mInputLatchComboBox(Line).Visible = False
    Me.mOutputInvertLabel(Line).Visible = False
    Me.mOutputInvertComboBox(Line).Visible = False
    Me.mOutputDefaultLabel(Line).Visible = False
    Me.mOutputDefaultComboBox(Line).Visible = False

    Select Case Me.mTypeComboBox(Line).SelectedIndex
      Case 0
        Me.mInputInvertLabel(Line).Visible = True
        Me.mInputInvertComboBox(Line).Visible = True
        Me.mInputLatchLabel(Line).Visible = True
        Me.mInputLatchComboBox(Line).Visible = True
      Case 1
        Me.mOutputInvertLabel(Line).Visible = True
        Me.mOutputInvertComboBox(Line).Visible = True
        Me.mOutputDefaultLabel(Line).Visible = True
        Me.mOutputDefaultComboBox(Line).Visible = True
      Case 2
        '' Analog Voltage
      Case 3
        '' Analog Current in Line 4 or High-Z in Lines 1 to 3
      Case 4
        '' High-Z in Line 4
    End Select

    Me.ResumeLayout()
  End Sub

#End Region

End Class
