' Turns a tool-strip combo box into a command line. Enter stores the typed command in a
' newest-first history and raises CommandCompleted, Up and Down walk that history, and Tab or
' Space jump between <name> placeholders. The history collection feeds both the drop-down items
' and the autocomplete source. While unfocused and empty, the box shows a silver "Enter command"
' prompt, and CommandRoot and OnGotFocus detect that prompt by its silver colour. Every assignment
' to Text goes through the override, which trims on read and selects the first placeholder on
' write.
Option Strict On
Option Explicit On

Imports System.Windows.Forms

Public Class CommandToolStripTextBoxControl
    Inherits ToolStripComboBox

    Public Event CommandCompleted(ByVal Command As String)
    ''' <summary>
    ''' Handled is passed ByRef so a handler can claim the space key that ended the first word.
    ''' </summary>
    Public Event CommandStarted(ByVal Command As String, ByRef Handled As Boolean)
    Public Event HelpRequested()

    Private mCommandHistory As AutoCompleteStringCollection = New AutoCompleteStringCollection()
    ''' <summary>
    ''' Position of the history entry being shown; -1 means the user is not browsing history.
    ''' </summary>
    Private mHistoryIndex As Integer
    Private mAutoComplete As Boolean = True

    Public Sub New()
        MyBase.New()
        Me.AutoSize = False
        Me.FlatStyle = FlatStyle.Standard
        Me.AutoCompleteSource = AutoCompleteSource.CustomSource
        Me.AutoCompleteMode = AutoCompleteMode.Append
    End Sub

    Public Property AutoComplete() As Boolean
        Get
            Return mAutoComplete
        End Get
        Set(ByVal Value As Boolean)
            mAutoComplete = Value
            If mAutoComplete Then
                Me.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else
                Me.AutoCompleteSource = AutoCompleteSource.None
            End If
        End Set
    End Property

    Public ReadOnly Property CommandRoot() As String
        Get
            ' While the silver prompt is shown there is no real command, so Nothing is returned
            ' instead of the prompt's first word.
            If Me.ForeColor.Equals(Color.Silver) Then
                Return Nothing
            End If
            Dim SpaceIndex As Integer = Me.Text.IndexOf(" "c)
            If SpaceIndex = -1 Then
                Return Me.Text
            End If
            Return Me.Text.Substring(0, SpaceIndex)
        End Get
    End Property

    Protected Overrides Function ProcessCmdKey(ByRef m As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Only these two message codes are interpreted as keys; every other message goes straight
        ' to the base class.
        If m.Msg <> 256 AndAlso m.Msg <> 260 Then
            Return MyBase.ProcessCmdKey(m, keyData)
        End If
        Select Case keyData
            Case Keys.F1
                RaiseEvent HelpRequested()
                Return True
            Case Keys.Escape
                Me.Text = String.Empty
                mHistoryIndex = -1
                Return True
            Case Keys.Down
                ' History is newest-first, so Up moves to a higher, older index and Down moves
                ' toward newer ones. With history "b","a", Up from -1 shows "b", Up again shows
                ' "a", a third Up beeps, and Down past index 0 clears the box.
                GetCommandFromHistory(mHistoryIndex - 1)
                Return True
            Case Keys.Up
                GetCommandFromHistory(mHistoryIndex + 1)
                Return True
            Case Keys.Tab, Keys.Shift Or Keys.Tab
                ' Returns False when the text has no placeholder, which lets the base class treat
                ' Tab normally.
                Return SelectNextParameter()
            Case Keys.Delete
                ' With nothing selected, one character after the caret is selected so that
                ' clearing SelectedText deletes it.
                If Me.SelectionLength = 0 Then
                    Me.SelectionLength = 1
                End If
                Me.SelectedText = String.Empty
                Return True
            Case Keys.Enter
                If Me.Text.Length > 0 Then
                    ' A command identical to the newest entry is not stored twice. The custom
                    ' source is reassigned so autocomplete offers the new entry.
                    If mCommandHistory.Count = 0 OrElse mCommandHistory(0) <> Me.Text Then
                        mCommandHistory.Insert(0, Me.Text)
                        Me.Items.Insert(0, Me.Text)
                        Me.AutoCompleteCustomSource = mCommandHistory
                    End If
                End If
                mHistoryIndex = -1
                ' The event is raised before the box is cleared.
                RaiseEvent CommandCompleted(Me.Text)
                Me.Text = String.Empty
                Return True
            Case Keys.Space
                Dim CommandRoot As String
                If Me.Text.Length = 0 Then Return True
                ' Selected text is cut out so that only the unselected part counts as the root.
                If Me.SelectionLength > 0 Then
                    CommandRoot = Me.Text.Remove(Me.SelectionStart, Me.SelectionLength)
                Else
                    CommandRoot = Me.Text
                End If
                Dim SpaceIndex As Integer
                SpaceIndex = CommandRoot.IndexOf(" "c)
                ' No space yet means the first word is being finished. A CommandStarted handler
                ' may complete it and set Handled, which swallows the space key.
                If SpaceIndex = -1 Then
                    Dim Handled As Boolean = False
                    If mAutoComplete Then
                        RaiseEvent CommandStarted(CommandRoot, Handled)
                    End If
                    If Handled Then
                        Return True
                    End If
                Else
                    ' Inside the arguments, a space typed just before " <" jumps to that
                    ' placeholder instead of inserting a space.
                    If Me.SelectionStart < Me.Text.Length - 2 Then
                        If Me.Text.Substring(Me.SelectionStart, 2) = " <" Then
                            Return SelectNextParameter()
                        End If
                    End If
                End If
        End Select
        Return MyBase.ProcessCmdKey(m, keyData)
    End Function

    ''' <summary>
    ''' Lets the form pass on the keys that Mono's ToolStrip never offers to ProcessCmdKey.
    ''' </summary>
    Friend Function ProcessKey(ByRef m As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Return ProcessCmdKey(m, keyData)
    End Function

    ''' <summary>
    ''' Index -1 clears the box, and an index inside the history shows that entry. Any other index
    ''' leaves the state unchanged and beeps.
    ''' </summary>
    Private Sub GetCommandFromHistory(ByVal HistoryIndex As Integer)
        If HistoryIndex = -1 Then
            mHistoryIndex = -1
            Me.Text = String.Empty
        ElseIf HistoryIndex >= 0 AndAlso HistoryIndex < mCommandHistory.Count Then
            mHistoryIndex = HistoryIndex
            Me.Text = mCommandHistory(mHistoryIndex)
        Else
            Beep()
        End If
    End Sub

    Public Overrides Property [Text]() As String
        Get
            Return MyBase.Text.Trim
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
            ' New text gets its first <...> placeholder selected; without one, the caret goes to
            ' the end.
            If Me.SelectNextParameter(0) Then
            Else
                Me.SelectionStart = Me.Text.Length
            End If
        End Set
    End Property

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        ' The silver prompt is cleared and given normal colour. Otherwise the first placeholder in
        ' the text, if any, is selected.
        If Me.ForeColor.Equals(Color.Silver) Then
            Me.Text = String.Empty
            Me.ForeColor = Color.Black
        Else
            Me.SelectionStart = Me.Text.Length
            Me.SelectionLength = 0
            Me.SelectNextParameter(0)
        End If
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)
        If Me.Text.Length = 0 Then
            Me.Text = "Enter command"
            Me.ForeColor = Color.Silver
        End If
    End Sub

    Private Function SelectNextParameter() As Boolean
        ' Searches from the end of the current selection, then wraps to the start, so repeated Tab
        ' presses cycle through every placeholder.
        If SelectNextParameter(Me.SelectionStart + Me.SelectionLength) Then
        ElseIf SelectNextParameter(0) Then
        Else
            Return False
        End If
        Return True
    End Function

    Private Function SelectNextParameter(ByVal InsertPoint As Integer) As Boolean
        Dim ParameterEnd, ParameterStart As Integer
        Dim CommandText As String = Me.Text
        If InsertPoint < 0 Then InsertPoint = 0
        If InsertPoint > CommandText.Length Then InsertPoint = CommandText.Length

        ParameterStart = CommandText.IndexOf("<"c, InsertPoint)
        If ParameterStart = -1 Then Return False
        ParameterEnd = CommandText.IndexOf(">"c, ParameterStart)
        ' For "copy <src> <dst>" searched from 0, '<' is at 5 and '>' at 9, so "<src>" is selected
        ' with length 9 - 5 + 1 = 5. A '<' with no later '>' selects nothing.
        If ParameterStart <> -1 AndAlso ParameterEnd <> -1 AndAlso ParameterStart < ParameterEnd Then
            Me.SelectionStart = ParameterStart
            Me.SelectionLength = ParameterEnd - ParameterStart + 1
            Return True
        End If
        Return False
    End Function

End Class
