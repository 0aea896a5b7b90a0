''' <summary>
''' Exercises the update window end to end against a local HTTP host. StartHost launches a Python
''' `http.server` on a free loopback port, serving a folder beside the build, and points
''' `main.url_host` at it. Each test registers its frmUpdate actions and message-box replies through
''' Ui before `Ui.Run` clicks the update menu item. Afterwards it checks the collected rows, the
''' messages and the files written under `path_main`. The server process is kept in `host` so
''' Dispose can kill it, and GetList holds the list-only round trip that both failure tests share.
''' </summary>
Public Class UpdateTests
    Inherits ProgramTest
    Private host As Process

    Overrides Sub Dispose()
        ' `host` is only set by StartHost, so tests that never call it leave it Nothing and skip
        ' the Kill.
        If host IsNot Nothing Then host.Kill()
        MyBase.Dispose()
    End Sub

    ''' <summary>Starts the update host's stand-in on a free port of this machine and points the program at it.</summary>
    Private Sub StartHost()
        ' Binding port 0 lets the system pick a free port, which is read back and then released so
        ' the Python server can bind it.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        ' The served folder is resolved four directories above the assembly that contains Ui.
        Dim folder As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Ui).Assembly.Location), "../../../../stubs/updatehost"))
        host = Process.Start(New ProcessStartInfo("python3", "-m http.server " & port & " --bind 127.0.0.1 --directory " & folder) With {.UseShellExecute = False, .RedirectStandardError = True})
        ' Polls up to 50 times with 100 ms pauses, about 5 seconds, until a TCP connect succeeds;
        ' if none does, the loop simply ends and the test carries on.
        For i As Integer = 1 To 50
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        main.url_host = "http://127.0.0.1:" & port & "/"
    End Sub

    <Fact>
    Sub ListAndDownloadWithDetailsIntoTheDataFolders()
        StartHost()
        Dim list As New List(Of String), checkbox As Boolean
        ' Downloads row 0 with the details checkbox ticked, then row 1 without changing it, and
        ' closes with MenuItem1; the two OK replies below answer the two "Download complete."
        ' messages.
        Ui.Answer(Of frmUpdate)(Sub(u)
                                    u.Button_get_list.PerformClick()
                                    For i As Integer = 0 To u.ListView1.Items.Count - 1 : list.Add(Ui.Row(u.ListView1, i)) : Next
                                    u.ListView1.Items(0).Selected = True
                                    checkbox = u.CheckBox1.Visible
                                    u.CheckBox1.Checked = True
                                    u.Button_download.PerformClick()
                                    u.ListView1.Items(0).Selected = False
                                    u.ListView1.Items(1).Selected = True
                                    u.Button_download.PerformClick()
                                    u.MenuItem1.PerformClick()
                                End Sub)
        Ui.Reply(DialogResult.OK)
        Ui.Reply(DialogResult.OK)
        Ui.Run(AddressOf main.MenuItem_update.PerformClick)
        Assert.Equal({"Italy - Serie A 2006-2007 english", "World Cup 2010 english"}, list)
        Assert.True(checkbox)
        Assert.Equal({"Download complete.", "Download complete."}, Ui.Messages)
        Dim data As String = main.path_main & "/data/"
        ' Only the first line of each downloaded file is compared, apart from the details file,
        ' where any line may match.
        Assert.Equal("Italy;Serie A;2006-2007;w=3;d=1;l=0", File.ReadAllLines(data & "leagues/italy_2006-2007.txt")(0))
        Assert.Contains("1;23;Downloaded Player;g", File.ReadAllLines(data & "leagues/details/italy_2006-2007.txt"))
        Assert.Equal("World Cup;2010;international", File.ReadAllLines(data & "cups/wc/wc_2010.txt")(0))
        Assert.False(File.Exists(main.path_main & "/update.txt"))
        Dim top As String = ""
        ' Opening the league form on the downloaded season shows that the program reads the new
        ' files, not just that they exist.
        Ui.Answer(Of frmLeague)(Sub(l)
                                    l.ComboBox_season.SelectedIndex = l.ComboBox_season.Items.IndexOf("2006-2007")
                                    top = Ui.Row(l.ListView1, 0)
                                    l.MenuItem7.PerformClick()
                                End Sub)
        Ui.Run(AddressOf main.MenuItem_italy_champ.PerformClick)
        Assert.Equal("1 Inter 1 1 0 0 1-0 3", top)
    End Sub

    ''' <summary>Get updated list, answering the given number of messages, then Close: the entries listed.</summary>
    Private Function GetList(ByVal messages As Integer) As Integer
        ' Starting at -1 makes a callback that never ran show up as a failed count rather than as
        ' zero.
        Dim items As Integer = -1
        Ui.Answer(Of frmUpdate)(Sub(u)
                                    u.Button_get_list.PerformClick()
                                    items = u.ListView1.Items.Count
                                    u.MenuItem1.PerformClick()
                                End Sub)
        For i As Integer = 1 To messages
            Ui.Reply(DialogResult.OK)
        Next
        Ui.Run(AddressOf main.MenuItem_update.PerformClick)
        Return items
    End Function

    <Fact>
    Sub ListThatCannotBeReadIsNotShown()
        ' A host that answers without a Content-Length: the list cannot be downloaded.
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        server.Start()
        main.url_host = "http://127.0.0.1:" & CType(server.LocalEndpoint, Net.IPEndPoint).Port & "/"
        ' Serves exactly one client: it reads up to 4096 bytes of the request without parsing
        ' them, then sends a status line and a body with no headers.
        server.BeginAcceptTcpClient(Sub(r)
                                        Using c As Net.Sockets.TcpClient = server.EndAcceptTcpClient(r), s As Net.Sockets.NetworkStream = c.GetStream()
                                            s.Read(New Byte(4095) {}, 0, 4096)
                                            Dim answer As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf & "name;season")
                                            s.Write(answer, 0, answer.Length)
                                        End Using
                                    End Sub, Nothing)
        ' One reply is queued, matching the single "Error." message this case shows.
        Dim items As Integer = GetList(1)
        server.Stop()
        Assert.Equal({"Error."}, Ui.Messages)
        Assert.Equal(0, items)
    End Sub

    <Fact>
    Sub WithoutTheHostItSaysThereIsNoConnection()
        main.url_host = "http://127.0.0.1:9/"
        ' Two replies are queued because the failed connection produces the "No connection"
        ' message twice.
        Dim items As Integer = GetList(2)
        Assert.Equal({"Error. No connection.", "Error. No connection."}, Ui.Messages)
        Assert.Equal(0, items)
    End Sub
End Class
