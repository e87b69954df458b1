' Stand-in for one member of My.Computer.FileSystem: on this machine's Visual Basic run-time,
' DeleteFile(file, UIOption, RecycleOption) goes to DeleteDirectory and throws, so nothing is
' deleted. Every other member is Microsoft.VisualBasic.FileIO.FileSystem's own, inherited.
Imports Microsoft.VisualBasic.FileIO

Namespace My

    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New FileSystemStandIn
    End Class

End Namespace

Public Class FileSystemStandIn
    Inherits Microsoft.VisualBasic.FileIO.FileSystem

    ''' <summary>Deletes the file at once: no dialog and no recycle bin on this machine.</summary>
    Public Overloads Shared Sub DeleteFile(ByVal file As String, ByVal showUI As UIOption, ByVal recycle As RecycleOption)
        Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file)
    End Sub

End Class
