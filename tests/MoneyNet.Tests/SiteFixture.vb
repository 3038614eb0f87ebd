' Starts the site as the README does (bash start.sh, which builds it first), waits until the page
' answers, and stops both servers at the end, whatever the outcome.
Public Class SiteFixture
    Implements IDisposable

    Public Const PageUrl As String = "http://127.0.0.1:8080/MoneyNet.aspx"
    Public ReadOnly Client As New HttpClient() With {.Timeout = TimeSpan.FromMinutes(2)}
    Private ReadOnly _site As Process

    Public Sub New()
        Dim top As String = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(top, "start.sh"))
            top = Path.GetDirectoryName(top.TrimEnd("/"c))
        Loop
        _site = Process.Start(New ProcessStartInfo("bash", "start.sh") With {.WorkingDirectory = top})
        ' The first request compiles the master page, the menus and the theme.
        Dim deadline As DateTime = DateTime.Now.AddMinutes(3)
        Do
            Try
                If Client.GetAsync(PageUrl).Result.IsSuccessStatusCode Then Exit Do
            Catch ex As AggregateException
            End Try
            If _site.HasExited OrElse DateTime.Now > deadline Then
                Dispose()
                Throw New InvalidOperationException("The site did not answer at " & PageUrl)
            End If
            Thread.Sleep(1000)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _site.HasExited Then _site.Kill(True)
        _site.WaitForExit()
    End Sub
End Class
