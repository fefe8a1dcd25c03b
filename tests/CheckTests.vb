' Each test serves pages over HTTP and takes mail with a real SMTP server, both on this machine.
Public Class CheckTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh random folder under the temp directory holds the served pages and the mailbox, and
    ''' Dispose deletes it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Pages As Process
    Private ReadOnly Smtp As Process
    Private Const Site As String = "http://127.0.0.1:8765/"
    ''' <summary>
    ''' The first line of sites.txt gives the alert address and the SMTP server, which here is the
    ''' local server started below.
    ''' </summary>
    Private Const Header As String = "me@example.com|127.0.0.1" & vbCrLf
    ''' <summary>
    ''' Each later line is search text|url. same.html holds "Version 1.0" and matches its row, while
    ''' changed.html holds "Version 1.1", not "Version 2.0", so only the second row should alert.
    ''' </summary>
    Private Const TwoSites As String = Header & "Version 1.0|" & Site & "same.html" & vbCrLf & "Version 2.0|" & Site & "changed.html"

    Sub New()
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Path.Combine(Folder, "same.html"), "<p>Version 1.0</p>")
        File.WriteAllText(Path.Combine(Folder, "changed.html"), "<p>Version 1.1</p>")
        File.WriteAllText(Path.Combine(Folder, "utf8.html"), "<p>Größe 2.0</p>")
        ' Serve returns only once the port accepts connections, so no check races the server's
        ' start.
        Pages = Serve(8765, "-m http.server --bind 127.0.0.1 --directory " & Folder & " 8765")
        Smtp = Serve(25, "-m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox " & Path.Combine(Folder, "mail"))
    End Sub

    Private Function Mails() As String()
        Dim arrived = Path.Combine(Folder, "mail", "new")
        ' Before the first mail arrives the mailbox folder may not exist, so an empty array lets
        ' Assert.Empty and counts see zero.
        If Not Directory.Exists(arrived) Then Return {}
        Return Directory.GetFiles(arrived).Select(Function(f) File.ReadAllText(f)).ToArray()
    End Function

    Private Sub AssertOneAlertMail()
        Dim mail = Assert.Single(Mails())
        Assert.Contains("From: me@example.com" & vbLf & "To: me@example.com" & vbLf & "Subject: Site has changed !!!", mail)
        ' The body is a blank line followed by the changed page's URL; TrimEnd drops the trailing
        ' newline.
        Assert.EndsWith(vbLf & vbLf & Site & "changed.html", mail.TrimEnd())
    End Sub

    <Fact>
    Sub Check_MarksTheChangedPageAndMailsItsAddress()
        Dim form = Start(TwoSites)
        Click(form, form.tsRefresh)
        Assert.Equal(SiteChange2Email.IMAGE_00_WEB, form.lvWebs.Items(0).ImageIndex)
        Assert.Equal(SiteChange2Email.IMAGE_01_ALERT, form.lvWebs.Items(1).ImageIndex)
        AssertOneAlertMail()
    End Sub

    <Fact>
    Sub Check_FlagsAPageThatCannotBeReadAndGoesOn()
        ' http.server answers missing.html with an error, and that row is expected to alert like a
        ' change while the second row is still checked, giving two mails.
        Dim form = Start(Header & "Version 1.0|" & Site & "missing.html" & vbCrLf & "Version 2.0|" & Site & "changed.html")
        Click(form, form.tsRefresh)
        Assert.Equal(SiteChange2Email.IMAGE_01_ALERT, form.lvWebs.Items(0).ImageIndex)
        Assert.Equal(SiteChange2Email.IMAGE_01_ALERT, form.lvWebs.Items(1).ImageIndex)
        Assert.Equal(2, Mails().Length)
    End Sub

    <Fact>
    Sub Check_FindsNonAsciiTextInAUtf8Page()
        ' The search text matches only if the page is read as UTF-8; any other decoding would
        ' alert and send mail.
        Dim form = Start(Header & "Größe 2.0|" & Site & "utf8.html")
        Click(form, form.tsRefresh)
        Assert.Equal(SiteChange2Email.IMAGE_00_WEB, form.lvWebs.Items(0).ImageIndex)
        Assert.Empty(Mails())
    End Sub

    <Fact>
    Sub QuietMode_ChecksOnceAndExits()
        Dim exe = GetType(SiteChange2Email.webs).Assembly.Location
        ' The separate process reads sites.txt beside its own exe, not beside the test host, so
        ' the file is written there.
        File.WriteAllText(Path.Combine(Path.GetDirectoryName(exe), "sites.txt"), TwoSites)
        Using program = Process.Start(New ProcessStartInfo("mono", """" & exe & """ /q") With {.UseShellExecute = False})
            ' The wait is bounded, so a program that hangs fails the test instead of blocking the
            ' run.
            Assert.True(program.WaitForExit(60000))
            Assert.Equal(0, program.ExitCode)
        End Using
        AssertOneAlertMail()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Both servers are stopped and awaited before the folder is deleted, so no process still
        ' uses the folder and the fixed ports are free for the next test.
        Pages.Kill()
        Smtp.Kill()
        Pages.WaitForExit()
        Smtp.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub

End Class
