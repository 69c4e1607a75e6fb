Imports System.IO
Imports System.Reflection

<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of Pop3Server)
End Class

''' <summary>
''' Debian's dovecot with pop3/dovecot.conf on 127.0.0.1:110: users alice (password secret) and bob
''' (apop-secret), whose maildirs the tests fill.
''' </summary>
Public Class Pop3Server
    Implements IDisposable
    Public Const Root As String = "/tmp/echecker-pop3/"
    Private ReadOnly Conf As String = AppDir & "/pop3/dovecot.conf"
    Private Delivered As Integer

    Public Sub New()
        Directory.CreateDirectory(Root & "state")
        File.WriteAllText(Root & "passwd", "alice:{PLAIN}secret:65534:65534::" & Root & "mail/alice" & vbLf &
                                           "bob:{PLAIN}apop-secret:65534:65534::" & Root & "mail/bob" & vbLf)
        Reset()
        Run("dovecot", "-c " & Conf & " stop")
        Run("dovecot", "-c " & Conf)
        Dim until As Date = Now.AddSeconds(10)
        Do
            Try
                Using client As New Net.Sockets.TcpClient("127.0.0.1", 110)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException When Now < until
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>Empties both mailboxes and the log.</summary>
    Public Sub Reset()
        If Directory.Exists(Root & "mail") Then Directory.Delete(Root & "mail", True)
        For Each user As String In {"alice", "bob"}
            For Each folder As String In {"new", "cur", "tmp"}
                Directory.CreateDirectory(Root & "mail/" & user & "/Maildir/" & folder)
            Next
        Next
        Run("chown", "-R 65534:65534 " & Root & "mail")
        If File.Exists(Root & "dovecot.log") Then File.WriteAllText(Root & "dovecot.log", "")
    End Sub

    Public Sub Deliver(ByVal user As String, ByVal from As String, ByVal subject As String, ByVal body As String)
        Delivered += 1
        Dim file As String = Root & "mail/" & user & "/Maildir/new/" & (1000000000 + Delivered) & ".test"
        IO.File.WriteAllText(file, "From: " & from & vbCrLf & "To: " & user & "@example.com" & vbCrLf &
                             "Subject: " & subject & vbCrLf & "Date: Tue, 15 Dec 2026 10:00:0" & Delivered Mod 10 & " +0900" & vbCrLf &
                             "MIME-Version: 1.0" & vbCrLf & "Content-Type: text/plain; charset=ISO-2022-JP" & vbCrLf & vbCrLf &
                             body & vbCrLf)
        Run("chown", "65534:65534 " & file)
    End Sub

    ''' <summary>Messages in the user's mailbox.</summary>
    Public Function Count(ByVal user As String) As Integer
        Return Directory.GetFiles(Root & "mail/" & user & "/Maildir/new").Length +
               Directory.GetFiles(Root & "mail/" & user & "/Maildir/cur").Length
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Run("dovecot", "-c " & Conf & " stop")
    End Sub
End Class

''' <summary>
''' The program's folder and files as the test process sees them, and ways to drive its forms on
''' this thread. An exception in a modal dialog's timer leaves ShowDialog, and so the test.
''' </summary>
Public Module Support
    Public ReadOnly AppDir As String = Path.GetDirectoryName(GetType(EarthChecker).Assembly.Location)
    Public ReadOnly Ini As String = AppDir & "/system/_eChecker.ini"
    Public ReadOnly Mdat As String = AppDir & "/system/mdat/"

    Public Function Run(ByVal file As String, ByVal args As String) As String
        Dim info As New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function

    ''' <summary>The INI: the given [System] lines, which come first and so win, then no sound and no
    ''' periodic check within a test, then the accounts.</summary>
    Public Sub WriteIni(ByVal accounts As String, Optional ByVal system As String = "")
        File.WriteAllText(Ini, "[System]" & vbCrLf & system & "Beep=0" & vbCrLf & "CheckTimer=3600" & vbCrLf &
                               "[ACOUNT]" & vbCrLf & accounts)
    End Sub

    ''' <summary>A short silent wav file.</summary>
    Public Function Wav() As String
        Dim path As String = AppDir & "/system/beep.wav"
        Using w As New BinaryWriter(File.Create(path))
            w.Write("RIFF".ToCharArray())
            w.Write(36 + 800)
            w.Write("WAVEfmt ".ToCharArray())
            For Each value As Integer In {16, &H10001, 8000, 8000, &H80001}
                w.Write(value)
            Next
            w.Write("data".ToCharArray())
            w.Write(800)
            w.Write(Enumerable.Repeat(CByte(128), 800).ToArray())
        End Using
        Return path
    End Function

    Public Function Account(ByVal n As Integer, ByVal name As String, ByVal user As String, ByVal pass As String,
                            Optional ByVal apop As String = "0") As String
        Return String.Join(vbCrLf, {"Pop_Name_" & n & "=" & name, "Pop_Server_" & n & "=127.0.0.1",
                                    "Pop_User_" & n & "=" & user, "Pop_Pass_" & n & "=" & pass, "Pop_Apop_" & n & "=" & apop, ""})
    End Function

    ''' <summary>Starts the main form as the program does.</summary>
    Public Function StartMain() As EarthChecker
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Dim main As New EarthChecker
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Runs act on the dialog of type T once the modal loop that follows has shown it.</summary>
    Public Sub WhenShown(Of T As Form)(ByVal act As Action(Of T))
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  Dim dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                  If dialog Is Nothing Then Return
                                  poll.Dispose()
                                  act(dialog)
                              End Sub
        poll.Start()
    End Sub

    ''' <summary>Raises a control's event the way a click or a press on it does.</summary>
    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing,
                                   {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>The form stands in the middle of the working area, which tests/run sets apart from a
    ''' taskbar on the left and at the top.</summary>
    Public Sub AssertCentred(ByVal form As Form)
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Assert.Equal(New Point(40, 30), area.Location)
        Assert.InRange(form.Left - (area.X + (area.Width - form.Width) / 2), -1, 1)
        Assert.InRange(form.Top - (area.Y + (area.Height - form.Height) / 2), -1, 1)
    End Sub

    Public Function Records(ByVal account As String) As Integer
        Return File.ReadAllLines(Mdat & account & ".dat").Count(Function(l) l = "<mHEAD>")
    End Function
End Module

''' <summary>Closes what a test left open.</summary>
Public MustInherit Class AppTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            ' Mono's NotifyIcon does not join the form's components: the tray icon and its balloon
            ' are released here, or the icon's finalizer fails at the end of the run.
            If TypeOf f Is EarthChecker Then CType(f, EarthChecker).NotifyIcon1.Dispose()
            f.Dispose()
        Next
    End Sub
End Class
