Imports System.IO

''' <summary>Folders that the tests hand to the program.</summary>
Public Module Fixture
    ''' <summary>A folder holding ffmpeg.exe, a link to the installed ffmpeg, ending with "/".</summary>
    Public ReadOnly FfmpegFolder As String = MakeFfmpegFolder()
    ''' <summary>The stub site's data folder.</summary>
    Public ReadOnly SiteData As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/site/data"))

    Private Function MakeFfmpegFolder() As String
        Dim folder As String = NewFolder()
        Process.Start("ln", "-s /usr/bin/ffmpeg " & Path.Combine(folder, "ffmpeg.exe")).WaitForExit()
        Return folder & Path.DirectorySeparatorChar
    End Function

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "memo-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function
End Module
