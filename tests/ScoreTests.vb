''' <summary>
''' Opens score on a two-question paper set up in thePublic and types students into its grid. It
''' checks the totals, the analysis values left in thePublic, the checks that stop an analysis, row
''' deletion, and the prompt before closing. Button4 totals each row, Button2 analyses and sets OK,
''' Button1 deletes the focused row, and Button3 asks before closing.
''' </summary>
Public Class ScoreTests
    ' A paper as theNew leaves it: two questions of 40 and 60 marks.
    Private Function Marks(ByVal ParamArray students()() As String) As score
        ' Questions sit at indices 1 and 2, so a student row holds 学号, one mark per question, and
        ' then 总分.
        thePublic.thename = "期中"
        thePublic.count = 2
        thePublic.sum = 100
        thePublic.qn(1) = "选择" : thePublic.qs(1) = 40
        thePublic.qn(2) = "解答" : thePublic.qs(2) = 60
        Dim form As New score
        form.Show()
        For Each student In students
            CType(form.DataGrid1.DataSource, DataTable).Rows.Add(student)
        Next
        Return form
    End Function

    <Fact>
    Public Sub TotalsAndAnalysesTheMarks()
        ' The totals 39 through 100 put exactly one student in each band: 39 in p3, 40 in p4 and
        ' 100 in p9.
        Dim form = Marks({"1", "0", "39"}, {"2", "10", "30"}, {"3", "20", "35"}, {"4", "25", "40"},
                         {"5", "30", "49"}, {"6", "35", "45"}, {"7", "40", "60"})
        form.Button4.PerformClick()
        Assert.Equal({"39", "40", "55", "65", "79", "80", "100"},
                     CType(form.DataGrid1.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("总分")))
        form.Button2.PerformClick()
        Assert.Equal(DialogResult.OK, form.DialogResult)
        ' The mean is 458/7 = 65.4286. level(1) is (0+10+20+25+30+35+40)/7/40 = 0.5714, and
        ' level(2) is 298/7/60 = 0.7095.
        Assert.Equal(65.4286, CDbl(thePublic.EE), 4)
        Assert.Equal(20.8591, CDbl(thePublic.D), 4)
        Assert.Equal(100D, thePublic.high)
        Assert.Equal(39D, thePublic.low)
        Assert.Equal({1, 1, 1, 1, 1, 1, 1}, {thePublic.p3, thePublic.p4, thePublic.p5, thePublic.p6, thePublic.p7, thePublic.p8, thePublic.p9})
        Assert.Equal(0.5714, CDbl(thePublic.level(1)), 4)
        Assert.Equal(0.7095, CDbl(thePublic.level(2)), 4)
        Assert.Equal(0.9582, thePublic.qr(1), 4)
        Assert.Equal(0.9129, thePublic.qr(2), 4)
        ' o(1) is 1 for the single 0 scored on the first question.
        Assert.Equal({1, 0}, {thePublic.o(1), thePublic.o(2)})
    End Sub

    <Fact>
    Public Sub AnalysisNeedsStudentsWithEveryTotalAndMark()
        Dim form = Marks({"1", "20", "30"})
        ' A row with no total is refused with 操作错误, and so is the empty grid below. A total beside
        ' a blank mark gives 输入错误 instead. None of these refusals sets DialogResult.
        Assert.Equal({"操作错误"}, Answer(AddressOf form.Button2.PerformClick, Reply(DialogResult.OK)))
        ' A total typed in, as the prompt allows, beside a blank mark.
        Dim students = CType(form.DataGrid1.DataSource, DataTable)
        students.Rows(0)("总分") = "50" : students.Rows(0)("解答") = ""
        Assert.Equal({"输入错误"}, Answer(AddressOf form.Button2.PerformClick, Reply(DialogResult.OK)))
        students.Clear()
        Assert.Equal({"操作错误"}, Answer(AddressOf form.Button2.PerformClick, Reply(DialogResult.OK)))
        Assert.Equal(DialogResult.None, form.DialogResult)
    End Sub

    <Fact>
    Public Sub TotalsStopAtAMarkThatIsNoNumber()
        Dim form = Marks({"1", "20", "30"}, {"2", "二十", "30"}, {"3", "10", "10"})
        ' Totalling stops at student 2's 二十. Student 1 already has 50, and the bad row and every
        ' row after it stay blank.
        Assert.Equal({"输入错误"}, Answer(AddressOf form.Button4.PerformClick, Reply(DialogResult.OK)))
        Assert.Equal({"50", "", ""}, CType(form.DataGrid1.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("总分").ToString))
        CType(form.DataGrid1.DataSource, DataTable).Clear()
        Assert.Equal({"操作错误"}, Answer(AddressOf form.Button4.PerformClick, Reply(DialogResult.OK)))
    End Sub

    <Fact>
    Public Sub DiscriminationKeepsItsSignAndIsZeroWithoutSpread()
        ' Here the totals are typed in directly and Button4 is not used. Against totals 40 and 60,
        ' the marks 40, 0 fall as the total rises, giving −1, while 0, 60 rise with it, giving 1.
        ' The marks 40, 40 have no spread, so qr is 0.
        Marks({"1", "40", "0", "40"}, {"2", "0", "60", "60"}).Button2.PerformClick()
        Assert.Equal(-1, thePublic.qr(1), 4)
        Assert.Equal(1, thePublic.qr(2), 4)
        Marks({"1", "40", "30", "70"}, {"2", "40", "50", "90"}).Button2.PerformClick()
        Assert.Equal(0.0, thePublic.qr(1))
    End Sub

    <Fact>
    Public Sub DeleteRowRemovesTheFocusedRow()
        Dim form = Marks({"1", "20", "30"}, {"2", "10", "30"}, {"3", "10", "10"})
        Dim students = CType(form.DataGrid1.DataSource, DataTable)
        form.DataGrid1.CurrentRowIndex = 1
        form.Button1.PerformClick()
        Assert.Equal({"1", "3"}, students.Rows.Cast(Of DataRow).Select(Function(r) r("学号")))
        ' Sorted by a header, grid row 0 is student 3; deleting on the new row keeps the rest.
        students.DefaultView.Sort = "学号 DESC"
        form.DataGrid1.CurrentRowIndex = 0
        form.Button1.PerformClick()
        form.DataGrid1.CurrentRowIndex = 1
        form.Button1.PerformClick()
        Assert.Equal({"1"}, students.Rows.Cast(Of DataRow).Select(Function(r) r("学号")))
    End Sub

    <Fact>
    Public Sub CloseAsksFirst()
        Dim form = Marks()
        ' No leaves the form shown, while Yes closes it; because it was shown without a dialog,
        ' closing also disposes it.
        Assert.Equal({"操作提示"}, Answer(AddressOf form.Button3.PerformClick, Reply(DialogResult.No)))
        Assert.True(form.Visible)
        Assert.Equal({"操作提示"}, Answer(AddressOf form.Button3.PerformClick, Reply(DialogResult.Yes)))
        Assert.True(form.IsDisposed)
    End Sub
End Class
