' Edits a device's I/O line types, low-power wake-up conditions, wake-up polling interval and
' serial latch setting, working on a private copy of a CParameters object. The caller assigns
' Parameters before showing the form, and the setter clones the values into mTemporaryParameters.
' Every list refresh, sub-dialog and control handler reads and writes only that copy. The line and
' wake-up lists decode packed 64-bit values into four rows each, and the edit sub-dialogs receive
' and return the whole packed value. OK copies five I/O entries back to the caller's object, while
' Cancel leaves that object as it was.
Imports EllaNex.Configuration

Public Class CIOEditorForm

    ''' <summary>
    ''' Runs when the form is first shown, so Parameters must already be assigned; lists and
    ''' controls are filled from the working copy.
    ''' </summary>
    Private Sub CIOEditorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IOLinesListRefresh()
        IOWakeupListRefresh()
        ' When the value differs, this raises PollNumericUpDown_ValueChanged, which syncs the poll
        ' check box and writes the same value back.
        PollNumericUpDown.Value = mTemporaryParameters.Parameter(CParameters.EParm.IOLPPolling)

        ' Only the FallingEdge latch type shows as checked; any other stored type shows unchecked.
        Dim aCIOLinesSetup2Parameter As New CIOLinesSetup2Parameter(mTemporaryParameters.Parameter(CParameters.EParm.IOLinesSetup2))
        SerialLatchCheckBox.Checked = (aCIOLinesSetup2Parameter.RS232Latch = CIOLinesSetup2Parameter.ERS232LatchType.FallingEdge)
    End Sub

    ''' <summary>
    ''' Caller's object; it changes only in OK_Button_Click, and then only in the five I/O entries.
    ''' </summary>
    Private mOriginalParameters As CParameters
    ''' <summary>
    ''' Working copy that all editing writes to; it is discarded on Cancel.
    ''' </summary>
    Private mTemporaryParameters As CParameters

    Public Property Parameters() As CParameters
        Get
            Return mOriginalParameters
        End Get

        Set(ByVal value As CParameters)
            'Store original parameters
            mOriginalParameters = value

            'Create temporary parameters
            mTemporaryParameters = New CParameters()
            ' Copies elements into the new instance's own arrays, so edits never reach the
            ' caller's arrays. Copying the source length needs destination arrays at least as
            ' long.
            Array.Copy(mOriginalParameters.Values, mTemporaryParameters.Values, mOriginalParameters.Values.Length)
            Array.Copy(mOriginalParameters.HighValues, mTemporaryParameters.HighValues, mOriginalParameters.HighValues.Length)
            Array.Copy(mOriginalParameters.ExtendedValues, mTemporaryParameters.ExtendedValues, mOriginalParameters.ExtendedValues.Length)
            mTemporaryParameters.BuildNumber = mOriginalParameters.BuildNumber
            mTemporaryParameters.Stream = mOriginalParameters.Stream

            'Init defaults
            mTemporaryParameters.InitDefaults()
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only these five entries go back; anything else changed in the working copy, such as by
        ' InitDefaults, stays behind.
        mOriginalParameters.Parameter(CParameters.EParm.IOLinesSetup1) = mTemporaryParameters.Parameter(CParameters.EParm.IOLinesSetup1)
        mOriginalParameters.Parameter(CParameters.EParm.IOLinesSetup2) = mTemporaryParameters.Parameter(CParameters.EParm.IOLinesSetup2)
        mOriginalParameters.Parameter(CParameters.EParm.IOLPWakeup1) = mTemporaryParameters.Parameter(CParameters.EParm.IOLPWakeup1)
        mOriginalParameters.Parameter(CParameters.EParm.IOLPWakeup2) = mTemporaryParameters.Parameter(CParameters.EParm.IOLPWakeup2)
        mOriginalParameters.Parameter(CParameters.EParm.IOLPPolling) = mTemporaryParameters.Parameter(CParameters.EParm.IOLPPolling)

        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the four line rows from IOLinesSetup1 and reselects the previously selected row, so
    ''' a refresh after an edit keeps the user's place.
    ''' </summary>
    Private Sub IOLinesListRefresh()
        Dim TmpSelectedItem As System.Windows.Forms.ListViewItem = Nothing
        Dim TmpSelectedIndex As Integer = -1
        ' A selection is remembered only when exactly one row is selected.
        If IOLinesListView.SelectedIndices.Count = 1 Then
            TmpSelectedIndex = IOLinesListView.SelectedIndices.Item(0)
        End If

        IOLinesListView.Items.Clear()

        Dim TmpItem As System.Windows.Forms.ListViewItem
        Dim TmpValue As UInt64 = mTemporaryParameters.Parameter(CParameters.EParm.IOLinesSetup1)
        For TmpIndex As Integer = 0 To 3
            ' The shift moves the wanted line's byte to the lowest position so the helper's Line1
            ' fields describe that line. For row index 2 the shift is 16 bits, bringing bits 16 to
            ' 23 down.
            Dim TmpCIOLinesSetup1Parameter As New CIOLinesSetup1Parameter(TmpValue >> (8 * TmpIndex))
            TmpItem = New System.Windows.Forms.ListViewItem(TmpIndex + 1)
            Select Case TmpCIOLinesSetup1Parameter.Line1Type
                Case CIOLinesSetup1Parameter.EIOType.DigitalIn
                    TmpItem.SubItems.Add("Digital input")
                Case CIOLinesSetup1Parameter.EIOType.DigitalOut
                    TmpItem.SubItems.Add("Digital output")
                Case CIOLinesSetup1Parameter.EIOType.AnalogInVoltage
                    TmpItem.SubItems.Add("Analog voltage input")
                Case CIOLinesSetup1Parameter.EIOType.AnalogInCurrent
                    TmpItem.SubItems.Add("Analog current input")
                Case CIOLinesSetup1Parameter.EIOType.HighImpedance
                    TmpItem.SubItems.Add("High-Z")
                Case Else
                    TmpItem.SubItems.Add("Unknown")
            End Select

            'Line level
            Select Case TmpCIOLinesSetup1Parameter.Line1Type
                ' Polarity only means something for digital lines, so analog and high-impedance
                ' lines show N/A.
                Case CIOLinesSetup1Parameter.EIOType.DigitalIn, CIOLinesSetup1Parameter.EIOType.DigitalOut
                    If TmpCIOLinesSetup1Parameter.Line1Invert = True Then
                        TmpItem.SubItems.Add("Inverted")
                    Else
                        TmpItem.SubItems.Add("Normal")
                    End If
                Case Else
                    TmpItem.SubItems.Add("N/A")
            End Select

            ' Rows are recreated, so the new item at the old index takes over the old selection.
            If TmpIndex = TmpSelectedIndex Then TmpSelectedItem = TmpItem

            IOLinesListView.Items.Add(TmpItem)
        Next

        If TmpSelectedItem Is Nothing Then
            TmpSelectedIndex = 0
        Else
            TmpSelectedItem.Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the four wake-up rows: wake-ups 1 and 2 sit in IOLPWakeup1 and wake-ups 3 and 4 in
    ''' IOLPWakeup2, 16 bits each, low half first.
    ''' </summary>
    Private Sub IOWakeupListRefresh()
        Dim TmpSelectedItem As System.Windows.Forms.ListViewItem = Nothing
        Dim TmpSelectedIndex As Integer = -1
        If IOWakeupListView.SelectedIndices.Count = 1 Then
            TmpSelectedIndex = IOWakeupListView.SelectedIndices.Item(0)
        End If

        IOWakeupListView.Items.Clear()

        Dim TmpItem As System.Windows.Forms.ListViewItem
        Dim TmpValue As UInt64

        For TmpIndex As Integer = 0 To 3
            Select Case TmpIndex
                Case 0
                    TmpValue = mTemporaryParameters.Parameter(CParameters.EParm.IOLPWakeup1)
                Case 2
                    TmpValue = mTemporaryParameters.Parameter(CParameters.EParm.IOLPWakeup2)
                ' This depends on loop order, because TmpValue still holds the previous pass's
                ' value. Index 1 therefore reads IOLPWakeup1 shifted 16 bits, and index 3 reads
                ' IOLPWakeup2 shifted 16 bits.
                Case 1, 3
                    TmpValue = TmpValue >> 16
            End Select

            Dim TmpCIOLPWakeupParameter As New CIOLPWakeupParameter(TmpValue)
            TmpItem = New System.Windows.Forms.ListViewItem(TmpIndex + 1)
            Select Case TmpCIOLPWakeupParameter.Condition1
                Case CIOLPWakeupParameter.EConditionType.Disabled
                    TmpItem.SubItems.Add("Disabled")
                Case CIOLPWakeupParameter.EConditionType.OnLow
                    TmpItem.SubItems.Add("On Low")
                Case CIOLPWakeupParameter.EConditionType.OnHigh
                    TmpItem.SubItems.Add("On High")
                Case CIOLPWakeupParameter.EConditionType.OnChange
                    TmpItem.SubItems.Add("On Change")
                Case Else
                    TmpItem.SubItems.Add("Unknown")
            End Select

            Select Case TmpCIOLPWakeupParameter.Condition1
                Case CIOLPWakeupParameter.EConditionType.OnLow, CIOLPWakeupParameter.EConditionType.OnHigh, CIOLPWakeupParameter.EConditionType.OnChange
                    ' The port name comes from the serial-transmit port list, indexed by the
                    ' wake-up's port number. Disabled or unknown conditions show N/A instead.
                    TmpItem.SubItems.Add(EllaNex.Configuration.CPortDescription.PortDescription(EllaNex.Configuration.CPortDescription.EPortListType.SerialTx)(TmpCIOLPWakeupParameter.IOPort1))
                Case Else
                    TmpItem.SubItems.Add("N/A")
            End Select

            If TmpIndex = TmpSelectedIndex Then TmpSelectedItem = TmpItem
            IOWakeupListView.Items.Add(TmpItem)
        Next

        If TmpSelectedItem Is Nothing Then
            TmpSelectedIndex = 0
        Else
            TmpSelectedItem.Selected = True
        End If
    End Sub

    Private Sub IOLinesListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles IOLinesListView.GotFocus
        ' Enables the edit button when the list or the button has focus. IOLineEdit refocuses the
        ' list afterwards, which passes through here again.
        IOLineEditButton.Enabled = (IOLinesListView.Focused Or IOLineEditButton.Focused Or ActiveControl Is IOLineEditButton)
    End Sub

    Private Sub IOLinesListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IOLinesListView.MouseDoubleClick
        IOLineEdit()
    End Sub

    Private Sub IOLineEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IOLineEditButton.Click
        IOLineEdit()
    End Sub

    ''' <summary>
    ''' The sub-dialog edits the whole IOLinesSetup1 value, and ShowLine tells it which line to
    ''' present. On OK, the whole returned value replaces the working copy's entry. The Using block
    ''' disposes the dialog even when nothing is selected.
    ''' </summary>
    Private Sub IOLineEdit()
        Using TmpCIOLinesEditorForm As New CIOLinesEditorForm()
        ' Without exactly one selected row, double-click or the button does nothing.
        If IOLinesListView.SelectedIndices.Count = 1 Then
            Dim TmpSelectedLine As Integer = IOLinesListView.SelectedIndices.Item(0)
            TmpCIOLinesEditorForm.Value = mTemporaryParameters.Parameter(CParameters.EParm.IOLinesSetup1)
            TmpCIOLinesEditorForm.ShowLine(TmpSelectedLine)

            If TmpCIOLinesEditorForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                mTemporaryParameters.Parameter(CParameters.EParm.IOLinesSetup1) = TmpCIOLinesEditorForm.Value
                IOLinesListRefresh()
            End If

            IOLinesListView.Focus()
        End If
        End Using
    End Sub

    Private Sub IOWakeupListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles IOWakeupListView.GotFocus
        IOWakeupEditButton.Enabled = (IOWakeupListView.Focused Or IOWakeupEditButton.Focused Or ActiveControl Is IOWakeupEditButton)
    End Sub

    Private Sub IOWakeupListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IOWakeupListView.MouseDoubleClick
        IOWakeupEdit()
    End Sub

    Private Sub IOWakeupEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IOWakeupEditButton.Click
        IOWakeupEdit()
    End Sub

    ''' <summary>
    ''' Both wake-ups of a pair share one 64-bit parameter, so the sub-dialog gets that whole value
    ''' and shows only the selected wake-up's group box. On OK the whole value is written back.
    ''' </summary>
    Private Sub IOWakeupEdit()
        Using TmpCIOWakeupEditorForm As New CIOWakeupEditorForm()

        If IOWakeupListView.SelectedIndices.Count = 1 Then
            Dim TmpSelectedWakeup As Int32 = IOWakeupListView.SelectedIndices.Item(0)
            ' Rows 0 and 1 map to IOLPWakeup1 and rows 2 and 3 to IOLPWakeup2; for the second pair
            ' the group box titles are renamed to read 3 and 4.
            Select Case TmpSelectedWakeup
                Case 0, 1
                    TmpCIOWakeupEditorForm.Value = mTemporaryParameters.Parameter(CParameters.EParm.IOLPWakeup1)
                Case 2, 3
                    TmpCIOWakeupEditorForm.Value = mTemporaryParameters.Parameter(CParameters.EParm.IOLPWakeup2)
                    TmpCIOWakeupEditorForm.Wakeup1GroupBox.Text = "Wake-up 3"
                    TmpCIOWakeupEditorForm.Wakeup2GroupBox.Text = "Wake-up 4"
            End Select

            ' Even rows keep the first group box and odd rows the second. For example, row 3 uses
            ' IOLPWakeup2, hides Wakeup1GroupBox and leaves the box titled Wake-up 4.
            Select Case TmpSelectedWakeup
                Case 0, 2
                    TmpCIOWakeupEditorForm.Wakeup2GroupBox.Hide()
                Case 1, 3
                    TmpCIOWakeupEditorForm.Wakeup1GroupBox.Hide()
            End Select

            ' Cancel leaves the working copy unchanged and skips the refresh.
            If TmpCIOWakeupEditorForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Select Case TmpSelectedWakeup
                    Case 0, 1
                        mTemporaryParameters.Parameter(CParameters.EParm.IOLPWakeup1) = TmpCIOWakeupEditorForm.Value
                    Case 2, 3
                        mTemporaryParameters.Parameter(CParameters.EParm.IOLPWakeup2) = TmpCIOWakeupEditorForm.Value
                End Select
                IOWakeupListRefresh()
            End If

            IOWakeupListView.Focus()
        End If
        End Using
    End Sub

    ''' <summary>
    ''' A poll value of zero means polling is off, so the check box mirrors whether the value is
    ''' non-zero.
    ''' </summary>
    Private Sub PollNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollNumericUpDown.ValueChanged
        PollCheckBox.Checked = (PollNumericUpDown.Value <> 0)

        ' This guard lets the handler run when the value changes before Parameters has been
        ' assigned and no working copy exists yet.
        If mTemporaryParameters IsNot Nothing Then
            mTemporaryParameters.Parameter(CParameters.EParm.IOLPPolling) = System.Convert.ToUInt64(PollNumericUpDown.Value)
        End If
    End Sub

    ''' <summary>
    ''' Disables the number box when polling is unchecked and keeps the number and check box
    ''' consistent.
    ''' </summary>
    Private Sub PollCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollCheckBox.CheckedChanged
        PollNumericUpDown.Enabled = PollCheckBox.Checked

        ' Checking with value 0 sets 1, and unchecking with value 5 sets 0. Each assignment raises
        ' ValueChanged, which sets Checked to the value it already holds, so no further event
        ' fires and the exchange ends.
        If PollCheckBox.Checked = True AndAlso PollNumericUpDown.Value = 0 Then
            PollNumericUpDown.Value = 1
        End If

        If PollCheckBox.Checked = False AndAlso PollNumericUpDown.Value <> 0 Then
            PollNumericUpDown.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Changes only the RS232 latch setting of IOLinesSetup2 in the working copy.
    ''' </summary>
    Private Sub SerialLatchCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SerialLatchCheckBox.CheckedChanged
        ' Starts from the stored IOLinesSetup2 value each time, so only the latch field is taken
        ' from the check box.
        Dim aCIOLinesSetup2Parameter As New CIOLinesSetup2Parameter(mTemporaryParameters.Parameter(CParameters.EParm.IOLinesSetup2))
        If SerialLatchCheckBox.Checked Then
            aCIOLinesSetup2Parameter.RS232Latch = CIOLinesSetup2Parameter.ERS232LatchType.FallingEdge
        Else
            aCIOLinesSetup2Parameter.RS232Latch = CIOLinesSetup2Parameter.ERS232LatchType.None
        End If

        mTemporaryParameters.Parameter(CParameters.EParm.IOLinesSetup2) = aCIOLinesSetup2Parameter.Data
    End Sub
End Class
