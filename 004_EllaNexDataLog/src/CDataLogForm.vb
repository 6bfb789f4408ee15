' Shows terminal data log records in a grid and lets the user retrieve them over a serial link,
' erase them on the terminal, export them to a file or open them in a mapping application.
' Retrieval runs in CDataLogRetrieve while a modal progress form blocks the UI; its events arrive
' off the UI thread and are marshalled back through Invoke before they touch that form. After
' retrieval, a timer tick corrects timestamps with FixTime and rebuilds the grid through
' FillLogDataGrid. The grid decodes entries with a standard decoder plus an optional custom one
' loaded from a message designer file, whose path and enabled flag persist under the current
' user's registry key named by RegistryKeyName.
Imports System.ComponentModel
Imports Microsoft.Win32
Imports EllaNex.Messages
Imports EllaNex.Utilities
Imports EllaNex.Serial

Public Class CDataLogForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    '   members
    Private mDataLogFilterForm As New CDataLogFilterForm
    ''' <summary>
    ''' WithEvents lets the handlers below receive OnProgress, OnMessage and OnComplete; a new
    ''' instance is made for each retrieval and the field is cleared afterwards.
    ''' </summary>
    Private WithEvents mDataLogRetrieve As CDataLogRetrieve
    ''' <summary>
    ''' Exists only while a retrieval dialog is open, so every progress handler checks it for
    ''' Nothing.
    ''' </summary>
    Private mRetrieveProgressForm As CProgressForm
    Private mSerial As CSerial
    ''' <summary>
    ''' Entries last delivered by OnComplete; FixTime edits their timestamps in place and the grid
    ''' is rebuilt from them.
    ''' </summary>
    Private mDataLogEntries As CDataLogEntries
    ''' <summary>
    ''' Nothing when no designer file is loaded, the load failed or the user cleared it; the grid
    ''' then decodes with the standard poll alone.
    ''' </summary>
    Private mCustomDecodePoll As CDecodePoll
    ''' <summary>
    ''' Table behind the grid, read by Export and the map items; it stays Nothing until the grid is
    ''' first filled with entries.
    ''' </summary>
    Private mDataTable As DataTable
    Private mStandardDecodePoll As CDecodePoll

    Private mDMDFilePath As String
    Private mDMDEnabled As Boolean
    Private mMapPath As String

    'registry keys
    Private mRegistryKeyName As String

#Region "Form properties and methods"

    ''' <summary>
    ''' Settings must be read first because LoadDMDFile uses the stored path; it also fills the
    ''' grid, which returns early while there are no entries.
    ''' </summary>
    Private Sub DataLogForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadRegistry()
        LoadDMDFile()

    End Sub

    ''' <summary>
    ''' Cancelling the close and hiding keeps the instance, its decoders and entries alive for
    ''' reshowing; settings are saved each time it is hidden.
    ''' </summary>
    Private Sub DataLogForm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing

        Me.Hide()
        SaveRegistry()
        e.Cancel = True

    End Sub

    ''' <summary>
    ''' After this, Retrieve and Erase beep instead of acting, because both test mSerial.
    ''' </summary>
    Public Sub Deinitialize()

        mSerial = Nothing

    End Sub

    Public Property RegistryKeyName() As String
        Get
            Return mRegistryKeyName
        End Get
        Set(ByVal Value As String)
            mRegistryKeyName = Value
        End Set
    End Property

    ''' <summary>
    ''' Only tests whether the current user's registry key for the mapping application exists; the
    ''' key is opened read-only and closed at once.
    ''' </summary>
    Public Function GoogleMapExists() As Boolean

        Dim registryKey As RegistryKey

        registryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Google\Google Earth Plus")
        If registryKey Is Nothing Then Return False
        registryKey.Close()
        Return True


    End Function

    Public Property Serial() As CSerial
        Get
            Return mSerial
        End Get
        Set(ByVal Value As CSerial)

            mSerial = Value

            ' Retrieve and Erase are usable only while a link is assigned.
            RetrieveToolBarButton.Enabled = (mSerial IsNot Nothing)
            EraseToolBarButton.Enabled = (Serial IsNot Nothing)

        End Set
    End Property

#End Region

#Region "Form methods"

    Private Sub LoadRegistry()

        Dim registryKey As RegistryKey

        ' Skipped when RegistryKeyName was not set before Load; CreateSubKey opens or creates the
        ' key, and missing values fall back to disabled and an empty path.
        If Not mRegistryKeyName Is Nothing Then

            registryKey = Registry.CurrentUser.CreateSubKey(mRegistryKeyName)
            mDMDEnabled = CBool(registryKey.GetValue("ConfigDMDEnable", False))
            mDMDFilePath = registryKey.GetValue("ConfigDMDFile", String.Empty).ToString
            ShowFilePath(mDMDFilePath, DMDTextBox, mDMDEnabled)
            registryKey.Close()

        End If

    End Sub

    ''' <summary>
    ''' Only the file name is shown, so C:\Logs\custom.dmd displays as custom.dmd; when disabled the
    ''' box is emptied but the stored path is kept.
    ''' </summary>
    Private Sub ShowFilePath(ByVal FilePath As String, ByVal FileTextBox As TextBox, ByVal Enabled As Boolean)

        If Enabled Then
            FileTextBox.Text = System.IO.Path.GetFileName(FilePath)
        Else
            FileTextBox.Text = String.Empty
        End If

    End Sub

    Private Sub SaveRegistry()

        Dim registryKey As RegistryKey

        ' Writes whatever flag and path are current, including an empty path.
        If mRegistryKeyName IsNot Nothing Then

            registryKey = Registry.CurrentUser.CreateSubKey(mRegistryKeyName)
            registryKey.SetValue("ConfigDMDEnable", mDMDEnabled)
            registryKey.SetValue("ConfigDMDFile", mDMDFilePath)
            registryKey.Close()

        End If

    End Sub

    ''' <summary>
    ''' On any load failure custom decoding is shown as disabled and the grid is refilled without it.
    ''' </summary>
    Private Sub LoadDMDFile()

        Try
            ' The decoder is rebuilt from the stored path on every call; success leaves
            ' mDMDEnabled unchanged.
            mCustomDecodePoll = New CDecodePoll(EllaNex.Configuration.CCustomPoll.Load(mDMDFilePath))
        Catch er As Exception
            mCustomDecodePoll = Nothing
            mDMDEnabled = False
            ShowFilePath(mDMDFilePath, DMDTextBox, mDMDEnabled)
            FillLogDataGrid()
            Return
        End Try

        'if the message designer file is found, update the custom messages.
        FillLogDataGrid()

    End Sub

    Private Sub LogToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles LogToolBar.ButtonClick

        If e.Button Is RetrieveToolBarButton Then
            Retrieve()
        ElseIf e.Button Is ExportToolBarButton Then
            Export()
        ElseIf e.Button Is EraseToolBarButton Then
            [Erase]()
        ElseIf e.Button Is MapToolBarButton Then
            Dim contextMenu As ContextMenu
            contextMenu = DirectCast(MapToolBarButton.DropDownMenu, ContextMenu)
            ' Places the drop-down menu at the button's left edge, just below its bottom edge, in
            ' toolbar coordinates.
            contextMenu.Show(LogToolBar, New Point(MapToolBarButton.Rectangle.X, MapToolBarButton.Rectangle.Y + MapToolBarButton.Rectangle.Height))
        End If

    End Sub

#End Region

#Region "Data Log"

    Private Sub Retrieve()

        If mSerial Is Nothing Then
            Beep()
            Return
        End If

        ' The filter form is a single reused instance, so its previous choices reappear each time.
        If mDataLogFilterForm.ShowDialog(Me) <> DialogResult.OK Then
            Return
        End If

        'clear earlier results while retrieving new log data.
        LogDataGrid.DataSource = Nothing

        'display progress form
        mRetrieveProgressForm = New CProgressForm
        mRetrieveProgressForm.Title = "Data Log"
        mRetrieveProgressForm.Marquee(3)

        mDataLogRetrieve = New CDataLogRetrieve(mSerial)
        mDataLogRetrieve.TypeMask = mDataLogFilterForm.TypeMask
        mDataLogRetrieve.Attributes = mDataLogFilterForm.Attributes

        ' Only one range pair is passed: sequence numbers or start and end times, chosen by the
        ' filter form.
        If mDataLogFilterForm.UseSequence Then
            'sequence mode
            mDataLogRetrieve.UseSequence = True
            mDataLogRetrieve.StartSequence = mDataLogFilterForm.StartSequence
            mDataLogRetrieve.EndSequence = mDataLogFilterForm.EndSequence
        Else
            'time mode
            mDataLogRetrieve.UseSequence = False
            mDataLogRetrieve.StartTime = mDataLogFilterForm.StartTime
            mDataLogRetrieve.EndTime = mDataLogFilterForm.EndTime
        End If

        mDataLogRetrieve.TimeOffset = mDataLogFilterForm.TimeOffset
        mDataLogRetrieve.PollMask = mDataLogFilterForm.PollMask
        mDataLogRetrieve.StatusMask = mDataLogFilterForm.StatusMask
        mDataLogRetrieve.ErrorMask = mDataLogFilterForm.ErrorMask

        ' Start must precede ShowDialog, which blocks here until OnComplete closes the dialog with
        ' OK or the user cancels; Abort is reached only on cancel.
        mDataLogRetrieve.Start()
        Select Case mRetrieveProgressForm.ShowDialog
            Case DialogResult.Cancel : mDataLogRetrieve.Abort()
            Case DialogResult.OK 'do nothing; wait for mDataLogRetrieve_OnComplete which should be called any moment.
        End Select

        ' The grid rebuild is deferred to a timer tick so OnComplete can store the entries first,
        ' and FixTime and FillLogDataGrid then run on the UI thread.
        RefreshTimer.Enabled = True

        ' Once these are cleared, late progress events find no form and are ignored.
        mDataLogRetrieve = Nothing
        mRetrieveProgressForm.Dispose()
        mRetrieveProgressForm = Nothing

    End Sub

    Private Sub Export()

        'check for no data
        If mDataTable Is Nothing Then
            Beep()
            Return
        End If

        If ExportFileDialog.ShowDialog(Me) <> DialogResult.OK Then
            Return
        End If

        Try

            ' FilterIndex is 1-based and follows the order of entries in ExportFileDialog's
            ' filter; any other index writes nothing.
            Select Case ExportFileDialog.FilterIndex
                Case 1 'CSV
                    Messages.CDataLogExport.ExportCSV(ExportFileDialog.FileName, mDataTable, Nothing)
                Case 2 'GPX
                    Messages.CDataLogExport.ExportGPX(ExportFileDialog.FileName, mDataTable, Nothing)
                Case 3 'KML
                    Messages.CDataLogExport.ExportKML(ExportFileDialog.FileName, mDataTable, Nothing, Nothing, True, True)
            End Select

        Catch er As Exception
            MessageBox.Show("An error occured while exporting data log to a file:" & vbCr & vbCr & er.Message, "Data Log", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub DMDBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DMDBrowseButton.Click

        Dim filePath As String

        ' GetFilePath returns Nothing on cancel, which leaves the current settings untouched.
        filePath = GetFilePath("Message Designer", "dmd", mDMDFilePath)
        If filePath Is Nothing Then
            Return
        Else
            mDMDFilePath = filePath
            ' Choosing a file enables custom decoding before loading it; LoadDMDFile turns the
            ' flag off again if the load fails.
            mDMDEnabled = True
            ShowFilePath(mDMDFilePath, DMDTextBox, mDMDEnabled)
            LoadDMDFile()
        End If

    End Sub

    Private Function GetFilePath(ByVal Description As String, ByVal Extension As String, ByVal InitialFilePath As String) As String

        Dim dialog As New OpenFileDialog

        If Not InitialFilePath Is Nothing Then dialog.FileName = InitialFilePath
        ' With "Message Designer" and "dmd" this gives "Message Designer files (*.dmd)|*.dmd|All
        ' files (*.*)|*.*".
        dialog.Filter = String.Format("{0} files (*.{1})|*.{1}|All files (*.*)|*.*", Description, Extension)

        If dialog.ShowDialog(Me) <> DialogResult.OK Then
            Return Nothing
        Else
            Return dialog.FileName
        End If

    End Function

    Private Sub DMDClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DMDClearButton.Click

        ' Acts only when a decoder is loaded; the flag and path are left as they are, so the next
        ' Load reloads the same file.
        If mCustomDecodePoll IsNot Nothing Then
            DMDTextBox.Text = String.Empty
            mCustomDecodePoll = Nothing
            FillLogDataGrid()
        End If

    End Sub

    ''' <summary>
    ''' The static message array is built on the first confirmed erase and reused by later calls on
    ''' this instance; it is sent as-is, with no reply awaited here.
    ''' </summary>
    Private Sub [Erase]()

        Dim result As DialogResult

        If mSerial Is Nothing Then
            Beep()
            Return
        End If

        'warn user before erasing log data
        result = MessageBox.Show("Erase all data log records stored in the terminal?", "Data Log", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result <> DialogResult.OK Then
            Return
        End If

        'create the message (only once)
        Static EraseMessage As Byte() = New Byte() {6, 66, 0, 11, 1, 16, &HA5, &H5A}

        'send the message to the terminal
        mSerial.SendTerminalMessage(EraseMessage)

    End Sub

    Private Sub mDataLogRetrieve_OnProgress(ByVal Percent As Integer) Handles mDataLogRetrieve.OnProgress

        ' A negative value signals progress of unknown size, so the marquee is kept running
        ' instead of setting a percentage.
        If Percent < 0 Then
            MarqueeKeepAliveThreadSafe()
        Else
            ProgressPercentThreadSafe(Percent)
        End If

    End Sub

    Private Sub MarqueeKeepAliveThreadSafe()

        ' Event handlers run on the retrieval thread; Invoke calls this same method again on the
        ' UI thread, where InvokeRequired is False, and blocks the worker until it returns.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf MarqueeKeepAliveThreadSafe))
        ElseIf mRetrieveProgressForm IsNot Nothing Then
            mRetrieveProgressForm.Marquee(3)
        End If

    End Sub

    Private Delegate Sub IntegerInvoker(ByVal Value As Integer)
    Private Sub ProgressPercentThreadSafe(ByVal Percent As Integer)

        If Me.InvokeRequired Then
            ' The percentage travels to the UI thread as the delegate's argument.
            Me.Invoke(New IntegerInvoker(AddressOf ProgressPercentThreadSafe), Percent)
        ElseIf mRetrieveProgressForm IsNot Nothing Then
            mRetrieveProgressForm.Percent = Percent
        End If

    End Sub

    Private Sub mDataLogRetrieve_OnComplete(ByVal DataLogEntries As CDataLogEntries) Handles mDataLogRetrieve.OnComplete

        ' Stored on the worker thread before the dialog closes, so the later timer tick finds the
        ' new entries.
        mDataLogEntries = DataLogEntries
        CloseProgressThreadSafe()

    End Sub

    Private Sub CloseProgressThreadSafe()

        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf CloseProgressThreadSafe))
        ElseIf mRetrieveProgressForm IsNot Nothing Then
            ' Setting DialogResult to OK makes the ShowDialog call in Retrieve return OK, which
            ' tells completion apart from a user cancel.
            mRetrieveProgressForm.DialogResult = DialogResult.OK
            mRetrieveProgressForm.Close()
        End If

    End Sub

    Private Sub mDataLogRetrieve_OnMessage(ByVal Text As String) Handles mDataLogRetrieve.OnMessage

        ProgressMessageThreadSafe(Text)

    End Sub

    Private Delegate Sub StringInvoker(ByVal Text As String)
    Private Sub ProgressMessageThreadSafe(ByVal Text As String)

        If Me.InvokeRequired Then
            Me.Invoke(New StringInvoker(AddressOf ProgressMessageThreadSafe), Text)
        ElseIf mRetrieveProgressForm IsNot Nothing Then
            mRetrieveProgressForm.Message = Text
        End If

    End Sub

    ''' <summary>
    ''' Walks entries from last to first, deriving an offset from each time-sequence entry and
    ''' adding it to earlier entries whose timestamps fall before the cutoff. For example, a
    ''' sequence entry stamped 1,000,100 s after the base date with sequence 100 gives offset
    ''' 1,000,000, so an earlier bad entry stamped 40 s after the base becomes 1,000,040 s.
    ''' </summary>
    Public Sub FixTime()

        Dim index As Integer
        Dim offset As Int64

        ' Nothing to correct before the first completed retrieval.
        If mDataLogEntries Is Nothing Then Return

        'search backwards for the largest sequence first
        For index = mDataLogEntries.Count - 1 To 0 Step -1

            With mDataLogEntries(index)
                Dim sequence As Int64
                If .EntryType = CDataLogEntry.EEntryType.TimeSequence Then
                    'update the offset everytime a time sequence entry is encountered
                    sequence = Convert.ToInt64(CUtilities.BytesToInt(.DataBytes, 0))
                    ' Sequences of zero or less, or of a year or more, leave the previous offset
                    ' in force.
                    If sequence > 0 AndAlso sequence < 31536000 Then
                        'max acceptable offset is 1 year in the past
                        offset = CLng(.Timestamp.Subtract(New Date(1980, 1, 1)).TotalSeconds)
                        offset = offset - sequence
                    End If
                ' The offset starts at 0, so bad entries after the last time-sequence entry are
                ' left as they were.
                ElseIf .Timestamp < New Date(1981, 1, 1) Then
                    'only fix the egregiously invalid timestamps (ie, before 1981)
                    .Timestamp = .Timestamp.AddSeconds(offset)
                End If

                'reset the offset after each power up or state save recall entry
                If .EntryType = CDataLogEntry.EEntryType.StateSaveRecall Then
                    ' The reset comes after the fix-up, so the recall entry itself is still
                    ' corrected with the previous offset.
                    offset = 0
                End If
            End With

        Next

    End Sub

    ''' <summary>
    ''' Builds a new table on each call from the stored entries and both decoders, so it also serves
    ''' to re-decode after the custom decoder changes.
    ''' </summary>
    Public Sub FillLogDataGrid()

        'make sure standard poll is available
        LoadStandardPoll()

        'exit if no data
        If mDataLogEntries Is Nothing Then
            Return
        End If

        Dim logTable As New DataTable("LogTable")
        CreateDataColumns(logTable)
        FillDataTable(logTable)

        Dim dataView As New DataView(logTable)
        ' Relies on CDataLogDataGrid.CreateDataColumns having made a column named Sequence.
        dataView.Sort = "Sequence asc"
        LogDataGrid.DataSource = dataView

        mDataTable = logTable

        ' Exporting and mapping are offered only when at least one row was produced.
        ExportToolBarButton.Enabled = mDataTable.Rows.Count > 0
        MapGoogleEarthMenuItem.Enabled = mDataTable.Rows.Count > 0
        MapSmallGoogleEarthMenuItem.Enabled = mDataTable.Rows.Count > 0

    End Sub

    Private Sub LoadStandardPoll()

        If mStandardDecodePoll Is Nothing Then
            mStandardDecodePoll = New CDecodePoll
        End If

    End Sub

    Private Sub CreateDataColumns(ByVal LogDataTable As DataTable)

        CDataLogDataGrid.CreateDataColumns(LogDataTable, LogDataGrid, mDataLogEntries, mStandardDecodePoll, mCustomDecodePoll, False)

    End Sub

    Public Sub FillDataTable(ByVal LogDataTable As DataTable)

        CDataLogDataGrid.FillDataTable(LogDataTable, mDataLogEntries, mStandardDecodePoll, mCustomDecodePoll, False)

    End Sub

    ''' <summary>
    ''' Both menu items share this handler and produce the same export.
    ''' </summary>
    Private Sub MapGoogleEarthMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapGoogleEarthMenuItem.Click, MapSmallGoogleEarthMenuItem.Click

        If GoogleMapExists() Then

            Try
                Dim kmlFilePath As String
                Dim tempFilePath As String

                ' GetTempFileName creates an empty uniquely named file; moving it to the .kml name
                ' in the temp folder keeps that name unique while giving the extension needed to
                ' open it.
                tempFilePath = System.IO.Path.GetTempFileName
                kmlFilePath = System.IO.Path.Combine(System.IO.Path.GetTempPath, System.IO.Path.GetFileNameWithoutExtension(tempFilePath) & ".kml")
                System.IO.File.Move(tempFilePath, kmlFilePath)

                Messages.CDataLogExport.ExportKML(kmlFilePath, mDataTable, "Data Log", Nothing, True, True)

                ' Opens the file with whatever program is associated with the .kml extension.
                EllaNex.Utilities.ShellExecute.ShellExecute(kmlFilePath)

            Catch er As Exception
                MessageBox.Show("An error occured while attempting to view in Google Earth:" & vbCr & vbCr & er.Message, "Data Log", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else

            ' Declining does nothing further.
            If MessageBox.Show("Google Earth is not installed." & vbCr & "Download Google Earth now?", "Data Log", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                EllaNex.Utilities.ShellExecute.ShellExecute("http://earth.google.com/")
            End If

        End If

    End Sub

    Private Sub RefreshTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshTimer.Tick

        ' The timer is disabled first so each retrieval triggers exactly one correction and
        ' refill.
        RefreshTimer.Enabled = False
        FixTime()
        FillLogDataGrid()

    End Sub

#End Region


End Class
