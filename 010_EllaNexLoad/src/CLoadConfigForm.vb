' Lets the user pick the files for a load: one S19 firmware file or a firmware folder, plus
' script, message, geofence, GTM, controller load, controller data, Modbus and MDT configuration
' files. The choices are remembered under a current-user registry key. Each kind of file has a
' path field and an enabled flag. The browse handlers set both, the clear handlers only drop the
' flag, and the read-only path properties hand out the path only while the flag is set. A caller
' sets RegistryKeyName, optionally FirmwareDirectory, then calls Initialize to read the saved
' values into the fields and text boxes; pressing OK writes every field back and hides the form. A
' path ending in "\" marks an S19 folder whose text box shows an auto-selected result, and several
' files chosen at once are kept as one string joined with "|".
Imports Microsoft.Win32
Imports System.IO

#Region " CLoadConfigForm Class "
Public Class CLoadConfigForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region " Event Handling "
    ''' <summary>
    ''' Only this handler persists the choices. DialogResult is set first, then SaveRegistry writes
    ''' every path and flag, including paths whose flag is off, before the form hides itself.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        SaveRegistry()
        Me.Hide()
    End Sub
#End Region

#Region " Initialization "
    ''' <summary>
    ''' Name of the subkey under HKEY_CURRENT_USER. While it is Nothing, both LoadRegistry and
    ''' SaveRegistry return at once, so the form neither reads nor writes settings.
    ''' </summary>
    Private mRegistryKeyName As String

    Public Property RegistryKeyName() As String
        Get
            Return mRegistryKeyName
        End Get
        Set(ByVal Value As String)
            mRegistryKeyName = Value
        End Set
    End Property

    ''' <summary>
    ''' Fallback S19 location, used by LoadRegistry only when no S19 path has been saved. With a
    ''' trailing "\" it is treated as a folder for automatic selection.
    ''' </summary>
    Private mFirmwareDirectory As String

    Public Property FirmwareDirectory() As String
        Get
            Return mFirmwareDirectory
        End Get
        Set(ByVal Value As String)
            mFirmwareDirectory = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be called after RegistryKeyName, and FirmwareDirectory if used, are set, because both
    ''' are read only here. It fills the fields and text boxes from the registry.
    ''' </summary>
    Public Sub Initialize()

        LoadRegistry()

    End Sub
#End Region

#Region " Registry Data "
    Private Sub LoadRegistry()
        If mRegistryKeyName Is Nothing Then Return
        ' CreateSubKey opens the key or creates an empty one. On a first run there are no values,
        ' so every GetValue falls back to its default: empty paths and False flags.
        Dim registryApp As RegistryKey = Registry.CurrentUser.CreateSubKey(mRegistryKeyName)
        ' Load Application Settings
        ' S19
        mS19Enabled = CType(registryApp.GetValue("ConfigS19Enable", False), Boolean)
        ' The flag read just above comes back from the text that SetValue stored, and CType turns
        ' it back into a Boolean. The path defaults to an empty string, never Nothing.
        mS19FilePath = registryApp.GetValue("ConfigS19File", String.Empty).ToString
        ' With no saved S19 path, FirmwareDirectory takes its place. For example,
        ' FirmwareDirectory "C:\Fw\" makes the entry a folder for automatic selection, subject to
        ' the saved flag.
        If mS19FilePath.Length = 0 AndAlso Not mFirmwareDirectory Is Nothing Then
            mS19FilePath = mFirmwareDirectory
        End If
        ' SetS19FilePath can switch the flag off again: a saved folder for which
        ' GetHighestVersions returns Nothing comes out disabled. Passing Nothing keeps
        ' mS19FilePath, so the saved path survives while the entry is disabled.
        If mS19Enabled Then
            SetS19FilePath(mS19FilePath)
        Else
            SetS19FilePath(Nothing)
        End If

        ' The text box is set again from the final flag. For a folder, GetHighestVersions is
        ' called a second time and its result follows the "auto select: " prefix; a disabled
        ' folder shows an empty box.
        If mS19FilePath.EndsWith("\"c) Then
            If mS19Enabled Then
                S19TextBox.Text = "auto select: " & CLoadConfigFiles.GetHighestVersions(mS19FilePath)
            Else
                S19TextBox.Text = String.Empty
            End If
        Else
            ShowFilePath(mS19FilePath, S19TextBox, mS19Enabled)
        End If

        ' DSD
        mDSDFilePath = registryApp.GetValue("ConfigDSDFile", String.Empty).ToString
        ' A saved flag counts only if the file still exists. An empty path fails File.Exists, so
        ' Enable "True" with File "" loads as disabled. The path is kept either way, and the same
        ' holds for the single-file entries below.
        mDSDEnabled = CType(registryApp.GetValue("ConfigDSDEnable", False), Boolean) AndAlso _
            File.Exists(mDSDFilePath)
        ' ShowFilePath blanks the box for a disabled entry, so a missing file shows as empty even
        ' though its path is remembered.
        ShowFilePath(mDSDFilePath, DSDTextBox, mDSDEnabled)

        ' DMD
        mDMDFilePath = registryApp.GetValue("ConfigDMDFile", String.Empty).ToString
        mDMDEnabled = CType(registryApp.GetValue("ConfigDMDEnable", False), Boolean) AndAlso _
            File.Exists(mDMDFilePath)
        ShowFilePath(mDMDFilePath, DMDTextBox, mDMDEnabled)

        ' DGD
        mDGDFilePath = registryApp.GetValue("ConfigDGDFile", String.Empty).ToString
        mDGDEnabled = CType(registryApp.GetValue("ConfigDGDEnable", False), Boolean) AndAlso _
            File.Exists(mDGDFilePath)
        ShowFilePath(mDGDFilePath, DGDTextBox, mDGDEnabled)

        ' Load GTM Configuration file name
        mGTMFilePath = registryApp.GetValue("ConfigGTMFile", String.Empty).ToString
        mGTMEnabled = CType(registryApp.GetValue("ConfigGTMEnable", False), Boolean) AndAlso _
            File.Exists(mGTMFilePath)
        ShowFilePath(mGTMFilePath, GTMTextBox, mGTMEnabled)

        ' Load HEX Firmware firmware name
        mHEXFilePath = registryApp.GetValue("ConfigHEXFile", String.Empty).ToString
        mHEXEnabled = CType(registryApp.GetValue("ConfigHEXEnable", False), Boolean) AndAlso _
            File.Exists(mHEXFilePath)
        ShowFilePath(mHEXFilePath, HEXTextBox, mHEXEnabled)

        ' Load DAT Firmware firmware name
        mDATFilePath = registryApp.GetValue("ConfigDATFile", String.Empty).ToString
        ' The path is split on "|" and every listed file must exist. "C:\a.dat|C:\b.dat" is
        ' disabled if either file is gone, and an empty path splits into one empty entry that
        ' fails File.Exists. MBC and MDC below follow the same rule.
        mDATEnabled = CType(registryApp.GetValue("ConfigDATEnable", False), Boolean) AndAlso _
            Array.TrueForAll(mDATFilePath.Split("|"c), AddressOf File.Exists)
        ShowFilePath(mDATFilePath, DATTextBox, mDATEnabled)

        ' Load MBC firmware name
        mMBCFilePath = registryApp.GetValue("ConfigMBCFile", String.Empty).ToString
        mMBCEnabled = CType(registryApp.GetValue("ConfigMBCEnable", False), Boolean) AndAlso _
            Array.TrueForAll(mMBCFilePath.Split("|"c), AddressOf File.Exists)
        ShowFilePath(mMBCFilePath, MBCTextBox, mMBCEnabled)

        ' Load MDC firmware name
        mMDCFilePath = registryApp.GetValue("ConfigMDCFile", String.Empty).ToString
        mMDCEnabled = CType(registryApp.GetValue("ConfigMDCEnable", False), Boolean) AndAlso _
            Array.TrueForAll(mMDCFilePath.Split("|"c), AddressOf File.Exists)
        ShowFilePath(mMDCFilePath, MDCTextBox, mMDCEnabled)

        registryApp.Close()
    End Sub

    ''' <summary>
    ''' Writes all nine path and flag pairs, including paths whose flag is off. What LoadRegistry
    ''' reads back therefore restores both the choice and the last location. Boolean flags are
    ''' stored as their text.
    ''' </summary>
    Private Sub SaveRegistry()
        If mRegistryKeyName Is Nothing Then Return
        Dim registryApp As RegistryKey = Registry.CurrentUser.CreateSubKey(mRegistryKeyName)
        ' Create or add data to the file registryApp
        If Not registryApp Is Nothing Then
            registryApp.SetValue("ConfigS19Enable", mS19Enabled)
            registryApp.SetValue("ConfigS19File", mS19FilePath)
            registryApp.SetValue("ConfigDSDEnable", mDSDEnabled)
            registryApp.SetValue("ConfigDSDFile", mDSDFilePath)
            registryApp.SetValue("ConfigDMDEnable", mDMDEnabled)
            registryApp.SetValue("ConfigDMDFile", mDMDFilePath)
            registryApp.SetValue("ConfigDGDEnable", mDGDEnabled)
            registryApp.SetValue("ConfigDGDFile", mDGDFilePath)
            registryApp.SetValue("ConfigGTMEnable", mGTMEnabled)
            registryApp.SetValue("ConfigGTMFile", mGTMFilePath)
            registryApp.SetValue("ConfigHEXEnable", mHEXEnabled)
            registryApp.SetValue("ConfigHEXFile", mHEXFilePath)
            registryApp.SetValue("ConfigDATEnable", mDATEnabled)
            registryApp.SetValue("ConfigDATFile", mDATFilePath)
            registryApp.SetValue("ConfigMBCEnable", mMBCEnabled)
            registryApp.SetValue("ConfigMBCFile", mMBCFilePath)
            registryApp.SetValue("ConfigMDCEnable", mMDCEnabled)
            registryApp.SetValue("ConfigMDCFile", mMDCFilePath)

            registryApp.Close()
        End If
    End Sub

#End Region

#Region " File Name Data "
    ''' <summary>
    ''' Last chosen path for each kind of file. DAT, MBC and MDC may hold a "|"-joined list, and S19
    ''' holds either a file or a folder ending in "\". Clearing leaves these untouched.
    ''' </summary>
    Private mS19FilePath As String
    Private mDSDFilePath As String
    Private mDMDFilePath As String
    Private mDGDFilePath As String
    Private mGTMFilePath As String
    Private mHEXFilePath As String
    Private mDATFilePath As String
    Private mMBCFilePath As String
    Private mMDCFilePath As String

    ''' <summary>
    ''' Whether each path is in use. These flags decide what the path properties return and what the
    ''' text boxes show.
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
    Private mMDCEnabled As Boolean

    ''' <summary>
    ''' Returns Nothing, not an empty string, while disabled, so callers test for Nothing; every
    ''' path property below follows the same pattern. For S19 the value may be a folder ending in
    ''' "\".
    ''' </summary>
    Public ReadOnly Property S19FilePath() As String
        Get
            If mS19Enabled Then
                Return mS19FilePath
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property DSDFilePath() As String
        Get
            If mDSDEnabled Then
                Return mDSDFilePath
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property DMDFilePath() As String
        Get
            If mDMDEnabled Then
                Return mDMDFilePath
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property DGDFilePath() As String
        Get
            If mDGDEnabled Then
                Return mDGDFilePath
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property GTMFilePath() As String
        Get
            If mGTMEnabled Then
                Return mGTMFilePath
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property HEXFilePath() As String
        Get
            If mHEXEnabled Then
                Return mHEXFilePath
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' When enabled, holds one or more full paths joined with "|". MBCFilePath and MDCFilePath use
    ''' the same format.
    ''' </summary>
    Public ReadOnly Property DATFilePath() As String
        Get
            If mDATEnabled Then
                Return mDATFilePath
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property MBCFilePath() As String
        Get
            If mMBCEnabled Then
                Return mMBCFilePath
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property MDCFilePath() As String
        Get
            If mMDCEnabled Then
                Return mMDCFilePath
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Applies a new S19 choice and updates its text box. A path ending in "\" is a folder, enabled
    ''' only if GetHighestVersions returns something for it, which is shown after "auto select: ".
    ''' Any other path is taken as a file and enabled outright. Nothing disables the entry but
    ''' leaves mS19FilePath as it was.
    ''' </summary>
    Private Sub SetS19FilePath(ByVal FilePath As String)

        If FilePath IsNot Nothing Then

            mS19FilePath = FilePath
            If FilePath.EndsWith("\"c) Then
                Dim highestVersions As String = CLoadConfigFiles.GetHighestVersions(FilePath)
                If highestVersions IsNot Nothing Then
                    mS19Enabled = True
                    S19TextBox.Text = "auto select: " & highestVersions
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

    ''' <summary>
    ''' Yes picks a folder for automatic selection, No picks one file, and Cancel, here or in the
    ''' dialog that follows, changes nothing.
    ''' </summary>
    Private Sub S19BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S19BrowseButton.Click

        Select Case MessageBox.Show("Automatically select the firmware file with the highest" & vbCr & _
                "version appropriate for the terminal hardware revision?" & vbCr & vbCr & _
                """Yes"" to select a directory containing firmware files" & vbCr & _
                """No"" to select a specific firmware file", "Firmware File", _
                MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            Case System.Windows.Forms.DialogResult.Yes
                ' GetDirPath starts at the previous folder, or at the folder of a previously
                ' chosen file. It returns a path ending in "\", and that trailing separator is
                ' what makes SetS19FilePath treat it as a folder.
                Dim dirPath As String = GetDirPath(mS19FilePath, "Select the folder containing firmware files (*.S19)." & vbCr & _
                    "The firmware file with the highest version appropriate for the terminal hardware revision will be used.")
                If dirPath IsNot Nothing Then SetS19FilePath(dirPath)

            Case System.Windows.Forms.DialogResult.No
                ' A file chosen here replaces any saved folder, so the entry is no longer
                ' auto-selected.
                Dim filePath As String = GetFilePath("DMR/SureLinx Firmware files (*.s19)|*.s19", mS19FilePath)
                If filePath IsNot Nothing Then SetS19FilePath(filePath)

        End Select

    End Sub

    ''' <summary>
    ''' Choosing a file enables the entry at once, while Cancel leaves both path and flag unchanged.
    ''' The other single-file browse handlers work the same way.
    ''' </summary>
    Private Sub DSDBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DSDBrowseButton.Click
        ' Display the dialog box for the Script Designer file
        Dim filePath As String = GetFilePath("Script Designer files (*.dsd)|*.dsd;*.dsdz", mDSDFilePath)
        If filePath IsNot Nothing Then
            mDSDFilePath = filePath
            mDSDEnabled = True
            ShowFilePath(mDSDFilePath, DSDTextBox, mDSDEnabled)
        End If

    End Sub

    Private Sub DMDBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DMDBrowseButton.Click
        ' Display the dialog box for the Message Designer file
        Dim filePath As String = GetFilePath("Message Designer files (*.dmd)|*.dmd;*.dmdz", mDMDFilePath)
        If filePath IsNot Nothing Then
            mDMDFilePath = filePath
            mDMDEnabled = True
            ShowFilePath(mDMDFilePath, DMDTextBox, mDMDEnabled)
        End If
    End Sub

    Private Sub DGDBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGDBrowseButton.Click
        ' Display the dialog box for the Geofence Designer file
        Dim filePath As String = GetFilePath("Geofence Designer files (*.dgd)|*.dgd;*.dgdz", mDGDFilePath)
        If filePath IsNot Nothing Then
            mDGDFilePath = filePath
            mDGDEnabled = True
            ShowFilePath(mDGDFilePath, DGDTextBox, mDGDEnabled)
        End If
    End Sub

    Private Sub GTMBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GTMBrowseButton.Click

        ' Display the dialog box for the GTM Configuration file
        Dim filePath As String = GetFilePath("SureLinx GTM Configuration files (*.gtm)|*.gtm;*.gtmz", mGTMFilePath)
        If filePath IsNot Nothing Then
            mGTMFilePath = filePath
            mGTMEnabled = True
            ShowFilePath(mGTMFilePath, GTMTextBox, mGTMEnabled)
        End If

    End Sub

    Private Sub HEXBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HEXBrowseButton.Click

        ' Display the dialog box for the Application Controller Load file
        Dim filePath As String = GetFilePath("Application Controller Load files (*.hex; *.bin)|*.hex;*.bin", mHEXFilePath)
        If filePath IsNot Nothing Then
            mHEXFilePath = filePath
            mHEXEnabled = True
            ShowFilePath(mHEXFilePath, HEXTextBox, mHEXEnabled)
        End If

    End Sub

    ''' <summary>
    ''' Multiple selection is on, so the result is every chosen file joined with "|". Two files give
    ''' "C:\x\a.dat|C:\x\b.dat". The MBC and MDC handlers do the same.
    ''' </summary>
    Private Sub DATBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DATBrowseButton.Click

        ' Display the dialog box for the Application Controller Data files
        Dim filePath As String = GetFilePath("Application Controller Data files (*.dat)|*.dat", mDATFilePath, True)
        If filePath IsNot Nothing Then
            mDATFilePath = filePath
            mDATEnabled = True
            ShowFilePath(mDATFilePath, DATTextBox, mDATEnabled)
        End If

    End Sub

    Private Sub MBCBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MBCBrowseButton.Click

        ' Display the dialog box for the Modbus Configuration file
        Dim filePath As String = GetFilePath("Modbus Configuration files (*.mbc)|*.mbc;*.mbcz", mMBCFilePath, True)
        If filePath IsNot Nothing Then
            mMBCFilePath = filePath
            mMBCEnabled = True
            ShowFilePath(mMBCFilePath, MBCTextBox, mMBCEnabled)
        End If

    End Sub

    Private Sub MDCBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDCBrowseButton.Click
        ' Display the dialog box for the MDT Configuration file
        Dim filePath As String = GetFilePath("MDT Configuration files (*.mdc)|*.mdc;*.mdcz", mMDCFilePath, True)
        If filePath IsNot Nothing Then
            mMDCFilePath = filePath
            mMDCEnabled = True
            ShowFilePath(mMDCFilePath, MDCTextBox, mMDCEnabled)
        End If
    End Sub

    ''' <summary>
    ''' Clearing only drops the flag and blanks the text box. The path stays, so the next browse
    ''' dialog starts there and SaveRegistry still writes it.
    ''' </summary>
    Private Sub S19ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S19ClearButton.Click
        mS19Enabled = False
        ShowFilePath(mS19FilePath, S19TextBox, mS19Enabled)
    End Sub

    Private Sub DSDClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DSDClearButton.Click
        mDSDEnabled = False
        ShowFilePath(mDSDFilePath, DSDTextBox, mDSDEnabled)
    End Sub

    Private Sub DMDClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DMDClearButton.Click
        mDMDEnabled = False
        ShowFilePath(mDMDFilePath, DMDTextBox, mDMDEnabled)
    End Sub

    Private Sub DGDClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGDClearButton.Click
        mDGDEnabled = False
        ShowFilePath(mDGDFilePath, DGDTextBox, mDGDEnabled)
    End Sub

    Private Sub GTMClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GTMClearButton.Click
        mGTMEnabled = False
        ShowFilePath(mGTMFilePath, GTMTextBox, mGTMEnabled)
    End Sub

    Private Sub HEXClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HEXClearButton.Click
        mHEXEnabled = False
        ShowFilePath(mHEXFilePath, HEXTextBox, mHEXEnabled)
    End Sub

    Private Sub DATClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DATClearButton.Click
        mDATEnabled = False
        ShowFilePath(mDATFilePath, DATTextBox, mDATEnabled)
    End Sub

    Private Sub MBCClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MBCClearButton.Click
        mMBCEnabled = False
        ShowFilePath(mMBCFilePath, MBCTextBox, mMBCEnabled)
    End Sub

    Private Sub MDCClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDCClearButton.Click
        mMDCEnabled = False
        ShowFilePath(mMDCFilePath, MDCTextBox, mMDCEnabled)
    End Sub

    ''' <summary>
    ''' PreviousPath is the previous choice. A trailing "\" opens that folder, and a
    ''' single file path preselects that file. A "|"-joined list cannot be a file name, so it is
    ''' ignored. Returns Nothing on cancel.
    ''' </summary>
    Private Function GetFilePath(ByVal Filter As String, ByVal PreviousPath As String, Optional ByVal Multiple As Boolean = False) As String
        Dim dlg As OpenFileDialog = New OpenFileDialog
        dlg.Multiselect = Multiple
        If PreviousPath IsNot Nothing Then
            If PreviousPath.EndsWith("\") Then
                dlg.InitialDirectory = PreviousPath
            ElseIf PreviousPath.IndexOf("|"c) = -1 Then
                ' Setting FileName to the previous file opens the dialog in that file's folder
                ' with its name filled in.
                dlg.FileName = PreviousPath
            End If
        End If
        dlg.Filter = Filter
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            If Multiple Then
                ' With Multiple on, FileNames holds every selection, joined with "|" so the whole
                ' set fits in one registry string and one path field.
                Return String.Join("|", dlg.FileNames)
            End If
            Return dlg.FileName
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Works like the overload above, but builds a single-extension filter. Description "Modbus
    ''' Configuration" with Extension "mbc" gives "Modbus Configuration files (*.mbc)|*.mbc".
    ''' </summary>
    Private Function GetFilePath(ByVal Description As String, ByVal Extension As String, ByVal PreviousPath As String, Optional ByVal Multiple As Boolean = False) As String
        Dim dlg As OpenFileDialog = New OpenFileDialog
        dlg.Multiselect = Multiple
        If PreviousPath IsNot Nothing Then
            If PreviousPath.EndsWith("\") Then
                dlg.InitialDirectory = PreviousPath
            ElseIf PreviousPath.IndexOf("|"c) = -1 Then
                dlg.FileName = PreviousPath
            End If
        End If
        dlg.Filter = String.Format("{0} files (*.{1})|*.{1}", Description, Extension)
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            If Multiple Then
                Return String.Join("|", dlg.FileNames)
            End If
            Return dlg.FileName
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the chosen folder with a trailing "\", or Nothing on cancel. The trailing separator
    ''' is how the rest of the form tells a folder from a file.
    ''' </summary>
    Private Function GetDirPath(ByVal PreviousPath As String, ByVal Description As String) As String
        Dim dialog As FolderBrowserDialog = New FolderBrowserDialog
        dialog.ShowNewFolderButton = False
        dialog.Description = Description
        ' An empty or missing previous path leaves the dialog at its default. A file path such as
        ' "C:\Fw\a.s19" starts it at "C:\Fw".
        If Not String.IsNullOrEmpty(PreviousPath) Then
            If PreviousPath.EndsWith("\"c) Then
                dialog.SelectedPath = PreviousPath
            Else
                dialog.SelectedPath = Path.GetDirectoryName(PreviousPath)
            End If
        End If
        If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' A drive root such as "C:\" already ends in "\" and is returned as it is. Any other
            ' folder gets a "\" appended.
            If dialog.SelectedPath.EndsWith("\"c) Then
                Return dialog.SelectedPath
            End If
            Return dialog.SelectedPath & "\"
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Shows only file names, never folders. One path gives its name, a list
    ''' "C:\x\a.dat|C:\y\b.dat" gives "a.dat; b.dat", and a disabled entry gives an empty box.
    ''' FilePath must not be Nothing when Enabled is True.
    ''' </summary>
    Private Sub ShowFilePath(ByVal FilePath As String, ByVal FileTextBox As TextBox, ByVal Enabled As Boolean)
        If Enabled Then
            If FilePath.IndexOf("|"c) = -1 Then
                FileTextBox.Text = Path.GetFileName(FilePath)
            Else
                ' Static keeps one delimiter array for later calls instead of building a new one
                ' each time.
                Static delimiter As Char() = New Char() {"|"c}
                Dim paths As String() = FilePath.Split(delimiter)
                Dim s As String = ""
                For Each pathPart As String In paths
                    If s.Length > 0 Then
                        s &= "; "
                    End If
                    s &= Path.GetFileName(pathPart)
                Next
                FileTextBox.Text = s
            End If
        Else
            FileTextBox.Text = String.Empty
        End If
    End Sub
#End Region

End Class
#End Region
