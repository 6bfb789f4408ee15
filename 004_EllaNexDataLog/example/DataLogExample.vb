Imports EllaNex.DataLog
Imports EllaNex.Serial

''' <summary>
''' Example: opens the Data Log window on a CSerial connected to the terminal stand-in
''' (stubs/terminal). The argument is the stand-in's HOST:PORT (default 127.0.0.1:4100) or a serial
''' port such as its pseudo-terminal. Closing the window (which only hides it) ends the example.
''' </summary>
Module DataLogExample

    Sub Main(ByVal Args() As String)

        Dim target As String = If(Args.Length > 0, Args(0), "127.0.0.1:4100")
        Dim serial As New CSerial
        If target.Contains(":") Then
            serial.OpenSocket(target.Split(":"c)(0), CInt(target.Split(":"c)(1)))
        Else
            serial.OpenSerial(target, 9600)
        End If

        Dim form As New CDataLogForm
        form.RegistryKeyName = "Software\EllaNex\DataLogExample"
        form.Serial = serial
        AddHandler form.VisibleChanged, Sub() If Not form.Visible Then Application.ExitThread()
        form.Show()
        Application.Run()
        serial.Close()

    End Sub

End Module
