''' <summary>
''' Paints a frequency curve of students per score band from the band counts in thePublic, with
''' labelled axes at 4 pixels per point and a vertical line at the mean EE; a double-click closes
''' it.
''' </summary>
Public Class scorepict

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Private Sub scorepict_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' p(3) holds totals below 40 and p(4)..p(9) the ten-point bands up to 100; the other slots
        ' stay zero.
        Dim p(10) As Integer
        Dim s, m, i, c As Integer
        Dim unit As Integer
        Dim hi As Integer = 0
        Dim f As Font
        Dim g As Graphics
        Dim pc As Pen
        Dim l As Pen
        p(0) = 0
        p(1) = 0
        p(2) = 0
        p(10) = 0
        p(3) = thePublic.p3
        p(4) = thePublic.p4
        p(5) = thePublic.p5
        p(6) = thePublic.p6
        p(7) = thePublic.p7
        p(8) = thePublic.p8
        p(9) = thePublic.p9

        c = 0
        ' hi becomes the largest band count and c the number of non-empty bands; pb gets c+1
        ' slots.
        For s = 3 To 10
            If hi < p(s) Then hi = p(s)
            If p(s) <> 0 Then c = c + 1
        Next

        Dim pb(c) As PointF
        m = 0

        If hi = 0 Then
            ' Unhooking the handler stops later repaints from showing the message again.
            RemoveHandler MyBase.Paint, AddressOf scorepict_Paint
            MsgBox("没有成绩信息")
            Return
        End If

        g = Me.CreateGraphics()
        pc = New Pen(Color.Black, 2)
        g.DrawLine(pc, New Point(25, 350), New Point(475, 350))
        g.DrawLine(pc, New Point(50, 25), New Point(50, 375))
        l = New Pen(Color.DarkGreen, 1)
        ' For example, a mean EE of 72 puts the line at x=338.
        g.DrawLine(l, New Point(50 + thePublic.EE * 4, 50), New Point(50 + thePublic.EE * 4, 350))

        l.Color = Color.Blue

        ' hi is made even before scaling. With hi 7 it becomes 8, and 300/8=37.5 rounds to 38
        ' pixels per student.
        If hi Mod 2 <> 0 Then hi = hi + 1
        f = New Font("Tahoma", 9, FontStyle.Regular)
        unit = 300 / hi
        ' s becomes EE's remainder in the range 1 to 10, minus 5. For EE 72: 72 steps down to 2,
        ' then -3, shifting every point 12 pixels left.
        s = thePublic.EE
        While s > 10
            s = s - 10
        End While
        s = s - 5

        For i = 1 To 10
            If p(i) <> 0 Then
                ' x=40i+70 is the midpoint 10i+5 of band i at 4 pixels per point, plus the shift.
                ' y rises unit pixels per student.
                pb(m) = New PointF(40 * i + 70 + s * 4, 350 - p(i) * unit)
                m = m + 1
            End If
        Next
        g.DrawString("分数", f, New SolidBrush(Color.Blue), 450, 365)
        g.DrawString("人数", f, New SolidBrush(Color.Blue), 15, 25)
        g.DrawLine(pc, 475, 350, 465, 345)
        g.DrawLine(pc, 475, 350, 465, 355)
        g.DrawLine(pc, 50, 25, 45, 35)
        g.DrawLine(pc, 50, 25, 55, 35)
        l.Color = Color.Green
        pc.Color = Color.Green
        For i = 10 To 100 Step 10
            g.DrawLine(l, i * 4 + 50, 347, i * 4 + 50, 350)
            g.DrawString(i.ToString, f, New SolidBrush(Color.Green), i * 4 + 45, 350)
        Next

        For i = 0 To 3
            g.DrawLine(l, 50, i * 75 + 50, 55, i * 75 + 50)
            ' Labels read hi, 3hi/4, hi/2 and hi/4 from the top.
            g.DrawString((hi - i * (hi / 4)).ToString, f, New SolidBrush(Color.Green), 20, i * 75 + 45)
        Next
        g.DrawString("0", f, New SolidBrush(Color.Green), 35, 350)
        ' Unused trailing slots repeat the last point, so the curve gets no stray points at the
        ' origin.
        For i = m To c
            pb(i) = pb(m - 1)
        Next
        l.Color = Color.Blue
        Try
            g.DrawCurve(l, pb)
            pc.Dispose()
            l.Dispose()
            g.Dispose()
        Catch ex As Exception
            MsgBox("画线时可能存在不合理的数据")
            Me.Close()
        End Try

    End Sub

    Private Sub scorepict_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        Me.Close()
    End Sub

    Private Sub scorepict_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip1.SetToolTip(Me, "双击鼠标可关闭图片，还可以使用组合键（Alt + PrintScreenSysRq）拷贝图片")
    End Sub

End Class
