' The form is one shared default instance and sites.txt one file, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Harness

    ' The program keeps sites.txt beside the running exe: in the test host, beside testhost's exe.
    Public ReadOnly SitesFile As String = Path.Combine(Application.StartupPath, "sites.txt")

    ' Writes sites.txt (or removes it, for Nothing), then opens a new default form instance; its
    ' Load runs app_start as the program's start does.
    Function Start(ByVal sites As String) As SiteChange2Email.webs
        If sites Is Nothing Then File.Delete(SitesFile) Else File.WriteAllText(SitesFile, sites)
        Global.SiteChange2Email.My.MyProject.Forms.webs = Nothing
        Dim form = Global.SiteChange2Email.My.MyProject.Forms.webs
        form.Show()
        Return form
    End Function

    ' Raises the toolbar's ItemClicked for a button, as a mouse click does.
    Sub Click(ByVal form As SiteChange2Email.webs, ByVal button As ToolStripItem)
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(form.tspMain, {New ToolStripItemClickedEventArgs(button)})
    End Sub

    ' Starts a server from Debian's python3 and waits until it listens on 127.0.0.1 at the port.
    Function Serve(ByVal port As Integer, ByVal arguments As String) As Process
        Dim server = Process.Start(New ProcessStartInfo("/usr/bin/python3", arguments) With {.UseShellExecute = False})
        For tries = 1 To 100
            Try
                Using New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Return server
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        server.Kill()
        Throw New TimeoutException(arguments)
    End Function

End Module
