''' <summary>
''' Edits one item row: an actual value, a budget derived from it, the budget-to-actual ratio and
''' their difference. The budget is normally the actual plus an offset held in nud予算. Typing a
''' nonzero actual resets that offset to zero, and the arrow or page keys move it by 1% or 10% of
''' the actual. Items named 薬価差益率 keep one decimal place; others are whole numbers. Offset changes
''' and leaving the actual box are passed on to the host as 予算Changed and 実績Leave.
''' </summary>
Public Class uc項目

    ''' <summary>
    ''' 実績テキストが変更された場合に、予算と目標などのテキストを更新する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt実績_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt実績.TextChanged
        Try
            ' An empty box is left alone, so clearing it does not raise the error message below.
            If txt実績.Text = "" Then Exit Sub
            If txt項目.Text = "薬価差益率" Then
                txt予算.Text = CDec(txt実績.Text).ToString("#,##0.0")
            Else
                txt予算.Text = CDec(txt実績.Text).ToString("#,##0")
            End If
            ' A zero actual would divide by zero, so the ratio and difference keep their old
            ' values. Resetting the offset raises nud予算.ValueChanged when it was nonzero, which
            ' recomputes these figures with a zero offset.
            If CDec(txt実績.Text) <> 0 Then
                txtPersent.Text = (CDec(txt予算.Text) / CDec(txt実績.Text)).ToString("0.0%")
                txt差額.Text = (CDec(txt予算.Text) - CDec(txt実績.Text)).ToString("#,##0")
                nud予算.Value = 0
            End If
        Catch ex As Exception
            MsgBox("数字を入れてください")
            ' Setting "0" re-enters this handler, which sets the budget to 0 and skips the ratio.
            txt実績.Text = "0"
        End Try

    End Sub

    ''' <summary>
    ''' 実績がフォーカスリーブした時に予算と目標などのテキストを更新する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt実績_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt実績.Leave
        Try
            If (txt実績.Text <> "" And CDec(txt実績.Text) <> 0) Then
                ' When reformatting changes the text, for example 1000 to 1,000, TextChanged runs
                ' first and resets the budget to the actual and the offset to zero before the
                ' ratio below is computed.
                txt実績.Text = CDec(txt実績.Text).ToString(If(txt項目.Text = "薬価差益率", "#,##0.0", "#,##0"))
                txtPersent.Text = (CDec(txt予算.Text) / CDec(txt実績.Text)).ToString("0.0%")
                txt差額.Text = (CDec(txt予算.Text) - CDec(txt実績.Text)).ToString("#,##0")
                If CDec(txt予算.Text) = 0 Then
                    txt予算.Text = txt実績.Text
                End If
            End If
        Catch ex As Exception
            MsgBox("数字を入れてください")
            txt実績.Text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' 予算と目標などのテキストを更新する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub nud予算_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud予算.ValueChanged
        If txt実績.Text <> "" Then
            If txt項目.Text = "薬価差益率" Then
                ' Example: an actual of 1,000 and an offset of 50 give a budget of 1,050, a ratio
                ' of 105.0% and a difference of 50.
                txt予算.Text = (nud予算.Value + CDec(txt実績.Text)).ToString("#,##0.0")
            Else
                txt予算.Text = (nud予算.Value + CDec(txt実績.Text)).ToString("#,##0")
            End If
            If CDec(txt実績.Text) <> 0 Then
                txtPersent.Text = (CDec(txt予算.Text) / CDec(txt実績.Text)).ToString("0.0%")
                If txt項目.Text = "薬価差益率" Then
                    txt差額.Text = (CDec(txt予算.Text) - CDec(txt実績.Text)).ToString("#,##0.0")
                Else
                    txt差額.Text = (CDec(txt予算.Text) - CDec(txt実績.Text)).ToString("#,##0")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 予算を1%or10%増減する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub nud予算_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nud予算.KeyDown
        ' CInt rounds halves to even, so an actual of 12,345 gives per 123 and dan 1,234.
        Dim per As Integer = CInt(CDec(txt実績.Text) / 100)
        Dim dan As Integer = CInt(CDec(txt実績.Text) / 10)

        If e.KeyCode = Keys.Up Then '↑キー
            ' NumericUpDown rejects out-of-range values with an exception, so a step that would
            ' pass Maximum or Minimum is skipped rather than clamped.
            If nud予算.Maximum - per >= nud予算.Value Then
                nud予算.Value += per
            End If
        ElseIf e.KeyCode = Keys.Down Then '↓キー
            If nud予算.Minimum + per <= nud予算.Value Then
                nud予算.Value -= per
            End If
        End If
        If e.KeyCode = Keys.PageUp Then 'PageUpキー
            If nud予算.Maximum - dan >= nud予算.Value Then
                nud予算.Value += dan
            End If
        ElseIf e.KeyCode = Keys.PageDown Then 'PageDownキー
            If nud予算.Minimum + dan <= nud予算.Value Then
                nud予算.Value -= dan
            End If
        End If


    End Sub


    ''' <summary>
    ''' Raised on every offset change, including the reset to zero when a nonzero actual is typed.
    ''' </summary>
    Public Event 予算Changed(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' uc月度の予算と目標値を更新する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Raise予算Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud予算.ValueChanged
        RaiseEvent 予算Changed(sender, e)
    End Sub

    Public Event 実績Leave(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Forwards the box's Leave event to the host as 実績Leave.
    ''' </summary>
    Private Sub txt実績_Leaved(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt実績.Leave
        RaiseEvent 実績Leave(sender, e)
    End Sub

End Class
