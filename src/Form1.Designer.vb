<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
  Inherits System.Windows.Forms.Form

  'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Windows フォーム デザイナーで必要です。
  Private components As System.ComponentModel.IContainer

  ' メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
  ' Windows フォーム デザイナーを使用して変更できます。  
  ' コード エディターを使って変更しないでください。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
    Me.シャッフルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.完成図CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.分割数ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.分割3 = New System.Windows.Forms.ToolStripMenuItem
    Me.分割4 = New System.Windows.Forms.ToolStripMenuItem
    Me.分割5 = New System.Windows.Forms.ToolStripMenuItem
    Me.分割6 = New System.Windows.Forms.ToolStripMenuItem
    Me.分割7 = New System.Windows.Forms.ToolStripMenuItem
    Me.分割8 = New System.Windows.Forms.ToolStripMenuItem
    Me.画像変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.MenuStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'MenuStrip1
    '
    Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.シャッフルToolStripMenuItem, Me.完成図CToolStripMenuItem, Me.分割数ToolStripMenuItem, Me.画像変更ToolStripMenuItem, Me.終了ToolStripMenuItem})
    Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
    Me.MenuStrip1.Name = "MenuStrip1"
    Me.MenuStrip1.Size = New System.Drawing.Size(563, 26)
    Me.MenuStrip1.TabIndex = 0
    Me.MenuStrip1.Text = "MenuStrip1"
    '
    'シャッフルToolStripMenuItem
    '
    Me.シャッフルToolStripMenuItem.Name = "シャッフルToolStripMenuItem"
    Me.シャッフルToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
    Me.シャッフルToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
    Me.シャッフルToolStripMenuItem.Text = "シャッフル(&S)"
    '
    '完成図CToolStripMenuItem
    '
    Me.完成図CToolStripMenuItem.Name = "完成図CToolStripMenuItem"
    Me.完成図CToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
    Me.完成図CToolStripMenuItem.Size = New System.Drawing.Size(74, 22)
    Me.完成図CToolStripMenuItem.Text = "完成図(&C)"
    '
    '分割数ToolStripMenuItem
    '
    Me.分割数ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.分割3, Me.分割4, Me.分割5, Me.分割6, Me.分割7, Me.分割8})
    Me.分割数ToolStripMenuItem.Name = "分割数ToolStripMenuItem"
    Me.分割数ToolStripMenuItem.Size = New System.Drawing.Size(74, 22)
    Me.分割数ToolStripMenuItem.Text = "分割数(&B)"
    '
    '分割3
    '
    Me.分割3.Name = "分割3"
    Me.分割3.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
    Me.分割3.Size = New System.Drawing.Size(146, 22)
    Me.分割3.Text = "3(&3)"
    '
    '分割4
    '
    Me.分割4.Name = "分割4"
    Me.分割4.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
    Me.分割4.Size = New System.Drawing.Size(146, 22)
    Me.分割4.Text = "4(&4)"
    '
    '分割5
    '
    Me.分割5.Name = "分割5"
    Me.分割5.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
    Me.分割5.Size = New System.Drawing.Size(146, 22)
    Me.分割5.Text = "5(&5)"
    '
    '分割6
    '
    Me.分割6.Name = "分割6"
    Me.分割6.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
    Me.分割6.Size = New System.Drawing.Size(146, 22)
    Me.分割6.Text = "6(&6)"
    '
    '分割7
    '
    Me.分割7.Name = "分割7"
    Me.分割7.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
    Me.分割7.Size = New System.Drawing.Size(146, 22)
    Me.分割7.Text = "7(&7)"
    '
    '分割8
    '
    Me.分割8.Name = "分割8"
    Me.分割8.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D8), System.Windows.Forms.Keys)
    Me.分割8.Size = New System.Drawing.Size(146, 22)
    Me.分割8.Text = "8(&8)"
    '
    '画像変更ToolStripMenuItem
    '
    Me.画像変更ToolStripMenuItem.Name = "画像変更ToolStripMenuItem"
    Me.画像変更ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
    Me.画像変更ToolStripMenuItem.Size = New System.Drawing.Size(87, 22)
    Me.画像変更ToolStripMenuItem.Text = "画像変更(&G)"
    '
    '終了ToolStripMenuItem
    '
    Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
    Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(62, 22)
    Me.終了ToolStripMenuItem.Text = "終了(&X)"
    '
    'Form1
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(563, 282)
    Me.Controls.Add(Me.MenuStrip1)
    Me.DoubleBuffered = True
    Me.MainMenuStrip = Me.MenuStrip1
    Me.Name = "Form1"
    Me.Text = "16puzzle"
    Me.MenuStrip1.ResumeLayout(False)
    Me.MenuStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
  Friend WithEvents シャッフルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 分割数ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 分割3 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 分割4 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 分割5 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 分割6 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 分割7 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 分割8 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 画像変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 完成図CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
