<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class グラフ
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Title = New System.Windows.Forms.Label
        Me.No1 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.No2 = New System.Windows.Forms.Label
        Me.No3 = New System.Windows.Forms.Label
        Me.No4 = New System.Windows.Forms.Label
        Me.No5 = New System.Windows.Forms.Label
        Me.No6 = New System.Windows.Forms.Label
        Me.No7 = New System.Windows.Forms.Label
        Me.M1 = New System.Windows.Forms.Label
        Me.M2 = New System.Windows.Forms.Label
        Me.M3 = New System.Windows.Forms.Label
        Me.M4 = New System.Windows.Forms.Label
        Me.M5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.M10 = New System.Windows.Forms.Label
        Me.M9 = New System.Windows.Forms.Label
        Me.M8 = New System.Windows.Forms.Label
        Me.M7 = New System.Windows.Forms.Label
        Me.M6 = New System.Windows.Forms.Label
        Me.Grd1 = New System.Windows.Forms.DataGridView
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.No8 = New System.Windows.Forms.Label
        Me.No9 = New System.Windows.Forms.Label
        Me.No10 = New System.Windows.Forms.Label
        Me.No11 = New System.Windows.Forms.Label
        Me.No12 = New System.Windows.Forms.Label
        Me.No13 = New System.Windows.Forms.Label
        Me.No14 = New System.Windows.Forms.Label
        CType(Me.Grd1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Title
        '
        Me.Title.AutoSize = True
        Me.Title.Font = New System.Drawing.Font("HGP行書体", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Title.Location = New System.Drawing.Point(275, 7)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(78, 27)
        Me.Title.TabIndex = 0
        Me.Title.Text = "グラフ"
        '
        'No1
        '
        Me.No1.AutoSize = True
        Me.No1.Location = New System.Drawing.Point(143, 471)
        Me.No1.Name = "No1"
        Me.No1.Size = New System.Drawing.Size(25, 12)
        Me.No1.TabIndex = 1
        Me.No1.Text = "No1"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10
        '
        'No2
        '
        Me.No2.AutoSize = True
        Me.No2.Location = New System.Drawing.Point(207, 471)
        Me.No2.Name = "No2"
        Me.No2.Size = New System.Drawing.Size(25, 12)
        Me.No2.TabIndex = 3
        Me.No2.Text = "No2"
        '
        'No3
        '
        Me.No3.AutoSize = True
        Me.No3.Location = New System.Drawing.Point(278, 471)
        Me.No3.Name = "No3"
        Me.No3.Size = New System.Drawing.Size(25, 12)
        Me.No3.TabIndex = 4
        Me.No3.Text = "No3"
        '
        'No4
        '
        Me.No4.AutoSize = True
        Me.No4.Location = New System.Drawing.Point(361, 471)
        Me.No4.Name = "No4"
        Me.No4.Size = New System.Drawing.Size(25, 12)
        Me.No4.TabIndex = 5
        Me.No4.Text = "No4"
        '
        'No5
        '
        Me.No5.AutoSize = True
        Me.No5.Location = New System.Drawing.Point(441, 471)
        Me.No5.Name = "No5"
        Me.No5.Size = New System.Drawing.Size(25, 12)
        Me.No5.TabIndex = 6
        Me.No5.Text = "No5"
        '
        'No6
        '
        Me.No6.AutoSize = True
        Me.No6.Location = New System.Drawing.Point(538, 471)
        Me.No6.Name = "No6"
        Me.No6.Size = New System.Drawing.Size(25, 12)
        Me.No6.TabIndex = 7
        Me.No6.Text = "No6"
        '
        'No7
        '
        Me.No7.AutoSize = True
        Me.No7.Location = New System.Drawing.Point(613, 471)
        Me.No7.Name = "No7"
        Me.No7.Size = New System.Drawing.Size(25, 12)
        Me.No7.TabIndex = 8
        Me.No7.Text = "No7"
        '
        'M1
        '
        Me.M1.AutoSize = True
        Me.M1.Location = New System.Drawing.Point(32, 171)
        Me.M1.Name = "M1"
        Me.M1.Size = New System.Drawing.Size(20, 12)
        Me.M1.TabIndex = 10
        Me.M1.Text = "M1"
        '
        'M2
        '
        Me.M2.AutoSize = True
        Me.M2.Location = New System.Drawing.Point(32, 200)
        Me.M2.Name = "M2"
        Me.M2.Size = New System.Drawing.Size(20, 12)
        Me.M2.TabIndex = 11
        Me.M2.Text = "M2"
        '
        'M3
        '
        Me.M3.AutoSize = True
        Me.M3.Location = New System.Drawing.Point(32, 241)
        Me.M3.Name = "M3"
        Me.M3.Size = New System.Drawing.Size(20, 12)
        Me.M3.TabIndex = 12
        Me.M3.Text = "M3"
        '
        'M4
        '
        Me.M4.AutoSize = True
        Me.M4.Location = New System.Drawing.Point(32, 279)
        Me.M4.Name = "M4"
        Me.M4.Size = New System.Drawing.Size(20, 12)
        Me.M4.TabIndex = 13
        Me.M4.Text = "M4"
        '
        'M5
        '
        Me.M5.AutoSize = True
        Me.M5.Location = New System.Drawing.Point(32, 312)
        Me.M5.Name = "M5"
        Me.M5.Size = New System.Drawing.Size(20, 12)
        Me.M5.TabIndex = 14
        Me.M5.Text = "M5"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "単位＝円"
        '
        'M10
        '
        Me.M10.AutoSize = True
        Me.M10.Location = New System.Drawing.Point(58, 312)
        Me.M10.Name = "M10"
        Me.M10.Size = New System.Drawing.Size(26, 12)
        Me.M10.TabIndex = 20
        Me.M10.Text = "M10"
        '
        'M9
        '
        Me.M9.AutoSize = True
        Me.M9.Location = New System.Drawing.Point(58, 279)
        Me.M9.Name = "M9"
        Me.M9.Size = New System.Drawing.Size(20, 12)
        Me.M9.TabIndex = 19
        Me.M9.Text = "M9"
        '
        'M8
        '
        Me.M8.AutoSize = True
        Me.M8.Location = New System.Drawing.Point(58, 241)
        Me.M8.Name = "M8"
        Me.M8.Size = New System.Drawing.Size(20, 12)
        Me.M8.TabIndex = 18
        Me.M8.Text = "M8"
        '
        'M7
        '
        Me.M7.AutoSize = True
        Me.M7.Location = New System.Drawing.Point(58, 200)
        Me.M7.Name = "M7"
        Me.M7.Size = New System.Drawing.Size(20, 12)
        Me.M7.TabIndex = 17
        Me.M7.Text = "M7"
        '
        'M6
        '
        Me.M6.AutoSize = True
        Me.M6.Location = New System.Drawing.Point(58, 171)
        Me.M6.Name = "M6"
        Me.M6.Size = New System.Drawing.Size(20, 12)
        Me.M6.TabIndex = 16
        Me.M6.Text = "M6"
        '
        'Grd1
        '
        Me.Grd1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Grd1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grd1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grd1.Location = New System.Drawing.Point(679, 433)
        Me.Grd1.Name = "Grd1"
        Me.Grd1.ReadOnly = True
        Me.Grd1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.Grd1.RowHeadersVisible = False
        Me.Grd1.RowHeadersWidth = 10
        Me.Grd1.RowTemplate.Height = 21
        Me.Grd1.Size = New System.Drawing.Size(157, 414)
        Me.Grd1.TabIndex = 21
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem6, Me.MenuItem11, Me.MenuItem9, Me.MenuItem8, Me.MenuItem7, Me.MenuItem3, Me.MenuItem12, Me.MenuItem2, Me.MenuItem10, Me.MenuItem13, Me.MenuItem4, Me.MenuItem5})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "表または表示単位や区分の変更"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "合計と残高推移グラフ"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "収入内訳グラフ"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 3
        Me.MenuItem9.Text = "支出内訳グラフ"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 4
        Me.MenuItem8.Text = ""
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 5
        Me.MenuItem7.Text = ""
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 6
        Me.MenuItem3.Text = "家計簿記帳"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 7
        Me.MenuItem12.Text = "予算対比"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 8
        Me.MenuItem2.Text = "日記帳"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 9
        Me.MenuItem10.Text = "開始"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 10
        Me.MenuItem13.Text = "日記メモ検索"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 11
        Me.MenuItem4.Text = "終り"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 12
        Me.MenuItem5.Text = "ヘルプ"
        '
        'No8
        '
        Me.No8.AutoSize = True
        Me.No8.Location = New System.Drawing.Point(194, 531)
        Me.No8.Name = "No8"
        Me.No8.Size = New System.Drawing.Size(25, 12)
        Me.No8.TabIndex = 22
        Me.No8.Text = "No8"
        '
        'No9
        '
        Me.No9.AutoSize = True
        Me.No9.Location = New System.Drawing.Point(238, 531)
        Me.No9.Name = "No9"
        Me.No9.Size = New System.Drawing.Size(25, 12)
        Me.No9.TabIndex = 23
        Me.No9.Text = "No9"
        '
        'No10
        '
        Me.No10.AutoSize = True
        Me.No10.Location = New System.Drawing.Point(278, 531)
        Me.No10.Name = "No10"
        Me.No10.Size = New System.Drawing.Size(31, 12)
        Me.No10.TabIndex = 24
        Me.No10.Text = "No10"
        '
        'No11
        '
        Me.No11.AutoSize = True
        Me.No11.Location = New System.Drawing.Point(338, 531)
        Me.No11.Name = "No11"
        Me.No11.Size = New System.Drawing.Size(31, 12)
        Me.No11.TabIndex = 25
        Me.No11.Text = "No11"
        '
        'No12
        '
        Me.No12.AutoSize = True
        Me.No12.Location = New System.Drawing.Point(403, 531)
        Me.No12.Name = "No12"
        Me.No12.Size = New System.Drawing.Size(31, 12)
        Me.No12.TabIndex = 26
        Me.No12.Text = "No12"
        '
        'No13
        '
        Me.No13.AutoSize = True
        Me.No13.Location = New System.Drawing.Point(462, 531)
        Me.No13.Name = "No13"
        Me.No13.Size = New System.Drawing.Size(31, 12)
        Me.No13.TabIndex = 27
        Me.No13.Text = "No13"
        '
        'No14
        '
        Me.No14.AutoSize = True
        Me.No14.Location = New System.Drawing.Point(525, 531)
        Me.No14.Name = "No14"
        Me.No14.Size = New System.Drawing.Size(31, 12)
        Me.No14.TabIndex = 28
        Me.No14.Text = "No14"
        '
        'グラフ
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(848, 705)
        Me.ControlBox = False
        Me.Controls.Add(Me.No14)
        Me.Controls.Add(Me.No13)
        Me.Controls.Add(Me.No12)
        Me.Controls.Add(Me.No11)
        Me.Controls.Add(Me.No10)
        Me.Controls.Add(Me.No9)
        Me.Controls.Add(Me.No8)
        Me.Controls.Add(Me.Grd1)
        Me.Controls.Add(Me.M10)
        Me.Controls.Add(Me.M9)
        Me.Controls.Add(Me.M8)
        Me.Controls.Add(Me.M7)
        Me.Controls.Add(Me.M6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.M5)
        Me.Controls.Add(Me.M4)
        Me.Controls.Add(Me.M3)
        Me.Controls.Add(Me.M2)
        Me.Controls.Add(Me.M1)
        Me.Controls.Add(Me.No7)
        Me.Controls.Add(Me.No6)
        Me.Controls.Add(Me.No5)
        Me.Controls.Add(Me.No4)
        Me.Controls.Add(Me.No3)
        Me.Controls.Add(Me.No2)
        Me.Controls.Add(Me.No1)
        Me.Controls.Add(Me.Title)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "グラフ"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "グラフ"
        CType(Me.Grd1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Title As System.Windows.Forms.Label
    Friend WithEvents No1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents No2 As System.Windows.Forms.Label
    Friend WithEvents No3 As System.Windows.Forms.Label
    Friend WithEvents No4 As System.Windows.Forms.Label
    Friend WithEvents No5 As System.Windows.Forms.Label
    Friend WithEvents No6 As System.Windows.Forms.Label
    Friend WithEvents No7 As System.Windows.Forms.Label
    Friend WithEvents M1 As System.Windows.Forms.Label
    Friend WithEvents M2 As System.Windows.Forms.Label
    Friend WithEvents M3 As System.Windows.Forms.Label
    Friend WithEvents M4 As System.Windows.Forms.Label
    Friend WithEvents M5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents M10 As System.Windows.Forms.Label
    Friend WithEvents M9 As System.Windows.Forms.Label
    Friend WithEvents M8 As System.Windows.Forms.Label
    Friend WithEvents M7 As System.Windows.Forms.Label
    Friend WithEvents M6 As System.Windows.Forms.Label
    Protected WithEvents Grd1 As System.Windows.Forms.DataGridView
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents No8 As System.Windows.Forms.Label
    Friend WithEvents No9 As System.Windows.Forms.Label
    Friend WithEvents No10 As System.Windows.Forms.Label
    Friend WithEvents No11 As System.Windows.Forms.Label
    Friend WithEvents No12 As System.Windows.Forms.Label
    Friend WithEvents No13 As System.Windows.Forms.Label
    Friend WithEvents No14 As System.Windows.Forms.Label
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem

End Class
