''' <summary>
''' Fills thePublic by hand as an analysis leaves it and opens result directly. It checks the
''' wording given to each question, the student count, the chart button and how change rounds.
''' </summary>
Public Class ResultTests
    Inherits DatabaseTest

    <Fact>
    Public Sub WordsEachQuestionsDifficultyAndDiscrimination()
        thePublic.flag = True
        thePublic.thename = "期中" : thePublic.count = 5 : thePublic.sum = 100
        thePublic.p3 = 1 : thePublic.p4 = 0 : thePublic.p5 = 2 : thePublic.p6 = 0 : thePublic.p7 = 3 : thePublic.p8 = 0 : thePublic.p9 = 1
        ' The test values come in close pairs, 0.14 beside 0.15 and 0.18 beside 0.19, and each
        ' pair falls on both sides of a change of wording.
        Dim levels = {0.14D, 0.15D, 0.75D, 0.85D, 0.86D}
        Dim discriminations = {0.18, 0.19, 0.29, 0.39, 0.5}
        For i = 1 To 5
            thePublic.qn(i) = "第" & i & "题" : thePublic.qs(i) = 20 : thePublic.o(i) = 0
            thePublic.level(i) = levels(i - 1) : thePublic.qr(i) = discriminations(i - 1)
        Next
        Dim form As New result
        form.Show()
        Dim rows = CType(form.DataGrid1.DataSource, DataTable).Rows.Cast(Of DataRow)()
        Assert.Equal({"难", "偏难", "正常", "偏易", "容易"}, rows.Select(Function(r) r("难度说明")))
        Assert.Equal({"应该淘汰", "需要修改", "良好", "优秀", "优秀"}, rows.Select(Function(r) r("区分说明")))
        ' 7 is the sum of the band counts p3 to p9: 1+0+2+0+3+0+1.
        Assert.Equal("总人数：7 人", form.Label18.Text)

        Dim chart As Form = Nothing
        Answer(AddressOf form.Button2.PerformClick,
               Sub(f)
                   chart = f
                   f.Close()
               End Sub)
        Assert.IsType(Of scorepict)(chart)
        form.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub ChangeKeepsAtMostTwoDecimals()
        ' Values are rounded to two decimals and trailing zeros are dropped. So 0.125 gives 0.12,
        ' 2.996 gives 3, and −0.001 gives 0 rather than −0.
        Assert.Equal({"0", "5", "3.46", "0.05", "0.12", "3", "-0.46", "0"},
                     {0D, 5D, 3.456D, 0.05D, 0.125D, 2.996D, -0.456D, -0.001D}.Select(AddressOf New result().change))
    End Sub
End Class
