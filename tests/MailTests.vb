Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>Mail check, mail list, delete and Receive1 against the local POP3 server.</summary>
<Collection("App")>
Public Class MailTests
    Inherits AppTest

    ''' <summary>
    ''' This is the shared fixture of the "App" collection. The constructor resets it, so each test
    ''' starts with empty mailboxes and an empty log.
    ''' </summary>
    Private ReadOnly Server As Pop3Server

    Public Sub New(ByVal server As Pop3Server)
        Me.Server = server
        server.Reset()
    End Sub

    ''' <summary>An account the server refuses, Alice on port 1110 with two mails, Bob on APOP with
    ''' one.</summary>
    Private Function StartWithMail(Optional ByVal system As String = "") As EarthChecker
        Server.Deliver("alice", "Taro <taro@example.com>", "=?ISO-2022-JP?B?GyRCJUYlOSVIGyhC?=", "first")
        Server.Deliver("alice", "hanako@example.com", "link", "line one" & vbCrLf & "see http://example.com/x")
        Server.Deliver("bob", "Carol <carol@example.com>", "plain", "hello")
        ' Account 1 uses a wrong password, so the server refuses it. Account 2 reaches Alice on
        ' port 1110. Account 3 logs Bob in with APOP.
        WriteIni(Account(1, "Refused", "alice", "wrong") & Account(2, "Alice", "alice", "secret") & "Pop_Port_2=1110" & vbCrLf &
                 Account(3, "Bob", "bob", "apop-secret", "1"), system)
        Return StartMain()
    End Function

    <Fact>
    Public Sub CheckRecordsNewMailPerAccountAndPopsTheGlobeUp()
        Dim sound As String = Wav()
        ' These [System] lines come before WriteIni's Beep=0. By WriteIni's rule the first one
        ' wins, so the program beeps using the given file.
        Dim main As EarthChecker = StartWithMail("Beep=1" & vbCrLf & "Audio=" & sound & vbCrLf)

        ' Records counts the <mHEAD> lines in each account file. The refused account gets a file
        ' with none.
        Assert.Equal({0, 2, 1}, {Records("Refused"), Records("Alice"), Records("Bob")})
        Assert.Contains("@@@テスト@@@Taro <taro@example.com>", File.ReadAllText(Mdat & "Alice.dat"))
        ' The server log confirms the login method and port of each account.
        Assert.Contains("user=<bob>, method=APOP", File.ReadAllText(Pop3Server.Root & "dovecot.log"))
        Assert.Contains("Login: user=<alice>, method=PLAIN, lport=1110", File.ReadAllText(Pop3Server.Root & "dovecot.log"))
        Dim balloon As Form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = "BalloonWindow")
        ' The refused login is reported in a balloon whose text starts with the account name.
        Assert.StartsWith("Refused : ", balloon.Text)
        Assert.True(main.Timer1.Enabled)
        ' New mail pops the globe up to 40 px above the screen's bottom edge and 15 px in from the
        ' working area's right edge.
        Assert.Equal(Screen.PrimaryScreen.Bounds.Height - (main.Height + 40), main.Top)
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Right - (main.Width + 15), main.Left)
        ' "player" is private, so it is read by reflection to confirm that the Audio path was
        ' loaded.
        Dim player As Media.SoundPlayer = main.GetType().GetField("player", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main)
        Assert.Equal(sound, player.SoundLocation)

        Dim shownIcon As Icon = main.NotifyIcon1.Icon
        main.今すぐチェックRToolStripMenuItem.PerformClick()
        ' A check with nothing new adds no duplicate records.
        Assert.Equal(2, Records("Alice"))
        ' The tray icon shown before that check has been disposed, so each check replaces the icon
        ' and releases the old one.
        Assert.Throws(Of ObjectDisposedException)(Sub() shownIcon.ToBitmap())

        Server.Deliver("alice", "Jiro <jiro@example.com>", "third", "new")
        main.今すぐチェックRToolStripMenuItem.PerformClick()
        Assert.Equal(3, Records("Alice"))
        ' The tooltip counts only what this check found: Alice's one new mail, and 0 for the
        ' others.
        Dim tip As String = main.ToolTip1.GetToolTip(main.PictureBox1)
        Assert.Contains("Refused 0 件", tip)
        Assert.Contains("Alice 1 件", tip)
        Assert.Contains("Bob 0 件", tip)
    End Sub

    <Fact>
    Public Sub ListShowsTheMailsAndAClickShowsAndMarksOne()
        Dim main As EarthChecker = StartWithMail()
        ' A record with no </mBODY> is appended, its lines joined with LF then CR. The list below
        ' still shows Bob(1) and 3 mails in all, so an unfinished record is skipped.
        File.AppendAllText(Mdat & "Bob.dat", String.Join(vbLf & vbCr, {"<mHEAD>", "Tue@@@cut@@@x@example.com", "</mHEAD>", "<mBODY>", "cut off"}))
        WhenShown(Of EarthChecker_Mail)(Sub(list)
                                            AssertCentred(list)
                                            Dim tree As TreeNode = list.TreeView1.Nodes(0)
                                            Assert.Equal({"受信メール一覧(3)", "Refused(0)", "Alice(2)", "Bob(1)"}, {tree.Text, tree.Nodes(0).Text, tree.Nodes(1).Text, tree.Nodes(2).Text})
                                            Dim rows As ListViewItem() = list.ListView1.Items.Cast(Of ListViewItem)().ToArray()
                                            ' All unread mails are shown in bold.
                                            Assert.All(rows, Sub(row) Assert.True(row.Font.Bold))

                                            Dim mail As ListViewItem = rows.Single(Function(row) row.SubItems(1).Text = "link")
                                            mail.Selected = True
                                            Raise(list.ListView1, "OnClick", EventArgs.Empty)
                                            ' Clicking a row writes View.html. Body lines get
                                            ' "</br>" with the LF CR break kept, and a bare URL
                                            ' becomes a link.
                                            Assert.Contains("line one</br>" & vbLf & vbCr & "see <a href=""http://example.com/x"">http://example.com/x</a>", File.ReadAllText(Mdat & "View.html"))
                                            Assert.Contains("件名:link | 送信元:hanako@example.com", list.ToolStripButton2.Text)
                                            ' Reading a mail appends to malheader.dat a line that
                                            ' ends with subject;|@sender;|@account. The row then
                                            ' loses its bold.
                                            Assert.Contains(File.ReadAllLines(Mdat & "malheader.dat"), Function(line) line.EndsWith("link;|@hanako@example.com;|@Alice"))
                                            Assert.False(mail.Font.Bold)

                                            Dim bob As Rectangle = tree.Nodes(2).Bounds
                                            ' The press lands 2 px inside the node's bounds. Bob's
                                            ' node filters the list to his single mail, and the
                                            ' root node shows all three again.
                                            Raise(list.TreeView1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, bob.X + 2, bob.Y + 2, 0))
                                            Assert.Equal({"carol@example.com"}, list.ListView1.Items.Cast(Of ListViewItem)().Select(Function(row) row.SubItems(2).Text))
                                            Raise(list.TreeView1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, tree.Bounds.X + 2, tree.Bounds.Y + 2, 0))
                                            Assert.Equal(3, list.ListView1.Items.Count)
                                            list.ToolStripButton1.PerformClick()
                                        End Sub)
        main.受信メール一覧表示ToolStripMenuItem.PerformClick()

        ' Closing the list leaves the globe hidden with Timer2 running.
        Assert.False(main.Visible)
        Assert.True(main.Timer2.Enabled)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheMailFromServerAndListAndKeepsTheOthersAsTheyWere()
        Dim main As EarthChecker = StartWithMail()
        WhenShown(Of EarthChecker_Mail)(Sub(list)
                                            File.WriteAllText(Pop3Server.Root & "dovecot.log", "")
                                            list.ListView1.Items.Cast(Of ListViewItem)().Single(Function(row) row.SubItems(1).Text = "テスト").Selected = True
                                            list.選択中のメールをサーバから削除するToolStripMenuItem.PerformClick()
                                            ' The delete logs in on Alice's own port 1110. Her
                                            ' node and the list each drop one mail.
                                            Assert.Equal("Alice(1)", list.TreeView1.Nodes(0).Nodes(1).Text)
                                            Assert.Equal(2, list.ListView1.Items.Count)
                                            Assert.Contains("Login: user=<alice>, method=PLAIN, lport=1110", File.ReadAllText(Pop3Server.Root & "dovecot.log"))

                                            ' Refused by the server: the mail stays in the list.
                                            GlobalAcountPass3 = "wrong"
                                            DeleteBobs(list)
                                            Assert.Equal(1, Server.Count("bob"))
                                            Assert.Equal("Bob(1)", list.TreeView1.Nodes(0).Nodes(2).Text)
                                            ' Deleted on the server, but the account file cannot be copied: it stays as it was.
                                            GlobalAcountPass3 = "apop-secret"
                                            Dim bobs As String = File.ReadAllText(Mdat & "Bob.dat")
                                            ' A directory already named Bob_Del.dat blocks the
                                            ' copy of the account file. The mail is deleted on the
                                            ' server, but Bob.dat must stay as it was. The
                                            ' directory is removed at once so it does not affect
                                            ' the later steps.
                                            Directory.CreateDirectory(Mdat & "Bob_Del.dat")
                                            DeleteBobs(list)
                                            Directory.Delete(Mdat & "Bob_Del.dat", True)
                                            Assert.Equal(0, Server.Count("bob"))
                                            Assert.Equal(bobs, File.ReadAllText(Mdat & "Bob.dat"))
                                            list.ToolStripButton1.PerformClick()
                                        End Sub)
        main.受信メール一覧表示ToolStripMenuItem.PerformClick()

        Assert.Equal(1, Server.Count("alice"))
        Dim kept As String() = File.ReadAllLines(Mdat & "Alice.dat")
        Assert.DoesNotContain(kept, Function(line) line.Contains("テスト"))
        ' Alice's file keeps exactly one record line, which ends with @@@subject@@@sender.
        Assert.EndsWith("@@@link@@@hanako@example.com", kept.Single(Function(line) line.Contains("@@@")))
    End Sub

    Private Shared Sub DeleteBobs(ByVal list As EarthChecker_Mail)
        ' Column 5 of each row holds the account name.
        list.ListView1.Items.Cast(Of ListViewItem)().Single(Function(row) row.SubItems(5).Text = "Bob").Selected = True
        list.選択中のメールをサーバから削除するToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub Receive1ReturnsTheBodiesFromItsCounterOnAndMovesIt()
        For Each body As String In {"one", "two", "three"}
            Server.Deliver("alice", "Taro <taro@example.com>", body, "body " & body)
        Next
        GetMailCnt1 = 2

        ' With three mails and GetMailCnt1 = 2, messages 2 and 3 land at indexes 1 and 2, index 0
        ' stays Nothing, and the counter moves to 4 (one past the last message).
        Dim bodies As String() = EarthChecker.Receive1("127.0.0.1", 110, "alice", "secret", False)

        Assert.Null(bodies(0))
        Assert.Contains("body two", bodies(1))
        Assert.Contains("body three", bodies(2))
        Assert.Equal(4, GetMailCnt1)
        ' A refused login returns Nothing and leaves the counter at 4.
        Assert.Null(EarthChecker.Receive1("127.0.0.1", 110, "alice", "wrong", False))
        Assert.Equal(4, GetMailCnt1)

        ' Mails deleted on the server: nothing is fetched again.
        GetMailCnt1 = 9
        ' A counter of 9 is past the three mails, so nothing is fetched: the result is an empty
        ' array and the counter drops back to 4.
        Assert.Empty(EarthChecker.Receive1("127.0.0.1", 110, "alice", "secret", False))
        Assert.Equal(4, GetMailCnt1)
    End Sub

    <Fact>
    Public Sub Receive1EndsOnAnErrorReplyAndOnAClosedConnection()
        ' After three +OK replies and a count of one message, the fetch gets -ERR. That ends the
        ' session with an empty array.
        Dim port As Integer = Peer("+OK ready" & vbCrLf, "+OK" & vbCrLf, "+OK" & vbCrLf, "+OK 1 10" & vbCrLf, "-ERR gone" & vbCrLf, "+OK" & vbCrLf)
        ' Receive1 runs on another task, so a client that hangs fails the 5 s wait instead of
        ' blocking the test run.
        Dim receive As Task(Of String()) = Task.Run(Function() EarthChecker.Receive1("127.0.0.1", port, "alice", "secret", False))
        Assert.True(receive.Wait(5000))
        Assert.Empty(receive.Result)

        ' The greeting is cut off mid-line and the connection closes. Receive1 then returns
        ' Nothing.
        port = Peer("+OK rea")
        receive = Task.Run(Function() EarthChecker.Receive1("127.0.0.1", port, "alice", "secret", False))
        Assert.True(receive.Wait(5000))
        Assert.Null(receive.Result)
    End Sub

    ''' <summary>A peer on 127.0.0.1 that sends each reply after a line from the client, the first at
    ''' once, and closes after the last.</summary>
    Private Shared Function Peer(ByVal ParamArray replies As String()) As Integer
        ' Port 0 lets the system pick a free port. It is returned before any client connects, and
        ' the listener accepts only one client.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Task.Run(Sub()
                     Using client As TcpClient = listener.AcceptTcpClient(), reader As New StreamReader(client.GetStream())
                         For i As Integer = 0 To replies.Length - 1
                             ' The greeting goes out at once, and every later reply waits for one
                             ' line from the client. If the client closes the connection, the
                             ' replies stop early.
                             If i > 0 AndAlso reader.ReadLine() Is Nothing Then Exit For
                             Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(replies(i))
                             client.GetStream().Write(bytes, 0, bytes.Length)
                         Next
                     End Using
                     listener.Stop()
                 End Sub)
        Return CType(listener.LocalEndpoint, IPEndPoint).Port
    End Function
End Class
