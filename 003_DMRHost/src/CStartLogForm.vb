' A dialog for choosing where a log is written: create a new file or append to an existing one,
' plus a save-history flag. Each browse button stores its chosen path in its own field, shows only
' the file name and selects the matching radio button. Validation then enables OK only when the
' selected mode has a usable file. The caller can preset the append path through LogFilename and,
' after OK, reads LogFilename, LogFileMode and SaveHistory.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Windows.Forms

Public Class CStartLogForm

    ''' <summary>
    ''' Path for create mode, set only by CreateFileButton_Click.
    ''' </summary>
    Private mCreateFilename As String
    ''' <summary>
    ''' Path for append mode, set by the LogFilename setter or AppendFileButton_Click.
    ''' </summary>
    Private mAppendFilename As String

#Region "Load Form"
    Private Sub CStartLogForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ValidateForm()

    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property SaveHistory() As Boolean
        Get
            Return SaveHistoryCheckBox.Checked
        End Get
    End Property

    ''' <summary>
    ''' The getter returns the path for the selected mode. The setter always fills the append path,
    ''' so a preset value is offered only for appending.
    ''' </summary>
    Public Property LogFilename() As String
        Get
            If CreateFileRadioButton.Checked Then
                Return mCreateFilename
            Else
                Return mAppendFilename
            End If
        End Get
        Set(ByVal value As String)

            mAppendFilename = value
            If value Is Nothing Then
                AppendFileTextBox.Text = System.String.Empty
            Else
                ' Only the name is shown; for example, "C:\logs\a.log" displays as "a.log".
                AppendFileTextBox.Text = Path.GetFileName(value)
            End If
        End Set
    End Property

    Public ReadOnly Property LogFileMode() As FileMode
        Get
            If AppendFileRadioButton.Checked Then
                Return FileMode.Append
            Else
                Return FileMode.Create
            End If
        End Get

    End Property

#End Region

#Region "Validation"
    Private Sub ValidateForm()

        OK_Button.Enabled = ValidateFile()
    End Sub

    Private Function ValidateFile() As Boolean

        If CreateFileRadioButton.Checked Then
            ' Create mode only needs a non-empty name, because the file need not exist yet.
            If mCreateFilename IsNot Nothing AndAlso mCreateFilename.Length > 0 Then
                Return True
            End If
        Else
            ' Append mode requires the file to exist at the moment of validation.
            If mAppendFilename IsNot Nothing AndAlso File.Exists(mAppendFilename) Then
                Return True
            End If
        End If

        Return False

    End Function
#End Region

#Region "Button Click"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CreateFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateFileButton.Click

        SaveFileDialog1.FileName = mCreateFilename
        ' The new file may not exist yet. Overwrite is confirmed because FileMode.Create truncates
        ' an existing file.
        SaveFileDialog1.CheckFileExists = False
        SaveFileDialog1.OverwritePrompt = True

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mCreateFilename = SaveFileDialog1.FileName
            CreateFileTextBox.Text = Path.GetFileName(mCreateFilename)
            ' Changing the check raises CheckedChanged. When it is already checked no event fires,
            ' so validation runs directly.
            If Not CreateFileRadioButton.Checked Then
                CreateFileRadioButton.Checked = True
            Else
                ValidateForm()
            End If
        End If

    End Sub

    Private Sub AppendFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppendFileButton.Click

        SaveFileDialog1.FileName = mAppendFilename
        ' The dialog rejects names that don't exist and skips the overwrite prompt, since the file
        ' is only appended to.
        SaveFileDialog1.CheckFileExists = True
        SaveFileDialog1.OverwritePrompt = False

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mAppendFilename = SaveFileDialog1.FileName
            AppendFileTextBox.Text = Path.GetFileName(mAppendFilename)
            If Not AppendFileRadioButton.Checked Then
                AppendFileRadioButton.Checked = True
            Else
                ValidateForm()
            End If
        End If

    End Sub

    Private Sub CreateFileRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateFileRadioButton.CheckedChanged

        ValidateForm()

    End Sub
#End Region

End Class
