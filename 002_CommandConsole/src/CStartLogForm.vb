' Lets the user choose a log file, either a new file to create or an existing file to append to,
' and whether to save history. The two filenames are kept separately, and whichever radio button
' is checked decides which name LogFilename returns and which FileMode LogFileMode reports.
' ValidateForm enables OK only when the chosen option has a usable filename. Validation runs on
' load, when the create radio button changes and after a file is picked.
#Region " Imports "

Imports System.Windows.Forms
Imports System.IO

#End Region

Public Class CStartLogForm

#Region " Member Variables "

    ''' <summary>
    ''' Each option keeps its own filename, so switching radio buttons never loses the other choice.
    ''' </summary>
    Private mCreateFilename As String
    Private mAppendFilename As String

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Runs validation before the user interacts, so OK starts disabled unless a preset append file
    ''' already exists.
    ''' </summary>
    Private Sub CStartLogForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ValidateForm()
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property SaveHistory() As Boolean
        Get
            Return SaveHistoryCheckBox.Checked
        End Get
    End Property

    ''' <summary>
    ''' The getter follows the checked radio button: if create is checked it returns
    ''' mCreateFilename, even when an append name was also picked. The setter only fills the append
    ''' slot, for example to prefill a previous log.
    ''' </summary>
    Public Property LogFilename() As String
        Get
            If CreateFileRadioButton.Checked Then

                ' Using create file option
                Return mCreateFilename
            Else

                ' Using append file option
                Return mAppendFilename
            End If
        End Get
        Set(ByVal Value As String)

            ' Store filename
            mAppendFilename = Value

            ' Update text box
            If Value Is Nothing Then
                AppendFileTextBox.Text = String.Empty
            Else
                ' Shows only the file name part, so a full path such as a folder path ending in
                ' run.log displays as run.log.
                AppendFileTextBox.Text = System.IO.Path.GetFileName(Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Append is returned only when the append radio button is checked; in every other state Create
    ''' is returned.
    ''' </summary>
    Public ReadOnly Property LogFileMode() As System.IO.FileMode
        Get
            If AppendFileRadioButton.Checked Then
                Return System.IO.FileMode.Append
            Else
                Return System.IO.FileMode.Create
            End If
        End Get
    End Property

#End Region

#Region " Private Methods "

    Private Sub ValidateForm()

        OK_Button.Enabled = ValidateFile()

    End Sub

    ''' <summary>
    ''' A create name only has to be non-empty because the file may not exist yet. An append name
    ''' must point to a file that exists right now.
    ''' </summary>
    Private Function ValidateFile() As Boolean

        If CreateFileRadioButton.Checked Then

            ' Check create filename
            If mCreateFilename Is Nothing OrElse mCreateFilename.Length <= 0 Then
                Return False
            Else
                Return True
            End If
        Else

            ' Check append filename
            If mAppendFilename Is Nothing OrElse Not System.IO.File.Exists(mAppendFilename) Then
                Return False
            Else
                Return True
            End If
        End If

    End Function

#End Region

#Region " Private Event Handlers "

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub CreateFileButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateFileButton.Click

        ' Prompt the user for a filename
        SaveFileDialog1.FileName = mCreateFilename
        ' The target need not exist, but the dialog asks before an existing file is chosen for
        ' overwriting.
        SaveFileDialog1.CheckFileExists = False
        SaveFileDialog1.OverwritePrompt = True
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Store filename
            mCreateFilename = SaveFileDialog1.FileName

            ' Update UI
            CreateFileTextBox.Text = System.IO.Path.GetFileName(mCreateFilename)

            ' Select radio button
            If Not CreateFileRadioButton.Checked Then
                ' Setting Checked raises CheckedChanged, whose handler runs ValidateForm. When the
                ' button is already checked no event fires, so validation is called directly
                ' instead.
                CreateFileRadioButton.Checked = True
            Else
                ValidateForm()
            End If
        End If

    End Sub

    Private Sub AppendFileButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AppendFileButton.Click

        ' Prompt the user for a filename
        SaveFileDialog1.FileName = mAppendFilename
        ' Append mode needs an existing file, so the dialog refuses names that do not exist, and
        ' there is no overwrite prompt.
        SaveFileDialog1.CheckFileExists = True
        SaveFileDialog1.OverwritePrompt = False
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Store filename
            mAppendFilename = SaveFileDialog1.FileName

            ' Update UI
            AppendFileTextBox.Text = System.IO.Path.GetFileName(mAppendFilename)

            ' Select radio button
            If Not AppendFileRadioButton.Checked Then
                AppendFileRadioButton.Checked = True
            Else
                ValidateForm()
            End If
        End If

    End Sub

    Private Sub CreateFileRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateFileRadioButton.CheckedChanged

        ValidateForm()

    End Sub

#End Region

End Class
