' Prints two charts from figures read out of the 損益分岐点分析フォーム controls. Each print button opens a
' preview dialog bound to one PrintDocument, and that document's PrintPage handler draws the page
' in 1/300-inch units. PrintDocument1 draws a break-even chart scaled to actual total sales times
' the form's scale percentage, with budget lines in pink and actual lines in blue. PrintDocument2
' draws stacked boxes that split sales into costs and profit, first for actuals and then for
' budget, under the title and comment texts that are preset on load. The printer button passes the
' chosen printer on by making it the Windows default.
Option Explicit On
Imports System.Drawing.Text
Imports System.Reflection
Public Class frmPrintOut
    ''' <summary>
    ''' Page size in document units; set to 2100 on every PrintDocument1 page and used to size the
    ''' square plot area.
    ''' </summary>
    Private gPWidth As Integer
    Private gPHeight As Integer
    ''' <summary>
    ''' Margins of the break-even plot: the frame starts gLeft from the left and gTop from the top,
    ''' and gBottom is taken off the page height, so with these values the plot is 1899 units
    ''' square.
    ''' </summary>
    Private gLeft As Integer = 200
    Private gBottom As Integer = 200
    Private gTop As Integer = 350
    ''' <summary>
    ''' Recalculated on every PrintDocument1 page; only gYMax scales drawn values, while gXMax takes
    ''' part only in the nonzero check that decides whether anything is drawn.
    ''' </summary>
    Private gXMax, gYMax As Decimal
    
    Private Sub btn損益分岐点図印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn損益分岐点図印刷.Click
        ' The preview is bound to PrintDocument1 on each click, so PrintDocument1_PrintPage runs
        ' as the preview renders.
        PrintPreviewDialog1.Width = 500
        PrintPreviewDialog1.Height = 750
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Actual total sales 1,000,000 at a scale of 150 gives 1,500,000, leaving a third of the
        ' plot above the actual sales level; CDec throws if the text is not a number.
        gYMax = CDec(損益分岐点分析フォーム.Uc売上高計.txt実績.Text) * 損益分岐点分析フォーム.nudグラフ尺度.Value / 100
        gXMax = CDec(損益分岐点分析フォーム.Uc患者数.txt実績.Text) * 損益分岐点分析フォーム.nudグラフ尺度.Value / 100
        Dim dc As Decimal

        Dim gr As Graphics = e.Graphics
        ' Document units are 1/300 inch; every coordinate below is in these units.
        gr.PageUnit = GraphicsUnit.Document

        ' 用紙サイズ
        gPHeight = 2100 '約A4縦
        gPWidth = 2100 '約A4横

        ' Both sides come to 2100 - 200 - 1 = 1899; the 45-degree sales lines below rely on width
        ' and height being equal.
        Dim PlotHeight As Integer = gPHeight - gBottom - 1
        Dim PlotWidth As Integer = gPWidth - gLeft - 1

        ' X軸とY軸の目盛最大値をセット

        If gYMax <> 0 And gXMax <> 0 Then

            ' ペンオブジェクトを作成

            Dim 塗りペン As New Pen(Color.Black, 5)
            ' Reached only when both maxima are nonzero, which also keeps the divisions by gYMax
            ' from failing; otherwise the page prints blank.
            Dim 実績ペン As New Pen(Color.Blue, 5)
            Dim 予算ペン As New Pen(Color.DeepPink, 2)
            Dim 売上高ペン As New Pen(Color.BlueViolet, 7)
            Dim 線ペン As New Pen(Color.Black)
            Dim 線ペン2 As New Pen(Color.DeepPink)
            Dim Font As New Font("MS UI Gothic", 9)
            Dim Font2 As New Font("MS UI Gothic", 14)

            ' ペンのラインタイプを設定する
            線ペン.DashStyle = Drawing2D.DashStyle.Dash
            線ペン2.DashStyle = Drawing2D.DashStyle.Dash
            '枠
            gr.DrawString("損益分岐点図", Font2, Brushes.Black, gPWidth / 2 - 100, gTop - 180)
            gr.DrawString(txtタイトル.Text, Font2, Brushes.Black, gLeft + 50, gTop - 95)
            ' Shifted left 25 units per character to approximate right alignment: a 10-character
            ' comment starts at 200 + 1800 - 250 = 1750.
            gr.DrawString(txtコメント.Text, Font, Brushes.Black, gLeft + 1800 - txtコメント.TextLength * 25, gTop - 70)
            gr.DrawRectangle(塗りペン, 0 + gLeft, gTop, PlotWidth, PlotHeight)
            '境界線

            Dim X1 As Integer = gLeft
            ' Amounts map to gTop + PlotHeight - amount / gYMax * PlotHeight, so zero lies on the
            ' bottom edge and gYMax on the top; with gYMax 1,500,000, an amount of 500,000 lands
            ' at 350 + 1899 - 633 = 1616.
            Dim Y1 As Integer = Convert.ToInt32(PlotHeight - (CDec(損益分岐点分析フォーム.Uc他売上.txt予算.Text) / gYMax * PlotHeight) + gTop)
            ' The end moves right by the plot width minus the same offset, giving a 45-degree line
            ' that starts at budget other sales on the left edge and meets the top edge.
            Dim X2 As Integer = Convert.ToInt32(gLeft + PlotWidth - (CDec(損益分岐点分析フォーム.Uc他売上.txt予算.Text) / gYMax * PlotHeight))
            Dim Y2 As Integer = gTop

            gr.DrawLine(予算ペン, X1, Y1, X2, Y2)

            X1 = gLeft
            ' Budget fixed cost is personnel plus other fixed cost, drawn level across the whole
            ' plot.
            Y1 = Convert.ToInt32(PlotHeight - ((CDec(損益分岐点分析フォーム.Uc人件費.txt予算.Text) + CDec(損益分岐点分析フォーム.Uc他固定費.txt予算.Text)) / gYMax * PlotHeight) + gTop)
            X2 = gLeft + PlotWidth
            Y2 = Y1
            gr.DrawLine(予算ペン, X1, Y1, X2, Y2)
            gr.DrawString("予算固定費", Font, Brushes.Red, X2 - 80, Y2 + 10)

            X1 = gLeft
            ' Starts at the fixed-cost level so the variable-cost line stacks on top of fixed
            ' cost.
            Y1 = Convert.ToInt32(PlotHeight - ((CDec(損益分岐点分析フォーム.Uc人件費.txt予算.Text) + CDec(損益分岐点分析フォーム.Uc他固定費.txt予算.Text)) / gYMax * PlotHeight) + gTop)
            X2 = gLeft + PlotWidth
            ' With no budget sales the ratio is taken as 0; the gYMax check above does not cover
            ' this divisor.
            dc = If(CDec(損益分岐点分析フォーム.Uc売上高.txt予算.Text) = 0, 0, CDec(損益分岐点分析フォーム.Uc変動費.txt予算.Text) / CDec(損益分岐点分析フォーム.Uc売上高.txt予算.Text))
            ' Rises by the cost ratio times the plot width: a ratio of 0.4 lifts the right end
            ' about 760 units above the fixed-cost line.
            Y2 = Convert.ToInt32(Y1 - (dc * PlotWidth))
            gr.DrawLine(予算ペン, X1, Y1, X2, Y2)
            gr.DrawString("予算変動費", Font, Brushes.Red, X2 - 80, Y2 + 35)

            ' The horizontal position uses the same gYMax scale, so this dashed line stands at
            ' budget total sales; a value above gYMax falls outside the frame.
            X1 = Convert.ToInt32(gLeft + CDec(損益分岐点分析フォーム.Uc売上高計.txt予算.Text) / gYMax * PlotWidth)
            Y1 = gTop
            X2 = Convert.ToInt32(gLeft + CDec(損益分岐点分析フォーム.Uc売上高計.txt予算.Text) / gYMax * PlotWidth)
            Y2 = PlotHeight + gTop
            gr.DrawLine(線ペン2, X1, Y1, X2, Y2)
            gr.DrawString("予算", Font, Brushes.Red, X2 - 40, Y2 + 10)
            'Ｙ軸
            X1 = gLeft
            ' Actual lines repeat the budget construction with actual figures and heavier pens,
            ' drawn after the budget lines so they paint over them.
            Y1 = Convert.ToInt32(PlotHeight - (CDec(損益分岐点分析フォーム.Uc他売上.txt実績.Text) / gYMax * PlotHeight) + gTop)
            X2 = Convert.ToInt32(gLeft + PlotWidth - (CDec(損益分岐点分析フォーム.Uc他売上.txt実績.Text) / gYMax * PlotHeight))
            Y2 = gTop
            gr.DrawLine(売上高ペン, X1, Y1, X2, Y2)
            gr.DrawString("売上高", Font, Brushes.Black, X2 - 210, Y2 + 50)
            X1 = gLeft
            Y1 = Convert.ToInt32(PlotHeight - ((CDec(損益分岐点分析フォーム.Uc人件費.txt実績.Text) + CDec(損益分岐点分析フォーム.Uc他固定費.txt実績.Text)) / gYMax * PlotHeight) + gTop)
            X2 = gLeft + PlotWidth
            Y2 = Y1
            gr.DrawLine(実績ペン, X1, Y1, X2, Y2)
            gr.DrawString("実績固定費", Font, Brushes.Black, X2 - 80, Y2 - 50)

            X1 = gLeft
            Y1 = Convert.ToInt32(PlotHeight - ((CDec(損益分岐点分析フォーム.Uc人件費.txt実績.Text) + CDec(損益分岐点分析フォーム.Uc他固定費.txt実績.Text)) / gYMax * PlotHeight) + gTop)
            X2 = gLeft + PlotWidth
            dc = If(CDec(損益分岐点分析フォーム.Uc売上高.txt実績.Text) = 0, 0, CDec(損益分岐点分析フォーム.Uc変動費.txt実績.Text) / CDec(損益分岐点分析フォーム.Uc売上高.txt実績.Text))
            Y2 = Convert.ToInt32(Y1 - (dc * PlotWidth))
            gr.DrawLine(実績ペン, X1, Y1, X2, Y2)
            gr.DrawString("実績変動費", Font, Brushes.Black, X2 - 80, Y2 - 50)

            X1 = Convert.ToInt32(gLeft + CDec(損益分岐点分析フォーム.Uc売上高計.txt実績.Text) / gYMax * PlotWidth)
            Y1 = gTop
            X2 = Convert.ToInt32(gLeft + CDec(損益分岐点分析フォーム.Uc売上高計.txt実績.Text) / gYMax * PlotWidth)
            ' The actual sales line stops 40 units above the bottom edge and its label is drawn
            ' there, inside the frame, unlike the budget label below it.
            Y2 = PlotHeight - 40 + gTop
            gr.DrawLine(線ペン, X1, Y1, X2, Y2)
            gr.DrawString("実績", Font, Brushes.Black, X2 - 40, Y2)

            'Ｘ軸
            X2 = gLeft
            Y2 = gTop + PlotHeight
            ' Only the actual personnel cost text is printed at the frame's bottom-left corner; no
            ' scale ticks are drawn.
            gr.DrawString(損益分岐点分析フォーム.Uc人件費.txt実績.Text, Font, Brushes.Black, X2, Y2)
            塗りペン.Dispose()
            実績ペン.Dispose()
            予算ペン.Dispose()
            売上高ペン.Dispose()
            線ペン.Dispose()
            線ペン2.Dispose()
            ' Pens and fonts are released inside the branch that created them.
            Font.Dispose()
            Font2.Dispose()
        End If


    End Sub

    ''' <summary>
    ''' Builds fresh printer settings with the page range preset to 1 through 32767; on OK it makes
    ''' the chosen printer the Windows default.
    ''' </summary>
    Private Sub btnプリンタ設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnプリンタ設定.Click
        Dim PrintDialog1 As New PrintDialog
        Dim PrinterSettings1 As New Printing.PrinterSettings
        PrintDialog1.PrinterSettings = PrinterSettings1
        PrintDialog1.PrinterSettings.PrintRange = Printing.PrintRange.SomePages
        PrintDialog1.PrinterSettings.MaximumPage = 32767
        PrintDialog1.PrinterSettings.MinimumPage = 1
        PrintDialog1.PrinterSettings.FromPage = 1
        PrintDialog1.PrinterSettings.ToPage = 32767 '1から我慢するのもつらいから
        PrintDialog1.PrintToFile = True
        PrintDialog1.PrinterSettings.Copies = 0
        PrintDialog1.AllowSomePages = True
        PrintDialog1.AllowSelection = True
        PrintDialog1.ShowHelp = True
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            Dim obj As Type
            Dim target As Object
            ' A late-bound COM object; SetDefaultPrinter is invoked through reflection by name
            ' with the printer name as its only argument.
            target = CreateObject("WScript.Network")
            obj = target.GetType()
            obj.InvokeMember("SetDefaultPrinter", BindingFlags.InvokeMethod, Nothing, target, New Object() {PrintDialog1.PrinterSettings.PrinterName})
            MessageBox.Show("プリンタを設定しました。")
        End If
        PrintDialog1.Dispose()

    End Sub

    Private Sub btn閉じる_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn閉じる.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Placeholder heading texts; both PrintPage handlers print whatever these boxes hold.
    ''' </summary>
    Private Sub frmPrintOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtタイトル.Text = "○○店"
        txtコメント.Text = "○年○月～○年○月"
      
    End Sub

    Private Sub btn損益構成図印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn損益構成図印刷.Click
        PrintPreviewDialog2.Width = 500
        PrintPreviewDialog2.Height = 750
        PrintPreviewDialog2.Document = PrintDocument2
        PrintPreviewDialog2.ShowDialog()
    End Sub
    ''' <summary>
    ''' Draws an actual chart above a budget chart, where a column height X of 1500 units stands for
    ''' 100 percent of total sales and each box is as tall as its share. Columns start at x = 200,
    ''' 620, 1040, 1460 and 1880: sales; variable cost over gross profit; fixed cost over operating
    ''' profit; personnel over other fixed cost; and net profit. Boxes are bottom-aligned, so parts
    ''' that add up meet edge to edge.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Dim str As String
        Dim 枠ペン As New Pen(Color.Black, 3)
        ' PadLeft alignment of the percentages and amounts depends on this fixed-pitch font.
        Dim ft As New Font("ＭＳ　ゴシック", 11)
        Dim br As System.Drawing.Brush = Brushes.Black

        ' Long variables round the decimal amounts to whole numbers on assignment; YY keeps total
        ' sales as the divisor for every share.
        Dim TM, YY, PP As Long
        Dim r, PTY, PTPM As Decimal
        Dim y As Integer = 300
        Dim X As Integer = 1500
        Dim gr As Graphics = e.Graphics
        gr.PageUnit = GraphicsUnit.Document
        Dim Font1 As New Font("ＭＳ　ゴシック", 14)
        Dim Font2 As New Font("ＭＳ　ゴシック", 12)
        Dim Font3 As New Font("ＭＳ　ゴシック", 9)
        Dim d1, d2 As Decimal
        If CDec(損益分岐点分析フォーム.Uc営業利益.txt実績.Text) < 0 Then
            ' With a loss the cost boxes reach past sales by the loss, so X shrinks to sales /
            ' (sales + loss) of 1500: sales 1,000 and loss 250 give 0.8 and X = 1200, so the 125
            ' percent cost column takes exactly 1500.
            d1 = CDec(損益分岐点分析フォーム.Uc売上高計.txt実績.Text) / (CDec(損益分岐点分析フォーム.Uc売上高計.txt実績.Text) + (Math.Abs(CDec(損益分岐点分析フォーム.Uc営業利益.txt実績.Text))))
            X = X * d1
        End If

        gr.DrawString("損益構成図", Font1, br, 1040, y - 200)
        gr.DrawString(txtタイトル.Text, ft, br, 242, y - 75)
        gr.DrawString(txtコメント.Text, Font3, br, 242 + 1428, y - 75)
        gr.DrawString("《実績》", Font1, br, 242, y - 150)

        Dim UpperLeftX As Integer = 200
        Dim UpperLeftY As Integer = y
        Dim Height As Integer = 420
        ' Height is passed as the rectangle's width and Width as its height, so Height is a box's
        ' horizontal size and Width its vertical size.
        Dim Width As Integer = X
        Dim LeftX As Integer = UpperLeftX + 3
        ' Centres the two text rows vertically: the percentage row starts 52.5 units above the
        ' middle and the amount row k1 below it.
        Dim LeftY As Integer = UpperLeftY + Width / 2 - 52.5
        Dim k1 As Integer = 52
        Dim k2 As Integer = 28

        ' Drawn before the sales check, so a failed check still leaves this frame and the headings
        ' on the page.
        gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)

        ' Also guards the divisions by YY; the message box appears while the preview renders, and
        ' the budget half is then not drawn either.
        If CDec(損益分岐点分析フォーム.Uc売上高計.txt実績.Text) <= 0 Then
            MsgBox("必要なデータが入力されていません")
            Exit Sub
        Else
            str = "売上高計"
            TM = CDec(損益分岐点分析フォーム.Uc売上高計.txt実績.Text)
            YY = TM
            r = TM / YY * 100
            gr.DrawString(str, ft, br, LeftX + k2, LeftY)
            ' Name and percentage share a row: the name is indented k2, and the percentage is
            ' padded to 23 characters to sit right of it.
            gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
            ' The #,### format renders zero as an empty string, so a zero amount shows only 円.
            gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)

            str = "変動費"

            TM = CDec(損益分岐点分析フォーム.Uc変動費.txt実績.Text)
            r = TM / YY * 100

            UpperLeftX = 620
            UpperLeftY = y
            Height = 1260
            ' The variable-cost box is 1260 wide and hangs from the top of the column; its text
            ' goes in the middle third, 420 units in.
            Width = Math.Ceiling(X * r / 100)
            LeftX = UpperLeftX + Height / 3 + 3
            LeftY = UpperLeftY + Width / 2 - 52.5
            gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
            gr.DrawString(str, ft, br, LeftX + k2, LeftY)
            gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
            gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)
            PP = YY - CDec(損益分岐点分析フォーム.Uc変動費.txt実績.Text)
            r = PP / YY * 100
            str = "荒 利"
            UpperLeftX = 620
            ' Gross profit is sales minus variable cost, so its box starts where the variable box
            ' ends: variable 600 of sales 1,000 at X = 1500 gives a 900-unit variable box and a
            ' gross-profit box from y + 900, 600 tall.
            UpperLeftY = y + X * ((100 - r) / 100)
            Height = 420
            Width = X * r / 100
            LeftX = UpperLeftX + 3
            LeftY = UpperLeftY + Width / 2 - 52.5
            gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
            gr.DrawString(str, ft, br, LeftX + k2, LeftY)
            gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
            gr.DrawString(String.Format("{0:#,###}円", PP).PadLeft(16), ft, br, LeftX, LeftY + k1)


            str = "営業損益"

            TM = CDec(損益分岐点分析フォーム.Uc営業利益.txt実績.Text)
            r = TM / YY * 100
            PTPM = r
            UpperLeftX = 1040
            ' With a loss r is negative, so this top lies below y + X and the computed box height
            ' is negative.
            UpperLeftY = y + X * ((100 - r) / 100)
            Height = 840
            Width = X * r / 100
            ' A loss moves the text 420 units left, into the gross-profit column.
            If TM < 0 Then
                LeftX = UpperLeftX - 420
            Else
                LeftX = UpperLeftX + Height / 4 + 2
            End If
            ' Above 0 and up to 3 percent the box is thinner than the two text rows (2 percent of
            ' 1500 is 30 units), so the text goes at the box's lower edge instead.
            If r > 0 And r <= 3 Then
                LeftY = UpperLeftY + Width
            Else
                LeftY = UpperLeftY + Width / 2 - 52.5
            End If

            gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
            gr.DrawString(str, ft, br, LeftX + k2 - 50, LeftY)
            gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
            gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)
            str = "固定費"
            TM = CDec(損益分岐点分析フォーム.Uc人件費.txt実績.Text) + CDec(損益分岐点分析フォーム.Uc他固定費.txt実績.Text)
            r = TM / YY * 100

            UpperLeftX = 1040
            ' Subtracting PTPM stacks fixed cost on top of operating profit; with a loss it
            ' reaches below the sales column, e.g. sales 1,000, loss 250, fixed 650, X = 1200
            ' gives a box from y + 720 to y + 1500.
            UpperLeftY = y + X * ((100 - r - PTPM) / 100)
            Height = 420
            Width = X * r / 100
            LeftX = UpperLeftX + 3
            LeftY = UpperLeftY + Width / 2 - 52.5
            gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
            gr.DrawString(str, ft, br, LeftX + k2, LeftY)
            gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
            gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)

            str = "他固定費"
            TM = CDec(損益分岐点分析フォーム.Uc他固定費.txt実績.Text)
            r = TM / YY * 100
            ' Kept so the personnel box can be stacked above other fixed cost.
            PTY = r
            UpperLeftX = 1460
            UpperLeftY = y + X * ((100 - r - PTPM) / 100)
            Height = 420
            Width = X * (r / 100)
            LeftX = UpperLeftX + 3
            LeftY = UpperLeftY + Width / 2 - 52.5
            gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)

            gr.DrawString(str, ft, br, LeftX + k2, LeftY)
            gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
            gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)

            str = "人件費"
            TM = CDec(損益分岐点分析フォーム.Uc人件費.txt実績.Text)
            r = TM / YY * 100
            UpperLeftX = 1460
            ' Personnel sits on other fixed cost, which sits on the operating-profit level.
            UpperLeftY = y + X * ((100 - r - PTY - PTPM) / 100)
            Height = 420
            Width = X * r / 100
            LeftX = UpperLeftX + 3
            LeftY = UpperLeftY + Width / 2 - 52.5
            gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
            gr.DrawString(str, ft, br, LeftX + k2, LeftY)
            gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
            gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)

            str = "純利益"
            ' The operating-profit figure again, drawn as its own box in the rightmost column.
            TM = CDec(損益分岐点分析フォーム.Uc営業利益.txt実績.Text)
            r = TM / YY * 100
            PTPM = r
            UpperLeftX = 1880
            UpperLeftY = y + X * ((100 - r) / 100)
            Height = 420
            Width = X * r / 100
            LeftX = UpperLeftX + 3
            If r > 0 And r <= 3 Then
                LeftY = UpperLeftY + Width
            Else
                LeftY = UpperLeftY + Width / 2 - 52.5
            End If

            gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
            gr.DrawString(str, ft, br, LeftX + k2, LeftY)
            gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
            gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)

            ' Places the budget chart below the actual one: y = 300 and X = 1500 give 300 + 300 +
            ' 1500 + 150 = 2250, and a shrunken actual X moves it up by the same amount.
            y = y + (y + X + 150)
            ' Reset so the actual chart's loss scaling does not carry over to the budget chart.
            X = 1500

            If CDec(損益分岐点分析フォーム.Uc営業利益.txt予算.Text) < 0 Then
                d2 = CDec(損益分岐点分析フォーム.Uc売上高計.txt予算.Text) / (CDec(損益分岐点分析フォーム.Uc売上高計.txt予算.Text) + (Math.Abs(CDec(損益分岐点分析フォーム.Uc営業利益.txt予算.Text))))
                X = X * d2
            End If

            ' The budget half repeats the title, comment and section heading but not the main
            ' chart title.
            gr.DrawString(txtタイトル.Text, ft, br, 242, y - 75)
            gr.DrawString(txtコメント.Text, Font3, br, 242 + 1428, y - 75)
            gr.DrawString("《予算》", Font1, br, 242, y - 150)

            UpperLeftX = 200
            UpperLeftY = y
            Height = 420
            Width = X
            LeftX = UpperLeftX + 3
            LeftY = UpperLeftY + Width / 2 - 52.5
            k1 = 52
            k2 = 28

            gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)

            ' A failure here leaves the actual chart complete and the budget half with only its
            ' headings and sales frame.
            If CDec(損益分岐点分析フォーム.Uc売上高計.txt予算.Text) <= 0 Then
                MsgBox("必要なデータが入力されていません")
                Exit Sub
            Else
                ' The budget boxes follow the actual layout line for line, reading the 予算 boxes
                ' instead of 実績.
                str = "売上高計"
                TM = CDec(損益分岐点分析フォーム.Uc売上高計.txt予算.Text)
                YY = TM
                r = TM / YY * 100
                gr.DrawString(str, ft, br, LeftX + k2, LeftY)
                gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
                gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)

                str = "変動費"

                TM = CDec(損益分岐点分析フォーム.Uc変動費.txt予算.Text)
                r = TM / YY * 100

                UpperLeftX = 620
                UpperLeftY = y
                Height = 1260
                Width = Math.Ceiling(X * r / 100)
                LeftX = UpperLeftX + Height / 3 + 3
                LeftY = UpperLeftY + Width / 2 - 52.5
                gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
                gr.DrawString(str, ft, br, LeftX + k2, LeftY)
                gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
                gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)
                PP = YY - CDec(損益分岐点分析フォーム.Uc変動費.txt予算.Text)
                r = PP / YY * 100
                str = "荒 利"
                UpperLeftX = 620
                UpperLeftY = y + X * ((100 - r) / 100)
                Height = 420
                Width = X * r / 100
                LeftX = UpperLeftX + 3
                LeftY = UpperLeftY + Width / 2 - 52.5
                gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
                gr.DrawString(str, ft, br, LeftX + k2, LeftY)
                gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
                gr.DrawString(String.Format("{0:#,###}円", PP).PadLeft(16), ft, br, LeftX, LeftY + k1)

                str = "営業損益"

                TM = CDec(損益分岐点分析フォーム.Uc営業利益.txt予算.Text)
                r = TM / YY * 100
                PTPM = r
                UpperLeftX = 1040
                UpperLeftY = y + X * ((100 - r) / 100)
                Height = 840
                Width = X * r / 100
                If TM < 0 Then
                    LeftX = UpperLeftX - 420
                Else
                    LeftX = UpperLeftX + Height / 4 + 2
                End If
                If r > 0 And r <= 3 Then
                    LeftY = UpperLeftY + Width
                Else
                    LeftY = UpperLeftY + Width / 2 - 52.5
                End If

                gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
                gr.DrawString(str, ft, br, LeftX + k2 - 50, LeftY)
                gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
                gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)
                str = "固定費"
                TM = CDec(損益分岐点分析フォーム.Uc人件費.txt予算.Text) + CDec(損益分岐点分析フォーム.Uc他固定費.txt予算.Text)
                r = TM / YY * 100
              
                UpperLeftX = 1040
                UpperLeftY = y + X * ((100 - r - PTPM) / 100)
                Height = 420
                Width = X * r / 100
                LeftX = UpperLeftX + 3
                LeftY = UpperLeftY + Width / 2 - 52.5
                gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
                gr.DrawString(str, ft, br, LeftX + k2, LeftY)
                gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
                gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)

                str = "他固定費"
                TM = CDec(損益分岐点分析フォーム.Uc他固定費.txt予算.Text)
                r = TM / YY * 100
                PTY = r
                UpperLeftX = 1460
                UpperLeftY = y + X * ((100 - r - PTPM) / 100)
                Height = 420
                Width = X * (r / 100)
                LeftX = UpperLeftX + 3
                LeftY = UpperLeftY + Width / 2 - 52.5
                gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
                gr.DrawString(str, ft, br, LeftX + k2, LeftY)
                gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
                gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)

                str = "人件費"
                TM = CDec(損益分岐点分析フォーム.Uc人件費.txt予算.Text)
                r = TM / YY * 100
                UpperLeftX = 1460
                UpperLeftY = y + X * ((100 - r - PTY - PTPM) / 100)
                Height = 420
                Width = X * r / 100
                LeftX = UpperLeftX + 3
                LeftY = UpperLeftY + Width / 2 - 52.5
                gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
                gr.DrawString(str, ft, br, LeftX + k2, LeftY)
                gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
                gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)

                str = "純利益"
                TM = CDec(損益分岐点分析フォーム.Uc営業利益.txt予算.Text)
                r = TM / YY * 100
                PTPM = r
                UpperLeftX = 1880
                UpperLeftY = y + X * ((100 - r) / 100)
                Height = 420
                Width = X * r / 100
                LeftX = UpperLeftX + 3
                If r > 0 And r <= 3 Then
                    LeftY = UpperLeftY + Width
                Else
                    LeftY = UpperLeftY + Width / 2 - 52.5
                End If

                gr.DrawRectangle(枠ペン, UpperLeftX, UpperLeftY, Height, Width)
                gr.DrawString(str, ft, br, LeftX + k2, LeftY)
                gr.DrawString(String.Format("{0:0.0}%", r).PadLeft(23), ft, br, LeftX, LeftY)
                gr.DrawString(String.Format("{0:#,###}円", TM).PadLeft(16), ft, br, LeftX, LeftY + k1)

            End If
        End If
    End Sub


End Class
