' Stand-in for Microsoft.VisualBasic.FileSystem.ChDrive, compiled into the program: Mono's ChDrive
' throws for every path here (there are no drive letters), and the program calls it before most file
' work. Being in the root namespace, this module's ChDrive is found before the imported one.
Module ChDriveStandIn
    Public Sub ChDrive(ByVal Drive As String)
        If Drive <> "" AndAlso System.IO.Path.VolumeSeparatorChar <> System.IO.Path.DirectorySeparatorChar Then
            Microsoft.VisualBasic.FileSystem.ChDrive(Drive)
        End If
    End Sub
End Module
