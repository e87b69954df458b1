' Stand-in for one member of System.Drawing.Image: libgdiplus opens the file itself, so
' MONO_IOMAP does not reach it and Image.FromFile of a path with "\" throws on this machine. This
' FromFile hands System.Drawing.Image.FromFile the path with "\" turned into "/".
Public Class Image

    Public Shared Function FromFile(ByVal filename As String) As System.Drawing.Image
        Return System.Drawing.Image.FromFile(Replace(filename, "\", "/"))
    End Function

End Class
