Imports System.Windows.Forms
Imports EllaNex.Configuration
Imports EllaNex.Messages
Imports Xunit

Public Class SendMessageFormTests
    ''' <summary>Shows the dialog, lets Setup fill it, presses the named send button and returns the submit.</summary>
    Private Shared Function Send(ByVal Tab As String, ByVal Button As String, ByVal Setup As Action(Of CSendMessageForm)) As CDapSubmit
        ' The properties and Setup are applied before Show, so Load handlers that Setup adds run
        ' while Show runs.
        Using f As New CSendMessageForm
            f.Terminal = "42"
            f.ControlStation = "1001"
            f.Password = "secret"
            If Setup IsNot Nothing Then Setup(f)
            f.Show()
            ' DoEvents lets the messages raised by Show be handled before the tab is changed.
            Application.DoEvents()
            Dim Tabs As TabControl = DialogTests.C(Of TabControl)(f, "SendTabControl")
            Tabs.SelectedTab = CType(DialogTests.C(Of TabPage)(f, Tab), TabPage)
            ' The second DoEvents processes the tab change before the send button is clicked.
            Application.DoEvents()
            ' The form is not closed here; DialogResult and DapSubmit are read before Using
            ' disposes the form.
            DialogTests.C(Of Button)(f, Button).PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
            Assert.Equal("42", f.DapSubmit.TerminalID)
            Return f.DapSubmit
        End Using
    End Function

    <Fact>
    Public Sub PollTabSendsThePollAndItsFlags()
        ' The check box is set from a Load handler, so it is set while Show runs, before the send
        ' button is clicked.
        Dim Submit As CDapSubmit = Send("PollTabPage", "SendPollButton", Sub(f) AddHandler f.Load, Sub() DialogTests.C(Of CheckBox)(f, "PollAckCheckBox").Checked = True)
        Assert.Equal("F0702", Submit.Payload)
        Assert.Equal(EMessageCategory.Transparent, Submit.MessageCategory)
        Assert.Equal(2, CInt(Submit.CommandCode))
        Assert.Equal("1001", Submit.ControlStationID)
        ' Alarm clears Ack, Update and Immediate, which cannot go with it.
        Submit = Send("PollTabPage", "SendPollButton", Sub(f)
                                                           AddHandler f.Load, Sub()
                                                                                  DialogTests.C(Of CheckBox)(f, "PollAckCheckBox").Checked = True
                                                                                  DialogTests.C(Of CheckBox)(f, "PollAlarmCheckBox").Checked = True
                                                                              End Sub
                                                       End Sub)
        ' Only the flags differ, so the payload changes in its last digit from F0702 to F0701.
        Assert.Equal("F0701", Submit.Payload)
    End Sub

    <Fact>
    Public Sub TerminalTabSendsCommandsAsHexAndShowsThemAgain()
        ' Setting Lines before Show places the commands in the box before Load.
        Dim Submit As CDapSubmit = Send("TerminalTabPage", "TerminalSendButton", Sub(f) DialogTests.C(Of TextBox)(f, "TerminalCommandTextBox").Lines = New String() {"getprm 5", "getstat 5"})
        ' The payload joins each line's hex: "04048600056C" for getprm 5, as in
        ' TerminalCommandTests, followed by "0303850074" for getstat 5.
        Assert.Equal("04048600056C0303850074", Submit.Payload)
        Assert.Equal(15, CInt(Submit.InformationType))
        Assert.Equal(3, CInt(Submit.CommandCode))
        Using f As New CSendMessageForm
            ' Assigning DapSubmit to a new form, even one never shown, turns the payload back into
            ' the box's lines.
            f.DapSubmit = Submit
            Assert.Equal(New String() {"getprm 5", "getstat 5"}, DialogTests.C(Of TextBox)(f, "TerminalCommandTextBox").Lines)
        End Using
    End Sub

    ''' <summary>Shows the dialog on the Terminal tab and returns the command items of its Add menu.</summary>
    Private Shared Function ShowTerminal(ByVal f As CSendMessageForm) As IEnumerable(Of ToolStripItem)
        f.Show()
        Dim Tabs As TabControl = DialogTests.C(Of TabControl)(f, "SendTabControl")
        Tabs.SelectedTab = CType(DialogTests.C(Of TabPage)(f, "TerminalTabPage"), TabPage)
        Application.DoEvents()
        ' The menu is a non-public instance property and can only be read through reflection. If
        ' it is renamed, GetProperty returns Nothing and GetValue throws.
        Dim Menu As ContextMenuStrip = CType(f.GetType.GetProperty("TerminalContextMenuStrip", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ContextMenuStrip)
        ' Each top-level menu item holds its commands in DropDownItems. SelectMany flattens them,
        ' and the Cast throws if a top-level item is not a ToolStripMenuItem.
        Return Menu.Items.Cast(Of ToolStripMenuItem).SelectMany(Function(c) c.DropDownItems.Cast(Of ToolStripItem))
    End Function

    <Fact>
    Public Sub TerminalAddPutsEachCommandOnItsOwnLineAfterTheLast()
        Using f As New CSendMessageForm
            Dim Items As IEnumerable(Of ToolStripItem) = ShowTerminal(f)
            Dim Box As TextBox = DialogTests.C(Of TextBox)(f, "TerminalCommandTextBox")
            ' First throws when no item has this text.
            Items.First(Function(i) i.Text = "lognext").PerformClick()
            Application.DoEvents()
            ' Tab right after an add finds no placeholder and leaves the text as it is.
            Key(Box, ControlChars.Tab)
            ' Each added command ends with a CRLF, so the next one starts on a new line.
            Assert.Equal("lognext" & vbCrLf, Box.Text)
            Items.First(Function(i) i.Text = "logerrstatus").PerformClick()
            Assert.Equal("lognext" & vbCrLf & "logerrstatus" & vbCrLf, Box.Text)
            ' A last line typed without Enter is ended before the command goes in.
            Box.AppendText("getprm 5")
            ' The caret is placed at the end of the typed line, where the next command is added.
            Box.SelectionStart = Box.TextLength
            Items.First(Function(i) i.Text = "lognext").PerformClick()
            Assert.Equal("lognext" & vbCrLf & "logerrstatus" & vbCrLf & "getprm 5" & vbCrLf & "lognext" & vbCrLf, Box.Text)
        End Using
    End Sub

    ''' <summary>Gives the box a key as Mono's text box gets it: the key down, then the character.</summary>
    Private Shared Sub Key(ByVal Box As TextBox, ByVal KeyChar As Char)
        ' WndProc is protected on Control, so it is reached through reflection. Reading Box.Handle
        ' creates the handle if it does not exist yet.
        Dim WndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' 0x100 and 0x102 are the Windows key-down and character messages. The character code
        ' serves as both the key and the character, which matches for Tab and for the digits used
        ' here.
        WndProc.Invoke(Box, {Message.Create(Box.Handle, &H100, New IntPtr(AscW(KeyChar)), IntPtr.Zero)})
        WndProc.Invoke(Box, {Message.Create(Box.Handle, &H102, New IntPtr(AscW(KeyChar)), IntPtr.Zero)})
    End Sub

    <Fact>
    Public Sub TerminalTabMovesBetweenParametersAndPutsNoTabIn()
        Using f As New CSendMessageForm
            ' The item whose text starts with "fdfilerdat " adds a line with three parameter
            ' placeholders, as the final text shows.
            ShowTerminal(f).First(Function(i) i.Text.StartsWith("fdfilerdat ")).PerformClick()
            Application.DoEvents()
            Dim Box As TextBox = DialogTests.C(Of TextBox)(f, "TerminalCommandTextBox")
            ' The typed character replaces the selected first placeholder.
            Key(Box, "1"c)
            Key(Box, ControlChars.Tab)
            Key(Box, ControlChars.Tab)
            ' From the last placeholder, Tab wraps to the first one left.
            Key(Box, ControlChars.Tab)
            ' The first placeholder is filled, so wrapping lands on the second one, <offset>.
            Assert.Equal("<offset>", Box.SelectedText)
            For Each c As Char In "0" & ControlChars.Tab & "10"
                Key(Box, c)
            Next
            ' The Tab keys moved the selection and left no tab character in the text.
            Assert.Equal("fdfilerdat 1 0 10" & vbCrLf, Box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UserTabSendsNumericText()
        Dim Submit As CDapSubmit = Send("UserTabPage", "UserSendButton", Sub(f) AddHandler f.Load, Sub()
                                                                                                      DialogTests.C(Of ComboBox)(f, "UserCategoryComboBox").SelectedIndex = 1
                                                                                                      DialogTests.C(Of TextBox)(f, "UserAsciiTextBox").Lines = New String() {"12", "3"}
                                                                                                  End Sub)
        Assert.Equal(EMessageCategory.Numeric, Submit.MessageCategory)
        Assert.Equal("123", Submit.Payload)
    End Sub

    <Fact>
    Public Sub SpikeTabSendsTheChosenForwardMessageOfTheCsvSection()
        Dim Csv As String = IO.Path.GetTempFileName()
        ' The file has a header row and three data rows, two of which share code 1.
        IO.File.WriteAllText(Csv, "code,en,fr,de,es" & vbCrLf & "1,Stop,Arret,Halt,Alto" & vbCrLf & "2,Go,Va,Los,Va" & vbCrLf & "1,Other,x,y,z" & vbCrLf)
        Dim Messages As New CSpikeMessages
        ' Only two messages result from three data rows, because two rows share code 1.
        Messages.Load(Csv, 1, 1)
        ' The file is deleted right after Load, so the assertions that follow rely on what Load
        ' already read.
        IO.File.Delete(Csv)
        Assert.Equal(2, Messages.Count)
        Dim Submit As CDapSubmit = Send("SpikeTabPage", "SpikeSendButton", Sub(f)
                                                                              f.SpikeForwardMessages = Messages
                                                                              ' The item is selected from a Load handler, after
                                                                              ' the form has filled the list from
                                                                              ' SpikeForwardMessages.
                                                                              AddHandler f.Load, Sub() DialogTests.C(Of ListBox)(f, "SpikeCannedListBox").SelectedIndex = 1
                                                                          End Sub)
        Assert.Equal("Va", Messages(2).ToString)
        Assert.Equal("1", Submit.Payload)
        Assert.Equal(2, CInt(Submit.CommandCode))
    End Sub

    <Fact>
    Public Sub TextTabSendsThePhraseNumberOfTheDictionary()
        Dim Poll As New CCustomPoll
        For Each Text As String In New String() {"Return to base", "Hold position", "Proceed", "Stop"}
            Dim Phrase As New CForwardPhrase
            Phrase.PhraseFields.Add(New CTextPhraseField With {.Text = Text})
            ' Four text-only phrases are added, so the dictionary is in the order 0 to 3, with the
            ' unresolved one added after as index 4.
            Poll.TextDictionary.ForwardPhrases.Add(Phrase)
        Next
        ' A phrase whose symbol is not in the dictionary cannot be sent.
        Dim Unresolved As New CForwardPhrase
        Unresolved.PhraseFields.Add(New CSymbolPhraseField With {.Prompt = "Mode", .SymbolUID = Guid.NewGuid()})
        Poll.TextDictionary.ForwardPhrases.Add(Unresolved)
        ' Saving and loading again gives the form a poll as read back from its saved text,
        ' unresolved symbol included.
        Poll = CCustomPoll.LoadString(Poll.SaveString())
        Dim SendAfterUnresolved As Boolean = True
        Dim Submit As CDapSubmit = Send("TextTabPage", "SendTextButton", Sub(f)
                                                                            f.CustomPoll = Poll
                                                                            AddHandler f.Load, Sub()
                                                                                                   Dim Phrases As ListBox = DialogTests.C(Of ListBox)(f, "PhraseListBox")
                                                                                                   ' Selecting 0 first makes the change to 4 a real
                                                                                                   ' selection change, after a phrase that can be sent.
                                                                                                   Phrases.SelectedIndex = 0
                                                                                                   Phrases.SelectedIndex = 4
                                                                                                   ' The Send button's state is read while the
                                                                                                   ' unresolved phrase is selected.
                                                                                                   SendAfterUnresolved = DialogTests.C(Of Button)(f, "SendTextButton").Enabled
                                                                                                   ' The phrase finally sent is "Stop", the fourth.
                                                                                                   Phrases.SelectedIndex = 3
                                                                                               End Sub
                                                                        End Sub)
        Assert.False(SendAfterUnresolved)
        Assert.Equal(EMessageCategory.SATELLITE_TEXT, Submit.MessageCategory)
        ' Phrase 4 of 4 in three bits.
        Assert.Equal("80", Submit.Payload)
    End Sub
End Class
