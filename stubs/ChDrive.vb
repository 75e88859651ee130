' Stand-in for Microsoft.VisualBasic.FileSystem.ChDrive: Mono's ChDrive refuses every drive letter.
' Linux has no drives, so changing the drive does nothing; ChDir that follows sets the folder.
Module ChDriveStandIn
    Public Sub ChDrive(ByVal Drive As String)
    End Sub
End Module
