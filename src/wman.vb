Option Explicit On

Imports System.Net
Imports System.Text
Imports System.Net.Mail
Imports Microsoft.VisualBasic


Module wman

    Private LLHTML As String
    Private LLLINES() As String
    Private WEBC As New System.Net.WebClient
    Private LLFILE As String = Application.StartupPath & "\sites.txt"

    Private Declare Auto Function PlaySound Lib "winmm.dll" (ByVal lpszSoundName As String, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer
    Private Const SND_FILENAME As Integer = &H20000

    Public Const CONST_PIPE = "|"c
    Public CONST_CRLF As String = Convert.ToChar(13) & Convert.ToChar(10)
    Public CONST_BADCR As String = Convert.ToChar(10)
    Public CONST_BADCR2 As String = Convert.ToChar(13)
    Public CONST_LF As String = Convert.ToChar(10)
    Public Const CONST_NULL = ""
    Public Const CONST_NEG1 = -1
    Public Const CONST_ZERO = 0
    Public CONST_GRID1 As Color = Color.White
    Public CONST_GRID2 As Color = Color.FromArgb(&HF0, &HFA, &HFF)

    Public IMAGE_00_WEB As Integer
    Public IMAGE_01_ALERT As Integer = 1
    Public IMAGE_02_DOWNLOADING As Integer = 2
    Public WEBS_00_ICON As Integer
    Public WEBS_01_WEBSITE As Integer = 1
    Public WEBS_02_SEARCHTEXT As Integer = 2

    Public Sub app_start()

        If Command().IndexOf("/q") > -1 Then
            webs.WindowState = FormWindowState.Minimized
            System.Windows.Forms.Application.DoEvents()
        End If

        insp_file2data()
        insp_data2form()

        ' Quiet mode runs one check pass, then End terminates the program.
        If Command().IndexOf("/q") > -1 Then
            grid_process()
            End
        End If

    End Sub

    Public Function GRIDCOLOR(ByVal xBool As Integer) As Color
        Select Case xBool
            Case Is = 0 : Return CONST_GRID1
            Case Else : Return CONST_GRID2
        End Select
    End Function

    Public Sub insp_file2data()

        Dim LCFILE As String
        Try
            LCFILE = My.Computer.FileSystem.ReadAllText(LLFILE)
        Catch ex As Exception
            ' A missing or unreadable file is replaced by a header-only template, so no sites are
            ' listed.
            My.Computer.FileSystem.WriteAllText(LLFILE, "<your email>|<your smtp server>", False)
            LCFILE = My.Computer.FileSystem.ReadAllText(LLFILE)
        End Try

        LCFILE = LCFILE.Replace(CONST_LF, "")
        ' Line feeds are stripped first so that no entry keeps a stray line-feed character after
        ' the split.
        ' Empty lines (a final line break, a blank line) are dropped, as they hold no site.
        LLLINES = LCFILE.Split(CONST_CRLF.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
        webs.HIGH_WEBS = -1

    End Sub

    Public Sub insp_data2form()

        ' This must stay paired with the decrement at the end of the sub.
        webs.KillEvents += 1
        ' There is one row per line after the header. A file holding only the header gives an
        ' empty array.
        Dim LIARROWS(LLLINES.GetUpperBound(0) - 1) As ListViewItem
        Dim LIASUBSUBX(1) As ListViewItem.ListViewSubItem
        Dim LI As Integer
        Dim LAWEBS() As String

        webs.pnBack.Visible = False
        webs.lvWebs.Items.Clear()

        ' LI is still 0 here, so this reads the header line "email|smtp". That line must contain a
        ' pipe.
        LAWEBS = LLLINES(LI).Split(CONST_PIPE)
        webs.txEmail.Text = LAWEBS(0)
        webs.txSMTP.Text = LAWEBS(1)

        For LI = 1 To LLLINES.GetUpperBound(0)

            LAWEBS = LLLINES(LI).Split(CONST_PIPE)

            LIARROWS(LI - 1) = New ListViewItem(CONST_NULL, IMAGE_00_WEB)

            ' LI=1 gives 0 (white) and LI=2 gives 1 (light blue), so the first row is white.
            LIARROWS(LI - 1).BackColor = GRIDCOLOR((LI + 1) Mod 2)

            ' Site lines are stored as "searchtext|url". Index 1 (the URL) goes to column 1 and
            ' index 0 to column 2, matching WEBS_01_WEBSITE and WEBS_02_SEARCHTEXT.
            LIASUBSUBX(0) = New ListViewItem.ListViewSubItem(LIARROWS(LI - 1), LAWEBS(1))
            LIASUBSUBX(0).Name = WEBS_01_WEBSITE.ToString
            LIASUBSUBX(1) = New ListViewItem.ListViewSubItem(LIARROWS(LI - 1), LAWEBS(0))
            LIASUBSUBX(1).Name = WEBS_02_SEARCHTEXT.ToString

            LIARROWS(LI - 1).SubItems.AddRange(LIASUBSUBX)

        Next

        webs.lvWebs.Items.AddRange(LIARROWS)

        If webs.lvWebs.Items.Count > 0 Then
            webs.lvWebs.Items(0).Selected = True
            webs.lvWebs.Select()
            webs.webs_edit(0)
            webs.edit_align(0)
        End If

        webs.KillEvents -= 1

    End Sub

    Public Sub insp_form2file()

        Dim LCDATA As String
        Dim xRR As Integer

        LCDATA = webs.txEmail.Text & "|"
        LCDATA &= webs.txSMTP.Text

        For xRR = 0 To webs.lvWebs.Items.Count - 1
            LCDATA &= CONST_CRLF
            ' This writes in the same "searchtext|url" order that insp_data2form reads.
            LCDATA &= webs.lvWebs.Items(xRR).SubItems(WEBS_02_SEARCHTEXT).Text & "|"
            LCDATA &= webs.lvWebs.Items(xRR).SubItems(WEBS_01_WEBSITE).Text
        Next

        My.Computer.FileSystem.WriteAllText(LLFILE, LCDATA, False)

    End Sub

    Public Sub grid_process()

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim LI As Integer
        Dim LLUP As Boolean

        For LI = 0 To webs.lvWebs.Items.Count - 1
            webs.lvWebs.Items(LI).ImageIndex = IMAGE_02_DOWNLOADING
            Application.DoEvents()
            Dim xAddress As String = webs.lvWebs.Items(LI).SubItems(WEBS_01_WEBSITE).Text
            Dim xNotStr As String = webs.lvWebs.Items(LI).SubItems(WEBS_02_SEARCHTEXT).Text
            If Not webspage_hastext(xAddress, xNotStr) Then
                webs.lvWebs.Items(LI).ImageIndex = IMAGE_01_ALERT
                LLUP = True
                Dim sound As String = System.Environment.GetEnvironmentVariable("SystemRoot") & "\media\chimes.wav"
                ' No async flag is set, so each missing page blocks until the chime finishes.
                PlaySound(sound, 0, SND_FILENAME)
                email_send(webs.txEmail.Text, webs.txEmail.Text, "Site has changed !!!", xAddress)
            Else
                webs.lvWebs.Items(LI).ImageIndex = IMAGE_00_WEB
            End If
            Application.DoEvents()
        Next

        If Not LLUP Then Trace.WriteLine("No updates..")
        Cursor.Current = System.Windows.Forms.Cursors.Arrow

    End Sub

    Public Sub email_send(ByVal xFrom As String, ByVal xTo As String, ByVal xSubject As String, ByVal xBody As String)
        Using xSMTP As New SmtpClient(webs.txSMTP.Text), xSEND As New MailMessage(xFrom, xTo, xSubject, xBody)
            xSMTP.Send(xSEND)
        End Using
    End Sub

    Public Function webspage_hastext(ByVal xAddress As String, ByVal xNotStr As String)
        ' Bytes are decoded as UTF-8, so a search text with non-ASCII characters matches a UTF-8
        ' page that holds it.
        Try
            LLHTML = Encoding.UTF8.GetString(WEBC.DownloadData(xAddress))
        Catch ex As Exception
            ' A page that cannot be read (no address, unreachable, timed out, HTTP error) lacks its
            ' text too, so it is flagged and the pass goes on to the next site.
            Return False
        End Try
        ' The match is case-sensitive. An empty search text is always found, so that page is never
        ' flagged.
        If LLHTML.IndexOf(xNotStr) > -1 Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
