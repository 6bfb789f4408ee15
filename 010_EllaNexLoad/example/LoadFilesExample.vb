Imports EllaNex.Load

''' <summary>
''' Opens the Load Files dialog and prints the chosen paths. The choices are kept under
''' HKCU\Software\EllaNex\LoadFilesExample; an optional argument is the firmware folder to start in.
''' Given an Intel HEX file and a bin file instead, it converts the one into the other and prints
''' the bin file's size and version.
''' </summary>
Module LoadFilesExample

    Sub Main(ByVal Args As String())
        If Args.Length = 2 Then
            CLoadHexFile.ConvertHexFile(Args(0), Args(1))
            Dim Data As Byte() = IO.File.ReadAllBytes(Args(1))
            Console.WriteLine("{0}: {1} bytes, version {2}", Args(1), Data.Length, CLoadHexFile.GetBinFileVersion(Data))
            Return
        End If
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
