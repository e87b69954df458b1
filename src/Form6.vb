''' <summary>
''' Carries the path where Form5 saves the chosen cover; Form1.al_seach_Click sets it. The form is
''' never shown.
''' </summary>
Public Class Form6
    Inherits System.Windows.Forms.Form

    Public loc As String
End Class
