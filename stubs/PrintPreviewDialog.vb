' Stand-in for the print button of Windows Forms' PrintPreviewDialog: Mono's dialog leaves that
' button empty, so this one hands its click to the previewed document's Print, as .NET's does.
' Where the dialog has no ToolBar (.NET draws a ToolStrip) it adds nothing.
Public Class PrintPreviewDialog
    Inherits System.Windows.Forms.PrintPreviewDialog

    Public Sub New()
        For Each bar As ToolBar In Controls.OfType(Of ToolBar)()
            AddHandler bar.ButtonClick, Sub(sender, e) If e.Button Is bar.Buttons(0) Then Document.Print()
        Next
    End Sub
End Class
