''' <summary>
''' Lets the user view and edit up to five POP mail account settings and saves them to an ini file.
''' On load the form builds the ini path, centres itself on the primary screen, and fills each
''' account's five text boxes and checkbox from the GlobalAcount* values. The apply toolbar button
''' writes every account's name, server, user, password, port and APOP flag under the ACOUNT section
''' through PutIni, then closes; the other toolbar button closes without writing. The per-account
''' clear buttons only reset controls, so nothing reaches the file until apply is pressed. Account n
''' uses TextBox(5n-4) to TextBox(5n) and CheckBox n, e.g. account 3 uses TextBox11 to TextBox15.
''' </summary>
Public Class EarthChecker_U

    ''' <summary>
    ''' Full path of the ini file, set in the Load handler; the apply handler passes it to every
    ''' PutIni call, so it must be set before that button runs.
    ''' </summary>
    Private EARTHCHECKINI As String

    '＜概要＞
    'フォームロード処理
    Private Sub EarthChecker_U_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初期化設定ファイル(ini)のパス設定
        EARTHCHECKINI = GetAppPath() & "\system\_eChecker.ini"
        '画面の表示位置設定
        SetFormPoint()
        'アカウント情報読み込み＆設定
        SetAcountProc()
    End Sub

    '＜概要＞
    'アカウント設定適用処理
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        'アカウント１
        If Trim(TextBox5.Text) = "" Then TextBox5.Text = "110"
        ' A blank or whitespace-only port was replaced by 110, the standard POP3 port, just before
        ' this write, so both the file and the box hold 110. Values are trimmed, and empty fields
        ' are still written as empty strings, so applying after clearing an account overwrites its
        ' stored keys.
        PutIni("ACOUNT", "Pop_Name_1", Trim(TextBox1.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Server_1", Trim(TextBox2.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_User_1", Trim(TextBox3.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Pass_1", Trim(TextBox4.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Port_1", Trim(TextBox5.Text), EARTHCHECKINI)
        ' The flag is stored as "1" or "0"; the loading side treats only "0" as unchecked.
        If CheckBox1.Checked = True Then
            PutIni("ACOUNT", "Pop_Apop_1", "1", EARTHCHECKINI)
        Else
            PutIni("ACOUNT", "Pop_Apop_1", "0", EARTHCHECKINI)
        End If

        'アカウント２
        If Trim(TextBox10.Text) = "" Then TextBox10.Text = "110"
        ' Account 2 repeats the account 1 steps with TextBox6 to TextBox10 and CheckBox2; accounts
        ' 3 to 5 follow the same pattern, shifted by five boxes each.
        PutIni("ACOUNT", "Pop_Name_2", Trim(TextBox6.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Server_2", Trim(TextBox7.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_User_2", Trim(TextBox8.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Pass_2", Trim(TextBox9.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Port_2", Trim(TextBox10.Text), EARTHCHECKINI)
        If CheckBox2.Checked = True Then
            PutIni("ACOUNT", "Pop_Apop_2", "1", EARTHCHECKINI)
        Else
            PutIni("ACOUNT", "Pop_Apop_2", "0", EARTHCHECKINI)
        End If

        'アカウント３
        If Trim(TextBox15.Text) = "" Then TextBox15.Text = "110"
        PutIni("ACOUNT", "Pop_Name_3", Trim(TextBox11.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Server_3", Trim(TextBox12.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_User_3", Trim(TextBox13.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Pass_3", Trim(TextBox14.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Port_3", Trim(TextBox15.Text), EARTHCHECKINI)
        If CheckBox3.Checked = True Then
            PutIni("ACOUNT", "Pop_Apop_3", "1", EARTHCHECKINI)
        Else
            PutIni("ACOUNT", "Pop_Apop_3", "0", EARTHCHECKINI)
        End If

        'アカウント４
        If Trim(TextBox20.Text) = "" Then TextBox20.Text = "110"
        PutIni("ACOUNT", "Pop_Name_4", Trim(TextBox16.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Server_4", Trim(TextBox17.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_User_4", Trim(TextBox18.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Pass_4", Trim(TextBox19.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Port_4", Trim(TextBox20.Text), EARTHCHECKINI)
        If CheckBox4.Checked = True Then
            PutIni("ACOUNT", "Pop_Apop_4", "1", EARTHCHECKINI)
        Else
            PutIni("ACOUNT", "Pop_Apop_4", "0", EARTHCHECKINI)
        End If

        'アカウント５
        If Trim(TextBox25.Text) = "" Then TextBox25.Text = "110"
        PutIni("ACOUNT", "Pop_Name_5", Trim(TextBox21.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Server_5", Trim(TextBox22.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_User_5", Trim(TextBox23.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Pass_5", Trim(TextBox24.Text), EARTHCHECKINI)
        PutIni("ACOUNT", "Pop_Port_5", Trim(TextBox25.Text), EARTHCHECKINI)
        If CheckBox5.Checked = True Then
            PutIni("ACOUNT", "Pop_Apop_5", "1", EARTHCHECKINI)
        Else
            PutIni("ACOUNT", "Pop_Apop_5", "0", EARTHCHECKINI)
        End If

        '画面を閉じる
        Me.Close()
    End Sub
    '＜概要＞
    'アカウント設定初期処理
    Private Sub SetAcountProc()
        'アカウント１
        If GlobalAcountSrv1 <> "" Then
            ' An account is shown only when its server value is non-empty, so the name, user or
            ' password of an account without a server is not loaded.
            TextBox1.Text = GlobalAcountName1
            TextBox2.Text = GlobalAcountSrv1
            TextBox3.Text = GlobalAcountUser1
            TextBox4.Text = GlobalAcountPass1
            TextBox5.Text = GlobalAcountPort1
            ' Any value other than "0", including an empty one, checks the box.
            If GlobalAcountApop1 = "0" Then
                CheckBox1.Checked = False
            Else
                CheckBox1.Checked = True
            End If
        Else
            ' With no server, the port is seeded with 110 and the APOP box cleared; the other
            ' boxes keep whatever they already hold.
            TextBox5.Text = "110"
            CheckBox1.Checked = False
        End If

        'アカウント２
        If GlobalAcountSrv2 <> "" Then
            TextBox6.Text = GlobalAcountName2
            TextBox7.Text = GlobalAcountSrv2
            TextBox8.Text = GlobalAcountUser2
            TextBox9.Text = GlobalAcountPass2
            TextBox10.Text = GlobalAcountPort2
            If GlobalAcountApop2 = "0" Then
                CheckBox2.Checked = False
            Else
                CheckBox2.Checked = True
            End If
        Else
            TextBox10.Text = "110"
            CheckBox2.Checked = False
        End If

        'アカウント３
        If GlobalAcountSrv3 <> "" Then
            TextBox11.Text = GlobalAcountName3
            TextBox12.Text = GlobalAcountSrv3
            TextBox13.Text = GlobalAcountUser3
            TextBox14.Text = GlobalAcountPass3
            TextBox15.Text = GlobalAcountPort3
            If GlobalAcountApop3 = "0" Then
                CheckBox3.Checked = False
            Else
                CheckBox3.Checked = True
            End If
        Else
            TextBox15.Text = "110"
            CheckBox3.Checked = False
        End If

        'アカウント４
        If GlobalAcountSrv4 <> "" Then
            TextBox16.Text = GlobalAcountName4
            TextBox17.Text = GlobalAcountSrv4
            TextBox18.Text = GlobalAcountUser4
            TextBox19.Text = GlobalAcountPass4
            TextBox20.Text = GlobalAcountPort4
            If GlobalAcountApop4 = "0" Then
                CheckBox4.Checked = False
            Else
                CheckBox4.Checked = True
            End If
        Else
            TextBox20.Text = "110"
            CheckBox4.Checked = False
        End If

        'アカウント５
        If GlobalAcountSrv5 <> "" Then
            TextBox21.Text = GlobalAcountName5
            TextBox22.Text = GlobalAcountSrv5
            TextBox23.Text = GlobalAcountUser5
            TextBox24.Text = GlobalAcountPass5
            TextBox25.Text = GlobalAcountPort5
            If GlobalAcountApop5 = "0" Then
                CheckBox5.Checked = False
            Else
                CheckBox5.Checked = True
            End If
        Else
            TextBox25.Text = "110"
            CheckBox5.Checked = False
        End If

    End Sub

    '＜概要＞
    'アプリケーションのパス取得
    Public Shared Function GetAppPath() As String
        ' Returns the folder holding the running assembly. The Load handler appends
        ' "\system\_eChecker.ini" to it, so the ini path follows the executable's location rather
        ' than the current directory.
        Return System.IO.Path.GetDirectoryName( _
        System.Reflection.Assembly.GetExecutingAssembly.Location)
    End Function

    '＜概要＞
    'フォームのロケーション設定
    Private Sub SetFormPoint()
        Dim ws As Rectangle
        ws = Screen.PrimaryScreen.WorkingArea
        ' Centres the form in the primary screen's working area, which excludes the taskbar. With
        ' X=0, width 1920 and a form 600 wide, Left = 0 + (1920-600)/2 = 660. The / operator gives
        ' a Double that is converted back to Integer on assignment.
        Me.Left = ws.X + (ws.Width - Me.Width) / 2
        Me.Top = ws.Y + (ws.Height - Me.Height) / 2
    End Sub

    '＜概要＞
    'アカウント１クリアボタン押下
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Resets account 1 to the same state an unconfigured account gets at load; nothing is
        ' written until the apply button is pressed.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = "110"
        CheckBox1.Checked = False
    End Sub

    '＜概要＞
    'アカウント２クリアボタン押下
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = "110"
        CheckBox2.Checked = False
    End Sub

    '＜概要＞
    'アカウント３クリアボタン押下
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TextBox11.Text = ""
        TextBox12.Text = ""
        TextBox13.Text = ""
        TextBox14.Text = ""
        TextBox15.Text = "110"
        CheckBox3.Checked = False
    End Sub

    '＜概要＞
    'アカウント４クリアボタン押下
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TextBox16.Text = ""
        TextBox17.Text = ""
        TextBox18.Text = ""
        TextBox19.Text = ""
        TextBox20.Text = "110"
        CheckBox4.Checked = False
    End Sub

    '＜概要＞
    'アカウント５クリアボタン押下
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Same reset for account 5. The default port 110 also appears in the other clear buttons,
        ' in SetAcountProc and in the apply handler, so a change to it must be made in all of
        ' them.
        TextBox21.Text = ""
        TextBox22.Text = ""
        TextBox23.Text = ""
        TextBox24.Text = ""
        TextBox25.Text = "110"
        CheckBox5.Checked = False
    End Sub

    '＜概要＞
    '「アカウント設定」画面の終了処理、閉じるより処理
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Closes without calling PutIni, so edits made since the form opened are discarded.
        Me.Close()
    End Sub
End Class
