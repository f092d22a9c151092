Imports System.Windows.Forms
Imports Xunit

Public Class Form1Tests

#Region " 共通処理 "
  'ノード数を入れてボタンを押し、開いた「Check Start」を閉じる
  Private Function Click(ByVal Name As String, Optional ByVal N As String = "") As Form1
    Dim form As New Form1
    form.Show()
    ' TextBox3 takes the node count; the empty default leaves it blank, as the Button1 and Button3
    ' tests need.
    form.Controls("TextBox3").Text = N
    ' PerformClick returns only after the button's handler finishes, so a modal dialog opened by
    ' the click would block the test; ticks are handled inside that dialog's message loop and
    ' close the first modal form found in Application.OpenForms.
    Dim timer As New Timer With {.Interval = 200}
    AddHandler timer.Tick, Sub()
                             For Each f As Form In Application.OpenForms
                               If f.Modal Then f.Close() : Exit For
                             Next
                           End Sub
    timer.Start()
    CType(form.Controls(Name), Button).PerformClick()
    ' Stopping the timer once the click returns keeps it from closing a later modal form.
    timer.Stop()
    Return form
  End Function

  Private Function Lines(ByVal form As Form, ByVal Name As String) As String()
    ' RemoveEmptyEntries drops the empty piece after the final CRLF, so the length counts only
    ' non-empty lines.
    Return form.Controls(Name).Text.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
  End Function
#End Region

#Region " 各ボタン "
  <Fact>
  Public Sub BreakNoneShowsNetworkAAndNoError()
    Dim form As Form1 = Click("Button1")
    ' With no node count, TextBox1 shows 14 lines, and both checks report no error; the expected
    ' text ends with CRLF.
    Assert.Equal(14, Lines(form, "TextBox1").Length)
    Assert.Equal("Start Node = 0001" & vbCrLf & "Goal Node = 0010" & vbCrLf & "LeftBreak" & vbCrLf & "There is no error." & vbCrLf &
                 "RightBreak" & vbCrLf & "There is no error." & vbCrLf, form.Controls("TextBox2").Text)
    form.Close()
  End Sub

  <Fact>
  Public Sub LoopNoneShowsNoError()
    Dim form As Form1 = Click("Button3")
    Assert.Equal(14, Lines(form, "TextBox1").Length)
    Assert.Equal("There is no error." & vbCrLf, form.Controls("TextBox2").Text)
    form.Close()
  End Sub

  <Fact>
  Public Sub BreakCheckKeepsFixedChainsOffEachSide()
    Dim form As Form1 = Click("Button6", "5")
    Assert.Equal(20, Lines(form, "TextBox1").Length)
    Dim text As String() = Lines(form, "TextBox2")
    Assert.Equal("Start Node = 0015", text(0))
    Assert.Equal("Goal Node = 0014", text(1))
    ' R splits the listing: lines before it come from LeftBreak, lines after it from RightBreak;
    ' IndexOf gives -1 if the line is absent, which the R > 2 assert rejects.
    Dim R As Long = Array.IndexOf(text, "RightBreak")
    Assert.Equal("LeftBreak", text(2))
    Assert.True(R > 2)
    For I As Long = 3 To text.Length - 1
      ' Val reads a line's leading number, so "0015" becomes 15 and a message line becomes 0; the
      ' line at index R is checked by neither condition.
      Dim code As Long = CLng(Val(text(I)))
      If I < R Then Assert.False(code >= 15 And code <= 19, text(I))
      If I > R Then Assert.False(code >= 10 And code <= 14, text(I))
    Next
    form.Close()
    '小数点つきの数も同じノード数になる
    form = Click("Button6", "5.0")
    Assert.Equal(20, Lines(form, "TextBox1").Length)
    form.Close()
  End Sub

  <Fact>
  Public Sub LoopCheckListsOnlyRandomLinks()
    Dim form As Form1 = Click("Button4", "5")
    Assert.Equal(20, Lines(form, "TextBox1").Length)
    For Each line As String In Lines(form, "TextBox2")
      ' With a node count of 5, each reported loop link must join two codes from 0000 to 0004.
      If line <> "There is no error." Then Assert.Matches("^000[0-4] ----- 000[0-4]$", line)
    Next
    form.Close()
  End Sub

  <Fact>
  Public Sub BadNodeCountIsClearedAndChangesNothing()
    ' Each bad count, a non-number and zero, is tried on both the break and loop buttons.
    For Each N As String In New String() {"x", "0"}
      For Each Name As String In New String() {"Button6", "Button4"}
        Dim form As Form1 = Click(Name, N)
        Assert.Equal("", form.Controls("TextBox3").Text)
        ' Concatenating the two boxes checks in one assert that both stayed empty.
        Assert.Equal("", form.Controls("TextBox1").Text & form.Controls("TextBox2").Text)
        form.Close()
      Next
    Next
  End Sub
#End Region

End Class
