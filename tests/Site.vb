''' <summary>
''' Starts the site with the README's start.sh on a free loopback port, and stops it at the end.
''' </summary>
Public Class Site
    Implements IDisposable

    Public ReadOnly Url As String
    Private ReadOnly host As Process

    Public Sub New()
        ' Port 0 lets the system choose a free loopback port; the listener is stopped so start.sh
        ' can bind it.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Url = "http://127.0.0.1:" & port & "/"
        Dim root As String = AppContext.BaseDirectory
        ' Walks up from the test output folder; the trailing slash is trimmed first, since
        ' GetDirectoryName would otherwise return the same folder.
        Do Until File.Exists(Path.Combine(root, "start.sh"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim start As New ProcessStartInfo("bash", Path.Combine(root, "start.sh"))
        ' The chosen port reaches start.sh through the PORT environment variable.
        start.Environment("PORT") = port.ToString()
        host = Process.Start(start)
        Using client As New HttpClient()
            ' Polls once a second for up to 180 tries; a refused connection surfaces from Result
            ' as AggregateException and counts as not ready yet.
            For attempt As Integer = 1 To 180
                Try
                    If client.GetAsync(Url & "Default.aspx").Result.IsSuccessStatusCode Then Return
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(1000)
            Next
        End Using
        ' A throwing constructor leaves no fixture for xUnit to dispose, so the started process is
        ' ended here.
        Dispose()
        Throw New TimeoutException("The site did not start at " & Url)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' True ends the whole process tree, including the server that bash started.
        host.Kill(True)
        host.WaitForExit()
    End Sub

End Class

''' <summary>
''' Default.aspx in one browser: each post sends the page's hidden fields and text boxes, as a browser
''' does, with the fields given.
''' </summary>
Public Class Browser

    Public Html As String
    Private ReadOnly client As New HttpClient()
    Private ReadOnly pageUrl As String

    Public Sub New(ByVal site As Site)
        pageUrl = site.Url & "Default.aspx"
        Html = client.GetStringAsync(pageUrl).Result
    End Sub

    Public Function StatusOf(ByVal path As String) As HttpStatusCode
        Return client.GetAsync(New Uri(New Uri(pageUrl), path)).Result.StatusCode
    End Function

    Public Sub Post(ByVal ParamArray nameValuePairs() As String)
        Dim form As New Dictionary(Of String, String)
        ' Collects hidden and text inputs from the last response, such as view state, with their
        ' current values; selects and buttons are not included, so callers name them.
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            If {"hidden", "text"}.Contains(Attribute(input.Value, "type")) Then
                form(Attribute(input.Value, "name")) = If(Attribute(input.Value, "value"), String.Empty)
            End If
        Next
        ' Given pairs overwrite collected fields, and a later pair with the same name wins.
        For i As Integer = 0 To nameValuePairs.Length - 1 Step 2
            form(nameValuePairs(i)) = nameValuePairs(i + 1)
        Next
        Html = client.PostAsync(pageUrl, New FormUrlEncodedContent(form)).Result.Content.ReadAsStringAsync().Result
    End Sub

    ''' <summary>The opening tag of the element with this id.</summary>
    Public Function Tag(ByVal id As String) As String
        ' Returns an empty string when no tag has this id.
        Return Regex.Match(Html, "<[^>]* id=""" & id & """[^>]*>").Value
    End Function

    Public Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        ' The leading space keeps a name from matching the end of a longer attribute name; the
        ' value is HTML-decoded so script text compares as written.
        Dim found As Match = Regex.Match(tag, " " & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

End Class
