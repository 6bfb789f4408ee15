Imports System.IO
Imports System.Text
Imports EllaNex.Load
Imports EllaNex.Utilities
Imports Microsoft.Win32
Imports Xunit

Public Class LoadTests

    ''' <summary>
    ''' Current-user key shared by the dialog tests; each test deletes it first so one test's saved
    ''' choices never feed another.
    ''' </summary>
    Private Const KeyName As String = "Software\EllaNex\LoadTests"

    Private Shared Function NewFolder() As String
        ' A new GUID names each folder, so tests never see each other's files.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "LoadTests" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Text defaults to empty, so a name alone is enough where a test only needs the file to exist.
    ''' </summary>
    Private Shared Function NewFile(ByVal Folder As String, ByVal Name As String, Optional ByVal Text As String = "") As String
        Dim filePath As String = Path.Combine(Folder, Name)
        File.WriteAllText(filePath, Text)
        Return filePath
    End Function

    ''' <summary>One Intel HEX line: count, address, type, data and the two's complement checksum.</summary>
    Private Shared Function HexRecord(ByVal RecordType As Integer, ByVal Address As Integer, ByVal ParamArray Data As Byte()) As String
        ' Traced for an end record, HexRecord(1, 0): bytes 00 00 00 01 sum to 1, the checksum is
        ' (256 - 1) And FF = FF, giving ":00000001FF".
        Dim bytes As New List(Of Byte) From {CByte(Data.Length), CByte(Address >> 8), CByte(Address And &HFF), CByte(RecordType)}
        bytes.AddRange(Data)
        Dim sum As Integer = bytes.Sum(Function(b) CInt(b))
        ' The outer And &HFF turns a sum whose low byte is zero into checksum 00 rather than 256,
        ' which CByte could not hold.
        bytes.Add(CByte((256 - (sum And &HFF)) And &HFF))
        Return ":" & CUtilities.BytesToHex(bytes.ToArray).ToUpper
    End Function

    ''' <summary>Program text as instructions: two characters in the low and middle bytes, upper byte zero.</summary>
    Private Shared Function TextRecords(ByVal Address As Integer, ByVal Text As String) As String
        Dim data As New List(Of Byte)
        ' Two NUL characters end the text; each time the count reaches 2 mod 4, two zero bytes
        ' follow, so every four bytes hold two characters and two zeros.
        For Each c As Char In Text & ChrW(0) & ChrW(0)
            data.Add(CByte(AscW(c)))
            If data.Count Mod 4 = 2 Then data.AddRange({CByte(0), CByte(0)})
        Next
        Dim lines As New StringBuilder
        ' Data is cut into records of at most 16 bytes, each address advanced by its offset;
        ' "SLX_APP_VER=1.02.3" plus two NULs is 20 characters, 40 bytes, so records of 16, 16 and
        ' 8.
        For i As Integer = 0 To data.Count - 1 Step 16
            lines.AppendLine(HexRecord(0, Address + i, data.GetRange(i, Math.Min(16, data.Count - i)).ToArray))
        Next
        Return lines.ToString
    End Function

    ''' <summary>A program at 0x400 holding the version text, and one configuration register.</summary>
    Private Shared Function VersionHex(ByVal Version As String) As String
        ' The type 4 record with 01 F0 sets the upper address to 0x01F0, so data at 0 sits at byte
        ' 0x1F00000, word 0xF80000; the text sits at byte 0x400, word 0x200; type 1 ends the file.
        Return TextRecords(&H400, "SLX_APP_VER=" & Version) &
            HexRecord(4, 0, &H1, &HF0) & vbCrLf &
            HexRecord(0, 0, &HCF, 0, 0, 0) & vbCrLf &
            HexRecord(1, 0) & vbCrLf
    End Function

    Private Shared Function Convert(ByVal Hex As String) As Byte()
        ' Feeds ASCII text to the stream overload, so conversion tests need no file on disk.
        Return CLoadHexFile.ConvertHexFile(New MemoryStream(Encoding.ASCII.GetBytes(Hex)))
    End Function

    <Fact>
    Public Sub LoadFilesDialogRestoresClearsAndSavesChoices()
        Dim folder As String = NewFolder()
        Dim dsd As String = NewFile(folder, "a.dsd")
        ' DAT choices are stored as several paths joined by "|".
        Dim dats As String = NewFile(folder, "x.dat") & "|" & NewFile(folder, "y.dat")
        NewFile(folder, "Main-H1-v1.2.s19")
        Registry.CurrentUser.DeleteSubKeyTree(KeyName, False)
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(KeyName)
        key.SetValue("ConfigS19Enable", True)
        key.SetValue("ConfigS19File", folder & "\")
        key.SetValue("ConfigDSDEnable", True)
        key.SetValue("ConfigDSDFile", dsd)
        key.SetValue("ConfigDATEnable", True)
        key.SetValue("ConfigDATFile", dats)
        key.SetValue("ConfigMBCEnable", True)
        ' The MBC choice names a file that is never created.
        key.SetValue("ConfigMBCFile", Path.Combine(folder, "gone.mbc"))
        key.Close()

        Using dialog As New CLoadConfigForm
            dialog.RegistryKeyName = KeyName
            dialog.Initialize()
            dialog.Show()
            ' A folder choice is shown as the file it will pick, the DAT paths as their names
            ' joined by "; ", and the MBC choice to a missing file comes back as Nothing.
            Assert.Equal(folder & "\", dialog.S19FilePath)
            Assert.Equal("auto select: Main-H1-v1.2.s19", dialog.Controls.Find("S19TextBox", True)(0).Text)
            Assert.Equal(dsd, dialog.DSDFilePath)
            Assert.Equal(dats, dialog.DATFilePath)
            Assert.Equal("x.dat; y.dat", dialog.Controls.Find("DATTextBox", True)(0).Text)
            Assert.Null(dialog.MBCFilePath)
            Assert.Null(dialog.HEXFilePath)

            ' Clearing DSD empties both its path and its text box; OK then saves it as disabled
            ' while the old path stays in ConfigDSDFile.
            CType(dialog.Controls.Find("DSDClearButton", True)(0), Button).PerformClick()
            Assert.Null(dialog.DSDFilePath)
            Assert.Equal("", dialog.Controls.Find("DSDTextBox", True)(0).Text)
            CType(dialog.Controls.Find("OKButton", True)(0), Button).PerformClick()
            Assert.Equal(DialogResult.OK, dialog.DialogResult)
        End Using

        ' SetValue with a Boolean stores its text, so enable flags read back as the strings "True"
        ' or "False"; the missing MBC file was saved as disabled.
        key = Registry.CurrentUser.OpenSubKey(KeyName)
        Assert.Equal("False", key.GetValue("ConfigDSDEnable"))
        Assert.Equal(dsd, key.GetValue("ConfigDSDFile"))
        Assert.Equal("True", key.GetValue("ConfigDATEnable"))
        Assert.Equal("False", key.GetValue("ConfigMBCEnable"))
        key.Close()
    End Sub

    ''' <summary>Clicks the firmware Browse button while a timer answers each dialog it opens with the next button.</summary>
    Private Shared Sub BrowseFirmware(ByVal Dialog As CLoadConfigForm, ByVal ParamArray Answers As String())
        ' Answers are used in order; on each tick at most one matching button per open form is
        ' clicked and taken from the queue.
        Dim pending As New Queue(Of String)(Answers)
        ' A WinForms timer ticks on the UI thread, so it still fires while PerformClick below sits
        ' inside the modal dialog it opened.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot Dialog AndAlso x.Visible).ToArray()
                                           ' Looks at buttons on the form and on its direct child
                                           ' controls, comparing text with the & mnemonic marker
                                           ' removed.
                                           For Each b As Button In f.Controls.OfType(Of Button)().Concat(f.Controls.OfType(Of Control).SelectMany(Function(c) c.Controls.OfType(Of Button)())).ToArray()
                                               If pending.Count > 0 AndAlso b.Text.Replace("&", "") = pending.Peek() Then
                                                   pending.Dequeue()
                                                   b.PerformClick()
                                                   Exit For
                                               End If
                                           Next
                                       Next
                                   End Sub
            timer.Start()
            CType(Dialog.Controls.Find("S19BrowseButton", True)(0), Button).PerformClick()
        End Using
        ' All answers must have been used; otherwise an expected button never showed up.
        Assert.Empty(pending)
    End Sub

    <Fact>
    Public Sub FirmwareBrowseCancelledKeepsTheChoice()
        Dim folder As String = NewFolder()
        NewFile(folder, "Main-H1-v1.2.s19")
        Registry.CurrentUser.DeleteSubKeyTree(KeyName, False)
        ' First run: nothing saved and no firmware folder, so the folder dialog opens at no path.
        Using dialog As New CLoadConfigForm
            dialog.RegistryKeyName = KeyName
            dialog.Initialize()
            dialog.Show()
            ' On a first run, answering Yes then Cancel leaves no firmware choice.
            BrowseFirmware(dialog, "Yes", "Cancel")
            Assert.Null(dialog.S19FilePath)
        End Using
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(KeyName)
            key.SetValue("ConfigS19Enable", True)
            key.SetValue("ConfigS19File", folder & "\")
        End Using
        Using dialog As New CLoadConfigForm
            dialog.RegistryKeyName = KeyName
            dialog.Initialize()
            dialog.Show()
            ' With a saved folder, the same Yes then Cancel keeps the folder and its auto select
            ' text.
            BrowseFirmware(dialog, "Yes", "Cancel")
            Assert.Equal(folder & "\", dialog.S19FilePath)
            Assert.Equal("auto select: Main-H1-v1.2.s19", dialog.Controls.Find("S19TextBox", True)(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub FirmwareFolderShowsHighestVersionOfEach()
        Dim folder As String = NewFolder()
        ' An empty folder and a missing folder both give Nothing.
        Assert.Null(CLoadConfigFiles.GetHighestVersions(folder & "\"))
        Assert.Null(CLoadConfigFiles.GetHighestVersions(Path.Combine(folder, "none") & "\"))
        ' Versions compare by number part, so v2.13 beats v2.3.1 and v1.2.4 beats v1.0; .S19
        ' matches regardless of case, while .hex and .txt are left out, even at 9.0.
        For Each name As String In {"DMR-H1-v2.3.1.s19", "DMR-H1-v2.13.s19", "DMR-H2-v1.2.4.S19", "DMR-H2-v1.0.s19", "DMR-H2-v9.0.hex", "notes.txt"}
            NewFile(folder, name)
        Next
        Assert.Equal("DMR-H1-v2.13.s19; DMR-H2-v1.2.4.S19", CLoadConfigFiles.GetHighestVersions(folder & "\"))
    End Sub

    <Fact>
    Public Sub HexFileConvertsToImageWithVersion()
        Dim image As Byte() = Convert(VersionHex("1.02.3"))
        Assert.Equal(10 + 7 + 2 + 7 + 192, image.Length)
        ' The integer at offset 6 reads 2, matching the two blocks described below.
        Assert.Equal(2UI, CUtilities.BytesToInt(image, 6))
        ' The configuration register block comes first, then the program block at word 0x200.
        Assert.Equal(New Byte() {1, 2, 1, 0, &HF8, 0, 0, 0, &HCF}, image.Skip(10).Take(9).ToArray)
        Assert.Equal(New Byte() {2, 3, 64, 0, 0, 2, 0}, image.Skip(19).Take(7).ToArray)
        ' The version text is read back from the program block of the image.
        Assert.Equal("1.02.3", CLoadHexFile.GetBinFileVersion(image))
    End Sub

    <Fact>
    Public Sub HexRecordTypesAndAddressExtensions()
        ' A plain data record at address 0 with bytes 01 02 03 00, reused after each address
        ' extension.
        Dim data As String = HexRecord(0, 0, 1, 2, 3, 0) & vbCrLf
        ' Segment 2000 is byte 20000, word 10000; linear 0001 is byte 10000, word 8000.
        Assert.Equal(New Byte() {0, 1, 0, 0}, Convert(HexRecord(2, 0, &H20, 0) & vbCrLf & data).Skip(13).Take(4).ToArray)
        Assert.Equal(New Byte() {0, 0, &H80, 0}, Convert(HexRecord(4, 0, 0, 1) & vbCrLf & data).Skip(13).Take(4).ToArray)
        ' Lines with no colon are skipped, as is an empty file; bad hex, a bad checksum or a wrong
        ' length stops the conversion.
        Assert.Equal(10, Convert("" & vbCrLf & "; comment" & vbCrLf & HexRecord(1, 0)).Length)
        ' In ":0400000001020300F7" the bytes 04 00 00 00 01 02 03 00 sum to 0x0A, so a matching
        ' checksum would be F6; ":0100000000" announces one data byte but carries none.
        For Each damaged As String In {":0G", ":0400000001020300F7", ":0100000000"}
            Assert.Equal("Record not valid: " & damaged, Assert.Throws(Of Exception)(Sub() Convert(damaged)).Message)
        Next
        ' A configuration record of 8 bytes holds two registers, F80000 and F80002.
        Dim image As Byte() = Convert(HexRecord(4, 0, 1, &HF0) & vbCrLf & HexRecord(0, 0, &HCF, 0, 0, 0, 7, 0, 0, 0))
        ' The second register, F80002, holds 07, while 0xCF stays in F80000.
        Assert.Equal(New Byte() {1, 2, 1, 0, &HF8, 0, 2, 0, 7}, image.Skip(19).ToArray)
        ' The data bytes 01 02 03 come out of the program block reversed, as 03 02 01.
        Assert.Equal(New Byte() {3, 2, 1}, Convert(data).Skip(17).Take(3).ToArray)
        ' Without the version text, GetBinFileVersion gives Nothing rather than throwing.
        Assert.Null(CLoadHexFile.GetBinFileVersion(Convert(data)))

        Assert.Equal("Unexpected record type: 3", Assert.Throws(Of Exception)(Sub() Convert(HexRecord(3, 0, 0, 0, 0, 0))).Message)
        ' Type 4 with 00 06 moves the data above the accepted address range.
        Assert.StartsWith("Record address out of range", Assert.Throws(Of Exception)(Sub() Convert(HexRecord(4, 0, 0, 6) & vbCrLf & data)).Message)
        ' Twenty-one zero bytes are not taken as a program image, so this throws instead of
        ' returning Nothing.
        Assert.Equal("Not a valid application controller program file", Assert.Throws(Of Exception)(Sub() CLoadHexFile.GetBinFileVersion(New Byte(20) {})).Message)
    End Sub

    <Fact>
    Public Sub HexFileToFileReplacesOldOutput()
        Dim folder As String = NewFolder()
        Dim hexPath As String = NewFile(folder, "app.hex", VersionHex("1.0"))
        ' The old app.bin is 5000 bytes, longer than the image, so equal contents show the output
        ' replaces the file rather than writing over its start.
        Dim binPath As String = NewFile(folder, "app.bin", New String("x"c, 5000))
        CLoadHexFile.ConvertHexFile(hexPath, binPath)
        Assert.Equal(Convert(VersionHex("1.0")), File.ReadAllBytes(binPath))
    End Sub

    <Fact>
    Public Sub UpgradeFilesGiveTypeVersionIndexAndChecksum()
        Dim folder As String = NewFolder()
        ' The name gives description Main, index 3 and version 1023, matching the embedded
        ' "1.02.3"; the checksum is the byte sum kept to 16 bits.
        Dim hexFile As CUpgradeFile = CUpgradeFile.Load(NewFile(folder, "Main-v1.2.3-i3.HEX", VersionHex("1.02.3")))
        Assert.Equal(CUpgradeFile.EType.ProgramFile, hexFile.Type)
        Assert.Equal(1023, hexFile.Version)
        Assert.Equal("1.2.3", hexFile.VersionString)
        Assert.Equal(3, hexFile.Index)
        Assert.Equal("Main", hexFile.Description)
        Assert.Equal(hexFile.Data.Sum(Function(b) CInt(b)) And &HFFFF, hexFile.Checksum)

        ' A converted image as .bin takes its version from the embedded text when the name has none.
        File.WriteAllBytes(Path.Combine(folder, "Main.binz"), hexFile.Data)
        ' Main.binz has no version in its name, so the version comes from the text inside and the
        ' index defaults to 0.
        Dim binFile As CUpgradeFile = CUpgradeFile.Load(Path.Combine(folder, "Main.binz"))
        Assert.Equal(CUpgradeFile.EType.ProgramFile, binFile.Type)
        Assert.Equal(1023, binFile.Version)
        Assert.Equal(0, binFile.Index)

        ' .Dat in any case is a data file; v2 gives version 2000, and the checksum of FF 01 02 is
        ' 0xFF + 1 + 2 = 0x102.
        Dim datFile As CUpgradeFile = CUpgradeFile.Load(New MemoryStream(New Byte() {&HFF, 1, 2}), "Table-v2-i7.Dat")
        Assert.Equal(CUpgradeFile.EType.DataFile, datFile.Type)
        Assert.Equal(2000, datFile.Version)
        Assert.Equal(7, datFile.Index)
        Assert.Equal(&H102, datFile.Checksum)
        Assert.Equal(3, datFile.Size)
    End Sub

    <Fact>
    Public Sub UpgradeFileRefusesMalformedNameOrData()
        ' A .txt extension, a .datx extension and a name with no stem before the extension are
        ' each refused with the same message.
        For Each name As String In {"Main-v1.2.3.txt", "Main.datx", ".dat"}
            Assert.Equal("Filename format not valid", Assert.Throws(Of Exception)(Function() CUpgradeFile.Load(New MemoryStream(New Byte(3) {}), name)).Message)
        Next
        Dim hex As New MemoryStream(Encoding.ASCII.GetBytes(VersionHex("1.02.3")))
        ' A name version that differs from the embedded text is refused, with both versions in the
        ' message.
        Assert.Equal("Filename version (1.2.4) does not match embedded version 1.2.3", Assert.Throws(Of Exception)(Function() CUpgradeFile.Load(hex, "Main-v1.2.4.hex")).Message)
        ' A .bin of zero bytes fails the same image check as GetBinFileVersion.
        Assert.Equal("Not a valid application controller program file", Assert.Throws(Of Exception)(Function() CUpgradeFile.Load(New MemoryStream(New Byte(20) {}), "Main.bin")).Message)
    End Sub

End Class
