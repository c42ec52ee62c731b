' Stand-in for the Windows shell's open, compiled into Needle and Upd8: their Process.Start calls
' reach this class. Mono's own shell execute refuses addresses, folders and files that aren't
' programs, so those are handed to xdg-open (Debian's xdg-utils); what exists nowhere still throws.
' A program named by a Windows path ("folder\Needle.exe") is started by its native path, or Mono
' looks for the program's assemblies in the folder above.
Public Class Process
    Public Shared Function Start(ByVal fileName As String) As System.Diagnostics.Process
        If IO.File.Exists(fileName) Then fileName = fileName.Replace("\"c, IO.Path.DirectorySeparatorChar)
        Try
            Return System.Diagnostics.Process.Start(fileName)
        Catch ex As System.ComponentModel.Win32Exception When fileName.Contains("://") OrElse IO.File.Exists(fileName) OrElse IO.Directory.Exists(fileName)
            Return System.Diagnostics.Process.Start("xdg-open", """" & fileName & """")
        End Try
    End Function
End Class
