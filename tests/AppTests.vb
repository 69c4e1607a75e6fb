Imports System.IO

''' <summary>Start, second start, globe, exit, the two dialogs and the INI rules.</summary>
<Collection("App")>
Public Class AppTests
    Inherits AppTest

    Private Shared ReadOnly ParkedTop As Integer = Screen.PrimaryScreen.Bounds.Height

    <Fact>
    Public Sub StartReadsTheIniEmptiesTheMailFilesAndShowsTheTrayIcon()
        File.WriteAllText(Mdat & "old.eml", "")
        WriteIni(Account(1, "One", "alice", "secret") & Account(3, "Three", "bob", "x"), "StartingChk=0" & vbCrLf)
        Dim main As EarthChecker = StartMain()

        ' WriteIni writes no EarthSize line, so 70 and the 70x70 form come from the program when
        ' the key is absent.
        Assert.Equal(70, GlobalSize)
        Assert.Equal("110", GlobalAcountPort3)
        Assert.Equal(New Size(70, 70), main.Size)
        Assert.Equal({"One.dat", "Three.dat", "malheader.dat"}, Directory.GetFiles(Mdat).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n, StringComparer.Ordinal))
        Assert.True(main.NotifyIcon1.Visible)
        ' Until it is shown, the globe sits at ParkedTop, the bottom edge of the full screen
        ' bounds rather than of the working area, so it is out of view.
        Assert.Equal(ParkedTop, main.Top)
        Assert.False(main.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub SecondStartShowsTheNoticeAndEnds()
        WriteIni("", "StartingChk=0" & vbCrLf)
        ' The first process's start-up empties the mail folder, so this marker vanishing tells the
        ' test that the first instance is up before the second is launched. After 30 s the loop
        ' gives up and goes on anyway.
        File.WriteAllText(Mdat & "emptied.at.start", "")
        ' A tray as in the README's start: a docked icon that is still shown at the end keeps the
        ' second process from ending.
        Dim tray As Process = Process.Start("trayer", "--edge bottom")
        ' Both instances run as separate processes because the second must find the first already
        ' running. The Finally block kills the first instance and the tray whether or not the
        ' asserts pass.
        Dim first As Process = Launch()
        Try
            Dim until As Date = Now.AddSeconds(30)
            While File.Exists(Mdat & "emptied.at.start") And Now < until
                Threading.Thread.Sleep(200)
            End While
            Dim second As Process = Launch()
            ' The second instance's notice is found by its exact window name "OK" and clicked 5 px
            ' inside its corner. That instance must then exit within 5 s while the first keeps
            ' running.
            Dim ok As String = WaitForWindow("OK")
            Run("xdotool", "mousemove --window " & ok & " 5 5 click 1")
            Assert.True(second.WaitForExit(5000))
            Assert.False(first.HasExited)
        Finally
            first.Kill()
            tray.Kill()
        End Try
        ' The notice cannot be measured inside another process, so EarthChecker_W is opened here
        ' in-process and checked for centring.
        Dim notice As New EarthChecker_W
        notice.Show()
        AssertCentred(notice)
    End Sub

    ''' <summary>The program as its users start it: mono under the program's name.</summary>
    Private Shared Function Launch() As Process
        ' The file named after the program is started with the .exe as its argument.
        ' MONO_IOMAP=all lets paths that the program builds with backslashes, such as
        ' "\system\_eChecker.ini", resolve on this file system.
        Dim info As New ProcessStartInfo(AppDir & "/WindowsApplication1", "WindowsApplication1.exe") With {.WorkingDirectory = AppDir, .UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(info)
    End Function

    Private Shared Function WaitForWindow(ByVal name As String) As String
        Dim until As Date = Now.AddSeconds(30)
        Do
            ' The ^ and $ anchors make xdotool match the whole window name. Its output lists one
            ' window id per line, and the first is taken. The assert fails the test after 30 s;
            ' until then the search repeats every 200 ms.
            Dim id As String = Run("xdotool", "search --name ^" & name & "$").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault()
            If id IsNot Nothing Then Return id
            Assert.True(Now < until, "no window " & name)
            Threading.Thread.Sleep(200)
        Loop
    End Function

    <Fact>
    Public Sub TrayToggleHidesAndShowsTheGlobeAndItsTextFollows()
        WriteIni("", "StartingChk=0" & vbCrLf)
        Dim main As EarthChecker = StartMain()
        ' The tray menu's toggle is the item whose name ends in "1". Raising a right-button
        ' OnMouseDown on the NotifyIcon opens that menu, and each opening sets the toggle's text
        ' from the globe's current visibility.
        Dim toggle As ToolStripMenuItem = main.地球儀を閉じるCToolStripMenuItem1
        Dim openMenu As Action = Sub() Raise(main.NotifyIcon1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))

        toggle.PerformClick()
        Assert.False(main.Visible)
        openMenu()
        Assert.Equal("地球儀を開く(&C)", toggle.Text)

        ' Showing starts Timer1 and lifts the globe 40 px above ParkedTop. For a 70 px globe on a
        ' 1080 px screen, Top is 1080 - 110 = 970.
        toggle.PerformClick()
        Assert.True(main.Visible)
        Assert.True(main.Timer1.Enabled)
        Assert.Equal(ParkedTop - (main.Height + 40), main.Top)
        openMenu()
        Assert.Equal("地球儀を閉じる(&C)", toggle.Text)

        ' This is the other close item, whose name lacks the "1". It hides the globe and puts it
        ' back at ParkedTop.
        main.地球儀を閉じるCToolStripMenuItem.PerformClick()
        Assert.False(main.Visible)
        Assert.Equal(ParkedTop, main.Top)
    End Sub

    <Fact>
    Public Sub WithUnDispTheGlobeSlidesAwayAfterUnDispTimerSeconds()
        ' With UnDisp=1 and UnDispTimer=2 the globe should hide itself about 2 s after it is
        ' shown. The range 1.5 to 6 below allows for timer ticks and the 50 ms polling.
        WriteIni("", "StartingChk=0" & vbCrLf & "UnDisp=1" & vbCrLf & "UnDispTimer=2" & vbCrLf)
        Dim main As EarthChecker = StartMain()
        ' The first click hides the globe that start-up showed, and the second click shows it
        ' again, so the countdown starts from "shown".
        main.地球儀を閉じるCToolStripMenuItem1.PerformClick()
        main.地球儀を閉じるCToolStripMenuItem1.PerformClick()
        Dim shown As Date = Now
        Assert.True(main.Visible)

        While main.Visible And Now < shown.AddSeconds(10)
            ' Timers tick only while this thread pumps messages, so DoEvents is what lets the
            ' auto-hide run at all.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Assert.False(main.Visible)
        Assert.InRange((Now - shown).TotalSeconds, 1.5, 6)
    End Sub

    <Fact>
    Public Sub SecondGlobeDrawsTheFramesOfTheProgramFolder()
        Dim globe As New EarthChecker_B
        globe.Show()
        Application.DoEvents()
        ' Timer1_Tick is private, so it is called by reflection instead of waiting for the timer.
        ' The test passes if drawing the first frame throws nothing.
        GetType(EarthChecker_B).GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(globe, {globe.Timer1, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ExitHidesTheTrayIconAndClosesTheProgram()
        WriteIni("", "StartingChk=0" & vbCrLf)
        Dim main As EarthChecker = StartMain()
        ' The icon is captured before the click because the exit disposes main.
        Dim trayIcon As NotifyIcon = main.NotifyIcon1

        main.終了XToolStripMenuItem.PerformClick()

        Assert.False(trayIcon.Visible)
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub AccountDialogAppliesAllFiveAccountsAndCloseDiscards()
        WriteIni(Account(1, "Alice", "alice", "secret"), "StartingChk=0" & vbCrLf)
        Dim main As EarthChecker = StartMain()
        WhenShown(Of EarthChecker_U)(Sub(dialog)
                                         AssertCentred(dialog)
                                         Assert.Equal({"Alice", "127.0.0.1", "alice", "secret", "110"}, {dialog.TextBox1.Text, dialog.TextBox2.Text, dialog.TextBox3.Text, dialog.TextBox4.Text, dialog.TextBox5.Text})
                                         ' Button1 clears account 1's fields but resets its port
                                         ' to "110" instead of emptying it.
                                         dialog.Button1.PerformClick()
                                         Assert.Equal({"", "", "110"}, {dialog.TextBox1.Text, dialog.TextBox2.Text, dialog.TextBox5.Text})
                                         dialog.TextBox6.Text = "Bob"
                                         dialog.TextBox7.Text = "127.0.0.1"
                                         dialog.TextBox8.Text = "bob"
                                         dialog.TextBox9.Text = "apop-secret"
                                         dialog.CheckBox2.Checked = True
                                         dialog.ToolStripButton2.PerformClick()
                                     End Sub)
        main.アカウント設定AToolStripMenuItem.PerformClick()

        ' Apply writes all five accounts. The cleared account 1 gets an empty server, the APOP box
        ' gives Pop_Apop_2=1, and the untouched account 5 still gets port 110.
        Assert.Equal("", GetIni("ACOUNT", "Pop_Server_1", "-", Ini))
        Assert.Equal("1", GetIni("ACOUNT", "Pop_Apop_2", "-", Ini))
        Assert.Equal("110", GetIni("ACOUNT", "Pop_Port_5", "-", Ini))
        Assert.Equal("Bob", GlobalAcountName2)
        ' With account 1 cleared, only Bob keeps an account file.
        Assert.Equal({"Bob.dat", "malheader.dat"}, Directory.GetFiles(Mdat).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n, StringComparer.Ordinal))

        Dim applied As String = File.ReadAllText(Ini)
        WhenShown(Of EarthChecker_U)(Sub(dialog)
                                         Assert.Equal("Bob", dialog.TextBox6.Text)
                                         dialog.TextBox6.Text = "Carol"
                                         dialog.ToolStripButton1.PerformClick()
                                     End Sub)
        main.アカウント設定AToolStripMenuItem.PerformClick()
        ' ToolStripButton1 closes without applying, so the INI stays byte-for-byte as it was after
        ' the apply.
        Assert.Equal(applied, File.ReadAllText(Ini))
    End Sub

    <Fact>
    Public Sub SettingsDialogAppliesGlobeSizeAndIntervalAndCloseDiscards()
        WriteIni("", "StartingChk=0" & vbCrLf)
        Dim main As EarthChecker = StartMain()
        WhenShown(Of EarthChecker_S)(Sub(dialog)
                                         AssertCentred(dialog)
                                         ' "3600" is the CheckTimer that WriteIni always writes.
                                         ' Both boxes are off because the INI has StartingChk=0
                                         ' and Beep=0.
                                         Assert.Equal({"70", "3600"}, {dialog.TextBox1.Text, dialog.TextBox3.Text})
                                         Assert.False(dialog.CheckBox1.Checked)
                                         Assert.False(dialog.CheckBox2.Checked)
                                         dialog.TextBox1.Text = "100"
                                         dialog.TextBox3.Text = "30"
                                         dialog.ToolStripButton2.PerformClick()
                                     End Sub)
        main.設定SToolStripMenuItem.PerformClick()

        Assert.Equal(New Size(100, 100), main.Size)
        ' A CheckTimer of 30 gives a 30000 ms interval, so the value is taken in seconds.
        Assert.Equal(30000, main.Timer2.Interval)
        Assert.Equal("100", GetIni("System", "EarthSize", "", Ini))
        ' The unchecked start box writes "0" back rather than leaving the key out.
        Assert.Equal("0", GetIni("System", "StartingChk", "", Ini))

        Dim applied As String = File.ReadAllText(Ini)
        WhenShown(Of EarthChecker_S)(Sub(dialog)
                                         dialog.TextBox1.Text = "50"
                                         dialog.ToolStripButton1.PerformClick()
                                     End Sub)
        main.設定SToolStripMenuItem.PerformClick()
        Assert.Equal(applied, File.ReadAllText(Ini))
        Assert.Equal(New Size(100, 100), main.Size)
    End Sub

    <Fact>
    Public Sub GetIniFallsBackToTheDefaultAndPutIniReplacesOrAdds()
        Dim rules As String = AppDir & "\system\rules.ini"
        File.Delete(AppDir & "/system/rules.ini")
        Assert.Equal("none", GetIni("System", "EarthSize", "none", rules))

        PutIni("System", "EarthSize", "80", rules)
        PutIni("ACOUNT", "Pop_Name_1", "受信箱", rules)
        PutIni("System", "EarthSize", "90", rules)
        PutIni("System", "Beep", "0", rules)

        Assert.Equal("90", GetIni("System", "EarthSize", "none", rules))
        Assert.Equal("受信箱", GetIni("ACOUNT", "Pop_Name_1", "none", rules))
        Assert.Equal("none", GetIni("ACOUNT", "Beep", "none", rules))
        Assert.Equal({"[System]", "EarthSize=90", "Beep=0", "[ACOUNT]", "Pop_Name_1=受信箱"}, File.ReadAllLines(AppDir & "/system/rules.ini"))
    End Sub
End Class
