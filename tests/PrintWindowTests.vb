Imports System.IO
Imports 損益分岐点分析.My

''' <summary>The print window, its two previews and the printer setting.</summary>
Public Class PrintWindowTests
    <Fact>
    Public Sub PrintWindowOpensWithPlaceholdersAndClosesItself()
        Dim f As 損益分岐点分析フォーム = Fresh()
        ' The print window opens modally, so PerformClick blocks until it closes, and Answer's
        ' timer has to answer it from inside that click.
        Answer(Sub() f.btn印刷へ.PerformClick(),
               Sub(window)
                   Dim p As frmPrintOut = MyProject.Forms.frmPrintOut
                   Assert.Same(p, window)
                   Assert.True(p.Modal)
                   Assert.Equal("○○店", p.txtタイトル.Text)
                   Assert.Equal("○年○月～○年○月", p.txtコメント.Text)
                   p.btn閉じる.PerformClick()
                   ' Closing hides the window instead of disposing it, so Answer finds nothing
                   ' left to close.
                   Assert.False(p.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub BreakEvenPreviewDrawsTheFiguresAndPrintsThroughThePrinter()
        Fresh()
        TypeExample()
        Dim pdfs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Each job sent to the default printer is counted as a new file in the user's PDF folder.
        Dim printed As Func(Of Integer) = Function() If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Length, 0)
        Dim before As Integer = printed()
        Dim p As frmPrintOut = MyProject.Forms.frmPrintOut
        ' The second answer gets the print window and opens the chart preview. The third invokes
        ' the preview toolbar's first button, whose handler prints the document through
        ' StandardPrintController.
        Answer(Sub() MainWindow.btn印刷へ.PerformClick(),
               Sub(window) p.btn損益分岐点図印刷.PerformClick(),
               Sub(preview)
                   Assert.Same(p.PrintDocument1, p.PrintPreviewDialog1.Document)
                   Dim bar As ToolBar = preview.Controls.OfType(Of ToolBar)().Single()
                   Raise(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(bar.Buttons(0)))
               End Sub)
        Dim waited As Integer = 0
        ' The file is written after Print returns, so this polls every 200 ms for up to 30
        ' seconds.
        Do While printed() = before AndAlso waited < 30000
            Threading.Thread.Sleep(200)
            waited += 200
        Loop
        Assert.True(printed() > before, "no PDF from the printer")
        ' The actual fixed costs, 1,993,376 on an axis of 5,628,372, in 1/300 inch from the top 350.
        Assert.True(PageHas(Page(p.PrintDocument1), Color.Blue, 450, 350 + 1899 - 1993376D / 5628372D * 1899))
        ' Other sales alone: no sales to take the cost ratio of, the cost line lies flat at the bottom.
        Fresh()
        ' Fresh also drops the print window, so Page draws a new one's document from these four
        ' figures.
        TypeActuals("615", "0", "0", "12686")
        ' At 1,500 units in, the line is found at the plot's bottom edge.
        Assert.True(PageHas(Page(MyProject.Forms.frmPrintOut.PrintDocument1), Color.Blue, 1500, 350 + 1899))
    End Sub

    <Fact>
    Public Sub ProfitStructurePreviewDrawsTheSalesBar()
        Dim f As 損益分岐点分析フォーム = Fresh()
        TypeActuals("300", "1500", "1500", "200", "1200", "500", "300")
        Dim p As frmPrintOut = MyProject.Forms.frmPrintOut
        Answer(Sub() f.btn印刷へ.PerformClick(),
               Sub(window) p.btn損益構成図印刷.PerformClick(),
               Sub(preview) Assert.Same(p.PrintDocument2, p.PrintPreviewDialog2.Document))
        ' With a profit the 100% bar is 1500 units tall, from 300 to 1800.
        Dim drawn As Bitmap = Page(p.PrintDocument2)
        ' Black at 1,800 marks the top of the actual bar when there is a profit.
        Assert.True(PageHas(drawn, Color.Black, 400, 1800))
    End Sub

    <Fact>
    Public Sub ProfitStructureShrinksTheBarForALoss()
        Fresh()
        TypeExample()
        ' Sales over sales plus the loss: 2,814,186 / 3,450,807 of 1500 units.
        Dim drawn As Bitmap = Page(MyProject.Forms.frmPrintOut.PrintDocument2)
        Assert.True(PageHas(drawn, Color.Black, 400, 300 + 1500D * 2814186D / 3450807D))
        ' With the loss, nothing is drawn at the full-height line.
        Assert.False(PageHas(drawn, Color.Black, 400, 1800))
        ' The budget bar, below the actual one, is scaled from 1500 units by its own loss.
        Dim sales As Decimal = CDec(MainWindow.Uc売上高計.txt予算.Text)
        Dim loss As Decimal = -CDec(MainWindow.Uc営業利益.txt予算.Text)
        ' The budget bar's figures are read back from the main window's budget boxes.
        Assert.True(PageHas(drawn, Color.Black, 400, 1973 + Math.Round(1500D * sales / (sales + loss))))
    End Sub

    <Fact>
    Public Sub ProfitStructureWithoutSalesSaysDataIsMissing()
        Fresh()
        ' Page renders the document without showing any dialog, yet the message box still opens,
        ' during rendering itself.
        Answer(Sub() Page(MyProject.Forms.frmPrintOut.PrintDocument2),
               Sub(box) Assert.Contains("必要なデータが入力されていません", Said(box)))
    End Sub

    <Fact>
    Public Sub PrinterSettingMakesTheChosenPrinterTheDefault()
        Dim f As 損益分岐点分析フォーム = Fresh()
        Dim p As frmPrintOut = MyProject.Forms.frmPrintOut
        ' Finally sets PDF back as the default, so later tests still print to the PDF folder.
        Try
            Answer(Sub() f.btn印刷へ.PerformClick(),
                   Sub(window) p.btnプリンタ設定.PerformClick(),
                   Sub(dialog)
                       ' The printer list sits inside nested containers, so Controls walks the
                       ' whole tree.
                       Dim printers As ComboBox = Controls(dialog).OfType(Of ComboBox)().Single()
                       printers.SelectedItem = "PDF2"
                       DirectCast(dialog.AcceptButton, Button).PerformClick()
                   End Sub,
                   Sub(box) Assert.Contains("プリンタを設定しました。", Said(box)))
            ' lpstat -d reports the default CUPS printer, which shows the choice reached the
            ' system.
            Assert.Contains("PDF2", Run("lpstat", "-d"))
        Finally
            Run("lpoptions", "-d PDF")
        End Try
    End Sub

    Private Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        ' The walk is depth-first, each child's descendants before the child itself; callers here
        ' only filter by type.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) Controls(c).Concat({c}))
    End Function

    Private Function Run(ByVal command As String, ByVal args As String) As String
        ' Only standard output is captured and returned. The exit code is not looked at.
        Dim info As New ProcessStartInfo(command, args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using started As Process = Process.Start(info)
            Return started.StandardOutput.ReadToEnd()
        End Using
    End Function
End Class
