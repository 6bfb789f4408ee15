' Implements the behaviour of a modal dialog that builds one outgoing message (a CDapSubmit) from
' the user's choices. The DapSubmit setter loads an existing message into the controls and sets
' which tab is shown, and Load then adds the optional text and Spike tabs and fills in defaults.
' Each send button or double-click builds a CDapSubmit with its own category, information type,
' command code and payload, then passes it to SendMessage. SendMessage adds the shared delivery
' options, stores the result for the DapSubmit getter and closes the dialog with OK. Guard flags
' stop paired controls, such as the ASCII and hex boxes or the terminal tabs, from re-triggering
' each other's handlers.
Imports EllaNex.Bits
Imports EllaNex.Configuration
Imports EllaNex.DAPC
Imports EllaNex.Utilities
Imports System.Text
Partial Public Class CSendMessageForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The getter returns only the message built by the last successful SendMessage, not the
    ''' message given to the setter.
    ''' </summary>
    Public Property DapSubmit() As CDapSubmit
        Get
            Return mDapSubmit
        End Get
        Set(ByVal Value As CDapSubmit)
            ' While this flag is set, checking SyncCheckBox below skips its confirmation dialog.
            ' mSpikeForwardIndex is reset so that only a matching transparent message can choose a
            ' Spike entry later in Load.
            mDisableWarning = True
            mSpikeForwardIndex = -1
            Me.TerminalTextBox.Text = Value.TerminalID
            ' Each optional field drives its check box from a sentinel value: an empty region, NA
            ' priority, transport or sync, a zero repeat count or lifetime, or Date.MinValue for
            ' deferral means the option is off.
            Me.RegionCheckBox.Checked = (Value.Region <> String.Empty)
            Me.RegionComboBox.Text = Value.Region
            Me.PriorityCheckBox.Checked = (Value.Priority <> EPriority.NA)
            ' The priority combo is zero-based and the enum is offset by one, so priority value 2
            ' selects index 1. SendMessage adds the 1 back.
            If Value.Priority <> EPriority.NA Then Me.PriorityComboBox.SelectedIndex = CInt(Value.Priority) - 1
            ' A DplusOnly transport leaves the check box clear but still selects its combo entry,
            ' so the option is off but shows that value if the user turns it on.
            Me.TransportCheckBox.Checked = ((Value.Transport <> ETransport.NA) AndAlso (Value.Transport <> ETransport.DplusOnly))
            If Value.Transport <> ETransport.NA Then Me.TransportComboBox.SelectedIndex = CInt(Value.Transport)
            Me.RepeatCheckBox.Checked = (Value.RepeatCount <> 0)
            If Value.RepeatCount <> 0 Then
                Me.RepeatNumericUpDown.Value = Value.RepeatCount
                Me.IntervalNumericUpDown.Value = Value.RepeatInterval
            End If
            If Value.DeferredDeliveryTime <> Date.MinValue Then
                Me.DeferCheckBox.Checked = True
                ' Both pickers get the full date and time. SendMessage later takes only the date
                ' from the first picker and only the time of day from the second.
                Me.DeferDateDateTimePicker.Value = Value.DeferredDeliveryTime
                Me.DeferTimeDateTimePicker.Value = Value.DeferredDeliveryTime
            End If
            Me.TerminalAckCheckBox.Checked = Value.TerminalAcknowledgementRequested
            Me.SyncCheckBox.Checked = (Value.SyncInterval <> ESyncInterval.NA)
            If Value.SyncInterval <> ESyncInterval.NA Then Me.SyncComboBox.SelectedIndex = CInt(Value.SyncInterval)
            Me.LifetimeCheckBox.Checked = (Value.ValidMinutes <> 0)
            If Value.ValidMinutes <> 0 Then Me.LifetimeNumericUpDown.Value = Value.ValidMinutes
            Select Case Value.MessageCategory
                Case EMessageCategory.Numeric, _
                EMessageCategory.AlphaNumeric, _
                EMessageCategory.CannedText
                ' The user category combo is in enum order minus one. SendUserButton_Click maps
                ' indexes 0 to 3 back to CannedText, Numeric, AlphaNumeric and Transparent.
                Me.UserCategoryComboBox.SelectedIndex = CInt(Value.MessageCategory) - 1
                Me.UserCommandComboBox.SelectedIndex = CInt(Value.CommandCode)
                Me.UserAsciiTextBox.Text = Value.Payload
                Me.SendTabControl.SelectedTab = Me.UserTabPage
            Case EMessageCategory.Transparent
                Select Case Value.InformationType
                    Case 0
                        Me.UserCategoryComboBox.SelectedIndex = CInt(Value.MessageCategory) - 1
                        Me.UserCommandComboBox.SelectedIndex = CInt(Value.CommandCode)
                        Me.UserHexTextBox.Text = Value.Payload
                        If Not mSpikeForwardMessages Is Nothing Then
                            ' A transparent command 2 with a one-digit hex payload is read as a
                            ' Spike forward selection. For example, payload "A" gives index 10,
                            ' which Load selects in SpikeCannedListBox if the list is that long.
                            If Value.MessageCategory = EMessageCategory.Transparent AndAlso Value.CommandCode = 2 AndAlso _
                               Value.Payload.Length = 1 Then mSpikeForwardIndex = Integer.Parse(Value.Payload, Globalization.NumberStyles.AllowHexSpecifier)
                        End If
                        Me.SendTabControl.SelectedTab = Me.UserTabPage
                    Case 15
                        Select Case Value.CommandCode
                            Case 2 ' Poll configuration command
                                Me.SendTabControl.SelectedTab = Me.PollTabPage
                                Dim PollValue As Integer
                                Dim PollFlags As Integer
                                Try
                                    ' Two payload layouts are parsed. A first character other than
                                    ' "F" is the poll value as one hex digit. "F" starts the long
                                    ' form, with a two-digit hex value followed by optional
                                    ' two-digit hex flags, so "F0703" gives value 7 and flags 3.
                                    ' Any exception, such as from an empty or missing payload, is
                                    ' swallowed and leaves value and flags at 0.
                                    If Value.Payload.Substring(0, 1) <> "F" Then
                                        PollValue = Integer.Parse(Value.Payload.Substring(0, 1), Globalization.NumberStyles.AllowHexSpecifier)
                                        If Value.Payload.Length = 5 Then
                                            PollFlags = Integer.Parse(Value.Payload.Substring(1, 4), Globalization.NumberStyles.AllowHexSpecifier)
                                        End If
                                    Else
                                        PollValue = Integer.Parse(Value.Payload.Substring(1, 2), Globalization.NumberStyles.AllowHexSpecifier)
                                        If Value.Payload.Length = 5 Then PollFlags = Integer.Parse(Value.Payload.Substring(3, 2), Globalization.NumberStyles.AllowHexSpecifier)
                                    End If
                                Catch
                                End Try
                                Me.PollComboBox.SelectedItem = CPollDescription.Find(PollValue)
                                ' Bits 0 to 3 of the flags map to the alarm, ack, update and
                                ' immediate boxes, the same bits SendPollButton_Click sets.
                                Me.PollAlarmCheckBox.Checked = ((PollFlags And &H1) <> 0)
                                Me.PollAckCheckBox.Checked = ((PollFlags And &H2) <> 0)
                                Me.PollUpdateCheckBox.Checked = ((PollFlags And &H4) <> 0)
                                Me.PollImmediateCheckBox.Checked = ((PollFlags And &H8) <> 0)
                            Case 3
                                Try
                                    ' The command text is cleared before the tab switch, and the
                                    ' decoded lines are assigned after it. The decoded lines
                                    ' therefore replace whatever
                                    ' TerminalTabControl_SelectedIndexChanged produced from the
                                    ' previous hex text.
                                    Me.TerminalCommandTextBox.Text = String.Empty
                                    Me.TerminalTabControl.SelectedTab = Me.TerminalCommandTabPage
                                    Me.TerminalCommandTextBox.Lines = CTerminalCommand.HexToCommand(Value.Payload)
                                Catch Ex As CTerminalCommandException
                                    ' A payload that cannot be decoded into commands is shown as
                                    ' raw hex instead.
                                    Me.TerminalTabControl.SelectedTab = Me.TerminalHexTabPage
                                    Me.TerminalPayloadTextBox.Text = Value.Payload
                                End Try
                                Me.SendTabControl.SelectedTab = Me.TerminalTabPage
                        End Select
                End Select
        End Select
            ' From here on, user changes to SyncCheckBox show the warning again.
            mDisableWarning = False
        End Set
    End Property

    Public Property CustomPoll() As CCustomPoll
        Get
            Return mCustomPoll
        End Get
        Set(ByVal Value As CCustomPoll)
            mCustomPoll = Value
        End Set
    End Property

    Public Property ControlStation() As String
        Get
            Return mControlStation
        End Get
        Set(ByVal Value As String)
            mControlStation = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return mPassword
        End Get
        Set(ByVal Value As String)
            mPassword = Value
        End Set
    End Property

    ''' <summary>
    ''' Has no backing field: the value is the terminal text box itself, which SendMessage also
    ''' reads.
    ''' </summary>
    Public Property Terminal() As String
        Get
            Return Me.TerminalTextBox.Text
        End Get
        Set(ByVal Value As String)
            Me.TerminalTextBox.Text = Value
        End Set
    End Property

    Public Property Protocol() As EProtocol
        Get
            Return mProtocol
        End Get
        Set(ByVal Value As EProtocol)
            mProtocol = Value
        End Set
    End Property

    Public Property SpikeForwardMessages() As CSpikeMessages
        Get
            Return mSpikeForwardMessages
        End Get
        Set(ByVal Value As CSpikeMessages)
            mSpikeForwardMessages = Value
        End Set
    End Property

    ''' <summary>
    ''' Can run each time the form is shown. The Contains checks, the empty-list check and the
    ''' remove-then-add of handlers keep repeated loads from adding duplicate tabs, items or
    ''' subscriptions.
    ''' </summary>
    Private Sub CSendMessageForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disable Windows buttons theme on tab controls to allow the correct background colour to be displayed
        Try
            ' Empty theme strings switch off visual styles for these controls. An exception here,
            ' for example where the theming call is not available, is ignored.
            SetWindowTheme(TerminalTabControl.Handle, "", "")
            SetWindowTheme(UserTabControl.Handle, "", "")
        Catch Ex As Exception
            ' Ignore XP not present errors
        End Try
        ' Do we have a custom poll with text messages?
        If Not mCustomPoll Is Nothing AndAlso mCustomPoll.TextDictionary.ForwardPhrases.Count > 0 AndAlso _
           Not Me.SendTabControl.TabPages.Contains(Me.TextTabPage) Then
            ' Enable the option to send text messages
            Me.SendTabControl.TabPages.Add(Me.TextTabPage)
            ' Modify the text message tab control to remove the tab area
            Me.TextMessageTabControl.Appearance = TabAppearance.Buttons
            ' The control moves up 21 pixels and grows 21 pixels taller, so its bottom edge stays
            ' where it was while its button strip is pushed out of view.
            Me.TextMessageTabControl.Location = New Point(2, -21)
            Me.TextMessageTabControl.Size = New Size(Me.TextMessageTabControl.Width, Me.TextMessageTabControl.Size.Height + 21)
            InitCategory()
            If Me.CategoryListBox.Items.Count > 1 Then
                ' Multiple categories - choose one first
                CategoryUpdateButtons()
                Me.TextMessageTabControl.SelectedTab = Me.CategoryTabPage
            Else
                ' Single category - skip straight to choosing the phrase
                InitPhrase()
                PhraseUpdateButtons()
                Me.TextMessageTabControl.SelectedTab = Me.PhraseTabPage
            End If
        End If
        ' Do we have Spike forward messages?
        If Not mSpikeForwardMessages Is Nothing Then
            ' Enable the option to send Spike forward messages
            If Not Me.SendTabControl.TabPages.Contains(Me.SpikeTabPage) Then Me.SendTabControl.TabPages.Add(Me.SpikeTabPage)
            ' The canned list is filled only once, from the SpikeForwardMessages collection, in
            ' its enumeration order.
            If Me.SpikeCannedListBox.Items.Count = 0 Then
                ' Load canned messages
                For Each SpikeMessage As CSpikeMessage In mSpikeForwardMessages
                    Me.SpikeCannedListBox.Items.Add(SpikeMessage)
                Next
            End If
            If Me.SpikeCannedListBox.Items.Count > 0 Then
                ' A valid index from the DapSubmit setter selects that message and brings the
                ' Spike tab forward. Otherwise the first message is selected without changing
                ' tabs.
                If mSpikeForwardIndex >= 0 AndAlso mSpikeForwardIndex < Me.SpikeCannedListBox.Items.Count Then
                    Me.SpikeCannedListBox.SelectedIndex = mSpikeForwardIndex
                    Me.SendTabControl.SelectedTab = Me.SpikeTabPage
                Else
                    Me.SpikeCannedListBox.SelectedIndex = 0
                End If
            End If
        End If
        ' Default any combo boxes not set above
        If Me.PriorityComboBox.SelectedIndex = -1 Then Me.PriorityComboBox.SelectedIndex = 1
        If Me.TransportComboBox.SelectedIndex = -1 Then Me.TransportComboBox.SelectedIndex = 0
        If Me.PollComboBox.SelectedIndex = -1 Then Me.PollComboBox.SelectedItem = CPollDescription.Find(7)
        If Me.UserCategoryComboBox.SelectedIndex = -1 Then Me.UserCategoryComboBox.SelectedIndex = 0
        If Me.UserCommandComboBox.SelectedIndex = -1 Then Me.UserCommandComboBox.SelectedIndex = 0
        ' Date and time for the deferred selection
        If Not Me.DeferCheckBox.Checked Then
            Me.DeferDateDateTimePicker.Value = Date.UtcNow
            Me.DeferTimeDateTimePicker.Value = Date.UtcNow
            Me.DeferDateDateTimePicker.MinDate = Date.UtcNow
            Me.DeferDateDateTimePicker.MaxDate = Date.UtcNow.AddDays(5)
        End If
        ' Add the click handler for the terminal insert commands
        For Each TerminalCommandCategory As ToolStripMenuItem In Me.TerminalContextMenuStrip.Items
            ' Every second-level item of the terminal context menu becomes an insert command whose
            ' menu text is the command name.
            For Each TerminalCommand As ToolStripMenuItem In TerminalCommandCategory.DropDownItems
                RemoveHandler TerminalCommand.Click, AddressOf TerminalAddMenuItem_Click
                AddHandler TerminalCommand.Click, AddressOf TerminalAddMenuItem_Click
            Next
        Next
    End Sub

    Private Sub SendPollButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendPollButton.Click
        Dim DapSubmit As New CDapSubmit
        DapSubmit.MessageCategory = EMessageCategory.Transparent
        DapSubmit.InformationType = 15
        DapSubmit.CommandCode = 2
        Dim PollFlags As Integer
        ' The poll value comes from the combo's SelectedValue, while the DapSubmit setter selects
        ' the matching item with CPollDescription.Find.
        Dim PollValue As Integer = CType(Me.PollComboBox.SelectedValue, Integer)
        If Me.PollAlarmCheckBox.Checked Then PollFlags = PollFlags Or &H1
        If Me.PollAckCheckBox.Checked Then PollFlags = PollFlags Or &H2
        If Me.PollUpdateCheckBox.Checked Then PollFlags = PollFlags Or &H4
        If Me.PollImmediateCheckBox.Checked Then PollFlags = PollFlags Or &H8
        Dim Payload As New StringBuilder
        ' The short form is a single hex digit, used only for values up to 15 with no flags.
        ' Otherwise the long form is used: value 7 with alarm and ack gives "F0703", and value
        ' 0x12 with no flags gives "F12".
        If PollFlags <> 0 OrElse PollValue > &HF Then
            Payload.Append("F")
            Payload.Append(PollValue.ToString("X2"))
            If PollFlags <> 0 Then Payload.Append(PollFlags.ToString("X2"))
        Else
            Payload.Append(PollValue.ToString("X1"))
        End If
        DapSubmit.Payload = Payload.ToString
        SendMessage(DapSubmit)
    End Sub

    Private Sub SendTerminalButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerminalSendButton.Click
        Dim Payload As String
        Try
            ' On the command tab, the hex box is regenerated from the command lines, so a syntax
            ' error is caught before sending. On the hex tab, the hex box is sent as typed.
            If Me.TerminalTabControl.SelectedTab Is Me.TerminalCommandTabPage Then
                ' Update the hex payload textbox as a validation check
                Me.TerminalPayloadTextBox.Lines = CTerminalCommand.CommandToHex(Me.TerminalCommandTextBox.Lines)
            End If
        Catch Ex As CTerminalCommandException
            MessageBox.Show(Ex.Message, "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        ' Spaces and line breaks are removed, so the hex may be laid out freely. Only the
        ' remaining characters are checked against TRANSPARENTVALIDATE.
        Payload = Me.TerminalPayloadTextBox.Text.Replace(" ", String.Empty).Replace(vbCr, String.Empty).Replace(vbLf, String.Empty)
        If Not ValidPayload(Payload, TRANSPARENTVALIDATE) Then Exit Sub
        Dim DapSubmit As New CDapSubmit
        DapSubmit.MessageCategory = EMessageCategory.Transparent
        DapSubmit.InformationType = 15
        DapSubmit.CommandCode = 3
        DapSubmit.Payload = Payload
        SendMessage(DapSubmit)
    End Sub

    Private Sub SendUserButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserSendButton.Click
        Dim DapSubmit As New CDapSubmit
        ' Line breaks are removed from the text before validation, so a multi-line entry is sent
        ' as one line.
        Dim Payload As String = Me.UserAsciiTextBox.Text.Replace(vbCr, String.Empty).Replace(vbLf, String.Empty)
        Select Case Me.UserCategoryComboBox.SelectedIndex
            Case 0
                ' Canned text is not validated, and its text box is kept read-only and empty by
                ' UserCategoryComboBox_SelectedIndexChanged.
                DapSubmit.MessageCategory = EMessageCategory.CannedText
            Case 1
                DapSubmit.MessageCategory = EMessageCategory.Numeric
                If Not ValidPayload(Payload, NUMERICVALIDATE) Then Exit Sub
            Case 2
                DapSubmit.MessageCategory = EMessageCategory.AlphaNumeric
                If Not ValidPayload(Payload, ALPHANUMERICVALIDATE) Then Exit Sub
            Case 3
                DapSubmit.MessageCategory = EMessageCategory.Transparent
                DapSubmit.InformationType = 0
                ' The transparent payload is taken from the hex box instead of the ASCII box and
                ' upper-cased before checking against TRANSPARENTVALIDATE.
                Payload = Me.UserHexTextBox.Text.ToUpper
                If Not ValidPayload(Payload, TRANSPARENTVALIDATE) Then Exit Sub
        End Select
        ' The command combo index is sent directly as the command code, the same mapping the
        ' DapSubmit setter uses when selecting it.
        DapSubmit.CommandCode = CUShort(Me.UserCommandComboBox.SelectedIndex)
        ' An empty payload is not assigned, so the CDapSubmit keeps its own default Payload value.
        If Not Payload Is Nothing AndAlso Payload.Length > 0 Then DapSubmit.Payload = Payload
        SendMessage(DapSubmit)
    End Sub

    ''' <summary>
    ''' Estimates the encoded size in bytes, rounding any partial byte up. Numeric packs two digits
    ''' per byte, so 5 digits give 3. Alphanumeric uses 6 bits per character, so 10 characters give
    ''' (11*6)\8 = 8. Hex uses two characters per byte, so 3 characters give 2. With no category
    ''' selected, the function falls through and returns 0.
    ''' </summary>
    Private Function PayloadSize() As Integer
        Select Case Me.UserCategoryComboBox.SelectedIndex
            Case 0 ' Canned text
                Return 0
            Case 1 ' Numeric
                Return (Me.UserAsciiTextBox.Text.Length + 1) \ 2
            Case 2 ' Alphanumeric
                Return ((Me.UserAsciiTextBox.Text.Length + 1) * 6) \ 8
            Case 3 ' Hexadecimal
                Return (Me.UserHexTextBox.Text.Length + 1) \ 2
        End Select
    End Function

#Region "Spike Forward Message"

    Private Sub SpikeCannedListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpikeCannedListBox.DoubleClick
        SendSpikeMessage()
    End Sub

    Private Sub SpikeSendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpikeSendButton.Click
        SendSpikeMessage()
    End Sub

    ''' <summary>
    ''' Reached from either the double-click or the send button.
    ''' </summary>
    Private Sub SendSpikeMessage()
        ' Send the currently selected Spike forward message
        Dim DapSubmit As New CDapSubmit
        DapSubmit.MessageCategory = EMessageCategory.Transparent
        DapSubmit.CommandCode = 2
        DapSubmit.InformationType = 0
        Dim SelectedItem As CSpikeMessage = CType(Me.SpikeCannedListBox.SelectedItem, CSpikeMessage)
        ' The code is sent zero-based as one hex digit, so code 1 gives "0" and code 11 gives "A".
        ' When the DapSubmit setter reads the message back, that digit becomes a list index, so it
        ' selects the same message when the list holds codes in order from 1.
        DapSubmit.Payload = (SelectedItem.Code - 1).ToString("X1")
        SendMessage(DapSubmit)
    End Sub

#End Region

    ''' <summary>
    ''' Shared final step for every send path. It adds the terminal, station, credentials and every
    ''' enabled delivery option to the caller's CDapSubmit.
    ''' </summary>
    Private Sub SendMessage(ByVal DapSubmit As CDapSubmit)
        Try
            ' Any exception from assigning TerminalID is reported as a non-numeric terminal, and
            ' the dialog stays open with nothing stored.
            DapSubmit.TerminalID = Me.TerminalTextBox.Text
        Catch
            MessageBox.Show(String.Format("Error{0}{0}Terminal ID must be numeric", vbCrLf), _
                "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        DapSubmit.ControlStationID = mControlStation
        DapSubmit.ControlStationAuthenticationCode = mPassword
        If Me.RegionCheckBox.Checked Then DapSubmit.Region = Me.RegionComboBox.Text
        If Me.PriorityCheckBox.Checked Then DapSubmit.Priority = CType(Me.PriorityComboBox.SelectedIndex + 1, EPriority)
        If Me.TransportCheckBox.Checked Then DapSubmit.Transport = CType(Me.TransportComboBox.SelectedIndex, ETransport)
        If Me.RepeatCheckBox.Checked Then
            DapSubmit.RepeatCount = CUShort(Me.RepeatNumericUpDown.Value)
            ' The repeat interval is sent only without synchronization. With sync on, only the
            ' repeat count goes out.
            If Not Me.SyncCheckBox.Checked Then DapSubmit.RepeatInterval = CShort(Me.IntervalNumericUpDown.Value)
        End If
        ' The date part of the first picker is combined with the time of day of the second. For
        ' example, a date of the 3rd and a time of 14:30 give 14:30 on the 3rd.
        If Me.DeferCheckBox.Checked Then DapSubmit.DeferredDeliveryTime = Me.DeferDateDateTimePicker.Value.Date.Add(Me.DeferTimeDateTimePicker.Value.TimeOfDay)
        DapSubmit.TerminalAcknowledgementRequested = Me.TerminalAckCheckBox.Checked
        If Me.SyncCheckBox.Checked Then
            DapSubmit.SyncInterval = CType(Me.SyncComboBox.SelectedIndex, ESyncInterval)
        Else
            ' Otherwise no synchronization
            DapSubmit.SyncInterval = ESyncInterval.NA
        End If
        If Me.LifetimeCheckBox.Checked Then DapSubmit.ValidMinutes = CUShort(Me.LifetimeNumericUpDown.Value)
        If Me.MessageNumberCheckBox.Checked Then DapSubmit.MessageNumber = CShort(Me.MessageNumberNumericUpDown.Value)
        ' Notification is requested automatically for this one protocol value, whatever the form
        ' shows.
        If mProtocol = EProtocol.OrbComCsd Then DapSubmit.NotificationRequested = True
        ' Stores the result for the DapSubmit getter. Setting DialogResult on a form shown modally
        ' closes it with OK.
        mDapSubmit = DapSubmit
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Checks each character against the allowed set and stops at the first one that is not in it,
    ''' naming that character and the full set in the message. An empty payload passes.
    ''' </summary>
    Private Function ValidPayload(ByVal Payload As String, ByVal ValidChars As String) As Boolean
        ' Perform a quick local sanity check on the contents of the payload
        Dim I As Integer
        For I = 0 To Payload.Length - 1
            If ValidChars.IndexOf(Payload.Chars(I)) = -1 Then
                MessageBox.Show(String.Format("Invalid character ""{1:c}""{0:s}{0:s}Valid characters for this message type are:{0:s}""{2:s}""", _
                    vbCrLf, Payload.Chars(I), ValidChars), "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next
        Return True
    End Function

#Region "GUI Updates"

    Private Sub RegionCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegionCheckBox.CheckedChanged
        Me.RegionComboBox.Enabled = Me.RegionCheckBox.Checked
    End Sub

    Private Sub PriorityCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityCheckBox.CheckedChanged
        Me.PriorityComboBox.Enabled = Me.PriorityCheckBox.Checked
    End Sub

    Private Sub SyncCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyncCheckBox.CheckedChanged
        ' The confirmation appears only for user changes, not while the DapSubmit setter is
        ' loading a message.
        If Me.SyncCheckBox.Checked AndAlso Not mDisableWarning Then
            If MessageBox.Show( _
                "Message synchronization is only available with DMR-800/SureLinx" & vbCr & _
                "firmware version 2.0 or higher, and must be permitted by the" & vbCr & _
                "terminal's administrative settings." & vbCr & vbCr & _
                "Enable message synchronization?", _
                    "Send Message", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                ' Unchecking here raises this handler again with Checked false, which disables the
                ' combo and updates the repeat controls, so this call can simply exit.
                Me.SyncCheckBox.Checked = False
                Exit Sub
            End If
            ' When no sync interval has been chosen yet, index 9 is the default.
            If Me.SyncComboBox.SelectedIndex = -1 Then Me.SyncComboBox.SelectedIndex = 9
        End If
        Me.SyncComboBox.Enabled = Me.SyncCheckBox.Checked
        UpdateSentMessageSyncRepeat()
    End Sub

    Private Sub RepeatCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepeatCheckBox.CheckedChanged
        UpdateSentMessageSyncRepeat()

    End Sub

    Private Sub DeferCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeferCheckBox.CheckedChanged
        Me.DeferDateDateTimePicker.Enabled = Me.DeferCheckBox.Checked
        Me.DeferTimeDateTimePicker.Enabled = Me.DeferCheckBox.Checked
    End Sub

    Private Sub LifetimeCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LifetimeCheckBox.CheckedChanged
        Me.LifetimeNumericUpDown.Enabled = Me.LifetimeCheckBox.Checked
    End Sub

    Private Sub MessageNumberCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageNumberCheckBox.CheckedChanged
        Me.MessageNumberNumericUpDown.Enabled = Me.MessageNumberCheckBox.Checked
    End Sub

    Private Sub UserCategoryComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserCategoryComboBox.SelectedIndexChanged
        ' Each change clears both payload boxes and returns to the ASCII tab. Canned text locks
        ' both boxes, and numeric and alphanumeric allow only ASCII entry, with alphanumeric
        ' forced to upper case. Transparent allows both boxes, which then mirror each other
        ' through the TextChanged handlers.
        Select Case Me.UserCategoryComboBox.SelectedIndex
            Case 0
                ' Canned text
                Me.UserAsciiTextBox.ReadOnly = True
                Me.UserHexTextBox.ReadOnly = True
                Me.UserAsciiTextBox.Clear()
                Me.UserHexTextBox.Clear()
                Me.UserTabControl.SelectedTab = Me.UserAsciiTabPage
            Case 1
                Me.UserAsciiTextBox.ReadOnly = False
                Me.UserHexTextBox.ReadOnly = True
                Me.UserAsciiTextBox.Clear()
                Me.UserHexTextBox.Clear()
                Me.UserAsciiTextBox.CharacterCasing = CharacterCasing.Normal
                Me.UserTabControl.SelectedTab = Me.UserAsciiTabPage
            Case 2
                Me.UserAsciiTextBox.ReadOnly = False
                Me.UserHexTextBox.ReadOnly = True
                Me.UserAsciiTextBox.Clear()
                Me.UserHexTextBox.Clear()
                Me.UserAsciiTextBox.CharacterCasing = CharacterCasing.Upper
                Me.UserTabControl.SelectedTab = Me.UserAsciiTabPage
            Case 3 ' Transparent
                Me.UserAsciiTextBox.ReadOnly = False
                Me.UserHexTextBox.ReadOnly = False
                Me.UserAsciiTextBox.Clear()
                Me.UserHexTextBox.Clear()
                Me.UserAsciiTextBox.CharacterCasing = CharacterCasing.Normal
                Me.UserTabControl.SelectedTab = Me.UserAsciiTabPage
        End Select
    End Sub

    ''' <summary>
    ''' The event fires after the switch, so the page now selected receives content converted from
    ''' the page just left.
    ''' </summary>
    Private Sub TerminalTabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerminalTabControl.SelectedIndexChanged
        If mDisableTabCheck Then
            Exit Sub
        End If
        Try
            If Me.TerminalTabControl.SelectedTab Is Me.TerminalHexTabPage Then
                ' Changed from text to hex - update hex payload
                Me.TerminalPayloadTextBox.Lines = CTerminalCommand.CommandToHex(Me.TerminalCommandTextBox.Lines)
            ElseIf Me.TerminalTabControl.SelectedTab Is Me.TerminalCommandTabPage Then
                ' Changed from hex to text - update the text
                Me.TerminalCommandTextBox.Lines = CTerminalCommand.HexToCommand(Me.TerminalPayloadTextBox.Text)
            End If
        Catch Ex As CTerminalCommandException
            ' On a conversion error, the handler switches back to the previous tab.
            ' mDisableTabCheck makes the re-entrant event exit early, so no second conversion or
            ' message is attempted.
            mDisableTabCheck = True
            If Me.TerminalTabControl.SelectedTab Is Me.TerminalHexTabPage Then
                Me.TerminalTabControl.SelectedTab = Me.TerminalCommandTabPage
            ElseIf Me.TerminalTabControl.SelectedTab Is Me.TerminalCommandTabPage Then
                Me.TerminalTabControl.SelectedTab = Me.TerminalHexTabPage
            End If
            mDisableTabCheck = False
            MessageBox.Show(Ex.Message, "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub PollAlarmCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollAlarmCheckBox.CheckedChanged
        ' Cannot set ack, update or immediate flags if alarm flag is set
        If Me.PollAlarmCheckBox.Checked Then
            ' These boxes are unchecked as well as disabled, so their flags are not sent with
            ' the poll.
            Me.PollAckCheckBox.Checked = False
            Me.PollUpdateCheckBox.Checked = False
            Me.PollImmediateCheckBox.Checked = False
            Me.PollAckCheckBox.Enabled = False
            Me.PollUpdateCheckBox.Enabled = False
            Me.PollImmediateCheckBox.Enabled = False
        Else
            Me.PollAckCheckBox.Enabled = True
            Me.PollUpdateCheckBox.Enabled = True
            Me.PollImmediateCheckBox.Enabled = True
        End If
    End Sub

    Private Sub TransportCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransportCheckBox.CheckedChanged
        Me.TransportComboBox.Enabled = Me.TransportCheckBox.Checked
    End Sub

#Region "User Payload"

    Private Sub UserAsciiTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserAsciiTextBox.TextChanged
        ' Mirrors ASCII to hex only for the transparent category, and not while the hex handler is
        ' writing this box. Text that StringToBytes cannot convert clears the hex box.
        If Me.UserCategoryComboBox.SelectedIndex = 3 AndAlso Not mUserAsciiTextBoxUpdate Then
            ' Attempt to update hex textbox
            Dim Octets() As Byte = CUtilities.StringToBytes(Me.UserAsciiTextBox.Text)
            If Not Octets Is Nothing Then
                ' mUserHexTextBoxUpdate stops UserHexTextBox_TextChanged from writing back into
                ' this box and looping.
                mUserHexTextBoxUpdate = True
                Me.UserHexTextBox.Text = CUtilities.BytesToHex(Octets, 0, -1)
                mUserHexTextBoxUpdate = False
            Else
                mUserHexTextBoxUpdate = True
                Me.UserHexTextBox.Clear()
                mUserHexTextBoxUpdate = False
            End If

        End If
        ' Runs for every change, including writes made by the hex handler. This is how hex edits
        ' also refresh the size label.
        UpdateUserSize(PayloadSize)
    End Sub

    Private Sub UserHexTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserHexTextBox.TextChanged
        ' Converts hex to ASCII only when the change did not come from the ASCII handler. Hex that
        ' HexToBytes cannot convert clears the ASCII box.
        If Not mUserHexTextBoxUpdate Then
            ' Attempt to update ascii textbox
            Dim Octets() As Byte = CUtilities.HexToBytes(Me.UserHexTextBox.Text)
            If Not Octets Is Nothing Then
                ' Raising mUserAsciiTextBoxUpdate skips the mirror step in
                ' UserAsciiTextBox_TextChanged but still lets it update the size label.
                mUserAsciiTextBoxUpdate = True
                Me.UserAsciiTextBox.Text = CUtilities.BytesToString(Octets)
                mUserAsciiTextBoxUpdate = False
            Else
                mUserAsciiTextBoxUpdate = True
                Me.UserAsciiTextBox.Clear()
                mUserAsciiTextBoxUpdate = False
            End If
        End If
    End Sub

#End Region

#Region "Terminal Payload"

    Private Sub TerminalClearToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerminalClearToolStripButton.Click
        Me.TerminalCommandTextBox.Clear()
        ' Called only to reset the size label. The returned error message is not needed here.
        TerminalErrorMessage()
    End Sub

    Private Sub TerminalCheckToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerminalCheckToolStripButton.Click
        ' A Nothing result means the commands converted without error.
        Dim ErrorMessage As String = TerminalErrorMessage()
        If ErrorMessage Is Nothing Then
            MessageBox.Show("Command syntax check successful.", "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(ErrorMessage, "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub TerminalAddMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Insert a command into the terminal communication commands
        Dim Command As String = CType(sender, ToolStripMenuItem).Text
        ' When the result is Nothing, the bare menu text is inserted as the command.
        Dim BuiltCommand As String = CTerminalCommand.BuildCommandWithDialog(Me, Command)
        If BuiltCommand Is Nothing Then
            ' No parameters
            AddCommand(Command)
        Else
            ' Parameters done
            AddCommand(BuiltCommand)
        End If
        ' Return focus to the terminal text
        Me.TerminalCommandTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Inserts one command as a full line, then hands the start of the inserted text to
    ''' SelectNextParameter.
    ''' </summary>
    Private Sub AddCommand(ByVal Command As String)
        Dim CommandText As String = Me.TerminalCommandTextBox.Text
        ' The insertion point is the end of the selection, so selected text is kept, not replaced.
        ' A point past the end (Mono's select-all on Focus counts CR LF twice) is the end.
        Dim InsertPoint As Integer = Math.Min(CommandText.Length, Me.TerminalCommandTextBox.SelectionStart + Me.TerminalCommandTextBox.SelectionLength)
        Dim NextLineBreak As Integer = CommandText.IndexOf(vbCrLf, InsertPoint)
        Dim LineBreakBefore As Integer = -1
        ' The backward search covers the three positions ending at the insertion point. It finds a
        ' line break just before or at the cursor, which means the cursor is already at a line
        ' boundary. Example: in "A\r\nB\r\n" with the cursor at 3, the break at 1 is found and the
        ' command goes in before "B".
        If InsertPoint >= 3 Then LineBreakBefore = CommandText.LastIndexOf(vbCrLf, InsertPoint, 3)
        If LineBreakBefore < 0 Then
            ' Not in a terminal dialog, insert at start of next line or end to text
            If NextLineBreak < 0 Then
                ' No complete lines after cursor; a last line typed without a line break gets one
                If CommandText.Length > 0 AndAlso Not CommandText.EndsWith(vbCrLf) Then CommandText &= vbCrLf
                InsertPoint = CommandText.Length
            Else
                ' At start of next line after cursor
                InsertPoint = NextLineBreak + 2
            End If
        End If
        ' Replacing the whole text moves the caret, so SelectNextParameter is given the insertion
        ' point to place the selection.
        Me.TerminalCommandTextBox.Text = CommandText.Insert(InsertPoint, Command & vbCrLf)
        SelectNextParameter(InsertPoint)
    End Sub

    ''' <summary>
    ''' Refreshes the terminal size label. It returns Nothing when the commands convert without
    ''' error, and the conversion error message otherwise.
    ''' </summary>
    Private Function TerminalErrorMessage() As String
        ' Display the terminal payload size
        Try
            Dim Payload() As String = CTerminalCommand.CommandToHex(Me.TerminalCommandTextBox.Lines)
            Dim Length As Integer
            For Each Line As String In Payload
                ' Each hex line holds two characters per byte, so a line of 10 characters adds 5
                ' bytes.
                Length += Line.Length \ 2
            Next
            ' The label is black up to DPLUSMAXSIZE, blue up to GPRSMAXSIZE and red above that,
            ' the same bands UpdateUserSize uses.
            If Length <= DPLUSMAXSIZE Then
                Me.TerminalSizeLabel.ForeColor = Color.Black
            ElseIf Length <= GPRSMAXSIZE Then
                Me.TerminalSizeLabel.ForeColor = Color.Blue
            Else
                Me.TerminalSizeLabel.ForeColor = Color.Red
            End If
            Me.TerminalSizeLabel.Text = String.Format("{0} bytes", Length)
        Catch Ex As CTerminalCommandException
            Me.TerminalSizeLabel.ForeColor = Color.Red
            Me.TerminalSizeLabel.Text = "[error]"
            Return Ex.Message
        End Try
        ' No error
        Return Nothing
    End Function

#End Region

    ''' <summary>
    ''' Applies the same colour bands as TerminalErrorMessage to the size of the user payload.
    ''' </summary>
    Private Sub UpdateUserSize(ByVal ByteCount As Integer)
        If ByteCount <= DPLUSMAXSIZE Then
            Me.UserSizeLabel.ForeColor = Color.Black
        ElseIf ByteCount <= GPRSMAXSIZE Then
            Me.UserSizeLabel.ForeColor = Color.Blue
        Else
            Me.UserSizeLabel.ForeColor = Color.Red
        End If
        Me.UserSizeLabel.Text = String.Format("{0} bytes", ByteCount)
    End Sub

    Private Sub UserAsciiTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UserAsciiTextBox.KeyPress
        ' Check the character against the accepted set for this message
        Dim Reject As Boolean
        ' Control keys such as backspace are always allowed. Only printable characters are
        ' checked.
        If Not Char.IsControl(e.KeyChar) Then
            Select Case Me.UserCategoryComboBox.SelectedIndex
                Case 0  ' Canned text
                    Reject = False
                Case 1  ' Numeric
                    Reject = (NUMERICVALIDATE.IndexOf(e.KeyChar) < 0)
                Case 2  ' Alphanumeric
                    ' The key is upper-cased before the check because the alphanumeric box has
                    ' upper-case character casing, so a typed lower-case letter is accepted.
                    Reject = (ALPHANUMERICVALIDATE.IndexOf(Char.ToUpper(e.KeyChar)) < 0)
            End Select
        End If
        ' The transparent category has no case here, so nothing is rejected in it.
        If Reject Then
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub TerminalCommandTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerminalCommandTextBox.TextChanged
        ' This is a one-shot flag: one text change recomputes the size and lowers the flag, and
        ' later changes leave the label as it is until the flag is raised again.
        If mUpdateTerminalSizeFlag Then
            mUpdateTerminalSizeFlag = False
            TerminalErrorMessage()
        End If
    End Sub

#End Region

End Class
