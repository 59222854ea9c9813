Imports System.IO

Public NotInheritable Class versionInfoScr
    Private Sub meClose() Handles MyBase.Click, ApplicationTitle.Click, Copyright.Click, Version.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The Version label's designer text serves as a format string, with the major and minor
    ''' numbers filled into its first two placeholders.
    ''' </summary>
    Private Sub versionInfoScr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' アプリケーション タイトルを、アセンブリタイトルとしてセットする。
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' タイトルが無ければ、アセンブリ名をタイトルとする。
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension( _
                My.Application.Info.AssemblyName)
        End If
        ' バージョンを、アセンブリのバージョンからセットする。
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        ' コピーライト情報を、アセンブリから取得する。
        Copyright.Text = My.Application.Info.Copyright
    End Sub
    Private Sub programLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles programLogo.Click
        startup.explorer.Navigate("http://author.example/")
        Me.Close()
    End Sub
End Class
