Imports 損益分岐点分析.My

''' <summary>The main window, its rows and the rules they rest on.</summary>
Public Class MainWindowTests
    <Fact>
    Public Sub StartOpensTheDefaultMainWindowWithItsRowsSetUp()
        ' RunProgram clears the default main window and runs MyApplication.Main inside Answer, so
        ' the first window Main shows reaches this lambda as window and is closed afterwards if
        ' the checks leave it open.
        RunProgram(
            Sub(window)
                Dim f As 損益分岐点分析フォーム = MyProject.Forms.損益分岐点分析フォーム
                ' MyProject.Forms hands out the default instance, so this proves Main shows that
                ' very instance rather than a new form.
                Assert.Same(f, window)
                Assert.Equal("処方箋枚数", f.Uc患者数.txt項目.Text)
                Assert.Equal("1日処方箋枚数", f.Uc当り数.txt項目.Text)
                Assert.Equal("薬価差益率", f.Uc薬価差益率.txt項目.Text)
                ' The total row, a computed row, takes no tab stop, has a read-only actual box and
                ' hides its spinner; the count row, a typed row, keeps all three.
                Assert.False(f.Uc売上高計.TabStop)
                Assert.True(f.Uc患者数.TabStop)
                Assert.True(f.Uc売上高計.txt実績.ReadOnly)
                Assert.False(f.Uc患者数.txt実績.ReadOnly)
                Assert.False(f.Uc売上高計.nud予算.Visible)
                Assert.True(f.Uc患者数.nud予算.Visible)
                Assert.Equal(0.1D, f.Uc薬価差益率.nud予算.Increment)
            End Sub)
    End Sub

    <Fact>
    Public Sub TypedActualsGiveTheFiguresAndBreakEven()
        ' Fresh drops both default forms first, so each test starts from a new main window with no
        ' figures in it.
        Dim f As 損益分岐点分析フォーム = Fresh()
        TypeExample()
        ' Worked through the example: 1,168,440 / 615 = 1,899.9, shown as 1,900; sales 1,168,440 +
        ' 1,633,060 = 2,801,500, plus 12,686 gives 2,814,186; costs 1,457,431 + 1,304,961 +
        ' 688,415 = 3,450,807 leave -636,621; the margin is 1 - 1,457,431 / 1,633,060 = 10.8%, and
        ' the count per day is 615 / 20 = 30.8.
        Assert.Equal("615", f.Uc患者数.txt予算.Text)
        Assert.Equal("1,900", f.Uc技術料単価.txt実績.Text)
        Assert.Equal("2,655", f.Uc薬剤料単価.txt実績.Text)
        Assert.Equal("4555", f.Uc売上単価.txt実績.Text)
        Assert.Equal("2,801,500", f.Uc売上高.txt実績.Text)
        Assert.Equal("2,814,186", f.Uc売上高計.txt実績.Text)
        Assert.Equal("-636621", f.Uc営業利益.txt実績.Text)
        Assert.Equal(Color.Red, f.Uc営業利益.txt実績.ForeColor)
        Assert.Equal("10.8", f.Uc薬価差益率.txt実績.Text)
        Assert.Equal("30.8", f.Uc当り数.txt実績.Text)
        Assert.Equal("4,134,668", f.Uc損益分岐点売上.txt実績.Text)
        Assert.Equal("907", f.Uc損益分岐点患者数.txt実績.Text)
    End Sub

    <Fact>
    Public Sub SpinnerClickChangesTheBudget()
        Dim f As 損益分岐点分析フォーム = Fresh()
        TypeExample()
        ' The count's budget goes up by one: 616 × 1,900 = 1,170,400, which is 100.2% of 1,168,440
        ' and 1,960 above it.
        f.Uc患者数.nud予算.UpButton()
        Assert.Equal("616", f.Uc患者数.txt予算.Text)
        Assert.Equal("1,170,400", f.Uc技術料.txt予算.Text)
        Assert.Equal("100.2%", f.Uc技術料.txtPersent.Text)
        Assert.Equal("1,960", f.Uc技術料.txt差額.Text)
        ' The break-even budget moves as well, so one spinner step recomputes the whole budget
        ' column.
        Assert.Equal("4,132,079", f.Uc損益分岐点売上.txt予算.Text)
    End Sub

    <Fact>
    Public Sub NonNumberIsRefusedAndSetToZero()
        Dim f As 損益分岐点分析フォーム = Fresh()
        ' Setting the text opens a message box, which Answer passes to the second lambda; once
        ' that box is closed, the box holds 0.
        Answer(Sub() f.Uc技術料.txt実績.Text = "abc",
               Sub(box) Assert.Contains("数字を入れてください", Said(box)))
        Assert.Equal("0", f.Uc技術料.txt実績.Text)
    End Sub

    <Fact>
    Public Sub CountBasisRenamesTheCountRows()
        Dim f As 損益分岐点分析フォーム = Fresh()
        ' Checking each radio button renames the count rows, including the break-even count and
        ' the per-day row.
        f.rbレセプト件数.Checked = True
        Assert.Equal("ﾚｾﾌﾟﾄ件数", f.Uc患者数.txt項目.Text)
        Assert.Equal("ﾚｾﾌﾟﾄ件数", f.Uc損益分岐点患者数.txt項目.Text)
        f.rb受付回数.Checked = True
        Assert.Equal("1日受付回数", f.Uc当り数.txt項目.Text)
        f.rb処方箋枚数.Checked = True
        Assert.Equal("処方箋枚数", f.Uc患者数.txt項目.Text)
    End Sub

    <Fact>
    Public Sub RedrawRecomputesAndDrawsTheChart()
        Dim f As 損益分岐点分析フォーム = Fresh()
        f.Uc患者数.txt実績.Text = "615"
        f.Uc技術料.txt実績.Text = "1168440"
        f.Uc薬剤料.txt実績.Text = "1633060"
        f.Uc変動費.txt実績.Text = "1457431"
        f.Uc人件費.txt実績.Text = "1304961"
        f.Uc他固定費.txt実績.Text = "688415"
        ' Text set directly, without leaving the box, computes nothing, so the total stays 0 until
        ' the redraw button is pressed.
        Assert.Equal("0", f.Uc売上高計.txt実績.Text)
        f.btn再描画.PerformClick()
        Assert.Equal("2,801,500", f.Uc売上高計.txt実績.Text)
        ' The budget is built from rounded unit prices: 615 × 1,900 + 615 × 2,655 = 2,801,325, not
        ' the 2,801,500 typed in.
        Assert.Equal("2,801,325", f.Uc売上高計.txt予算.Text)
        ' Fixed costs of 1,993,376 on an axis of twice the sales.
        Dim row As Integer = f.PictureBox1.Height - 21
        ' Row is the plot's height in pixels, with 21 left below it. ChartHas takes a screenshot
        ' of the shown picture box and looks for blue within a pixel of the spot 40 pixels in.
        Assert.True(ChartHas(Color.Blue, 40, CInt(row - 1993376D / 5603000D * row)))
    End Sub

    <Fact>
    Public Sub ScaleRescalesTheChart()
        Dim f As 損益分岐点分析フォーム = Fresh()
        TypeExample()
        Dim row As Integer = f.PictureBox1.Height - 21
        ' At the default scale of 200 the axis is 5,628,372, which is 2 × 2,814,186.
        Dim at200 As Integer = CInt(row - 1993376D / 5628372D * row)
        Assert.True(ChartHas(Color.Blue, 40, at200))
        ' A scale of 400 doubles the axis to 11,256,744, so the fixed-cost line drops toward the
        ' bottom.
        f.nudグラフ尺度.Value = 400
        Assert.True(ChartHas(Color.Blue, 40, CInt(row - 1993376D / 11256744D * row)))
        ' The old line is gone, so the chart is redrawn and not drawn over.
        Assert.False(ChartHas(Color.Blue, 40, at200))
        ' A count being retyped, the scale turned: the chart keeps its spans.
        f.Uc患者数.txt実績.Focus()
        f.Uc患者数.txt実績.Text = ""
        f.nudグラフ尺度.Value = 200
        ' Focus stays in the emptied box, so no recomputation runs before the scale changes, and
        ' the line is back at its scale-200 height.
        Assert.True(ChartHas(Color.Blue, 40, at200))
    End Sub

    <Fact>
    Public Sub BudgetResetCopiesTheActuals()
        Dim f As 損益分岐点分析フォーム = Fresh()
        TypeExample()
        f.Uc患者数.nud予算.UpButton()
        f.Uc人件費.nud予算.Value = 5000
        f.btnリセット.PerformClick()
        ' The reset sets every offset back to zero. The 技術料 budget returns to 615 × 1,900 =
        ' 1,168,500, so the budget is rebuilt from counts and unit prices, not copied amount by
        ' amount.
        Assert.Equal(0D, f.Uc患者数.nud予算.Value)
        Assert.Equal(0D, f.Uc人件費.nud予算.Value)
        Assert.Equal("615", f.Uc患者数.txt予算.Text)
        Assert.Equal("1,304,961", f.Uc人件費.txt予算.Text)
        Assert.Equal("1,168,500", f.Uc技術料.txt予算.Text)
    End Sub

    <Fact>
    Public Sub EnterMovesFocusForwardAndShiftEnterBack()
        Dim f As 損益分岐点分析フォーム = Fresh()
        f.Uc患者数.txt実績.Focus()
        ' Press calls OnKeyDown by reflection. The form's ActiveControl is the row control, not
        ' the text box inside it.
        Press(f, Keys.Enter)
        Assert.Same(f.Uc技術料, f.ActiveControl)
        Press(f, Keys.Enter Or Keys.Shift)
        Assert.Same(f.Uc患者数, f.ActiveControl)
    End Sub

    <Fact>
    Public Sub QuitClosesTheProgram()
        RunProgram(
            Sub(window)
                DirectCast(window, 損益分岐点分析フォーム).btn終了.PerformClick()
                ' Quitting disposes the main window instead of just hiding it.
                Assert.True(window.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub ActualRules()
        Dim f As 損益分岐点分析フォーム = Fresh()
        ' Traced: 1,500 / 300 = 5 per unit for each of the two fees, so 10 per unit; 3,000 + 200 =
        ' 3,200; the margin is 1 - 1,200 / 1,500 = 20%; 300 / 30 = 10.0 a day; the profit is 3,200
        ' - 1,200 - 3,000 = -1,000.
        TypeActuals("300", "1500", "1500", "200", "1200", "2000", "1000", "30")
        Assert.Equal("5", f.Uc技術料単価.txt実績.Text)
        Assert.Equal("10", f.Uc売上単価.txt実績.Text)
        Assert.Equal("3,200", f.Uc売上高計.txt実績.Text)
        Assert.Equal("20.0", f.Uc薬価差益率.txt実績.Text)
        Assert.Equal("10.0", f.Uc当り数.txt実績.Text)
        ' Break-even: 3,000 / (1 - 1,200/3,200) and (3,000 - 200) / (10 - 1,200/300) = 466.67, ceiled.
        Assert.Equal("4,800", f.Uc損益分岐点売上.txt実績.Text)
        Assert.Equal("467", f.Uc損益分岐点患者数.txt実績.Text)
        Assert.Equal(Color.Red, f.Uc営業利益.txt実績.ForeColor)
        ' No days: the per-day count keeps its figure. A profit turns black.
        TypeIn({f.Uc営業日数, f.Uc人件費}, "0", "500")
        Assert.Equal("10.0", f.Uc当り数.txt実績.Text)
        ' Fixed costs are now 500 + 1,000, so the profit is 3,200 - 1,200 - 1,500 = 500.
        Assert.Equal("500", f.Uc営業利益.txt実績.Text)
        Assert.Equal(Color.Black, f.Uc営業利益.txt実績.ForeColor)
    End Sub

    <Fact>
    Public Sub BudgetRules()
        Dim f As 損益分岐点分析フォーム = Fresh()
        TypeExample()
        ' A margin one point up lowers the budget's variable costs: 1,632,825 × (1 - 0.118).
        f.Uc薬価差益率.nud予算.Value = 1
        Assert.Equal("11.8", f.Uc薬価差益率.txt予算.Text)
        Assert.Equal("1,440,152", f.Uc変動費.txt予算.Text)
        ' 1,440,152 / 1,457,431 = 98.8%, which is 17,279 below the actual.
        Assert.Equal("98.8%", f.Uc変動費.txtPersent.Text)
        Assert.Equal("-17,279", f.Uc変動費.txt差額.Text)
        ' The budget sales of 2,801,325 + 12,686 = 2,814,011, less 1,440,152 and the fixed
        ' 1,993,376, give -619,517.
        Assert.Equal("-619,517", f.Uc営業利益.txt予算.Text)
        Assert.Equal(Color.Red, f.Uc営業利益.txt予算.ForeColor)
        ' No budget days: the budget per-day count keeps its figure.
        f.Uc営業日数.nud予算.Value = -20
        Assert.Equal("30.8", f.Uc当り数.txt予算.Text)
        ' Passing through the margin's actual box keeps its decimal, and so the budget's offset.
        f.Uc薬価差益率.txt実績.Focus()
        ' The box is left without any typing, which tests that leaving it does not reformat the
        ' margin or drop its offset.
        f.SelectNextControl(f.ActiveControl, True, True, True, True)
        Assert.Equal("10.8", f.Uc薬価差益率.txt実績.Text)
        Assert.Equal("11.8", f.Uc薬価差益率.txt予算.Text)
        ' No actual variable costs: that ratio can't be taken, the budget profit still is.
        TypeIn({f.Uc変動費}, "0")
        f.Uc人件費.nud予算.Value = 100000
        ' The budget's variable costs come to zero: 2,814,011 - (1,404,961 + 688,415) = 720,635.
        Assert.Equal("720,635", f.Uc営業利益.txt予算.Text)
    End Sub

    <Fact>
    Public Sub SpinnerKeysStepByOneAndTenPercentAndSkipOvershoot()
        Dim f As 損益分岐点分析フォーム = Fresh()
        TypeIn({f.Uc人件費}, "12345")
        Dim nud As NumericUpDown = f.Uc人件費.nud予算
        ' Up adds 1% of the actual 12,345, giving 123. PageUp then adds 10%, 1,234, giving 1,357.
        ' Down and PageDown take the same two steps back off.
        Press(nud, Keys.Up)
        Assert.Equal(123D, nud.Value)
        Press(nud, Keys.PageUp)
        Assert.Equal(1357D, nud.Value)
        Press(nud, Keys.Down)
        Press(nud, Keys.PageDown)
        Assert.Equal(0D, nud.Value)
        ' With the offset at zero, the budget equals the actual again.
        Assert.Equal("12,345", f.Uc人件費.txt予算.Text)
        nud.Value = nud.Maximum - 100
        Press(nud, Keys.Up)
        ' A step that would go past Maximum or Minimum is skipped, not clipped, so the value stays
        ' put.
        Assert.Equal(nud.Maximum - 100, nud.Value)
        nud.Value = nud.Minimum + 1000
        Press(nud, Keys.PageDown)
        Assert.Equal(nud.Minimum + 1000, nud.Value)
    End Sub
End Class
