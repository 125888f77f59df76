''' <summary>
''' Opens theNew with a paper name and question rows typed into its grid, then clicks save (Button1)
''' or delete-row (Button3). It checks the messages shown and what reached the paper and question
''' tables. Showing the form runs its load, which opens the connection and so creates the database
''' that Query reads.
''' </summary>
Public Class TheNewTests
    Inherits DatabaseTest

    Private Function Paper(ByVal name As String, ByVal ParamArray questions()() As String) As theNew
        Dim form As New theNew
        form.Show()
        form.TextBox1.Text = name
        For Each question In questions
            CType(form.DataGrid1.DataSource, DataTable).Rows.Add(question)
        Next
        Return form
    End Function

    <Fact>
    Public Sub EmptyPaperNameSavesNothing()
        Dim form = Paper("", {"一", "100"})
        ' The name is checked before the questions, so a complete question still saves nothing.
        Assert.Equal({"空值错误"}, Answer(AddressOf form.Button1.PerformClick, Reply(DialogResult.OK)))
        Assert.Equal(0, Query("select * from paper").Rows.Count)
    End Sub

    <Fact>
    Public Sub IncompleteQuestionsSaveNothing()
        Dim form = Paper("期中")
        ' No rows, a blank score and a blank name each stop with 操作错误. The blank score throws
        ' while summing, and the blank name is caught by the check on each row.
        Assert.Equal({"操作错误"}, Answer(AddressOf form.Button1.PerformClick, Reply(DialogResult.OK)))
        form = Paper("期中", {"一", "60"}, {"二", ""})
        Assert.Equal({"操作错误"}, Answer(AddressOf form.Button1.PerformClick, Reply(DialogResult.OK)))
        form = Paper("期中", {"一", "60"}, {"", "40"})
        Assert.Equal({"操作错误"}, Answer(AddressOf form.Button1.PerformClick, Reply(DialogResult.OK)))
        Assert.Equal(0, Query("select * from paper").Rows.Count)
    End Sub

    <Fact>
    Public Sub TotalOtherThan100AsksFirst()
        Dim form = Paper("期中", {"一", "40"}, {"二", "50"})
        ' 40 + 50 = 90, not 100, so saving asks first, and No leaves the table empty.
        Assert.Equal({"操作提示"}, Answer(AddressOf form.Button1.PerformClick, Reply(DialogResult.No)))
        Assert.Equal(0, Query("select * from paper").Rows.Count)
        Assert.Equal({"操作提示"}, Answer(AddressOf form.Button1.PerformClick, Reply(DialogResult.Yes)))
        Assert.Equal(90.0, CDbl(Query("select psum from paper").Rows(0)(0)))
        Assert.Equal(2, Query("select * from question").Rows.Count)
    End Sub

    <Fact>
    Public Sub SavedNameIsNotSavedTwice()
        Paper("期中", {"一", "100"}).Button1.PerformClick()
        Dim again = Paper("期中", {"一", "50"}, {"二", "50"})
        ' The second insert into paper fails on the repeated name. Only its one message shows, and
        ' no question of the second paper is saved.
        Assert.Single(Answer(AddressOf again.Button1.PerformClick, Reply(DialogResult.OK)))
        Assert.Equal(1, Query("select * from paper").Rows.Count)
        Assert.Equal(1, Query("select * from question").Rows.Count)
        Assert.Equal(DialogResult.None, again.DialogResult)
    End Sub

    <Fact>
    Public Sub FailedQuestionSavesNothingAndKeepsTheGrid()
        Dim form = Paper("期中", {"一", "50"}, {"二", "50"})
        ' The trigger aborts only the insert of 二, which comes after 一 has been saved.
        Query("create trigger refuse before insert on question when new.qname = '二' begin select raise(abort, 'refused'); end")
        Assert.Single(Answer(AddressOf form.Button1.PerformClick, Reply(DialogResult.OK)))
        ' The rollback deletes 一 and the paper row, and the grid gets both questions back from the
        ' copy made before saving.
        Assert.Equal(0, Query("select pno from paper union all select pno from question").Rows.Count)
        Assert.Equal({"一", "二"}, CType(form.DataGrid1.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("试题名称")))
        Query("drop trigger refuse")
        ' With the trigger gone, the same grid saves under the same name, because the failed paper
        ' row was deleted.
        form.Button1.PerformClick()
        Assert.Equal(DialogResult.OK, form.DialogResult)
        Assert.Equal(2, Query("select * from question").Rows.Count)
    End Sub

    <Fact>
    Public Sub DeleteRowRemovesTheFocusedRow()
        Dim form = Paper("期中", {"一", "30"}, {"二", "30"}, {"三", "40"})
        form.DataGrid1.CurrentRowIndex = 1
        form.Button3.PerformClick()
        Dim questions = CType(form.DataGrid1.DataSource, DataTable)
        Assert.Equal({"一", "三"}, questions.Rows.Cast(Of DataRow).Select(Function(r) r("试题名称")))
        ' Sorted by a header, grid row 0 is 三; deleting on the new row keeps the rest.
        questions.DefaultView.Sort = "试题分数 DESC"
        form.DataGrid1.CurrentRowIndex = 0
        form.Button3.PerformClick()
        form.DataGrid1.CurrentRowIndex = 1
        form.Button3.PerformClick()
        Assert.Equal({"一"}, questions.Rows.Cast(Of DataRow).Select(Function(r) r("试题名称")))
        questions.Clear()
        ' An empty grid gives 操作错误 instead of deleting anything.
        Assert.Equal({"操作错误"}, Answer(AddressOf form.Button3.PerformClick, Reply(DialogResult.OK)))
    End Sub
End Class
