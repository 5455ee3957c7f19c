''' <summary>
''' A sliding-tile puzzle that cuts one image into an N×N grid, with N from 3 to 8, and lets the
''' player click tiles into the single empty slot. タイル records, for each grid cell, which image
''' piece is shown there, numbered row by row as j*分割数+i, and -1 marks the hole whose cell is kept
''' in 穴x/穴y. An image must be loaded before 分割数セット runs, because tile sizes and the client area
''' come from 画像. シャッフル starts from the solved grid and random-walks the hole. Paint both draws the
''' board and detects a finished puzzle.
''' </summary>
Public Class Form1
  Const 最大分割数 As Integer = 8
  Public 画像 As Image
  Public 分割数 As Integer
  ''' <summary>
  ''' VB array bounds are upper bounds, so this is 9×9 and fits every split count up to 最大分割数.
  ''' </summary>
  Public タイル(,) As Integer = New Integer(最大分割数, 最大分割数) {}
  Public タイル幅x As Integer
  Public タイル幅y As Integer
  Public メニュー高さ As Integer
  ''' <summary>
  ''' -1,-1 means there is no hole, as on a solved or completed board.
  ''' </summary>
  Dim 穴x As Integer
  Dim 穴y As Integer
  ''' <summary>
  ''' Moves since the last shuffle, shown in the title bar.
  ''' </summary>
  Dim カウント As Integer

  '* キーが押されたとき
  Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    Select Case e.KeyCode
      Case Keys.S, Keys.Space
        シャッフル()
        Invalidate()
      Case Keys.C
        完成()
        Invalidate()
      Case Keys.G
        画像読み込みダイアログ()
      ' 分割数セット unchecks every split item, so the matching item is checked after it.
      Case Keys.D3
        分割数セット(3)
        分割3.Checked = True
        シャッフル()
      Case Keys.D4
        分割数セット(4)
        分割4.Checked = True
        シャッフル()
      Case Keys.D5
        分割数セット(5)
        分割5.Checked = True
        シャッフル()
      Case Keys.D6
        分割数セット(6)
        分割6.Checked = True
        シャッフル()
      Case Keys.D7
        分割数セット(7)
        分割7.Checked = True
        シャッフル()
      Case Keys.D8
        分割数セット(8)
        分割8.Checked = True
        シャッフル()
    End Select
  End Sub

  '* フォームロード時
  Private Sub Form1_Load(sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Randomize()
    DoubleBuffered = True
    FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
    メニュー高さ = MenuStrip1.Height
    ' Later sizing reads 画像, so the program exits if the default image cannot be loaded.
    If Not 画像読み込み("image.jpg") Then
      End
    End If
    分割数セット(4)
    分割4.Checked = True
    完成()
  End Sub

  '* クリックした時
  Private Sub Form1_Click(sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.Click
    Dim i As Integer
    Dim x As Integer
    Dim y As Integer
    Dim di As Integer
    ' Integer division turns the click's pixel position into a grid column and row.
    x = e.X \ タイル幅x
    y = (e.Y - メニュー高さ) \ タイル幅y
    ' When there is no hole (-1,-1), no row or column matches it, so clicks on a solved board do
    ' nothing.
    If (0 <= x And x < 分割数) And (0 <= y And y < 分割数) And Not (x = 穴x And y = 穴y) Then
      If (x = 穴x) Then
        If (y > 穴y) Then
          di = 1
        Else
          di = -1
        End If
        ' Moves each tile between the hole and the clicked cell one step toward the hole. For
        ' example, with the hole at y=0, a click at y=3 gives di=1, and rows 1..3 move up to 0..2.
        For i = 穴y To (y - di) Step di
          タイル(x, i) = タイル(x, i + di)
        Next i
        タイル(x, y) = -1
        穴y = y
        カウント += 1
        Me.Text = "16 puzzle (" & カウント & " 回)"
        Invalidate()
      ElseIf (y = 穴y) Then
        If (x > 穴x) Then
          di = 1
        Else
          di = -1
        End If
        For i = 穴x To (x - di) Step di
          タイル(i, y) = タイル(i + di, y)
        Next i
        タイル(x, y) = -1
        穴x = x
        カウント += 1
        Me.Text = "16 puzzle (" & カウント & " 回)"
        Invalidate()
      End If

    End If
  End Sub

  '* 描画
  Private Sub Form1_Paint(ByVal sender As System.Object,
 ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    Dim r As RectangleF
    Dim 完成済み As Boolean = True
    Dim i As Integer
    Dim j As Integer
    For j = 0 To 分割数 - 1
      For i = 0 To 分割数 - 1
        ' A cell is correct if it holds its own row-major index, or if it is the bottom-right cell
        ' holding the hole.
        If Not (タイル(i, j) = j * 分割数 + i) And Not (i = 分割数 - 1 And j = 分割数 - 1 And タイル(i, j) = -1) Then
          完成済み = False
        End If
      Next i
    Next j
    ' Puts the last piece back and clears the hole, so the full image shows and clicks are
    ' ignored.
    If 完成済み Then
      タイル(分割数 - 1, 分割数 - 1) = 分割数 * 分割数 - 1
      穴x = -1
      穴y = -1
    End If
    For j = 0 To 分割数 - 1
      For i = 0 To 分割数 - 1
        If タイル(i, j) >= 0 Then
          ' Piece n comes from image column n Mod 分割数 and row n \ 分割数. With 分割数=4, piece 6 comes
          ' from column 2, row 1.
          r = New RectangleF((タイル(i, j) Mod 分割数) * タイル幅x, (タイル(i, j) \ 分割数) * タイル幅y, タイル幅x, タイル幅y)
          e.Graphics.DrawImage(画像, i * タイル幅x, j * タイル幅y + メニュー高さ, r, GraphicsUnit.Pixel)
        End If
        If Not 完成済み Then
          e.Graphics.DrawRectangle(Pens.Black, i * タイル幅x, j * タイル幅y + メニュー高さ, タイル幅x, タイル幅y)
        End If
      Next i
    Next j

  End Sub

  Private Sub シャッフルToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles シャッフルToolStripMenuItem.Click
    シャッフル()
    Me.Invalidate()
  End Sub

  '* シャッフル
  Public Sub シャッフル()
    Dim dchx() As Integer = {0, 1, 0, -1}
    Dim dchy() As Integer = {-1, 0, 1, 0}
    Dim cnt As Integer
    Dim di As Integer
    完成()
    穴x = 分割数 - 1
    穴y = 分割数 - 1
    タイル(穴x, 穴y) = -1
    ' Out-of-range picks skip the increment, so exactly 10000 legal moves run. Moving the hole
    ' only through legal swaps keeps the puzzle solvable.
    cnt = 1
    Do
      ' Rnd is in [0,1), so di is 0..3 and picks up, right, down or left.
      di = CInt(Math.Floor(Rnd() * 4))
      If 穴x + dchx(di) >= 0 And 穴x + dchx(di) < 分割数 And 穴y + dchy(di) >= 0 And 穴y + dchy(di) < 分割数 Then
        タイル(穴x, 穴y) = タイル(穴x + dchx(di), 穴y + dchy(di))
        タイル(穴x + dchx(di), 穴y + dchy(di)) = -1
        穴x = 穴x + dchx(di)
        穴y = 穴y + dchy(di)
      Else
        Continue Do
      End If
      cnt += 1
      If cnt > 10000 Then
        Exit Do
      End If
    Loop
    カウント = 0
    Me.Text = "16 puzzle (" & カウント & " 回)"
  End Sub

  '* 完成
  Public Sub 完成()
    Dim i As Integer
    Dim j As Integer
    ' Sets the identity layout with no hole.
    For j = 0 To 分割数 - 1
      For i = 0 To 分割数 - 1
        タイル(i, j) = j * 分割数 + i
      Next i
    Next j
    穴x = -1
    穴y = -1
    Me.Text = "16 puzzle"
  End Sub


  '* 分割数セット
  Public Sub 分割数セット(ByVal x As Integer)
    ' Passing 0 keeps the current split count after an image change, but tile sizes are still
    ' recomputed.
    If Not x = 0 Then
      分割3.Checked = False
      分割4.Checked = False
      分割5.Checked = False
      分割6.Checked = False
      分割7.Checked = False
      分割8.Checked = False
      分割数 = x
    End If
    完成()
    タイル幅x = 画像.Width \ 分割数
    タイル幅y = 画像.Height \ 分割数
    ' Remainder pixels are cropped. An 800-pixel-wide image with 3 splits gets 266-pixel tiles and
    ' a 798-pixel-wide client area.
    Me.ClientSize = New Size(タイル幅x * 分割数, タイル幅y * 分割数 + メニュー高さ)
    Invalidate()
  End Sub

  Private Sub 分割3_Click(sender As System.Object, e As System.EventArgs) Handles 分割3.Click
    分割数セット(3)
    分割3.Checked = True
    シャッフル()
  End Sub

  Private Sub 分割4_Click(sender As System.Object, e As System.EventArgs) Handles 分割4.Click
    分割数セット(4)
    分割4.Checked = True
    シャッフル()
  End Sub

  Private Sub 分割5_Click(sender As System.Object, e As System.EventArgs) Handles 分割5.Click
    分割数セット(5)
    分割5.Checked = True
    シャッフル()
  End Sub

  Private Sub 分割6_Click(sender As System.Object, e As System.EventArgs) Handles 分割6.Click
    分割数セット(6)
    分割6.Checked = True
    シャッフル()
  End Sub

  Private Sub 分割7_Click(sender As System.Object, e As System.EventArgs) Handles 分割7.Click
    分割数セット(7)
    分割7.Checked = True
    シャッフル()
  End Sub

  Private Sub 分割8_Click(sender As System.Object, e As System.EventArgs) Handles 分割8.Click
    分割数セット(8)
    分割8.Checked = True
    シャッフル()
  End Sub

  Private Sub 完成図CToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 完成図CToolStripMenuItem.Click
    完成()
    Invalidate()
  End Sub

  Private Sub 画像変更ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 画像変更ToolStripMenuItem.Click
    画像読み込みダイアログ()
  End Sub

  '* 画像読み込みダイアログ
  Public Sub 画像読み込みダイアログ()
    Dim dlg As OpenFileDialog = New OpenFileDialog()
    dlg.Title = "画像ファイルを選択してください"
    If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
      If 画像読み込み(dlg.FileName) Then
        分割数セット(0)
      End If
    End If
  End Sub

  '* 画像読み込み
  Public Function 画像読み込み(ByVal filename As String) As Boolean
    Try
      ' The new image is loaded before the old one is disposed, so a failed load leaves the
      ' current image in use.
      Dim 新画像 As Image = Image.FromFile(filename)
      If 画像 IsNot Nothing Then 画像.Dispose()
      画像 = 新画像
      Return True
    Catch ex As Exception
      MessageBox.Show("画像を読み込めませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return False
    End Try
  End Function

  Private Sub 終了ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
    End
  End Sub
End Class
