''' <summary>
''' Shows a small borderless window that stays on top, sits beside the EarthChecker window and plays
''' an animation of numbered bitmap frames. A timer started on first activation repositions the
''' window and draws the next frame on every tick.
''' </summary>
Public Class EarthChecker_B
    Dim FirstFlg As Boolean
    Dim PicCnt As Integer

    Private Sub EarthChecker_B_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' FirstFlg is set in Load and cleared here, so the timer starts only on the first
        ' activation and not on later ones.
        If FirstFlg = True Then
            GlobalTimer = 70
            Timer1.Interval = GlobalTimer
            Timer1.Start()
            FirstFlg = False
        End If

    End Sub

    Private Sub EarthChecker_B_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ShowInTaskbar = False
        FirstFlg = True

        GlobalSize2 = 35

        Me.TopMost = True
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Size = New Size(GlobalSize2, GlobalSize2)

        PicCnt = 1


    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Moving the window on every tick keeps it beside EarthChecker when that window moves.
        FormPointProc()

        Dim ImgFileName2 As String

        ImgFileName2 = "EarthMap_" & PicCnt & ".bmp"


        Me.TransparencyKey = Color.Black

        ' The frames are EarthChecker's, in the program's system/globe folder.
        Dim bm2 As New Bitmap(EarthChecker.GetAppPath() & "/system/globe/" & ImgFileName2)
        bm2.MakeTransparent(Color.Black)

        Dim pict2 As Graphics = PictureBox1.CreateGraphics

        pict2.DrawImage(bm2, 0, 0, GlobalSize2, GlobalSize2)

        pict2.Dispose()
        bm2.Dispose()

        ' Frames run 1 to 44, then wrap back to 1.
        If PicCnt = 44 Then
            PicCnt = 1
        Else
            PicCnt = PicCnt + 1
        End If


    End Sub
    Private Sub FormPointProc()
        Dim screenSize As Rectangle = _
            Screen.PrimaryScreen.WorkingArea

        Me.Left = EarthChecker.Left + EarthChecker.Width + 15

        ' Aligns the bottom edges: with EarthChecker at Top 100 and Height 200, this window, 35
        ' high, gets Top 265.
        Me.Top = EarthChecker.Top + (EarthChecker.Height - Me.Height)


    End Sub

End Class
