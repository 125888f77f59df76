' Shows a test paper's analysis results. On load it copies the summary statistics held in
' thePublic into labels and builds an in-memory table with one row per question, rating each for
' difficulty and discrimination, then binds that table to the grid. Unless thePublic.flag is True,
' it also writes each question's figures and the paper's totals back to a Jet database. It uses
' one OleDb connection that is opened in Load and closed when the form closes. The change function
' formats the fractional figures for display.
Option Strict Off
Option Explicit On 
Imports System
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data.OleDb
Public Class result
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Table built in Load and shown in DataGrid1; all seven columns hold strings, so numbers are
    ''' stored already formatted.
    ''' </summary>
    Dim T As New DataTable
    Dim Key(1) As DataColumn
    Dim C As DataColumn
    Dim R As DataRow
    Dim Navigator As BindingManagerBase
    Dim MyCon As OleDbConnection
    Dim MyCom As OleDbCommand
    Dim MyDataAdapter As OleDbDataAdapter
    Dim MyDs As DataSet
    Dim CurRowNo As Integer
    Dim AppendRow As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Formats a value with at most two decimals, e.g. 3.456 gives "3.46" and 0.05 gives "0.05". A
    ''' fraction that rounds to 100 carries into the integer part, so 2.996 gives "3". A negative value
    ''' keeps its sign, so -0.456 gives "-0.46".
    ''' </summary>
    Function change(ByVal value As Decimal) As String
Dim whole As Integer
Dim formatted As String
formatted = ""
If value = 0 Then
  Return "0"
End If
If value < 0 Then
   formatted = change(-value)
   If formatted <> "0" Then formatted = "-" & formatted
   Return formatted
End If
If value >= 1 Then
   ' Int floors the value, and the value is positive here, so 3.456 splits into whole 3 and
   ' fraction 0.456.
   whole = Int(value)
   value = value - whole
   formatted = whole.ToString
Else
   formatted = "0"
End If
If value > 0 Then
   value = value * 100
   ' Convert.ToInt32 on a Decimal rounds half to even, so 0.125 becomes 12.5 and then 12, giving
   ' "0.12", while 0.135 gives 14.
   value = Convert.ToInt32(value)
   If value >= 100 Then
      Return (whole + 1).ToString
   ElseIf value >= 10 Then
      Return formatted & "." & value.ToString
   ElseIf value > 0 Then
      ' A one-digit hundredth needs a padding zero, so 0.07 becomes "0.07" rather than "0.7".
      Return formatted & "." & "0" & value.ToString
   Else
      Return formatted
  End If
Else
   Return formatted
End If
    End Function

    Private Sub result_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '对基本数据和统计数据的赋值
Label19.Text = thePublic.thename
Label2.Text = "试题数目：" & thePublic.count.ToString & " 道"
Label3.Text = "卷面总分：" & thePublic.sum.ToString & " 分"
Label13.Text = "平均分：" & change(thePublic.EE) & " 分"
Label17.Text = "方  差：" & change(thePublic.D)
Label10.Text = "最高分：" & thePublic.high.ToString & " 分"
Label9.Text = "最低分：" & thePublic.low.ToString & " 分"
Label6.Text = "40分以下：" & thePublic.p3.ToString & " 人"
Label7.Text = "40-49分：" & thePublic.p4.ToString & " 人"
Label8.Text = "50-59分：" & thePublic.p5.ToString & " 人"
Label12.Text = "60-69分：" & thePublic.p6.ToString & " 人"
Label14.Text = "70-79分：" & thePublic.p7.ToString & " 人"
Label15.Text = "80-89分：" & thePublic.p8.ToString & " 人"
Label16.Text = "90分以上：" & thePublic.p9.ToString & " 人"
' The total head count is the sum of the seven score bands, so it covers only students counted in
' a band.
thePublic.ccount = thePublic.p3 + thePublic.p4 + thePublic.p5 + thePublic.p6 + thePublic.p7 + thePublic.p8 + thePublic.p9
Label18.Text = "总人数：" & thePublic.ccount.ToString & " 人"

Dim i As Integer

  '参数设置 
  Dim constr As String
  constr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\试卷分析\sjfx.MDB"
  '创建连接对象
  MyCon = New OleDbConnection(constr)
  '打开数据库
  MyCon.Open()
 

  ' One command object serves every update in Load; its parameters are cleared before each use.
  MyCom = New OleDbCommand
  '定义命令连接
  MyCom.Connection = MyCon
  '操作方式：SQL语句
  MyCom.CommandType = CommandType.Text
  '给T表定义列
'1、生成DataColumn的实例 
  C = New DataColumn()
  '2、设置其DataType属性
  C.DataType = System.Type.GetType("System.String")
  '3、设置其ColumnName属性
  C.ColumnName = "名称"
  '4、将该DataColumn添加到DataColumns集合中
  T.Columns.Add(C)

Key(0) = C

  C = New DataColumn()
  C.DataType = System.Type.GetType("System.String")
  C.ColumnName = "分数"
  T.Columns.Add(C)


  C = New DataColumn()
  C.DataType = System.Type.GetType("System.String")
  C.ColumnName = "难度"
  T.Columns.Add(C)

  C = New DataColumn()
  C.DataType = System.Type.GetType("System.String")
  C.ColumnName = "难度说明"
  T.Columns.Add(C)

  C = New DataColumn()
  C.DataType = System.Type.GetType("System.String")
  C.ColumnName = "区分度"
  T.Columns.Add(C)

  C = New DataColumn()
  C.DataType = System.Type.GetType("System.String")
  C.ColumnName = "区分说明"
  T.Columns.Add(C)

  C = New DataColumn()
  C.DataType = System.Type.GetType("System.String")
  C.ColumnName = "未及率"
  T.Columns.Add(C)

' The name column is the key, so a repeated question name makes Rows.Add throw, and the outer
' Catch then silently ends the loop for the remaining questions.
T.PrimaryKey = Key


Try


  ' The per-question arrays are read from index 1 through count.
  For i = 1 To thePublic.count
     '生成一个新行
 R = T.NewRow()
 '给新行的各列赋值
 R.Item("名称") = thePublic.qn(i)
 R.Item("分数") = thePublic.qs(i).ToString
 R.Item("难度") = change(thePublic.level(i))
' Difficulty bands: below 0.15, below 0.25, up to 0.75, up to 0.85, then above. A level of exactly
' 0.25 therefore lands in 正常, and 0.8 lands in 偏易.
If Convert.ToDouble(thePublic.level(i)) < 0.15 Then
   R.Item("难度说明") = "难"
ElseIf Convert.ToDouble(thePublic.level(i)) < 0.25 Then
      R.Item("难度说明") = "偏难"
  ElseIf Convert.ToDouble(thePublic.level(i)) <= 0.75 Then
        R.Item("难度说明") = "正常"
    ElseIf Convert.ToDouble(thePublic.level(i)) <= 0.85 Then
          R.Item("难度说明") = "偏易"
      Else
            R.Item("难度说明") = "容易"
End If
 R.Item("区分度") = change(thePublic.qr(i))
      ' Discrimination bands split at 0.19, 0.29 and 0.39; for example, exactly 0.29 falls through
      ' to the inner test and gives 良好.
      If thePublic.qr(i) < 0.19 Then
           R.Item("区分说明") = "应该淘汰"
      ElseIf thePublic.qr(i) < 0.29 Then
           R.Item("区分说明") = "需要修改"
      Else
          If thePublic.qr(i) < 0.39 Then
              R.Item("区分说明") = "良好"
          Else
              R.Item("区分说明") = "优秀"
          End If
     End If
 R.Item("未及率") = thePublic.o(i).ToString & " 人得0分"
 T.Rows.Add(R)
 ' When flag is True, the results are only displayed and nothing is written to the database.
 If thePublic.flag = False Then
 Try
 Dim st As String
 st = "Update question Set qlevel=" & thePublic.level(i).ToString
 st = st & ",qr=" & thePublic.qr(i).ToString
 st = st & ",o=" & thePublic.o(i).ToString
 ' The numbers are concatenated into the SQL text, while the question name is bound to the ?
 ' placeholder. OleDb matches placeholders by position, so the parameter name is not used for
 ' binding. A failed update shows a message and the loop goes on to the next question.
 MyCom.CommandText = st & " where qname= ? and pno=" & thePublic.no.ToString
 MyCom.Parameters.Clear()
 ' Concatenating "" turns a Nothing name into an empty string for the parameter.
 MyCom.Parameters.AddWithValue("@qname", thePublic.qn(i) & "")
  MyCom.ExecuteNonQuery()
 Catch ex As Exception
  MsgBox("向问题数据表中添加分析数据时失败")
 End Try
    End If
 Next i
Catch ex As Exception

End Try
DataGrid1.DataSource = T
   ' The paper-level totals are written once, after all the questions, and matched by paper name.
   If thePublic.flag = False Then
Dim st As String
 st = "Update paper Set E=" & thePublic.EE.ToString
 st = st & ",D=" & thePublic.D.ToString
 st = st & ",phigh=" & thePublic.high.ToString
 st = st & ",plow=" & thePublic.low.ToString
 st = st & ",p3=" & thePublic.p3.ToString
 st = st & ",p4=" & thePublic.p4.ToString
 st = st & ",p5=" & thePublic.p5.ToString
 st = st & ",p6=" & thePublic.p6.ToString
  st = st & ",p7=" & thePublic.p7.ToString
 st = st & ",p8=" & thePublic.p8.ToString
 st = st & ",p9=" & thePublic.p9.ToString
 MyCom.CommandText = st & " where pname= ?"
 MyCom.Parameters.Clear()
 MyCom.Parameters.AddWithValue("@pname", thePublic.thename & "")
Try
 MyCom.ExecuteNonQuery()
Catch ex As Exception
 MsgBox("向试卷数据表中添加分析数据时失败")
End Try
   End If
End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The connection is closed here and again in result_Closed; closing an already closed
        ' OleDbConnection does nothing.
        MyCon.Close()
        Me.Close()
    End Sub

    Private Sub result_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        MyCon.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
' The chart form opens modally, so this form waits until it is closed.
Dim formpict As New scorepict()
    formpict.ShowDialog()
    End Sub
End Class
