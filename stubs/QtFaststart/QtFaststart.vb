' Stand-in for qt-faststart.exe, the program the studio runs from its ffmpeg\ folder to move an MP4's
' index to the front (input, output). It is a stand-in written for this project, not that program: it
' hands its two paths, in the host's form, on to Debian's qt-faststart (ffmpeg package) and returns
' its exit code.
Module QtFaststart
    Function Main(args As String()) As Integer
        Dim a = String.Join(" ", args.Select(Function(p) """" & p.Replace("\"c, IO.Path.DirectorySeparatorChar) & """"))
        Using p = Process.Start(New ProcessStartInfo("qt-faststart", a) With {.UseShellExecute = False})
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function
End Module
