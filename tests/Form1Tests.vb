''' <summary>
''' The puzzle's jobs through Form1 as the program shows it: Load reads image.jpg from the working
''' folder, then keys, clicks, menu items and painting are raised on the form.
''' </summary>
Public Class Form1Tests
  Inherits Form1

  Sub New()
    Show()
  End Sub

  ' Clicks the middle of the cell in column x, row y.
  Private Sub クリック(ByVal x As Integer, ByVal y As Integer)
    OnClick(New MouseEventArgs(MouseButtons.Left, 1, x * タイル幅x + タイル幅x \ 2, y * タイル幅y + メニュー高さ + タイル幅y \ 2, 0))
  End Sub

  Private Function 穴() As Point
    For y = 0 To 分割数 - 1
      For x = 0 To 分割数 - 1
        If タイル(x, y) = -1 Then Return New Point(x, y)
      Next
    Next
    Return New Point(-1, -1)
  End Function

  Private Function 盤() As Integer(,)
    Return CType(タイル.Clone(), Integer(,))
  End Function

  Private Function 完成盤() As Boolean
    For y = 0 To 分割数 - 1
      For x = 0 To 分割数 - 1
        If タイル(x, y) <> y * 分割数 + x Then Return False
      Next
    Next
    Return True
  End Function

  ' A board reached by legal moves from the solved one: tiles 0 to n*n-2 once each, one hole, and
  ' the permutation's parity (the hole counted as the last tile) equal to the parity of the hole's
  ' distance from the last cell, as each slide swaps one pair and moves the hole one step.
  Private Sub 混ぜた盤か()
    Dim n = 分割数, h = 穴(), 値 As New List(Of Integer)
    For y = 0 To n - 1
      For x = 0 To n - 1
        値.Add(If(タイル(x, y) = -1, n * n - 1, タイル(x, y)))
      Next
    Next
    Assert.Equal(Enumerable.Range(0, n * n), 値.OrderBy(Function(v) v))
    Dim 転倒 = 0
    For i = 0 To 値.Count - 1
      For j = i + 1 To 値.Count - 1
        If 値(j) < 値(i) Then 転倒 += 1
      Next
    Next
    Assert.Equal((2 * n - 2 - h.X - h.Y) Mod 2, 転倒 Mod 2)
    Assert.False(完成盤())
    Assert.Equal("16 puzzle (0 回)", Text)
  End Sub

  Private Function 描画() As Bitmap
    Dim b As New Bitmap(ClientSize.Width, ClientSize.Height)
    Using g = Graphics.FromImage(b)
      g.Clear(Color.Magenta)
      OnPaint(New PaintEventArgs(g, ClientRectangle))
    End Using
    Return b
  End Function

  <Fact> Sub 起動すると画像全体を完成図で開く()
    Assert.Equal("16 puzzle", Text)
    Assert.Equal(4, 分割数)
    Assert.True(分割4.Checked)
    Assert.True(完成盤())
    Assert.Equal(New Size((画像.Width \ 4) * 4, (画像.Height \ 4) * 4 + メニュー高さ), ClientSize)
  End Sub

  <Fact> Sub シャッフルは合法な手で混ぜて手数を戻す()
    OnKeyDown(New KeyEventArgs(Keys.S))
    混ぜた盤か()
    Dim h = 穴()
    クリック(h.X, (h.Y + 1) Mod 分割数)
    Assert.Equal("16 puzzle (1 回)", Text)
    シャッフルToolStripMenuItem.PerformClick()
    混ぜた盤か()
  End Sub

  <Fact> Sub 穴の列か行のタイルを押すと間のタイルが穴の方へ一手で動く()
    OnKeyDown(New KeyEventArgs(Keys.Space))
    Dim 末 = 分割数 - 1, h = 穴(), 手数 = 0
    Dim 前 = 盤()
    クリック((h.X + 1) Mod 分割数, (h.Y + 1) Mod 分割数)
    クリック(h.X, h.Y)
    Assert.Equal(前, タイル)
    Assert.Equal("16 puzzle (0 回)", Text)
    ' Up the hole's column, down it, left along the last row and right: both ways of both branches.
    For Each 先 In {New Point(h.X, 0), New Point(h.X, 末), New Point(0, 末), New Point(末, 末)}
      Dim p = 穴()
      Dim 期待 = 盤()
      If p <> 先 Then
        Dim dx = Math.Sign(先.X - p.X), dy = Math.Sign(先.Y - p.Y)
        Do Until p = 先
          期待(p.X, p.Y) = 期待(p.X + dx, p.Y + dy)
          p.Offset(dx, dy)
        Loop
        期待(先.X, 先.Y) = -1
        手数 += 1
      End If
      クリック(先.X, 先.Y)
      Assert.Equal(期待, タイル)
      Assert.Equal("16 puzzle (" & 手数 & " 回)", Text)
    Next
  End Sub

  <Fact> Sub 揃うと最後のマスを埋め枠線を消しもう動かない()
    OnKeyDown(New KeyEventArgs(Keys.S))
    Dim 末 = 分割数 - 1, h = 穴()
    クリック(h.X, 末)
    クリック(末, 末)
    For y = 0 To 末
      For x = 0 To 末
        If タイル(x, y) <> -1 Then タイル(x, y) = y * 分割数 + x
      Next
    Next
    クリック(0, 末)
    Dim 枠 = New Point(タイル幅x, メニュー高さ + タイル幅y \ 2), 最後 = New Point(末 * タイル幅x + タイル幅x \ 2, 末 * タイル幅y + メニュー高さ + タイル幅y \ 2)
    Assert.Equal(Color.Black.ToArgb(), 描画().GetPixel(枠.X, 枠.Y).ToArgb())
    クリック(末, 末)
    Dim 絵 = 描画()
    Assert.NotEqual(Color.Black.ToArgb(), 絵.GetPixel(枠.X, 枠.Y).ToArgb())
    Assert.Equal(CType(画像, Bitmap).GetPixel(最後.X, 最後.Y - メニュー高さ).ToArgb(), 絵.GetPixel(最後.X, 最後.Y).ToArgb())
    Dim 手数 = Text
    クリック(0, 末)
    Assert.True(完成盤())
    Assert.Equal(手数, Text)
  End Sub

  <Fact> Sub 完成図はキーでもメニューでも盤を戻す()
    OnKeyDown(New KeyEventArgs(Keys.S))
    OnKeyDown(New KeyEventArgs(Keys.C))
    Assert.True(完成盤())
    Assert.Equal("16 puzzle", Text)
    シャッフル()
    完成図CToolStripMenuItem.PerformClick()
    Assert.True(完成盤())
    Assert.Equal("16 puzzle", Text)
  End Sub

  <Fact> Sub 分割数はキーでもメニューでもその大きさにして混ぜる()
    Dim 項目 = {分割3, 分割4, 分割5, 分割6, 分割7, 分割8}
    For Each メニュー In {False, True}
      For 数 = 3 To 8
        If メニュー Then 項目(数 - 3).PerformClick() Else OnKeyDown(New KeyEventArgs(CType(Keys.D0 + 数, Keys)))
        Assert.Equal(数, 分割数)
        Assert.Equal({項目(数 - 3)}, 項目.Where(Function(m) m.Checked))
        Assert.Equal(New Size((画像.Width \ 数) * 数, (画像.Height \ 数) * 数 + メニュー高さ), ClientSize)
        混ぜた盤か()
      Next
    Next
  End Sub

  <Fact> Sub 読み込んだ画像に合わせて今の分割数で完成図を出す()
    OnKeyDown(New KeyEventArgs(Keys.D5))
    Dim 名前 = IO.Path.Combine(IO.Path.GetTempPath(), "puzzle-test.png")
    Using b As New Bitmap(301, 203)
      b.Save(名前)
    End Using
    Assert.True(画像読み込み(名前))
    分割数セット(0)
    Assert.Equal(New Size(301, 203), 画像.Size)
    Assert.True(分割5.Checked)
    Assert.True(完成盤())
    Assert.Equal(New Size(300, 200 + メニュー高さ), ClientSize)
  End Sub
End Class
