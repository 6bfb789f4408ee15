' Edits one gateway message submission (CDapSubmit) and builds a new one when the user sends. The
' DapSubmit setter loads an existing submission into the controls and picks the Poll, Terminal,
' User or Spike tab from its category, information type and command code. Load then fills in
' defaults and the Spike list. Each send action builds a CDapSubmit with its own category, command
' code and payload and passes it to SendMessage, which adds the shared delivery, retry, deferral,
' sync and lifetime options, stores the result for the DapSubmit getter and closes the dialog with
' OK. SpikeForwardMessages must be set before DapSubmit, and DapSubmit before the form loads, for
' a matching Spike message to be preselected.
Imports System.Text

Imports EllaNex.Gateway
Imports EllaNex.Utilities

Partial Public Class SendMessageForm
    Inherits Form

    ''' <summary>
    ''' The getter returns the submission that SendMessage stored. The setter does the reverse and
    ''' copies every field of a submission into the controls. Each optional field has a "not set"
    ''' value: an empty region, EPriority.None, a RepeatCount of -1, Date.MinValue,
    ''' ESyncInterval.None or zero ValidMinutes. A field with its "not set" value leaves its check
    ''' box cleared.
    ''' </summary>
    Public Property DapSubmit() As CDapSubmit
        Get
            Return mDapSubmit
        End Get
        Set(ByVal Value As CDapSubmit)
            Dim poll, mask As Integer

            ' Suppresses the sync confirmation dialog while check boxes are set from code. The
            ' flag is cleared again at the end of the setter.
            mDisableWarning = True
            ' Reset so Load selects the Spike tab only if this submission turns out to be a Spike
            ' message.
            mSpikeForwardIndex = -1

            'Header
            TerminalTextBox.Text = Value.TerminalID

            'Delivery
            RegionCheckBox.Checked = Value.Region <> String.Empty
            RegionComboBox.Text = Value.Region
            PriorityCheckBox.Checked = Value.Priority <> EPriority.None
            If Value.Priority <> EPriority.None Then
                ' The combo index is one less than the priority value, matching the "+ 1" in
                ' SendMessage. For example, a priority value of 2 selects index 1.
                PriorityComboBox.SelectedIndex = Value.Priority - 1
            End If
            ' The box is checked only when the transport is neither None nor zero. The combo is
            ' still positioned for a zero transport, because its index equals the enum value.
            TransportCheckBox.Checked = (Value.Transport <> ETransport.None _
                AndAlso Value.Transport <> CType(0, ETransport))
            If Value.Transport <> ETransport.None Then
                ' The index equals the ETransport value. SendMessage casts the index straight
                ' back.
                TransportComboBox.SelectedIndex = Value.Transport
            End If

            ' Retry
            RepeatCheckBox.Checked = Value.RepeatCount <> -1
            If Value.RepeatCount <> -1 Then
                ' The interval is restored only together with a repeat count, since both are
                ' written only when RepeatCheckBox is checked.
                RepeatNumericUpDown.Value = Value.RepeatCount
                IntervalNumericUpDown.Value = Value.RepeatInterval
            End If

            'Forward
            If Value.DeferredDeliveryTime <> Date.MinValue Then
                DeferCheckBox.Checked = True
                ' Both pickers get the full value. SendMessage later takes the date part from the
                ' first picker and the time of day from the second.
                DeferDateDateTimePicker.Value = Value.DeferredDeliveryTime
                DeferTimeDateTimePicker.Value = Value.DeferredDeliveryTime
            End If

            TerminalAckCheckBox.Checked = Value.TerminalAcknowledgementRequested

            SyncCheckBox.Checked = Value.SyncInterval <> ESyncInterval.None
            If Value.SyncInterval <> ESyncInterval.None Then
                ' The index equals the ESyncInterval value. SendMessage casts it back the same
                ' way.
                SyncComboBox.SelectedIndex = Value.SyncInterval
            End If

            'Expiration
            LifetimeCheckBox.Checked = Value.ValidMinutes <> 0
            If Value.ValidMinutes <> 0 Then
                LifetimeNumericUpDown.Value = Value.ValidMinutes
            End If

            'Payload
            Select Case Value.MessageCategory
                Case EMessageCategory.UserNumeric, _
                     EMessageCategory.UserAlphanumeric, _
                     EMessageCategory.UserTransparent
                    ' The category index is the enum value minus one. SendUserButton_Click maps
                    ' indexes 0 to 3 back to the same categories.
                    UserCategoryComboBox.SelectedIndex = Value.MessageCategory - 1
                    ' The command combo index is used as the command code in both directions.
                    UserCommandComboBox.SelectedIndex = Value.CommandCode
                    UserAsciiTextBox.Text = Value.Payload
                    SendTabControl.SelectedTab = UserTabPage
                Case EMessageCategory.Terminal
                    Select Case Value.InformationType
                        Case EInformationType.UserTransparent, EInformationType.None
                            UserCategoryComboBox.SelectedIndex = Value.MessageCategory - 1
                            UserCommandComboBox.SelectedIndex = Value.CommandCode
                            ' Terminal messages of user-transparent or unspecified type go to the
                            ' hex box. That box's TextChanged handler then refills the ASCII box.
                            UserHexTextBox.Text = Value.Payload
                            'Spike handcheck
                            If Not mSpikeForwardMessages Is Nothing AndAlso _
                                Value.MessageCategory = EMessageCategory.Terminal AndAlso _
                                Value.CommandCode = ECommandCode.Poll AndAlso _
                                Value.Payload.Length = 1 Then
                                ' A Spike message is sent as a poll with a single hex digit, which
                                ' is the list index. For example, payload "2" selects list entry 2
                                ' when Load runs. The Spike list must already be assigned for this
                                ' to happen.
                                mSpikeForwardIndex = Integer.Parse(Value.Payload, Globalization.NumberStyles.AllowHexSpecifier)
                            End If
                            SendTabControl.SelectedTab = UserTabPage
                        Case EInformationType.Terminal
                            Select Case Value.CommandCode
                                Case ECommandCode.Poll
                                    SendTabControl.SelectedTab = PollTabPage

                                    'Decode poll
                                    Try
                                        ' Two poll payload formats are decoded. A first character
                                        ' other than "F" is a one-digit poll, optionally followed
                                        ' by a four-digit mask. "F" is followed by a two-digit
                                        ' poll and an optional two-digit mask. For example,
                                        ' "F0A06" gives poll 10 and mask 6, which checks the Ack
                                        ' and Update boxes.
                                        If Value.Payload.Substring(0, 1) <> "F" Then
                                            'regular 1-byte poll string
                                            poll = Integer.Parse(Value.Payload.Substring(0, 1), Globalization.NumberStyles.AllowHexSpecifier)
                                            If Value.Payload.Length = 5 Then
                                                'optional 2-byte mask string
                                                mask = Integer.Parse(Value.Payload.Substring(1, 4), Globalization.NumberStyles.AllowHexSpecifier)
                                            End If
                                        Else
                                            '"Fxx" 2-byte format poll string
                                            poll = Integer.Parse(Value.Payload.Substring(1, 2), Globalization.NumberStyles.AllowHexSpecifier)
                                            If Value.Payload.Length = 5 Then
                                                'Fxxmm optional 2-byte mask string
                                                mask = Integer.Parse(Value.Payload.Substring(3, 2), Globalization.NumberStyles.AllowHexSpecifier)
                                            End If
                                        End If
                                    Catch
                                    End Try

                                    ' If decoding failed, poll and mask stay 0, so whatever Find
                                    ' returns for 0 is selected and every mask box is cleared.
                                    PollComboBox.SelectedItem = CPollDescription.Find(poll)
                                    PollAlarmCheckBox.Checked = (mask And &H1) <> 0
                                    PollAckCheckBox.Checked = (mask And &H2) <> 0
                                    PollUpdateCheckBox.Checked = (mask And &H4) <> 0
                                    PollImmediateCheckBox.Checked = (mask And &H8) <> 0

                                Case ECommandCode.Transparent
                                    Try
                                        ' Cleared first so that no earlier commands remain if the
                                        ' hex cannot be parsed into commands.
                                        TerminalCommandTextBox.Text = String.Empty
                                        TerminalTabControl.SelectedTab = TerminalCommandTabPage
                                        TerminalCommandTextBox.Lines = CTerminalCommand.HexToCommand(Value.Payload)
                                    Catch ex As TerminalCommandException
                                        ' A payload that does not parse as commands is shown as
                                        ' raw hex on the hex tab instead.
                                        TerminalTabControl.SelectedTab = TerminalHexTabPage
                                        TerminalPayloadTextBox.Text = Value.Payload
                                    End Try
                                    SendTabControl.SelectedTab = TerminalTabPage
                            End Select
                    End Select
            End Select
            ' Only reached when no exception escapes the setter.
            mDisableWarning = False
        End Set
    End Property

    ''' <summary>
    ''' Stored here and copied into every submission by SendMessage as the control station ID.
    ''' </summary>
    Public Property ControlStation() As String
        Get
            Return mControlStation
        End Get
        Set(ByVal Value As String)
            mControlStation = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored here and sent with every submission as the control station authentication code.
    ''' </summary>
    Public Property Password() As String
        Get
            Return mPassword
        End Get
        Set(ByVal Value As String)
            mPassword = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the terminal text box directly, so it always reflects what the user typed.
    ''' </summary>
    Public Property Terminal() As String
        Get
            Return TerminalTextBox.Text
        End Get
        Set(ByVal Value As String)
            TerminalTextBox.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by SendMessage. With EProtocol.ZGP, every submission requests a notification.
    ''' </summary>
    Public Property Protocol() As EProtocol
        Get
            Return mProtocol
        End Get
        Set(ByVal Value As EProtocol)
            mProtocol = Value
        End Set
    End Property

    ''' <summary>
    ''' When this is Nothing, the Spike tab is not added on Load and the DapSubmit setter never
    ''' computes a Spike index.
    ''' </summary>
    Public Property SpikeForwardMessages() As CSpikeMessages
        Get
            Return mSpikeForwardMessages
        End Get
        Set(ByVal value As CSpikeMessages)
            mSpikeForwardMessages = value
        End Set
    End Property

    Private Sub FSendMessage_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim submenu As ToolStripMenuItem
        Dim menuitem As ToolStripMenuItem
        Dim Message As CSpikeMessage

        ' Any failure while changing the tab controls' theme is ignored, and the default look
        ' remains.
        Try
            'Use (non-aero, else XP aero style) controls/theme
            SetWindowTheme(TerminalTabControl.Handle, "", "")
            SetWindowTheme(UserTabControl.Handle, "", "")
        Catch ex As Exception
        End Try

        'Spike tab page is only shown when forward messages are available
        If Not mSpikeForwardMessages Is Nothing Then
            ' Load may run more than once, so the tab is added only if it is missing. The list
            ' below is filled only while it is empty.
            If Not SendTabControl.TabPages.Contains(SpikeTabPage) Then
                SendTabControl.TabPages.Add(SpikeTabPage)
            End If
            If SpikeCannedListBox.Items.Count = 0 Then
                'populate listbox
                For Each Message In mSpikeForwardMessages
                    SpikeCannedListBox.Items.Add(Message)
                Next
            End If
            If SpikeCannedListBox.Items.Count > 0 Then
                ' An index restored by the DapSubmit setter is used only when it falls inside the
                ' list. Otherwise the first entry is selected and the current tab is left
                ' unchanged.
                If mSpikeForwardIndex >= 0 AndAlso mSpikeForwardIndex < SpikeCannedListBox.Items.Count Then
                    SpikeCannedListBox.SelectedIndex = mSpikeForwardIndex
                    SendTabControl.SelectedTab = SpikeTabPage
                Else
                    SpikeCannedListBox.SelectedIndex = 0
                End If
            End If
        End If

        'Defaults
        If PriorityComboBox.SelectedIndex = -1 Then
            ' Defaults apply only to controls that the DapSubmit setter left unset. Priority index
            ' 1 corresponds to priority value 2 in SendMessage.
            PriorityComboBox.SelectedIndex = 1
        End If
        If TransportComboBox.SelectedIndex = -1 Then
            TransportComboBox.SelectedIndex = 0
        End If
        If PollComboBox.SelectedIndex = -1 Then
            PollComboBox.SelectedItem = CPollDescription.Find(7)
        End If
        If UserCategoryComboBox.SelectedIndex = -1 Then
            UserCategoryComboBox.SelectedIndex = 0
        End If
        If UserCommandComboBox.SelectedIndex = -1 Then
            UserCommandComboBox.SelectedIndex = 0
        End If
        If Not DeferCheckBox.Checked Then
            ' The deferral pickers are initialised only when no deferred time was loaded. The date
            ' may range from the current UTC date up to five days later.
            DeferDateDateTimePicker.Value = Date.UtcNow
            DeferTimeDateTimePicker.Value = Date.UtcNow
            DeferDateDateTimePicker.MinDate = Date.UtcNow
            DeferDateDateTimePicker.MaxDate = Date.UtcNow.AddDays(5.0)
        End If

        'Terminal contextmenustrip
        For Each submenu In TerminalContextMenuStrip.Items
            For Each menuitem In submenu.DropDownItems
                ' Removing the handler before adding it keeps each menu item at one subscription,
                ' even if Load runs again.
                RemoveHandler menuitem.Click, AddressOf TerminalAddMenuItem_Click
                AddHandler menuitem.Click, AddressOf TerminalAddMenuItem_Click
            Next
        Next
    End Sub

    Private Sub SendPollButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SendPollButton.Click
        Dim DapSubmit As New CDapSubmit
        Dim mask, poll As Integer
        Dim strpoll As StringBuilder

        DapSubmit.MessageCategory = EMessageCategory.Terminal
        DapSubmit.InformationType = EInformationType.Terminal
        DapSubmit.CommandCode = ECommandCode.Poll

        ' The combo's value is the poll number that the payload encodes.
        poll = PollComboBox.SelectedValue
        ' Each check box adds one bit to the mask: Alarm 1, Ack 2, Update 4, Immediate 8. The same
        ' bits are decoded by the DapSubmit setter.
        mask = If(PollAlarmCheckBox.Checked, &H1, 0) Or _
            If(PollAckCheckBox.Checked, &H2, 0) Or _
            If(PollUpdateCheckBox.Checked, &H4, 0) Or _
            If(PollImmediateCheckBox.Checked, &H8, 0)

        'Build poll string
        strpoll = New StringBuilder
        ' A one-digit payload is possible only for polls 0 to 15 with no mask bits. Otherwise the
        ' "F" format is used. For example, poll 7 with Ack and Update gives "F0706". Poll 20 with
        ' no mask gives "F14", and poll 10 with no mask gives "A".
        If CBool(mask) OrElse poll > &HF Then
            '"Fxx" 2-byte format poll string
            strpoll.Append("F")
            strpoll.Append(poll.ToString("X2"))
            If CBool(mask) Then
                strpoll.Append(mask.ToString("X2"))
            End If
        Else
            strpoll.Append(poll.ToString("X1")) '1 byte only
        End If

        DapSubmit.Payload = strpoll.ToString
        SendMessage(DapSubmit)
    End Sub

    Private Sub SendTerminalButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TerminalSendButton.Click
        Dim Payload As String

        'Payload
        Try
            ' On the command tab, the commands are converted to hex first so that the payload sent
            ' matches them. A syntax error aborts the send and shows the converter's message.
            If TerminalTabControl.SelectedTab Is TerminalCommandTabPage Then
                TerminalPayloadTextBox.Lines = CTerminalCommand.CommandToHex(TerminalCommandTextBox.Lines)
            End If
        Catch ex As TerminalCommandException
            MessageBox.Show(ex.Message, "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        ' Spaces and line breaks are stripped, so only hex characters remain for validation and
        ' sending.
        Payload = TerminalPayloadTextBox.Text.Replace(" ", String.Empty).Replace(vbCrLf, String.Empty)
        If ValidPayload(Payload, TRANSPARENTVALIDATE) Then
            Dim DapSubmit As New CDapSubmit
            DapSubmit.MessageCategory = EMessageCategory.Terminal
            DapSubmit.InformationType = EInformationType.Terminal
            DapSubmit.CommandCode = ECommandCode.Transparent
            DapSubmit.Payload = Payload
            SendMessage(DapSubmit)
        End If
    End Sub

    Private Sub SendUserButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UserSendButton.Click
        Dim DapSubmit As New CDapSubmit
        Dim Payload As String

        ' For indexes 0 to 2 the payload comes from the ASCII box with line breaks removed. Index
        ' 0 has a read-only, cleared box and no validation, so it normally sends an empty payload.
        Payload = UserAsciiTextBox.Text.Replace(vbCrLf, String.Empty)
        Select Case UserCategoryComboBox.SelectedIndex
            Case 0
                DapSubmit.MessageCategory = EMessageCategory.UserNumeric
            Case 1
                DapSubmit.MessageCategory = EMessageCategory.UserAlphanumeric
                If Not ValidPayload(Payload, NUMERICVALIDATE) Then
                    Exit Sub
                End If
            Case 2
                DapSubmit.MessageCategory = EMessageCategory.UserTransparent
                If Not ValidPayload(Payload, ALPHANUMERICVALIDATE) Then
                    Exit Sub
                End If
            Case 3
                DapSubmit.MessageCategory = EMessageCategory.Terminal
                DapSubmit.InformationType = EInformationType.UserTransparent
                ' The hex box is upper-cased before validation, so lower-case hex digits are
                ' accepted.
                Payload = UserHexTextBox.Text.ToUpper
                If Not ValidPayload(Payload, TRANSPARENTVALIDATE) Then
                    Exit Sub
                End If
        End Select
        ' The command combo index is used directly as the command code.
        DapSubmit.CommandCode = UserCommandComboBox.SelectedIndex
        If Not Payload Is Nothing Then
            DapSubmit.Payload = Payload
        End If

        SendMessage(DapSubmit)
    End Sub

    ''' <summary>
    ''' Returns an estimated payload size in bytes for the size label. Two characters make one byte
    ''' for indexes 1 and 3, rounded up: 5 characters give 3. Index 2 counts six bits per character:
    ''' 10 characters give (11 × 6) \ 8 = 8. Index 0 always gives 0.
    ''' </summary>
    Private Function PayloadSize() As Integer
        Select Case UserCategoryComboBox.SelectedIndex
            Case 0 : Return 0
            Case 1 : Return (UserAsciiTextBox.Text.Length + 1) \ 2
            Case 2 : Return (UserAsciiTextBox.Text.Length + 1) * 6 \ 8
            Case 3 : Return (UserHexTextBox.Text.Length + 1) \ 2
        End Select
    End Function

    Private Sub SpikeCannedListBox_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles SpikeCannedListBox.DoubleClick
        SendSpikeMessage()
    End Sub

    Private Sub SpikeSendButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpikeSendButton.Click
        SendSpikeMessage()
    End Sub

    ''' <summary>
    ''' Sends the selected canned message as a terminal poll whose single hex digit is the item's
    ''' Code minus one. For example, Code 3 sends "2". The DapSubmit setter reads that digit back as
    ''' the list index.
    ''' </summary>
    Private Sub SendSpikeMessage()
        Dim DapSubmit As New CDapSubmit
        Dim Message As CSpikeMessage

        DapSubmit.MessageCategory = EMessageCategory.Terminal
        DapSubmit.CommandCode = ECommandCode.Poll
        DapSubmit.InformationType = EInformationType.UserTransparent
        Message = SpikeCannedListBox.SelectedItem
        DapSubmit.Payload = (Message.Code() - 1).ToString("X1")
        SendMessage(DapSubmit)
    End Sub

    Private Sub SendMessage(ByVal DapSubmit As CDapSubmit)

        'Set DapSubmit
        Try
            ' The TerminalID setter rejects the text by throwing. When it does, the error is shown
            ' and the dialog stays open without a result.
            DapSubmit.TerminalID = TerminalTextBox.Text
        Catch
            MessageBox.Show("Error" + vbCrLf + vbCrLf + "Terminal ID must be numeric", "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        DapSubmit.ControlStationID = mControlStation
        DapSubmit.ControlStationAuthenticationCode = mPassword

        'Delivery
        If RegionCheckBox.Checked Then
            DapSubmit.Region = RegionComboBox.Text
        End If
        If PriorityCheckBox.Checked Then
            ' Writes the inverse of the "- 1" mapping used in the DapSubmit setter.
            DapSubmit.Priority = CType(PriorityComboBox.SelectedIndex + 1, EPriority)
        End If
        If TransportCheckBox.Checked Then
            DapSubmit.Transport = CType(TransportComboBox.SelectedIndex, ETransport)
        End If

        ' Retry
        If RepeatCheckBox.Checked Then
            DapSubmit.RepeatCount = RepeatNumericUpDown.Value
            DapSubmit.RepeatInterval = IntervalNumericUpDown.Value
        End If

        'forward
        If DeferCheckBox.Checked Then
            ' Combines the date part of one picker with the time of day of the other.
            DapSubmit.DeferredDeliveryTime = DeferDateDateTimePicker.Value.Date.Add(DeferTimeDateTimePicker.Value.TimeOfDay)
        End If
        DapSubmit.TerminalAcknowledgementRequested = TerminalAckCheckBox.Checked

        If SyncCheckBox.Checked Then
            DapSubmit.SyncInterval = CType(SyncComboBox.SelectedIndex, ESyncInterval)
        Else
            ' Sync is always written explicitly, so an unchecked box sends None.
            DapSubmit.SyncInterval = CType(ESyncInterval.None, ESyncInterval)
        End If

        'Expiration
        If LifetimeCheckBox.Checked Then
            DapSubmit.ValidMinutes = LifetimeNumericUpDown.Value
        End If
        If mProtocol = EProtocol.ZGP Then
            DapSubmit.NotificationRequested = True
        End If
        ' The stored submission is what the DapSubmit getter returns to the caller. Setting
        ' DialogResult closes a form that was shown as a dialog.
        mDapSubmit = DapSubmit
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Checks each character against the allowed set. At the first character not in the set, it
    ''' shows that character and the allowed set, then returns False. An empty payload returns True.
    ''' </summary>
    Private Function ValidPayload(ByVal Payload As String, ByVal ValidChars As String) As Boolean
        For i As Integer = 0 To Payload.Length - 1
            If ValidChars.IndexOf(Payload.Chars(i)) = -1 Then
                MessageBox.Show(String.Format("Invalid character ""{1:c}""{0:s}{0:s}Valid characters for this message type are:{0:s}""{2:s}""", vbCrLf, Payload.Chars(i), ValidChars), "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub RegionCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RegionCheckBox.CheckedChanged
        RegionComboBox.Enabled = RegionCheckBox.Checked
    End Sub

    Private Sub PriorityCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PriorityCheckBox.CheckedChanged
        PriorityComboBox.Enabled = PriorityCheckBox.Checked
    End Sub

    Private Sub SyncCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SyncCheckBox.CheckedChanged
        ' The confirmation appears only when the user checks the box, not while the DapSubmit
        ' setter is loading values. Cancelling unchecks the box. That raises this handler again
        ' with Checked False, which resets the enabled states, so this call can exit at once.
        If SyncCheckBox.Checked AndAlso Not mDisableWarning Then
            If MessageBox.Show("Message synchronization is only available with DMR-800/SureLinx" + _
                               vbCr + "firmware version 2.0 or higher, and must be permitted by the" + _
                               vbCr + "terminal's administrative settings." + _
                               vbCr + vbCr + "Enable message synchronization?", "Send Message", _
                               MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                SyncCheckBox.Checked = False
                Exit Sub
            End If
            If SyncComboBox.SelectedIndex = -1 Then
                ' Index 9 is the default sync interval when none was chosen before.
                SyncComboBox.SelectedIndex = 9
            End If
        End If

        SyncComboBox.Enabled = SyncCheckBox.Checked
        ' The repeat interval is editable only while repeat is on and sync is off.
        ' RepeatCheckBox_CheckedChanged applies the same rule.
        IntervalNumericUpDown.Enabled = (RepeatCheckBox.Checked AndAlso Not SyncCheckBox.Checked)
    End Sub

    Private Sub RepeatCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RepeatCheckBox.CheckedChanged
        RepeatNumericUpDown.Enabled = RepeatCheckBox.Checked
        IntervalNumericUpDown.Enabled = (RepeatCheckBox.Checked AndAlso Not SyncCheckBox.Checked)
    End Sub

    Private Sub DeferCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DeferCheckBox.CheckedChanged
        DeferDateDateTimePicker.Enabled = DeferCheckBox.Checked
        DeferTimeDateTimePicker.Enabled = DeferCheckBox.Checked
    End Sub

    Private Sub LifetimeCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LifetimeCheckBox.CheckedChanged
        LifetimeNumericUpDown.Enabled = LifetimeCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Each category clears both boxes and sets which one is editable. Index 0 makes both
    ''' read-only. Index 2 forces upper case as the user types. Only index 3 lets the hex box be
    ''' edited.
    ''' </summary>
    Private Sub UserCategoryComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UserCategoryComboBox.SelectedIndexChanged
        Select Case UserCategoryComboBox.SelectedIndex
            Case 0
                UserAsciiTextBox.ReadOnly = True
                UserHexTextBox.ReadOnly = True
                UserAsciiTextBox.Clear()
                UserHexTextBox.Clear()
                UserTabControl.SelectedTab = UserAsciiTabPage
            Case 1
                UserAsciiTextBox.ReadOnly = False
                UserHexTextBox.ReadOnly = True
                UserAsciiTextBox.Clear()
                UserHexTextBox.Clear()
                UserAsciiTextBox.CharacterCasing = CharacterCasing.Normal
                UserTabControl.SelectedTab = UserAsciiTabPage
            Case 2
                UserAsciiTextBox.ReadOnly = False
                UserHexTextBox.ReadOnly = True
                UserAsciiTextBox.Clear()
                UserHexTextBox.Clear()
                UserAsciiTextBox.CharacterCasing = CharacterCasing.Upper
                UserTabControl.SelectedTab = UserAsciiTabPage
            Case 3
                UserAsciiTextBox.ReadOnly = False
                UserHexTextBox.ReadOnly = False
                UserAsciiTextBox.Clear()
                UserHexTextBox.Clear()
                UserAsciiTextBox.CharacterCasing = CharacterCasing.Normal
                UserTabControl.SelectedTab = UserAsciiTabPage
        End Select
    End Sub

    Private Sub TerminalTabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TerminalTabControl.SelectedIndexChanged
        ' Setting SelectedTab from code raises this event again. The static flag stops that nested
        ' call from converting again.
        Static inhibit As Boolean

        If inhibit Then Exit Sub

        Try
            ' The tab being entered is filled by converting the other tab's content. If conversion
            ' fails, the previous tab is restored and the error is shown.
            If TerminalTabControl.SelectedTab Is TerminalHexTabPage Then
                TerminalPayloadTextBox.Lines = CTerminalCommand.CommandToHex(TerminalCommandTextBox.Lines)
            ElseIf TerminalTabControl.SelectedTab Is TerminalCommandTabPage Then
                TerminalCommandTextBox.Lines = CTerminalCommand.HexToCommand(TerminalPayloadTextBox.Text)
            End If
        Catch ex As TerminalCommandException
            inhibit = True
            If TerminalTabControl.SelectedTab Is TerminalHexTabPage Then
                TerminalTabControl.SelectedTab = TerminalCommandTabPage
            ElseIf TerminalTabControl.SelectedTab Is TerminalCommandTabPage Then
                TerminalTabControl.SelectedTab = TerminalHexTabPage
            End If
            inhibit = False
            MessageBox.Show(ex.Message, "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub PollAlarmCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PollAlarmCheckBox.CheckedChanged
        ' Alarm excludes the other options. Checking it clears and disables them, and unchecking
        ' it only re-enables them.
        If PollAlarmCheckBox.Checked Then
            PollAckCheckBox.Checked = False
            PollUpdateCheckBox.Checked = False
            PollImmediateCheckBox.Checked = False
            PollAckCheckBox.Enabled = False
            PollUpdateCheckBox.Enabled = False
            PollImmediateCheckBox.Enabled = False
        Else
            PollAckCheckBox.Enabled = True
            PollUpdateCheckBox.Enabled = True
            PollImmediateCheckBox.Enabled = True
        End If
    End Sub

    Private Sub TransportCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransportCheckBox.CheckedChanged
        TransportComboBox.Enabled = TransportCheckBox.Checked
    End Sub

    Private Sub TerminalClearToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TerminalClearToolStripButton.Click
        TerminalCommandTextBox.Clear()
        ' Recomputes the size label for the now-empty command text.
        TerminalErrorMessage()
    End Sub

    Private Sub TerminalCheckToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TerminalCheckToolStripButton.Click
        ' A Nothing result from TerminalErrorMessage means the commands converted successfully.
        Dim err As String
        err = TerminalErrorMessage()
        If err Is Nothing Then
            MessageBox.Show("Command syntax check successful.", "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(err, "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    'Add the clicked command to the command text box, with any parameters
    'entered in its dialog.
    Private Sub TerminalAddMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim cmdname, cmd As String

        ' Every dropdown item is wired to this handler in Load, and its text is the command name.
        cmdname = CType(sender, ToolStripMenuItem).Text
        ' A Nothing result inserts the bare command name. Otherwise the command built with
        ' parameters is inserted.
        cmd = CTerminalCommand.BuildCommandWithDialog(Me, cmdname)
        If cmd Is Nothing Then
            'minimum command only
            AddCommand(cmdname)
        Else
            'added parameters
            AddCommand(cmd)
        End If
        TerminalCommandTextBox.Focus()
    End Sub

    Private Sub AddCommand(ByVal Command As String)
        Dim Text As String
        Dim idx, p1, p2 As Integer

        Text = TerminalCommandTextBox.Text
        ' The insertion point starts at the end of the current selection.
        idx = TerminalCommandTextBox.SelectionStart + TerminalCommandTextBox.SelectionLength
        p1 = Text.IndexOf(vbCrLf, idx)
        p2 = -1
        ' A line break within the three characters before the caret means the caret is at the
        ' start of a line, and the command is inserted right there. Otherwise it goes after the
        ' end of the current line, or at the end of the text if no later line break exists, on a
        ' line of its own. With the caret in the first three characters this check is skipped.
        If idx >= 3 Then
            ' Searches back up to three characters from the caret. For example, in "AB" + vbCrLf +
            ' "C" with the caret at 4, the break at 2 is found and the command goes in at 4. With
            ' the caret at 1, the later break at 2 sends the command to index 4.
            p2 = Text.LastIndexOf(vbCrLf, idx, 3)
        End If
        If p2 < 0 Then
            If p1 < 0 Then
                ' Adds a line break so that text appended at the end starts on a line of its own.
                If Text.Length > 0 AndAlso Not Text.EndsWith(vbCrLf) Then Text &= vbCrLf
                idx = Text.Length
            Else
                idx = p1 + 2
            End If
        End If

        ' Each inserted command ends with a line break. Parameter selection then starts from the
        ' insertion point.
        TerminalCommandTextBox.Text = Text.Insert(idx, String.Format("{0}{1}", Command, vbCrLf))
        SelectNextParameter(idx)
    End Sub

    Private Sub UserAsciiTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UserAsciiTextBox.TextChanged
        Dim bytes() As Byte

        ' Hex is regenerated from ASCII only for index 3. mUserAsciiTextBoxUpdate is set while the
        ' hex handler is writing this box, which prevents writing back. The size label is updated
        ' in every case.
        If UserCategoryComboBox.SelectedIndex = 3 AndAlso Not mUserAsciiTextBoxUpdate Then
            'User category with ASCII and Hex boxes, so watch out for loops (check
            'this flag in UserHexTextBox_TextChanged event so that this event
            'doesn't loop back through the Hex textbox).  Else, Hex isn't
            'available for editing, so don't sync Hex to ASCII.
            bytes = CUtilities.StringToBytes(UserAsciiTextBox.Text)
            ' A Nothing conversion result clears the hex box instead.
            If Not bytes Is Nothing Then
                mUserHexTextBoxUpdate = True
                UserHexTextBox.Text = CUtilities.BytesToHex(bytes, 0, -1)
                mUserHexTextBoxUpdate = False
            Else
                mUserHexTextBoxUpdate = True
                UserHexTextBox.Clear()
                mUserHexTextBoxUpdate = False
            End If
        End If
        UpdateUserSize(PayloadSize())
    End Sub

    Private Sub UserHexTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UserHexTextBox.TextChanged
        Dim bytes() As Byte

        ' This handler does not check the category, since the hex box is editable only for index
        ' 3. Text that is not valid hex clears the ASCII box.
        If Not mUserHexTextBoxUpdate Then
            'User category with ASCII and Hex boxes, so watch out for loops (check
            'this flag in UserAsciiTextBox_TextChanged event so this event doesn't
            'loop back through the ASCII textbox).
            bytes = CUtilities.HexToBytes(UserHexTextBox.Text)
            If Not bytes Is Nothing Then
                mUserAsciiTextBoxUpdate = True
                UserAsciiTextBox.Text = CUtilities.BytesToString(bytes)
                mUserAsciiTextBoxUpdate = False
            Else
                mUserAsciiTextBoxUpdate = True
                UserAsciiTextBox.Clear()
                mUserAsciiTextBoxUpdate = False
            End If
        End If
    End Sub

    'Attempt to hex-ify terminal command textbox, and return error message string
    'if it fails.  If it succeeds, make updates to TerminalSizeLabel appropriate to
    'resultant size, and return null string.
    Private Function TerminalErrorMessage() As String
        ' Sums each converted hex line's length divided by two. For example, "0A0B" and "FF" give
        ' 3 bytes. The label turns black up to DPLUSMAXSIZE, blue up to GPRSMAXSIZE and red above.
        Dim size As Integer
        Dim stroke As String
        Dim lines() As String

        Try
            lines = CTerminalCommand.CommandToHex(TerminalCommandTextBox.Lines)
            For Each stroke In lines
                size += stroke.Length \ 2
            Next
            If size <= DPLUSMAXSIZE Then
                TerminalSizeLabel.ForeColor = Drawing.Color.Black
            ElseIf size <= GPRSMAXSIZE Then
                TerminalSizeLabel.ForeColor = Drawing.Color.Blue
            Else
                TerminalSizeLabel.ForeColor = Drawing.Color.Red
            End If
            TerminalSizeLabel.Text = String.Format("{0} bytes", size)
        Catch ex As TerminalCommandException
            TerminalSizeLabel.ForeColor = Drawing.Color.Red
            TerminalSizeLabel.Text = "[error]"
            Return ex.Message
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the same colour thresholds as the terminal size label.
    ''' </summary>
    Private Sub UpdateUserSize(ByVal Size As Integer)
        If Size <= DPLUSMAXSIZE Then
            UserSizeLabel.ForeColor = Drawing.Color.Black
        ElseIf Size <= GPRSMAXSIZE Then
            UserSizeLabel.ForeColor = Drawing.Color.Blue
        Else
            UserSizeLabel.ForeColor = Drawing.Color.Red
        End If
        UserSizeLabel.Text = String.Format("{0} bytes", Size)
    End Sub

    ' Reject characters that aren't valid for the selected user category;
    ' control keys (backspace etc.) are always accepted.
    Private Sub UserAsciiTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles UserAsciiTextBox.KeyPress
        Dim reject As Boolean

        If Not Char.IsControl(e.KeyChar) Then
            Select Case UserCategoryComboBox.SelectedIndex
                ' Index 3 and index 0 leave reject False. Index 0's box is read-only anyway.
                Case 3
                    'hex
                Case 0
                    reject = False
                Case 1
                    'numeric
                    reject = NUMERICVALIDATE.IndexOf(e.KeyChar) < 0
                ' The character is upper-cased before the check, because the box's CharacterCasing
                ' converts it only after the keypress.
                Case 2
                    'alphanumeric
                    reject = ALPHANUMERICVALIDATE.IndexOf(Char.ToUpper(e.KeyChar)) < 0
            End Select
        End If

        ' Cancelling the keypress keeps the invalid character out of the box.
        If reject Then
            e.Handled = True
            Beep()
        End If
    End Sub

    ' Update the size label once Enter was pressed in the command text box.
    Private Sub TerminalCommandTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TerminalCommandTextBox.TextChanged
        ' KeyPress sets this flag before the text changes. As a result, the size is recomputed
        ' once per Enter rather than on every keystroke.
        If mUpdateTerminalSizeFlag Then
            mUpdateTerminalSizeFlag = False
            TerminalErrorMessage()
        End If
    End Sub

    ' If Enter is hit, advance the "changed text" flag to update the label.  If tab
    ' is hit, select the next parameter (and handle the keypress so we don't go there.)
    Private Sub TerminalCommandTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TerminalCommandTextBox.KeyPress
        ' Tab is consumed here, so it moves to the next parameter instead of inserting a tab or
        ' leaving the text box.
        If e.KeyChar = vbCr Then
            mUpdateTerminalSizeFlag = True
        ElseIf e.KeyChar = vbTab Then
            SelectNextParameter()
            e.Handled = True
        End If
    End Sub

    'Advance selection to next parameter.  If we're at the end of the last
    'parameter on the current line, look for the first parameter on the
    'following lines.  If we're at the end, look at the beginning of the
    'text.  Return true if we moved, else false.
    Private Function SelectNextParameter() As Boolean
        ' Searches from the end of the selection first. If nothing is found there, the search
        ' wraps around and starts again from the beginning of the text.
        Return SelectNextParameter(TerminalCommandTextBox.SelectionStart + _
            TerminalCommandTextBox.SelectionLength) OrElse SelectNextParameter(0)
    End Function

End Class
