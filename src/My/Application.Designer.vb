Namespace My
    ''' <summary>
    ''' The program starts with the default instance of the main form, which frmPrintOut reads.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.損益分岐点分析フォーム
        End Sub
    End Class
End Namespace
