' Stand-in for the desktop's opener, compiled into Needle: SearchForm's Process.Start calls reach
' this class. Mono's own shell execute refuses addresses, folders and files that aren't programs,
' so those are handed to xdg-open (Debian's xdg-utils); what exists nowhere still throws.
Public Class Process
    Public Shared Function Start(ByVal fileName As String) As System.Diagnostics.Process
        Try
            Return System.Diagnostics.Process.Start(fileName)
        Catch ex As System.ComponentModel.Win32Exception When fileName.Contains("://") OrElse IO.File.Exists(fileName) OrElse IO.Directory.Exists(fileName)
            Return System.Diagnostics.Process.Start("xdg-open", """" & fileName & """")
        End Try
    End Function
End Class
