Imports EllaNex.Serial

''' <summary>
''' Example: a CStatus on a CSerial connected to the terminal stand-in (stubs/terminal). The argument
''' is the stand-in's HOST:PORT (default 127.0.0.1:4100) or a serial port such as its pseudo-terminal.
''' Once the window shows, Initialize queries each register; each status report is printed and
''' redraws the property grid that shows the status. Closing the window ends the example.
''' </summary>
Module StatusExample

    Sub Main(ByVal Args() As String)

        Dim target As String = If(Args.Length > 0, Args(0), "127.0.0.1:4100")
        Dim serial As New CSerial
        If target.Contains(":") Then
            serial.OpenSocket(target.Split(":"c)(0), CInt(target.Split(":"c)(1)))
        Else
            serial.OpenSerial(target, 9600)
        End If

        Dim form As New Form
        form.Text = "Terminal status"
        form.ClientSize = New Size(420, 560)
        Dim grid As New PropertyGrid
        grid.Dock = DockStyle.Fill
        Dim status As New CStatus
        grid.SelectedObject = status
        form.Controls.Add(grid)
        AddHandler status.OnStatusReport, Sub(Report)
                                              Console.WriteLine(Report)
                                              grid.BeginInvoke(New MethodInvoker(AddressOf grid.Refresh))
                                          End Sub
        AddHandler form.Shown, Sub()
                                   status.Serial = serial
                                   status.Initialize()
                               End Sub
        Application.Run(form)
        serial.Close()

    End Sub

End Module
