Namespace NetCheck

  Public Class NetCheck

#Region " 始点側の切れ目チェック "
    ''' <summary>
    ''' Lists each node named in the first ACnt links that cannot be reached by following links
    ''' forward from Start; BCnt is -1 when Start appears in none of those links.
    ''' </summary>
    Public Sub LeftBreak(ByVal Fnode() As String, ByVal Tnode() As String, ByVal ACnt As Long, ByVal Start As String, ByRef BreakNode() As String, ByRef BCnt As Long)

      Dim Hit() As String   '始点から辿れるノード
      Dim HCnt As Long      '辿れるノードの数

      'リンクを順方向に辿る
      Reach(Fnode, Tnode, ACnt, Start, Hit, HCnt)
      BreakList(Fnode, Tnode, ACnt, Hit, HCnt, BreakNode, BCnt)

    End Sub
#End Region

#Region " 終点側の切れ目チェック "
    Public Sub RightBreak(ByVal Fnode() As String, ByVal Tnode() As String, ByVal ACnt As Long, ByVal Goal As String, ByRef BreakNode() As String, ByRef BCnt As Long)

      Dim Hit() As String   '終点へ辿れるノード
      Dim HCnt As Long      '辿れるノードの数

      'リンクを逆方向に辿る
      Reach(Tnode, Fnode, ACnt, Goal, Hit, HCnt)
      BreakList(Fnode, Tnode, ACnt, Hit, HCnt, BreakNode, BCnt)

    End Sub
#End Region

#Region " ループチェック "
    Public Sub LoopCheck(ByVal Fnode() As String, ByVal Tnode() As String, ByVal ACnt As Long, ByRef FLoopRoute() As String, ByRef TLoopRoute() As String, ByRef LCnt As Long)

      Dim Hit() As String
      Dim HCnt As Long
      Dim I As Long

      ' Each link is listed at most once, so ACnt entries always suffice; the extra slot from
      ' ReDim's upper bound stays unused.
      ReDim FLoopRoute(ACnt)
      ReDim TLoopRoute(ACnt)
      LCnt = 0

      'TOノードからFROMノードへ戻れるリンクはループ上にある
      For I = 0 To ACnt - 1
        ' A link lies on a cycle when its Fnode can be reached again from its Tnode; a self-link
        ' qualifies at once because Reach puts Base in Hit(0).
        Reach(Fnode, Tnode, ACnt, Tnode(I), Hit, HCnt)
        If InList(Hit, HCnt, Fnode(I)) Then
          FLoopRoute(LCnt) = Fnode(I)
          TLoopRoute(LCnt) = Tnode(I)
          LCnt = LCnt + 1
        End If
      Next

    End Sub
#End Region

#Region " 起点から辿れるノードを集める "
    Private Sub Reach(ByVal Fnode() As String, ByVal Tnode() As String, ByVal ACnt As Long, ByVal Base As String, ByRef Hit() As String, ByRef HCnt As Long)

      Dim I As Long
      Dim J As Long

      ' Hit can hold Base plus each distinct Tnode, at most ACnt+1 names, which is exactly the
      ' number of slots ReDim gives.
      ReDim Hit(ACnt)
      Hit(0) = Base
      HCnt = 1

      '辿れたノードから出るリンクを順に見る
      J = 0
      ' J moves through Hit while the inner loop appends newly found nodes, and the walk stops
      ' once J catches up with HCnt; from S with links S→A and A→G, Hit becomes S, A, G.
      Do While J < HCnt
        For I = 0 To ACnt - 1
          If Fnode(I) = Hit(J) AndAlso Not InList(Hit, HCnt, Tnode(I)) Then
            Hit(HCnt) = Tnode(I)
            HCnt = HCnt + 1
          End If
        Next
        J = J + 1
      Loop

    End Sub
#End Region

#Region " 辿れないノードを切れ目として並べる "
    Private Sub BreakList(ByVal Fnode() As String, ByVal Tnode() As String, ByVal ACnt As Long, ByVal Hit() As String, ByVal HCnt As Long, ByRef BreakNode() As String, ByRef BCnt As Long)

      Dim Node As String
      Dim Found As Boolean = False  '起点がネットワーク内にあるか
      Dim I As Long

      ' At most 2*ACnt distinct node names can appear in the links, so the list cannot overflow.
      ReDim BreakNode(2 * ACnt)
      BCnt = 0

      'Fnode(0), Tnode(0), Fnode(1), ... の順に見る
      For I = 0 To 2 * ACnt - 1
        Node = If(I Mod 2 = 0, Fnode(I \ 2), Tnode(I \ 2))
        ' Hit(0) is always the base node given to Reach, so this records whether Start or Goal
        ' occurs in any link; the InList check on BreakNode keeps each unreached name once, in
        ' first-appearance order.
        If Node = Hit(0) Then
          Found = True
        ElseIf Not InList(Hit, HCnt, Node) AndAlso Not InList(BreakNode, BCnt, Node) Then
          BreakNode(BCnt) = Node
          BCnt = BCnt + 1
        End If
      Next

      '起点がどのリンクにもない
      If Not Found Then
        ' Only the count signals the missing base; any names already put in BreakNode are left
        ' there.
        BCnt = -1
      End If

    End Sub
#End Region

#Region " ノードが一覧にあるか "
    Private Function InList(ByVal List() As String, ByVal Cnt As Long, ByVal Node As String) As Boolean

      Dim I As Long

      ' Only the first Cnt entries count, so unused slots past the count are never compared.
      For I = 0 To Cnt - 1
        If List(I) = Node Then
          Return True
        End If
      Next
      Return False

    End Function
#End Region

  End Class

End Namespace
