<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc項目
    Inherits System.Windows.Forms.UserControl

    'UserControl は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.components = New System.ComponentModel.Container
        Me.txt項目 = New System.Windows.Forms.TextBox
        Me.txt実績 = New System.Windows.Forms.TextBox
        Me.txt予算 = New System.Windows.Forms.TextBox
        Me.txtPersent = New System.Windows.Forms.TextBox
        Me.txt差額 = New System.Windows.Forms.TextBox
        Me.nud予算 = New System.Windows.Forms.NumericUpDown
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.nud予算, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt項目
        '
        Me.txt項目.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt項目.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt項目.Location = New System.Drawing.Point(2, 5)
        Me.txt項目.Name = "txt項目"
        Me.txt項目.ReadOnly = True
        Me.txt項目.Size = New System.Drawing.Size(66, 12)
        Me.txt項目.TabIndex = 11
        Me.txt項目.TabStop = False
        Me.txt項目.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt実績
        '
        Me.txt実績.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt実績.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt実績.Location = New System.Drawing.Point(69, 2)
        Me.txt実績.Name = "txt実績"
        Me.txt実績.Size = New System.Drawing.Size(71, 19)
        Me.txt実績.TabIndex = 15
        Me.txt実績.Text = "0"
        Me.txt実績.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt予算
        '
        Me.txt予算.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.txt予算.Location = New System.Drawing.Point(145, 2)
        Me.txt予算.Name = "txt予算"
        Me.txt予算.ReadOnly = True
        Me.txt予算.Size = New System.Drawing.Size(71, 19)
        Me.txt予算.TabIndex = 16
        Me.txt予算.TabStop = False
        Me.txt予算.Text = "0"
        Me.txt予算.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPersent
        '
        Me.txtPersent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPersent.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPersent.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPersent.Location = New System.Drawing.Point(237, 6)
        Me.txtPersent.Name = "txtPersent"
        Me.txtPersent.ReadOnly = True
        Me.txtPersent.Size = New System.Drawing.Size(33, 11)
        Me.txtPersent.TabIndex = 17
        Me.txtPersent.TabStop = False
        Me.txtPersent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt差額
        '
        Me.txt差額.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt差額.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt差額.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt差額.Location = New System.Drawing.Point(272, 6)
        Me.txt差額.Name = "txt差額"
        Me.txt差額.ReadOnly = True
        Me.txt差額.Size = New System.Drawing.Size(69, 11)
        Me.txt差額.TabIndex = 18
        Me.txt差額.TabStop = False
        Me.txt差額.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nud予算
        '
        Me.nud予算.Location = New System.Drawing.Point(215, 2)
        Me.nud予算.Maximum = New Decimal(New Integer() {1410065408, 2, 0, 0})
        Me.nud予算.Minimum = New Decimal(New Integer() {1410065408, 2, 0, -2147483648})
        Me.nud予算.Name = "nud予算"
        Me.nud予算.Size = New System.Drawing.Size(20, 19)
        Me.nud予算.TabIndex = 19
        Me.nud予算.TabStop = False
        Me.nud予算.Tag = ""
        Me.ToolTip1.SetToolTip(Me.nud予算, "[↑/↓]で1%ずつ、[PageUp/Down]で10%ずつ上下します")
        '
        'uc項目
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.nud予算)
        Me.Controls.Add(Me.txt差額)
        Me.Controls.Add(Me.txtPersent)
        Me.Controls.Add(Me.txt予算)
        Me.Controls.Add(Me.txt実績)
        Me.Controls.Add(Me.txt項目)
        Me.Name = "uc項目"
        Me.Size = New System.Drawing.Size(344, 24)
        CType(Me.nud予算, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt項目 As System.Windows.Forms.TextBox
    Friend WithEvents txt実績 As System.Windows.Forms.TextBox
    Friend WithEvents txt予算 As System.Windows.Forms.TextBox
    Friend WithEvents txtPersent As System.Windows.Forms.TextBox
    Friend WithEvents txt差額 As System.Windows.Forms.TextBox
    Friend WithEvents nud予算 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
