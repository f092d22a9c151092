Imports Xunit

Public Class NetCheckTests

  ''' <summary>
  ''' xUnit builds a new test-class instance for each test, so no NetCheck state carries between
  ''' tests.
  ''' </summary>
  Private ReadOnly nclass As New NetCheck.NetCheck

#Region " 切れ目チェック "
  <Fact>
  Public Sub BreaksListCutOffNodesOnEachSideOnce()
    '最後の空の要素はネットワークに含めない
    Dim Fnode() As String = {"S", "A", "X", "Y", "X", "S", Nothing}
    Dim Tnode() As String = {"A", "G", "Y", "X", "A", "Z", Nothing}
    Dim BreakNode() As String = Nothing
    Dim BCnt As Long

    'XとYのループには始点から辿れない
    nclass.LeftBreak(Fnode, Tnode, 6, "S", BreakNode, BCnt)
    Assert.Equal(2, BCnt)
    Assert.Equal({"X", "Y"}, BreakNode.Take(2))

    ' Backwards from G the walk reaches A, then S and X, then Y, so Z, reached only from S, is the
    ' one break.
    nclass.RightBreak(Fnode, Tnode, 6, "G", BreakNode, BCnt)
    Assert.Equal(1, BCnt)
    Assert.Equal("Z", BreakNode(0))
  End Sub

  <Fact>
  Public Sub StartOrGoalInNoLinkGivesMinusOne()
    Dim Fnode() As String = {"S", "Q"}
    Dim Tnode() As String = {"G", "Q"}
    Dim BreakNode() As String = Nothing
    Dim BCnt As Long

    '範囲外の要素にあるノードも含めない
    nclass.LeftBreak(Fnode, Tnode, 1, "Q", BreakNode, BCnt)
    Assert.Equal(-1, BCnt)
    nclass.RightBreak(Fnode, Tnode, 1, "X", BreakNode, BCnt)
    Assert.Equal(-1, BCnt)
  End Sub
#End Region

#Region " ループチェック "
  <Fact>
  Public Sub LoopListsSelfLoopAndCycleLinksOnly()
    Dim Fnode() As String = {"A", "B", "C", "D", "E", "C", Nothing}
    Dim Tnode() As String = {"A", "C", "D", "B", "B", "D", Nothing}
    Dim FLoopRoute() As String = Nothing
    Dim TLoopRoute() As String = Nothing
    Dim LCnt As Long

    'E→Bはループへ入るだけ
    nclass.LoopCheck(Fnode, Tnode, 6, FLoopRoute, TLoopRoute, LCnt)
    ' A→A, B→C, C→D, D→B and the repeated C→D each lead back to their own Fnode, so the duplicate
    ' is listed twice.
    Assert.Equal(5, LCnt)
    Assert.Equal({"A", "B", "C", "D", "C"}, FLoopRoute.Take(5))
    Assert.Equal({"A", "C", "D", "B", "D"}, TLoopRoute.Take(5))
  End Sub
#End Region

End Class
