Imports System.ComponentModel
Imports System.IO
Imports EllaNex.Configuration
Imports EllaNex.Parameters
Imports Xunit

''' <summary>
''' Each test builds its own CParameters store and checks the typed wrappers, the text converters
''' and the GTM file against that store.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub BoundParameterFieldsWriteTheStoreAndKeepTheOtherBits()
        Dim p As New CParameters(2, 2006)
        p(9) = &H5UL
        p(&H47) = &H8UL
        ' Seeds bits 20 to 51 with ones so that the schedule assertions can show that writing a
        ' field leaves every bit outside it untouched.
        p(&H50) = &HFFFFFFFFUL << 20
        Dim Sheet As New CConfigAll(p)
        ' A setter writing bv(Section) directly, as most parameter kinds do.
        Dim Satellite As CSatelliteParameter = Sheet.x0009_Satellite
        Satellite.AutoSwitch = True
        ' AutoSwitch adds bit 31 to the seeded 5, which gives 80000005.
        Assert.Equal(&H80000005UL, p(9))
        ' A setter assigning a modified copy back through bv.
        Sheet.x0047_RxHandling.Store = True
        ' The seeded 8 stays and Store adds bit 0, which gives 9.
        Assert.Equal(&H9UL, p(&H47))
        ' A setter through the default Unsigned property.
        Dim Schedule As New CScheduleParameter(p, CParameters.EParm.Schedule0)
        Schedule.Period = 1500
        Schedule.OffsetType = CScheduleParameter.EOffsetType.CalcFromGID2
        ' A second wrapper built from the raw value shows that both fields reached the store, and
        ' not only the first wrapper.
        Assert.Equal(1500, New CScheduleParameter(p(&H50)).Period)
        Assert.Equal(CScheduleParameter.EOffsetType.CalcFromGID2, New CScheduleParameter(p(&H50)).OffsetType)
        ' Period writes 1500 (5DC) into the low bits without clearing any seeded one, so its field
        ' lies below bit 20. The offset type is a three-bit field at bits 36 to 38, which is
        ' cleared and then set to 3. Bits 20 to 35 and 39 to 51 keep their seeded ones.
        Assert.Equal(((&HFFFFFFFFUL << 20) And Not (&H7UL << 36)) Or (&H3UL << 36) Or 1500UL, p(&H50))
    End Sub

    <Fact>
    Public Sub ConvertersShowAndReadTheirTextForms()
        Dim Hex As New CHexTypeConverter
        ' By default the hex form is eight upper-case digits, so 77 shows as 0000004D.
        Assert.Equal("0000004D", Hex.ConvertToString(77UL))
        Assert.Equal(&H1FUL, Hex.ConvertFromString("1f"))
        ' Text is read as bare hex digits, and a 0x prefix is refused.
        Assert.Throws(Of ArgumentException)(Function() Hex.ConvertFromString("0x1F"))
        ' Use64Bits is shared state, so it is restored in Finally to keep the eight-digit default
        ' for the assertions after it and for other tests.
        CExpandableParameterTypeConverter.Use64Bits = True
        Try
            Assert.Equal("000000000000004D", Hex.ConvertToString(77UL))
        Finally
            CExpandableParameterTypeConverter.Use64Bits = False
        End Try
        Assert.Equal("0A", New CHexByteTypeConverter().ConvertToString(10))
        Assert.Equal(255, New CHexByteTypeConverter().ConvertFromString("ff"))
        ' 255 minutes is 4 hours and 15 minutes.
        Assert.Equal("04:15", New CMinutesTypeConverter().ConvertToString(255))
        Assert.Equal(255, New CMinutesTypeConverter().ConvertFromString("04:15"))
        Dim Seconds As New CGtmConfiguration.CSecondsTypeConverter
        ' 86400 seconds is one day, shown with the day part before the clock time.
        Assert.Equal("1.00:00:00", Seconds.ConvertToString(86400))
        ' The converter accepts both plain seconds and hours:minutes:seconds text.
        Assert.Equal(90, Seconds.ConvertFromString("90"))
        Assert.Equal(120, Seconds.ConvertFromString("00:02:00"))
        ' A hex parameter's converter rebuilds the typed parameter from its text.
        Dim Tx As Object = New CTxMessageHandlingTypeConverter().ConvertFromString("1234")
        Assert.IsType(Of CTxMessageHandlingParameter)(Tx)
        Assert.Equal(&H1234UL, CType(Tx, CTxMessageHandlingParameter).Data)
    End Sub

    <Fact>
    Public Sub GtmConfigurationLoadsAndSavesItsFile()
        Dim FileName As String = Path.GetTempFileName()
        Try
            ' The lines are KEY=VALUE, separated by line feeds, and GTM_RESET is absent from this
            ' file.
            File.WriteAllText(FileName, "APN=internet" & vbLf & "HOST_IP_1=127.0.0.1" & vbLf & "HOST_PORT_1=4000" & vbLf & _
                "GTM_PROTOCOL=TCP" & vbLf & "MODEM_INIT_AT=AT^SCFG=radio/band,1,4" & vbLf)
            Dim Gtm As CGtmConfiguration = CGtmConfiguration.Load(FileName)
            Assert.Equal("internet", Gtm.Apn)
            Assert.Equal(4000, Gtm.HostPort1)
            Assert.Equal(CGtmConfiguration.EGtmProtocol.TCP, Gtm.GtmProtocol)
            ' Both band settings come from the single MODEM_INIT_AT value.
            Assert.Equal(CGtmConfiguration.EPreferredBands.GSM_900, Gtm.PreferredBands)
            Assert.Equal(CGtmConfiguration.EAllowedBands.GSM_1900, Gtm.AllowedBands)
            Gtm.Save(FileName)
            Dim Lines As String() = File.ReadAllLines(FileName)
            Assert.Contains("APN=internet", Lines)
            Assert.Contains("HOST_IP_1=127.0.0.1", Lines)
            Assert.Contains("HOST_PORT_1=4000", Lines)
            Assert.Contains("GTM_PROTOCOL=TCP", Lines)
            ' GTM_RESET was not in the loaded file, yet Save still writes a value for it, here
            ' 86400.
            Assert.Contains("GTM_RESET=86400", Lines)
            ' The init string contains its own equals signs, so only the first one on a line
            ' separates key from value.
            Assert.Contains("MODEM_INIT_AT=AT^SCFG=radio/band,1,4", Lines)
        Finally
            File.Delete(FileName)
        End Try
    End Sub

End Class
