Option Explicit On
Option Strict On
Imports System.Diagnostics

Public Module ShellExecute

    ''' <summary>
    ''' Process.Start opens Path with its associated program, as a double-click would.
    ''' </summary>
    Public Sub Run(ByVal Path As String)
        Process.Start(Path)
    End Sub

    Public Sub ShellExecute(ByVal Path As String)
        Run(Path)
    End Sub

End Module
