<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintOut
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintOut))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btn損益分岐点図印刷 = New System.Windows.Forms.Button
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New PrintPreviewDialog
        Me.btnプリンタ設定 = New System.Windows.Forms.Button
        Me.btn閉じる = New System.Windows.Forms.Button
        Me.txtタイトル = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtコメント = New System.Windows.Forms.TextBox
        Me.btn損益構成図印刷 = New System.Windows.Forms.Button
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog2 = New PrintPreviewDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "印刷"
        '
        'btn損益分岐点図印刷
        '
        Me.btn損益分岐点図印刷.Location = New System.Drawing.Point(73, 87)
        Me.btn損益分岐点図印刷.Name = "btn損益分岐点図印刷"
        Me.btn損益分岐点図印刷.Size = New System.Drawing.Size(134, 23)
        Me.btn損益分岐点図印刷.TabIndex = 1
        Me.btn損益分岐点図印刷.Text = "損益分岐点図印刷"
        Me.btn損益分岐点図印刷.UseVisualStyleBackColor = True
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'btnプリンタ設定
        '
        Me.btnプリンタ設定.Location = New System.Drawing.Point(132, 13)
        Me.btnプリンタ設定.Name = "btnプリンタ設定"
        Me.btnプリンタ設定.Size = New System.Drawing.Size(75, 23)
        Me.btnプリンタ設定.TabIndex = 2
        Me.btnプリンタ設定.Text = "プリンタ設定"
        Me.btnプリンタ設定.UseVisualStyleBackColor = True
        '
        'btn閉じる
        '
        Me.btn閉じる.Location = New System.Drawing.Point(222, 12)
        Me.btn閉じる.Name = "btn閉じる"
        Me.btn閉じる.Size = New System.Drawing.Size(58, 23)
        Me.btn閉じる.TabIndex = 3
        Me.btn閉じる.Text = "閉じる"
        Me.btn閉じる.UseVisualStyleBackColor = True
        '
        'txtタイトル
        '
        Me.txtタイトル.Location = New System.Drawing.Point(63, 200)
        Me.txtタイトル.Name = "txtタイトル"
        Me.txtタイトル.Size = New System.Drawing.Size(184, 19)
        Me.txtタイトル.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 203)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "タイトル"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 228)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "コメント"
        '
        'txtコメント
        '
        Me.txtコメント.Location = New System.Drawing.Point(63, 225)
        Me.txtコメント.Name = "txtコメント"
        Me.txtコメント.Size = New System.Drawing.Size(184, 19)
        Me.txtコメント.TabIndex = 6
        '
        'btn損益構成図印刷
        '
        Me.btn損益構成図印刷.Location = New System.Drawing.Point(73, 136)
        Me.btn損益構成図印刷.Name = "btn損益構成図印刷"
        Me.btn損益構成図印刷.Size = New System.Drawing.Size(134, 23)
        Me.btn損益構成図印刷.TabIndex = 8
        Me.btn損益構成図印刷.Text = "損益構成図印刷"
        Me.btn損益構成図印刷.UseVisualStyleBackColor = True
        '
        'PrintDocument2
        '
        '
        'PrintPreviewDialog2
        '
        Me.PrintPreviewDialog2.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog2.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog2.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog2.Enabled = True
        Me.PrintPreviewDialog2.Icon = CType(resources.GetObject("PrintPreviewDialog2.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog2.Name = "PrintPreviewDialog2"
        Me.PrintPreviewDialog2.Visible = False
        '
        'frmPrintOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.Controls.Add(Me.btn損益構成図印刷)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtコメント)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtタイトル)
        Me.Controls.Add(Me.btn閉じる)
        Me.Controls.Add(Me.btnプリンタ設定)
        Me.Controls.Add(Me.btn損益分岐点図印刷)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmPrintOut"
        Me.Text = "frmPrintOut"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn損益分岐点図印刷 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents btnプリンタ設定 As System.Windows.Forms.Button
    Friend WithEvents btn閉じる As System.Windows.Forms.Button
    Friend WithEvents txtタイトル As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtコメント As System.Windows.Forms.TextBox
    Friend WithEvents btn損益構成図印刷 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog2 As System.Windows.Forms.PrintPreviewDialog
End Class
