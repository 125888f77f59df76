' Lists the papers stored in an Access database file and lets the user open the analysis of one,
' delete one, or delete all of them. The load handler opens one OleDb connection and one command,
' and every button reuses both, changing only CommandText and parameters, so the connection stays
' open until the form closes. Each handler fills a fresh DataSet and walks its rows through a
' BindingManagerBase position rather than indexing rows directly. Querying copies the chosen
' paper's row into thename, no, count and related variables, and its question rows into the qn,
' qs, level, qr and o arrays, then sets flag and shows the result form as a dialog.
Option Strict Off
Option Explicit On
Public Class _select

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    '定义一些变量
    Dim Navigator As BindingManagerBase
    ''' <summary>
    ''' MyCon is opened once in Load and shared with MyCom for the life of the form; it is closed by
    ''' Button1 and again by the Closed handler.
    ''' </summary>
    Dim MyCon As System.Data.OleDb.OleDbConnection
    Dim MyCom As System.Data.OleDb.OleDbCommand
    Dim MyDataAdapter As System.Data.OleDb.OleDbDataAdapter
    Dim MyDs As DataSet

    Private Sub _select_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cs As String

        cs = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & "C:\试卷分析\sjfx.MDB"
        MyCon = New System.Data.OleDb.OleDbConnection(cs)
        MyCon.Open()

        Dim i As Integer
        MyCom = New System.Data.OleDb.OleDbCommand
        MyCom.Connection = MyCon
        MyCom.CommandType = CommandType.Text
        MyCom.CommandText = "select * from paper"

        MyDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        MyDataAdapter.SelectCommand = MyCom
        MyDs = New DataSet()
        MyDataAdapter.Fill(MyDs, "paper")
        ' A new DataSet gives a new binding manager starting at position 0. The loop reads the row
        ' at Position and then advances, so for three rows it reads positions 0, 1 and 2; the last
        ' increment leaves Position at the last index.
        Navigator = Me.BindingContext(MyDs, "paper")
        ListBox1.Items.Clear()
        For i = 1 To Navigator.Count
            ListBox1.Items.Add(MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("pname").ToString)
            Navigator.Position += 1
        Next
        If ListBox1.Items.Count = 0 Then
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
        Else
            ' Selecting the first item keeps SelectedIndex valid, which Button3 and Button4 rely
            ' on when they read the selected name.
            ListBox1.SelectedIndex = 0
        End If
        ToolTip1.SetToolTip(ListBox1, "先选择一个试卷名字，再按[查询]按钮，可显示该试卷的分析结果")
    End Sub


    '关闭窗口
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closing here and again in _select_Closed causes no error, because OleDbConnection.Close
        ' does nothing on a connection that is already closed.
        MyCon.Close()
        Me.Close()
    End Sub

    Private Sub _select_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        MyCon.Close()
    End Sub
    '查询分析结果
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MyCom.CommandText = "select * from paper"

        MyDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        MyDataAdapter.SelectCommand = MyCom
        MyDs = New DataSet()
        MyDataAdapter.Fill(MyDs, "paper")
        Navigator = Me.BindingContext(MyDs, "paper")

        Dim i As Integer

        ' With Option Strict Off, the Object taken from Items is converted to thename implicitly.
        thename = ListBox1.Items.Item(ListBox1.SelectedIndex)

        '先读paper表
        For i = 1 To Navigator.Count
            ' The first row whose pname equals thename is used, and Exit For stops the scan, so
            ' later rows with the same name are ignored.
            If MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("pname").ToString = thename Then
                no = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("pno").ToString
                count = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("pcount").ToString
                sum = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("psum").ToString
                EE = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("E").ToString
                D = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("D").ToString
                high = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("phigh").ToString
                low = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("plow").ToString
                p3 = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("p3").ToString
                p4 = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("p4").ToString
                p5 = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("p5").ToString
                p6 = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("p6").ToString
                p7 = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("p7").ToString
                p8 = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("p8").ToString
                p9 = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("p9").ToString
                Exit For
            End If
            Navigator.Position += 1
        Next

        ' The same command is reused for the question table; the paper's pno links the two tables
        ' and is compared as text.
        MyCom.CommandText = "select * from question"

        MyDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        MyDataAdapter.SelectCommand = MyCom
        MyDs = New DataSet()
        MyDataAdapter.Fill(MyDs, "question")
        Navigator = Me.BindingContext(MyDs, "question")


        '再读question表
        Dim j As Integer
        ' j starts at 1, so the arrays are filled from index 1. A paper with four questions fills
        ' indices 1 through 4 and leaves j at 5.
        j = 1
        For i = 1 To Navigator.Count
            If MyDs.Tables("question").Rows.Item(Navigator.Position).Item("pno").ToString = no.ToString Then
                qn(j) = MyDs.Tables("question").Rows.Item(Navigator.Position).Item("qname").ToString
                qs(j) = MyDs.Tables("question").Rows.Item(Navigator.Position).Item("qscore").ToString
                level(j) = MyDs.Tables("question").Rows.Item(Navigator.Position).Item("qlevel").ToString
                qr(j) = MyDs.Tables("question").Rows.Item(Navigator.Position).Item("qr").ToString
                o(j) = MyDs.Tables("question").Rows.Item(Navigator.Position).Item("o").ToString
                j = j + 1
            End If
            Navigator.Position += 1
        Next

        ' flag is set just before the dialog opens; ShowDialog blocks until the result form is
        ' closed.
        flag = True
        Dim formresult As New result
        formresult.ShowDialog()

    End Sub

    '删除某个试卷的分析信息
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        thename = ListBox1.Items.Item(ListBox1.SelectedIndex)
        Dim x As DialogResult = MessageBox.Show("确实要删除试卷—" & thename & "—的分析信息吗？", "操作提示", MessageBoxButtons.YesNo)
        If x = DialogResult.No Then Exit Sub
        Dim i As Integer
        '读试卷表
        MyCom.CommandText = "select * from paper"

        MyDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        MyDataAdapter.SelectCommand = MyCom
        MyDs = New DataSet()
        MyDataAdapter.Fill(MyDs, "paper")
        Navigator = Me.BindingContext(MyDs, "paper")
        For i = 1 To Navigator.Count
            If MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("pname").ToString = thename Then
                no = MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("pno").ToString
                Exit For
            End If
            Navigator.Position += 1
        Next

        '先删除问题表
        MyCom.CommandText = "Delete From question where pno=" & no.ToString
        Try
            MyCom.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("数据删除不成功")
            Exit Sub
        End Try

        '再删除试卷表
        MyCom.CommandText = "Delete From paper where pname=?"
        MyCom.Parameters.Clear()
        MyCom.Parameters.AddWithValue("pname", thename)
        Try
            MyCom.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("数据删除不成功")
            Exit Sub
        Finally
            ' Clearing in Finally stops the parameter from attaching to later commands on the
            ' shared MyCom, including the select below.
            MyCom.Parameters.Clear()
        End Try

        '刷新试卷库
        MyCom.CommandText = "select * from paper"

        MyDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        MyDataAdapter.SelectCommand = MyCom
        MyDs = New DataSet()
        MyDataAdapter.Fill(MyDs, "paper")
        Navigator = Me.BindingContext(MyDs, "paper")

        ' The list is rebuilt from the refreshed table. If the last paper was deleted, the action
        ' buttons are disabled so that Button3 and Button4 cannot read SelectedIndex -1.
        ListBox1.Items.Clear()
        For i = 1 To Navigator.Count
            ListBox1.Items.Add(MyDs.Tables("paper").Rows.Item(Navigator.Position).Item("pname").ToString)
            Navigator.Position += 1
        Next

        If ListBox1.Items.Count = 0 Then
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
        Else
            ListBox1.SelectedIndex = 0
        End If

    End Sub

    '全部删除
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim x As DialogResult
        x = MessageBox.Show("确实要删除全部试卷的分析信息吗？", "操作提示", MessageBoxButtons.YesNo)
        If x = DialogResult.No Then
            Exit Sub
        Else
            '先删除问题表
            MyCom.CommandText = "Delete From question"
            Try
                MyCom.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("数据删除不成功")
                Exit Sub
            End Try

            '再删除试卷表
            MyCom.CommandText = "Delete From paper"
            Try
                MyCom.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("数据删除不成功")
                Exit Sub
            End Try
            ' No reload is needed because both tables are now empty.
            ListBox1.Items.Clear()
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
        End If
    End Sub
End Class
