''' <summary>
''' A form for editing a list of website and search-text rows: the list view shows the rows, and two
''' text boxes edit the highlighted row, whose index is kept in HIGH_WEBS. Before switching rows,
''' running a toolbar action or closing, the text boxes are written back into row HIGH_WEBS so typed
''' edits reach the list. After an add or delete, insp_form2file, insp_file2data and insp_data2form
''' are called in that order. KillEvents counts active webs_edit calls, so list view mouse-ups are
''' ignored while an edit is being set up. IsDirty decides whether closing calls insp_form2file.
''' </summary>
Public Class webs
    Public KillEvents As Integer
    Public IsDirty As Boolean
    Public HIGH_WEBS As Integer
    Private Sub webs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        app_start()
    End Sub
    Private Sub webs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only add, delete, or a row switch while a row was already highlighted sets IsDirty, so a
        ' close with none of these writes nothing.
        If IsDirty = False Then Return
        If lvWebs.Items.Count > 0 Then
            ' The Count check covers only an empty list, so HIGH_WEBS must still be a valid row
            ' index here.
            lvWebs.Items(HIGH_WEBS).SubItems(WEBS_01_WEBSITE).Text = txSite.Text
            lvWebs.Items(HIGH_WEBS).SubItems(WEBS_02_SEARCHTEXT).Text = txSearch.Text
        End If
        insp_form2file()
    End Sub

    Private Sub tspMain_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tspMain.ItemClicked
        ' Write-back comes first, so an add or delete saves the current text-box contents along
        ' with the list.
        If (lvWebs.Items.Count > 0) Then
            lvWebs.Items(HIGH_WEBS).SubItems(WEBS_01_WEBSITE).Text = txSite.Text
            lvWebs.Items(HIGH_WEBS).SubItems(WEBS_02_SEARCHTEXT).Text = txSearch.Text
        End If
        Dim lv1 As ListViewItem
        Select Case e.ClickedItem.Name
            Case tsAdd.Name
                ' The subitems are added website first, then search text, so the placeholders land
                ' in the columns that webs_edit reads.
                lv1 = New ListViewItem("", IMAGE_00_WEB)
                lv1.SubItems.Add("<New website>")
                lv1.SubItems.Add("<Search Text>")
                lvWebs.Items.Add(lv1)
                IsDirty = True
                insp_form2file()
                insp_file2data()
                insp_data2form()
            Case tsDel.Name
                ' Only the first selected row is removed, and nothing happens with no selection.
                If lvWebs.SelectedItems.Count = 0 Then Return
                lvWebs.SelectedItems.Item(0).Remove()
                IsDirty = True
                insp_form2file()
                insp_file2data()
                insp_data2form()
            Case tsRefresh.Name
                grid_process()
        End Select
    End Sub

    Private Sub lvWebs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvWebs.MouseUp
        Dim hitPoint As System.Drawing.Point = New System.Drawing.Point(e.X, e.Y)
        Dim info As ListViewHitTestInfo = lvWebs.HitTest(hitPoint)
        If info.Item Is Nothing Then Return
        ' The Tag is set even when the edit below is skipped, and webs_edit uses it to pick which
        ' text box gets focus.
        Me.Tag = info.SubItem.Name
        If lvWebs.SelectedItems.Count = 0 Or Not (KillEvents = 0) Then Return

        edit_align()
        webs_edit()
    End Sub

    Private Sub txSite_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txSite.GotFocus
        focus_1()
    End Sub
    Private Sub txSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txSearch.GotFocus
        focus_2()
    End Sub

    Public Sub edit_align(Optional ByVal xItemIndex As Int32 = 0)
        Dim ntop As Int32 = edit_gettop(xItemIndex)
        ' The top is the row's Y plus the toolbar height plus 1, so a row scrolled above the
        ' toolbar hides the panel. For example, with a 25-pixel toolbar and row Y -30, the top is
        ' -4, which is under 24, so the panel hides.
        If ntop < tspMain.Height - 1 Then
            pnBack.Visible = False
        Else
            pnBack.Top = ntop
            If pnBack.Visible = False Then pnBack.Visible = True
        End If
    End Sub

    Private Function edit_gettop(ByVal xItemIndex As Int32) As Int32
        If lvWebs.SelectedItems.Count > 0 Then
            Return lvWebs.SelectedItems.Item(0).Position.Y + tspMain.Height + 1
        Else
            'Returns: int32, Not in 100% synch with the selected row but okay
            'for sinche row selectedIndex does not work with.
            Return lvWebs.Items(xItemIndex).Position.Y + tspMain.Height + 1 + 21
        End If
    End Function

    Public Sub webs_edit(Optional ByVal xIndex As Int32 = -1)
        ' The counter stays raised until the end, which keeps the mouse-up handler from starting a
        ' nested edit.
        KillEvents += 1
        ' The default of -1 means the first selected row is used, so the caller must ensure a row
        ' is selected.
        If xIndex = -1 Then xIndex = lvWebs.SelectedItems(0).Index
        ' A HIGH_WEBS of -1 means no row is highlighted yet. Otherwise the previous row gets its
        ' text back before HIGH_WEBS moves.
        If HIGH_WEBS > -1 Then
            IsDirty = True
            lvWebs.Items(HIGH_WEBS).SubItems(WEBS_01_WEBSITE).Text = txSite.Text
            lvWebs.Items(HIGH_WEBS).SubItems(WEBS_02_SEARCHTEXT).Text = txSearch.Text
        End If
        HIGH_WEBS = lvWebs.Items(xIndex).Index
        txSite.Text = lvWebs.Items(xIndex).SubItems(WEBS_01_WEBSITE).Text
        txSearch.Text = lvWebs.Items(xIndex).SubItems(WEBS_02_SEARCHTEXT).Text
        'Coming from a mouse-up on the list view?
        Select Case Me.Tag
            ' Only the website column's tag focuses txSite. Any other value focuses txSearch.
            Case WEBS_01_WEBSITE.ToString
                focus_1()
            Case Else
                focus_2()
        End Select
        KillEvents -= 1
    End Sub

    Private Sub focus_1()
        ' The whole text is selected, so typing replaces the value.
        txSite.SelectionStart = 0
        txSite.SelectionLength = txSite.Text.Length
        txSite.Focus()
    End Sub
    Private Sub focus_2()
        txSearch.SelectionStart = 0
        txSearch.SelectionLength = txSearch.Text.Length
        txSearch.Focus()
    End Sub

End Class
