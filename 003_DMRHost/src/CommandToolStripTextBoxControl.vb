#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

Imports System.Windows.Forms

#End Region

Public Class CommandToolStripTextBoxControl
    Inherits ToolStripComboBox

#Region " Events "

    Public Event CommandCompleted(ByVal Command As String)
    Public Event CommandStarted(ByVal Command As String, ByRef Handled As Boolean)

#End Region

#Region " Private Members "

    Private mCommandHistory As New AutoCompleteStringCollection
    ''' <summary>
    ''' Index 0 is the newest entry; Up moves to older entries and -1 means no entry is shown.
    ''' </summary>
    Private mHistoryIndex As Integer
    Private mAutoComplete As Boolean = True

#End Region

#Region " Construction "

    Public Sub New()
        MyBase.New()

        Me.AutoSize = False
        Me.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.AutoCompleteSource = AutoCompleteSource.CustomSource
        Me.AutoCompleteMode = AutoCompleteMode.Append

    End Sub

#End Region

#Region " Public Methods "

    Public Property AutoComplete() As Boolean
        Get
            Return mAutoComplete
        End Get
        Set(ByVal value As Boolean)

            mAutoComplete = value

            If mAutoComplete Then
                Me.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else
                Me.AutoCompleteSource = AutoCompleteSource.None
            End If

        End Set
    End Property

#End Region

#Region " Private Methods "

    Protected Overrides Function ProcessCmdKey(ByRef m As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Select Case keyData

            Case Keys.Escape

                ' Clear command text.

                Me.Text() = String.Empty
                mHistoryIndex = -1

                Return True

            Case Keys.Down

                ' Show next line from history, if possible.

                Me.GetCommandFromHistory(mHistoryIndex - 1)
                Return True

            Case Keys.Up

                ' Show previous line from history, if possible.

                Me.GetCommandFromHistory(mHistoryIndex + 1)
                Return True

            Case Keys.Tab

                ' Move onto the next command parameter.

                Return Me.SelectNextParameter()

            Case Keys.Shift Or Keys.Tab

                ' Move onto the next command parameter.

                Return Me.SelectNextParameter

            Case Keys.Delete

                ' Remove highlighted text, if any.

                If Me.SelectionLength = 0 Then Me.SelectionLength = 1
                Me.SelectedText = String.Empty

                Return True

            Case Keys.Enter, Keys.Return

                ' Complete command.

                If Me.Text.Length > 0 Then
                    ' Only a repeat of the newest entry is skipped. History and Items are both
                    ' inserted at 0, so they keep the same order.
                    If (mCommandHistory.Count = 0) OrElse (mCommandHistory(0) <> Me.Text) Then
                        ' Add command to history.
                        mCommandHistory.Insert(0, Me.Text)
                        Me.Items.Insert(0, Me.Text)
                        ' Update auto-complete list.
                        Me.AutoCompleteCustomSource = mCommandHistory
                    End If
                End If
                mHistoryIndex = -1

                ' Raised even when the text is empty, and before the box is cleared, so
                ' handlers see the command.
                RaiseEvent CommandCompleted(Me.Text)
                Me.Text() = String.Empty

                Return True

            Case Keys.Space

                ' Check if command is incomplete.

                ' Please note: This applies to the space key itself being typed, before
                '              the key press makes it into the text box.

                If Me.Text.Length = 0 Then Return True

                Dim commandText As String
                Dim spaceIndex As Integer

                ' Get command as entered by user.
                If Me.SelectionLength > 0 Then
                    ' The selection is dropped because the typed space will replace it, for
                    ' example an appended auto-complete suggestion.
                    commandText = Me.Text.Remove(Me.SelectionStart, Me.SelectionLength)
                Else
                    commandText = Me.Text()
                End If

                ' Find first space (if any) in command.
                spaceIndex = commandText.IndexOf(CChar(" "))

                ' If there is no space in the command yet...
                If spaceIndex = -1 Then

                    ' Prompt for initial command parameters, if required.

                    Dim handled As Boolean = False
                    If (mAutoComplete) Then
                        ' Only raised while auto-completion is on. A handler that sets Handled
                        ' to True swallows the space.
                        RaiseEvent CommandStarted(commandText, handled)
                    End If
                    If handled Then Return True

                Else

                    ' Going to insert a space. Selected parameter should be dealt with before space.

                    If (Me.SelectionStart < Me.Text.Length - 2) AndAlso (Me.Text.Substring(Me.SelectionStart, 2) = " <") Then

                        ' When " <" follows the caret, Space jumps to the next parameter
                        ' instead of typing a space, so the user does not have to Tab over it.
                        Return Me.SelectNextParameter()

                    End If

                End If

        End Select

        ' Keys not handled above, including an ordinary Space, reach the box as usual.
        Return MyBase.ProcessCmdKey(m, keyData)

    End Function

    Private Sub GetCommandFromHistory(ByVal HistoryIndex As Integer)

        ' Down from the newest entry reaches -1 and clears the box. Indexes past either end
        ' beep and keep the current index.
        If HistoryIndex = -1 Then

            mHistoryIndex = -1
            Me.Text = String.Empty

        ElseIf (HistoryIndex >= 0) AndAlso (HistoryIndex < mCommandHistory.Count) Then

            mHistoryIndex = HistoryIndex
            Me.Text() = mCommandHistory(mHistoryIndex)

        Else

            Beep()

        End If

    End Sub

#End Region

#Region " Overrides "

    Public Overrides Property [Text]() As String
        Get
            ' The getter trims, so every length check and every command passed to events
            ' ignores leading and trailing spaces.
            Return MyBase.Text.Trim
        End Get
        Set(ByVal value As String)

            MyBase.Text = value
            If Not Me.SelectNextParameter(0) Then Me.SelectionStart = Me.Text.Length

        End Set
    End Property

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)

        ' Silver marks the "Enter command" placeholder set when focus is lost.
        If Me.ForeColor = Color.Silver Then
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

#End Region

#Region " Parameter Highlighting "

    Private Function SelectNextParameter() As Boolean

        ' Searches after the current selection first, then wraps to the start of the text.
        If Me.SelectNextParameter(Me.SelectionStart + Me.SelectionLength) Then
            Return True
        ElseIf Me.SelectNextParameter(0) Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Function SelectNextParameter(ByVal InsertPoint As Integer) As Boolean

        Dim commandText As String = Me.Text
        Dim parameterStart As Integer
        Dim parameterEnd As Integer

        ' Ensure insert point is valid.

        If (InsertPoint < 0) Then InsertPoint = 0
        If (InsertPoint > commandText.Length) Then InsertPoint = commandText.Length

        ' Find next parameter.

        parameterStart = commandText.IndexOf("<"c, InsertPoint)
        ' The '>' is searched from the '<', so for "a> <b>" from 0, start is 3 and end is 5.
        If parameterStart = -1 Then Return False
        parameterEnd = commandText.IndexOf(">"c, parameterStart)

        ' Determine whether a parameter was found.

        If (parameterStart <> -1) AndAlso (parameterEnd <> -1) AndAlso (parameterStart < parameterEnd) Then

            ' A parameter was found - highlight it.

            Me.SelectionStart = parameterStart
            ' For "go <x>", start is 3 and end is 5, so 3 characters are selected.
            Me.SelectionLength = parameterEnd - parameterStart + 1
            Return True

        Else
            Return False
        End If

    End Function

#End Region

End Class
