Imports EllaNex.Load

''' <summary>
''' Opens the Load Files dialog and prints the chosen paths. The choices are kept under
''' HKCU\Software\EllaNex\LoadFilesExample; an optional argument is the firmware folder to start in.
''' </summary>
Module LoadFilesExample

    Sub Main(ByVal Args As String())
        Dim dialog As New CLoadConfigForm
        dialog.RegistryKeyName = "Software\EllaNex\LoadFilesExample"
        If Args.Length > 0 Then dialog.FirmwareDirectory = Args(0)
        dialog.Initialize()
        If dialog.ShowDialog() <> DialogResult.OK Then
            Console.WriteLine("Cancelled")
            Return
        End If
        Console.WriteLine("S19: " & dialog.S19FilePath)
        Console.WriteLine("DSD: " & dialog.DSDFilePath)
        Console.WriteLine("DMD: " & dialog.DMDFilePath)
        Console.WriteLine("DGD: " & dialog.DGDFilePath)
        Console.WriteLine("GTM: " & dialog.GTMFilePath)
        Console.WriteLine("HEX: " & dialog.HEXFilePath)
        Console.WriteLine("DAT: " & dialog.DATFilePath)
        Console.WriteLine("MBC: " & dialog.MBCFilePath)
        Console.WriteLine("MDC: " & dialog.MDCFilePath)
    End Sub

End Module
