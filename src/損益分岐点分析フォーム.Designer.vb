<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 損益分岐点分析フォーム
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn再描画 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.nudグラフ尺度 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rb処方箋枚数 = New System.Windows.Forms.RadioButton()
        Me.rb受付回数 = New System.Windows.Forms.RadioButton()
        Me.rbレセプト件数 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnリセット = New System.Windows.Forms.Button()
        Me.btn終了 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btn印刷へ = New System.Windows.Forms.Button()
        Me.Uc当り数 = New 損益分岐点分析.uc項目()
        Me.Uc営業日数 = New 損益分岐点分析.uc項目()
        Me.Uc損益分岐点患者数 = New 損益分岐点分析.uc項目()
        Me.Uc損益分岐点売上 = New 損益分岐点分析.uc項目()
        Me.Uc営業利益 = New 損益分岐点分析.uc項目()
        Me.Uc売上高計 = New 損益分岐点分析.uc項目()
        Me.Uc薬剤料単価 = New 損益分岐点分析.uc項目()
        Me.Uc技術料単価 = New 損益分岐点分析.uc項目()
        Me.Uc薬価差益率 = New 損益分岐点分析.uc項目()
        Me.Uc薬剤料 = New 損益分岐点分析.uc項目()
        Me.Uc技術料 = New 損益分岐点分析.uc項目()
        Me.Uc他売上 = New 損益分岐点分析.uc項目()
        Me.Uc売上単価 = New 損益分岐点分析.uc項目()
        Me.Uc患者数 = New 損益分岐点分析.uc項目()
        Me.Uc他固定費 = New 損益分岐点分析.uc項目()
        Me.Uc人件費 = New 損益分岐点分析.uc項目()
        Me.Uc変動費 = New 損益分岐点分析.uc項目()
        Me.Uc売上高 = New 損益分岐点分析.uc項目()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudグラフ尺度, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "損益分岐点分析"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(536, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "実績"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(618, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "予算"
        '
        'btn再描画
        '
        Me.btn再描画.Location = New System.Drawing.Point(344, 518)
        Me.btn再描画.Name = "btn再描画"
        Me.btn再描画.Size = New System.Drawing.Size(75, 23)
        Me.btn再描画.TabIndex = 50
        Me.btn再描画.Text = "再描画"
        Me.btn再描画.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(687, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 11)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "実績比"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(753, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 11)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "差額"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 57)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(430, 430)
        Me.PictureBox1.TabIndex = 53
        Me.PictureBox1.TabStop = False
        '
        'nudグラフ尺度
        '
        Me.nudグラフ尺度.Location = New System.Drawing.Point(272, 521)
        Me.nudグラフ尺度.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudグラフ尺度.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudグラフ尺度.Name = "nudグラフ尺度"
        Me.nudグラフ尺度.Size = New System.Drawing.Size(45, 19)
        Me.nudグラフ尺度.TabIndex = 56
        Me.nudグラフ尺度.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudグラフ尺度.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rb処方箋枚数)
        Me.GroupBox1.Controls.Add(Me.rb受付回数)
        Me.GroupBox1.Controls.Add(Me.rbレセプト件数)
        Me.GroupBox1.Location = New System.Drawing.Point(168, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(274, 31)
        Me.GroupBox1.TabIndex = 57
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "変動費基準"
        '
        'rb処方箋枚数
        '
        Me.rb処方箋枚数.AutoSize = True
        Me.rb処方箋枚数.Checked = True
        Me.rb処方箋枚数.Location = New System.Drawing.Point(181, 11)
        Me.rb処方箋枚数.Name = "rb処方箋枚数"
        Me.rb処方箋枚数.Size = New System.Drawing.Size(83, 16)
        Me.rb処方箋枚数.TabIndex = 2
        Me.rb処方箋枚数.TabStop = True
        Me.rb処方箋枚数.Text = "処方箋枚数"
        Me.rb処方箋枚数.UseVisualStyleBackColor = True
        '
        'rb受付回数
        '
        Me.rb受付回数.AutoSize = True
        Me.rb受付回数.Location = New System.Drawing.Point(104, 11)
        Me.rb受付回数.Name = "rb受付回数"
        Me.rb受付回数.Size = New System.Drawing.Size(71, 16)
        Me.rb受付回数.TabIndex = 1
        Me.rb受付回数.Text = "受付回数"
        Me.rb受付回数.UseVisualStyleBackColor = True
        '
        'rbレセプト件数
        '
        Me.rbレセプト件数.AutoSize = True
        Me.rbレセプト件数.Location = New System.Drawing.Point(15, 11)
        Me.rbレセプト件数.Name = "rbレセプト件数"
        Me.rbレセプト件数.Size = New System.Drawing.Size(83, 16)
        Me.rbレセプト件数.TabIndex = 0
        Me.rbレセプト件数.Text = "レセプト件数"
        Me.rbレセプト件数.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(35, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 11)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "ZaltaRex ver1.0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(563, 423)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 11)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "損益分岐点"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(240, 525)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 60
        Me.Label8.Text = "縮尺"
        '
        'btnリセット
        '
        Me.btnリセット.Location = New System.Drawing.Point(593, 9)
        Me.btnリセット.Name = "btnリセット"
        Me.btnリセット.Size = New System.Drawing.Size(68, 20)
        Me.btnリセット.TabIndex = 62
        Me.btnリセット.Text = "予算ﾘｾｯﾄ"
        Me.btnリセット.UseVisualStyleBackColor = True
        '
        'btn終了
        '
        Me.btn終了.Location = New System.Drawing.Point(712, 9)
        Me.btn終了.Name = "btn終了"
        Me.btn終了.Size = New System.Drawing.Size(68, 20)
        Me.btn終了.TabIndex = 63
        Me.btn終了.Text = "終了"
        Me.btn終了.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(563, 236)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 11)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "損益計算書"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(563, 488)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 11)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "一日当り数"
        '
        'btn印刷へ
        '
        Me.btn印刷へ.Location = New System.Drawing.Point(37, 518)
        Me.btn印刷へ.Name = "btn印刷へ"
        Me.btn印刷へ.Size = New System.Drawing.Size(75, 23)
        Me.btn印刷へ.TabIndex = 66
        Me.btn印刷へ.Text = "印刷…"
        Me.btn印刷へ.UseVisualStyleBackColor = True
        '
        'Uc当り数
        '
        Me.Uc当り数.Location = New System.Drawing.Point(448, 523)
        Me.Uc当り数.Name = "Uc当り数"
        Me.Uc当り数.Size = New System.Drawing.Size(344, 24)
        Me.Uc当り数.TabIndex = 27
        '
        'Uc営業日数
        '
        Me.Uc営業日数.Location = New System.Drawing.Point(448, 499)
        Me.Uc営業日数.Name = "Uc営業日数"
        Me.Uc営業日数.Size = New System.Drawing.Size(344, 24)
        Me.Uc営業日数.TabIndex = 26
        '
        'Uc損益分岐点患者数
        '
        Me.Uc損益分岐点患者数.Location = New System.Drawing.Point(448, 459)
        Me.Uc損益分岐点患者数.Name = "Uc損益分岐点患者数"
        Me.Uc損益分岐点患者数.Size = New System.Drawing.Size(344, 24)
        Me.Uc損益分岐点患者数.TabIndex = 25
        '
        'Uc損益分岐点売上
        '
        Me.Uc損益分岐点売上.Location = New System.Drawing.Point(448, 435)
        Me.Uc損益分岐点売上.Name = "Uc損益分岐点売上"
        Me.Uc損益分岐点売上.Size = New System.Drawing.Size(344, 24)
        Me.Uc損益分岐点売上.TabIndex = 24
        '
        'Uc営業利益
        '
        Me.Uc営業利益.Location = New System.Drawing.Point(448, 395)
        Me.Uc営業利益.Name = "Uc営業利益"
        Me.Uc営業利益.Size = New System.Drawing.Size(344, 24)
        Me.Uc営業利益.TabIndex = 23
        '
        'Uc売上高計
        '
        Me.Uc売上高計.Location = New System.Drawing.Point(448, 296)
        Me.Uc売上高計.Name = "Uc売上高計"
        Me.Uc売上高計.Size = New System.Drawing.Size(344, 24)
        Me.Uc売上高計.TabIndex = 19
        '
        'Uc薬剤料単価
        '
        Me.Uc薬剤料単価.Location = New System.Drawing.Point(448, 158)
        Me.Uc薬剤料単価.Name = "Uc薬剤料単価"
        Me.Uc薬剤料単価.Size = New System.Drawing.Size(344, 24)
        Me.Uc薬剤料単価.TabIndex = 14
        '
        'Uc技術料単価
        '
        Me.Uc技術料単価.Location = New System.Drawing.Point(448, 133)
        Me.Uc技術料単価.Name = "Uc技術料単価"
        Me.Uc技術料単価.Size = New System.Drawing.Size(344, 24)
        Me.Uc技術料単価.TabIndex = 13
        '
        'Uc薬価差益率
        '
        Me.Uc薬価差益率.Location = New System.Drawing.Point(448, 208)
        Me.Uc薬価差益率.Name = "Uc薬価差益率"
        Me.Uc薬価差益率.Size = New System.Drawing.Size(346, 24)
        Me.Uc薬価差益率.TabIndex = 16
        '
        'Uc薬剤料
        '
        Me.Uc薬剤料.Location = New System.Drawing.Point(448, 108)
        Me.Uc薬剤料.Name = "Uc薬剤料"
        Me.Uc薬剤料.Size = New System.Drawing.Size(346, 24)
        Me.Uc薬剤料.TabIndex = 12
        '
        'Uc技術料
        '
        Me.Uc技術料.Location = New System.Drawing.Point(448, 83)
        Me.Uc技術料.Name = "Uc技術料"
        Me.Uc技術料.Size = New System.Drawing.Size(346, 24)
        Me.Uc技術料.TabIndex = 11
        '
        'Uc他売上
        '
        Me.Uc他売上.Location = New System.Drawing.Point(448, 271)
        Me.Uc他売上.Name = "Uc他売上"
        Me.Uc他売上.Size = New System.Drawing.Size(346, 24)
        Me.Uc他売上.TabIndex = 18
        '
        'Uc売上単価
        '
        Me.Uc売上単価.Location = New System.Drawing.Point(448, 183)
        Me.Uc売上単価.Name = "Uc売上単価"
        Me.Uc売上単価.Size = New System.Drawing.Size(346, 24)
        Me.Uc売上単価.TabIndex = 15
        '
        'Uc患者数
        '
        Me.Uc患者数.Location = New System.Drawing.Point(448, 57)
        Me.Uc患者数.Name = "Uc患者数"
        Me.Uc患者数.Size = New System.Drawing.Size(346, 24)
        Me.Uc患者数.TabIndex = 10
        '
        'Uc他固定費
        '
        Me.Uc他固定費.Location = New System.Drawing.Point(448, 371)
        Me.Uc他固定費.Name = "Uc他固定費"
        Me.Uc他固定費.Size = New System.Drawing.Size(346, 24)
        Me.Uc他固定費.TabIndex = 22
        '
        'Uc人件費
        '
        Me.Uc人件費.Location = New System.Drawing.Point(448, 347)
        Me.Uc人件費.Name = "Uc人件費"
        Me.Uc人件費.Size = New System.Drawing.Size(346, 25)
        Me.Uc人件費.TabIndex = 21
        '
        'Uc変動費
        '
        Me.Uc変動費.Location = New System.Drawing.Point(448, 321)
        Me.Uc変動費.Name = "Uc変動費"
        Me.Uc変動費.Size = New System.Drawing.Size(346, 26)
        Me.Uc変動費.TabIndex = 20
        '
        'Uc売上高
        '
        Me.Uc売上高.Location = New System.Drawing.Point(448, 247)
        Me.Uc売上高.Name = "Uc売上高"
        Me.Uc売上高.Size = New System.Drawing.Size(346, 23)
        Me.Uc売上高.TabIndex = 17
        '
        '損益分岐点分析フォーム
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.btn印刷へ)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Uc当り数)
        Me.Controls.Add(Me.Uc営業日数)
        Me.Controls.Add(Me.btn終了)
        Me.Controls.Add(Me.btnリセット)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.nudグラフ尺度)
        Me.Controls.Add(Me.Uc損益分岐点患者数)
        Me.Controls.Add(Me.Uc損益分岐点売上)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Uc営業利益)
        Me.Controls.Add(Me.Uc売上高計)
        Me.Controls.Add(Me.Uc薬剤料単価)
        Me.Controls.Add(Me.Uc技術料単価)
        Me.Controls.Add(Me.btn再描画)
        Me.Controls.Add(Me.Uc薬価差益率)
        Me.Controls.Add(Me.Uc薬剤料)
        Me.Controls.Add(Me.Uc技術料)
        Me.Controls.Add(Me.Uc他売上)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Uc売上単価)
        Me.Controls.Add(Me.Uc患者数)
        Me.Controls.Add(Me.Uc他固定費)
        Me.Controls.Add(Me.Uc人件費)
        Me.Controls.Add(Me.Uc変動費)
        Me.Controls.Add(Me.Uc売上高)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "損益分岐点分析フォーム"
        Me.Text = "保険調剤薬局のための損益分岐点分析"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudグラフ尺度, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Uc売上高 As 損益分岐点分析.uc項目
    Friend WithEvents Uc変動費 As 損益分岐点分析.uc項目
    Friend WithEvents Uc人件費 As 損益分岐点分析.uc項目
    Friend WithEvents Uc他固定費 As 損益分岐点分析.uc項目
    Friend WithEvents Uc患者数 As 損益分岐点分析.uc項目
    Friend WithEvents Uc売上単価 As 損益分岐点分析.uc項目
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Uc他売上 As 損益分岐点分析.uc項目
    Friend WithEvents Uc技術料 As 損益分岐点分析.uc項目
    Friend WithEvents Uc薬剤料 As 損益分岐点分析.uc項目
    Friend WithEvents Uc薬価差益率 As 損益分岐点分析.uc項目
    Friend WithEvents btn再描画 As System.Windows.Forms.Button
    Friend WithEvents Uc技術料単価 As 損益分岐点分析.uc項目
    Friend WithEvents Uc薬剤料単価 As 損益分岐点分析.uc項目
    Friend WithEvents Uc売上高計 As 損益分岐点分析.uc項目
    Friend WithEvents Uc営業利益 As 損益分岐点分析.uc項目
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Uc損益分岐点売上 As 損益分岐点分析.uc項目
    Friend WithEvents Uc損益分岐点患者数 As 損益分岐点分析.uc項目
    Friend WithEvents nudグラフ尺度 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rb処方箋枚数 As System.Windows.Forms.RadioButton
    Friend WithEvents rb受付回数 As System.Windows.Forms.RadioButton
    Friend WithEvents rbレセプト件数 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnリセット As System.Windows.Forms.Button
    Friend WithEvents btn終了 As System.Windows.Forms.Button
    Friend WithEvents Uc営業日数 As 損益分岐点分析.uc項目
    Friend WithEvents Uc当り数 As 損益分岐点分析.uc項目
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btn印刷へ As System.Windows.Forms.Button

End Class
