Imports System.IO
Imports EllaNex.Configuration

''' <summary>
''' Example of the geofence and script files: loads the file named first on the command line, by
''' its extension, as a geofence file (.dgd) or else as a script, prints each fence with its
''' vertices or each script line, and saves it to the second path; a geofence file is saved
''' encrypted when a third argument is given.
''' </summary>
Module GeofenceScriptExample

    Sub Main(ByVal Args() As String)
        If Path.GetExtension(Args(0)).ToLower() = ".dgd" Then
            Dim Geofence As CGeofence = CGeofence.Load(Args(0))
            For Each Fence As CFence In Geofence.Fences
                Console.WriteLine("{0} ""{1}"", enable {2}, {3}:", Fence.Type, Fence.Name, Fence.Enable, Fence.Conformance)
                For Each Vertex As CVertex In Fence.ToVertices()
                    Console.WriteLine("  {0:F6} {1:F6}", Vertex.Latitude, Vertex.Longitude)
                Next
            Next
            Geofence.Save(Args(1), Args.Length > 2)
        Else
            Dim Script As CScript = CScript.Load(Args(0))
            Dim Output As New StreamWriter(Console.OpenStandardOutput())
            Script.Parameters.WriteScript(Output, 0)
            Output.Flush()
            Script.Save(Args(1))
        End If
        Console.WriteLine("saved " & Args(1))
    End Sub

End Module
