''' <summary>
''' Clicks each main-window button and answers every form that opens, in turn, checking the captions
''' in the order they appeared. The new-analysis run fills theNew, score and result, then reads the
''' saved paper and question rows back. The other runs check that cancelling theNew ends the chain
''' after one form, and that quitting disposes the window.
''' </summary>
Public Class MainTests
    Inherits DatabaseTest

    <Fact>
    Public Sub NewAnalysisSavesThePaperAndWritesItsResultsBack()
        ' Starting from True shows that Button1 resets flag, because the stored results checked
        ' below exist only if result writes them back.
        thePublic.flag = True ' as a 查询 before leaves it
        Dim start As New main
        start.Show()
        Dim mean As String = Nothing
        Dim captions = Answer(AddressOf start.Button1.PerformClick,
            Sub(f)
                Dim paper = CType(f, theNew)
                paper.TextBox1.Text = "期中考试"
                Dim questions = CType(paper.DataGrid1.DataSource, DataTable)
                questions.Rows.Add("选择", "40")
                questions.Rows.Add("解答", "60")
                paper.Button1.PerformClick()
            End Sub,
            Sub(f)
                Dim marks = CType(CType(f, score).DataGrid1.DataSource, DataTable)
                ' Totals 30, 50, 70 and 95 give a mean of 245/4 = 61.25, a high of 95 and a low of
                ' 30. They put one student in each of the bands p3, p5, p7 and p9.
                marks.Rows.Add("1", "0", "30")
                marks.Rows.Add("2", "20", "30")
                marks.Rows.Add("3", "30", "40")
                marks.Rows.Add("4", "40", "55")
                ' Button4 fills the totals before Button2 analyses them and closes the form with
                ' OK.
                CType(f, score).Button4.PerformClick()
                CType(f, score).Button2.PerformClick()
            End Sub,
            Sub(f)
                mean = CType(f, result).Label13.Text
                CType(f, result).Button1.PerformClick()
            End Sub)
        Assert.Equal({"新建试卷分析", "输入各个学生的成绩", "试卷分析结果"}, captions)
        Assert.Equal("平均分：61.25 分", mean)

        Dim paperRow = Query("select * from paper").Rows.Cast(Of DataRow).Single()
        Assert.Equal("期中考试", paperRow("pname"))
        Assert.Equal({2.0, 100, 61.25, 95, 30, 1, 0, 1, 0, 1, 0, 1},
                     {"pcount", "psum", "E", "phigh", "plow", "p3", "p4", "p5", "p6", "p7", "p8", "p9"}.Select(Function(c) CDbl(paperRow(c))))
        ' D is the spread about the mean over all four students. The deviations −31.25, −11.25,
        ' 8.75 and 33.75 square to a sum of 2318.75, and 2318.75/4 = 579.6875, whose root is
        ' 24.0767.
        Assert.Equal(24.0767, CDbl(paperRow("D")), 4)
        Dim questionRows = Query("select * from question order by qscore").Rows
        Assert.Equal({"选择", "解答"}, questionRows.Cast(Of DataRow).Select(Function(r) r("qname")))
        ' qlevel is the mean mark over the full marks: (0+20+30+40)/4 = 22.5 and 22.5/40 = 0.5625;
        ' (30+30+40+55)/4 = 38.75 and 38.75/60 = 0.6458.
        Assert.Equal(0.5625, CDbl(questionRows(0)("qlevel")), 4)
        Assert.Equal(0.6458, CDbl(questionRows(1)("qlevel")), 4)
        Assert.Equal(0.9741, CDbl(questionRows(0)("qr")), 4)
        Assert.Equal(0.9451, CDbl(questionRows(1)("qr")), 4)
        ' o counts the students who scored 0 on the question, and only student 1 did so on 选择.
        Assert.Equal({1L, 0L}, questionRows.Cast(Of DataRow).Select(Function(r) r("o")))
    End Sub

    <Fact>
    Public Sub CancelledPaperEndsTheNewAnalysis()
        Dim start As New main
        start.Show()
        Dim captions = Answer(AddressOf start.Button1.PerformClick, Sub(f) CType(f, theNew).Button2.PerformClick())
        Assert.Equal({"新建试卷分析"}, captions)
        start.Close()
    End Sub

    <Fact>
    Public Sub OpensTheSavedAnalysesAndQuits()
        Dim start As New main
        start.Show()
        Dim captions = Answer(AddressOf start.Button2.PerformClick, Sub(f) CType(f, _select).Button1.PerformClick())
        Assert.Equal({"查询分析结果"}, captions)
        start.Button3.PerformClick()
        Assert.True(start.IsDisposed)
    End Sub
End Class
