''' <summary>
''' Lists mail stored in local per-account .dat files as a tree of accounts, a message list and an
''' HTML preview, and can delete the selected message on its server. At load, settings for up to
''' five numbered accounts come from an INI file into shared globals, the list columns are built,
''' and the tree builder then reads each configured account's file, filling the list and labelling
''' each node with its record count. Clicking a tree node refills the list for all accounts or for
''' one account. Clicking a row writes its body to View.html for the browser and records the message
''' in a read log; that log decides which rows are shown bold. Deletion sends a command through a
''' COM object and, when it succeeds, rewrites the account file without that record and rebuilds the
''' tree and list. ReadMailCnt and ColorFlg carry over between list fills: the counter is the index
''' of the next row and must match the list's item count.
''' </summary>
Public Class EarthChecker_Mail
    Dim nodX As TreeNode
    Dim nodX2 As TreeNode
    Dim ColorFlg As Boolean
    Dim ReadMailCnt As Integer
    Dim MailDataFolder As String
    Dim EARTHCHECKINI As String
    Dim DownloadMailData As String

    Private Sub EarthChecker_Mail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every data path hangs off the folder of the running assembly; MailDataFolder ends in a
        ' backslash so account names can be appended to it directly.
        MailDataFolder = GetAppPath() & "\system\mdat\"
        EARTHCHECKINI = GetAppPath() & "\system\_eChecker.ini"
        DownloadMailData = GetAppPath() & "\system\mdat\malheader.dat"


        '地球儀共通の設定を読み込む
        SetFormSize()
        ' SetFormPoint centres the form using Me.Width and Me.Height, so it must follow
        ' SetFormSize; in the same way the list columns are set up before the tree, because
        ' building the tree fills the list.
        SetFormPoint()

        'Accountデータ取得
        Call GetINIDataProc()

        'Listviewの設定
        Call SettingListViewProc()

        'TreeViewの設定
        Call SettingTreeViewProc()

        'Webbrowser用の設定
        Call WebbrowserButtonSet()
        ' The progress bar stays hidden until the browser starts navigating; ToolStripButton2 acts
        ' as a header line, and ListView1_Click replaces it with the selected message's fields.
        ToolStripProgressBar1.Visible = False
        ToolStripButton2.Text = "アカウント  |  送信日時  |  件名  |  送信元"
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch and, as a side effect, refills ListView1 through
    ''' GetMAilDataProc for each account with a non-empty server setting, in slot order 1 to 5. Rows
    ''' are appended at index ReadMailCnt, which is reset here, so callers clear the list first with
    ''' SettingListViewProc.
    ''' </summary>
    Private Sub SettingTreeViewProc()

        Dim MailCnt As String
        ' Zeroed here so the first appended row lands at index 0 and the row colouring restarts;
        ' this holds only if ListView1 is also empty.
        ReadMailCnt = 0
        '**********ツリービュー設定
        TreeView1.Nodes.Clear()
        '子ノードにアイコン設定
        TreeView1.ImageList = TreeIcons

        'フォルダ設定
        nodX = TreeView1.Nodes.Add("0", "受信メール一覧")
        ' The root node has key "0" and the account nodes have keys "1" to "5"; the root's
        ' SelectedImageIndex is set only when account 1 is configured.
        nodX.ImageIndex = 0

        If GlobalAcountSrv1 <> "" Then
            MailCnt = GetMAilDataProc(GlobalAcountName1, 1)
            nodX.SelectedImageIndex = 1
            ' Node text is the account name plus "(count)", and TreeView1_MouseDown cuts the text
            ' at the first "(" to get the name back. Example: an account named Home with 3 records
            ' gives "Home(3)".
            nodX2 = nodX.Nodes.Add("1", GlobalAcountName1 & "(" & MailCnt & ")")
            nodX2.ImageIndex = 0
            nodX2.SelectedImageIndex = 1
        End If
        If GlobalAcountSrv2 <> "" Then
            MailCnt = GetMAilDataProc(GlobalAcountName2, 2)
            nodX2 = nodX.Nodes.Add("2", GlobalAcountName2 & "(" & MailCnt & ")")
            nodX2.ImageIndex = 0
            nodX2.SelectedImageIndex = 1
        End If
        If GlobalAcountSrv3 <> "" Then
            MailCnt = GetMAilDataProc(GlobalAcountName3, 3)
            nodX2 = nodX.Nodes.Add("3", GlobalAcountName3 & "(" & MailCnt & ")")
            nodX2.ImageIndex = 0
            nodX2.SelectedImageIndex = 1
        End If
        If GlobalAcountSrv4 <> "" Then
            MailCnt = GetMAilDataProc(GlobalAcountName4, 4)
            nodX2 = nodX.Nodes.Add("4", GlobalAcountName4 & "(" & MailCnt & ")")
            nodX2.ImageIndex = 0
            nodX2.SelectedImageIndex = 1
        End If
        If GlobalAcountSrv5 <> "" Then
            MailCnt = GetMAilDataProc(GlobalAcountName5, 5)
            nodX2 = nodX.Nodes.Add("5", GlobalAcountName5 & "(" & MailCnt & ")")
            nodX2.ImageIndex = 0
            nodX2.SelectedImageIndex = 1
        End If
        ' Appended after all accounts are read, when ReadMailCnt holds the total number of rows
        ' added; for example, accounts with 3 and 2 records give "受信メール一覧(5)".
        TreeView1.Nodes(0).Text = TreeView1.Nodes(0).Text & "(" & ReadMailCnt & ")"
        'サブノードの要素をすべて展開
        nodX.Expand()
        ToolStripStatusLabel1.Text = "サーバ内のメールを表示しています"

    End Sub

    ''' <summary>
    ''' Resets ListView1 to an empty list with eight columns, and this layout fixes the sub-item
    ''' indexes used elsewhere: 1 subject, 2 sender, 3 time, 4 HTML body, 5 account name, 6 the
    ''' record's 1-based position in its account file. Because the items are cleared here, callers
    ''' can restart row indexing at 0.
    ''' </summary>
    Private Sub SettingListViewProc()

        With ListView1
            .SmallImageList = TreeIcons
            .View = View.Details
            .Clear()
            .Columns.Clear()
            .Columns.Add("", 24, HorizontalAlignment.Left)
            .Columns.Add("件名", 280, HorizontalAlignment.Left)
            .Columns.Add("送信者", 125, HorizontalAlignment.Left)
            .Columns.Add("送信日時", 131, HorizontalAlignment.Left)
            .Columns.Add("本文", 300, HorizontalAlignment.Left)
            .Columns.Add("アカウント", 125, HorizontalAlignment.Left)
            ' The last two columns have zero width, so the position number in sub-item 6 stays in
            ' the row without being shown.
            .Columns.Add("", 0, HorizontalAlignment.Left)
            .Columns.Add("", 0, HorizontalAlignment.Left)
        End With

    End Sub

    Private Function GetMAilDataProc(ByVal ReadName As String, ByVal nNo As Integer)

        Dim st As String
        Dim ReadCnt As Integer = 0
        Dim stTime As String = ""
        Dim stTitle As String = ""
        Dim stAddress As String = ""
        Dim ViewData As String = ""
        Dim LoopCnt As Integer = 0



        ' The file name is the account's display name plus ".dat" inside MailDataFolder.
        FileOpen(1, MailDataFolder & ReadName & ".dat", OpenMode.Input)

        While Not EOF(1)

            st = LineInput(1)

            ' Lines outside a record, and body lines past the cap below, are passed over because
            ' the outer loop reacts only to "<mHEAD>".
            If InStr(st, "<mHEAD>") > 0 Then
                LoopCnt = 0
                Do
                    ' A record cut off by the end of the file is left out.
                    If EOF(1) Then Exit While
                    st = LineInput(1)
                    If InStr(st, "@@@") > 0 Then
                        Exit Do
                    End If

                    LoopCnt = LoopCnt + 1
                    ' Each search loop gives up after 101 lines, so a record that lacks its marker
                    ' cannot consume the rest of the file.
                    If LoopCnt > 100 Then
                        Exit Do
                    End If

                Loop

                ' Header split example: "T@@@Subj@@@Name <a@b>" gives time "T" and subject "Subj",
                ' and leaves "Name <a@b>" for the sender.
                stTime = Mid(st, 1, InStr(st, "@@@") - 1)
                st = Mid(st, InStr(st, "@@@") + 3)

                stTitle = Mid(st, 1, InStr(st, "@@@") - 1)
                st = Mid(st, InStr(st, "@@@") + 3)

                stAddress = Trim(st)
                ' When the sender text has both angle brackets, only the part between the first
                ' "<" and the following ">" is kept, so "Name <a@b>" becomes "a@b"; a bare address
                ' stays as trimmed.
                If InStr(stAddress, ">") > 0 And InStr(stAddress, "<") > 0 Then
                    stAddress = Mid(stAddress, InStr(stAddress, "<") + 1)
                    stAddress = Mid(stAddress, 1, InStr(stAddress, ">") - 1)
                End If


                LoopCnt = 0
                Do
                    If EOF(1) Then Exit While
                    st = LineInput(1)
                    If InStr(st, "<mBODY>") > 0 Then
                        Exit Do
                    End If
                    LoopCnt = LoopCnt + 1
                    If LoopCnt > 100 Then
                        Exit Do
                    End If
                Loop

                'MailData Write
                LoopCnt = 0
                Do
                    If EOF(1) Then Exit While
                    st = LineInput(1)
                    If InStr(st, "</mBODY>") > 0 Then
                        Exit Do
                    Else
                        ' Each body line is HTML-encoded and any URL becomes a link, because the
                        ' joined body is later written into View.html.
                        st = ToHtmlLine(st)
                        If ViewData = "" Then
                            ViewData = st
                        Else
                            ' Lines are joined with "</br>" and vbLf vbCr. Example: lines a, b and c
                            ' give "a</br>", LfCr, "b</br>", LfCr, "c".
                            ViewData = ViewData & "</br>" & vbLf & vbCr & st
                        End If
                        LoopCnt = LoopCnt + 1
                        ' At most 101 body lines are kept; the outer loop skips the rest.
                        If LoopCnt > 100 Then
                            Exit Do
                        End If
                    End If
                Loop

                ' The row is added first and then filled through Items(ReadMailCnt), so
                ' ReadMailCnt must equal the item count before this line.
                ListView1.Items.Add("", 0)

                ' The first row of a fresh listing always starts grey; ColorFlg is a field, so the
                ' alternation carries on across accounts within one listing.
                If ReadMailCnt = 0 Then
                    ColorFlg = True
                End If

                If ColorFlg = True Then
                    Me.ListView1.Items(ReadMailCnt).BackColor = System.Drawing.Color.FromArgb(239, 239, 239)
                    ColorFlg = False
                Else
                    Me.ListView1.Items(ReadMailCnt).BackColor = System.Drawing.Color.FromArgb(255, 251, 255)
                    ColorFlg = True
                End If

                Dim BoldFlg As Boolean
                ' True when the record's key is not yet in the read log, and such rows are shown
                ' bold.
                BoldFlg = ReadMailDataNewest(stTime, stTitle, stAddress, ReadName)
                If BoldFlg = True Then
                    ' Xor toggles Bold; ReadedMailData applies the same toggle, which clears it
                    ' again.
                    Me.ListView1.Items(ReadMailCnt).Font = New Font(ListView1.Items(ReadMailCnt).Font, ListView1.Items(ReadMailCnt).Font.Style Xor FontStyle.Bold)
                End If

                ListView1.Items(ReadMailCnt).SubItems.Add(stTitle)
                ListView1.Items(ReadMailCnt).SubItems.Add(stAddress)
                ListView1.Items(ReadMailCnt).SubItems.Add(stTime)
                ListView1.Items(ReadMailCnt).SubItems.Add(ViewData)
                ListView1.Items(ReadMailCnt).SubItems.Add(ReadName)
                ' This is the record's 1-based position in this account's file; the delete menu
                ' reads it back from sub-item 6 as the message number sent to the server.
                ListView1.Items(ReadMailCnt).SubItems.Add(ReadCnt + 1)
                ReadMailCnt = ReadMailCnt + 1
                ReadCnt = ReadCnt + 1

                ' Cleared so the next record starts with an empty body; ViewData must be "" for
                ' the first-line branch above.
                stTitle = ""
                stAddress = ""
                stTime = ""
                ViewData = ""

            End If

        End While

        FileClose(1)

        GetMAilDataProc = ReadCnt

    End Function

    ''' <summary>
    ''' Parses records the same way as GetMAilDataProc but lists one account only. It clears the
    ''' list itself and indexes rows by the local ReadCnt, leaving ReadMailCnt and the tree
    ''' untouched, and returns nothing.
    ''' </summary>
    Private Sub GetMAilDataProc2(ByVal ReadName As String)

        Dim st As String
        Dim ReadCnt As Integer = 0
        Dim stTime As String = ""
        Dim stTitle As String = ""
        Dim stAddress As String = ""
        Dim ViewData As String = ""
        Dim LoopCnt As Integer = 0


        '***SettingListView


        Call SettingListViewProc()

        FileOpen(1, MailDataFolder & ReadName & ".dat", OpenMode.Input)

        While Not EOF(1)

            st = LineInput(1)

            If InStr(st, "<mHEAD>") > 0 Then
                LoopCnt = 0
                Do
                    ' A record cut off by the end of the file is left out.
                    If EOF(1) Then Exit While
                    st = LineInput(1)
                    If InStr(st, "@@@") > 0 Then
                        Exit Do
                    End If

                    LoopCnt = LoopCnt + 1
                    If LoopCnt > 100 Then
                        Exit Do
                    End If

                Loop

                stTime = Mid(st, 1, InStr(st, "@@@") - 1)
                st = Mid(st, InStr(st, "@@@") + 3)

                stTitle = Mid(st, 1, InStr(st, "@@@") - 1)
                st = Mid(st, InStr(st, "@@@") + 3)

                stAddress = Trim(st)
                If InStr(stAddress, ">") > 0 And InStr(stAddress, "<") > 0 Then
                    stAddress = Mid(stAddress, InStr(stAddress, "<") + 1)
                    stAddress = Mid(stAddress, 1, InStr(stAddress, ">") - 1)
                End If


                LoopCnt = 0
                Do
                    If EOF(1) Then Exit While
                    st = LineInput(1)
                    If InStr(st, "<mBODY>") > 0 Then
                        Exit Do
                    End If
                    LoopCnt = LoopCnt + 1
                    If LoopCnt > 100 Then
                        Exit Do
                    End If
                Loop

                'MailData Write
                LoopCnt = 0
                Do
                    If EOF(1) Then Exit While
                    st = LineInput(1)
                    If InStr(st, "</mBODY>") > 0 Then
                        Exit Do
                    Else
                        st = ToHtmlLine(st)
                        If ViewData = "" Then
                            ViewData = st
                        Else
                            ViewData = ViewData & "</br>" & vbLf & vbCr & st
                        End If
                        LoopCnt = LoopCnt + 1
                        If LoopCnt > 100 Then
                            Exit Do
                        End If
                    End If
                Loop

                ListView1.Items.Add("", 0)

                ' Each single-account listing starts grey, because the list was just cleared.
                If ReadCnt = 0 Then
                    ColorFlg = True
                End If

                If ColorFlg = True Then
                    Me.ListView1.Items(ReadCnt).BackColor = System.Drawing.Color.FromArgb(239, 239, 239)
                    ColorFlg = False
                Else
                    Me.ListView1.Items(ReadCnt).BackColor = System.Drawing.Color.FromArgb(255, 251, 255)
                    ColorFlg = True
                End If

                Dim BoldFlg As Boolean
                BoldFlg = ReadMailDataNewest(stTime, stTitle, stAddress, ReadName)
                'bold判定
                If BoldFlg = True Then
                    Me.ListView1.Items(ReadCnt).Font = New Font(ListView1.Items(ReadCnt).Font, ListView1.Items(ReadCnt).Font.Style Xor FontStyle.Bold)
                End If

                ListView1.Items(ReadCnt).SubItems.Add(stTitle)
                ListView1.Items(ReadCnt).SubItems.Add(stAddress)
                ListView1.Items(ReadCnt).SubItems.Add(stTime)
                ListView1.Items(ReadCnt).SubItems.Add(ViewData)
                ListView1.Items(ReadCnt).SubItems.Add(ReadName)
                ListView1.Items(ReadCnt).SubItems.Add(ReadCnt + 1)

                ReadCnt = ReadCnt + 1

                stTitle = ""
                stAddress = ""
                stTime = ""
                ViewData = ""

            End If

        End While

        FileClose(1)


    End Sub

    ''' <summary>
    ''' Rewrites the account file without the chosen message. The file is copied to _Del.dat, the
    ''' copy is opened, the original is reopened for Output (which empties it), and the copy is
    ''' streamed back, leaving out the matching block.
    ''' </summary>
    Private Sub DelListMailData(ByVal DelAcount As String, ByVal DelTime As String, ByVal DelTitle As String, ByVal DelFrom As String, ByVal DelBody As String)

        Dim st As String = ""
        ' A record matches when its header line contains this "time@@@subject@@@" text, and any
        ' matching record is left out of the rewritten file.
        Dim DelMemo As String = DelTime & "@@@" & DelTitle & "@@@"
        Dim LoopCnt As Integer

        ' The list is cleared first because SettingTreeViewProc at the end appends all accounts
        ' again from index 0.
        Call SettingListViewProc()

        ' On Error Resume Next covers the rest of this procedure, so a failed read or delete does
        ' not stop it. A failed copy or open of the copy leaves the account file as it is.
        On Error Resume Next
        System.IO.File.Copy(MailDataFolder & DelAcount & ".dat", MailDataFolder & DelAcount & "_Del.dat", True)

        FileOpen(2, MailDataFolder & DelAcount & "_Del.dat", OpenMode.Input)

        ' Opening for Output truncates the account file, so this happens only after the copy has
        ' opened for reading.
        If Err.Number = 0 Then FileOpen(1, MailDataFolder & DelAcount & ".dat", OpenMode.Output)

        While Err.Number = 0 AndAlso Not EOF(2)
            st = LineInput(2)
            If InStr(st, "<mHEAD>") > 0 Then
                LoopCnt = 0
                Do
                    st = LineInput(2)
                    If InStr(st, "@@@") > 0 Then
                        Exit Do
                    End If
                    LoopCnt = LoopCnt + 1
                    If LoopCnt > 100 Then
                        Exit Do
                    End If
                Loop
                'Kara読込
                If InStr(st, DelMemo) > 0 Then
                    LoopCnt = 0
                    Do
                        st = LineInput(2)
                        If InStr(st, "</mBODY>") > 0 Then Exit Do
                        LoopCnt = LoopCnt + 1
                        If LoopCnt > 10000 Then Exit Do
                    Loop
                Else
                    ' For a kept record, "<mHEAD>" and the header line are written, then each
                    ' following line through the "</mBODY>" line.
                    PrintLine(1, "<mHEAD>")
                    PrintLine(1, st)
                    LoopCnt = 0
                    Do
                        st = LineInput(2)
                        PrintLine(1, st)
                        If InStr(st, "</mBODY>") > 0 Then Exit Do
                        LoopCnt = LoopCnt + 1
                        If LoopCnt > 10000 Then Exit Do
                    Loop
                End If
            Else
                ' Lines outside records are copied unchanged.
                PrintLine(1, st)
            End If
        End While

        FileClose(2)
        FileClose(1)

        ' The copy is removed only after both file numbers are closed.
        System.IO.File.Delete(MailDataFolder & DelAcount & "_Del.dat")

        ' Rebuilds the tree counts and refills the list from the rewritten files, which renumbers
        ' the positions in sub-item 6.
        Call SettingTreeViewProc()

    End Sub


    Private Function ReadMailDataNewest(ByVal mTime As String, ByVal mTitle As String, ByVal mAddress As String, ByVal ReadName As String) As Boolean
        Dim st1 As String
        Dim st2 As String
        Dim ReadCount As Integer = 0
        Dim ReturnStatus As Boolean

        st1 = mTime & ";|@" & mTitle & ";|@" & mAddress & ";|@" & ReadName
        ReturnStatus = False

        FileOpen(2, DownloadMailData, OpenMode.Input)

        While Not EOF(2)
            st2 = LineInput(2)
            ' The log is scanned to the end even after a match; only whether the count is zero
            ' matters.
            If Trim(st1) = Trim(st2) Then
                '読込済み
                ReadCount = ReadCount + 1
            End If

        End While

        FileClose(2)

        If ReadCount = 0 Then
            '新規読込の場合
            ReturnStatus = True
        End If

        ReadMailDataNewest = ReturnStatus

    End Function

    ''' <summary>
    ''' Marks a record as read: if its key is not yet in the log, the key is appended and the row's
    ''' Bold is toggled, which removes the bold set when it was listed. A record already in the log
    ''' leaves both the file and the row unchanged.
    ''' </summary>
    Private Sub ReadedMailData(ByVal mTime As String, ByVal mTitle As String, ByVal mAddress As String, ByVal ReadName As String, ByVal IndexNo As Integer)
        Dim st1 As String
        Dim st2 As String
        Dim ReadCount As Integer = 0

        ' Uses the same key format as ReadMailDataNewest; ListView1_Click passes trimmed fields.
        st1 = mTime & ";|@" & mTitle & ";|@" & mAddress & ";|@" & ReadName

        FileOpen(1, DownloadMailData, OpenMode.Input)

        While Not EOF(1)
            st2 = LineInput(1)
            If Trim(st1) = Trim(st2) Then
                '読込済み
                ReadCount = ReadCount + 1
            End If

        End While

        FileClose(1)

        If ReadCount = 0 Then
            '未読込の場合
            FileOpen(1, DownloadMailData, OpenMode.Append)
            PrintLine(1, st1)
            FileClose(1)
            Me.ListView1.Items(IndexNo).Font = New Font(ListView1.Items(IndexNo).Font, ListView1.Items(IndexNo).Font.Style Xor FontStyle.Bold)
        End If


    End Sub

    Private Function ToHtmlLine(ByVal st As String) As String
        Dim pos As Integer = InStr(st, "http://")
        If pos = 0 Then pos = InStr(st, "https://")
        If pos = 0 Then Return System.Net.WebUtility.HtmlEncode(st)
        Dim st1 As String = System.Net.WebUtility.HtmlEncode(Mid(st, 1, pos - 1))
        Dim st2 As String = System.Net.WebUtility.HtmlEncode(Mid(st, pos))
        Return st1 & "<a href=""" & st2 & """>" & st2 & "</a>"
    End Function

    ''' <summary>
    ''' Loads five numbered account slots from the ACOUNT section into shared globals. An unset
    ''' server leaves its slot empty, and the tree builder, the all-accounts listing and the delete
    ''' menu all treat an empty server as an unconfigured slot. Port defaults to "110" when missing.
    ''' </summary>
    Private Sub GetINIDataProc()

        GlobalAcountSrv1 = GetIni("ACOUNT", "Pop_Server_1", "", EARTHCHECKINI)
        GlobalAcountUser1 = GetIni("ACOUNT", "Pop_User_1", "", EARTHCHECKINI)
        GlobalAcountPass1 = GetIni("ACOUNT", "Pop_Pass_1", "", EARTHCHECKINI)
        GlobalAcountName1 = GetIni("ACOUNT", "Pop_Name_1", "", EARTHCHECKINI)
        GlobalAcountPort1 = GetIni("ACOUNT", "Pop_Port_1", "110", EARTHCHECKINI)

        GlobalAcountSrv2 = GetIni("ACOUNT", "Pop_Server_2", "", EARTHCHECKINI)
        GlobalAcountUser2 = GetIni("ACOUNT", "Pop_User_2", "", EARTHCHECKINI)
        GlobalAcountPass2 = GetIni("ACOUNT", "Pop_Pass_2", "", EARTHCHECKINI)
        GlobalAcountName2 = GetIni("ACOUNT", "Pop_Name_2", "", EARTHCHECKINI)
        GlobalAcountPort2 = GetIni("ACOUNT", "Pop_Port_2", "110", EARTHCHECKINI)

        GlobalAcountSrv3 = GetIni("ACOUNT", "Pop_Server_3", "", EARTHCHECKINI)
        GlobalAcountUser3 = GetIni("ACOUNT", "Pop_User_3", "", EARTHCHECKINI)
        GlobalAcountPass3 = GetIni("ACOUNT", "Pop_Pass_3", "", EARTHCHECKINI)
        GlobalAcountName3 = GetIni("ACOUNT", "Pop_Name_3", "", EARTHCHECKINI)
        GlobalAcountPort3 = GetIni("ACOUNT", "Pop_Port_3", "110", EARTHCHECKINI)

        GlobalAcountSrv4 = GetIni("ACOUNT", "Pop_Server_4", "", EARTHCHECKINI)
        GlobalAcountUser4 = GetIni("ACOUNT", "Pop_User_4", "", EARTHCHECKINI)
        GlobalAcountPass4 = GetIni("ACOUNT", "Pop_Pass_4", "", EARTHCHECKINI)
        GlobalAcountName4 = GetIni("ACOUNT", "Pop_Name_4", "", EARTHCHECKINI)
        GlobalAcountPort4 = GetIni("ACOUNT", "Pop_Port_4", "110", EARTHCHECKINI)

        GlobalAcountSrv5 = GetIni("ACOUNT", "Pop_Server_5", "", EARTHCHECKINI)
        GlobalAcountUser5 = GetIni("ACOUNT", "Pop_User_5", "", EARTHCHECKINI)
        GlobalAcountPass5 = GetIni("ACOUNT", "Pop_Pass_5", "", EARTHCHECKINI)
        GlobalAcountName5 = GetIni("ACOUNT", "Pop_Name_5", "", EARTHCHECKINI)
        GlobalAcountPort5 = GetIni("ACOUNT", "Pop_Port_5", "110", EARTHCHECKINI)

    End Sub

    ''' <summary>
    ''' Directory that holds the running assembly, with no trailing separator.
    ''' </summary>
    Public Shared Function GetAppPath() As String
        Return System.IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub 閉じるXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 閉じるXToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub TreeView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown
        Dim nKey As String
        Dim nodeData As New TreeNode 'TreeNode変数を宣言する

        'クリックされたノードを取得する
        nodeData = TreeView1.GetNodeAt(e.X, e.Y)        'クリックされたTreeNode
        TreeView1.SelectedNode = nodeData           'クリックされたTreeNodeを選択状態にする

        'Initial
        Me.Text = "受信メール一覧表示 - 【地球儀 De メールチェッカー】"

        If TreeView1.SelectedNode Is Nothing Then
            Return
        End If

        ' Account nodes give the name before the first "(", and the root gives "受信メール一覧", which
        ' selects the all-accounts listing.
        nKey = Mid(TreeView1.SelectedNode.Text, 1, InStr(TreeView1.SelectedNode.Text, "(") - 1)

        If nKey = "受信メール一覧" Then
            ' The list is cleared and the counter zeroed together, as GetMAilDataProc requires;
            ' the tree is not rebuilt here, so its counts stay as they were.
            Call SettingListViewProc()
            ReadMailCnt = 0
            If GlobalAcountSrv1 <> "" Then
                GetMAilDataProc(GlobalAcountName1, 1)
            End If
            If GlobalAcountSrv2 <> "" Then
                GetMAilDataProc(GlobalAcountName2, 2)
            End If
            If GlobalAcountSrv3 <> "" Then
                GetMAilDataProc(GlobalAcountName3, 3)
            End If
            If GlobalAcountSrv4 <> "" Then
                GetMAilDataProc(GlobalAcountName4, 4)
            End If
            If GlobalAcountSrv5 <> "" Then
                GetMAilDataProc(GlobalAcountName5, 5)
            End If
        Else
            GetMAilDataProc2(nKey)
        End If

    End Sub

    Private Sub TreeView1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseMove
        Dim nActive As IntPtr
        Dim nodeData As New TreeNode

        ' Focus follows the mouse only when this form is the active window, so hovering does not
        ' take focus from another window.
        nActive = GetActiveWindow()

        If Me.Handle = nActive Then
            TreeView1.Focus()                               'TreeにFocusを合わせる
            nodeData = TreeView1.GetNodeAt(e.X, e.Y)

        End If
    End Sub

    Private Sub SetFormPoint()
        Dim mainDisplay As System.Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        ' Centres the form in the primary screen's working area. Example: an area at X 0 that is
        ' 1920 wide, with a form 1820 wide, gives Left 50.
        Me.Left = mainDisplay.X + (mainDisplay.Width - Me.Width) / 2
        Me.Top = mainDisplay.Y + (mainDisplay.Height - Me.Height) / 2
    End Sub

    Private Sub SetFormSize()

        Dim mainDisplay As System.Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        ' The form is 100 pixels smaller than the working area in each direction.
        Me.Height = mainDisplay.Height - 100
        Me.Width = mainDisplay.Width - 100

        ' The splitter is placed at a third of the form height; Height/6 is a Double, so a height
        ' of 940 gives 313.33, which is stored as 313.
        SplitContainer1.SplitterDistance = (Me.Height / 6) * 2

    End Sub

    ''' <summary>
    ''' Shows the selected row: its HTML body is written to View.html inside a font tag, the browser
    ''' loads that file, the header strip and title show the row's fields, and the record is marked
    ''' read.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click

        Dim lstItem As ListViewItem
        Dim ViewFile As String = "View.html"
        Dim st As String = ""

        'Selectモードかどうか判定
        If ListView1.SelectedItems.Count = 0 Then Return

        ' The file is overwritten on every click and closed before Navigate, so the browser reads
        ' the whole body.
        FileOpen(1, MailDataFolder & ViewFile, OpenMode.Output)

        lstItem = ListView1.SelectedItems(0)
        st = lstItem.SubItems(4).Text
        PrintLine(1, "<font size=2>")
        PrintLine(1, st)
        PrintLine(1, "</font>")

        FileClose(1)

        ToolStripButton2.Text = "アカウント:" & lstItem.SubItems(5).Text & " | 送信日時:" & lstItem.SubItems(3).Text & " | 件名:" & lstItem.SubItems(1).Text & " | 送信元:" & lstItem.SubItems(2).Text
        WebBrowser1.Navigate(MailDataFolder & ViewFile)

        ToolStripStatusLabel1.Text = lstItem.SubItems(1).Text
        Me.Text = lstItem.SubItems(1).Text & " -【受信メール一覧表示】"

        'ReadMAil
        Call ReadedMailData(Trim(lstItem.SubItems(3).Text), Trim(lstItem.SubItems(1).Text), Trim(lstItem.SubItems(2).Text), Trim(lstItem.SubItems(5).Text), lstItem.Index)

    End Sub

    ''' <summary>
    ''' Asks the server to delete message mDelNo through the COM object, sending the command "SAVD
    ''' n" with the connection string "server:port"; for example, number 4 gives "SAVD 4". mPort is
    ''' a Long, so the caller's port string is converted on the call.
    ''' </summary>
    Private Function MailDelProc(ByVal mServer As String, ByVal mPort As Long, ByVal mUser As String, ByVal mPass As String, ByVal mDelNo As Integer) As Boolean
        '** メール削除
        Dim Obj, Rce As Object
        Dim RcvCmd As String

        '** 接続先設定
        Dim pServer As String = mServer & ":" & mPort

        '** メール指定データ具体化
        RcvCmd = "SAVD " & mDelNo

        '** メール削除処理実行

        Obj = CreateObject("basp21")

        Rce = Obj.RcvMail(pServer, mUser, mPass, RcvCmd, MailDataFolder)

        ' RcvMail gives back an array only when the message was deleted.
        MailDelProc = IsArray(Rce)

    End Function

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick

    End Sub

    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        'クリックされたアイテムを取得する
        Dim nItemIndex As Integer
        If ListView1.GetItemAt(e.X, e.Y) Is Nothing Then
            nItemIndex = 0
        Else
            nItemIndex = ListView1.GetItemAt(e.X, e.Y).Index
        End If

    End Sub

    ''' <summary>
    ''' Enables the back and forward buttons from the browser's history; this runs at load and after
    ''' each document completes.
    ''' </summary>
    Private Sub WebbrowserButtonSet()

        If Me.WebBrowser1.CanGoBack = False Then
            Me.ToolStripButton3.Enabled = False
        Else
            Me.ToolStripButton3.Enabled = True
        End If
        If Me.WebBrowser1.CanGoForward = False Then
            Me.ToolStripButton4.Enabled = False
        Else
            Me.ToolStripButton4.Enabled = True
        End If

    End Sub

    Private Sub ListView1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove
        Dim nActive As IntPtr

        nActive = GetActiveWindow()

        If Me.Handle = nActive Then
            ListView1.Focus()                               'ListにFocusを合わせる
            If ListView1.Items.Count = 0 Then Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Runs after every page load, including each View.html written by ListView1_Click.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        '** ページに戻る・進むボタンの状態
        WebbrowserButtonSet()
        ToolStripProgressBar1.Visible = False
        WebBrowser1.Select()
        WebBrowser1.Document.Focus()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Me.WebBrowser1.GoBack()
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Me.WebBrowser1.GoForward()
    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        ToolStripProgressBar1.Visible = True
    End Sub

    Private Sub WebBrowser1_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles WebBrowser1.ProgressChanged
        Me.ToolStripProgressBar1.Maximum = e.MaximumProgress
        ' ProgressBar rejects values outside Minimum..Maximum, so progress out of range is ignored
        ' while Maximum is still updated.
        If e.CurrentProgress >= 0 And e.CurrentProgress <= e.MaximumProgress Then
            Me.ToolStripProgressBar1.Value = e.CurrentProgress
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected message on its account's server, then from the local file. The account
    ''' is found by comparing the row's trimmed account name with the five configured names, and the
    ''' first match supplies the server, user, password and port.
    ''' </summary>
    Private Sub 選択中のメールをサーバから削除するToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 選択中のメールをサーバから削除するToolStripMenuItem.Click
        Dim stPass, stPort As String
        Dim stServer As String = ""
        Dim stUser As String = ""
        Dim nNum As Integer
        Dim stTime, stTitle, stFrom, stBody As String
        Dim stUser1 As String = ""

        Dim DelStatus As Boolean

        stPass = ""
        stPort = ""
        stTime = ""
        stTitle = ""
        stFrom = ""
        stBody = ""

        If ListView1.SelectedItems.Count = 0 Then Exit Sub

        Dim lstItem As ListViewItem
        lstItem = ListView1.SelectedItems(0)

        stUser1 = lstItem.SubItems(5).Text
        stTime = lstItem.SubItems(3).Text
        stTitle = lstItem.SubItems(1).Text
        stFrom = lstItem.SubItems(2).Text
        stBody = lstItem.SubItems(4).Text

        Select Case Trim(stUser1)
            Case Trim(GlobalAcountName1)
                stServer = GlobalAcountSrv1
                stUser = GlobalAcountUser1
                stPass = GlobalAcountPass1
                stPort = GlobalAcountPort1
            Case Trim(GlobalAcountName2)
                stServer = GlobalAcountSrv2
                stUser = GlobalAcountUser2
                stPass = GlobalAcountPass2
                stPort = GlobalAcountPort2
            Case Trim(GlobalAcountName3)
                stServer = GlobalAcountSrv3
                stUser = GlobalAcountUser3
                stPass = GlobalAcountPass3
                stPort = GlobalAcountPort3
            Case Trim(GlobalAcountName4)
                stServer = GlobalAcountSrv4
                stUser = GlobalAcountUser4
                stPass = GlobalAcountPass4
                stPort = GlobalAcountPort4
            Case Trim(GlobalAcountName5)
                stServer = GlobalAcountSrv5
                stUser = GlobalAcountUser5
                stPass = GlobalAcountPass5
                stPort = GlobalAcountPort5
            ' An unknown account name leaves all four settings empty, so nothing is deleted.
            Case Else

        End Select

        ' Val reads the leading number of sub-item 6, the record's 1-based position in its account
        ' file; empty text gives 0.
        nNum = CInt(Val(lstItem.SubItems(6).Text))

        ' The server call needs all four settings to be non-empty, and the local rewrite a
        ' deletion on the server.
        If stServer <> "" And stUser <> "" And stPass <> "" And stPort <> "" Then
            DelStatus = MailDelProc(stServer, stPort, stUser, stPass, nNum)
            If DelStatus = True Then Call DelListMailData(stUser1, stTime, stTitle, stFrom, stBody)
        End If

    End Sub

    ''' <summary>
    ''' The delete menu is enabled only when a row is selected and its subject text is non-empty.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp

        If ListView1.SelectedItems.Count = 0 Then
            選択中のメールをサーバから削除するToolStripMenuItem.Enabled = False
            Exit Sub
        End If

        Dim lstItem As ListViewItem
        lstItem = ListView1.SelectedItems(0)

        If lstItem.SubItems(1).Text = "" Then
            選択中のメールをサーバから削除するToolStripMenuItem.Enabled = False
        Else
            選択中のメールをサーバから削除するToolStripMenuItem.Enabled = True
        End If

    End Sub

End Class
