''' <summary>
''' Opens _select against a database that its first opening builds, filled with two papers by direct
''' SQL. It checks the list, the stored-analysis view, and both delete buttons with their Yes/No
''' prompts.
''' </summary>
Public Class SelectTests
    Inherits DatabaseTest

    Private Function Open() As _select
        Dim form As New _select
        form.Show()
        Return form
    End Function

    ' The first opening makes the empty database; two saved papers go in before the second.
    Private Function Saved() As _select
        ' Button1 closes the first window, so the second one loads with the rows inserted below.
        Open().Button1.PerformClick()
        Query("insert into paper(pname,pcount,psum) values('期末',1,100)")
        Query("insert into paper(pname,pcount,psum,E,D,phigh,plow,p3,p4,p5,p6,p7,p8,p9) values('期中',2,100,61.25,24.08,95,30,1,0,1,0,1,0,1)")
        ' The question columns run pno, qname, qscore, qlevel, qr, o. pno 1 and 2 are the two
        ' papers in the order they were inserted.
        Query("insert into question values(1,'作文',100,0,0,0)")
        Query("insert into question values(2,'选择',40,0.5625,0.97,1)")
        Query("insert into question values(2,'解答',60,0.1,0.2,0)")
        Return Open()
    End Function

    Private Function Names(ByVal sql As String) As IEnumerable(Of Object)
        Return Query(sql).Rows.Cast(Of DataRow)().Select(Function(r) r(0))
    End Function

    <Fact>
    Public Sub EmptyDatabaseListsNothing()
        Dim form = Open()
        Assert.Empty(form.ListBox1.Items)
        ' With no papers, Button2 to Button4 start disabled.
        Assert.False(form.Button2.Enabled OrElse form.Button3.Enabled OrElse form.Button4.Enabled)
    End Sub

    <Fact>
    Public Sub ShowsTheChosenPapersStoredAnalysis()
        Dim form = Saved()
        Assert.Equal({"期末", "期中"}, form.ListBox1.Items.Cast(Of String)())
        form.ListBox1.SelectedIndex = 1
        Dim questions = Query("select * from question")
        ' Cleared so that the checks below show that opening a stored analysis sets flag, and that
        ' result then leaves the question rows untouched.
        thePublic.flag = False
        Dim labels As String() = Nothing
        Dim rows As DataRow() = Nothing
        Answer(AddressOf form.Button3.PerformClick,
               Sub(f)
                   Dim shown = CType(f, result)
                   labels = {shown.Label19.Text, shown.Label13.Text, shown.Label10.Text, shown.Label18.Text}
                   rows = CType(shown.DataGrid1.DataSource, DataTable).Rows.Cast(Of DataRow)().ToArray()
                   shown.Button1.PerformClick()
               End Sub)
        ' The 4 students are the sum of the stored band counts: 1+0+1+0+1+0+1.
        Assert.Equal({"期中", "平均分：61.25 分", "最高分：95 分", "总人数：4 人"}, labels)
        Assert.Equal({"选择", "解答"}, rows.Select(Function(r) r("名称")))
        ' A qlevel of 0.5625 reads 正常 and 0.1 reads 难. A qr of 0.97 reads 优秀 and 0.2 reads 需要修改.
        ' An o of 1 gives "1 人得0分".
        Assert.Equal({"正常", "难"}, rows.Select(Function(r) r("难度说明")))
        Assert.Equal({"优秀", "需要修改"}, rows.Select(Function(r) r("区分说明")))
        Assert.Equal({"1 人得0分", "0 人得0分"}, rows.Select(Function(r) r("未及率")))
        Assert.True(thePublic.flag)
        Assert.Equal(questions.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(",", r.ItemArray)),
                     Query("select * from question").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(",", r.ItemArray)))
    End Sub

    <Fact>
    Public Sub DeletesOnePaperWithItsQuestionsAfterAsking()
        Dim form = Saved()
        form.ListBox1.SelectedIndex = 1
        Assert.Equal({"操作提示"}, Answer(AddressOf form.Button4.PerformClick, Reply(DialogResult.No)))
        Assert.Equal(2, Query("select * from paper").Rows.Count)
        ' Yes removes 期中 from the list and from the database, along with its two questions, and
        ' leaves 期末's 作文.
        Answer(AddressOf form.Button4.PerformClick, Reply(DialogResult.Yes))
        Assert.Equal({"期末"}, form.ListBox1.Items.Cast(Of String)())
        Assert.Equal({"期末"}, Names("select pname from paper"))
        Assert.Equal({"作文"}, Names("select qname from question"))
    End Sub

    <Fact>
    Public Sub DeletesAllAfterAsking()
        Dim form = Saved()
        Assert.Equal({"操作提示"}, Answer(AddressOf form.Button2.PerformClick, Reply(DialogResult.No)))
        Assert.Equal(2, Query("select * from paper").Rows.Count)
        Answer(AddressOf form.Button2.PerformClick, Reply(DialogResult.Yes))
        Assert.Empty(form.ListBox1.Items)
        ' union all lists any pno left in either table, so an empty result means both tables are
        ' cleared.
        Assert.Empty(Names("select pno from paper union all select pno from question"))
        Assert.False(form.Button2.Enabled OrElse form.Button3.Enabled OrElse form.Button4.Enabled)
    End Sub
End Class
