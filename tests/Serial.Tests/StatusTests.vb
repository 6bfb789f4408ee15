Imports EllaNex.Serial
Imports Xunit

Public Class StatusTests

    Private Shared Function Describe(ParamArray Message() As Byte) As String
        ' Passes no earlier status and True, which makes every decoded description come back (the
        ' next test shows False reporting only changes); the list is joined with "|" so one string
        ' covers them all.
        Return String.Join("|", CStatus.GetStatusDescriptions(Message, Nothing, True))
    End Function

    <Fact>
    Public Sub StatusMessagesDecodeIntoDescriptions()
        ' The second byte picks the status item (10 here, shown as "0A Battery" in the grid test);
        ' &H30,&H39 read as &H3039 = 12345, which is shown as 12.345 volts.
        Assert.Equal("battery 12.345 volts", Describe(&H13, 10, 0, 0, &H30, &H39))
        ' &HFE taken as a signed byte is -2.
        Assert.Equal("temperature -2°C", Describe(&H13, 11, 0, 0, &HFE))
        ' The value 5 sets two bits, so two failure descriptions come back in one list.
        Assert.Equal("Self test failed: RAM error|Self test failed: flash memory error", Describe(&H13, 8, 0, 0, 0, 0, 5))
        Assert.Equal("Self test failed: application controller missing", Describe(&H13, 8, 0, 0, 2, 0, 0))
        Assert.Equal("receiver wide band acquired|receiver waiting for header|receiver on traffic channel", Describe(&H13, 16, 0, 2, 1, 1))
        ' The summary comes from the converter nested in CD2ReturnCapacity.
        Assert.Equal("IsatM2M channel capacity 2.5s, 10s", Describe(&H13, 61, 0, 0, 0, 5, 9, &H83, 2, &H81))
        ' Flag bit 1 says an unreserved message is waiting, so that buffer is not empty.
        Assert.Equal("transmitter idle|transmitter ack buffer empty|transmitter message buffer not empty|transmitter preallocated buffer empty|transmitter not waiting for LES ack|transmitter alarm message buffer empty|transmitter slot length 2.5 sec", Describe(&H13, 17, 0, 0, 2))
        ' Item 5 with nothing after it comes back as just its number.
        Assert.Equal("5", Describe(&H13, 5, 0))
        ' The same item behind a first byte of &H3 gives no description at all.
        Assert.Equal("", Describe(&H3, 10, 0))
    End Sub

    <Fact>
    Public Sub StatusReportsOnlyChangesAndKeepsStateOnShortMessages()
        Dim lStatus As New CStatus
        ' On a fresh status only the set traffic-channel byte counts as a change; the zero bytes
        ' report nothing.
        Assert.Equal(New String() {"receiver on traffic channel"}, CStatus.GetStatusDescriptions(New Byte() {&H13, 16, 0, 0, 0, 1}, lStatus, False))
        ' Repeating the same message changes nothing, so nothing is reported.
        Assert.Empty(CStatus.GetStatusDescriptions(New Byte() {&H13, 16, 0, 0, 0, 1}, lStatus, False))
        ' A message cut short after four bytes reports nothing and, as the next two asserts show,
        ' leaves the stored receiver state as it was.
        Assert.Empty(CStatus.GetStatusDescriptions(New Byte() {&H13, 16, 0, 3}, lStatus, False))
        Assert.Equal(CStatus.CReceiver.EChannel.traffic, lStatus.Receiver.Channel)
        Assert.Equal(CStatus.CReceiver.EDemodulator.idle, lStatus.Receiver.Demodulator)
        ' Hardware version 33 puts the software version on stream 1, whichever comes first.
        CStatus.GetStatusDescriptions(New Byte() {&H13, 2, 0, 0, &H11, &H21, 0, 2}, lStatus, False)
        CStatus.GetStatusDescriptions(New Byte() {&H13, 0, 0, 1, 2, 3, 1, &H2C}, lStatus, False)
        Assert.Equal("0.51.5", lStatus.SoftwareVersions.Version)
        ' Resending item 2 with a different byte replaces the version, although item 0 is not sent
        ' again.
        CStatus.GetStatusDescriptions(New Byte() {&H13, 2, 0, 0, &H11, 5, 0, 2}, lStatus, False)
        Assert.Equal("2.03", lStatus.SoftwareVersions.Version)
    End Sub

    <Fact>
    Public Sub PropertyGridShowsStatusByFriendlyNames()
        Dim lStatus As New CStatus
        CStatus.GetStatusDescriptions(New Byte() {&H13, 10, 0, 0, &H30, &H39}, lStatus, False)
        ' The form must be shown and messages pumped before the grid builds its items.
        Using lForm As New Form, lGrid As New PropertyGrid With {.Dock = DockStyle.Fill}
            lForm.Controls.Add(lGrid)
            lForm.Show()
            lGrid.SelectedObject = lStatus
            Application.DoEvents()
            Dim lRoot As GridItem = lGrid.SelectedGridItem
            ' The selected item may sit anywhere in the tree, so walk up to the root before
            ' reading the categories.
            While lRoot.Parent IsNot Nothing
                lRoot = lRoot.Parent
            End While
            Dim lItems As New Dictionary(Of String, GridItem)
            For Each lCategory As GridItem In lRoot.GridItems
                For Each lItem As GridItem In lCategory.GridItems
                    ' Items are keyed by label across all categories.
                    lItems(lItem.Label) = lItem
                Next
            Next
            ' Labels carry the item number in hex before the name: 10 gives "0A", 61 gives "3D".
            Assert.Contains("0A Battery", lItems.Keys)
            Assert.Contains("3D IsatM2M", lItems.Keys)
            Assert.DoesNotContain("Battery", lItems.Keys)
            Assert.DoesNotContain("22 Traffic Control", lItems.Keys)
            Assert.DoesNotContain("Serial", lItems.Keys)
            ' The value read through the grid is the battery object filled by the message above.
            Assert.Equal(12.345, CType(lItems("0A Battery").Value, CStatus.CBattery).Voltage)
        End Using
    End Sub

End Class
