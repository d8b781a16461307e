<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 閲覧明細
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MeisaiGrid = New System.Windows.Forms.DataGrid
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.jyoken = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.MeisaiGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MeisaiGrid
        '
        Me.MeisaiGrid.AllowSorting = False
        Me.MeisaiGrid.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeisaiGrid.BackColor = System.Drawing.Color.Honeydew
        Me.MeisaiGrid.BackgroundColor = System.Drawing.Color.LightYellow
        Me.MeisaiGrid.CaptionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MeisaiGrid.CaptionForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MeisaiGrid.CaptionText = "記帳日の合計　"
        Me.MeisaiGrid.DataMember = ""
        Me.MeisaiGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.MeisaiGrid.Location = New System.Drawing.Point(25, 81)
        Me.MeisaiGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.MeisaiGrid.Name = "MeisaiGrid"
        Me.MeisaiGrid.ReadOnly = True
        Me.MeisaiGrid.Size = New System.Drawing.Size(850, 526)
        Me.MeisaiGrid.TabIndex = 89
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(783, 46)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 27)
        Me.Button1.TabIndex = 90
        Me.Button1.Text = "戻る"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(374, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 30)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "明細表"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(94, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 15)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "指定条件　"
        '
        'jyoken
        '
        Me.jyoken.AutoSize = True
        Me.jyoken.Location = New System.Drawing.Point(197, 61)
        Me.jyoken.Name = "jyoken"
        Me.jyoken.Size = New System.Drawing.Size(48, 15)
        Me.jyoken.TabIndex = 93
        Me.jyoken.Text = "Label3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(504, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(322, 15)
        Me.Label3.TabIndex = 94
        Me.Label3.Text = "表の項目名(見出し)をクリックすると並びが変わります。"
        '
        '閲覧明細
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Azure
        Me.ClientSize = New System.Drawing.Size(905, 669)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.jyoken)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MeisaiGrid)
        Me.Controls.Add(Me.Button1)
        Me.Name = "閲覧明細"
        Me.Text = "閲覧明細"
        CType(Me.MeisaiGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MeisaiGrid As System.Windows.Forms.DataGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents jyoken As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
