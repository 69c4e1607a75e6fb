Public Class EarthChecker_S

    ''' <summary>
    ''' Path of the settings file, set in Load as in EarthChecker_U.
    ''' </summary>
    Private EARTHCHECKINI As String

    '＜概要＞
    'フォームロード処理
    Private Sub EarthChecker_S_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初期化設定ファイル(ini)のパス設定
        EARTHCHECKINI = EarthChecker.GetAppPath() & "\system\_eChecker.ini"
        '画面の表示位置設定
        SetFormPoint()
        'システム設定の表示
        TextBox1.Text = GlobalSize
        TextBox2.Text = GlobalTimer
        TextBox3.Text = GlobalChkTimer
        TextBox4.Text = GlobalTimeOut
        ' The same tests as the main form: only "0" skips the check at start, only "1" beeps and
        ' hides.
        CheckBox1.Checked = (GlobalFirstCheck <> "0")
        CheckBox2.Checked = (GlobalBeep = "1")
        TextBox5.Text = GlobalAudio
        CheckBox3.Checked = (GlobalUnDisp = "1")
        TextBox6.Text = GlobalUnDispTimer
    End Sub

    '＜概要＞
    'システム設定適用処理
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        PutIni("System", "EarthSize", Trim(TextBox1.Text), EARTHCHECKINI)
        PutIni("System", "RollTimer", Trim(TextBox2.Text), EARTHCHECKINI)
        PutIni("System", "CheckTimer", Trim(TextBox3.Text), EARTHCHECKINI)
        PutIni("System", "Timeout", Trim(TextBox4.Text), EARTHCHECKINI)
        PutIni("System", "StartingChk", IIf(CheckBox1.Checked, "1", "0"), EARTHCHECKINI)
        PutIni("System", "Beep", IIf(CheckBox2.Checked, "1", "0"), EARTHCHECKINI)
        PutIni("System", "Audio", Trim(TextBox5.Text), EARTHCHECKINI)
        PutIni("System", "UnDisp", IIf(CheckBox3.Checked, "1", "0"), EARTHCHECKINI)
        PutIni("System", "UnDispTimer", Trim(TextBox6.Text), EARTHCHECKINI)

        '画面を閉じる
        Me.Close()
    End Sub

    '＜概要＞
    'フォームのロケーション設定
    Private Sub SetFormPoint()
        Dim ws As Rectangle
        ws = Screen.PrimaryScreen.WorkingArea
        Me.Left = ws.X + (ws.Width - Me.Width) / 2
        Me.Top = ws.Y + (ws.Height - Me.Height) / 2
    End Sub

    '＜概要＞
    '「設定」画面の終了処理、閉じるより処理
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Closes without writing anything.
        Me.Close()
    End Sub
End Class
