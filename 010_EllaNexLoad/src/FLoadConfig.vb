' Implements a settings dialog that keeps, for each kind of load file, a path and an enabled flag,
' and stores both under a per-user registry key. A caller sets RegistryKeyName (and optionally
' FirmwareDirectory), calls Initialize to read the saved values into the fields and text boxes,
' then shows the form. Browse buttons set a path and turn its slot on, while clear buttons only
' turn the slot off. Pressing OK writes every field back to the registry and hides the form, so
' the caller can then read the path properties. The S19 slot may instead hold a directory ending
' in "\", in which case CLoadConfigFiles.GetHighestVersions picks the file to show, and the DAT
' and MBC slots may hold several paths joined by "|".
Imports EllaNex.Utilities
Imports System.IO
Imports Microsoft.Win32

Public Class FLoadConfig
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Paths per slot: a single file path, a directory ending in "\" (S19 only), or several paths
	''' joined by "|" (DAT and MBC, from multi-select).
	''' </summary>
	Private mS19FilePath As String
	Private mDSDFilePath As String
	Private mDMDFilePath As String
	Private mDGDFilePath As String
	Private mGTMFilePath As String
	Private mHEXFilePath As String
	Private mDATFilePath As String
	Private mMBCFilePath As String

	''' <summary>
	''' Enable flags decide whether the matching path property returns anything; clearing a slot
	''' resets only its flag and leaves the path in place.
	''' </summary>
	Private mS19Enabled As Boolean
	Private mS19DirEnabled As Boolean
	Private mDSDEnabled As Boolean
	Private mDMDEnabled As Boolean
	Private mDGDEnabled As Boolean
	Private mGTMEnabled As Boolean
	Private mHEXEnabled As Boolean
    Private mDATEnabled As Boolean
    Private mMBCEnabled As Boolean

	''' <summary>
	''' Subkey under HKEY_CURRENT_USER; while it is Nothing, both loading and saving are skipped.
	''' </summary>
	Private mRegistryKeyName As String
	''' <summary>
	''' Used as the starting S19 location when no S19 path has been saved yet.
	''' </summary>
	Private mFirmwareDirectory As String

	Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

		' The registry is written only from this handler, so browse and clear changes persist only
		' when OK is pressed; Hide keeps the instance alive so its path properties can still be
		' read afterwards.
		Me.DialogResult = Windows.Forms.DialogResult.OK

		SaveRegistry()

		Me.Hide()

	End Sub

	Property RegistryKeyName() As String
		Get
			Return mRegistryKeyName
		End Get
		Set(ByVal Value As String)
			mRegistryKeyName = Value
		End Set
	End Property

	Property FirmwareDirectory() As String
		Get
			Return mFirmwareDirectory
		End Get
		Set(ByVal Value As String)
			mFirmwareDirectory = Value
		End Set
	End Property

	''' <summary>
	''' Call this after RegistryKeyName and FirmwareDirectory are set, because LoadRegistry reads
	''' both.
	''' </summary>
	Public Sub Initialize()

		LoadRegistry()

	End Sub

	Private Sub LoadRegistry()

		Dim RegistryKey As RegistryKey

		' With no key name the fields keep their defaults: flags False and paths Nothing.
		If mRegistryKeyName Is Nothing Then
			Exit Sub
		End If

		' CreateSubKey opens the key or creates it, so on a first run every GetValue falls back to
		' its default of False or an empty string.
		RegistryKey = Registry.CurrentUser.CreateSubKey(mRegistryKeyName)

		mS19Enabled = RegistryKey.GetValue("ConfigS19Enable", False)
		mS19FilePath = RegistryKey.GetValue("ConfigS19File", String.Empty).ToString
        ' An empty saved S19 path falls back to FirmwareDirectory, which in directory form ends in
        ' "\" and so switches on auto-select below.
        If (mS19FilePath.Length = 0) Then
            If (Not mFirmwareDirectory Is Nothing) Then
                mS19FilePath = mFirmwareDirectory
            End If
        End If
		' SetS19FilePath can turn the flag off again: a saved directory whose GetHighestVersions
		' lookup returns Nothing leaves mS19Enabled False. Passing Nothing keeps the stored path
		' and only clears the text box.
		If mS19Enabled Then
            SetS19FilePath(mS19FilePath)
        Else
            SetS19FilePath(Nothing)
        End If
        ' For example, a saved "C:\fw\" with the flag on shows "auto select: " plus the chosen
        ' names if a match is found; if the lookup failed above, the flag is already False and the
        ' box is left empty.
        If mS19FilePath.EndsWith("\") Then
            If mS19Enabled Then
                S19TextBox.Text = "auto select: " + CLoadConfigFiles.GetHighestVersions(mS19FilePath)
            Else
                S19TextBox.Text = String.Empty
            End If
        Else
            ShowFilePath(mS19FilePath, Me.S19TextBox, mS19Enabled)
        End If

		' The remaining slots need no lookup: each flag and path pair is read and shown as stored.
		mDSDEnabled = RegistryKey.GetValue("ConfigDSDEnable", False)
		mDSDFilePath = RegistryKey.GetValue("ConfigDSDFile", String.Empty).ToString
		ShowFilePath(mDSDFilePath, Me.DSDTextBox, mDSDEnabled)

		mDMDEnabled = RegistryKey.GetValue("ConfigDMDEnable", False)
		mDMDFilePath = RegistryKey.GetValue("ConfigDMDFile", String.Empty).ToString
		ShowFilePath(mDMDFilePath, Me.DMDTextBox, mDMDEnabled)

		mDGDEnabled = RegistryKey.GetValue("ConfigDGDEnable", False)
		mDGDFilePath = RegistryKey.GetValue("ConfigDGDFile", String.Empty).ToString
		ShowFilePath(mDGDFilePath, Me.DGDTextBox, mDGDEnabled)

		mGTMEnabled = RegistryKey.GetValue("ConfigGTMEnable", False)
		mGTMFilePath = RegistryKey.GetValue("ConfigGTMFile", String.Empty).ToString
		ShowFilePath(mGTMFilePath, Me.GTMTextBox, mGTMEnabled)

		mHEXEnabled = RegistryKey.GetValue("ConfigHEXEnable", False)
		mHEXFilePath = RegistryKey.GetValue("ConfigHEXFile", String.Empty).ToString
		ShowFilePath(mHEXFilePath, Me.HEXTextBox, mHEXEnabled)

        mDATEnabled = RegistryKey.GetValue("ConfigDATEnable", False)
        mDATFilePath = RegistryKey.GetValue("ConfigDATFile", String.Empty).ToString
        ShowFilePath(mDATFilePath, Me.DATTextBox, mDATEnabled)

        mMBCEnabled = RegistryKey.GetValue("ConfigMBCEnable", False)
        mMBCFilePath = RegistryKey.GetValue("ConfigMBCFile", String.Empty).ToString
        ShowFilePath(mMBCFilePath, Me.MBCTextBox, mMBCEnabled)

		RegistryKey.Close()

	End Sub

	Private Sub SaveRegistry()

		Dim RegistryKey As RegistryKey

		' All sixteen values are written, including paths of disabled slots, so a cleared slot
		' still remembers its last location on the next run.
		If Not mRegistryKeyName Is Nothing Then
			RegistryKey = Registry.CurrentUser.CreateSubKey(mRegistryKeyName)
			If Not RegistryKey Is Nothing Then
				RegistryKey.SetValue("ConfigS19Enable", mS19Enabled)
				RegistryKey.SetValue("ConfigS19File", mS19FilePath)

				RegistryKey.SetValue("ConfigDSDEnable", mDSDEnabled)
				RegistryKey.SetValue("ConfigDSDFile", mDSDFilePath)

				RegistryKey.SetValue("ConfigDMDEnable", mDMDEnabled)
				RegistryKey.SetValue("ConfigDMDFile", mDMDFilePath)

				RegistryKey.SetValue("ConfigDGDEnable", mDGDEnabled)
				RegistryKey.SetValue("ConfigDGDFile", mDGDFilePath)

				RegistryKey.SetValue("ConfigGTMEnable", mGTMEnabled)
				RegistryKey.SetValue("ConfigGTMFile", mGTMFilePath)

				RegistryKey.SetValue("ConfigHEXEnable", mHEXEnabled)
				RegistryKey.SetValue("ConfigHEXFile", mHEXFilePath)

				RegistryKey.SetValue("ConfigDATEnable", mDATEnabled)
				RegistryKey.SetValue("ConfigDATFile", mDATFilePath)

				RegistryKey.SetValue("ConfigMBCEnable", mMBCEnabled)
                RegistryKey.SetValue("ConfigMBCFile", mMBCFilePath)

                RegistryKey.Close()
			End If
		End If

	End Sub

	''' <summary>
	''' May return a directory ending in "\" rather than a file; the caller must resolve it to a
	''' file itself.
	''' </summary>
	Public ReadOnly Property S19FilePath() As String
		Get
			If mS19Enabled Then
				Return mS19FilePath
			Else
				Return Nothing
			End If
		End Get
	End Property

	''' <summary>
	''' When the slot is disabled the getter falls off the end, which returns Nothing for a String;
	''' the other path properties below behave the same way.
	''' </summary>
	Public ReadOnly Property DSDFilePath() As String
		Get
			If mDSDEnabled Then
				Return mDSDFilePath
			End If
		End Get
	End Property

	Public ReadOnly Property DMDFilePath() As String
		Get
			If mDMDEnabled Then
				Return mDMDFilePath
			End If
		End Get
	End Property

	Public ReadOnly Property DGDFilePath() As String
		Get
			If mDGDEnabled Then
				Return mDGDFilePath
			End If
		End Get
	End Property

	Public ReadOnly Property GTMFilePath() As String
		Get
			If mGTMEnabled Then
				Return mGTMFilePath
			End If
		End Get
	End Property

	Public ReadOnly Property HEXFilePath() As String
		Get
			If mHEXEnabled Then
				Return mHEXFilePath
			End If
		End Get
	End Property

	''' <summary>
	''' May contain several full paths joined by "|" because this slot is browsed with multi-select.
	''' </summary>
	Public ReadOnly Property DATFilePath() As String
		Get
			If mDATEnabled Then
				Return mDATFilePath
			End If
		End Get
	End Property

    Public ReadOnly Property MBCFilePath() As String
        Get
            If mMBCEnabled Then
                Return mMBCFilePath
            End If
        End Get
    End Property

    ''' <summary>
    ''' Sets the S19 rule: a directory counts as enabled only if GetHighestVersions finds a match, a
    ''' file path is always enabled, and Nothing disables the slot without touching the stored path.
    ''' </summary>
    Private Sub SetS19FilePath(ByVal FilePath As String)
        Dim HighestVersions As String

        If (Not (FilePath Is Nothing)) Then
            mS19FilePath = FilePath

            If (FilePath.EndsWith("\")) Then                            ' directory path, auto-select files
                HighestVersions = CLoadConfigFiles.GetHighestVersions(FilePath)
                If (Not HighestVersions Is Nothing) Then            ' we found one that matches our hardware configuration
                    mS19Enabled = True
                    S19TextBox.Text = "auto select: " + HighestVersions
                Else
                    mS19Enabled = False
                    S19TextBox.Text = String.Empty
                End If
            Else
                mS19Enabled = True
                S19TextBox.Text = Path.GetFileName(FilePath)
            End If
        Else
            mS19Enabled = False
            S19TextBox.Text = String.Empty
        End If
    End Sub

    Private Sub S19BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S19BrowseButton.Click

        Dim DirPath As String
        Dim FilePath As String

        ' Yes browses for a folder, No for a single file, and Cancel changes nothing.
        Select Case MessageBox.Show( _
        "Automatically select the firmware file with the highest" + vbCr + _
        "version appropriate for the terminal hardware revision?" + vbCr + vbCr + _
        """Yes"" to select a directory containing firmware files" + vbCr + _
        """No"" to select a specific firmware file", _
        "DMR Firmware File", MessageBoxButtons.YesNoCancel, _
        MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            Case DialogResult.Yes
                ' GetDirPath always returns a path ending in "\", so SetS19FilePath treats the
                ' result as a directory and runs the auto-select lookup.
                DirPath = GetDirPath(mS19FilePath, _
                "Select the folder containing DMR firmware files (*.S19)." + vbCr + _
                "The firmware file with the highest version appropriate for the terminal hardware revision will be used.")
                ' Cancelling the folder dialog leaves the current choice unchanged.
                If DirPath IsNot Nothing Then SetS19FilePath(DirPath)
            Case DialogResult.No
                ' If the current S19 path is a directory, GetFilePath opens the dialog inside it
                ' instead of preselecting a file.
                FilePath = GetFilePath("DMR/SureLinx Firmware files (*.s19)|*.s19", mS19FilePath)
                If FilePath IsNot Nothing Then SetS19FilePath(FilePath)
        End Select
    End Sub

	Private Sub DSDBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DSDBrowseButton.Click
        Dim FilePath As String

		' GetFilePath returns Nothing on cancel, so the current choice is kept; picking a file
		' always turns the slot on.
		FilePath = GetFilePath("Script Designer files (*.dsd)|*.dsd", mDSDFilePath)

		If Not FilePath Is Nothing Then
			mDSDFilePath = FilePath
			mDSDEnabled = True
			ShowFilePath(mDSDFilePath, Me.DSDTextBox, mDSDEnabled)
		End If

	End Sub

	Private Sub DMDBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DMDBrowseButton.Click
        Dim FilePath As String

		FilePath = GetFilePath("Message Designer files (*.dmd)|*.dmd", mDMDFilePath)

		If Not FilePath Is Nothing Then
			mDMDFilePath = FilePath
			mDMDEnabled = True
			ShowFilePath(mDMDFilePath, Me.DMDTextBox, mDMDEnabled)
		End If

	End Sub

	Private Sub DGDBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGDBrowseButton.Click
        Dim FilePath As String

		FilePath = GetFilePath("Geofence Designer files (*.dgd)|*.dgd", mDGDFilePath)

		If Not FilePath Is Nothing Then
			mDGDFilePath = FilePath
			mDGDEnabled = True
			ShowFilePath(mDGDFilePath, Me.DGDTextBox, mDGDEnabled)
		End If

	End Sub

	Private Sub GTMBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GTMBrowseButton.Click
        Dim FilePath As String

		FilePath = GetFilePath("SureLinx GTM Configuration files (*.gtm)|*.gtm", mGTMFilePath)

		If Not FilePath Is Nothing Then
			mGTMFilePath = FilePath
			mGTMEnabled = True
			ShowFilePath(mGTMFilePath, Me.GTMTextBox, mGTMEnabled)
		End If

	End Sub

	Private Sub HEXBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HEXBrowseButton.Click
        Dim FilePath As String

		FilePath = GetFilePath("Application Controller Load files (*.hex; *.bin)|*.hex;*.bin", mHEXFilePath)

		If Not FilePath Is Nothing Then
			mHEXFilePath = FilePath
			mHEXEnabled = True
			ShowFilePath(mHEXFilePath, Me.HEXTextBox, mHEXEnabled)
		End If

	End Sub

	Private Sub DATBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DATBrowseButton.Click

        Dim FilePath As String

        ' Multi-select is on here, so the result may be several paths joined by "|", which
        ' ShowFilePath splits for display.
        FilePath = GetFilePath("Application Controller Data files (*.dat)|*.dat", mDATFilePath, True)

		If Not FilePath Is Nothing Then
			mDATFilePath = FilePath
			mDATEnabled = True
			ShowFilePath(mDATFilePath, Me.DATTextBox, mDATEnabled)
        End If

    End Sub

    Private Sub MBCBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MBCBrowseButton.Click

        Dim FilePath As String

        ' Also multi-select, so the path may be a "|" list in the same form as the DAT slot.
        FilePath = GetFilePath("Modbus Configuration files (*.mbc)|*.mbc", mMBCFilePath, True)

        If Not FilePath Is Nothing Then
            mMBCFilePath = FilePath
            mMBCEnabled = True
            ShowFilePath(mMBCFilePath, Me.MBCTextBox, mMBCEnabled)
        End If

    End Sub

	''' <summary>
	''' Only the flag is cleared, so the text box empties while the old path stays as the next
	''' dialog's start point and is still saved.
	''' </summary>
	Private Sub S19ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S19ClearButton.Click
		mS19Enabled = False
        ShowFilePath(mS19FilePath, Me.S19TextBox, mS19Enabled)
	End Sub

	Private Sub DSDClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DSDClearButton.Click
		mDSDEnabled = False
		ShowFilePath(mDSDFilePath, Me.DSDTextBox, mDSDEnabled)
	End Sub

	Private Sub DMDClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DMDClearButton.Click
		mDMDEnabled = False
		ShowFilePath(mDMDFilePath, Me.DMDTextBox, mDMDEnabled)
	End Sub

	Private Sub DGDClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGDClearButton.Click
		mDGDEnabled = False
		ShowFilePath(mDGDFilePath, Me.DGDTextBox, mDGDEnabled)
	End Sub

	Private Sub GTMClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GTMClearButton.Click
		mGTMEnabled = False
		ShowFilePath(mGTMFilePath, Me.GTMTextBox, mGTMEnabled)
	End Sub

	Private Sub HEXClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HEXClearButton.Click
		mHEXEnabled = False
		ShowFilePath(mHEXFilePath, Me.HEXTextBox, mHEXEnabled)
	End Sub

	Private Sub DATClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DATClearButton.Click
		mDATEnabled = False
		ShowFilePath(mDATFilePath, Me.DATTextBox, mDATEnabled)
	End Sub

    Private Sub MBCClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MBCClearButton.Click
        mMBCEnabled = False
        ShowFilePath(mMBCFilePath, Me.MBCTextBox, mMBCEnabled)
    End Sub

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled, because the function then reaches its end
    ''' without a Return.
    ''' </summary>
    Private Function GetFilePath(ByVal Filter As String, ByVal PreviousPath As String, Optional ByVal Multiple As Boolean = False) As String

        Dim OpenFileDialog As OpenFileDialog

        OpenFileDialog = New OpenFileDialog

        OpenFileDialog.Multiselect = Multiple

        ' A previous value ending in "\" sets the start folder, and a single file is preselected;
        ' a "|" list is skipped because it is not one file name.
        If Not PreviousPath Is Nothing Then
            If PreviousPath.EndsWith("\") Then
                OpenFileDialog.InitialDirectory = PreviousPath
            ElseIf PreviousPath.IndexOf("|"c) = -1 Then
                OpenFileDialog.FileName = PreviousPath
            End If
        End If

        OpenFileDialog.Filter = Filter

        If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            If Multiple Then
                ' For example, selecting "C:\a\x.dat" and "C:\a\y.dat" returns
                ' "C:\a\x.dat|C:\a\y.dat".
                Return String.Join("|", OpenFileDialog.FileNames)
            Else
                Return OpenFileDialog.FileName
            End If
        End If

    End Function

	''' <summary>
	''' Same dialog handling as the other overload, but it builds the filter from a description and
	''' an extension.
	''' </summary>
	Private Function GetFilePath(ByVal Description As String, ByVal Extension As String, ByVal PreviousPath As String, Optional ByVal Multiple As Boolean = False) As String

		Dim OpenFileDialog As OpenFileDialog

		OpenFileDialog = New OpenFileDialog

        OpenFileDialog.Multiselect = Multiple

		If Not PreviousPath Is Nothing Then
            If PreviousPath.EndsWith("\") Then
                OpenFileDialog.InitialDirectory = PreviousPath
            ElseIf PreviousPath.IndexOf("|"c) = -1 Then
                OpenFileDialog.FileName = PreviousPath
            End If
		End If

		' For example, ("Script Designer", "dsd") gives "Script Designer files (*.dsd)|*.dsd".
		OpenFileDialog.Filter = String.Format("{0} files (*.{1})|*.{1}", Description, Extension)

		If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            If Multiple Then
                Return String.Join("|", OpenFileDialog.FileNames)
            Else
                Return OpenFileDialog.FileName
            End If
        End If

    End Function

	Private Function GetDirPath(ByVal PreviousPath As String, ByVal Description As String) As String

		Dim FolderBrowserDialog As FolderBrowserDialog

		FolderBrowserDialog = New FolderBrowserDialog

		FolderBrowserDialog.ShowNewFolderButton = False
		FolderBrowserDialog.Description = Description

		' A file path is reduced to its folder so the browser opens next to the previous file.
		If Not String.IsNullOrEmpty(PreviousPath) Then
			If PreviousPath.EndsWith("\") Then
				FolderBrowserDialog.SelectedPath = PreviousPath
			Else
				FolderBrowserDialog.SelectedPath = Path.GetDirectoryName(PreviousPath)
			End If
		End If

		If FolderBrowserDialog.ShowDialog(Me) = DialogResult.OK Then
			' The trailing "\" must be added, because LoadRegistry and SetS19FilePath decide on
			' directory mode by that suffix; "C:\fw" becomes "C:\fw\", while "C:\" is returned as
			' it is. Cancel returns Nothing.
			If FolderBrowserDialog.SelectedPath.EndsWith("\") Then
				Return FolderBrowserDialog.SelectedPath
			Else
				Return FolderBrowserDialog.SelectedPath + "\"
			End If
		End If

	End Function

    ''' <summary>
    ''' Shows only file names, never full paths. When Enabled is True, FilePath must not be Nothing,
    ''' because IndexOf is called on it.
    ''' </summary>
    Private Sub ShowFilePath(ByVal FilePath As String, ByVal FileTextBox As TextBox, ByVal Enabled As Boolean)

        Dim DisplayString As String
        Dim Files() As String
        Dim File As String

        If Enabled Then
            If FilePath.IndexOf("|"c) = -1 Then
                FileTextBox.Text = Path.GetFileName(FilePath)
            Else
                ' Static keeps one delimiter array for the life of the form instead of building a
                ' new one on each call.
                Static Delimiter() As Char = {"|"c}
                Files = FilePath.Split(Delimiter)
                DisplayString = ""
                ' For example, "C:\a\x.dat|C:\a\y.dat" is shown as "x.dat; y.dat".
                For Each File In Files
                    If DisplayString.Length > 0 Then
                        DisplayString += "; "
                    End If
                    DisplayString += Path.GetFileName(File)
                Next
                FileTextBox.Text = DisplayString
            End If
        Else
            ' A disabled slot always shows an empty box, whatever path is stored.
            FileTextBox.Text = String.Empty
        End If

    End Sub

End Class
