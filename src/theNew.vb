''' <summary>
''' A form for entering a test paper: the user types a course name and fills a grid bound to an
''' in-memory table of question names and scores. On save, the input is checked, a paper row is
''' inserted and its pno is read back, then one question row per grid row is inserted under that
''' pno. Load opens the database connection and creates the single shared command before any button
''' can use them. The results are also left in the thePublic module fields no, thename, count, sum,
''' qn and qs.
''' </summary>
Public Class theNew

    Public Sub New()
        MyBase.New()

        'Windows 窗体设计器要求的调用。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    '创建表
    Dim T As New DataTable
    Dim Key(1) As DataColumn
    Dim C As DataColumn
    Dim R As DataRow
    Dim Navigator As BindingManagerBase
    Dim MyCon As System.Data.OleDb.OleDbConnection
    Dim MyCom As OleDb.OleDbCommand
    Dim MyDataAdapter As OleDb.OleDbDataAdapter
    Dim MyDs As DataSet
    Dim CurRowNo As Integer
    Dim AppendRow As Boolean

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MyCon.Close()
        Me.Close()
    End Sub

    Private Sub theNew_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        MyCon.Close()
    End Sub

#Region "创建表"
    Private Sub theNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sql As String

        sql = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\试卷分析\sjfx.MDB"
        ' The connection is opened once here and stays open so that every click reuses MyCom on
        ' it; it is closed by Button2, by the Closed event, or after a successful save.
        MyCon = New System.Data.OleDb.OleDbConnection(sql)
        '打开连接
        MyCon.Open()
        '建立访问SQL的命令
        MyCom = New OleDb.OleDbCommand
        '连接到数据库
        MyCom.Connection = MyCon
        '告诉数据库指令是SQL指令
        MyCom.CommandType = CommandType.Text
        '添加第一列
        C = New DataColumn
        C.DataType = System.Type.GetType("System.String")
        C.ColumnName = "试题名称"
        T.Columns.Add(C)
        ' Key(0) is the question-name column, so the table itself rejects two grid rows with the
        ' same name.
        Key(0) = C
        '添加第二列
        C = New DataColumn
        C.DataType = System.Type.GetType("System.String")
        C.ColumnName = "试题分数"
        T.Columns.Add(C)
        T.PrimaryKey = Key
        DataGrid1.DataSource = T
    End Sub
#End Region


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        thename = TextBox1.Text
        If thename = "" Then
            MessageBox.Show("请输入课程名称", "空值错误")
            Exit Sub
        End If

        If T.Rows.Count = 0 Then
            MessageBox.Show("请输入各试题名称及分数", "操作错误")
            Exit Sub
        End If
        sum = 0
        count = T.Rows.Count
        Try
            For i = 0 To T.Rows.Count - 1
                ' An empty score cell converts to an empty string, which fails the Decimal
                ' conversion and lands in the Catch below. The score is converted before the name
                ' is checked, so a row with both cells blank reports the score message.
                sum = sum + CType(T.Rows(i).Item("试题分数").ToString, Decimal)
                If T.Rows(i).Item("试题名称").ToString = "" Then
                    MessageBox.Show("请将各试题的名称输入完整", "操作错误")
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("请将各试题的分数输入完整", "操作错误")
            Exit Sub
        End Try

        ' For example, scores 30, 30 and 30 give 90, so the user must confirm with Yes before
        ' saving.
        If sum <> 100 Then
            If MessageBox.Show("您输入的总分数是" & sum.ToString & "分，继续操作请选-是-", "操作提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        End If

        ' OleDb binds ? placeholders by position, so only the course name goes in as a parameter,
        ' while count and sum are appended as text.
        Dim sql = "Insert into paper(pname,pcount,psum) values(?," & count.ToString & "," & sum.ToString & ")"
        MyCom.CommandText = sql
        MyCom.Parameters.Clear()
        MyCom.Parameters.AddWithValue("pname", thename)
        Try
            MyCom.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("您要添加的数据中，可能试卷名称过长，或与原有的名称冲突")
            Exit Sub
        End Try

        Dim Sql2 As String
        Sql2 = "Select * From paper where pname=?"
        '告诉数据库指令是SQL指令
        MyCom.CommandType = CommandType.Text
        '设置命令文本
        MyCom.CommandText = Sql2
        MyCom.Parameters.Clear()
        MyCom.Parameters.AddWithValue("pname", thename)
        '创建一个适配器…… 
        MyDataAdapter = New OleDb.OleDbDataAdapter
        '将适配器的数据从MyCom中读取
        MyDataAdapter.SelectCommand = MyCom
        '创建一个数据集，适配器将读取到的数据放入其中
        MyDs = New DataSet
        '用MyDataAdapter填充MyDs数据集，起名为paper
        MyDataAdapter.Fill(MyDs, "paper")
        ' The table was just filled, so the position is 0 and pno comes from the first paper row
        ' with this name.
        Navigator = Me.BindingContext.Item(MyDs, "paper")
        no = CInt(MyDs.Tables("paper").Rows(Navigator.Position).Item("pno"))
        ' Rows are removed from T as they are saved, so this copy is the only full set left for
        ' restoring the grid.
        Dim entered As DataTable = T.Copy()
        i = 1
        ' Each saved row is removed from T. If an insert fails, the paper and the questions saved
        ' so far are deleted again and the grid gets back every question entered.
        While T.Rows.Count <> 0
            ' qn and qs are filled from index 1 onward, leaving index 0 unused.
            qn(i) = T.Rows(0)("试题名称").ToString
            qs(i) = CType(T.Rows(0)("试题分数").ToString, Decimal)
            sql = "Insert into question(pno,qname,qscore) values(" & no.ToString & ",?," & qs(i).ToString & ")"
            MyCom.CommandText = sql
            MyCom.Parameters.Clear()
            MyCom.Parameters.AddWithValue("qname", qn(i))
            Try
                MyCom.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("试题输入数据库时出错！")
                MyCom.CommandText = "Delete From question where pno=?"
                MyCom.Parameters.Clear()
                ' The pno parameter is not cleared, so the paper delete below reuses it.
                MyCom.Parameters.AddWithValue("pno", no)
                MyCom.ExecuteNonQuery()
                MyCom.CommandText = "Delete From paper where pno=?"
                MyCom.ExecuteNonQuery()
                T.Clear()
                ' Clear empties T first so that Merge adds the copied rows back instead of
                ' matching them against leftovers.
                T.Merge(entered)
                Exit Sub
            End Try
            i = i + 1
            T.Rows.RemoveAt(0)
        End While
        ' When the form is shown with ShowDialog, setting DialogResult also closes it.
        Me.DialogResult = DialogResult.OK
        MyCon.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If T.Rows.Count = 0 Then
            MessageBox.Show("已经没有题目可以删除", "操作错误")
            Exit Sub
        End If
        ' CurrentRowIndex is the grid row that has focus, counted in the grid's view of T (sorted
        ' as its header was clicked, and holding the new row while it is being entered).
        T.DefaultView.Delete(DataGrid1.CurrentRowIndex)
    End Sub

End Class

Module thePublic
    Public no As Integer
    Public thename As String
    Public count As Integer
    Public sum As Decimal
    ''' <summary>
    ''' Upper bound 50 gives indexes 0 to 50.
    ''' </summary>
    Public qn(50) As String
    Public qs(50) As Decimal
    Public EE As Decimal
    Public D As Decimal
    Public high As Decimal
    Public low As Decimal
    Public qr(50) As Double
    Public o(50) As Integer
    Public p3, p4, p5, p6, p7, p8, p9 As Integer
    Public flag As Boolean
    Public ccount As Integer
    Public level(50) As Decimal
End Module
