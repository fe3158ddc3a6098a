''' <summary>A copy of the site with a database of its own, served by start.sh on 127.0.0.1:8089 for the tests' lifetime.</summary>
Public Class Site
    Implements IDisposable

    Public Const Url = "http://127.0.0.1:8089/"
    ''' <summary>
    ''' Each Site instance gets its own temporary folder, and the server's output goes to a .log
    ''' file beside it; Dispose deletes both.
    ''' </summary>
    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "outpatient-test-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly server As Process

    Public Sub New()
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the test binaries' folder until it reaches the one holding start.sh, which
        ' is treated as the repository root.
        Do Until IO.File.Exists(IO.Path.Combine(root, "start.sh"))
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        ' Copies src into the folder without obj, database or log files, so each run starts
        ' without the source tree's data. WaitForExit ensures the copy finishes before the server
        ' starts.
        Process.Start("bash", $"-c ""mkdir -p '{Folder}' && cp -r '{root}/src/.' '{Folder}' && rm -rf '{Folder}/obj' '{Folder}'/App_Data/*.db '{Folder}'/App_Data/*.log""").WaitForExit()
        ' exec replaces bash with start.sh, so server.Id is the script's own process and Dispose's
        ' TERM reaches it rather than a wrapping shell.
        Dim start As New ProcessStartInfo("bash", $"-c ""exec '{root}/start.sh' '{Folder}' > '{Folder}.log' 2>&1""") With {.UseShellExecute = False}
        ' Must match the port in Url, because the polling below and every Browser request go
        ' there.
        start.EnvironmentVariables("PORT") = "8089"
        server = Process.Start(start)
        Dim watch = Stopwatch.StartNew()
        ' Polls the sign-in page once a second. Connection errors surface from .Result as
        ' AggregateException and are swallowed only for the first 180 seconds, after which the
        ' constructor throws.
        Do
            Threading.Thread.Sleep(1000)
            Try
                Using client As New HttpClient
                    If client.GetAsync(Url & "stubs/SignIn.aspx").Result.IsSuccessStatusCode Then Exit Do
                End Using
            Catch ex As AggregateException When watch.Elapsed.TotalSeconds < 180
            End Try
        Loop
    End Sub

    ''' <summary>Runs sql on the site's database with values as @p0, @p1, ...</summary>
    Public Sub Exec(sql As String, ParamArray values() As Object)
        ' Writes go straight to the copy's SQLite file under App_Data, bypassing the site.
        Dim factory = Data.Common.DbProviderFactories.GetFactory("Mono.Data.Sqlite")
        Using connection = factory.CreateConnection(), command = connection.CreateCommand()
            connection.ConnectionString = $"Data Source={Folder}/App_Data/outpatient.db"
            connection.Open()
            command.CommandText = sql
            ' Uses the same @p0, @p1 naming as Database.Query, and Nothing is sent as DBNull.
            For i = 0 To values.Length - 1
                Dim parameter = command.CreateParameter()
                parameter.ParameterName = "@p" & i
                parameter.Value = If(values(i), DBNull.Value)
                command.Parameters.Add(parameter)
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Insert(table As String, ParamArray values() As Object)
        ' For example, Insert("MenuGroup", 1, "Reports") runs "INSERT INTO MenuGroup VALUES
        ' (@p0,@p1)", so the values must match the table's column count and order.
        Exec($"INSERT INTO {table} VALUES ({String.Join(",", values.Select(Function(v, i) "@p" & i))})", values)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Sends TERM and waits up to 30 seconds for the server to exit before its folder is
        ' deleted.
        Process.Start("kill", "-TERM " & server.Id).WaitForExit()
        server.WaitForExit(30000)
        IO.Directory.Delete(Folder, True)
        IO.File.Delete(Folder & ".log")
    End Sub
End Class

''' <summary>Requests as a browser makes them: one session cookie, postbacks with the page's own hidden fields.</summary>
Public Class Browser
    ''' <summary>
    ''' One cookie container keeps the ASP.NET session cookie across every request, and BaseAddress
    ''' lets callers pass relative paths such as "Default.aspx".
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer}) With {.BaseAddress = New Uri(Site.Url)}
    Public Page As String
    Public Address As Uri

    Public Function [Get](path As String) As String
        Return Read(client.GetAsync(path).Result)
    End Function

    ''' <summary>Posts the current page's form back with its hidden fields, the fields given (names as the page writes them) and the button.</summary>
    Public Function Post(button As String, ParamArray fields() As String) As String
        Dim form As New Dictionary(Of String, String)
        ' Collects every hidden input, such as view state, by regex. This relies on type="hidden"
        ' appearing inside the tag and on attributes in double quotes; values are HTML-decoded
        ' because the page writes them encoded.
        For Each input As Match In Regex.Matches(Page, "<input\b[^>]*type=""hidden""[^>]*>")
            form(Attribute(input.Value, "name")) = Net.WebUtility.HtmlDecode(Attribute(input.Value, "value"))
        Next
        ' Fields come as name and value pairs and overwrite any hidden field of the same name, as
        ' ctl00$hdnDocCode does in the doctor tests.
        For i = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        ' Including the button's name in the form makes the server treat it as the button that was
        ' clicked; its value does not matter.
        form(button) = "x"
        ' Posts back to the page last read, as a browser's form would.
        Return Read(client.PostAsync(Address, New FormUrlEncodedContent(form)).Result)
    End Function

    Public Sub SignIn(hoCode As String, userCode As String, doCode As String)
        [Get]("stubs/SignIn.aspx")
        ' The counter name is the one the page test expects to see in the header.
        Post("btnSignIn", "HoCode", hoCode, "UserCode", userCode, "UserName", "Tom", "DoCode", doCode, "CounterName", "Counter One")
    End Sub

    Private Function Read(response As HttpResponseMessage) As String
        ' Any status other than 200 after redirects fails the test at this point.
        Assert.Equal(Net.HttpStatusCode.OK, response.StatusCode)
        ' RequestUri is the final address after any redirects, which the sign-in test checks and
        ' Post reuses.
        Address = response.RequestMessage.RequestUri
        Page = response.Content.ReadAsStringAsync().Result
        Return Page
    End Function

    Private Shared Function Attribute(tag As String, name As String) As String
        ' Takes the first double-quoted occurrence of the attribute and yields "" when there is
        ' none.
        Return Regex.Match(tag, "\b" & name & "=""([^""]*)""").Groups(1).Value
    End Function
End Class
