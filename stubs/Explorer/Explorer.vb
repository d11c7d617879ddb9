' STAND-IN for the Windows EXPLORER.EXE, which the viewers start with the path of a document or
' folder to open. It writes what it was asked to open to standard output and hands the path on to
' the desktop's opener (xdg-open) where the machine has one.
Module Explorer
    Function Main(wkArgs As String()) As Integer
        Dim wkPath = String.Join(" ", wkArgs).Replace("\", "/")
        Console.WriteLine("EXPLORER.EXE " & wkPath)
        Dim wkOpener = "/usr/bin/xdg-open"
        If System.IO.File.Exists(wkOpener) Then
            Process.Start(New ProcessStartInfo(wkOpener, """" & wkPath & """") With {.UseShellExecute = False})
        End If
        Return 0
    End Function
End Module
