''' <summary>
''' Computes a break-even analysis for one period, showing actual and budget figures side by side in
''' rows of user controls that hold actual and budget boxes. Leaving an actual box runs 実績計算, which
''' derives unit prices, totals, profit, margin rate and the per-day count. Budget changes run 予算計算,
''' which rebuilds the budget amounts from the budget unit prices and count. Both then call
''' 損益分岐点図作成, which computes break-even sales and count and sets gXMax and gYMax. Next they call
''' グラフ基準線作成, which draws from those spans, so the two must run in that order. Figures live only as
''' box text and are parsed back with CDec at every step.
''' </summary>
Public Class 損益分岐点分析フォーム
    ''' <summary>
    ''' Picture box size, recorded at each chart draw.
    ''' </summary>
    Dim gPWidth As Integer
    Dim gPHeight As Integer
    ''' <summary>
    ''' Left margin in pixels between the picture box edge and the chart frame.
    ''' </summary>
    Dim gLeft As Integer = 20
    ''' <summary>
    ''' Bottom margin below the frame; the 予算 label is drawn inside it.
    ''' </summary>
    Dim gBottom As Integer = 20
    ''' <summary>
    ''' Horizontal span in count units, set by 損益分岐点図作成; the chart only tests it for zero, because
    ''' both axes are scaled by gYMax.
    ''' </summary>
    Dim gXMax As Decimal
    ''' <summary>
    ''' Money value at the top of the frame and, because the drawing reuses it for the x axis, at
    ''' its right edge too; zero until the first successful computation, which keeps every line from
    ''' being drawn.
    ''' </summary>
    Dim gYMax As Decimal
    ''' <summary>
    ''' The chart is drawn last; gXMax and gYMax are still zero at load, so only the empty frame
    ''' appears.
    ''' </summary>
    Private Sub 損益分岐点分析フォーム_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        項目名称設定()
        タブストップ制御()
        入力制御()
        予算nud制御()
        グラフ基準線作成()

    End Sub

    ''' <summary>
    ''' Picks the count label from the radio buttons, falling back to 処方箋枚数 when neither of the two
    ''' is checked, and reuses it for both count rows and for the per-day row, which gets 1日 in
    ''' front.
    ''' </summary>
    Private Sub 項目名称設定()
        Dim s処方箋枚数 As String
        If rbレセプト件数.Checked = True Then
            s処方箋枚数 = "ﾚｾﾌﾟﾄ件数"
        ElseIf rb受付回数.Checked = True Then
            s処方箋枚数 = "受付回数"
        Else
            s処方箋枚数 = "処方箋枚数"

        End If

        Uc患者数.txt項目.Text = s処方箋枚数
        Uc損益分岐点患者数.txt項目.Text = s処方箋枚数
        Uc売上高.txt項目.Text = "売上高"
        Uc他売上.txt項目.Text = "他売上高"
        Uc変動費.txt項目.Text = "変動費"
        Uc人件費.txt項目.Text = "人件費"
        Uc他固定費.txt項目.Text = "他固定費"
        Uc売上単価.txt項目.Text = "売上単価"
        Uc技術料.txt項目.Text = "技術料"
        Uc薬剤料.txt項目.Text = "薬剤料"
        Uc薬価差益率.txt項目.Text = "薬価差益率"
        Uc技術料単価.txt項目.Text = "技術料単価"
        Uc薬剤料単価.txt項目.Text = "薬剤料単価"
        Uc売上高計.txt項目.Text = "売上高計"
        Uc営業利益.txt項目.Text = "営業利益"
        Uc損益分岐点売上.txt項目.Text = "売上高計"
        Uc営業日数.txt項目.Text = "営業日数"
        Uc当り数.txt項目.Text = "1日" & s処方箋枚数


    End Sub

    ''' <summary>
    ''' Locks the boxes that 実績計算, 予算計算 or 損益分岐点図作成 overwrite, so typing there would be lost at the
    ''' next recalculation; actual 変動費 stays editable while its budget is derived from the margin
    ''' rate.
    ''' </summary>
    Private Sub 入力制御()
        Uc技術料単価.txt実績.ReadOnly = True
        Uc技術料単価.txt予算.ReadOnly = True
        Uc薬剤料単価.txt実績.ReadOnly = True
        Uc薬剤料単価.txt予算.ReadOnly = True
        Uc売上単価.txt実績.ReadOnly = True
        Uc売上単価.txt予算.ReadOnly = True
        Uc売上高.txt実績.ReadOnly = True
        Uc売上高.txt予算.ReadOnly = True
        Uc売上高計.txt実績.ReadOnly = True
        Uc売上高計.txt予算.ReadOnly = True
        Uc変動費.txt予算.ReadOnly = True
        Uc薬価差益率.txt実績.ReadOnly = True
        Uc損益分岐点患者数.txt実績.ReadOnly = True
        Uc損益分岐点患者数.txt予算.ReadOnly = True
        Uc損益分岐点売上.txt実績.ReadOnly = True
        Uc損益分岐点売上.txt予算.ReadOnly = True
        Uc当り数.txt実績.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Takes the derived rows out of the tab order; the Enter handler moves with SelectNextControl
    ''' on tab stops only, so Enter skips them too.
    ''' </summary>
    Private Sub タブストップ制御()
        Uc技術料単価.TabStop = False
        Uc薬剤料単価.TabStop = False
        Uc売上単価.TabStop = False
        Uc薬価差益率.TabStop = False
        Uc売上高.TabStop = False
        Uc売上高計.TabStop = False
        Uc営業利益.TabStop = False

        Uc損益分岐点患者数.TabStop = False
        Uc損益分岐点売上.TabStop = False
        Uc当り数.TabStop = False
    End Sub

    ''' <summary>
    ''' Hides the budget spinner on rows whose budget is derived; the rows that keep it are exactly
    ''' those whose 予算Changed event this form handles.
    ''' </summary>
    Private Sub 予算nud制御()
        Uc技術料.nud予算.Visible = False
        Uc薬剤料.nud予算.Visible = False
        Uc売上単価.nud予算.Visible = False
        Uc売上高.nud予算.Visible = False
        Uc売上高計.nud予算.Visible = False
        Uc変動費.nud予算.Visible = False
        Uc営業利益.nud予算.Visible = False
        ' The margin rate steps by 0.1 point, matching the one-decimal text that 実績計算 writes.
        Uc薬価差益率.nud予算.Increment = 0.1D
        Uc損益分岐点患者数.nud予算.Visible = False
        Uc損益分岐点売上.nud予算.Visible = False
        Uc当り数.nud予算.Visible = False




    End Sub

    ''' <summary>
    ''' Fills the actual boxes with fixed figures; the worked numbers in later comments use them.
    ''' </summary>
    Private Sub 実績設定()
        Uc患者数.txt実績.Text = "615"
        Uc技術料.txt実績.Text = "1168440"
        Uc薬剤料.txt実績.Text = "1633060"
        Uc他売上.txt実績.Text = "12686"
        Uc変動費.txt実績.Text = "1457431"
        Uc人件費.txt実績.Text = "1304961"
        Uc他固定費.txt実績.Text = "688415"

    End Sub

    ''' <summary>
    ''' Any blank or non-numeric box makes CDec throw, and the Catch abandons the remaining steps,
    ''' so later boxes keep their previous text.
    ''' </summary>
    Private Sub 実績計算()
        Try
            ' And evaluates both sides, so a blank count throws in CDec and ends the block; a zero
            ' count skips only the unit prices, which keep their old text.
            If CDec(Uc患者数.txt実績.Text) <> 0 And Uc患者数.txt実績.Text <> "" Then
                ' The format rounds to whole units: 1,168,440 / 615 = 1,899.9 shows as 1,900, and
                ' 1,633,060 / 615 = 2,655.4 shows as 2,655.
                Uc技術料単価.txt実績.Text = (CDec(Uc技術料.txt実績.Text) / CDec(Uc患者数.txt実績.Text)).ToString("#,##0")
                Uc薬剤料単価.txt実績.Text = (CDec(Uc薬剤料.txt実績.Text) / CDec(Uc患者数.txt実績.Text)).ToString("#,##0")
            End If
            ' Adds the two rounded unit prices, giving 4,555 here rather than 2,801,500 / 615 =
            ' 4,555.3.
            Uc売上単価.txt実績.Text = CStr(CDec(Uc技術料単価.txt実績.Text) + CDec(Uc薬剤料単価.txt実績.Text))
            Uc売上高.txt実績.Text = (CDec(Uc技術料.txt実績.Text) + CDec(Uc薬剤料.txt実績.Text)).ToString("#,##0")
            Uc売上高計.txt実績.Text = (CDec(Uc売上高.txt実績.Text) + CDec(Uc他売上.txt実績.Text)).ToString("#,##0")
            ' 2,814,186 − 1,457,431 − 1,304,961 − 688,415 = −636,621, which is then coloured red.
            Uc営業利益.txt実績.Text = CStr(CDec(Uc売上高計.txt実績.Text) - CDec(Uc変動費.txt実績.Text) - CDec(Uc人件費.txt実績.Text) - CDec(Uc他固定費.txt実績.Text))
            If CDec(Uc薬剤料.txt実績.Text) <> 0 Then
                ' The share of drug revenue not spent as variable cost: (1 − 1,457,431 /
                ' 1,633,060) × 100 = 10.75, shown as 10.8; 予算計算 inverts this to get the budget
                ' variable cost.
                Uc薬価差益率.txt実績.Text = ((1 - CDec(Uc変動費.txt実績.Text) / CDec(Uc薬剤料.txt実績.Text)) * 100).ToString("#.0")
            End If
            If CDec(Uc営業日数.txt実績.Text) <> 0 Then
                Uc当り数.txt実績.Text = (CDec(Uc患者数.txt実績.Text) / CDec(Uc営業日数.txt実績.Text)).ToString("#,##0.0")

            End If

        Catch ex As Exception

        End Try
        ' These checks run after the Try may have ended early; a zero amount forces its unit price
        ' to 0 even when the division was skipped for a zero count.
        If CDec(Uc技術料.txt実績.Text) = 0 Then Uc技術料単価.txt実績.Text = "0"
        If CDec(Uc薬剤料.txt実績.Text) = 0 Then Uc薬剤料単価.txt実績.Text = "0"
        If CDec(Uc営業利益.txt実績.Text) < 0 Then
            Uc営業利益.txt実績.ForeColor = Color.Red
        Else
            Uc営業利益.txt実績.ForeColor = Color.Black
        End If
        ' The budget profit colour is refreshed here too, because most actual edits do not run
        ' 予算計算.
        If CDec(Uc営業利益.txt予算.Text) < 0 Then
            Uc営業利益.txt予算.ForeColor = Color.Red
        Else
            Uc営業利益.txt予算.ForeColor = Color.Black
        End If
        損益分岐点図作成()
        グラフ基準線作成()
    End Sub

    ''' <summary>
    ''' Nothing is rebuilt unless the budget count is nonzero, so a zero count leaves every budget
    ''' figure as it was; each difference is budget minus actual.
    ''' </summary>
    Private Sub 予算計算()
        Try
            ' Every budget amount is derived from the budget unit prices times the budget count.
            ' The ratios divide by the matching actual figure, so a zero actual keeps that ratio's
            ' old text. "#.0%" multiplies by 100, so 1.05 shows as 105.0%.
            If CDec(Uc患者数.txt予算.Text) <> 0 And Uc患者数.txt予算.Text <> "" Then
                Uc技術料.txt予算.Text = (CDec(Uc技術料単価.txt予算.Text) * CDec(Uc患者数.txt予算.Text)).ToString("#,##0")
                If CDec(Uc技術料.txt実績.Text) <> 0 Then Uc技術料.txtPersent.Text = (CDec(Uc技術料.txt予算.Text) / CDec(Uc技術料.txt実績.Text)).ToString("#.0%")
                Uc技術料.txt差額.Text = (CDec(Uc技術料.txt予算.Text) - CDec(Uc技術料.txt実績.Text)).ToString("#,##0")

                Uc薬剤料.txt予算.Text = (CDec(Uc薬剤料単価.txt予算.Text) * CDec(Uc患者数.txt予算.Text)).ToString("#,##0")
                If CDec(Uc薬剤料.txt実績.Text) <> 0 Then Uc薬剤料.txtPersent.Text = (CDec(Uc薬剤料.txt予算.Text) / CDec(Uc薬剤料.txt実績.Text)).ToString("#.0%")
                Uc薬剤料.txt差額.Text = (CDec(Uc薬剤料.txt予算.Text) - CDec(Uc薬剤料.txt実績.Text)).ToString("#,##0")

                Uc売上単価.txt予算.Text = CStr(CDec(Uc技術料単価.txt予算.Text) + CDec(Uc薬剤料単価.txt予算.Text))
                If CDec(Uc売上単価.txt実績.Text) <> 0 Then Uc売上単価.txtPersent.Text = (CDec(Uc売上単価.txt予算.Text) / CDec(Uc売上単価.txt実績.Text)).ToString("#.0%")
                Uc売上単価.txt差額.Text = (CDec(Uc売上単価.txt予算.Text) - CDec(Uc売上単価.txt実績.Text)).ToString("#,##0")

                Uc売上高.txt予算.Text = (CDec(Uc技術料.txt予算.Text) + CDec(Uc薬剤料.txt予算.Text)).ToString("#,##0")
                If CDec(Uc売上高.txt実績.Text) <> 0 Then Uc売上高.txtPersent.Text = (CDec(Uc売上高.txt予算.Text) / CDec(Uc売上高.txt実績.Text)).ToString("#.0%")
                Uc売上高.txt差額.Text = (CDec(Uc売上高.txt予算.Text) - CDec(Uc売上高.txt実績.Text)).ToString("#,##0")

                Uc売上高計.txt予算.Text = (CDec(Uc売上高.txt予算.Text) + CDec(Uc他売上.txt予算.Text)).ToString("#,##0")
                If CDec(Uc売上高計.txt実績.Text) <> 0 Then Uc売上高計.txtPersent.Text = (CDec(Uc売上高計.txt予算.Text) / CDec(Uc売上高計.txt実績.Text)).ToString("#.0%")
                Uc売上高計.txt差額.Text = (CDec(Uc売上高計.txt予算.Text) - CDec(Uc売上高計.txt実績.Text)).ToString("#,##0")

                ' Budget drug revenue less the budget margin: 1,633,060 × (1 − 10.8 / 100) =
                ' 1,456,689.52, shown as 1,456,690.
                Uc変動費.txt予算.Text = (CDec(Uc薬剤料.txt予算.Text) * (1 - (CDec(Uc薬価差益率.txt予算.Text) / 100))).ToString("#,##0")

                If CDec(Uc変動費.txt実績.Text) <> 0 Then Uc変動費.txtPersent.Text = (CDec(Uc変動費.txt予算.Text) / CDec(Uc変動費.txt実績.Text)).ToString("#.0%")
                Uc変動費.txt差額.Text = (CDec(Uc変動費.txt予算.Text) - CDec(Uc変動費.txt実績.Text)).ToString("#,##0")

                Uc営業利益.txt予算.Text = (CDec(Uc売上高計.txt予算.Text) - CDec(Uc変動費.txt予算.Text) - CDec(Uc人件費.txt予算.Text) - CDec(Uc他固定費.txt予算.Text)).ToString("#,##0")
                If CDec(Uc営業利益.txt実績.Text) <> 0 Then Uc営業利益.txtPersent.Text = (CDec(Uc営業利益.txt予算.Text) / CDec(Uc営業利益.txt実績.Text)).ToString("#.0%")
                Uc営業利益.txt差額.Text = (CDec(Uc営業利益.txt予算.Text) - CDec(Uc営業利益.txt実績.Text)).ToString("#,##0")
                ' A zero budget day count skips the per-day figure, its ratio and its difference.
                If CDec(Uc営業日数.txt予算.Text) <> 0 Then
                    Uc当り数.txt予算.Text = (CDec(Uc患者数.txt予算.Text) / CDec(Uc営業日数.txt予算.Text)).ToString("#,##0.0")
                    If CDec(Uc当り数.txt実績.Text) <> 0 Then Uc当り数.txtPersent.Text = (CDec(Uc当り数.txt予算.Text) / CDec(Uc当り数.txt実績.Text)).ToString("#.0%")
                    Uc当り数.txt差額.Text = (CDec(Uc当り数.txt予算.Text) - CDec(Uc当り数.txt実績.Text)).ToString("#,##0.0")


                End If
            End If
        Catch ex As Exception

        End Try
        If CDec(Uc営業利益.txt予算.Text) < 0 Then
            Uc営業利益.txt予算.ForeColor = Color.Red
        Else
            Uc営業利益.txt予算.ForeColor = Color.Black
        End If
        損益分岐点図作成()
        グラフ基準線作成()


    End Sub

    ''' <summary>
    ''' Entering the profit row recalculates the actuals, so its figures are current when it gets
    ''' focus.
    ''' </summary>
    Private Sub Uc営業利益_Enter(sender As Object, e As EventArgs) Handles Uc営業利益.Enter
        実績計算()
    End Sub


    Private Sub Uc患者数_予算Changed(sender As Object, e As EventArgs) Handles Uc患者数.予算Changed
        予算計算()

    End Sub

    Private Sub Uc患者数_実績Leave(sender As Object, e As EventArgs) Handles Uc患者数.実績Leave
        実績計算()


    End Sub

    Private Sub Uc技術料_実績Leave(sender As Object, e As EventArgs) Handles Uc技術料.実績Leave
        実績計算()


    End Sub

    Private Sub Uc薬剤料_実績Leave(sender As Object, e As EventArgs) Handles Uc薬剤料.実績Leave
        実績計算()

    End Sub

    Private Sub Uc技術料単価_実績Leave(sender As Object, e As EventArgs) Handles Uc技術料単価.実績Leave
        実績計算()

    End Sub

    Private Sub Uc薬剤料単価_実績Leave(sender As Object, e As EventArgs) Handles Uc薬剤料単価.実績Leave
        実績計算()

    End Sub

    ''' <summary>
    ''' Rows whose actual value feeds budget ratios also rerun 予算計算, after 実績計算 so that the budget
    ''' side reads fresh actuals.
    ''' </summary>
    Private Sub Uc売上単価_実績Leave(sender As Object, e As EventArgs) Handles Uc売上単価.実績Leave
        実績計算()
        予算計算()

    End Sub

    Private Sub Uc薬価差益率_実績Leave(sender As Object, e As EventArgs) Handles Uc薬価差益率.実績Leave
        実績計算()
        予算計算()

    End Sub

    Private Sub Uc売上高_実績Leave(sender As Object, e As EventArgs) Handles Uc売上高.実績Leave
        実績計算()

    End Sub

    Private Sub Uc他売上_実績Leave(sender As Object, e As EventArgs) Handles Uc他売上.実績Leave
        実績計算()

    End Sub

    Private Sub Uc売上高計_実績Leave(sender As Object, e As EventArgs) Handles Uc売上高計.実績Leave
        実績計算()

    End Sub

    Private Sub Uc変動費_実績Leave(sender As Object, e As EventArgs) Handles Uc変動費.実績Leave
        実績計算()
    End Sub

    Private Sub Uc人件費_実績Leave(sender As Object, e As EventArgs) Handles Uc人件費.実績Leave
        実績計算()

    End Sub

    Private Sub Uc他固定費_実績Leave(sender As Object, e As EventArgs) Handles Uc他固定費.実績Leave
        実績計算()

    End Sub

    Private Sub Uc営業利益_実績Leave(sender As Object, e As EventArgs) Handles Uc営業利益.実績Leave
        実績計算()
        予算計算()

    End Sub

    Private Sub Uc技術料単価_予算Changed(sender As Object, e As EventArgs) Handles Uc技術料単価.予算Changed
        予算計算()

    End Sub

    Private Sub Uc薬剤料単価_予算Changed(sender As Object, e As EventArgs) Handles Uc薬剤料単価.予算Changed
        予算計算()


    End Sub

    Private Sub Uc薬価差益率_予算Changed(sender As Object, e As EventArgs) Handles Uc薬価差益率.予算Changed
        予算計算()
    End Sub

    Private Sub Uc他売上_予算Changed(sender As Object, e As EventArgs) Handles Uc他売上.予算Changed
        予算計算()
    End Sub

    Private Sub Uc人件費_予算Changed(sender As Object, e As EventArgs) Handles Uc人件費.予算Changed
        予算計算()
    End Sub

    Private Sub Uc他固定費_予算Changed(sender As Object, e As EventArgs) Handles Uc他固定費.予算Changed
        予算計算()
    End Sub

    Private Sub Uc営業日数_実績Leave(sender As Object, e As EventArgs) Handles Uc営業日数.実績Leave
        実績計算()
        予算計算()
    End Sub

    Private Sub Uc営業日数_予算Changed(sender As Object, e As EventArgs) Handles Uc営業日数.予算Changed
        予算計算()

    End Sub

    ''' <summary>
    ''' Enter moves focus like Tab, wrapping at the ends and stepping into nested controls; the form
    ''' sees keys typed in child controls only while its KeyPreview is on.
    ''' </summary>
    Private Sub 損益分岐点分析フォーム_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Only Shift on its own reverses the direction; Ctrl+Enter and Shift+Ctrl+Enter move
            ' forward.
            Dim forward As Boolean = e.Modifiers <> Keys.Shift
            Me.SelectNextControl(Me.ActiveControl, forward, True, True, True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Both calculations already redraw, so the last two calls repeat the drawing with the same
    ''' spans.
    ''' </summary>
    Private Sub btn再描画_Click(sender As Object, e As EventArgs) Handles btn再描画.Click
        実績計算()
        予算計算()
        損益分岐点図作成()
        グラフ基準線作成()


    End Sub

    ''' <summary>
    ''' Break-even sales = fixed costs / (1 − variable cost / total sales); with the actual figures,
    ''' 1,993,376 / (1 − 1,457,431 / 2,814,186) ≈ 4.13 million.
    ''' </summary>
    Sub 損益分岐点図作成()
        Dim 損益分岐点売上高 As Decimal
        Dim 損益分岐点患者数 As Decimal
        Dim 予算損益分岐点売上高 As Decimal
        Dim 予算損益分岐点患者数 As Decimal
        ' A zero or blank divisor throws, and the Catch skips every later step, so a failing
        ' actual side also leaves the budget break-even figures untouched.
        Try


            損益分岐点売上高 = (CDec(Uc人件費.txt実績.Text) + CDec(Uc他固定費.txt実績.Text)) / (1 - (CDec(Uc変動費.txt実績.Text) / CDec(Uc売上高計.txt実績.Text)))
            Uc損益分岐点売上.txt実績.Text = 損益分岐点売上高.ToString("#,##0")

            予算損益分岐点売上高 = (CDec(Uc人件費.txt予算.Text) + CDec(Uc他固定費.txt予算.Text)) / (1 - (CDec(Uc変動費.txt予算.Text) / CDec(Uc売上高計.txt予算.Text)))
            Uc損益分岐点売上.txt予算.Text = 予算損益分岐点売上高.ToString("#,##0")

            損益分岐点患者数 = (CDec(Uc人件費.txt実績.Text) + CDec(Uc他固定費.txt実績.Text) - CDec(Uc他売上.txt実績.Text)) / (CDec(Uc売上単価.txt実績.Text) - CDec(Uc変動費.txt実績.Text) / CDec(Uc患者数.txt実績.Text))
            ' Rounded up because 906 would still fall short, so 906.4 shows as 907.
            Uc損益分岐点患者数.txt実績.Text = System.Math.Ceiling(損益分岐点患者数).ToString("#,##0")

            予算損益分岐点患者数 = (CDec(Uc人件費.txt予算.Text) + CDec(Uc他固定費.txt予算.Text) - CDec(Uc他売上.txt予算.Text)) / (CDec(Uc売上単価.txt予算.Text) - CDec(Uc変動費.txt予算.Text) / CDec(Uc患者数.txt予算.Text))
            Uc損益分岐点患者数.txt予算.Text = System.Math.Ceiling(予算損益分岐点患者数).ToString("#,##0")

        Catch ex As Exception

        End Try
        ' The scale control runs from 10 to 500 and defaults to 200. At 200 the axis spans twice
        ' the actual total sales, so the actual sales line falls at mid-chart. A box that is being
        ' retyped may be empty; its span then keeps the last value.
        Try
            ' Both spans come from actual figures, so the budget lines are drawn on the actual
            ' scale.
            gYMax = CDec(Uc売上高計.txt実績.Text) * nudグラフ尺度.Value / 100
            gXMax = CDec(Uc患者数.txt実績.Text) * nudグラフ尺度.Value / 100
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Draws on a Graphics from CreateGraphics rather than in a Paint handler, so any repaint of
    ''' the picture box wipes the chart until the next call. Money maps to y = row − value / gYMax ×
    ''' row, and sales map to x = gLeft + value / gYMax × column.
    ''' </summary>
    Public Sub グラフ基準線作成()
        Dim g As Graphics = PictureBox1.CreateGraphics()
        g.Clear(Color.LightGray)
        gPHeight = PictureBox1.Height
        gPWidth = PictureBox1.Width
        Dim row As Integer     'グラフ縦長さ
        Dim column As Integer  'グラフ横長さ
        column = PictureBox1.Width - gLeft - 1
        row = PictureBox1.Height - gBottom - 1
        ' The −1 keeps the frame's right and bottom edges inside the box.
        g.DrawRectangle(Pens.Black, 0 + gLeft, 0, column, row)

        Try
            ' Lines need both spans nonzero; at load, or when actual count or sales never parsed,
            ' only the frame shows.
            If gYMax <> 0 And gXMax <> 0 Then
                Dim myPen As Pen = New Pen(Color.Blue)
                Dim mypen2 As Pen = New Pen(Color.DeepPink)
                Dim mypen3 As Pen = New Pen(Color.BlueViolet, 2)
                Dim mydashPen As Pen = New Pen(Color.Gray)
                mydashPen.DashStyle = Drawing2D.DashStyle.Dash
                Dim my予算Pen As Pen = New Pen(Color.DeepPink)
                my予算Pen.DashStyle = Drawing2D.DashStyle.Dash
                Dim myFont As System.Drawing.Font = New System.Drawing.Font("MS UI Gothic", 8)
                Dim X0, Y0, X1, Y1 As Integer
                Dim 予算変動費率 As Decimal
                Dim 実績変動費率 As Decimal

                '予算線
                X0 = gLeft
                ' Revenue line, y = sales + other sales: it starts at the other-sales level on the
                ' left edge and climbs one pixel per pixel, ending at the top where the offset is
                ' taken off the right end.
                Y0 = row - CDec(Uc他売上.txt予算.Text) / gYMax * row
                X1 = gLeft + column - CDec(Uc他売上.txt予算.Text) / gYMax * row
                Y1 = 0
                g.DrawLine(mypen2, X0, Y0, X1, Y1)   '他売上

                X0 = gLeft
                ' Fixed costs as a horizontal line, which is also where the total-cost line below
                ' starts.
                Y0 = row - ((CDec(Uc人件費.txt予算.Text) + CDec(Uc他固定費.txt予算.Text)) / gYMax * row)
                X1 = gLeft + column
                Y1 = Y0
                g.DrawLine(mypen2, X0, Y0, X1, Y1)   '固定費

                X0 = gLeft
                Y0 = row - ((CDec(Uc人件費.txt予算.Text) + CDec(Uc他固定費.txt予算.Text)) / gYMax * row)
                X1 = gLeft + column
                ' Y1 = Y0 - 予算変動費率 * column treats one horizontal pixel as one vertical pixel of
                ' money. That holds while the picture box is square: 430 × 430 gives 409 for both column
                ' and row.
                予算変動費率 = If(CDec(Uc売上高.txt予算.Text) = 0, 0, CDec(Uc変動費.txt予算.Text) / CDec(Uc売上高.txt予算.Text))
                ' The rate divides by 売上高, not 売上高計, and is 0 when that is 0, so the total-cost
                ' line then runs flat at the fixed-cost level.
                Y1 = Y0 - 予算変動費率 * column
                g.DrawLine(mypen2, X0, Y0, X1, Y1)   '変動費

                ' Vertical dashed line at budget total sales, labelled 予算 just below the frame, in
                ' the bottom margin.
                X0 = gLeft + CDec(Uc売上高計.txt予算.Text) / gYMax * column
                Y0 = 0
                X1 = X0
                Y1 = row
                g.DrawLine(my予算Pen, X0, Y0, X1, Y1)   '売上高計
                g.DrawString("予算", myFont, Brushes.Red, X1 - 12, Y1 + 2)   '売上高計

                '実績線（青）
                X0 = gLeft
                ' Actual lines repeat the budget geometry with actual figures; the revenue line
                ' uses the 2-pixel pen.
                Y0 = row - CDec(Uc他売上.txt実績.Text) / gYMax * row
                X1 = gLeft + column - CDec(Uc他売上.txt実績.Text) / gYMax * row
                Y1 = 0
                g.DrawLine(mypen3, X0, Y0, X1, Y1)   '他売上

                X0 = gLeft
                ' At scale 200, 1,993,376 / 5,628,372 × 409 ≈ 144.9, so the actual fixed-cost line
                ' sits near y = 264.
                Y0 = row - ((CDec(Uc人件費.txt実績.Text) + CDec(Uc他固定費.txt実績.Text)) / gYMax * row)
                X1 = gLeft + column
                Y1 = Y0
                g.DrawLine(myPen, X0, Y0, X1, Y1)   '固定費

                X0 = gLeft
                Y0 = row - ((CDec(Uc人件費.txt実績.Text) + CDec(Uc他固定費.txt実績.Text)) / gYMax * row)
                X1 = gLeft + column
                実績変動費率 = If(CDec(Uc売上高.txt実績.Text) = 0, 0, CDec(Uc変動費.txt実績.Text) / CDec(Uc売上高.txt実績.Text))
                Y1 = Y0 - 実績変動費率 * column
                g.DrawLine(myPen, X0, Y0, X1, Y1)   '変動費

                ' At scale 200 in the 430-pixel box this is 20 + 204.5 = 224.5, which the Integer
                ' conversion rounds to even, giving 224; the 実績 label sits 10 pixels above the
                ' frame bottom, clear of 予算.
                X0 = gLeft + CDec(Uc売上高計.txt実績.Text) / gYMax * column
                Y0 = 0
                X1 = X0
                Y1 = row - 10
                g.DrawLine(mydashPen, X0, Y0, X1, Y1)   '売上高計
                g.DrawString("実績", myFont, Brushes.Black, X1 - 12, Y1)   '売上高計
                myPen.Dispose()
                mypen2.Dispose()
                mypen3.Dispose()
                mydashPen.Dispose()
                my予算Pen.Dispose()
                myFont.Dispose()
            End If
        Catch ex As Exception

        End Try
        ' Disposed after the Try, so the Graphics is released even when a parse fails mid-draw.
        g.Dispose()

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when this button is unchecked, so moving to another option
    ''' refreshes the labels too.
    ''' </summary>
    Private Sub rbレセプト件数_CheckedChanged(sender As Object, e As EventArgs) Handles rbレセプト件数.CheckedChanged
        項目名称設定()
    End Sub

    Private Sub rb受付回数_CheckedChanged(sender As Object, e As EventArgs) Handles rb受付回数.CheckedChanged
        項目名称設定()
    End Sub

    ''' <summary>
    ''' Copies each actual figure into its budget box, zeroes the budget spinners, then recalculates
    ''' so derived budget figures, ratios and differences follow the copied inputs; the 営業日数 and 当り数
    ''' budgets are not copied.
    ''' </summary>
    Private Sub btnリセット_Click(sender As Object, e As EventArgs) Handles btnリセット.Click
        Uc患者数.txt予算.Text = Uc患者数.txt実績.Text
        Uc技術料.txt予算.Text = Uc技術料.txt実績.Text
        Uc薬剤料.txt予算.Text = Uc薬剤料.txt実績.Text
        Uc技術料単価.txt予算.Text = Uc技術料単価.txt実績.Text
        Uc薬剤料単価.txt予算.Text = Uc薬剤料単価.txt実績.Text
        Uc売上単価.txt予算.Text = Uc売上単価.txt実績.Text
        Uc薬価差益率.txt予算.Text = Uc薬価差益率.txt実績.Text
        Uc売上高.txt予算.Text = Uc売上高.txt実績.Text
        Uc他売上.txt予算.Text = Uc他売上.txt実績.Text
        Uc売上高計.txt予算.Text = Uc売上高計.txt実績.Text
        Uc変動費.txt予算.Text = Uc変動費.txt実績.Text
        Uc人件費.txt予算.Text = Uc人件費.txt実績.Text
        Uc他固定費.txt予算.Text = Uc他固定費.txt実績.Text
        Uc営業利益.txt予算.Text = Uc営業利益.txt実績.Text
        Uc損益分岐点売上.txt予算.Text = Uc損益分岐点売上.txt実績.Text
        Uc損益分岐点患者数.txt予算.Text = Uc損益分岐点患者数.txt実績.Text
        Uc患者数.nud予算.Value = 0
        Uc技術料単価.nud予算.Value = 0
        Uc薬剤料単価.nud予算.Value = 0
        Uc薬価差益率.nud予算.Value = 0
        Uc他売上.nud予算.Value = 0
        Uc人件費.nud予算.Value = 0
        Uc他固定費.nud予算.Value = 0
        予算計算()

    End Sub

    Private Sub btn終了_Click(sender As Object, e As EventArgs) Handles btn終了.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Recomputes the spans before redrawing; redrawing alone would keep the old gXMax and gYMax.
    ''' </summary>
    Private Sub nudグラフ尺度_ValueChanged(sender As Object, e As EventArgs) Handles nudグラフ尺度.ValueChanged
        損益分岐点図作成()
        グラフ基準線作成()

    End Sub

    ''' <summary>
    ''' Opens frmPrintOut modally; this form waits until it closes.
    ''' </summary>
    Private Sub btn印刷へ_Click(sender As Object, e As EventArgs) Handles btn印刷へ.Click
        frmPrintOut.ShowDialog()

    End Sub
End Class
