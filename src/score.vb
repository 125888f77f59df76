' Builds an editable table of student marks for the current paper, then turns it into the shared
' statistics in thePublic that other forms read. The load handler creates one string column for
' the student number, one for each question named by thePublic.qn(1..count), and a total column,
' and binds the table to the grid. The total button fills each row's total from its marks, and
' totals may also be typed in. The analyse button needs every total filled. It writes the mean,
' standard deviation, extremes, score bands, zero counts, per-question level and correlation, then
' returns OK.
Imports System.Data.OleDb
Public Class score

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    ''' <summary>
    ''' One row per student. Every column is typed as String, so marks are parsed with CDec each
    ''' time they are used.
    ''' </summary>
    Private T As New DataTable
    Private Key(1) As DataColumn
    Private C As DataColumn
    Private R As DataRow

    Private Sub score_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "试卷名称：" & thePublic.thename
        Label2.Text = "试卷总分：" & thePublic.sum.ToString() & " 分"
        Label3.Text = "需要分析的题目数量：" & thePublic.count.ToString & " 道"

        Dim strCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\试卷分析\sjfx.MDB"
        Dim i As Integer
        Dim str As String = "Select * From question where pno=" & thePublic.no.ToString

        '设置数据字段：
        C = New DataColumn
        C.DataType = Type.GetType("System.String")
        C.ColumnName = "学号"
        T.Columns.Add(C)
        Key(0) = C

        ' Question columns are added in qn order from index 1. Each name must differ from the
        ' others and from the two fixed columns, or Columns.Add throws.
        For i = 1 To thePublic.count
            C = New DataColumn
            C.DataType = Type.GetType("System.String")
            C.ColumnName = thePublic.qn(i)
            T.Columns.Add(C)
        Next

        C = New DataColumn
        C.DataType = Type.GetType("System.String")
        C.ColumnName = "总分"
        T.Columns.Add(C)
        T.PrimaryKey = Key

        ' The grid edits T directly, so rows typed there are the rows both calculation buttons
        ' read.
        DataGrid1.DataSource = T

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only a Yes answer closes the form; No leaves the entered marks in place.
        Dim result As DialogResult = MessageBox.Show("关闭此窗口会出现过程性错误，还没有对学生成绩做分析，关闭请选-是-", "操作提示", MessageBoxButtons.YesNo)
        If result = DialogResult.No Then
            Return
        Else
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim N As Integer
        N = T.Rows.Count
        If N = 0 Then
            MessageBox.Show("已经没有题目可以删除", "操作错误")
            Return
        End If
        ' The guard above stops removal from an empty table; the row removed is the one under the
        ' grid cursor, counted in the grid's view of T (sorted as its header was clicked, and
        ' holding the new row while it is being entered).
        T.DefaultView.Delete(DataGrid1.CurrentRowIndex)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Arrays are sized count+1 and used from index 1. Over the loop, a sums marks, b sums mark
        ' times total and sq sums squared marks; each later becomes a mean.
        Dim a(thePublic.count) As Double '记录总平均分数
        Dim b(thePublic.count) As Double '计算相关参数
        Dim sq(thePublic.count) As Double '记录均方差

        Dim i, j As Integer
        Dim s, ss As Decimal

        thePublic.ccount = T.Rows.Count '学生总数
        If thePublic.ccount = 0 Then
            MessageBox.Show("请先输入各学生的单项分数", "操作错误")
            Return
        End If
        For i = 0 To thePublic.count - 1
            a(i) = 0
            b(i) = 0
            sq(i) = 0
        Next

        Dim avg, f As Double '记录总分的平均分和方差
        avg = 0
        f = 0

        ' high starts at 0 and low at the paper's full mark, so the students' totals move them.
        thePublic.high = 0
        thePublic.low = thePublic.sum
        thePublic.p3 = 0 '低于40分
        thePublic.p4 = 0 '40-50
        thePublic.p5 = 0 '50-60
        thePublic.p6 = 0 '60-70
        thePublic.p7 = 0 '70-80
        thePublic.p8 = 0 '80-90
        thePublic.p9 = 0 '90-100
        ' o(j) will count the students who scored exactly zero on question j.
        For j = 0 To thePublic.count
            thePublic.o(j) = 0
        Next

        For i = 0 To thePublic.ccount - 1 '每一个学生的情况单独求算

            ' Returning here or in the Catch leaves thePublic counters partly updated and
            ' DialogResult unset.
            If T.Rows(i).Item("总分").ToString = "" Then
                MessageBox.Show("请先计算各学生的总分，可直接输入或按总分按钮", "操作错误")
                Return
            End If
            ' Totals and marks must parse as decimals; a blank or other text stops the analysis.
            Try
                s = CDec(T.Rows(i).Item("总分").ToString) '取学生总分
                avg = avg + s
                f = f + s * s
                For j = 1 To thePublic.count '计算每道题目
                    ss = CDec(T.Rows(i).Item(thePublic.qn(j)).ToString) '取该学生单题分数
                    a(j) = a(j) + ss
                    b(j) = b(j) + ss * s
                    sq(j) = sq(j) + ss * ss
                    If ss = 0 Then
                        thePublic.o(j) = thePublic.o(j) + 1
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show("有数据输入不对", "输入错误")
                Return
            End Try

            If thePublic.high < s Then thePublic.high = s '记录最高分
            If thePublic.low > s Then thePublic.low = s '记录最低分

            ' Bands assume a 100-point scale; a total such as 39.5 counts below 40, and one below
            ' zero falls in no band.
            If s >= 0 AndAlso s < 40 Then '记录各个分数段的人数
                thePublic.p3 = thePublic.p3 + 1
            ElseIf s >= 40 AndAlso s < 50 Then
                thePublic.p4 = thePublic.p4 + 1
            ElseIf s >= 50 AndAlso s < 60 Then
                thePublic.p5 = thePublic.p5 + 1
            ElseIf s >= 60 AndAlso s < 70 Then
                thePublic.p6 = thePublic.p6 + 1
            ElseIf s >= 70 AndAlso s < 80 Then
                thePublic.p7 = thePublic.p7 + 1
            ElseIf s >= 80 AndAlso s < 90 Then
                thePublic.p8 = thePublic.p8 + 1
            ElseIf s >= 90 Then
                thePublic.p9 = thePublic.p9 + 1
            End If
        Next

        ' The variance is the mean of squares minus the squared mean. For totals 60 and 80: avg
        ' 70, f (3600+6400)/2=5000, D²=5000-4900=100, D=10.
        avg = avg / thePublic.ccount
        thePublic.EE = avg
        f = f / thePublic.ccount
        thePublic.D = f - avg * avg
        thePublic.D = Math.Pow(thePublic.D, 0.5)
        For j = 1 To thePublic.count
            a(j) = a(j) / thePublic.ccount
            ' level(j) is the question's mean mark divided by thePublic.qs(j).
            thePublic.level(j) = a(j) / thePublic.qs(j)
            b(j) = b(j) / thePublic.ccount
            sq(j) = sq(j) / thePublic.ccount
            ' Pearson correlation of question mark with total. If every mark on a question, or
            ' every total, is equal, the denominator is zero and the question does not discriminate.
            thePublic.qr(j) = (b(j) - a(j) * avg) / (thePublic.D * Math.Pow(sq(j) - a(j) * a(j), 0.5))
            If Double.IsNaN(thePublic.qr(j)) Then thePublic.qr(j) = 0
        Next

        ' Setting DialogResult closes the form when shown modally and tells the caller the
        ' analysis finished.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim i, j As Integer
        Dim ts As Decimal
        ' A mark that fails to parse stops the loop. Rows already handled keep their new totals,
        ' and later rows keep their old ones.
        thePublic.ccount = T.Rows.Count
        If thePublic.ccount = 0 Then
            MessageBox.Show("请先输入各学生的单项分数", "操作错误")
            Return
        End If
        For i = 0 To thePublic.ccount - 1
            ts = 0
            For j = 1 To thePublic.count
                Try
                    ts = ts + CDec(T.Rows(i).Item(thePublic.qn(j)).ToString)
                Catch ex As Exception
                    MessageBox.Show("有数据输入不对", "输入错误")
                    Return
                End Try
            Next
            ' Stored as text because the total column is a string column.
            T.Rows(i).Item("总分") = ts.ToString
        Next
    End Sub
End Class
