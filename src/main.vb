''' <summary>
''' The main window: starts a new analysis (theNew, then score, then result), opens the saved
''' analyses (_select), or quits.
''' </summary>
Public Class main

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    '新建试卷分析
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' result writes a new analysis back only while flag is False.
        thePublic.flag = False
        Dim formnew As New theNew
        If formnew.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim formscore As New score
        If formscore.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim formresult As New result
        formresult.ShowDialog()
    End Sub

    '查询分析结果
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim formselect As New _select
        formselect.ShowDialog()
    End Sub

    '退出
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
