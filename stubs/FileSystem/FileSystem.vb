' Stand-in for three members of My.Computer.FileSystem, which this machine's Visual Basic run-time
' gives otherwise than Windows does. Every other member is Microsoft.VisualBasic.FileIO.FileSystem's
' own, inherited.
' - DeleteFile(file, UIOption, RecycleOption) goes to DeleteDirectory here and throws, so nothing
'   is deleted.
' - GetFiles gives "/" paths here; as on Windows, each file is given as the folder as it was
'   passed, "\", then the file's name, which is how the program splits its paths.
' - GetDirectories lists symbolic links too (marked ReparsePoint), and /proc/<n>/root leads back to
'   "/"; Windows' own links in a drive are closed to listing, so they are left out and a scan ends.
Imports System.Collections.ObjectModel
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

    ''' <summary>The files that match, each as the folder as passed, "\", then the file's name.</summary>
    Public Overloads Shared Function GetFiles(ByVal directory As String, ByVal searchType As SearchOption, ByVal ParamArray wildcards() As String) As ReadOnlyCollection(Of String)
        Dim files As New List(Of String)
        For Each file As String In Microsoft.VisualBasic.FileIO.FileSystem.GetFiles(directory, searchType, wildcards)
            files.Add(directory.TrimEnd("\"c, "/"c) & "\" & IO.Path.GetFileName(file))
        Next
        Return files.AsReadOnly()
    End Function

    ''' <summary>The folders in directory, symbolic links left out.</summary>
    Public Overloads Shared Function GetDirectories(ByVal directory As String) As ReadOnlyCollection(Of String)
        Dim folders As New List(Of String)
        For Each folder As String In Microsoft.VisualBasic.FileIO.FileSystem.GetDirectories(directory)
            If (IO.File.GetAttributes(folder) And IO.FileAttributes.ReparsePoint) = 0 Then folders.Add(folder)
        Next
        Return folders.AsReadOnly()
    End Function

End Class
