' Drives a Windows Forms station that loads configuration files onto a terminal over a serial
' port, runs hardware tests and logs each run. Options, translations, products and tests all come
' from sheets of an Excel workbook read through OleDb, and the registry keeps the chosen port,
' product, variant and window layout between sessions. StartInstall opens the port and starts a
' CLoadConfigFiles loader. The loader's events arrive on another thread and are passed to the UI
' thread by the ThreadSafe methods. When the loader reports the hardware, GetFiles picks the
' matching workbook row and queues its files and tests; checksum, file-state and test events then
' update the lists, and OnComplete ends the run and appends a CSV summary row.
Imports Microsoft.Win32
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Data.OleDb
Imports System.ComponentModel
Imports EllaNex.Load.CLoadConfigFiles
Imports EllaNex.Serial
Imports EllaNex.Load
Imports EllaNex.Utilities

''' <summary>
''' Holds both the UI and the whole install state; StartInstall resets the per-run fields below
''' before each install.
''' </summary>
Public Class TerminalInstallerForm

    ' startup constants
    Public Const REGKEY As String = "Software\EllaNex\TerminalInstaller"
    ''' <summary>
    ''' A relative path, so the workbook is looked up in the process's current directory; if it is
    ''' absent every query fails and, at startup, the form closes.
    ''' </summary>
    Public Const CONFIGFILENAME As String = "TerminalInstaller.cfx"
    ''' <summary>
    ''' Jet connection string for an Excel 97-2003 workbook. HDR=Yes takes the first row as column
    ''' names, which every query relies on, and IMEX=1 reads mixed-type columns as text; {0}
    ''' receives CONFIGFILENAME.
    ''' </summary>
    Public Const CONFIGCONNECTSTRING As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Extended Properties='Excel 8.0;HDR=Yes;IMEX=1'"
    ''' <summary>
    ''' Upper bound of mInstallFile, giving slots 0 to 6: slot 0 keeps the master checksum and slots
    ''' 1 to 6 the files of one product row, and WriteCSV writes the same number of column groups.
    ''' </summary>
    Public Const MAXINSTALLFILE As Integer = 6
    Public Const Release As Boolean = True

    ' error handling
    Private mStartupFailure As Boolean
    ''' <summary>
    ''' Guards SaveRegistry, so a form that closes before LoadRegistry has run does not overwrite
    ''' saved settings with designer defaults.
    ''' </summary>
    Private mRegistryLoaded As Boolean

    ' installation state
    Private Enum EIconState As Integer
        Idle
        Complete
        Warning
        Fail
        Progress
    End Enum
    ''' <summary>
    ''' Values double as indices into LargeImageList in SetInstallState, so their order must match
    ''' the images; Installing, at 4, is where AnimateProgressIcon starts its frames.
    ''' </summary>
    Private Enum EInstallState As Integer
        Idle
        Success
        Warning
        Failed
        Installing
    End Enum
    Private mInstallState As EInstallState
    ''' <summary>
    ''' Set by any checksum mismatch; together with mTestFail it turns a successful load into
    ''' Completed with warnings.
    ''' </summary>
    Private mInstallWarn As Boolean
    ''' <summary>
    ''' Set to True as soon as a test row is loaded and cleared only when every Required test
    ''' finishes Passed, so a test phase that never completes still counts as failed.
    ''' </summary>
    Private mTestFail As Boolean

    ' installation variable
    Private WithEvents mSerial As CSerial
    ''' <summary>
    ''' Created for each install in StartInstall and set to Nothing in StopInstall, which also
    ''' detaches its WithEvents handlers.
    ''' </summary>
    Private WithEvents mLoadConfigFiles As CLoadConfigFiles
    ''' <summary>
    ''' True between StartInstall and StopInstall; OnClosing asks for confirmation before quitting
    ''' while it is set.
    ''' </summary>
    Private mInstalling As Boolean
    ''' <summary>
    ''' StartInstall recreates slots 0 to MAXINSTALLFILE, so no entry is Nothing while an install
    ''' runs.
    ''' </summary>
    Private mInstallFile(MAXINSTALLFILE) As CInstallFile
    ''' <summary>
    ''' Per-file record filled from the product row and from checksum events, then written to the
    ''' summary CSV.
    ''' </summary>
    Private Class CInstallFile
        Public Filename As String
        ''' <summary>
        ''' Text taken from the workbook cell. A reported checksum matches if it occurs anywhere
        ''' inside it, so one cell can list several accepted values.
        ''' </summary>
        Public ExpectedChecksums As String
        ''' <summary>
        ''' Collects each reported checksum with a 0x prefix, joined by a vertical bar.
        ''' </summary>
        Public ActualChecksum As String
        Public Warning As Boolean
    End Class
    ''' <summary>
    ''' Identity of the current run, written as the first columns of the CSV row.
    ''' </summary>
    Private mISN As String
    Private mConfigVersion As String
    Private mProduct As String
    Private mVariant As String
    ''' <summary>
    ''' Stored as reported and written to the CSV as hex with at least two digits.
    ''' </summary>
    Private mHardwareVersion As Integer
    Private mModelCode As Integer

    ' event log
    Private mEventLog As CEventLog

    ' configuration data
    Private mOptionDataSet As Data.DataSet
    Private mTranslationDataSet As Data.DataSet

    ' install timers
    Private mInstallStartTime As Date

    ''' <summary>
    ''' Parsed from the words Disabled, Optional and Required in a test row; only Required tests
    ''' decide when testing is complete.
    ''' </summary>
    Public Enum ETestEnable As Integer
        Disabled
        [Optional]
        Required
    End Enum
    ''' <summary>
    ''' Per-test progress; UpdateTestState treats Idle and InProgress as unfinished.
    ''' </summary>
    Public Enum ETestState As Integer
        Idle
        InProgress
        Failed
        Passed
    End Enum
    ''' <summary>
    ''' Sets how each of the four line tests shows its values, taken from the Line n Type columns.
    ''' </summary>
    Public Enum ELineType As Integer
        Digital_Input
        Digital_Output
        Analog_Input
    End Enum

    ' test timer
    Private mTestStartTime As Date

    ' test configuration data
    Private mTestName As String
    ''' <summary>
    ''' Zero turns the timeout off; otherwise the timer fails any unfinished Required test once this
    ''' many seconds have passed.
    ''' </summary>
    Private mTestTimeoutSeconds As Integer
    ''' <summary>
    ''' Declared with an upper bound equal to the member count of ETest, so each array has one slot
    ''' more than there are tests; slots are indexed by the ETest value.
    ''' </summary>
    Private mTestEnable(System.Enum.GetValues(GetType(CLoadConfigFiles.ETest)).Length) As ETestEnable
    Private mTestState(System.Enum.GetValues(GetType(CLoadConfigFiles.ETest)).Length) As ETestState
    ''' <summary>
    ''' Four entries, one per line test, indexed by the test's offset from Line_1_Input.
    ''' </summary>
    Private mTestLineType(3) As ELineType
    Private mTestMessageState As Integer

    ' optional test requirements
    Private mTestDataSet As Data.DataSet
    ''' <summary>
    ''' Zero, which a missing or unreadable cell leaves behind, turns the voltage limits off; for
    ''' the satellite count and SNR it lets any non-negative reading pass.
    ''' </summary>
    Private mTestVoltageMinimum As Double
    Private mTestVoltageMaximum As Double
    Private mTestGpsMinSatellite As Integer
    Private mTestSatelliteMinSnr As Double

    ' bold seleection flags
    Private mRegularFont As Font
    Private mBoldFont As Font

    ''' <summary>
    ''' Win32 SendMessage, used only to scroll the log box to its last line.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32.dll" _
                            Alias "SendMessage" _
                            (ByVal hwnd As IntPtr, _
                             ByVal wMsg As Integer, _
                             ByVal wParam As Integer, _
                             ByVal lParam As Integer) _
                             As Integer
    ''' <summary>
    ''' Standard vertical-scroll message and its scroll-to-bottom code.
    ''' </summary>
    Private Const WM_VSCROLL As Integer = &H115
    Private Const SB_BOTTOM As Integer = 7

    ' sound event logging
    Public Const SND_SYNC As Integer = &H0
    Public Const SND_ASYNC As Integer = &H1
    Public Const SND_FILENAME As Integer = &H20000
    Public Const SND_RESOURCE As Integer = &H40004
    Public Declare Auto Function PlaySound Lib "winmm.dll" (ByVal name As String, ByVal hmod As Integer, ByVal flags As Integer) As Integer

    ''' <summary>
    ''' InitializeCustom must follow InitializeComponent because it translates the captions of
    ''' controls created there.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        InitializeCustom()

    End Sub

#Region " Form Events "

    ''' <summary>
    ''' Order matters here. The event log opens first so later text reaches the file, and ports and
    ''' products load before LoadRegistry so the saved selections can be found in the lists.
    ''' </summary>
    Private Sub TerminalInstallerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If mStartupFailure Then
            ' The constructor can't close the form, so a failed startup is finished here; Invoke
            ' runs Close on the UI thread.
            Me.Invoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        ' event log
        mEventLog = New CEventLog(GetOption("DetailLogFile"))

        ' initialization, read serial ports
        InitializePorts()

        ' load products
        GetProducts()

        ' load registry settings
        LoadRegistry()
        mRegistryLoaded = True

        ' application ready
        SetInstallState(EInstallState.Success, "Ready")

    End Sub

    ''' <summary>
    ''' Runs after the form has closed. The registry is saved only if it was loaded, so a failed
    ''' startup leaves stored settings untouched.
    ''' </summary>
    Private Sub TerminalInstallerForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' event log
        If mEventLog IsNot Nothing Then
            mEventLog.Close()
        End If

        ' save registry settings
        If mRegistryLoaded Then
            SaveRegistry()
        End If

    End Sub

    ''' <summary>
    ''' A confirmed quit aborts the running install before the form goes away; Cancel keeps both the
    ''' form and the install running.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' check if in the middle of an install
        If mInstalling Then
            If MessageBox.Show(Translate("An install is in progress.") + vbCr + Translate("Stop the install and quit?"), _
                               Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                AbortInstall("Quit")
            Else
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub SplitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved

        ' don't let the form shrink so small that the ports cannot still be seen
        Me.MinimumSize = New Size(SplitContainer1.SplitterDistance + 17, Me.MinimumSize.Height)

    End Sub

#End Region

#Region " Custom Functions "

    ''' <summary>
    ''' Runs in the constructor. A missing or unreadable Options sheet sets mStartupFailure and
    ''' skips everything after it, including translations and banners.
    ''' </summary>
    Private Sub InitializeCustom()

        ' read options config file
        GetOptions()
        If mOptionDataSet Is Nothing Then
            mStartupFailure = True
            Exit Sub
        End If

        ' read translations config file
        GetTranslations()

        ' handle header
        SetBannerText(GetOption("BannerText"))
        SetBannerImage(GetOption("BannerImageFile"))

        ' translate captions
        Me.Text = Translate(Me.Text)
        ' Captions are translated after the banners are added. Only these control collections are
        ' covered, so controls elsewhere keep their designer text.
        For Each MyControl As Control In SplitContainer2.Panel1.Controls
            MyControl.Text = Translate(MyControl.Text)
        Next
        For Each MyColumn As ColumnHeader In LogListView.Columns
            MyColumn.Text = Translate(MyColumn.Text)
        Next
        For Each MyMenuItem As ToolStripItem In LogContextMenu.Items
            MyMenuItem.Text = Translate(MyMenuItem.Text)
        Next
        For Each MyColumn As ColumnHeader In TestListView.Columns
            MyColumn.Text = Translate(MyColumn.Text)
        Next
        For Each MyMenuItem As ToolStripItem In TestContextMenuStrip.Items
            MyMenuItem.Text = Translate(MyMenuItem.Text)
        Next
        For Each MyGroup As ListViewGroup In TestListView.Groups
            MyGroup.Header = Translate(MyGroup.Header)
        Next
        For Each MyStatusItem As ToolStripItem In StatusStrip1.Items
            MyStatusItem.Text = Translate(MyStatusItem.Text)
        Next

    End Sub

    ''' <summary>
    ''' Docks a bold centred label at the top and grows both the form and its minimum height by the
    ''' label's height, so the existing panels keep their size; empty or Nothing text adds nothing.
    ''' </summary>
    Public Sub SetBannerText(ByVal Text As String)

        If Text IsNot Nothing AndAlso Text.Length > 0 Then
            Dim MyLabel As New Label
            MyLabel.Text = Text
            MyLabel.Width = Me.Width
            MyLabel.TextAlign = ContentAlignment.MiddleCenter
            MyLabel.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 12, Drawing.FontStyle.Bold, GraphicsUnit.Point)
            Me.Controls.Add(MyLabel)
            MyLabel.Dock = DockStyle.Top
            Me.Controls.Add(MyLabel)
            Me.MinimumSize = New Size(Me.MinimumSize.Width, Me.MinimumSize.Height + MyLabel.Height)
            Me.Height += MyLabel.Height
        End If

    End Sub

    ''' <summary>
    ''' Any failure to load the image, such as a missing or unreadable file, is swallowed and no
    ''' banner is added; otherwise the form grows by the image height, as in SetBannerText.
    ''' </summary>
    Public Sub SetBannerImage(ByVal Filename As String)

        If Filename IsNot Nothing AndAlso Filename.Length > 0 Then
            Try
                Dim MyPictureBox As New PictureBox()
                MyPictureBox.BackColor = Color.Transparent
                MyPictureBox.Image = New Bitmap(Filename)
                MyPictureBox.Size = MyPictureBox.Image.Size
                MyPictureBox.SizeMode = PictureBoxSizeMode.CenterImage
                MyPictureBox.Dock = DockStyle.Top
                Me.Controls.Add(MyPictureBox)
                Me.MinimumSize = New Size(Me.MinimumSize.Width, Me.MinimumSize.Height + MyPictureBox.Height)
                Me.Height += MyPictureBox.Height
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' COM1 is added when no port is found, so the list is never empty and LoadRegistry's fallback
    ''' has an item to select.
    ''' </summary>
    Public Sub InitializePorts()

        ' clear the existing port list
        PortComboBox.Items.Clear()

        ' read the PC's available ports
        PortComboBox.Items.AddRange(CCommPort.GetPorts())

        ' just in case no ports were found
        If PortComboBox.Items.Count = 0 Then
            PortComboBox.Items.Add("COM1")
        End If

    End Sub

    ''' <summary>
    ''' Text of the selected port; it reads SelectedItem directly, so a selection must exist.
    ''' </summary>
    Public ReadOnly Property CommPort() As String
        Get
            Return PortComboBox.SelectedItem.ToString()
        End Get
    End Property

    ''' <summary>
    ''' CreateSubKey opens the key, or creates it on the first run, so the reads below always have a
    ''' key and fall back to their default values.
    ''' </summary>
    Public Sub LoadRegistry()

        ' create the registry sub-key if necessary
        Dim MyKey As RegistryKey
        MyKey = Registry.CurrentUser.CreateSubKey(REGKEY)

        ' read registry entries
        Dim MyPort, MyProduct, MyVariant As String
        ' comm port
        MyPort = MyKey.GetValue("Port", "COM1").ToString()
        Dim MyIndex As Integer
        ' FindStringExact takes the first item equal to the stored text, ignoring case.
        MyIndex = PortComboBox.FindStringExact(MyPort)
        ' A saved port that is no longer present falls back to COM1; if COM1 is absent too,
        ' FindString returns -1 and the list is left with no selection.
        If MyIndex = -1 Then
            PortComboBox.SelectedIndex = PortComboBox.FindString("COM1")
        Else
            PortComboBox.SelectedIndex = MyIndex
        End If
        ' product
        MyProduct = MyKey.GetValue("Product", "").ToString()
        ' FindString matches a prefix and ignores case, so the first product that starts with the
        ' saved text is chosen. Selecting it fires SelectedIndexChanged, which reloads the variant
        ' list before the variant lookup below.
        MyIndex = ProductComboBox.FindString(MyProduct)
        If MyIndex <> -1 Then
            ProductComboBox.SelectedIndex = MyIndex
        End If
        ' variant
        MyVariant = MyKey.GetValue("Variant", "").ToString()
        MyIndex = VariantComboBox.FindString(MyVariant)
        If MyIndex <> -1 Then
            VariantComboBox.SelectedIndex = MyIndex
        End If
        ' form size
        Dim MySize As Size
        ' The default of 0 by 0 equals Size.Empty, so a missing value leaves the designer size.
        MySize = New System.Drawing.Size(MyKey.GetValue("Width", Drawing.Size.Empty.Width), _
                                         MyKey.GetValue("Height", Drawing.Size.Empty.Height))
        If Not MySize.Equals(Size.Empty) Then
            Me.Size = MySize
        End If
        ' splitter locations
        Dim MySplitter As Integer
        ' The -1 default never exceeds Panel1MinSize, so a missing value keeps the designer
        ' splitter position.
        MySplitter = MyKey.GetValue("Split1", -1)
        If MySplitter > SplitContainer1.Panel1MinSize Then
            SplitContainer1.SplitterDistance = MySplitter
        End If
        MySplitter = MyKey.GetValue("Split2", -1)
        If MySplitter > SplitContainer3.Panel1MinSize Then
            SplitContainer3.SplitterDistance = MySplitter
        End If

        ' close the key
        MyKey.Close()

    End Sub

    ''' <summary>
    ''' Called from the Closed handler, and only after LoadRegistry has run.
    ''' </summary>
    Private Sub SaveRegistry()

        ' create the registry sub-key if necessary
        Dim MyKey As RegistryKey
        MyKey = Registry.CurrentUser.CreateSubKey(REGKEY)

        ' save the current values to the registry
        If PortComboBox.SelectedItem IsNot Nothing Then
            MyKey.SetValue("Port", PortComboBox.SelectedItem.ToString())
        End If
        ' With a DataTable as DataSource and no ValueMember, SelectedValue is the bound
        ' DataRowView, and the column is read from it.
        Dim MyProduct As DataRowView = ProductComboBox.SelectedValue
        Dim MyVariant As DataRowView = VariantComboBox.SelectedValue
        If MyProduct IsNot Nothing Then
            MyKey.SetValue("Product", CStr(MyProduct.Item("Product")))
        End If
        If MyVariant IsNot Nothing Then
            MyKey.SetValue("Variant", CStr(MyVariant.Item("Variant")))
        End If
        ' Only the normal window size is stored, so a maximised or minimised form does not save
        ' those bounds.
        If Me.WindowState = FormWindowState.Normal Then
            MyKey.SetValue("Width", Me.Size.Width)
            MyKey.SetValue("Height", Me.Size.Height)
        End If
        MyKey.SetValue("Split1", SplitContainer1.SplitterDistance)
        MyKey.SetValue("Split2", SplitContainer3.SplitterDistance)

        ' close the key
        MyKey.Close()

    End Sub

    ' configuration queries
    Private Sub GetOptions()

        ' All rows of the Options sheet, or Nothing if the workbook can't be read, which
        ' InitializeCustom treats as a startup failure.
        mOptionDataSet = QueryConfigurationFile("SELECT * FROM [Options$]")
    End Sub

    Private Sub GetTranslations()

        mTranslationDataSet = QueryConfigurationFile("SELECT * FROM [Translations$]")

    End Sub

    ''' <summary>
    ''' Returns the Value column of the first row whose Option column equals Key. A missing key or
    ''' an unread sheet gives Nothing, which callers treat as an unset option. Key goes into the
    ''' filter unescaped, so callers pass fixed names.
    ''' </summary>
    Private Function GetOption(ByVal Key As String) As String

        If mOptionDataSet IsNot Nothing Then
            Dim DrList() As System.Data.DataRow
            DrList = mOptionDataSet.Tables(0).Select(String.Format("Option='{0}'", Key))
            If DrList.Length > 0 Then
                Return DrList(0).Item("Value").ToString
            End If
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Finds the longest English entry contained anywhere in Original and replaces every occurrence
    ''' of it with its translation; only that one entry is applied. With rows for Install and
    ''' Install started, the text Install started COM3 has Install started replaced. With no match,
    ''' an empty translation or no sheet, the text comes back unchanged, so Nothing and empty
    ''' strings pass through.
    ''' </summary>
    Private Function Translate(ByVal Original As String) As String

        If mTranslationDataSet IsNot Nothing AndAlso Original IsNot Nothing AndAlso Original.Length > 0 Then

            Dim MatchEnglish As String = Nothing
            Dim MatchTranslation As String = Nothing
            For Each MyDataRow As DataRow In mTranslationDataSet.Tables(0).Rows
                Dim RowEnglish As String = MyDataRow("English").ToString()
                Dim RowTranslation As String = MyDataRow("Translation").ToString()
                If RowEnglish IsNot Nothing AndAlso RowEnglish.Length > 0 AndAlso Original.IndexOf(RowEnglish) >= 0 Then
                    ' Longer matches win, so a phrase is preferred over a single word inside it;
                    ' on equal length the first row read wins.
                    If MatchEnglish Is Nothing OrElse RowEnglish.Length > MatchEnglish.Length Then
                        MatchEnglish = RowEnglish
                        MatchTranslation = RowTranslation
                    End If
                End If
            Next

            If MatchTranslation IsNot Nothing AndAlso MatchTranslation.Length > 0 Then
                Return Original.Replace(MatchEnglish, MatchTranslation)
            End If
        End If

        Return Original

    End Function

    ''' <summary>
    ''' The InstallRootDirectory option, or .\ when it is unset. GetFiles prefixes file names with
    ''' it, and UpdateFileState and WriteCSV strip it off again.
    ''' </summary>
    Private Function GetRootDirectory() As String

        Dim Root As String
        Root = GetOption("InstallRootDirectory")
        If Root Is Nothing OrElse Root.Length = 0 Then
            Root = ".\"
        End If
        Return Root

    End Function

    Private Sub GetProducts()

        ' Binding the table fires SelectedIndexChanged, which loads the variants of the selected
        ' product.
        Dim OleDbDataSet As Data.DataSet = QueryConfigurationFile("SELECT DISTINCT Product FROM [Products$] WHERE Product <> ''")
        If OleDbDataSet IsNot Nothing Then
            ProductComboBox.DataSource = OleDbDataSet.Tables(0)
            ProductComboBox.DisplayMember = "Product"
        End If


    End Sub

    Private Sub GetVariants(ByVal Product As String)

        ' Single quotes are doubled so that a product such as O'Brien still forms a valid SQL
        ' literal.
        Dim OleDbDataSet As Data.DataSet = QueryConfigurationFile(String.Format("SELECT DISTINCT Variant FROM [Products$] WHERE Product='{0}' AND Variant <> ''", If(Product, "").Replace("'", "''")))
        If OleDbDataSet IsNot Nothing Then
            VariantComboBox.DataSource = OleDbDataSet.Tables(0)
            VariantComboBox.DisplayMember = "Variant"
        End If


    End Sub

    ''' <summary>
    ''' Runs on the UI thread from OnHardwareDetect, once the terminal has reported its hardware.
    ''' Exactly one Products row must match; zero or several rows show an error and return False,
    ''' which aborts the install. Columns are read in sheet order: File columns queue files with the
    ''' loader and the log list, checksum columns fill in the expected values, and a Test column
    ''' loads the test setup. Returns False if any file could not be queued.
    ''' </summary>
    Private Function GetFiles(ByVal Product As String, ByVal [Variant] As String, ByVal HardwareVersion As Integer, ByVal HardwareRevision As Integer, ByVal ModelCode As Integer) As Boolean

        ' get the file list
        Dim FilesTable As DataTable
        FilesTable = GetMatchingFiles(Product, [Variant], HardwareVersion, HardwareRevision, ModelCode)
        If FilesTable Is Nothing Then
            Return False
        End If

        Select Case FilesTable.Rows.Count
            Case 0
                ErrorText("The configuration file has no entry for this type of terminal.")
                Return False

            Case 1
                Dim MyDataRow As DataRow = FilesTable.Rows(0)
                Dim Filename, FullFilename, Root As String
                Filename = Nothing
                FullFilename = Nothing
                Root = GetRootDirectory()
                Dim HasError As Boolean
                Dim FileIndex As Integer
                ' Column order matters. A Checksum column belongs to the file of the nearest File
                ' column before it, because Filename is kept through the Checksum, Master Checksum
                ' and Test branches and is cleared by any other column.
                For Each MyColumn As DataColumn In FilesTable.Columns
                    Dim ColumnName As String = MyColumn.ColumnName
                    ' Names are matched by substring. File is tested first, and Master Checksum is
                    ' tested before Checksum because every master checksum column name also
                    ' contains Checksum.
                    If ColumnName.IndexOf("File") >= 0 Then

                        ' add filename to install list
                        Filename = MyDataRow.Item(ColumnName).ToString.Trim
                        If Filename.Length > 0 Then

                            ' update the filename
                            FullFilename = Path.Combine(Root, Filename)

                            ' add the filename to the UI display
                            Dim ListViewItem As ListViewItem = LogListView.Items.Add(Filename)

                            ' check if filename is valid
                            Try
                                Select Case Path.GetExtension(Filename).ToLower
                                    ' A .dsd or .dsdz file anywhere in the row sets the loader's
                                    ' FormatFlash flag for the whole install.
                                    Case ".dsd", ".dsdz" ' dsd
                                        mLoadConfigFiles.FormatFlash = True
                                End Select

                                ' add the file to the install file array
                                FileIndex += 1
                                mInstallFile(FileIndex).Filename = FullFilename
                                mLoadConfigFiles.AddFile(FullFilename)
                                ListViewItem.SubItems.Add(Translate("Pending"))
                                ListViewItem.ImageIndex = EIconState.Idle
                            Catch ex As Exception
                                ' add the file to the UI
                                ListViewItem.SubItems.Add(Translate("Error"))
                                ListViewItem.ImageIndex = EIconState.Fail
                                HasError = True
                            End Try
                        End If
                    ElseIf ColumnName.IndexOf("Master Checksum") >= 0 Then

                        ' add the master checksum to the checksum array
                        Dim ExpectedChecksums As String = MyDataRow.Item(ColumnName).ToString
                        ' #N/A, the spreadsheet's not-available marker, and empty cells leave the
                        ' expected value unset, so no comparison is made.
                        If ExpectedChecksums <> "#N/A" AndAlso ExpectedChecksums <> "" Then
                            mInstallFile(0).ExpectedChecksums = ExpectedChecksums
                        End If

                    ElseIf ColumnName.IndexOf("Checksum") >= 0 Then

                        ' check if a file exists in this column
                        If Filename IsNot Nothing Then

                            ' add checksum to the checksum array
                            Dim ExpectedChecksums As String = MyDataRow.Item(ColumnName).ToString
                            If ExpectedChecksums <> "#N/A" AndAlso ExpectedChecksums <> "" Then
                                mInstallFile(FileIndex).ExpectedChecksums = ExpectedChecksums
                            End If
                        End If

                    ElseIf ColumnName.IndexOf("Test") >= 0 Then

                        Dim Value As Object = MyDataRow(ColumnName)
                        ' Only a text cell names a test; an empty cell arrives as DBNull and
                        ' leaves testing off.
                        If TypeOf Value Is String Then
                            mTestName = Value
                            If mTestName.Length > 0 Then
                                ' Turns on the loader's test phase and loads the named row from
                                ' the Tests sheet.
                                mLoadConfigFiles.TestsEnable = True
                                GetTests()
                            End If
                        End If

                    Else

                        ' ignore this column
                        Filename = Nothing

                    End If
                Next
                Return Not HasError

            Case Else
                ErrorText("The configuration file has more than one entry for this type of terminal.")
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Builds one query from format placeholders: {0} product, {1} variant, {2} hardware version as
    ''' hex with at least two digits, {3} revision, and {4} model code as hex with at least three
    ''' digits. For version 0x12 (18), revision 3 and model code 421, the filters become LIKE
    ''' '%0x12.3%' and LIKE '%DCC1A5%'. Revision 0 drops the revision part, model code 0 looks for
    ''' the literal DCCXXX, and a Nothing variant drops the variant filter.
    ''' </summary>
    Private Function GetMatchingFiles(ByVal Product As String, ByVal [Variant] As String, ByVal HardwareVersion As Integer, ByVal HardwareRevision As Integer, ByVal ModelCode As Integer) As DataTable

        Dim OleDbDataSet As Data.DataSet
        Dim MyQuery As String = "SELECT * FROM [Products$] WHERE Product='{0}'"
        If HardwareRevision = 0 Then
            ' Without a revision, the LIKE on 0x12 also matches entries that carry one, such as
            ' 0x12.3.
            MyQuery += " AND [Hardware Versions] LIKE '%0x{2:X2}%'"
        Else
            MyQuery += " AND [Hardware Versions] LIKE '%0x{2:X2}.{3}%'"
        End If
        If [Variant] IsNot Nothing Then
            MyQuery += " AND Variant='{1}'"
        End If
        If ModelCode = 0 Then
            MyQuery += " AND [Model Codes] LIKE '%DCCXXX%'"
        Else
            MyQuery += " AND [Model Codes] LIKE '%DCC{4:X3}%'"
        End If

        ' run the SQL command
        Try
            ' Quotes in product and variant are doubled before String.Format; the numbers need no
            ' escaping. Any exception gives Nothing, which GetFiles treats as a failed lookup.
            OleDbDataSet = QueryConfigurationFile(String.Format(MyQuery, If(Product, "").Replace("'", "''"), If([Variant], "").Replace("'", "''"), HardwareVersion, HardwareRevision, ModelCode))
            If OleDbDataSet Is Nothing Then
                Return Nothing
            Else
                Return OleDbDataSet.Tables(0)
            End If
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Opens a new connection for each query and closes it in Finally on every path. A missing
    ''' workbook or any OleDb failure shows an error box through ErrorText and returns Nothing, so
    ''' every caller must check for Nothing.
    ''' </summary>
    Private Function QueryConfigurationFile(ByVal Query As String) As DataSet

        Dim MyOleDbConnection As OleDbConnection = Nothing
        If Not File.Exists(CONFIGFILENAME) Then
            ErrorText("The configuration file is missing.")
            Return Nothing
        End If

        Try
            ' create OLEDB connection
            MyOleDbConnection = New OleDbConnection(String.Format(CONFIGCONNECTSTRING, CONFIGFILENAME))
            MyOleDbConnection.Open()

            ' create OLEDB select command
            Dim MyOleDbDataAdapter As New OleDbDataAdapter(Query, MyOleDbConnection)
            Dim MyOleDbDataSet As New DataSet()
            ' Fill names the result table XLDataSheet1; callers reach it as Tables(0).
            MyOleDbDataAdapter.Fill(MyOleDbDataSet, "XLDataSheet1")

            Dim MyDataTable As DataTable
            MyDataTable = MyOleDbDataSet.Tables(0)

            Return MyOleDbDataSet

        Catch ex As Exception
            ErrorText("An error occured while attempting to access the configuration file.")
            Return Nothing

        Finally
            ' close the OLEDB connection
            If Not MyOleDbConnection Is Nothing Then
                MyOleDbConnection.Close()
            End If
        End Try

    End Function

    ' terminal installation
    Private Sub AbortInstall(ByVal Message As String)

        ' Clearing the test start time first stops the timer from timing, or timing out, a test
        ' while the install winds down.
        mTestStartTime = Nothing
        StopButton.Enabled = False
        SetInstallState(EInstallState.Installing, "Stopping...")
        ' Lets the Stopping... status paint before StopInstall runs on the same thread.
        Application.DoEvents()
        StopInstall()
        AppendTextBold("Install stopped" + vbCr + vbCr, Color.Red)
        ' Message becomes the translated status text, such as Stopped, Quit or Failed.
        SetInstallState(EInstallState.Failed, Message)

    End Sub

    Private Sub StopInstall()

        ' Shared by abort and normal completion: stops the timer, aborts and drops the loader,
        ' closes the port and enables the selection controls again.
        mInstalling = False
        UpdateTimer.Enabled = False
        If mLoadConfigFiles IsNot Nothing Then
            ' Setting the field to Nothing detaches the WithEvents handlers, so this form stops
            ' receiving events from that loader.
            mLoadConfigFiles.Abort()
            mLoadConfigFiles = Nothing
        End If
        ClosePort()
        StopButton.Enabled = False
        InstallButton.Enabled = True
        PortComboBox.Enabled = True
        ProductComboBox.Enabled = True
        VariantComboBox.Enabled = True

    End Sub

    ''' <summary>
    ''' Keeps retrying while the user chooses Retry. Cancel closes and clears mSerial and returns
    ''' False, so StartInstall stops before it creates a loader.
    ''' </summary>
    Private Function OpenPort(ByVal CommPort As String) As Boolean

        mSerial = New CSerial
        Do
            ' try to open the serial port
            Try
                mSerial.OpenSerial(CommPort, 9600, 115200)
            Catch

                ' the port is not available, so suggest the user close programs
                Select Case MessageBox.Show(Translate("This serial port is not available.") + vbCr + Translate("Please close any other applications which may be using this port."), _
                                            Me.Text, MessageBoxButtons.RetryCancel, MessageBoxIcon.Exclamation)

                    Case Windows.Forms.DialogResult.Retry
                        ' retry
                        Continue Do

                    Case Else
                        mSerial.Close()
                        mSerial = Nothing
                        Return False

                End Select

            End Try

            ' success
            Exit Do
        Loop

        ' success
        Return True

    End Function

    Private Sub ClosePort()

        ' close serial port
        If mSerial IsNot Nothing Then
            mSerial.Close()
            mSerial = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Parses the comma-separated ServiceProviderPassword option as hex values, with or without a
    ''' 0x prefix: 0x1A2B,3C4D gives 6699 and 15437. AllowHexSpecifier accepts no spaces or signs,
    ''' so an entry such as " 3C4D" raises FormatException and is skipped; only that exception is
    ''' caught. An unset option gives an empty list.
    ''' </summary>
    Private Function GetServiceProviderPasswords() As List(Of UInteger)

        ' create an array to hold the service provider passwords
        Dim ServiceProviderPasswords As List(Of UInteger)
        Dim Passwords As String
        Passwords = GetOption("ServiceProviderPassword")
        ServiceProviderPasswords = New List(Of UInteger)
        If Passwords IsNot Nothing Then

            ' split array of passwords
            For Each Password As String In Passwords.Split(","c)

                ' remove any prefixes
                If Password.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then
                    Password = Password.Substring(2)
                End If

                Try
                    ServiceProviderPasswords.Add(UInteger.Parse(Password, Globalization.NumberStyles.AllowHexSpecifier))
                Catch ex As FormatException
                End Try
            Next
        End If
        Return ServiceProviderPasswords

    End Function

    ''' <summary>
    ''' Returns DefaultValue when the option is unset or is not a plain integer, so AccessLevel
    ''' falls back to 2 unless the sheet gives a valid number.
    ''' </summary>
    Private Function GetIntegerOption(ByVal OptionString As String, ByVal DefaultValue As Integer) As Integer

        Dim MyOptionValue As String = GetOption(OptionString)
        GetIntegerOption = DefaultValue
        If MyOptionValue IsNot Nothing Then
            Try
                GetIntegerOption = Integer.Parse(MyOptionValue)
            Catch ex As Exception
            End Try
        End If

    End Function

    ' load script events
    Private Sub mLoadConfigFiles_OnProgress(ByVal Percent As Integer) Handles mLoadConfigFiles.OnProgress

        ' Reports whole tens only: integer division turns 47 into 4, which prints 40%, and a
        ' repeat of the same tenth prints nothing. Values below 10 are never printed, and reaching
        ' 100 ends the progress line. LastPercent is Static, so it keeps its value across
        ' installs.
        Static LastPercent As Integer

        Percent = Percent \ 10
        If Percent > 0 AndAlso Percent <> LastPercent Then
            LastPercent = Percent
            AppendTextThreadSafe(Percent.ToString + "0% ", Color.Black, False)
            If Percent = 10 Then
                AppendTextThreadSafe(vbCr, Color.Black, False)
            End If
        End If

    End Sub

    Private Sub mLoadConfigFiles_OnComplete(ByVal Success As Boolean) Handles mLoadConfigFiles.OnComplete

        ' Raised on the loader's thread; the work is passed on to the UI thread.
        OnCompleteThreadSafe(Success)

    End Sub

    Private Delegate Sub OnCompleteInvoker(ByVal Success As Boolean)
    ''' <summary>
    ''' Same pattern as the other ThreadSafe methods: Invoke runs this method again on the UI thread
    ''' and blocks the calling thread until it returns. Once the form is disposed, the event is
    ''' dropped.
    ''' </summary>
    Private Sub OnCompleteThreadSafe(ByVal Success As Boolean)

        If Not Me.IsDisposed Then
            If Me.InvokeRequired Then
                Me.Invoke(New OnCompleteInvoker(AddressOf Me.OnCompleteThreadSafe), Success)
            Else
                OnComplete(Success)
            End If
        End If

    End Sub

    ''' <summary>
    ''' StopInstall runs first, so the controls are released before the result is shown. A
    ''' successful load is downgraded to warnings when any checksum mismatched or the tests failed;
    ''' WriteCSV then records the run with the values gathered during it.
    ''' </summary>
    Private Sub OnComplete(ByVal Success As Boolean)

        StopInstall()
        If Success Then
            If mInstallWarn OrElse mTestFail Then
                AppendTextBold("Completed with warnings" + vbCr + vbCr, Color.Red)
                SetInstallState(EInstallState.Warning, "Completed with warnings")
                PlaySoundFile(GetOption("FailureSoundFile"))
            Else
                AppendTextBold("Completed successfully" + vbCr + vbCr, Color.Green)
                SetInstallState(EInstallState.Success, "Completed successfully")
                PlaySoundFile(GetOption("SuccessSoundFile"))
            End If
        Else
            AppendTextBold("Completed with errors" + vbCr + vbCr, Color.Red)
            SetInstallState(EInstallState.Failed, "Completed with errors")
            PlaySoundFile(GetOption("FailureSoundFile"))
        End If
        StopButton.Enabled = False
        WriteCSV()

    End Sub

    Private Sub mLoadConfigFiles_OnMessage(ByVal Text As String) Handles mLoadConfigFiles.OnMessage

        ' Loader messages go to the log in black; the warning and error handlers below use blue
        ' and red, all through the thread-safe append.
        AppendTextThreadSafe(Text + vbCr, Color.Black, False)

    End Sub

    Private Sub mLoadConfigFiles_OnWarning(ByVal Text As String) Handles mLoadConfigFiles.OnWarning

        AppendTextThreadSafe(Text + vbCr, Color.Blue, False)

    End Sub

    Private Sub mLoadConfigFiles_OnError(ByVal Text As String) Handles mLoadConfigFiles.OnError

        AppendTextThreadSafe(Text + vbCr, Color.Red, False)

    End Sub

    Private Delegate Sub OnChecksumDetectInvoker(ByVal Filename As String, ByVal Checksum As String)
    Private Sub mLoadConfigFiles_OnChecksumDetect(ByVal Filename As String, ByVal Checksum As String) Handles mLoadConfigFiles.OnChecksumDetect

        OnChecksumDetectThreadSafe(Filename, Checksum)

    End Sub

    Private Sub OnChecksumDetectThreadSafe(ByVal Filename As String, ByVal Checksum As String)

        If Not Me.IsDisposed Then
            If Me.InvokeRequired Then
                Me.Invoke(New OnChecksumDetectInvoker(AddressOf Me.OnChecksumDetectThreadSafe), Filename, Checksum)
            Else
                OnChecksumDetect(Filename, Checksum)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Compares Filename with the full paths stored by GetFiles. Each report adds to
    ''' ActualChecksum, so reports AB12 and CD34 give 0xAB12|0xCD34. The check is a substring test
    ''' against the workbook text, so a cell listing 0xAB12|0xEF56 accepts AB12; a mismatch flags
    ''' both the file and the install and sets the file's row to Warning.
    ''' </summary>
    Private Sub OnChecksumDetect(ByVal Filename As String, ByVal Checksum As String)

        ' find the file
        For Each MyFile As CInstallFile In mInstallFile
            If MyFile.Filename = Filename Then

                ' update the actual checksum
                If MyFile.ActualChecksum Is Nothing Then
                    MyFile.ActualChecksum = String.Format("0x{0}", Checksum)
                Else
                    MyFile.ActualChecksum = String.Format("{0}|0x{1}", MyFile.ActualChecksum, Checksum)
                End If

                ' check expected checksum
                If MyFile.ExpectedChecksums IsNot Nothing Then
                    Dim TestChecksums As String = MyFile.ExpectedChecksums
                    Dim Matches As Boolean = (TestChecksums.IndexOf(Checksum) >= 0)
                    If Matches Then
                        AppendTextBold("Matches expected checksum" + vbCr, Color.Green)
                    Else
                        mInstallWarn = True
                        MyFile.Warning = True
                        AppendTextBold("Does not match expected checksum " + TestChecksums + vbCr, Color.Red)
                        UpdateFileState(Filename, EFileState.Warning)
                    End If
                End If

            End If
        Next

    End Sub

    Private Delegate Function OnHardwareDetectInvoker(ByVal HardwareVersion As Integer, ByVal HardwareRevision As Integer, ByVal ModelCode As Integer) As Boolean
    ''' <summary>
    ''' The hardware event needs an answer. If the lookup fails, the thread that raised this event,
    ''' which is the loader's own thread, is aborted so the loader goes no further.
    ''' </summary>
    Private Sub mLoadConfigFiles_OnHardwareDetect(ByVal HardwareVersion As Integer, ByVal HardwareRevision As Integer, ByVal ModelCode As Integer) Handles mLoadConfigFiles.OnHardwareDetect

        If Not OnHardwareDetectThreadSafe(HardwareVersion, HardwareRevision, ModelCode) Then
            System.Threading.Thread.CurrentThread.Abort()
        End If

    End Sub

    ''' <summary>
    ''' Unlike the other helpers, this one returns a value: Invoke passes the Boolean back from the
    ''' UI thread. A disposed form returns False, which aborts the loader thread.
    ''' </summary>
    Private Function OnHardwareDetectThreadSafe(ByVal HardwareVersion As Integer, ByVal HardwareRevision As Integer, ByVal ModelCode As Integer) As Boolean

        If Not Me.IsDisposed Then
            If Me.InvokeRequired Then
                Return CType(Me.Invoke(New OnHardwareDetectInvoker(AddressOf Me.OnHardwareDetectThreadSafe), HardwareVersion, HardwareRevision, ModelCode), Boolean)
            Else
                Return OnHardwareDetect(HardwareVersion, HardwareRevision, ModelCode)
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Reads the product and variant from the combo boxes, which are disabled during an install so
    ''' they can't change mid-run. With no product selected, or when GetFiles fails, the install is
    ''' aborted here and False is returned. The revision is used for the lookup but is not stored.
    ''' </summary>
    Private Function OnHardwareDetect(ByVal HardwareVersion As Integer, ByVal HardwareRevision As Integer, ByVal ModelCode As Integer) As Boolean

        ' save hardware version and configuration
        mHardwareVersion = HardwareVersion
        mModelCode = ModelCode

        ' get the selected product data
        Dim MySelectedProduct As DataRowView = ProductComboBox.SelectedValue
        Dim MySelectedVariant As DataRowView = VariantComboBox.SelectedValue
        If MySelectedProduct IsNot Nothing Then
            mProduct = MySelectedProduct.Item("Product")
            mVariant = Nothing
            If MySelectedVariant IsNot Nothing Then
                mVariant = MySelectedVariant.Item("Variant")
            End If
            If Not GetFiles(mProduct, mVariant, HardwareVersion, HardwareRevision, mModelCode) Then
                AbortInstall("Failed")
                Return False
            End If
        Else
            AbortInstall("Failed")
            Return False
        End If

        Return True

    End Function

    Private Sub mLoadConfigFiles_OnISNDetect(ByVal ISN As String) Handles mLoadConfigFiles.OnISNDetect

        ' save the ISN
        mISN = ISN

        ' update the UI
        UpdateISNThreadSafe()

    End Sub

    Private Sub UpdateISNThreadSafe()

        If Not Me.IsDisposed Then
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf Me.UpdateISNThreadSafe))
            Else
                ISNToolStripStatusLabel.Text = String.Format("{0} {1}", Translate("ISN:"), mISN)
            End If
        End If

    End Sub

    Private Delegate Sub UpdateFileStateInvoker(ByVal Filename As String, ByVal State As EFileState)
    Private Sub mLoadConfigFiles_OnFileState(ByVal Filename As String, ByVal State As EFileState) Handles mLoadConfigFiles.OnFileState

        UpdateFileStateThreadSafe(Filename, State)

    End Sub

    Private Sub UpdateFileStateThreadSafe(ByVal Filename As String, ByVal State As EFileState)

        If Not Me.IsDisposed Then
            If Me.InvokeRequired Then
                Me.Invoke(New UpdateFileStateInvoker(AddressOf Me.UpdateFileStateThreadSafe), Filename, State)
            Else
                UpdateFileState(Filename, State)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The loader reports full paths, while the log list shows the names from the workbook, so the
    ''' root is stripped first: with the root .\, .\abc.dsd becomes abc.dsd. Every list row with
    ''' that text is updated.
    ''' </summary>
    Private Sub UpdateFileState(ByVal Filename As String, ByVal State As EFileState)

        ' strip the root directory
        Dim Root As String
        Root = GetRootDirectory()
        If Filename.StartsWith(Root) Then
            Filename = Filename.Remove(0, Root.Length).TrimStart("\"c, "/"c)
        End If

        ' find the file in the UI
        For Each MyListViewItem As ListViewItem In LogListView.Items
            If MyListViewItem.Text = Filename Then
                ' update state
                Select Case State
                    Case EFileState.Idle
                        MyListViewItem.ImageIndex = EIconState.Idle
                        MyListViewItem.SubItems.Item(1).Text = String.Empty
                    Case EFileState.Download
                        MyListViewItem.ImageIndex = EIconState.Progress
                        MyListViewItem.SubItems.Item(1).Text = Translate("Download")
                    Case EFileState.Done
                        ' Done never replaces a Warning icon, so a checksum mismatch stays visible
                        ' after the file finishes.
                        If MyListViewItem.ImageIndex <> EIconState.Warning Then
                            MyListViewItem.ImageIndex = EIconState.Complete
                            MyListViewItem.SubItems.Item(1).Text = Translate("Done")
                        End If
                    Case EFileState.Error
                        MyListViewItem.ImageIndex = EIconState.Fail
                        MyListViewItem.SubItems.Item(1).Text = "Error"
                    Case EFileState.Warning
                        MyListViewItem.ImageIndex = EIconState.Warning
                        MyListViewItem.SubItems.Item(1).Text = Translate("Warning")
                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Frames run from index 4, the Installing image, to the last image of LargeImageList, then
    ''' wrap: with 8 images the sequence is 4, 5, 6, 7, 4. The Static counter keeps its place
    ''' between ticks and between installs, and the image changes only while the state is
    ''' Installing.
    ''' </summary>
    Private Sub AnimateProgressIcon()

        Static AnimateFrame As Integer = 0

        If AnimateFrame < 4 OrElse AnimateFrame >= LargeImageList.Images.Count Then
            AnimateFrame = 4
        End If

        ' update status image
        If mInstallState = EInstallState.Installing Then
            StatusIconPictureBox.Image = LargeImageList.Images.Item(AnimateFrame)
        End If

        ' increment the animation frame index
        AnimateFrame += 1

    End Sub

    ' terminal selection events
    Private Sub ProductComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductComboBox.SelectedIndexChanged

        ' get the variants for this product type
        Dim MySelectedProduct As DataRowView = ProductComboBox.SelectedValue
        ' SelectedValue is Nothing while the list is empty; otherwise the variant list is rebound
        ' for the chosen product.
        If MySelectedProduct IsNot Nothing Then
            GetVariants(MySelectedProduct.Item("Product"))
        End If

    End Sub

    ' STATUS AND BUTTONS

    Private Sub UpdateTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick

        ' update test progress
        AnimateProgressIcon()
        ' List icons animate on every tick, but the status labels are rewritten only when the
        ' whole-second count changes.
        AnimateListViewIcons(LogListView)
        AnimateListViewIcons(TestListView)

        ' update total time elapsed
        Dim MyTotalTimeSpan As System.TimeSpan = Now.Subtract(mInstallStartTime)
        Dim SecondsElapsed As Integer
        ' CInt rounds TotalSeconds to the nearest second.
        SecondsElapsed = CInt(MyTotalTimeSpan.TotalSeconds)
        Static LastSeconds As Integer
        If SecondsElapsed <> LastSeconds Then
            LastSeconds = SecondsElapsed
            ' Adding the span to Date.MinValue lets the mm:ss format print it, so 75 seconds shows
            ' as 01:15. Minutes wrap after an hour because no hour field is printed.
            TotalToolStripStatusLabel.Text = String.Format("{0} {1:mm:ss}", Translate("Total:"), Date.MinValue.Add(MyTotalTimeSpan))

            ' update test time elapsed
            If mTestStartTime = Nothing Then
                ' With no test running, the label shows zero against the configured timeout.
                TestToolStripStatusLabel.Text = String.Format("{0} 00:00 / {1:mm:ss}", Translate("Test:"), Date.MinValue.AddSeconds(mTestTimeoutSeconds))
            Else
                Dim MyTestTimeSpan As System.TimeSpan = Now.Subtract(mTestStartTime)
                TestToolStripStatusLabel.Text = String.Format("{0} {1:mm:ss} / {2:mm:ss}", Translate("Test:"), Date.MinValue.Add(MyTestTimeSpan), Date.MinValue.AddSeconds(mTestTimeoutSeconds))

                ' check for test timeout!
                If mTestTimeoutSeconds > 0 AndAlso MyTestTimeSpan.TotalSeconds >= mTestTimeoutSeconds Then
                    ' On timeout, unfinished Required tests are failed and the loader is told that
                    ' testing is complete. Clearing mTestStartTime first stops the next tick from
                    ' firing the timeout again.
                    AppendText(String.Format("{0} {1:mm:ss}" + vbCr, Translate("Timeout at"), Date.MinValue.AddSeconds(mTestTimeoutSeconds)), Color.Red)
                    mTestStartTime = Nothing
                    StopTest(True)
                    mLoadConfigFiles.TestComplete = True
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Each list keeps its own frame counter in its Tag. Items with an icon index of 4 or more
    ''' (EIconState.Progress and the frames after it) move to the current frame, while the fixed
    ''' state icons 0 to 3 are left alone. Frames wrap back to 4 after the last image of
    ''' SmallImageList.
    ''' </summary>
    Private Sub AnimateListViewIcons(ByVal MyListView As ListView)

        Dim MyAnimateFrame As Integer
        If MyListView.Tag IsNot Nothing Then
            MyAnimateFrame = MyListView.Tag
        End If

        If MyAnimateFrame < 4 OrElse MyAnimateFrame >= SmallImageList.Images.Count Then
            MyAnimateFrame = 4
        End If

        ' update animation images
        For Each MyListViewItem As ListViewItem In MyListView.Items
            If MyListViewItem.ImageIndex >= 4 Then
                MyListViewItem.ImageIndex = MyAnimateFrame
            End If
        Next

        ' increment the animation frame index
        MyAnimateFrame += 1
        MyListView.Tag = MyAnimateFrame

    End Sub

    ''' <summary>
    ''' The image is replaced only when the state changes, so repeated Installing calls don't
    ''' restart the animation; the text is always translated and shown.
    ''' </summary>
    Private Sub SetInstallState(ByVal InstallState As EInstallState, ByVal StatusText As String)

        ' set the animation icon
        If mInstallState <> InstallState Then
            mInstallState = InstallState
            StatusIconPictureBox.Image = LargeImageList.Images.Item(mInstallState)
        End If

        ' set the status text
        StatusTextLabel.Text = Translate(StatusText)

    End Sub

    Private Sub InstallButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallButton.Click

        StartInstall()

    End Sub

    ''' <summary>
    ''' Resets every per-run field before the port is opened, so a cancelled port dialog still
    ''' leaves an empty display. The settings stay locked until StopInstall. The loader starts last,
    ''' after the timer, so its events find the run fully set up.
    ''' </summary>
    Private Sub StartInstall()

        ' clear the previous install
        LogListView.Items.Clear()
        TestListView.Items.Clear()
        ' New records for every slot, including slot 0 for the master checksum.
        For i As Integer = 0 To MAXINSTALLFILE
            mInstallFile(i) = New CInstallFile
        Next
        For Each MyTest As ETest In GetType(ETest).GetEnumValues
            mTestEnable(MyTest) = ETestEnable.Disabled
            mTestState(MyTest) = ETestState.Idle
        Next
        mInstallWarn = False
        mTestFail = False
        mTestName = Nothing
        mTestTimeoutSeconds = 0
        mTestStartTime = Nothing
        mISN = Nothing
        mHardwareVersion = 0
        mModelCode = 0
        mProduct = Nothing
        mVariant = Nothing
        ' Read for each run, so the CSV row records the ConfigVersion option as it was at install
        ' time.
        mConfigVersion = GetOption("ConfigVersion")
        ISNToolStripStatusLabel.Text = Translate("ISN:")

        ' open the port, Retry/Cancel until it opens; with no port in the list chosen (the saved
        ' port and COM1 both missing) it will not open
        If Not OpenPort(CStr(PortComboBox.SelectedItem)) Then
            Exit Sub
        End If

        ' the loader reads the terminal and raises OnHardwareDetect, where the files are added
        mLoadConfigFiles = New CLoadConfigFiles(mSerial, GetServiceProviderPasswords(), GetIntegerOption("AccessLevel", 2))
        mInstalling = True
        mInstallStartTime = Now
        InstallButton.Enabled = False
        StopButton.Enabled = True
        PortComboBox.Enabled = False
        ProductComboBox.Enabled = False
        VariantComboBox.Enabled = False
        AppendTextBold(String.Format("{0} {1:yyyy-MM-dd HH:mm:ss} {2}", Translate("Install started"), mInstallStartTime, CommPort) + vbCr, Color.Black)
        SetInstallState(EInstallState.Installing, "Installing...")
        UpdateTimer.Enabled = True
        mLoadConfigFiles.Start()

    End Sub

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click

        ' Tests still in progress are reset to Idle without the timeout rule, then the install is
        ' aborted with the status Stopped.
        StopTest(False)
        AbortInstall("Stopped")

    End Sub

#End Region

#Region " Text Window "

    Public Sub ErrorText(ByVal Text As String)

        ' Translates once, then shows the text in red bold in the log and in a modal box.
        ' QueryConfigurationFile uses it, so a workbook error can appear before the form is shown.
        Text = Translate(Text)
        AppendTextBold(Text + vbCr, Color.Red)
        MessageBox.Show(Text, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    Public Sub AppendText(ByVal Text As String)
        Dim TranslatedText As String
        ' Every append goes through Translate, so callers pass English text. The scroll and the
        ' event log are skipped until the Load handler creates mEventLog, so startup errors appear
        ' in the window but not in the file.
        If Text IsNot Nothing AndAlso Text.Length > 0 Then

            TranslatedText = Translate(Text)

            ' add text to the window; Mono's RichTextBox breaks lines only at line feeds
            LogTextBox.AppendText(TranslatedText.Replace(vbCr, vbLf))

            ' scroll to the end
            If mEventLog IsNot Nothing Then
                SendMessage(LogTextBox.Handle, WM_VSCROLL, SB_BOTTOM, 0)

                ' add text to the file
                mEventLog.Add(TranslatedText)
            End If
        End If

    End Sub

    Public Sub AppendTextBold(ByVal Text As String)

        ' The fonts are built once from the current selection font.
        If mBoldFont Is Nothing Then
            Dim MySelectionFont As Font = LogTextBox.SelectionFont()
            mRegularFont = New Font(MySelectionFont.FontFamily, MySelectionFont.Size, FontStyle.Regular)
            mBoldFont = New Font(MySelectionFont.FontFamily, MySelectionFont.Size, FontStyle.Bold)
        End If

        ' Selecting at MaxLength puts the caret at the end of the text, so the font set here
        ' applies to the text appended next; the regular font is restored afterwards.
        LogTextBox.Select(LogTextBox.MaxLength, 0)
        LogTextBox.SelectionFont = mBoldFont
        AppendText(Text)
        LogTextBox.SelectionFont = mRegularFont

    End Sub

    Public Sub AppendText(ByVal Text As String, ByVal Colour As System.Drawing.Color)

        ' Same caret step as AppendTextBold, here for colour; the colour goes back to black after
        ' the append.
        LogTextBox.Select(LogTextBox.MaxLength, 0)
        LogTextBox.SelectionColor = Colour
        AppendText(Text)
        LogTextBox.SelectionColor = Color.Black

    End Sub

    Private Delegate Sub AppendTextInvoker(ByVal Text As String, ByVal TextColor As Color, ByVal Bold As Boolean)
    ''' <summary>
    ''' A flag chooses bold, so one delegate type covers both styles; Invoke blocks the loader
    ''' thread until the text is written.
    ''' </summary>
    Private Sub AppendTextThreadSafe(ByVal Text As String, ByVal TextColor As Color, ByVal Bold As Boolean)
        If Not Me.IsDisposed Then
            If Me.InvokeRequired Then
                Me.Invoke(New AppendTextInvoker(AddressOf Me.AppendTextThreadSafe), Text, TextColor, Bold)
            Else
                If Bold = True Then
                    AppendTextBold(Text, TextColor)
                Else
                    AppendText(Text, TextColor)
                End If
            End If
        End If
    End Sub

    Public Sub AppendTextBold(ByVal Text As String, ByVal Colour As System.Drawing.Color)

        ' Sets the colour, then AppendTextBold sets the font; both are reset afterwards, so the
        ' next append starts black and regular.
        LogTextBox.Select(LogTextBox.MaxLength, 0)
        LogTextBox.SelectionColor = Colour
        AppendTextBold(Text)
        LogTextBox.SelectionColor = Color.Black

    End Sub

#End Region

#Region " Context Menu Stuff "

    Private Sub LogEmailMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LogEmailMenuItem.Click
        Dim MyTo, MyCC, MySubject As String
        ' Recipients and subject come from the Options sheet and the body is the plain log text;
        ' unset options are passed on as Nothing.
        MyTo = GetOption("EmailTo")
        MyCC = GetOption("EmailCC")
        MySubject = GetOption("EmailSubject")
        Dim MapiMessage As MAPI
        MapiMessage = New MAPI()
        MapiMessage.AddRecipientTo(MyTo)
        MapiMessage.AddRecipientCC(MyCC)
        MapiMessage.SendMailPopup(MySubject, LogTextBox.Text)
    End Sub

    Private Sub LogSaveMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LogSaveMenuItem.Click

        ' save RTF contents to a file
        If SaveFileDialog.ShowDialog(Me) = DialogResult.OK Then
            Try
                ' PlainText saves the log without its colours or bold.
                LogTextBox.SaveFile(SaveFileDialog.FileName, RichTextBoxStreamType.PlainText)
            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    Private Sub LogCopyMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LogCopyMenuItem.Click

        ' copy selected contents to the clipboard
        If LogTextBox.SelectionLength = 0 Then
            ' With nothing selected, the whole log is copied; the caret then moves to the end so
            ' new appends keep their formatting.
            LogTextBox.SelectAll()
        End If
        LogTextBox.Copy()
        LogTextBox.Select(LogTextBox.MaxLength, 0)

    End Sub

    Private Sub LogClearMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LogClearMenuItem.Click

        LogTextBox.Clear()

    End Sub

    Private Sub WriteCSV()

        ' Builds one summary row whose columns follow the header written by WriteCSV(Filename,
        ' Text): twelve run fields, then the master checksum and mismatch, then name, checksum and
        ' mismatch for slots 1 to 6, then enable and result for each test. Text fields that may
        ' hold commas go through RemoveCommas. Hardware version and model code print as 0x with at
        ' least two hex digits, so 18 and 421 give 0x12 and 0x1A5.
        Dim MyUserName As String = ""
        ' If the domain can't be read, the field keeps the bare user name, or an empty string if
        ' that failed too.
        Try
            MyUserName = Environment.UserName
            MyUserName = Environment.UserDomainName + "\" + MyUserName
        Catch ex As Exception
        End Try

        Dim MyText As New StringBuilder(String.Format("{0:yyyy-MM-dd HH:mm:ss},{1},{2},{3},{4},{5},{6},0x{7:X2},0x{8:X2},{9},{10},{11}", _
        Now, SystemInformation.ComputerName, MyUserName, RemoveCommas(mConfigVersion), RemoveCommas(mProduct), RemoveCommas(mVariant), mISN, mHardwareVersion, mModelCode, mInstallWarn, RemoveCommas(mTestName), mTestFail))
        For i As Integer = 0 To MAXINSTALLFILE
            Dim MyFile As CInstallFile
            MyFile = mInstallFile(i)
            ' Slot 0 has no file name and always writes its two columns.
            If i <> 0 AndAlso MyFile.Filename Is Nothing Then
                ' An unused file slot writes three empty fields, so the later columns stay aligned
                ' with the header.
                MyText.Append(",,,")
            Else
                MyText.Append(",")
                If i <> 0 Then
                    ' strip the root directory
                    Dim Root As String
                    Root = GetRootDirectory()
                    If MyFile.Filename.StartsWith(Root) Then
                        ' Stored paths carry the root directory; it is stripped so the CSV shows
                        ' the names used in the workbook.
                        MyText.Append(MyFile.Filename.Remove(0, Root.Length).TrimStart("\"c, "/"c))
                    Else
                        MyText.Append(MyFile.Filename)
                    End If
                    MyText.Append(",")
                End If
                MyText.Append(MyFile.ActualChecksum)
                MyText.Append(",")
                MyText.Append(MyFile.Warning)
            End If
        Next
        ' Enum order gives the same column order as the header loop in WriteCSV(Filename, Text).
        For Each Test As ETest In System.Enum.GetValues(GetType(ETest))
            MyText.Append(",")
            MyText.Append(mTestEnable(Test).ToString)
            MyText.Append(",")
            MyText.Append(mTestState(Test).ToString)
        Next
        ' An unset SummaryLogFile option skips writing.
        WriteCSV(GetOption("SummaryLogFile"), MyText.ToString)


    End Sub

    Private Function RemoveCommas(ByVal Text As String) As String

        ' Keeps a field from splitting the CSV row: A,B becomes A_B, and Nothing becomes an empty
        ' string.
        If Text Is Nothing Then
            Return ""
        End If

        Return Text.Replace(","c, "_"c)

    End Function

    Public Sub WriteCSV(ByVal Filename As String, ByVal Text As String)

        ' open a text log file
        If Filename IsNot Nothing AndAlso Filename.Length > 0 Then
            Try
                Dim MyStream As New FileStream(Filename, FileMode.Append, FileAccess.Write, FileShare.Read)
                Dim MyWriter As New StreamWriter(MyStream)
                If MyStream.Position = 0 Then
                    MyWriter.Write("Time,Computer Name,User Name,Config Version,Product,Variant,ISN,Hardware Version,Model Code,Install Warning,Test Name,Test Failure,Master Checksum,Master Mismatch")
                    For i As Integer = 1 To MAXINSTALLFILE
                        MyWriter.Write(String.Format(",File Name {0},File Checksum {0},File Mismatch {0}", i))
                    Next
                    For Each Test As CLoadConfigFiles.ETest In System.Enum.GetValues(GetType(CLoadConfigFiles.ETest))
                        MyWriter.Write(String.Format(",Test Type {0},Test Result {0}", CUtilities.EnumToString(Test)))
                    Next
                    MyWriter.WriteLine()
                End If
                MyWriter.WriteLine(Text)
                MyWriter.Close()
            Catch
            End Try
        End If

    End Sub

    Public Sub PlaySoundFile(ByVal Filename As String)

        ' SND_ASYNC returns at once; an unset option plays nothing.
        If Filename IsNot Nothing AndAlso Filename.Length > 0 Then
            PlaySound(Filename, 0, SND_ASYNC Or SND_FILENAME)
        End If

    End Sub

#End Region

#Region " Test Parameters "

    Private Sub GetTests()

        ' get the matching tests
        Dim MyTestTable As DataTable = GetMatchingTests(mTestName)
        If MyTestTable Is Nothing Then
            Exit Sub
        End If
        Dim MyTestCount As Integer = MyTestTable.Rows.Count
        If MyTestCount <> 1 Then
            Exit Sub
        End If
        ' Assumed failed until UpdateTestState sees every Required test pass.
        mTestFail = True
        Dim MyTestDataRow As DataRow = MyTestTable.Rows(0)

        ' read the line data
        For Each MyTest As ETest In GetType(ETest).GetEnumValues
            mTestEnable(MyTest) = ETestEnable.Disabled
            mTestState(MyTest) = ETestState.Idle
            Dim MyTestName As String = CUtilities.EnumToString(MyTest)
            mLoadConfigFiles.TestEnable(MyTest) = False
            Dim Value As Object
            Try
                Value = MyTestDataRow(MyTestName)
            Catch ex As ArgumentException
                ' DataRow raises ArgumentException for an unknown column name, which leaves that
                ' test unconfigured.
                Continue For
            End Try
            If Value IsNot Nothing Then
                Dim MyEnabled As String
                MyEnabled = Value.ToString()
                If MyEnabled = "Disabled" Then
                    Continue For
                ElseIf MyEnabled = "Optional" Then
                    mTestEnable(MyTest) = ETestEnable.Optional
                    mLoadConfigFiles.TestEnable(MyTest) = True
                    Dim MyListViewItem As ListViewItem
                    MyListViewItem = TestListView.Items.Add(Translate(MyTestName))
                    MyListViewItem.SubItems.Add(String.Empty)
                    MyListViewItem.SubItems.Add(String.Empty)
                    MyListViewItem.Group = TestListView.Groups("Optional")
                    MyListViewItem.Tag = MyTest
                    UpdateTestState(MyTest, ETestState.Idle)
                ElseIf MyEnabled = "Required" Then
                    mTestEnable(MyTest) = ETestEnable.Required
                    mLoadConfigFiles.TestEnable(MyTest) = True
                    Dim MyListViewItem As ListViewItem
                    MyListViewItem = TestListView.Items.Add(Translate(MyTestName))
                    MyListViewItem.SubItems.Add(String.Empty)
                    MyListViewItem.SubItems.Add(String.Empty)
                    MyListViewItem.Group = TestListView.Groups("Required")
                    MyListViewItem.Tag = MyTest
                    UpdateTestState(MyTest, ETestState.Idle)
                End If
            End If
        Next
        ' Numeric cells arrive as text and are converted on assignment. An empty or non-numeric
        ' cell throws, is caught, and leaves the zero set just before it.
        mTestTimeoutSeconds = 0
        Try
            mTestTimeoutSeconds = GetDataRowField(MyTestDataRow, "Timeout Seconds")
        Catch ex As Exception
        End Try
        mTestVoltageMinimum = Nothing
        Try
            mTestVoltageMinimum = GetDataRowField(MyTestDataRow, "Min Voltage")
        Catch ex As Exception
        End Try
        mTestVoltageMaximum = Nothing
        Try
            mTestVoltageMaximum = GetDataRowField(MyTestDataRow, "Max Voltage")
        Catch ex As Exception
        End Try
        mTestGpsMinSatellite = Nothing
        Try
            mTestGpsMinSatellite = GetDataRowField(MyTestDataRow, "Min Satellites")
        Catch ex As Exception
        End Try
        mTestSatelliteMinSnr = Nothing
        Try
            mTestSatelliteMinSnr = GetDataRowField(MyTestDataRow, "Min SNR")
        Catch ex As Exception
        End Try
        Dim DestinationAddress As Integer
        DestinationAddress = -1
        Try
            Dim HexDestinationAddress As String = GetDataRowField(MyTestDataRow, "Destination Address")
            ' Only values written with a lowercase 0x prefix are parsed, as hex, so 0x1F gives 31;
            ' anything else keeps -1.
            If HexDestinationAddress.StartsWith("0x") Then
                DestinationAddress = Integer.Parse(HexDestinationAddress.Substring(2), Globalization.NumberStyles.HexNumber)
            End If
        Catch ex As Exception
        End Try
        mLoadConfigFiles.TestMessageDestinationAddress = DestinationAddress
        Dim MessageDescriptor As Integer
        MessageDescriptor = -1
        Try
            Dim HexMessageDescriptor As String = GetDataRowField(MyTestDataRow, "Message Descriptor")
            If HexMessageDescriptor.StartsWith("0x") Then
                MessageDescriptor = Integer.Parse(HexMessageDescriptor.Substring(2), Globalization.NumberStyles.HexNumber)
            End If
        Catch ex As Exception
        End Try
        mLoadConfigFiles.TestMessageDescriptor = MessageDescriptor
        Dim Payload As ULong
        Payload = 0
        Try
            Dim HexPayload As String = GetDataRowField(MyTestDataRow, "Payload")
            If HexPayload.StartsWith("0x") Then
                ' Parsed as unsigned 64-bit hex; without the 0x prefix the payload stays 0.
                Payload = UInt64.Parse(HexPayload.Substring(2), Globalization.NumberStyles.HexNumber)
            End If
        Catch ex As Exception
        End Try
        mLoadConfigFiles.TestMessagePayload = Payload
        Dim Ack As Boolean
        Ack = False
        Try
            Dim RequestAck As String = GetDataRowField(MyTestDataRow, "Request Ack")
            ' Only the exact text Yes requests an acknowledgement.
            If RequestAck = "Yes" Then
                Ack = True
            End If
        Catch ex As Exception
        End Try
        mLoadConfigFiles.TestMessageAck = Ack
        ' The Line n Type columns 1 to 4 fill indexes 0 to 3; a missing or unrecognised value
        ' keeps Digital_Input.
        For i As Integer = 0 To 3
            Dim MyLineType As ELineType = ELineType.Digital_Input
            Try
                Dim LineType As String = GetDataRowField(MyTestDataRow, String.Format("Line {0} Type", i + 1))
                Select Case LineType
                    Case "Digital Input"
                        MyLineType = ELineType.Digital_Input
                    Case "Digital Output"
                        MyLineType = ELineType.Digital_Output
                    Case "Analog Input"
                        MyLineType = ELineType.Analog_Input
                End Select
            Catch ex As Exception
            End Try
            mTestLineType(i) = MyLineType
        Next

    End Sub

    Private Function GetDataRowField(ByVal ExcelDataRow As DataRow, ByVal FieldName As String) As String

        ' Returns an empty string for a blank cell (DBNull) and the cell's text otherwise. An
        ' unknown column name throws, and each caller catches it.
        Dim RawValue As Object
        RawValue = ExcelDataRow.Item(FieldName)
        If TypeOf RawValue Is DBNull Then
            Return String.Empty
        Else
            Return CStr(RawValue)
        End If

    End Function

    Private Function GetMatchingTests(ByVal Test As String) As DataTable

        Dim OleDbDataSet As Data.DataSet
        ' Quotes in the test name are doubled; a failed query gives Nothing, and GetTests then
        ' leaves tests off.
        Dim MyQuery As String = String.Format("SELECT * FROM [Tests$] WHERE Test='{0}'", If(Test, "").Replace("'", "''"))

        ' run the SQL command
        OleDbDataSet = QueryConfigurationFile(MyQuery)
        If OleDbDataSet Is Nothing Then
            Return Nothing
        Else
            Return OleDbDataSet.Tables(0)
        End If

    End Function

    Private Sub mLoadConfigFiles_OnTestBegin() Handles mLoadConfigFiles.OnTestBegin

        TestBeginThreadSafe()

    End Sub

    Private Sub TestBeginThreadSafe()

        If Not Me.IsDisposed Then
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf Me.TestBeginThreadSafe))
            Else
                ' Setting the start time starts test timing and the timeout in the timer, and it
                ' allows the manual test menu. Manual tests show Idle while they wait for the
                ' operator; the automatic ones show InProgress.
                mTestStartTime = Now
                SetInstallState(EInstallState.Installing, "Testing...")
                PlaySoundFile(GetOption("TestSoundFile"))
                For Each MyTest As ETest In GetType(ETest).GetEnumValues
                    If mTestEnable(MyTest) <> ETestEnable.Disabled Then
                        If IsManualTest(MyTest) Then
                            UpdateTestState(MyTest, ETestState.Idle)
                        Else
                            UpdateTestState(MyTest, ETestState.InProgress)
                        End If
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub mLoadConfigFiles_OnTestUpdate(ByVal Test As ETest) Handles mLoadConfigFiles.OnTestUpdate

        UpdateTestThreadSafe(Test)

    End Sub

    Private Delegate Sub UpdateTestInvoker(ByVal Test As ETest)
    Private Sub UpdateTestThreadSafe(ByVal Test As ETest)

        If Not Me.IsDisposed Then
            If Me.InvokeRequired Then
                Me.Invoke(New UpdateTestInvoker(AddressOf Me.UpdateTestThreadSafe), Test)
            Else
                UpdateTest(Test)
            End If
        End If

    End Sub

    Private Sub UpdateTest(ByVal Test As ETest)

        ' Reads the loader's latest value for the reported test and turns it into a state.
        ' Self_Test passes only on code 0 and otherwise fails, showing the code in hex such as
        ' 0x1F. The GPS count and SNR stay InProgress below their minimums instead of failing, and
        ' the fix, channel, message and GPRS tests only ever move to Passed, so a test that never
        ' succeeds is left to the timeout.
        Select Case Test

            Case ETest.Self_Test

                ' check the self test code
                Dim SelfTestCode As Long
                SelfTestCode = mLoadConfigFiles.TestSelfTestCode
                If SelfTestCode = 0 Then
                    UpdateTestState(Test, ETestState.Passed)
                Else
                    UpdateTestState(Test, ETestState.Failed, String.Format("0x{0:X}", SelfTestCode))
                End If

            Case ETest.Voltage

                Dim MyVoltage As Double
                MyVoltage = mLoadConfigFiles.TestVoltage
                ' A limit of 0 counts as unset: with a minimum of 11.5, no maximum and a reading
                ' of 12.34, the test passes and shows 12.3V.
                If mTestVoltageMinimum <> Nothing AndAlso MyVoltage < mTestVoltageMinimum Then
                    UpdateTestState(Test, ETestState.Failed, String.Format("{0:f1}V", MyVoltage))
                ElseIf mTestVoltageMaximum <> Nothing AndAlso MyVoltage > mTestVoltageMaximum Then
                    UpdateTestState(Test, ETestState.Failed, String.Format("{0:f1}V", MyVoltage))
                Else
                    UpdateTestState(Test, ETestState.Passed, String.Format("{0:f1}V", MyVoltage))
                End If

            Case ETest.Gps_Time

                Dim GpsSatelliteCount As Integer
                GpsSatelliteCount = mLoadConfigFiles.TestGpsSatellites
                ' A count of 0 is ignored, so the state stays as it was until satellites are seen.
                If GpsSatelliteCount <> 0 Then
                    If GpsSatelliteCount < mTestGpsMinSatellite Then
                        UpdateTestState(Test, ETestState.InProgress, String.Format("{0}", GpsSatelliteCount))
                    Else
                        UpdateTestState(Test, ETestState.Passed, String.Format("{0}", GpsSatelliteCount))
                    End If
                End If

            Case ETest.Gps_Fix

                Dim MyGpsFix As Boolean
                MyGpsFix = mLoadConfigFiles.TestGpsFix
                If MyGpsFix = True Then
                    UpdateTestState(Test, ETestState.Passed)
                End If

            Case ETest.Satellite_SNR

                Dim MySNR As Double
                MySNR = mLoadConfigFiles.TestSatelliteSNR
                If MySNR < mTestSatelliteMinSnr Then
                    UpdateTestState(Test, ETestState.InProgress, String.Format("{0:f1} db", MySNR))
                Else
                    UpdateTestState(Test, ETestState.Passed, String.Format("{0:f1} db", MySNR))
                End If

            Case ETest.Satellite_Channel

                Dim MyOnChannel As Boolean
                MyOnChannel = mLoadConfigFiles.TestSatelliteChannel
                If MyOnChannel = True Then
                    UpdateTestState(Test, ETestState.Passed)
                End If

            Case ETest.Satellite_Message

                Dim MyMessageSent As Boolean
                MyMessageSent = mLoadConfigFiles.TestSatelliteMessage
                If MyMessageSent = True Then
                    UpdateTestState(Test, ETestState.Passed)
                End If

            Case ETest.GPRS_Open

                Dim MyGprsOpen As Boolean
                MyGprsOpen = mLoadConfigFiles.TestGprsOpen
                If MyGprsOpen = True Then
                    UpdateTestState(Test, ETestState.Passed)
                End If

            Case ETest.Line_1_Input, ETest.Line_2_Input, ETest.Line_3_Input, ETest.Line_4_Input

                ' Line tests only update their message; passing or failing them is left to the
                ' operator through the context menu. The index is the offset from Line_1_Input, so
                ' Line_3_Input uses index 2.
                Dim LineIndex As Integer
                Dim LineInput As Integer
                Dim LineOutput As Boolean
                LineIndex = Test - ETest.Line_1_Input
                LineInput = mLoadConfigFiles.TestLineInput(LineIndex)
                LineOutput = mLoadConfigFiles.TestLineOutput(LineIndex)
                Select Case mTestLineType(LineIndex)

                    Case ELineType.Digital_Input
                        UpdateTestMessage(Test, String.Format("{0}:{1}", Translate("input"), LineInput))

                    Case ELineType.Digital_Output
                        UpdateTestMessage(Test, String.Format("{0}:{1} {2}:{3}", Translate("output"), IIf(LineOutput, 1, 0), Translate("input"), LineInput))

                    Case ELineType.Analog_Input
                        ' The input is shown divided by 1000 as volts, so 3300 displays as 3.30V.
                        UpdateTestMessage(Test, String.Format("{0}:{1:f2}V", Translate("input"), LineInput / 1000))

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Changes only the stored state and the list row, without the completion check in
    ''' UpdateTestState, so StopTest can reset tests without triggering completion again. Failed
    ''' shows the Warning icon rather than Fail, and the message column changes only when a message
    ''' is given.
    ''' </summary>
    Private Sub UpdateTestList(ByVal Test As ETest, ByVal State As ETestState, Optional ByVal Message As String = Nothing)

        ' save the state
        mTestState(Test) = State

        ' find the test in the UI list
        For Each MyListViewItem As ListViewItem In TestListView.Items
            If CInt(MyListViewItem.Tag) = Test Then

                ' update state
                Select Case State
                    Case ETestState.Idle
                        MyListViewItem.ImageIndex = EIconState.Idle
                        MyListViewItem.SubItems.Item(1).Text = String.Empty
                    Case ETestState.InProgress
                        MyListViewItem.ImageIndex = EIconState.Progress
                        MyListViewItem.SubItems.Item(1).Text = Translate("Pending")
                    Case ETestState.Passed
                        MyListViewItem.ImageIndex = EIconState.Complete
                        MyListViewItem.SubItems.Item(1).Text = Translate("Passed")
                    Case ETestState.Failed
                        MyListViewItem.ImageIndex = EIconState.Warning
                        MyListViewItem.SubItems.Item(1).Text = Translate("Failed")
                End Select

                ' update message
                If Message IsNot Nothing Then
                    MyListViewItem.SubItems.Item(2).Text = Message
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' After recording the state, scans the Required tests: any Idle or InProgress one means
    ''' unfinished, any Failed one means not all passed, and Optional tests are ignored. When no
    ''' Required test is unfinished, which also holds when no test is Required, test timing stops,
    ''' the remaining tests are reset, mTestFail records the result and the loader is told testing
    ''' is done.
    ''' </summary>
    Private Sub UpdateTestState(ByVal Test As ETest, ByVal State As ETestState, Optional ByVal Message As String = Nothing)

        ' update the test list
        UpdateTestList(Test, State, Message)

        ' check for overall trigger
        Dim AllComplete, AllPassed As Boolean
        AllComplete = True
        AllPassed = True
        For Each MyTest As ETest In [Enum].GetValues(GetType(ETest))
            If mTestEnable(MyTest) = ETestEnable.Required Then
                Select Case mTestState(MyTest)
                    Case ETestState.Idle, ETestState.InProgress
                        AllComplete = False
                    Case ETestState.Failed
                        AllPassed = False
                    Case ETestState.Passed
                    Case Else

                End Select
            End If
        Next
        If AllComplete Then

            ' stop tests
            mTestStartTime = Nothing
            StopTest(False)

            ' complete the install
            SetInstallState(EInstallState.Installing, "Completing...")

            ' set alarm if test failed
            mTestFail = Not AllPassed

            ' set test trigger
            mLoadConfigFiles.TestComplete = True

        End If

    End Sub

    Private Sub UpdateTestMessage(ByVal Test As ETest, ByVal Message As String)

        ' find the test in the UI list
        For Each MyListViewItem As ListViewItem In TestListView.Items
            ' Changes only the message column, leaving the state and icon as they are.
            If CInt(MyListViewItem.Tag) = Test Then
                MyListViewItem.SubItems.Item(2).Text = Message
            End If
        Next

    End Sub

    Private Sub StopTest(ByVal Timeout As Boolean)

        ' Only InProgress tests change: with Timeout, Required ones become Failed and the rest
        ' Idle; without it, all become Idle. It uses UpdateTestList so the completion check does
        ' not run again.
        For Each Test As ETest In [Enum].GetValues(GetType(ETest))
            Select Case mTestState(Test)
                Case ETestState.InProgress
                    If mTestEnable(Test) = ETestEnable.Required AndAlso Timeout Then
                        UpdateTestList(Test, ETestState.Failed)
                    Else
                        UpdateTestList(Test, ETestState.Idle)
                    End If
            End Select
        Next

    End Sub

    Private Sub ManualTestContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TestContextMenuStrip.Opening

        ' make sure one and only one test is selected
        If TestListView.SelectedItems.Count <> 1 Then
            e.Cancel = True
            Exit Sub
        End If

        ' make sure test is active
        If mTestStartTime = Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        ' make sure selected test can be modified
        Dim SelectedTest As Integer
        SelectedTest = GetSelectedManualTest()
        If SelectedTest < 0 Then
            e.Cancel = True
            Exit Sub
        End If

        ' set the menu option visibility accordingly
        Dim AllowStateChange, AllowOutputChange As Boolean
        TestIdleToolStripMenuItem.Visible = False
        TestPassedToolStripMenuItem.Visible = False
        TestFailedToolStripMenuItem.Visible = False
        TestToolStripSeparator.Visible = False
        TestOutputTo0ToolStripMenuItem.Visible = False
        TestOutputTo1ToolStripMenuItem.Visible = False
        AllowStateChange = True
        AllowOutputChange = False
        Select Case SelectedTest
            Case ETest.Line_1_Input, ETest.Line_2_Input, ETest.Line_3_Input, ETest.Line_4_Input
                Dim LineIndex As Integer
                LineIndex = SelectedTest - ETest.Line_1_Input
                If mTestLineType(LineIndex) = ELineType.Digital_Output Then
                    AllowOutputChange = True
                End If
        End Select
        If AllowStateChange And AllowOutputChange Then
            TestIdleToolStripMenuItem.Visible = True
            TestPassedToolStripMenuItem.Visible = True
            TestFailedToolStripMenuItem.Visible = True
            TestToolStripSeparator.Visible = True
            TestOutputTo0ToolStripMenuItem.Visible = True
            TestOutputTo1ToolStripMenuItem.Visible = True
        ElseIf AllowStateChange Then
            TestIdleToolStripMenuItem.Visible = True
            TestPassedToolStripMenuItem.Visible = True
            TestFailedToolStripMenuItem.Visible = True
        ElseIf AllowOutputChange Then
            TestOutputTo0ToolStripMenuItem.Visible = True
            TestOutputTo1ToolStripMenuItem.Visible = True
        Else
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    Private Sub TestIdleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestIdleToolStripMenuItem.Click

        Dim SelectedTest As Integer
        ' The Idle, Passed and Failed items all call UpdateTestState, so an operator's verdict can
        ' complete the test phase.
        SelectedTest = GetSelectedManualTest()
        If SelectedTest >= 0 Then
            UpdateTestState(SelectedTest, ETestState.Idle)
        End If

    End Sub

    Private Sub TestPassedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestPassedToolStripMenuItem.Click

        Dim SelectedTest As Integer
        SelectedTest = GetSelectedManualTest()
        If SelectedTest >= 0 Then
            UpdateTestState(SelectedTest, ETestState.Passed)
        End If

    End Sub

    Private Sub TestFailedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestFailedToolStripMenuItem.Click

        Dim SelectedTest As Integer
        SelectedTest = GetSelectedManualTest()
        If SelectedTest >= 0 Then
            UpdateTestState(SelectedTest, ETestState.Failed)
        End If

    End Sub

    Private Sub TestOutputTo1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestOutputTo1ToolStripMenuItem.Click

        Dim SelectedTest As Integer
        ' Drives the selected line's output high through the loader. The index is the test's
        ' offset from Line_1_Input, and the menu shows this item only for Digital_Output lines.
        SelectedTest = GetSelectedManualTest()
        If SelectedTest >= 0 Then
            Dim LineIndex As Integer
            LineIndex = SelectedTest - ETest.Line_1_Input
            mLoadConfigFiles.TestSetOutput(LineIndex, True)
        End If

    End Sub

    Private Sub TestOutputTo0ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestOutputTo0ToolStripMenuItem.Click

        Dim SelectedTest As Integer
        ' Same as the output-to-1 handler, with the output driven low.
        SelectedTest = GetSelectedManualTest()
        If SelectedTest >= 0 Then
            Dim LineIndex As Integer
            LineIndex = SelectedTest - ETest.Line_1_Input
            mLoadConfigFiles.TestSetOutput(LineIndex, False)
        End If

    End Sub

    Private Function GetSelectedManualTest() As Integer

        ' Expects one selected item, which the menu's Opening check ensures. The Tag holds the
        ' ETest set in GetTests, and a test that is not manual gives -1.
        Dim SelectedTest As ETest
        Dim MyListViewItem As ListViewItem
        MyListViewItem = TestListView.SelectedItems.Item(0)
        SelectedTest = MyListViewItem.Tag
        If IsManualTest(SelectedTest) Then
            Return SelectedTest
        End If
        Return -1

    End Function

    Private Function IsManualTest(ByVal Test As ETest) As Boolean

        ' GPS_Start and the four line tests wait for the operator: TestBeginThreadSafe leaves them
        ' Idle, and the context menu acts only on them.
        Select Case Test
            Case ETest.GPS_Start, ETest.Line_1_Input, ETest.Line_2_Input, ETest.Line_3_Input, ETest.Line_4_Input
                Return True
            Case Else
                Return False
        End Select

    End Function

#End Region

End Class
