' Stand-in for the print button of Windows Forms' PrintPreviewDialog: Mono's dialog leaves that
' button empty and keeps its preview controller on the document, so this one, as .NET's does,
' prints the previewed document to the printer. Where the dialog has no ToolBar (.NET draws a
' ToolStrip) it adds nothing.
Public Class PrintPreviewDialog
    Inherits System.Windows.Forms.PrintPreviewDialog

    Public Sub New()
        For Each bar As ToolBar In Controls.OfType(Of ToolBar)()
            AddHandler bar.ButtonClick,
                Sub(sender, e)
                    If e.Button IsNot bar.Buttons(0) Then Return
                    Document.PrintController = New Printing.StandardPrintController()
                    Document.Print()
                End Sub
        Next
    End Sub
End Class
