' Stand-in for System.Diagnostics.Process, compiled into the DALVOMEX project: a type in the
' compiled sources takes precedence over the framework's. Form17 opens each PDF it writes with
' Process.Start(file), which on Windows opens the file in the program associated with it. Mono
' (6.6 and later, Debian's 6.8 here) no longer hands a document to the desktop's opener: it only
' tries to run the file itself and fails with "Access denied" (mono/mono#17204). So Start hands
' the file to the desktop's opener, xdg-open, and does not wait for it, as Windows does not wait
' for the associated program. Without xdg-open it fails as Windows does when no program is
' associated (Win32Exception). Only the member the program uses: Start(fileName).

Namespace Global.System.Diagnostics

    Friend NotInheritable Class Process

        Public Shared Sub Start(fileName As String)
            Dim abridor As New ProcessStartInfo("xdg-open", """" & fileName.Replace("\"c, IO.Path.DirectorySeparatorChar) & """") With {.UseShellExecute = False}
            ' The framework's Process, which this class hides from the program's code.
            Dim proceso As Object = Activator.CreateInstance(GetType(ProcessStartInfo).Assembly.GetType("System.Diagnostics.Process"))
            proceso.StartInfo = abridor
            proceso.Start()
        End Sub

    End Class

End Namespace
