''' <summary>
''' Drives the site list through the form and reads sites.txt back after each action. Start writes
''' the file and opens a new form, whose load puts the first line's address and server into txEmail
''' and txSMTP. Each later search text|url line becomes a row with the url in column 1 and the
''' search text in column 2. Toolbar clicks, webs_edit and Close then change the list, and the tests
''' check that the file keeps the same layout.
''' </summary>
Public Class ListTests

    Private Const TwoSites As String = "me@example.com|smtp.example.com" & vbCrLf & "Version 1.0|http://one.example/" & vbCrLf & "Größe|http://two.example/"

    <Fact>
    Sub Start_FillsTheListAndFieldsFromSitesFile()
        Dim form = Start(TwoSites)
        Assert.Equal("me@example.com", form.txEmail.Text)
        Assert.Equal("smtp.example.com", form.txSMTP.Text)
        Assert.Equal(2, form.lvWebs.Items.Count)
        Assert.Equal("http://two.example/", form.lvWebs.Items(1).SubItems(1).Text)
        Assert.Equal("Größe", form.lvWebs.Items(1).SubItems(2).Text)

        ' An empty line between rows and a trailing line break still give two rows, so blank lines
        ' are skipped.
        form = Start(TwoSites.Replace(vbCrLf & "Größe", vbCrLf & vbCrLf & "Größe") & vbCrLf)
        Assert.Equal(2, form.lvWebs.Items.Count)
        Assert.Equal("http://two.example/", form.lvWebs.Items(1).SubItems(1).Text)
    End Sub

    <Fact>
    Sub Start_WithoutSitesFile_WritesTheTemplateAndListsNothing()
        Dim form = Start(Nothing)
        ' With no file, one holding only the template header is written and no rows are listed.
        Assert.Equal("<your email>|<your smtp server>", File.ReadAllText(SitesFile))
        Assert.Equal(0, form.lvWebs.Items.Count)
    End Sub

    <Fact>
    Sub Add_AppendsANewRowAndSavesIt()
        Dim form = Start(TwoSites)
        Click(form, form.tsAdd)
        Assert.Equal(3, form.lvWebs.Items.Count)
        Assert.Equal("<New website>", form.lvWebs.Items(2).SubItems(1).Text)
        Assert.Equal("<Search Text>", form.lvWebs.Items(2).SubItems(2).Text)
        ' The new row is saved after the existing ones, as search text|url.
        Assert.EndsWith(vbCrLf & "<Search Text>|<New website>", File.ReadAllText(SitesFile))
    End Sub

    <Fact>
    Sub Delete_RemovesTheSelectedRowOnly()
        Dim form = Start(TwoSites)
        ' With nothing selected, Delete changes neither the list nor the file.
        form.lvWebs.SelectedItems.Clear()
        Click(form, form.tsDel)
        Assert.Equal(2, form.lvWebs.Items.Count)
        Assert.Equal(TwoSites, File.ReadAllText(SitesFile))

        form.lvWebs.Items(0).Selected = True
        Click(form, form.tsDel)
        Assert.Equal(1, form.lvWebs.Items.Count)
        Assert.Equal("me@example.com|smtp.example.com" & vbCrLf & "Größe|http://two.example/", File.ReadAllText(SitesFile))
    End Sub

    <Fact>
    Sub Edit_LoadsTheChosenRowAndTypingGoesBackIntoIt()
        Dim form = Start(TwoSites)
        form.lvWebs.Items(1).Selected = True
        ' Without an argument, webs_edit copies the selected row into txSite and txSearch, and
        ' webs_edit(0) copies them back into that row.
        form.webs_edit()
        Assert.Equal("http://two.example/", form.txSite.Text)
        Assert.Equal("Größe", form.txSearch.Text)

        form.txSite.Text = "http://three.example/"
        form.webs_edit(0)
        Assert.Equal("http://three.example/", form.lvWebs.Items(1).SubItems(1).Text)
        ' Called directly here, so the edited row reaches the file.
        SiteChange2Email.insp_form2file()
        Assert.EndsWith(vbCrLf & "Größe|http://three.example/", File.ReadAllText(SitesFile))
    End Sub

    <Fact>
    Sub Close_SavesAnEditAndLeavesAnUnchangedFileAlone()
        Dim form = Start(TwoSites)
        Dim untouched = New DateTime(2001, 1, 1)
        ' An old timestamp reveals any write, so closing without changes must leave it as it is.
        File.SetLastWriteTime(SitesFile, untouched)
        form.Close()
        Assert.Equal(untouched, File.GetLastWriteTime(SitesFile))

        form = Start(TwoSites)
        form.lvWebs.Items(1).Selected = True
        form.webs_edit()
        ' Only the field is typed into, with no webs_edit(0), yet Close still saves the new search
        ' text.
        form.txSearch.Text = "Version 2.0"
        form.Close()
        Assert.EndsWith(vbCrLf & "Version 2.0|http://two.example/", File.ReadAllText(SitesFile))
    End Sub

End Class
