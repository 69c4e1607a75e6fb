''' <summary>
''' Shows a small form centred in the primary screen's working area when it loads, and closes it
''' when Button1 is clicked. Each position is the area's origin plus half the space the form leaves
''' free.
''' </summary>
Public Class EarthChecker_W
    Private Sub EarthChecker_W_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormPoint()
    End Sub
    Private Sub SetFormPoint()
        Dim RtCls As System.Drawing.Rectangle 'Rectangle　構造体 初期化
        Dim Scr As System.Windows.Forms.Screen
        Scr = System.Windows.Forms.Screen.PrimaryScreen      '動作中の Screen オブジェクトを取得
        RtCls = Scr.WorkingArea
        Me.Left = RtCls.X + (RtCls.Width - Me.Width) / 2
        Me.Top = RtCls.Y + (RtCls.Height - Me.Height) / 2
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
