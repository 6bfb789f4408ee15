' Drives a three-tab wizard that builds a satellite text message from a text dictionary: a
' category, then a forward phrase, then symbols for each symbol field of that phrase. The selected
' phrase, its symbol fields and the symbol indices entered for each field are kept in shared
' fields. Each tab's buttons rebuild the next tab and move through those fields in order.
' GetTextPayload packs everything into a bit stream, which SendTextButton hex-encodes and submits.
' The file also moves between "<...>" placeholders in a terminal command box, and loads one
' numbered section of a comma-separated file into a collection keyed by message code.
Option Explicit On
Option Strict On

Imports System.Text
Imports EllaNex.Bits
Imports EllaNex.Configuration
Imports EllaNex.DAPC
Imports EllaNex.Utilities

Partial Public Class CSendMessageForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Set to True when Enter is typed in the terminal command box; nothing in this class clears
    ''' it.
    ''' </summary>
    Private mUpdateTerminalSizeFlag As Boolean

    ''' <summary>
    ''' Supplies the TextDictionary that every tab reads categories, forward phrases and symbol sets
    ''' from.
    ''' </summary>
    Private mCustomPoll As CCustomPoll
    Private mForwardPhrase As CForwardPhrase
    ''' <summary>
    ''' Parallel to mSymbolIndices, in the order the fields appear in the phrase. Nothing means no
    ''' phrase is selected yet, and an empty list means the phrase has no symbol fields.
    ''' </summary>
    Private mSymbolPhraseFields As List(Of CSymbolPhraseField)
    ''' <summary>
    ''' The symbol field the symbol tab is editing. It is reset to 0 on entering the tab and moved
    ''' by Next and Back.
    ''' </summary>
    Private mSymbolPhraseFieldIndex As Integer
    ''' <summary>
    ''' Entry i holds positions in the symbol list of field i, in the order the user entered them.
    ''' </summary>
    Private mSymbolIndices As List(Of List(Of Integer))
    ''' <summary>
    ''' Set by SymbolListBox key downs and cleared by AddSymbol.
    ''' </summary>
    Private mLastKeyDown As Keys

#Region " TEXT MESSAGE ENTRY - MANUAL "

    Private Sub TerminalCommandTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TerminalCommandTextBox.KeyPress
        If e.KeyChar = vbCr Then
            mUpdateTerminalSizeFlag = True
        ElseIf e.KeyChar = vbTab Then
            SelectNextParameter()
            'move between parameters with Tab
            e.Handled = True
        End If
    End Sub

    Private Sub TerminalCommandTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TerminalCommandTextBox.KeyDown
        'Mono's text box puts the tab in on key down; KeyPress above still moves to the next parameter
        e.Handled = (e.KeyCode = Keys.Tab)
    End Sub

    ''' <summary>
    ''' Searches from the end of the current selection first, then wraps to the start. False means
    ''' the text holds no complete placeholder at all.
    ''' </summary>
    Private Function SelectNextParameter() As Boolean
        Return _
            SelectNextParameter(TerminalCommandTextBox.SelectionStart + TerminalCommandTextBox.SelectionLength) OrElse _
            SelectNextParameter(0)
    End Function

    ''' <summary>
    ''' Selects the next "&lt;...&gt;" placeholder at or after InsertPoint, brackets included. In
    ''' "SET &lt;a&gt; &lt;b&gt;" with "&lt;a&gt;" selected, the search starts at 7 and selects
    ''' start 8, length 3. From 11, nothing is found and the caller wraps to 0. Starts outside the
    ''' text are clamped because IndexOf rejects them.
    ''' </summary>
    Private Function SelectNextParameter(ByVal InsertPoint As Integer) As Boolean
        Dim OpenBracketIndex As Integer
        Dim CloseBracketIndex As Integer
        Dim TerminalCommand As String

        TerminalCommand = TerminalCommandTextBox.Text

        If InsertPoint < 0 Then
            InsertPoint = 0
        ElseIf InsertPoint > TerminalCommand.Length Then
            InsertPoint = TerminalCommand.Length
        End If

        OpenBracketIndex = TerminalCommand.IndexOf("<"c, InsertPoint)
        ' The close search starts at the open bracket, so a ">" that comes before the "<" is not
        ' paired with it.
        CloseBracketIndex = TerminalCommand.IndexOf(">"c, Math.Max(OpenBracketIndex, InsertPoint))

        If (OpenBracketIndex <> -1) AndAlso (CloseBracketIndex <> -1) AndAlso (OpenBracketIndex < CloseBracketIndex) Then
            TerminalCommandTextBox.SelectionStart = OpenBracketIndex
            TerminalCommandTextBox.SelectionLength = (CloseBracketIndex - OpenBracketIndex) + 1
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Layout: the phrase number (list index + 1) comes first, then each symbol field's entries as
    ''' index + 1. Each field is closed by a 0 unless it holds MaxSymbols entries. Adding 1 keeps 0
    ''' free as the terminator. Example: a field with MaxSymbols 3 and entries 4 and 0 writes 5, 1,
    ''' 0; with three entries, no 0 follows.
    ''' </summary>
    Private Function GetTextPayload() As Byte()
        Dim PayloadIndex As Integer
        Dim Bytes As New CBytes
        Dim BitCount As Integer

        'forward phrase
        PayloadIndex = 0
        ' The phrase number's width depends only on how many forward phrases the dictionary has,
        ' not on which phrase was chosen.
        BitCount = CBytes.GetBitCount(mCustomPoll.TextDictionary.ForwardPhrases.Count)
        Bytes.Set(mCustomPoll.TextDictionary.ForwardPhrases.IndexOf(mForwardPhrase) + 1, PayloadIndex, BitCount)
        PayloadIndex += BitCount

        'symbols
        For SymbolPhraseFieldIndex As Integer = 0 To mSymbolPhraseFields.Count - 1
            Dim SymbolPhraseField As CSymbolPhraseField
            Dim TextSymbol As CTextSymbol
            Dim SymbolIndex As Integer

            SymbolPhraseField = mSymbolPhraseFields(SymbolPhraseFieldIndex)
            TextSymbol = mCustomPoll.TextDictionary.GetTextSymbol(SymbolPhraseField.SymbolUID)
            ' Each field's width comes from the size of its own symbol set, so fields can have
            ' different widths.
            BitCount = CBytes.GetBitCount(TextSymbol.SymbolCount)

            For Each SymbolIndex In mSymbolIndices(SymbolPhraseFieldIndex)
                Bytes.Set(SymbolIndex + 1, PayloadIndex, BitCount)
                PayloadIndex += BitCount
            Next

            ' Same test AddSymbol uses to cap entries, so a field filled to its limit carries no
            ' terminator.
            If (SymbolPhraseField.MaxSymbols = 0) OrElse (mSymbolIndices(SymbolPhraseFieldIndex).Count < SymbolPhraseField.MaxSymbols) Then
                'terminate the symbol sequence
                Bytes.Set(0, PayloadIndex, BitCount)
                PayloadIndex += BitCount
            End If
        Next

        Return Bytes.Bytes
    End Function

#End Region

#Region " TEXT MESSAGE ENTRY - CATEGORY TAB "

    ''' <summary>
    ''' Item 0 is always "(any category)", and InitPhrase reads index 0 as "no filter". A category
    ''' is listed only if its name is non-empty and at least one non-empty forward phrase refers to
    ''' it.
    ''' </summary>
    Private Sub InitCategory()
        CategoryListBox.Items.Clear()
        CategoryListBox.Items.Add("(any category)")
        For Each TextCategory As CTextCategory In mCustomPoll.TextDictionary.TextCategories
            Dim HasForwardPhraseWithText As Boolean
            Dim Name As String

            Name = TextCategory.ToString
            If Name.Length > 0 Then
                'find a phrase in which the category appears
                HasForwardPhraseWithText = False
                For Each ForwardPhrase As CForwardPhrase In mCustomPoll.TextDictionary.ForwardPhrases
                    If (ForwardPhrase.ToString.Length > 0) AndAlso (ForwardPhrase.CategoryUIDs.Contains(TextCategory.UID)) Then
                        HasForwardPhraseWithText = True
                        Exit For
                    End If
                Next

                'if found, add the category
                If HasForwardPhraseWithText Then
                    CategoryListBox.Items.Add(TextCategory)
                End If
            End If
        Next
    End Sub

    Private Sub CategoryUpdateButtons()
        'hide BackButton, SendTextButton
        BackButton.Visible = False
        BackButton.Enabled = False
        SendTextButton.Visible = False

        'show NextButton, enable if a valid category is selected
        NextButton.Visible = True
        ' Next stays disabled until a list item is selected; "(any category)" counts as a valid
        ' choice.
        NextButton.Enabled = CategoryListBox.SelectedIndex <> -1
    End Sub

    Private Sub CategoryListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CategoryListBox.SelectedIndexChanged
        'update buttons and init phrase
        CategoryUpdateButtons()
        ' Changing the category rebuilds the phrase list and drops any symbol state from an
        ' earlier phrase.
        InitPhrase()
    End Sub

    Private Sub CategoryListBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CategoryListBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            NextButton.PerformClick()
        End If
    End Sub

#End Region

#Region " TEXT MESSAGE ENTRY - PHRASE TAB "

    ''' <summary>
    ''' With index 0 or no selection (-1), TextCategoryUID stays Guid.Empty and every non-empty
    ''' phrase is listed. Otherwise only phrases tagged with that category's UID are listed.
    ''' </summary>
    Private Sub InitPhrase()
        Dim SelectedIndex As Integer
        Dim TextCategoryUID As Guid

        'get category uid. 0 indicates that the user has selected {any category}, in which case no filtering is done.
        SelectedIndex = CategoryListBox.SelectedIndex
        If CategoryListBox.SelectedIndex > 0 Then
            Dim TextCategory As CTextCategory
            TextCategory = CType(CategoryListBox.Items.Item(SelectedIndex), CTextCategory)
            TextCategoryUID = TextCategory.UID
        End If

        PhraseListBox.Items.Clear()
        For Each ForwardPhrase As CForwardPhrase In mCustomPoll.TextDictionary.ForwardPhrases
            If (ForwardPhrase.ToString.Length > 0) Then
                If (SelectedIndex < 1) OrElse (ForwardPhrase.CategoryUIDs.Contains(TextCategoryUID)) Then
                    PhraseListBox.Items.Add(ForwardPhrase)
                End If
            End If
        Next
        ' Nothing makes PhraseUpdateButtons show a disabled Next until a phrase is chosen.
        mSymbolPhraseFields = Nothing
        mSymbolIndices = Nothing
    End Sub

    Private Sub PhraseUpdateButtons()
        ' Count 1 means only "(any category)" is present, so Back would lead to a category tab
        ' with no real choices.
        If CategoryListBox.Items.Count > 1 Then
            'number of categories > 1, show BackButton
            BackButton.Visible = True
            BackButton.Enabled = True
        Else
            'number of categories <= 1, hide BackButton
            BackButton.Visible = False
        End If

        If mSymbolPhraseFields Is Nothing Then
            'there are no symbolphrasefields - no phrase selected yet
            'show NextButton, initially disabled (a phrase needs to be selected)
            SendTextButton.Visible = False
            NextButton.Visible = True
            NextButton.Enabled = False
        ElseIf mSymbolPhraseFields.Count = 0 Then
            'symbolphrasefields empty - phrase contains only text phrase fields
            'hide NextButton, show SendTextButton
            NextButton.Visible = False
            SendTextButton.Visible = True
            SendTextButton.Enabled = True
        Else
            'symbolphrasefields not empty - symbol phrase was selected
            'hide SendTextButton, show NextButton
            SendTextButton.Visible = False
            NextButton.Visible = True
            NextButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both parallel lists from scratch for the chosen phrase. Text phrase fields add no
    ''' entries, so their text carries nothing into the payload.
    ''' </summary>
    Private Sub PhraseListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PhraseListBox.SelectedIndexChanged
        Dim IsPhraseLibraryTextPhraseField As Boolean
        Dim IsSymbolField As Boolean
        Dim PhraseListBoxIndex As Integer
        Dim TextSymbol As CTextSymbol

        'init.
        IsPhraseLibraryTextPhraseField = False
        IsSymbolField = False
        TextSymbol = Nothing

        'if user selection is valid
        PhraseListBoxIndex = PhraseListBox.SelectedIndex
        If PhraseListBoxIndex >= 0 Then

            'init. symbol indexes
            mSymbolIndices = New List(Of List(Of Integer))
            mSymbolPhraseFields = New List(Of CSymbolPhraseField)

            'get forward phrase
            mForwardPhrase = CType(PhraseListBox.Items(PhraseListBoxIndex), CForwardPhrase)
            For Each PhraseField As CPhraseField In mForwardPhrase.PhraseFields
                'for each pharase field
                If TypeOf PhraseField Is CSymbolPhraseField Then
                    'if symbol phrase field
                    'get symbol of first symbol phrase field, if user makes selection and proceeds

                    mSymbolPhraseFields.Add(CType(PhraseField, CSymbolPhraseField))
                    mSymbolIndices.Add(New List(Of Integer))

                    'indicate that phrase contains symbol phrase fields
                    IsSymbolField = True
                End If

                If TypeOf PhraseField Is CTextPhraseField Then
                    'indicate that phrase contains text phrase fields
                    IsPhraseLibraryTextPhraseField = True
                End If
            Next

            If IsSymbolField Then
                ' Looks up the symbol set of the field at the current mSymbolPhraseFieldIndex.
                TextSymbol = mCustomPoll.TextDictionary.GetTextSymbol(mSymbolPhraseFields.Item(mSymbolPhraseFieldIndex).SymbolUID)

            End If

            ' A phrase with no resolvable symbol and no text field leaves Next and Send disabled,
            ' with the buttons otherwise unchanged.
            If (TextSymbol IsNot Nothing) OrElse IsPhraseLibraryTextPhraseField Then
                'valid phrase found

                'update buttons
                PhraseUpdateButtons()

            Else
                'invalid phrase, disable NextButton and SendTextButton
                NextButton.Enabled = False
                SendTextButton.Enabled = False

            End If
        End If
    End Sub

    Private Sub PhraseListBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PhraseListBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            NextButton.PerformClick()
        End If
    End Sub

#End Region

#Region " TEXT MESSAGE ENTRY - SYMBOL TAB "

    ''' <summary>
    ''' Lists the current field's symbols in dictionary order, so a list position is the same index
    ''' stored in mSymbolIndices. Columns are at least 40 pixels wide and grow to the widest
    ''' measured symbol.
    ''' </summary>
    Private Sub InitSymbol()
        Dim TextSymbol As CTextSymbol
        Dim SymbolPhraseField As CSymbolPhraseField
        Dim ColumnWidth As Integer

        SymbolPhraseField = mSymbolPhraseFields.Item(mSymbolPhraseFieldIndex)
        TextSymbol = mCustomPoll.TextDictionary.GetTextSymbol(SymbolPhraseField.SymbolUID)

        PromptLabel.Text = SymbolPhraseField.Prompt + ":"

        SymbolListBox.Items.Clear()
        ColumnWidth = 40
        For Each Symbol As String In TextSymbol.Symbols
            ' "¬" stands for a space in the symbol set; it is shown as "Space" here and typed with
            ' the space bar.
            If Symbol = "¬" Then
                SymbolListBox.Items.Add("Space")
            Else
                SymbolListBox.Items.Add(Symbol)
            End If

            ColumnWidth = Math.Max(ColumnWidth, TextRenderer.MeasureText(Symbol, SymbolListBox.Font).Width)
        Next
        SymbolListBox.ColumnWidth = ColumnWidth
    End Sub

    Private Sub NextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextButton.Click
        ' Tab 0 goes to phrases, tab 1 enters the symbol tab at the first field, tab 2 moves to
        ' the next field. RefreshPhraseTextBox hides Next on the last field, so the index cannot
        ' pass the end through this button.
        Select Case TextMessageTabControl.SelectedIndex
            Case 0
                TextMessageTabControl.SelectedTab = PhraseTabPage
                PhraseUpdateButtons()
            Case 1
                ' Reached only with at least one symbol field, since a phrase without symbol
                ' fields shows Send instead of Next.
                TextMessageTabControl.SelectedTab = SymbolTabPage
                mSymbolPhraseFieldIndex = 0
                InitSymbol()
                RefreshPhraseTextBox()
            Case 2
                mSymbolPhraseFieldIndex += 1
                InitSymbol()
                RefreshPhraseTextBox()
        End Select
    End Sub

    Private Sub BackButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackButton.Click
        ' On the symbol tab, Back first steps to earlier fields and leaves for the phrase tab only
        ' from the first field. Entries already made are kept while stepping.
        Select Case TextMessageTabControl.SelectedIndex
            Case 0
                'do nothing

            Case 1
                TextMessageTabControl.SelectedTab = CategoryTabPage
                CategoryUpdateButtons()

            Case 2
                If mSymbolPhraseFieldIndex > 0 Then
                    mSymbolPhraseFieldIndex -= 1
                    InitSymbol()
                    RefreshPhraseTextBox()

                Else
                    TextMessageTabControl.SelectedTab = PhraseTabPage
                    ' The cursor stops flashing once the symbol tab is left; RefreshPhraseTextBox
                    ' turns it back on.
                    FlashTimer.Enabled = False
                    PhraseUpdateButtons()

                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter adds the highlighted symbol and Backspace removes the last one entered for the current
    ''' field.
    ''' </summary>
    Private Sub SymbolListBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SymbolListBox.KeyDown
        mLastKeyDown = e.KeyCode
        If e.KeyCode = Keys.Enter Then
            AddSymbol()
        ElseIf e.KeyCode = Keys.Back Then
            RemoveSymbol()
        End If
    End Sub

    ''' <summary>
    ''' The typed character selects the first symbol equal to it, ignoring case, or "¬" for the
    ''' space bar. Example: typing "a" matches a symbol "A". Symbols longer than one character can
    ''' only be picked with the mouse or Enter.
    ''' </summary>
    Private Sub SymbolListBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SymbolListBox.KeyPress
        Dim TextSymbol As CTextSymbol
        Dim SymbolPhraseField As CSymbolPhraseField
        Dim Index As Integer

        SymbolPhraseField = mSymbolPhraseFields.Item(mSymbolPhraseFieldIndex)
        TextSymbol = mCustomPoll.TextDictionary.GetTextSymbol(SymbolPhraseField.SymbolUID)

        Index = 0
        For Each Symbol As String In TextSymbol.Symbols
            If ((e.KeyChar = " "c) AndAlso (Symbol = "¬")) OrElse (e.KeyChar = Symbol) OrElse (Char.ToLower(e.KeyChar) = Symbol.ToLower) Then
                'symbol was either typed exactly as it is specified in the Symbols list box,
                'or the symbol is a space, and the user has pressed the space key.
                SymbolListBox.SelectedIndex = Index
                AddSymbol()
                e.Handled = True
                Exit Sub
            End If
            Index += 1
        Next
    End Sub

    Private Sub SymbolListBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SymbolListBox.MouseClick
        AddSymbol()
    End Sub

    ''' <summary>
    ''' MaxSymbols 0 means no limit. When the field is full the entry is refused with a beep.
    ''' Clearing the selection afterwards means the next Enter or click needs a fresh choice.
    ''' </summary>
    Private Sub AddSymbol()
        Dim SymbolIndex As Integer
        Dim SymbolPhraseField As CSymbolPhraseField
        Dim TextSymbol As CTextSymbol

        mLastKeyDown = Keys.None

        SymbolIndex = SymbolListBox.SelectedIndex
        If SymbolIndex >= 0 Then
            'get symbol
            SymbolPhraseField = mSymbolPhraseFields.Item(mSymbolPhraseFieldIndex)
            TextSymbol = mCustomPoll.TextDictionary.GetTextSymbol(SymbolPhraseField.SymbolUID)

            If (SymbolPhraseField.MaxSymbols = 0) OrElse (mSymbolIndices.Item(mSymbolPhraseFieldIndex).Count < SymbolPhraseField.MaxSymbols) Then
                mSymbolIndices.Item(mSymbolPhraseFieldIndex).Add(SymbolIndex)
                RefreshPhraseTextBox()
                SymbolListBox.SelectedIndex = -1
            Else
                Beep()
            End If

        End If
    End Sub

    Private Sub BackspaceButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackspaceButton.Click
        RemoveSymbol()
    End Sub

    ''' <summary>
    ''' Removes only the most recent entry of the current field; with none left it beeps.
    ''' </summary>
    Private Sub RemoveSymbol()
        Dim SymbolCount As Integer

        SymbolCount = mSymbolIndices.Item(mSymbolPhraseFieldIndex).Count
        If SymbolCount > 0 Then
            mSymbolIndices.Item(mSymbolPhraseFieldIndex).RemoveAt(SymbolCount - 1)
            RefreshPhraseTextBox()
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the label from the stored indices, with "¬" turned into a space. It also resets the
    ''' forward button, which is Send on the last field and Next otherwise.
    ''' </summary>
    Private Sub RefreshPhraseTextBox()
        Dim SymbolPhraseField As CSymbolPhraseField
        Dim TextSymbol As CTextSymbol
        Dim Sb As StringBuilder

        SymbolPhraseField = mSymbolPhraseFields.Item(mSymbolPhraseFieldIndex)
        TextSymbol = mCustomPoll.TextDictionary.GetTextSymbol(SymbolPhraseField.SymbolUID)

        Sb = New StringBuilder
        For Each Symbol As Integer In mSymbolIndices.Item(mSymbolPhraseFieldIndex)
            Sb.Append(TextSymbol.Symbols.Item(Symbol).Replace("¬"c, " "c))
        Next

        If (SymbolPhraseField.MaxSymbols = 0) OrElse (mSymbolIndices.Item(mSymbolPhraseFieldIndex).Count < SymbolPhraseField.MaxSymbols) Then
            ' The flashing cursor shows only while the field can still take more symbols.
            FlashTimer.Enabled = True
        Else
            FlashTimer.Enabled = False
        End If

        PhraseLabel.Text = Sb.ToString
        ' An x offset well past the text scrolls the panel to its right end, so the newest symbols
        ' stay visible.
        PhrasePanel.AutoScrollPosition = New Point(2000, 0)

        BackButton.Visible = True
        BackButton.Enabled = True

        Dim ForwardButton As Button

        If mSymbolPhraseFieldIndex >= mSymbolPhraseFields.Count - 1 Then
            NextButton.Visible = False
            SendTextButton.Visible = True
            ForwardButton = SendTextButton
        Else
            NextButton.Visible = True
            SendTextButton.Visible = False
            ForwardButton = NextButton
        End If

        ' The forward button waits until MinSymbols entries exist. Example: MinSymbols 2 with one
        ' entry leaves it disabled.
        If mSymbolIndices.Item(mSymbolPhraseFieldIndex).Count < SymbolPhraseField.MinSymbols Then
            ForwardButton.Enabled = False
        Else
            ForwardButton.Enabled = True
        End If

        SymbolListBox.Focus()
    End Sub

    ''' <summary>
    ''' Alternates a trailing "_" with two spaces. The Static flag keeps its value between ticks.
    ''' After RefreshPhraseTextBox rewrites the label without a cursor, the next tick takes the Else
    ''' branch and adds "_" again.
    ''' </summary>
    Private Sub FlashTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlashTimer.Tick
        Static FlashTimerOn As Boolean
        Dim PhraseText As String

        PhraseText = PhraseLabel.Text
        If FlashTimerOn AndAlso PhraseText.EndsWith("_") Then
            PhraseLabel.Text = PhraseText.Substring(0, PhraseText.Length - 1) & "  "
            FlashTimerOn = False
        Else
            If PhraseText.EndsWith("  ") Then
                PhraseText = PhraseText.Substring(0, PhraseText.Length - 2)
            End If
            PhraseLabel.Text = PhraseText & "_"
            FlashTimerOn = True
        End If
    End Sub

    ''' <summary>
    ''' The payload comes from the stored indices, not from the label text, so the cursor characters
    ''' never reach it.
    ''' </summary>
    Private Sub SendTextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendTextButton.Click
        Dim DapSubmit As New CDapSubmit

        DapSubmit.MessageCategory = EMessageCategory.SATELLITE_TEXT
        DapSubmit.InformationType = CType(13, EInformationType)
        DapSubmit.Payload = CUtilities.BytesToHex(GetTextPayload, 0, -1)
        SendMessage(DapSubmit)
    End Sub

    Private Sub SyncComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyncComboBox.SelectedIndexChanged
        UpdateSentMessageSyncRepeat()
    End Sub

    ''' <summary>
    ''' Repeat is allowed unless Sync is checked with combo index 0. The interval is enabled only
    ''' with Repeat checked and Sync off. Example: Sync checked with index 0 disables and unchecks
    ''' Repeat, and disables both number boxes.
    ''' </summary>
    Private Sub UpdateSentMessageSyncRepeat()
        IntervalNumericUpDown.Enabled = RepeatCheckBox.Checked AndAlso (Not SyncCheckBox.Checked)
        RepeatCheckBox.Enabled = (Not SyncCheckBox.Checked) OrElse ((SyncCheckBox.Checked) AndAlso (SyncComboBox.SelectedIndex <> 0))
        RepeatNumericUpDown.Enabled = RepeatCheckBox.Checked AndAlso ((Not SyncCheckBox.Checked) OrElse ((SyncCheckBox.Checked) AndAlso (SyncComboBox.SelectedIndex <> 0)))
        If Not RepeatCheckBox.Enabled Then RepeatCheckBox.Checked = False
    End Sub

#End Region

End Class

''' <summary>
''' Messages are stored under their code as a string key, so lookups go by code, not by position.
''' </summary>
Public Class CSpikeMessages
    Implements ICollection

    Private mSpikeMessages As New Collection

    ''' <summary>
    ''' Reads the whole file and splits it on line feeds. Any trailing carriage return stays in the
    ''' last field, and CSpikeMessage trims it.
    ''' </summary>
    Public Sub Load(ByVal Filename As String, ByVal Language As Integer, ByVal SectionNumber As Integer)
        Dim Lines() As String
        Dim LineIndex As Integer
        Dim CurrentSectionNumber As Integer

        Dim Fields() As String
        Dim Contents As String
        Dim Code As Integer

        Dim sr As IO.StreamReader = Nothing
        Try
            sr = New IO.StreamReader(Filename)
            Contents = sr.ReadToEnd
            Lines = Split(Contents, vbLf)
        Finally
            If sr IsNot Nothing Then sr.Close()
        End Try

        ' Starting at 1 skips the file's first line.
        For LineIndex = 1 To UBound(Lines)
            Fields = Split(Lines(LineIndex), ",")
            ' Only rows with exactly five comma-separated fields are read, so Language must be 0
            ' to 3 to pick one of the four text columns.
            If Fields.Length = 5 Then
                Try
                    Code = Integer.Parse(Fields(0))

                    ' Each row with code 1 starts the next section, counting from 1; rows before
                    ' the first such row are in section 0. Example: SectionNumber 2 keeps rows
                    ' from the second code-1 row up to, but not including, the third.
                    If Code = 1 Then
                        CurrentSectionNumber += 1
                    End If

                    If CurrentSectionNumber = SectionNumber Then
                        ' A duplicate code in the same section makes Collection.Add throw; the
                        ' empty Catch skips that row, just as it skips rows whose code does not
                        ' parse.
                        mSpikeMessages.Add(New CSpikeMessage(Code, Fields(Language + 1)), Code.ToString)
                    End If
                Catch
                End Try
            End If
        Next
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As CSpikeMessage
        Get
            ' Collection.Item with a string key throws ArgumentException when no message has that
            ' code, and Exists relies on that.
            Return CType(mSpikeMessages.Item(index.ToString), CSpikeMessage)
        End Get
    End Property

    Public Function Exists(ByVal index As Integer) As Boolean
        Try
            Dim SpikeMessage As CSpikeMessage = Item(index)
        Catch ex As ArgumentException
            Return False
        End Try
        Return True
    End Function

    Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo

    End Sub

    Public ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
        Get
            Return mSpikeMessages.Count
        End Get
    End Property

    Public ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Yields the stored CSpikeMessage objects in the order Load added them.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return mSpikeMessages.GetEnumerator
    End Function
End Class

Public Class CSpikeMessage
    Private mCode As Integer
    Private mText As String

    Public Sub New(ByVal Code As Integer, ByVal Text As String)
        mCode = Code
        ' Trimming removes padding and the carriage return left by line-feed splitting.
        mText = Text.Trim
    End Sub

    Public Overrides Function ToString() As String
        Return mText
    End Function

    Public Function Code() As Integer
        Return mCode
    End Function
End Class

Public Class CTerminalCommandException : Inherits ApplicationException
    Public Sub New(ByVal Message As String)
        MyBase.New(Message)
    End Sub
End Class
