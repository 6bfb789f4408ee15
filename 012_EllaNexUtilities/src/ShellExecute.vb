Option Explicit On
Option Strict On
Imports System.Diagnostics

Public Module ShellExecute

    ''' <summary>
    ''' Process.Start opens Path with its associated program, as a double-click would; on Unix,
    ''' where Mono's shell has no associations, xdg-open does that.
    ''' </summary>
    Public Sub Run(ByVal Path As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & Path & """")
        Else
            Process.Start(Path)
        End If
    End Sub

    Public Sub ShellExecute(ByVal Path As String)
        Run(Path)
    End Sub

End Module
