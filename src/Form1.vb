''' <summary>
''' A Windows form that builds test networks of directed links and hands them to NetCheck.NetCheck
''' for break and loop checks. Each button handler rebuilds the shared node arrays, lists every link
''' in TextBox1, runs the checks, and appends the results to TextBox2. MakeNetWorkA gives a fixed
''' 14-link network. MakeNetWorkB gives a random network sized from TextBox3, plus a ten-link tail.
''' The arrays and counts are form fields, so each handler must build the network before it reads or
''' displays them.
''' </summary>
Public Class Form1

#Region " 変数宣言 "

  Dim Fnode() As String       'FROM NODEコード　配列
  Dim Tnode() As String       'TO NODEコード　配列
  ''' <summary>
  ''' Number of valid links, from index 0 to ACnt - 1. A handler must not read past this even if the
  ''' arrays are larger.
  ''' </summary>
  Dim ACnt As Long            'ネットワーク全体のデータ数

  Dim Start As String         '始点
  Dim Goal As String          '終点
  ''' <summary>
  ''' LeftBreak and RightBreak share BreakNode and BCnt, so each result is written out before the
  ''' next check is called with the same fields.
  ''' </summary>
  Dim BreakNode() As String   '切れ目になるノード
  Dim BCnt As Long            '切れ目になったノードの数


  ''' <summary>
  ''' Loop results come back as parallel FROM/TO arrays with LCnt entries, displayed in the same
  ''' "from ----- to" layout as the input links.
  ''' </summary>
  Dim FLoopRoute() As String    'FROM　ループしているルートのノード
  Dim TLoopRoute() As String    'TO　ループしているルートのノード
  Dim LCnt As Long              'ループしているルートのノード数

#End Region

#Region " 「切れ目(なし)」ボタン操作時 "

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    MakeNetWorkA()  'チェック対象のネットワークを生成
    TextBox1.Text = ""    '結果が書かれたテキストボックス１クリア
    TextBox2.Text = ""    '結果が書かれたテキストボックス２クリア


    '前段：ネットワーク内容を表示する。
    Dim I As Long
    ' ACnt is always 14 after MakeNetWorkA, so this loop cannot run on empty arrays.
    For I = 0 To (ACnt - 1)
      TextBox1.Text = TextBox1.Text & Fnode(I) & " ----- " & Tnode(I) & vbCrLf
    Next

    'チェック
    Start = Fnode(0)            'チェックネットワークの始点
    ' For network A, Start is "0001" and Goal is Tnode(13) = "0010".
    Goal = Tnode(ACnt - 1)      'チェックネットワークの終点

    TextBox2.Text = "Start Node = " & Start & vbCrLf & "Goal Node = " & Goal & vbCrLf


    'インスタンス化するにはこの２文が必要
    Dim nclass As New NetCheck.NetCheck
    ' nclass is a new instance, so it starts fresh on every click.
    nclass.LeftBreak(Fnode, Tnode, ACnt, Start, BreakNode, BCnt)

    TextBox2.Text = TextBox2.Text & "LeftBreak" & vbCrLf
    ResultWrite(BreakNode, BCnt)

    ' BreakNode and BCnt are reused here, after the LeftBreak result has already been written to
    ' TextBox2.
    nclass.RightBreak(Fnode, Tnode, ACnt, Goal, BreakNode, BCnt)

    TextBox2.Text = TextBox2.Text & "RightBreak" & vbCrLf
    ResultWrite(BreakNode, BCnt)

  End Sub

#End Region

#Region " 「ループ(なし)」ボタン操作時 "

  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    MakeNetWorkA()

    TextBox1.Text = ""

    TextBox2.Text = ""

    '前段：ネットワーク内容を表示する。
    Dim I As Long
    For I = 0 To (ACnt - 1)
      TextBox1.Text = TextBox1.Text & Fnode(I) & " ----- " & Tnode(I) & vbCrLf
    Next

    'インスタンス化するにはこの２文が必要
    Dim nclass As New NetCheck.NetCheck


    nclass.LoopCheck(Fnode, Tnode, ACnt, FLoopRoute, TLoopRoute, LCnt)

    ResultWrite2(FLoopRoute, TLoopRoute, LCnt)

  End Sub

#End Region

#Region " 「切れ目ありダミー」ボタン操作時 "

  Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

    MakeNetWorkB()

    TextBox1.Text = ""
    TextBox2.Text = ""

    ' MakeNetWorkB leaves ACnt at 0 when TextBox3 is not a positive number. Stopping here avoids
    ' reading unfilled arrays.
    If ACnt <= 0 Then
      Exit Sub
    End If

    '前段：ネットワーク内容を表示する。
    Dim I As Long
    For I = 0 To (ACnt - 1)
      TextBox1.Text = TextBox1.Text & Fnode(I) & " ----- " & Tnode(I) & vbCrLf
    Next

    ' Worked example: TextBox3 = 3 gives a final ACnt of 16. Start = Fnode(11) = "0011" and Goal =
    ' Tnode(10) = "0010". No link joins 0010 to 0011, so the tail has a gap between Goal and
    ' Start.
    Start = Fnode(ACnt - 5)
    Goal = Tnode(ACnt - 6)

    TextBox2.Text = "Start Node = " & Start & vbCrLf & "Goal Node = " & Goal & vbCrLf

    MsgBox("Check Start")
    'インスタンス化するにはこの２文が必要
    Dim nclass As New NetCheck.NetCheck
    nclass.LeftBreak(Fnode, Tnode, ACnt, Start, BreakNode, BCnt)

    TextBox2.Text = TextBox2.Text & "LeftBreak" & vbCrLf
    ResultWrite(BreakNode, BCnt)

    nclass.RightBreak(Fnode, Tnode, ACnt, Goal, BreakNode, BCnt)

    TextBox2.Text = TextBox2.Text & "RightBreak" & vbCrLf
    ResultWrite(BreakNode, BCnt)


  End Sub

#End Region

#Region " 「LoopCheck」ボタン操作時 "

  Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    MakeNetWorkB()

    TextBox1.Text = ""
    TextBox2.Text = ""

    If ACnt <= 0 Then
      Exit Sub
    End If

    '前段：ネットワーク内容を表示する。
    Dim I As Long
    For I = 0 To (ACnt - 1)
      TextBox1.Text = TextBox1.Text & Fnode(I) & " ----- " & Tnode(I) & vbCrLf
    Next

    ' Execution pauses at this message box until it is closed, and only then does the check run.
    MsgBox("Check Start")
    'インスタンス化するにはこの２文が必要
    Dim nclass As New NetCheck.NetCheck


    nclass.LoopCheck(Fnode, Tnode, ACnt, FLoopRoute, TLoopRoute, LCnt)

    ResultWrite2(FLoopRoute, TLoopRoute, LCnt)

  End Sub

#End Region

#Region " チェック対象ネットワークを生成する関数 A"
  Private Sub MakeNetWorkA()

    ' The links use nodes 0001 to 0010 and fill index 0 to 13, matching the ReDim bounds.
    ACnt = 14

    ReDim Fnode(ACnt - 1)
    ReDim Tnode(ACnt - 1)

    'NODE DATA
    Fnode(0) = Format(1, "0000")
    Fnode(1) = Format(1, "0000")
    Fnode(2) = Format(2, "0000")
    Fnode(3) = Format(2, "0000")
    Fnode(4) = Format(3, "0000")
    Fnode(5) = Format(3, "0000")
    Fnode(6) = Format(4, "0000")
    Fnode(7) = Format(7, "0000")
    Fnode(8) = Format(7, "0000")
    Fnode(9) = Format(5, "0000")
    Fnode(10) = Format(5, "0000")
    Fnode(11) = Format(6, "0000")
    Fnode(12) = Format(8, "0000")
    Fnode(13) = Format(9, "0000")

    Tnode(0) = Format(2, "0000")
    Tnode(1) = Format(3, "0000")
    Tnode(2) = Format(3, "0000")
    Tnode(3) = Format(4, "0000")
    Tnode(4) = Format(5, "0000")
    Tnode(5) = Format(6, "0000")
    Tnode(6) = Format(7, "0000")
    Tnode(7) = Format(10, "0000")
    Tnode(8) = Format(9, "0000")
    Tnode(9) = Format(7, "0000")
    Tnode(10) = Format(8, "0000")
    Tnode(11) = Format(8, "0000")
    Tnode(12) = Format(9, "0000")
    Tnode(13) = Format(10, "0000")

  End Sub
#End Region

#Region " チェック対象ネットワークを生成する関数 B"
  Private Sub MakeNetWorkB()

    Dim LinkPerNode As Long = 2   'ノード１つあたりのリンク数
    ACnt = 0
    Dim I As Long

    '繰り返しノード数
    If IsNumeric(TextBox3.Text) Then
      ' Two links per node: entering 3 produces 6 random links among nodes 0000 to 0002.
      ACnt = CLng(TextBox3.Text) * LinkPerNode
      If ACnt <= 0 Then
        TextBox3.Text = ""
        Exit Sub
      End If
    Else
      TextBox3.Text = ""
      Exit Sub
    End If

    '繰り返し＋ループテスト用
    '最後の１０個は強制的にループさせる。
    ReDim Fnode(ACnt + 10)
    ReDim Tnode(ACnt + 10)

    'ランダムノード作成
    Dim rnd As New System.Random()

    '繰り返し作成
    For I = 0 To ACnt - 1
      ' Random.Next excludes its upper bound, so codes run from 0 to node count - 1. ACnt is even,
      ' so ACnt / LinkPerNode divides exactly.
      Fnode(I) = Format(rnd.Next(0, ACnt / LinkPerNode), "0000")
      Tnode(I) = Format(rnd.Next(0, ACnt / LinkPerNode), "0000")
    Next


    '最後の一個はループ先へ
    '最後の１０個はテストデータ用（強制的にループが形成されるもので繰り返しにはならない）
    'Loop Start = Fnode(0)
    For I = 0 To 4
      ' The first tail link starts at the last random link's end. Each later one continues from
      ' the previous tail link, giving a chain such as 0006 to 0010 when ACnt is 6.
      Fnode(ACnt + I) = Tnode(ACnt - 1 + I)
      Tnode(ACnt + I) = Format(ACnt + I, "0000")
    Next

    'Return TO Loop Start
    For I = 5 To 9
      Fnode(ACnt + I) = Format(ACnt + I, "0000")
      Tnode(ACnt + I) = Format(ACnt + I + 1, "0000")
      If I = 9 Then
        ' The final tail link returns to Fnode(0), where the first random link starts.
        Tnode(ACnt + I) = Fnode(0)
      End If
    Next

    '繰り返し＋ループテスト用
    '最後の１０個は強制的にループさせる。
    ACnt = ACnt + 10

  End Sub
#End Region

#Region "ResultWrite(CutとLoopをチェックした際に使用)"
  Private Sub ResultWrite(ByRef Node() As String, ByRef Cnt As Long)

    Dim I As Long

    With TextBox2

      ' A count of -1 is reported as a missing Start/Goal node and 0 as no error. Any other count
      ' lists the first Cnt entries of Node.
      Select Case (Cnt)

        Case (-1)
          .Text = .Text & "There is no Start/Goal Node." & vbCrLf

        Case (0)
          .Text = .Text & "There is no error." & vbCrLf

        Case Else

          For I = 0 To (Cnt - 1)
            .Text = .Text & Node(I) & vbCrLf
          Next

      End Select

    End With

  End Sub
#End Region

#Region "ResultWrite2(Loopをチェックした際に使用)"
  Private Sub ResultWrite2(ByRef FNode() As String, ByRef TNode() As String, ByRef Cnt As Long)

    Dim I As Long

    With TextBox2

      ' Only 0 is treated as no result here. Any other count is used as the loop bound.
      If (Cnt = 0) Then

        .Text = .Text & "There is no error." & vbCrLf

      Else

        For I = 0 To (Cnt - 1)
          .Text = .Text & FNode(I) & " ----- " & TNode(I) & vbCrLf
        Next

      End If

    End With

  End Sub
#End Region

End Class
