' Shows a borderless, topmost globe window that polls up to five POP3 mail accounts and, when new
' mail arrives, slides up from the bottom-right of the screen with an animated globe and an
' optional sound. Load sets paths, reads the ini settings, clears the per-account data files and
' starts the timers; each Timer2 tick then runs MailCheckMainProc. That check asks the basp21 COM
' object to receive each configured account's mail and appends every message's header and body to
' that account's .dat file. State is shared through the module-level Global* settings, the
' GetNewMail flag that a receive sets and the check clears, and the form's timers, which are
' stopped during checks and modal dialogs. The shared Receive1 to Receive5 functions speak POP3
' directly over a TcpClient, each with its own GetMailCnt counter, so a later call fetches only
' messages numbered past those already read.
Imports System.Media
Imports System.Text
Imports System.IO
Imports System.Net.Sockets

Public Class EarthChecker

    ''' <summary>
    ''' The one notification sound in play, kept so PlaySound can stop and dispose it before
    ''' starting the next.
    ''' </summary>
    Dim player As SoundPlayer = Nothing
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 変数作成
    Dim NowUnDisp As Integer
    ''' <summary>
    ''' Number of the next globe frame to draw, cycling 1 to 44 in Timer1_Tick and reset to 1
    ''' whenever the window is rebuilt.
    ''' </summary>
    Dim PicCnt As Integer
    ''' <summary>
    ''' Set in Load and cleared by the first Activated, so the timer setup there runs once however
    ''' often the form is activated.
    ''' </summary>
    Dim FirstFlg As Boolean
    ''' <summary>
    ''' Folder holding one .dat file per account plus malheader.dat; MailDataClearProc deletes
    ''' everything in it.
    ''' </summary>
    Dim MailDataFolder As String
    ''' <summary>
    ''' Path of the ini file that GetINIDataProc reads every setting and account from.
    ''' </summary>
    Dim EARTHCHECKINI As String
    ''' <summary>
    ''' Folder of the EarthMap_N.bmp frames; Timer1_Tick appends the file name directly, so the
    ''' trailing slash is required.
    ''' </summary>
    Dim GLOBEFILEPATH As String
    ' The receive errors of the running check, one line per account, shown in a balloon at its end.
    Dim ConnectErr1 As String
    ''' <summary>
    ''' Source folder for the two DLLs that CheckDllFile copies into the system directory.
    ''' </summary>
    Dim MAILGETDLLPATH As String
    ''' <summary>
    ''' Header data file that MailDataClearProc recreates empty on each reset.
    ''' </summary>
    Dim DownloadMailData As String


    ''' <summary>
    ''' Starts the timers from the ini values. Timer2 takes CheckTimer in seconds, so "1" gives 1000
    ''' ms; Timer1 takes RollTimer as milliseconds per frame. A CheckTimer of 0 gives interval 0,
    ''' which Timer rejects, so the setting must be at least 1.
    ''' </summary>
    Private Sub EarthChecker_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstFlg = True Then
            Timer1.Interval = GlobalTimer
            Timer2.Interval = Val(GlobalChkTimer) * 1000
            Timer2.Start()
            VisibleTimer.Interval = 1000
            VisibleTimer.Start()
            FirstFlg = False
        End If
    End Sub


    ''' <summary>
    ''' Draws one frame of the spinning globe per tick. It runs only after MailCheckMainProc or a
    ''' menu item starts Timer1.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim PicFile As String

        PicFile = "EarthMap_" & PicCnt & ".bmp"


        ' Black pixels of the form become see-through, and MakeTransparent clears black in the
        ' frame too, so only the globe itself shows over the desktop.
        TransparencyKey = Color.Black
        Dim my_bitmap As New Bitmap(GLOBEFILEPATH & PicFile)
        my_bitmap.MakeTransparent(Color.Black)

        ' Draws straight onto the PictureBox surface. Such drawing is not kept by the control, so
        ' each tick repaints the whole frame, scaled to GlobalSize by GlobalSize.
        Dim g As System.Drawing.Graphics = PictureBox1.CreateGraphics()
        ' picture boxに表示する
        g.DrawImage(my_bitmap, 0, 0, GlobalSize, GlobalSize)
        ' Both the Graphics and the Bitmap are disposed each tick, so the frame file is not held
        ' open between ticks.
        g.Dispose()
        my_bitmap.Dispose()

        ' Frames are numbered 1 to 44: after EarthMap_44.bmp is drawn the counter wraps to 1,
        ' otherwise it steps by one.
        If PicCnt = 44 Then
            PicCnt = 1
        Else
            PicCnt = PicCnt + 1
        End If

    End Sub

    ''' <summary>
    ''' Parks the window out of sight: Left is 500 pixels past the screen width and Top equals the
    ''' screen height. PopUpMoveProc slides up from this Top.
    ''' </summary>
    Private Sub FormPointProc()
        Dim screenSize As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.Bounds
        Me.Left = screenSize.Width + 500
        Me.Top = screenSize.Height
    End Sub

    ''' <summary>
    ''' Waits half a second, then places the window 15 pixels inside the working area's right edge
    ''' and 40 pixels above the bottom of the full screen bounds.
    ''' </summary>
    Private Sub FormPointProcMain()
        System.Threading.Thread.Sleep(500)
        Dim screenSize As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        Me.Left = screenSize.Right - (Me.Width + 15)

        Dim ScnSizH As Integer
        ScnSizH = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        Me.Top = ScnSizH - (Me.Height + 40)
    End Sub


    ''' <summary>
    ''' Startup order matters: paths must be set before CheckDllFile and the ini read, and the ini
    ''' read must come before the window is sized and before MailDataClearProc, which needs the
    ''' account names.
    ''' </summary>
    Private Sub EarthChecker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim Icons As Icon

        Dim dlg As New EarthChecker_W
        ' GetProcessesByName includes this process, so UBound of the result is 0 when it runs
        ' alone; anything above 0 means another copy is running, and this one shows EarthChecker_W
        ' and ends at once.
        If UBound(System.Diagnostics.Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            dlg.ShowDialog()
            dlg.Close()
            NotifyIcon1.Visible = False
            Application.Exit()
            Me.Close()
            End
        End If

        ' The per-account counters start at 1, so the first Receive call fetches from message 1.
        GlobalNewMailCnt = 0      ' 新着MAIL格納用
        GetMailCnt1 = 1
        GetMailCnt2 = 1
        GetMailCnt3 = 1
        GetMailCnt4 = 1
        GetMailCnt5 = 1

        GlobalTitle = "地球儀 De メールチェッカー"


        MailDataFolder = GetAppPath() & "\system\mdat\"
        EARTHCHECKINI = GetAppPath() & "\system\_eChecker.ini"
        ' New Bitmap opens the frame files outside the framework's file streams, where Mono maps no
        ' backslashes; Windows takes slashes as well.
        GLOBEFILEPATH = GetAppPath() & "/system/globe/"
        ' malheader.dat lives inside MailDataFolder, so MailDataClearProc's Kill deletes it too
        ' before recreating it.
        DownloadMailData = GetAppPath() & "\system\mdat\malheader.dat"
        MAILGETDLLPATH = GetAppPath() & "\system\dll\"
        ' The DLLs are put in place before any check creates the basp21 object.
        Call CheckDllFile()

        Call GetINIDataProc()

        ' Cleared so only a receive during this run can trigger the pop-up.
        GetNewMail = False

        ' Hidden while it is resized and parked, then shown off-screen and pushed to the tray
        ' only.
        Me.Visible = False
        NotifyIcon1.Visible = True
        Me.ShowInTaskbar = False
        FirstFlg = True


        ' Centres the label over the picture box. The division yields a Double that is rounded on
        ' assignment, so a 57-pixel gap gives 28.5 and becomes 28.
        Label1.Top = (PictureBox1.Height - Label1.Height) / 2
        Label1.Left = (PictureBox1.Width - Label1.Width) / 2
        Label1.Visible = False

        NotifyIcon1.Text = GlobalTitle
        Me.TopMost = True
        Me.FormBorderStyle = FormBorderStyle.None
        ' The window is a square whose side is EarthSize from the ini.
        Me.Size = New System.Drawing.Size(GlobalSize, GlobalSize)

        ' Shown only after being parked off-screen, so nothing appears until a slide-up.
        Call FormPointProc()

        Me.Visible = True
        Application.DoEvents()
        ' Mono raises no Activated where no window manager activates the shown globe; the first
        ' activation's timer setup runs here then, and FirstFlg keeps it to once.
        Call EarthChecker_Activated(Me, e)
        ' The frame counter is set after the timer setup; Timer1 is not started there, so no frame
        ' is drawn before this.
        PicCnt = 1

        ' globe_m is the idle tray icon; MailCheckMainProc swaps it for globe_n while checking.
        Icons = New Icon(GetAppPath() & "\system\ico\globe_m.ico")
        NotifyIcon1.Icon = Icons
        Call MailDataClearProc()

        ' Runs the first check at once unless StartingChk is "0".
        Call FirstMailCheckProc()

    End Sub
    ''' <summary>
    ''' Copies Basp21.dll and Bsmtp.dll from the app's dll folder into the system directory, but
    ''' only when each is missing; an existing file is never overwritten.
    ''' </summary>
    Private Sub CheckDllFile()
        Dim File1 As String
        Dim File2 As String

        File1 = System.Environment.SystemDirectory    ' c:\windows\system32 が返る
        File2 = System.Environment.SystemDirectory

        File1 = File1 & "\Basp21.dll"
        If System.IO.File.Exists(File1) = False Then
            FileCopy(MAILGETDLLPATH & "Basp21.dll", File1)
        End If
        File2 = File2 & "\Bsmtp.dll"
        If System.IO.File.Exists(File2) = False Then
            FileCopy(MAILGETDLLPATH & "Bsmtp.dll", File2)
        End If
    End Sub
    ''' <summary>
    ''' Resets the mail store: deletes every file in the data folder, then recreates an empty file
    ''' for each configured account and for malheader.dat. An account counts as configured when its
    ''' server value is non-empty.
    ''' </summary>
    Private Sub MailDataClearProc()
        ' Kill raises an error when nothing matches; the header file written at the end keeps at
        ' least one file here for the next call.
        Kill(MailDataFolder & "*.*")
        ' ファイルを上書きで開く

        If GlobalAcountSrv1 <> "" Then
            ' Output mode creates or truncates the file, and PrintLine with no data writes only a
            ' line break, so each file starts with one empty line. Accounts with the same name
            ' share one file.
            FileOpen(1, MailDataFolder & GlobalAcountName1 & ".dat", OpenMode.Output)

            ' ファイルを閉じる
            PrintLine(1)
            ' File number 1 is reused for every file here and in RevReadMailProc, so each must be
            ' closed before the next open.
            FileClose(1)
        End If

        If GlobalAcountSrv2 <> "" Then
            FileOpen(1, MailDataFolder & GlobalAcountName2 & ".dat", OpenMode.Output)

            ' ファイルを閉じる
            PrintLine(1)
            FileClose(1)
        End If

        If GlobalAcountSrv3 <> "" Then
            FileOpen(1, MailDataFolder & GlobalAcountName3 & ".dat", OpenMode.Output)

            ' ファイルを閉じる
            PrintLine(1)
            FileClose(1)
        End If

        If GlobalAcountSrv4 <> "" Then
            FileOpen(1, MailDataFolder & GlobalAcountName4 & ".dat", OpenMode.Output)

            ' ファイルを閉じる
            PrintLine(1)
            FileClose(1)
        End If

        If GlobalAcountSrv5 <> "" Then
            FileOpen(1, MailDataFolder & GlobalAcountName5 & ".dat", OpenMode.Output)

            ' ファイルを閉じる
            PrintLine(1)
            FileClose(1)
        End If

        ' Written last and unconditionally, so the folder is never left empty.
        FileOpen(1, DownloadMailData, OpenMode.Output)
        ' ファイルを閉じる
        PrintLine(1)
        FileClose(1)
    End Sub
    ''' <summary>
    ''' Loads all settings into the shared Global* variables: nine [System] values and six values
    ''' for each of the five numbered slots in [ACOUNT]. Callers re-run it after the settings
    ''' dialogs.
    ''' </summary>
    Private Sub GetINIDataProc()
        ' INI値取得
        GlobalSize = GetIni("System", "EarthSize", "70", EARTHCHECKINI)
        GlobalTimer = GetIni("System", "RollTimer", "70", EARTHCHECKINI)
        GlobalChkTimer = GetIni("System", "CheckTimer", "1", EARTHCHECKINI)
        GlobalTimeOut = GetIni("System", "Timeout", "10", EARTHCHECKINI)
        GlobalFirstCheck = GetIni("System", "StartingChk", "1", EARTHCHECKINI)
        GlobalBeep = GetIni("System", "Beep", "1", EARTHCHECKINI)
        GlobalAudio = GetIni("System", "Audio", "C:\WINDOWS\Media\Notify.wav", EARTHCHECKINI)
        GlobalUnDisp = GetIni("System", "UnDisp", "0", EARTHCHECKINI)
        GlobalUnDispTimer = GetIni("System", "UnDispTimer", "10", EARTHCHECKINI)

        ' メールアカウント値取得

        GlobalAcountSrv1 = GetIni("ACOUNT", "Pop_Server_1", "", EARTHCHECKINI)
        GlobalAcountUser1 = GetIni("ACOUNT", "Pop_User_1", "", EARTHCHECKINI)
        GlobalAcountPass1 = GetIni("ACOUNT", "Pop_Pass_1", "", EARTHCHECKINI)
        GlobalAcountName1 = GetIni("ACOUNT", "Pop_Name_1", "", EARTHCHECKINI)
        GlobalAcountPort1 = GetIni("ACOUNT", "Pop_Port_1", "110", EARTHCHECKINI)
        GlobalAcountApop1 = GetIni("ACOUNT", "Pop_Apop_1", "0", EARTHCHECKINI)

        GlobalAcountSrv2 = GetIni("ACOUNT", "Pop_Server_2", "", EARTHCHECKINI)
        GlobalAcountUser2 = GetIni("ACOUNT", "Pop_User_2", "", EARTHCHECKINI)
        GlobalAcountPass2 = GetIni("ACOUNT", "Pop_Pass_2", "", EARTHCHECKINI)
        GlobalAcountName2 = GetIni("ACOUNT", "Pop_Name_2", "", EARTHCHECKINI)
        GlobalAcountPort2 = GetIni("ACOUNT", "Pop_Port_2", "110", EARTHCHECKINI)
        GlobalAcountApop2 = GetIni("ACOUNT", "Pop_Apop_2", "0", EARTHCHECKINI)

        GlobalAcountSrv3 = GetIni("ACOUNT", "Pop_Server_3", "", EARTHCHECKINI)
        GlobalAcountUser3 = GetIni("ACOUNT", "Pop_User_3", "", EARTHCHECKINI)
        GlobalAcountPass3 = GetIni("ACOUNT", "Pop_Pass_3", "", EARTHCHECKINI)
        GlobalAcountName3 = GetIni("ACOUNT", "Pop_Name_3", "", EARTHCHECKINI)
        GlobalAcountPort3 = GetIni("ACOUNT", "Pop_Port_3", "110", EARTHCHECKINI)
        GlobalAcountApop3 = GetIni("ACOUNT", "Pop_Apop_3", "0", EARTHCHECKINI)

        GlobalAcountSrv4 = GetIni("ACOUNT", "Pop_Server_4", "", EARTHCHECKINI)
        GlobalAcountUser4 = GetIni("ACOUNT", "Pop_User_4", "", EARTHCHECKINI)
        GlobalAcountPass4 = GetIni("ACOUNT", "Pop_Pass_4", "", EARTHCHECKINI)
        GlobalAcountName4 = GetIni("ACOUNT", "Pop_Name_4", "", EARTHCHECKINI)
        GlobalAcountPort4 = GetIni("ACOUNT", "Pop_Port_4", "110", EARTHCHECKINI)
        GlobalAcountApop4 = GetIni("ACOUNT", "Pop_Apop_4", "0", EARTHCHECKINI)

        GlobalAcountSrv5 = GetIni("ACOUNT", "Pop_Server_5", "", EARTHCHECKINI)
        GlobalAcountUser5 = GetIni("ACOUNT", "Pop_User_5", "", EARTHCHECKINI)
        GlobalAcountPass5 = GetIni("ACOUNT", "Pop_Pass_5", "", EARTHCHECKINI)
        GlobalAcountName5 = GetIni("ACOUNT", "Pop_Name_5", "", EARTHCHECKINI)
        GlobalAcountPort5 = GetIni("ACOUNT", "Pop_Port_5", "110", EARTHCHECKINI)
        GlobalAcountApop5 = GetIni("ACOUNT", "Pop_Apop_5", "0", EARTHCHECKINI)

    End Sub

    ''' <summary>
    ''' Any StartingChk value other than "0" runs a check at startup.
    ''' </summary>
    Private Sub FirstMailCheckProc()

        If GlobalFirstCheck = "0" Then Exit Sub

        Call MailCheckMainProc()

    End Sub

    ''' <summary>
    ''' One full check: disables the menus, shows the busy icon, checks each configured slot in
    ''' order 1 to 5, builds the tooltip, pops the globe up if any mail arrived, shows the errors,
    ''' and restores the icon and menus.
    ''' </summary>
    Private Sub MailCheckMainProc()
        ' ダウンロード変数
        Dim Icons As Icon
        Dim Info1 As String
        Dim Info2 As String
        Dim Info3 As String
        Dim Info4 As String
        Dim Info5 As String
        Dim NowMailCnt As Integer
        Dim MsgStrCnt As Integer
        Dim ToolMessage As String

        ' ConnectErr1 is cleared here because mCheckMain only appends to it during this run.
        NowMailCnt = 0
        ConnectErr1 = ""
        Info1 = ""
        Info2 = ""
        Info3 = ""
        Info4 = ""
        Info5 = ""
        MsgStrCnt = 0
        ToolMessage = ""

        ' The menus and picture box are disabled because DoEvents below lets clicks through; this
        ' keeps dialogs, exit or a second check from starting mid-check.
        Call TaskMenuEnabled(False)

        Icons = New Icon(GetAppPath() & "\system\ico\globe_n.ico")
        ' The icon shown until now is released, as every check replaces it twice.
        NotifyIcon1.Icon.Dispose()
        NotifyIcon1.Icon = Icons
        Application.DoEvents()

        ' Timer2 is stopped because the DoEvents calls would otherwise let a tick start a nested
        ' check.
        Timer2.Stop()

        If GlobalAcountSrv1 <> "" Then
            ' The tray text names the account being checked, and DoEvents repaints it before the
            ' blocking receive.
            NotifyIcon1.Text = GlobalAcountName1 & "チェック中....."
            Call Application.DoEvents()
            ' Port text goes through Val, so a non-numeric port becomes 0.
            NowMailCnt = mCheckMain(GlobalAcountSrv1, Val(GlobalAcountPort1), GlobalAcountUser1, GlobalAcountPass1, _
                                    GlobalAcountName1, GlobalAcountApop1)

            ' Each slot's line reads name, count and 件; MsgStrCnt adds up the counts of all slots.
            Info1 = GlobalAcountName1 & " " & NowMailCnt & " 件"
            MsgStrCnt = MsgStrCnt + NowMailCnt
        End If

        If GlobalAcountSrv2 <> "" Then
            NotifyIcon1.Text = GlobalAcountName2 & "チェック中....."
            Call Application.DoEvents()
            NowMailCnt = mCheckMain(GlobalAcountSrv2, Val(GlobalAcountPort2), GlobalAcountUser2, GlobalAcountPass2, _
                                    GlobalAcountName2, GlobalAcountApop2)

            Info2 = GlobalAcountName2 & " " & NowMailCnt & " 件"
            MsgStrCnt = MsgStrCnt + NowMailCnt
        End If

        If GlobalAcountSrv3 <> "" Then
            NotifyIcon1.Text = GlobalAcountName3 & "チェック中....."
            Call Application.DoEvents()
            NowMailCnt = mCheckMain(GlobalAcountSrv3, Val(GlobalAcountPort3), GlobalAcountUser3, GlobalAcountPass3, _
                                    GlobalAcountName3, GlobalAcountApop3)

            Info3 = GlobalAcountName3 & " " & NowMailCnt & " 件"
            MsgStrCnt = MsgStrCnt + NowMailCnt
        End If

        If GlobalAcountSrv4 <> "" Then
            NotifyIcon1.Text = GlobalAcountName4 & "チェック中....."
            Call Application.DoEvents()
            NowMailCnt = mCheckMain(GlobalAcountSrv4, Val(GlobalAcountPort4), GlobalAcountUser4, GlobalAcountPass4, _
                                    GlobalAcountName4, GlobalAcountApop4)

            Info4 = GlobalAcountName4 & " " & NowMailCnt & " 件"
            MsgStrCnt = MsgStrCnt + NowMailCnt
        End If

        If GlobalAcountSrv5 <> "" Then
            NotifyIcon1.Text = GlobalAcountName5 & "チェック中....."
            Call Application.DoEvents()
            NowMailCnt = mCheckMain(GlobalAcountSrv5, Val(GlobalAcountPort5), GlobalAcountUser5, GlobalAcountPass5, _
                                    GlobalAcountName5, GlobalAcountApop5)

            Info5 = GlobalAcountName5 & " " & NowMailCnt & " 件"
            MsgStrCnt = MsgStrCnt + NowMailCnt
        End If
        ' Polling resumes before the result is shown, so the next interval counts from here.
        Timer2.Start()

        NowMailCnt = NowMailCnt - GlobalNewMailCnt
        GlobalNewMailCnt = NowMailCnt + GlobalNewMailCnt

        ' The tooltip lists one line per configured slot, each joined with LF then CR. With
        ' accounts A at 2 and B at 0, MsgStrCnt is 2 and both lines are listed.
        ToolMessage = "[ 新着メール 一覧 ]"
        If Info1 <> "" Then
            ToolMessage = ToolMessage & vbLf & vbCr & Info1
        End If

        If Info2 <> "" Then
            ToolMessage = ToolMessage & vbLf & vbCr & Info2
        End If

        If Info3 <> "" Then
            ToolMessage = ToolMessage & vbLf & vbCr & Info3
        End If

        If Info4 <> "" Then
            ToolMessage = ToolMessage & vbLf & vbCr & Info4
        End If

        If Info5 <> "" Then
            ToolMessage = ToolMessage & vbLf & vbCr & Info5
        End If

        ' 新着メッセージがあれば
        If GetNewMail = False Then

            ' GetNewMail is set by mCheckMain when any slot returned an array, even if other slots
            ' failed.
            ToolTip1.SetToolTip(PictureBox1, "新着メッセージはありません")
        Else
            ToolTip1.SetToolTip(PictureBox1, "新着メッセージが " & MsgStrCnt & " 件あります" & vbLf & vbCr & ToolMessage)
        End If

        If GetNewMail = True Then

            ' The globe animation starts only when mail arrived, and the flag is cleared so the
            ' next check begins unset.
            Timer1.Start()      '新着メッセージがあればタイマースタート
            GetNewMail = False

            Call PopUpMoveProc()
        End If
        Call TaskMenuEnabled(True)

        NotifyIcon1.Text = GlobalTitle

        ' Receive errors gathered by mCheckMain appear in one 2-second error balloon after the
        ' pop-up.
        If ConnectErr1 <> "" Then

            NotifyIcon1.ShowBalloonTip(2000, "受信失敗", ConnectErr1, ToolTipIcon.Error)

        End If

        ' The idle icon is restored last, and the busy icon is disposed as it is replaced.
        Icons = New Icon(GetAppPath() & "\system\ico\globe_m.ico")
        NotifyIcon1.Icon.Dispose()
        NotifyIcon1.Icon = Icons
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Receives one account through basp21 and returns the number of messages received, storing
    ''' each message's header and body in the account's .dat file. Returns 0 and leaves GetNewMail
    ''' alone when nothing came back.
    ''' </summary>
    Private Function mCheckMain(ByVal mServer As String, ByVal mPort As Long, ByVal mUser As String, ByVal mPass As String, _
                                ByVal mName As String, ByVal mApop As String) As Object
        Dim basp
        Dim MailCnt As Long
        Dim MailFiles

        MailCnt = 0


        ' basp21 takes host and port as one string, so server srv and port 110 give "srv:110".
        Dim HostName As String = mServer & ":" & mPort
        Dim PassWord As String = mPass

        ' With Apop "1" the password is passed with "A " in front; any other value sends it as is.
        If mApop = "1" Then
            PassWord = "A " & PassWord
        End If

        ' Late-bound COM creation; the basp21 object must be registered for this to succeed.
        basp = CreateObject("basp21")
        MailFiles = basp.RcvMail(HostName, mUser, PassWord, "SAVEALL", "<" & MailDataFolder)

        ' How many Mail?
        Dim vLen
        ' A non-array result means nothing was received. GetNewMail is left untouched and 0 is
        ' returned. A text result is RcvMail's error message, kept for the balloon.
        If IsArray(MailFiles) Then
            ' For Each counts the elements whatever the array's bounds.
            For Each vLen In MailFiles
                MailCnt = MailCnt + 1
            Next
        Else
            If MailFiles IsNot Nothing Then ConnectErr1 = ConnectErr1 & mName & " : " & MailFiles & vbLf
            MailCnt = 0
            Return MailCnt
        End If
        ' The count becomes the last zero-based index: 3 files give 2, the loop reads 0 to 2, and
        ' 3 is returned.
        MailCnt = MailCnt - 1
        ' Set only when an array came back, which is what makes MailCheckMainProc pop the globe
        ' up.
        GetNewMail = True
        ' Display New Mail Header and Body

        Dim ee As Integer
        For ee = 0 To MailCnt
            ' Each received file is parsed and appended in the order basp21 returned them.
            RevReadMailProc(MailFiles(ee), ee, mName)
        Next
        mCheckMain = MailCnt + 1

    End Function
    ''' <summary>
    ''' Reads one received mail's subject, from, date and body through basp21 and appends them as
    ''' one record to the account's .dat file. A non-array result writes nothing.
    ''' </summary>
    Private Sub RevReadMailProc(ByVal MailFile As Object, ByVal txtIndex As Long, ByVal mName As String)

        Dim sLenCnt As Long
        Dim SearchLen As Long
        Dim StrFrom As String
        Dim StrSbj As String
        Dim StrDt As String
        Dim MailData As String
        Dim retMail
        Dim MailCounts As Long
        Dim MailHeaders As String

        StrFrom = ""
        StrSbj = ""
        StrDt = ""
        MailData = ""

        Dim basp
        basp = CreateObject("basp21")
        ' The field list asks for subject, from and date; the array positions used below follow
        ' that order.
        retMail = basp.ReadMail(MailFile, "subject:from:date:nofile:", MailDataFolder)


        Dim vLen
        MailCounts = 0
        If IsArray(retMail) Then
            For Each vLen In retMail
                MailCounts = MailCounts + 1
            Next
        Else
            Exit Sub
        End If
        ' MailCounts becomes the last index, so a five-element result loops 0 to 4.
        MailCounts = MailCounts - 1

        For sLenCnt = 0 To MailCounts
            Select Case sLenCnt
                Case 0
                    ' subject
                    SearchLen = InStr(Trim(retMail(sLenCnt)), ":")
                    ' Takes the text after the first colon: "Subject: Hi" gives InStr 8, Mid from
                    ' 9 gives " Hi", trimmed to "Hi". With no colon InStr is 0 and the whole line
                    ' is kept.
                    StrSbj = Trim(Mid(Trim(retMail(sLenCnt)), SearchLen + 1))
                Case 1
                    ' from
                    SearchLen = InStr(Trim(retMail(sLenCnt)), ":")
                    ' The from value is trimmed the same way as the subject, in a second step.
                    StrFrom = Mid(Trim(retMail(sLenCnt)), SearchLen + 1)
                    StrFrom = Trim(StrFrom)

                Case 2
                    ' date
                    SearchLen = InStr(Trim(retMail(sLenCnt)), ":")
                    ' The date is not trimmed after Mid, so it keeps the space that followed the
                    ' colon.
                    StrDt = Mid(Trim(retMail(sLenCnt)), SearchLen + 1)
                Case 4
                    ' body
                    SearchLen = InStr(Trim(retMail(sLenCnt)), ":")
                    ' Index 3 matches no Case and is skipped, as is anything past 4.
                    MailData = Trim(Mid(Trim(retMail(sLenCnt)), SearchLen + 1))
            End Select
        Next

        ' Record layout: date, StrSbj and StrFrom joined by "@@@" inside <mHEAD>, then the body
        ' inside <mBODY>. Line breaks are LF then CR.
        MailHeaders = "<mHEAD>" & vbLf & vbCr & StrDt
        MailHeaders = MailHeaders & "@@@" & StrSbj
        MailHeaders = MailHeaders & "@@@" & StrFrom & vbLf & vbCr & "</mHEAD>"
        MailHeaders = MailHeaders & vbLf & vbCr & "<mBODY>" & vbLf & vbCr & MailData & vbLf & vbCr & "</mBODY>"

        ' Append mode adds this record after the empty line MailDataClearProc wrote and after
        ' earlier records.
        FileOpen(1, MailDataFolder & mName & ".dat", OpenMode.Append)

        PrintLine(1, MailHeaders)
        FileClose(1)


    End Sub

    ''' <summary>
    ''' Parks the window off-screen, shows it, moves it to the right edge, plays the sound if
    ''' enabled, then slides it up one pixel per step until its bottom sits 40 pixels above the
    ''' screen's bottom.
    ''' </summary>
    Private Sub PopUpMoveProc()

        Call FormPointProc()
        Me.Visible = True
        Application.DoEvents()

        ' Sleep blocks the UI thread for half a second before the slide.
        System.Threading.Thread.Sleep(500)
        Dim screenSize As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        Me.Left = screenSize.Right - (Me.Width + 15)

        Dim ScnSizH As Integer
        ' The target Top comes from the full screen bounds. A 1080-pixel screen and a 70-pixel
        ' window give 970, reached from Top 1080 in 110 steps.
        ScnSizH = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - (Me.Height + 40)
        If GlobalBeep = "1" Then

            ' Beep "1" plays the Audio file; any other value is silent.
            Call PlaySound(GlobalAudio)
        End If
        ' The loop runs until Top equals the target exactly, with DoEvents letting each step
        ' repaint.
        While Me.Top <> ScnSizH
            Me.Top = Me.Top - 1
            Application.DoEvents()
        End While

        ' With UnDisp "1", MoveTimer starts counting ticks toward the automatic hide.
        If GlobalUnDisp = "1" Then
            NowUnDisp = 1
            MoveTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Counts ticks since the pop-up. With UnDispTimer "10", NowUnDisp runs 1, 2, … and the tenth
    ''' tick slides the window down to the screen height, hides it and stops the timer.
    ''' </summary>
    Private Sub MoveTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveTimer.Tick

        If NowUnDisp >= Val(GlobalUnDispTimer) Then
            While Me.Top <> System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height

                Me.Top = Me.Top + 1
                Application.DoEvents()
            End While
            Me.Visible = False
            MoveTimer.Stop()
        End If
        NowUnDisp = NowUnDisp + 1
    End Sub

    ''' <summary>
    ''' Starts a new notification sound, stopping the previous one first so only one player exists.
    ''' </summary>
    Private Sub PlaySound(ByVal waveFile As String)
        ' 既にサウンドを再生している場合は再生を停止する
        If player IsNot Nothing Then
            StopSound()
        End If

        player = New SoundPlayer(waveFile)
        ' SoundPlayer.Play returns at once and plays in the background.
        player.Play()
    End Sub

    ''' <summary>
    ''' Stops and disposes the current player and clears the field, so a second call does nothing.
    ''' </summary>
    Private Sub StopSound()
        If player IsNot Nothing Then
            player.Stop()
            player.Dispose()

            player = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A left click on the globe opens the received-mail list; other buttons do nothing.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If
        Dim MailDataDisp As New EarthChecker_Mail

        ' Polling pauses while the modal list is open and resumes after the globe has slid down
        ' and hidden.
        Timer2.Stop()
        MailDataDisp.ShowDialog()

        ' The globe slides down one pixel per step until its Top reaches the screen height.
        While Me.Top <> System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height

            Me.Top = Me.Top + 1
            Application.DoEvents()
        End While
        Me.Visible = False
        Timer2.Start()

    End Sub

    Private Sub EarthChecker_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove, MyBase.MouseMove

    End Sub

    ''' <summary>
    ''' Closes the mail list form's default instance and then this form; the tray icon is hidden
    ''' first so it does not linger in the tray.
    ''' </summary>
    Private Sub 終了XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了XToolStripMenuItem.Click
        NotifyIcon1.Visible = False
        EarthChecker_Mail.Close()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Same exit steps as the other exit item, for the second menu.
    ''' </summary>
    Private Sub 終了XToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了XToolStripMenuItem1.Click
        NotifyIcon1.Visible = False
        EarthChecker_Mail.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Slides the globe down and hides it; the tray icon and polling stay active.
    ''' </summary>
    Private Sub 地球儀を閉じるCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 地球儀を閉じるCToolStripMenuItem.Click

        While Me.Top <> System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height

            Me.Top = Me.Top + 1
            Application.DoEvents()
        End While
        Me.Visible = False

    End Sub

    ''' <summary>
    ''' Toggles the globe: when shown it slides down and hides, otherwise it restarts the animation
    ''' and pops up as on new mail.
    ''' </summary>
    Private Sub 地球儀を閉じるCToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 地球儀を閉じるCToolStripMenuItem1.Click
        If Me.Visible = True Then
            While Me.Top <> System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height

                Me.Top = Me.Top + 1
                Application.DoEvents()
            End While
            Me.Visible = False
        Else
            Timer1.Start()      '新着メッセージがあればタイマースタート

            Me.TopMost = True
            Me.Visible = True

            Call PopUpMoveProc()
        End If

    End Sub

    ''' <summary>
    ''' Relabels the toggle item before the tray menu opens, so its text and image match whether the
    ''' globe is visible.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDown
        If Me.Visible = True Then
            地球儀を閉じるCToolStripMenuItem1.Text = "地球儀を閉じる(&C)"
            地球儀を閉じるCToolStripMenuItem1.Image = My.Resources.world_delete


        Else
            地球儀を閉じるCToolStripMenuItem1.Text = "地球儀を開く(&C)"
            地球儀を閉じるCToolStripMenuItem1.Image = My.Resources.world_add
        End If
    End Sub
    ''' <summary>
    ''' Enables or disables every menu item that could open a dialog, exit or start a check, plus
    ''' the clickable globe; MailCheckMainProc calls it around each check.
    ''' </summary>
    Private Sub TaskMenuEnabled(ByVal EnableFlg As Boolean)
        終了XToolStripMenuItem.Enabled = EnableFlg
        今すぐチェックRToolStripMenuItem.Enabled = EnableFlg
        受信メール一覧表示ToolStripMenuItem.Enabled = EnableFlg
        地球儀を閉じるCToolStripMenuItem1.Enabled = EnableFlg
        アカウント設定AToolStripMenuItem.Enabled = EnableFlg
        設定SToolStripMenuItem.Enabled = EnableFlg
        終了XToolStripMenuItem1.Enabled = EnableFlg
        受信メール一覧表示PToolStripMenuItem.Enabled = EnableFlg
        地球儀を閉じるCToolStripMenuItem.Enabled = EnableFlg
        PictureBox1.Enabled = EnableFlg

    End Sub

    ''' <summary>
    ''' Each poll runs a full check; MailCheckMainProc stops and restarts this timer itself.
    ''' </summary>
    Private Sub Timer2_Tick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Call MailCheckMainProc()

    End Sub

    ''' <summary>
    ''' Fetches the messages after those already read on slot 1's account over plain POP3, returning
    ''' their texts at their message numbers minus one, and optionally deletes each from the server.
    ''' Any failure ends the session silently; what was fetched so far is returned, or Nothing if
    ''' the failure came before STAT.
    ''' </summary>
    Public Shared Function Receive1( _
                        ByVal hostName As String, ByVal portNumber As Integer, _
                        ByVal userId As String, ByVal passWord As String, _
                        ByVal deleteMails As Boolean) As String()
        ' Left unassigned until after STAT, so an early failure returns Nothing.
        Dim mBodys() As String
        Dim MailCnt As Integer
        Dim ss As String
        Dim i As Integer

        ss = ""
        Dim client As New TcpClient()
        ' GlobalTimeOut is in seconds: "10" gives 10000 ms for each read and write. A read timing
        ' out throws, and the empty Catch ends the session.
        client.ReceiveTimeout = Val(GlobalTimeOut) * 1000
        client.SendTimeout = Val(GlobalTimeOut) * 1000

        Try
            'Connect to server
            client.Connect(hostName, portNumber)
            ' The greeting is read first, and each command waits for its reply before the next is
            ' sent.
            Dim stream As NetworkStream = client.GetStream()

            'Receive response of server
            ss = ReceiveData(stream)

            'Send the command "USER" and "PASS"
            SendData(stream, "USER " & userId & vbCrLf)
            ss = ReceiveData(stream)

            ' SendData masks this line in the console log.
            SendData(stream, "PASS " & passWord & vbCrLf)
            ss = ReceiveData(stream)

            'Send the command "STAT" and get the number of mails
            SendData(stream, "STAT" & vbCrLf)
            ss = ReceiveData(stream)
            ' The STAT reply "+OK 5 1234" splits on spaces, so the second field gives 5 messages.
            ' A -ERR reply has already thrown inside ReceiveData.
            MailCnt = Integer.Parse(ss.Split(" "c)(1))
            If MailCnt < 0 Then
                Throw New ApplicationException("Received Error")
            End If

            'The string array of mail bodys 
            mBodys = New String(-1) {}

            ' A counter of 0 is treated as 1, the first POP3 message number.
            If GetMailCnt1 = 0 Then
                GetMailCnt1 = 1
            End If

            ' A counter beyond count+1 (messages deleted on the server) is pulled back to count+1,
            ' which fetches nothing. Example: counter 8 with 5 messages gives 6.
            If GetMailCnt1 > MailCnt + 1 Then
                GetMailCnt1 = MailCnt + 1
            End If
            'Receive all of the mail bodys
            For i = GetMailCnt1 To MailCnt

                'Receive mail bodys one by one
                SendData(stream, "RETR " & i.ToString() & vbCrLf)
                ' RETR replies are read in multi-line mode, up to the terminating line with a
                ' single dot.
                ss = ReceiveData(stream, True)

                'Get a mail body and save it
                If i > mBodys.Length Then
                    ' The array grows to exactly i elements. When the counter starts at 4, the
                    ' first pass gives length 4 and slots 0 to 2 stay Nothing.
                    ReDim Preserve mBodys(i - 1)
                End If
                ' Drops the first line, the +OK status, keeping the message text; the closing dot
                ' line remains at the end.
                mBodys(i - 1) = ss.Substring(ss.IndexOf(vbCrLf) + 2)

                'Delete the recieved mail from the server if specified
                If deleteMails Then
                    ' DELE uses the same number; POP3 keeps message numbers fixed within a
                    ' session, so later RETRs still match.
                    SendData(stream, "DELE " & i.ToString() & vbCrLf)
                    ss = ReceiveData(stream)
                End If
                ' The counter moves past each message as soon as it has been read, so a failure
                ' later in the loop does not refetch it next time.
                GetMailCnt1 = GetMailCnt1 + 1

                ' 新着メール有
                GetNewMail = True
            Next i

            'To close pop3 connection
            SendData(stream, "QUIT" & vbCrLf)
            ' QUIT ends the session.
            ss = ReceiveData(stream)

        Catch ex As Exception
        Finally
            ' The connection is closed on every path, success or failure.
            client.Close()
        End Try
        Return mBodys
    End Function


    ''' <summary>
    ''' Same POP3 fetch as Receive1, but it reads and advances slot 2's counter, GetMailCnt2.
    ''' </summary>
    Public Shared Function Receive2( _
                        ByVal hostName As String, ByVal portNumber As Integer, _
                        ByVal userId As String, ByVal passWord As String, _
                        ByVal deleteMails As Boolean) As String()
        Dim mBodys() As String
        Dim MailCnt As Integer
        Dim ss As String
        Dim i As Integer

        ss = ""
        Dim client As New TcpClient()
        client.ReceiveTimeout = Val(GlobalTimeOut) * 1000
        client.SendTimeout = Val(GlobalTimeOut) * 1000
        Try
            'Connect to server
            client.Connect(hostName, portNumber)
            Dim stream As NetworkStream = client.GetStream()

            'Receive response of server
            ss = ReceiveData(stream)

            'Send the command "USER" and "PASS"
            SendData(stream, "USER " & userId & vbCrLf)
            ss = ReceiveData(stream)

            SendData(stream, "PASS " & passWord & vbCrLf)
            ss = ReceiveData(stream)

            'Send the command "STAT" and get the number of mails
            SendData(stream, "STAT" & vbCrLf)
            ss = ReceiveData(stream)
            MailCnt = Integer.Parse(ss.Split(" "c)(1))
            If MailCnt < 0 Then
                Throw New ApplicationException("Received Error")
            End If

            'The string array of mail bodys 
            mBodys = New String(-1) {}

            ' Counter 0 becomes 1, as in Receive1.
            If GetMailCnt2 = 0 Then
                GetMailCnt2 = 1
            End If

            ' A counter past count+1 is pulled back to count+1, so nothing is fetched: counter 8
            ' with 5 messages gives 6.
            If GetMailCnt2 > MailCnt + 1 Then
                GetMailCnt2 = MailCnt + 1
            End If

            'Receive all of the mail bodys
            For i = GetMailCnt2 To MailCnt

                'Receive mail bodys one by one
                SendData(stream, "RETR " & i.ToString() & vbCrLf)
                ss = ReceiveData(stream, True)

                'Get a mail body and save it
                If i > mBodys.Length Then
                    ReDim Preserve mBodys(i - 1)
                End If
                mBodys(i - 1) = ss.Substring(ss.IndexOf(vbCrLf) + 2)

                'Delete the recieved mail from the server if specified
                If deleteMails Then
                    SendData(stream, "DELE " & i.ToString() & vbCrLf)
                    ss = ReceiveData(stream)
                End If
                ' Advanced per message read, so the next call resumes after it.
                GetMailCnt2 = GetMailCnt2 + 1
                ' 新着メール有
                GetNewMail = True
            Next i

            'To close pop3 connection
            SendData(stream, "QUIT" & vbCrLf)
            ss = ReceiveData(stream)

        Catch ex As Exception
        Finally
            client.Close()
        End Try
        Return mBodys
    End Function


    ''' <summary>
    ''' Same POP3 fetch as Receive1, for slot 3's counter GetMailCnt3.
    ''' </summary>
    Public Shared Function Receive3( _
                        ByVal hostName As String, ByVal portNumber As Integer, _
                        ByVal userId As String, ByVal passWord As String, _
                        ByVal deleteMails As Boolean) As String()
        Dim mBodys() As String
        Dim MailCnt As Integer
        Dim ss As String
        Dim i As Integer

        ss = ""
        Dim client As New TcpClient()
        client.ReceiveTimeout = Val(GlobalTimeOut) * 1000
        client.SendTimeout = Val(GlobalTimeOut) * 1000
        Try
            'Connect to server
            client.Connect(hostName, portNumber)
            Dim stream As NetworkStream = client.GetStream()

            'Receive response of server
            ss = ReceiveData(stream)

            'Send the command "USER" and "PASS"
            SendData(stream, "USER " & userId & vbCrLf)
            ss = ReceiveData(stream)

            SendData(stream, "PASS " & passWord & vbCrLf)
            ss = ReceiveData(stream)

            'Send the command "STAT" and get the number of mails
            SendData(stream, "STAT" & vbCrLf)
            ss = ReceiveData(stream)
            MailCnt = Integer.Parse(ss.Split(" "c)(1))
            If MailCnt < 0 Then
                Throw New ApplicationException("Received Error")
            End If

            'The string array of mail bodys 
            mBodys = New String(-1) {}

            If GetMailCnt3 = 0 Then
                GetMailCnt3 = 1
            End If

            ' Clamped to count+1 as in Receive1.
            If GetMailCnt3 > MailCnt + 1 Then
                GetMailCnt3 = MailCnt + 1
            End If

            'Receive all of the mail bodys
            For i = GetMailCnt3 To MailCnt

                'Receive mail bodys one by one
                SendData(stream, "RETR " & i.ToString() & vbCrLf)
                ss = ReceiveData(stream, True)

                'Get a mail body and save it
                If i > mBodys.Length Then
                    ReDim Preserve mBodys(i - 1)
                End If
                mBodys(i - 1) = ss.Substring(ss.IndexOf(vbCrLf) + 2)

                'Delete the recieved mail from the server if specified
                If deleteMails Then
                    SendData(stream, "DELE " & i.ToString() & vbCrLf)
                    ss = ReceiveData(stream)
                End If
                GetMailCnt3 = GetMailCnt3 + 1
                ' 新着メール有
                GetNewMail = True
            Next i

            'To close pop3 connection
            SendData(stream, "QUIT" & vbCrLf)
            ss = ReceiveData(stream)

        Catch ex As Exception
        Finally
            client.Close()
        End Try
        Return mBodys
    End Function

    ''' <summary>
    ''' Same POP3 fetch as Receive1, for slot 4's counter GetMailCnt4.
    ''' </summary>
    Public Shared Function Receive4( _
                        ByVal hostName As String, ByVal portNumber As Integer, _
                        ByVal userId As String, ByVal passWord As String, _
                        ByVal deleteMails As Boolean) As String()
        Dim mBodys() As String
        Dim MailCnt As Integer
        Dim ss As String
        Dim i As Integer

        ss = ""
        Dim client As New TcpClient()
        client.ReceiveTimeout = Val(GlobalTimeOut) * 1000
        client.SendTimeout = Val(GlobalTimeOut) * 1000
        Try
            'Connect to server
            client.Connect(hostName, portNumber)
            Dim stream As NetworkStream = client.GetStream()

            'Receive response of server
            ss = ReceiveData(stream)

            'Send the command "USER" and "PASS"
            SendData(stream, "USER " & userId & vbCrLf)
            ss = ReceiveData(stream)

            SendData(stream, "PASS " & passWord & vbCrLf)
            ss = ReceiveData(stream)

            'Send the command "STAT" and get the number of mails
            SendData(stream, "STAT" & vbCrLf)
            ss = ReceiveData(stream)
            MailCnt = Integer.Parse(ss.Split(" "c)(1))
            If MailCnt < 0 Then
                Throw New ApplicationException("Received Error")
            End If

            'The string array of mail bodys 
            mBodys = New String(-1) {}

            If GetMailCnt4 = 0 Then
                GetMailCnt4 = 1
            End If

            ' Clamped to count+1 as in Receive1.
            If GetMailCnt4 > MailCnt + 1 Then
                GetMailCnt4 = MailCnt + 1
            End If

            'Receive all of the mail bodys
            For i = GetMailCnt4 To MailCnt

                'Receive mail bodys one by one
                SendData(stream, "RETR " & i.ToString() & vbCrLf)
                ss = ReceiveData(stream, True)

                'Get a mail body and save it
                If i > mBodys.Length Then
                    ReDim Preserve mBodys(i - 1)
                End If
                mBodys(i - 1) = ss.Substring(ss.IndexOf(vbCrLf) + 2)

                'Delete the recieved mail from the server if specified
                If deleteMails Then
                    SendData(stream, "DELE " & i.ToString() & vbCrLf)
                    ss = ReceiveData(stream)
                End If
                GetMailCnt4 = GetMailCnt4 + 1
                ' 新着メール有
                GetNewMail = True
            Next i

            'To close pop3 connection
            SendData(stream, "QUIT" & vbCrLf)
            ss = ReceiveData(stream)

        Catch ex As Exception
        Finally
            client.Close()
        End Try
        Return mBodys
    End Function

    ''' <summary>
    ''' Same POP3 fetch as Receive1, for slot 5's counter GetMailCnt5.
    ''' </summary>
    Public Shared Function Receive5( _
                        ByVal hostName As String, ByVal portNumber As Integer, _
                        ByVal userId As String, ByVal passWord As String, _
                        ByVal deleteMails As Boolean) As String()
        Dim mBodys() As String
        Dim MailCnt As Integer
        Dim ss As String
        Dim i As Integer

        ss = ""
        Dim client As New TcpClient()
        client.ReceiveTimeout = Val(GlobalTimeOut) * 1000
        client.SendTimeout = Val(GlobalTimeOut) * 1000
        Try
            'Connect to server
            client.Connect(hostName, portNumber)
            Dim stream As NetworkStream = client.GetStream()

            'Receive response of server
            ss = ReceiveData(stream)

            'Send the command "USER" and "PASS"
            SendData(stream, "USER " & userId & vbCrLf)
            ss = ReceiveData(stream)

            SendData(stream, "PASS " & passWord & vbCrLf)
            ss = ReceiveData(stream)

            'Send the command "STAT" and get the number of mails
            SendData(stream, "STAT" & vbCrLf)
            ss = ReceiveData(stream)
            MailCnt = Integer.Parse(ss.Split(" "c)(1))
            If MailCnt < 0 Then
                Throw New ApplicationException("Received Error")
            End If

            'The string array of mail bodys 
            mBodys = New String(-1) {}

            If GetMailCnt5 = 0 Then
                GetMailCnt5 = 1
            End If

            ' Clamped to count+1 as in Receive1.
            If GetMailCnt5 > MailCnt + 1 Then
                GetMailCnt5 = MailCnt + 1
            End If

            'Receive all of the mail bodys
            For i = GetMailCnt5 To MailCnt

                'Receive mail bodys one by one
                SendData(stream, "RETR " & i.ToString() & vbCrLf)
                ss = ReceiveData(stream, True)

                'Get a mail body and save it
                If i > mBodys.Length Then
                    ReDim Preserve mBodys(i - 1)
                End If
                mBodys(i - 1) = ss.Substring(ss.IndexOf(vbCrLf) + 2)

                'Delete the recieved mail from the server if specified
                If deleteMails Then
                    SendData(stream, "DELE " & i.ToString() & vbCrLf)
                    ss = ReceiveData(stream)
                End If
                GetMailCnt5 = GetMailCnt5 + 1
                ' 新着メール有
                GetNewMail = True
            Next i

            'To close pop3 connection
            SendData(stream, "QUIT" & vbCrLf)
            ss = ReceiveData(stream)

        Catch ex As Exception
        Finally
            client.Close()
        End Try
        Return mBodys
    End Function


    ''' <summary>
    ''' Reads one POP3 reply. Bytes are gathered until the reply is complete: a single line ending
    ''' in CRLF, or for multi-line replies the CRLF, dot, CRLF terminator. It throws on a closed
    ''' connection or a -ERR reply.
    ''' </summary>
    Private Shared Function ReceiveData( _
                                    ByVal stream As NetworkStream, _
                                    ByVal multiLines As Boolean, ByVal bufferSize As Integer, ByVal enc As System.Text.Encoding) As String
        'バイト配列を作成
        Dim bytes As Byte() = New Byte(0 To bufferSize - 1) {}
        Dim retStr As String = ""
        Dim bytesRead As Integer
        ' Every chunk is collected in one buffer, because a reply may span many reads.
        Dim ms As New MemoryStream()
        Do
            'Read bytes of data from the server
            bytesRead = stream.Read(bytes, 0, bytes.Length)
            ' Read gives 0 only once the server has closed the connection: no more of the reply comes.
            If bytesRead = 0 Then Throw New ApplicationException("Connection closed")

            ' Only the bytes actually read are kept, not the whole buffer.
            ms.Write(bytes, 0, bytesRead)

            ' The whole buffer is decoded again after each read, so a multi-byte character split
            ' across two reads decodes correctly once both halves are in.
            retStr = enc.GetString(ms.ToArray())

            'Searching TCP receive buffer
            If Not stream.DataAvailable Then
                ' When nothing more is waiting, a single-line or -ERR reply without its CRLF yet
                ' goes back to Read, which blocks until more arrives or the timeout throws.
                If (Not multiLines OrElse retStr.StartsWith("-ERR")) AndAlso Not retStr.EndsWith(vbCrLf) Then Continue Do
                ' "+OK 2 320" plus CRLF in single-line mode passes the CRLF test and ends the
                ' loop; a multi-line reply ends only on its dot terminator, otherwise Read waits
                ' for more.
                If Not multiLines OrElse retStr.StartsWith("-ERR") OrElse retStr.EndsWith(vbCrLf & "." & vbCrLf) Then Exit Do

            End If

        'More data to read
        Loop

        ms.Close()

        ' The check runs after the whole reply is read, so the stream is left at the start of the
        ' next reply.
        If retStr.StartsWith("-ERR") Then
            Throw New ApplicationException("Received Error")
        End If

        ' Every reply is echoed to the console, prefixed S:.
        Console.Write("S: " & retStr)

        Return retStr
    End Function

    Private Shared Function ReceiveData(ByVal stream As NetworkStream, ByVal multiLines As Boolean, ByVal bufferSize As Integer) As String
        ' Replies are decoded with code page 50220.
        Return ReceiveData(stream, multiLines, bufferSize, System.Text.Encoding.GetEncoding(50220))
    End Function
    Private Shared Function ReceiveData(ByVal stream As NetworkStream, ByVal multiLines As Boolean) As String
        ' Reads use a 256-byte buffer by default.
        Return ReceiveData(stream, multiLines, 256)
    End Function
    Private Shared Function ReceiveData(ByVal stream As NetworkStream) As String
        ' Used for every reply except RETR: single-line mode.
        Return ReceiveData(stream, False)
    End Function

    ''' <summary>
    ''' Encodes a command and writes it to the stream, then echoes it to the console prefixed C:.
    ''' </summary>
    Private Shared Sub SendData(ByVal stream As NetworkStream, ByVal msg As String, ByVal enc As System.Text.Encoding)
        'Convert the msg string to a byte array
        Dim bytes As Byte() = enc.GetBytes(msg)

        'Send the bytes of data to the server
        stream.Write(bytes, 0, bytes.Length)

        ' The password line is logged masked; all other commands are logged as sent.
        If msg.StartsWith("PASS ") Then
            Console.Write("C: PASS ********" & vbCrLf)
        Else
            Console.Write("C: " & msg)
        End If

    End Sub

    Private Shared Sub SendData(ByVal stream As NetworkStream, ByVal msg As String)
        ' Commands are encoded as ASCII.
        SendData(stream, msg, System.Text.Encoding.ASCII)
    End Sub

    ''' <summary>
    ''' Returns the folder holding the running assembly; every path under system\ is built from it.
    ''' </summary>
    Public Shared Function GetAppPath() As String

        Return System.IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly.Location)

    End Function

    Private Sub VisibleTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisibleTimer.Tick

    End Sub

    ''' <summary>
    ''' Both list menu items open the received-mail list exactly as a left click on the globe does.
    ''' </summary>
    Private Sub 受信メール一覧表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 受信メール一覧表示ToolStripMenuItem.Click, _
                                                                                                        受信メール一覧表示PToolStripMenuItem.Click
        Dim MailDataDisp As New EarthChecker_Mail

        Timer2.Stop()
        MailDataDisp.ShowDialog()

        While Me.Top <> System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height

            Me.Top = Me.Top + 1
            Application.DoEvents()
        End While
        Me.Visible = False
        Timer2.Start()

    End Sub

    ''' <summary>
    ''' Runs a check at once, outside the polling interval.
    ''' </summary>
    Private Sub 今すぐチェックRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 今すぐチェックRToolStripMenuItem.Click
        Call MailCheckMainProc()

    End Sub

    ''' <summary>
    ''' After the account dialog closes, settings are reloaded and the data files rebuilt for the
    ''' new account names before an immediate check; polling stays paused until then.
    ''' </summary>
    Private Sub アカウント設定AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles アカウント設定AToolStripMenuItem.Click

        Dim MailDataSet As New EarthChecker_U

        Timer2.Stop()
        MailDataSet.ShowDialog()

        Call GetINIDataProc()
        Call MailDataClearProc()

        Call MailCheckMainProc()
        Timer2.Start()

    End Sub

    ''' <summary>
    ''' Applies new system settings: hides the globe, reloads the ini, resizes and re-parks the
    ''' window, resets the frame counter and the timer intervals, and pops the globe up again only
    ''' if it was visible before.
    ''' </summary>
    Private Sub 設定SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定SToolStripMenuItem.Click
        Dim SysDataSet As New EarthChecker_S
        Dim FrmVisible As Boolean
        Timer2.Stop()

        SysDataSet.ShowDialog()

        ' Visibility is recorded before the slide-down, which always hides the window.
        If Me.Visible = True Then
            FrmVisible = True
        Else
            FrmVisible = False
        End If
        While Me.Top <> System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height

            Me.Top = Me.Top + 1
            Application.DoEvents()
        End While
        Me.Visible = False

        ' Reloads the values the resize and the intervals below use.
        Call GetINIDataProc()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Size = New System.Drawing.Size(GlobalSize, GlobalSize)

        Call FormPointProc()

        ' Shown briefly at the parked position, then hidden again below.
        Me.Visible = True
        Application.DoEvents()
        PicCnt = 1

        ' New intervals take effect for the running timers without a restart.
        Timer1.Interval = GlobalTimer
        Timer2.Interval = Val(GlobalChkTimer) * 1000
        Me.Visible = False
        ' Only a globe that was showing is brought back, with its animation restarted.
        If FrmVisible = True Then
            Timer1.Start()      '新着メッセージがあればタイマースタート

            Me.TopMost = True
            Me.Visible = True

            Call PopUpMoveProc()
        End If
        Timer2.Start()

    End Sub

End Class
