Imports System.Drawing.Printing
Imports System.Reflection
Imports 損益分岐点分析.My

''' <summary>
''' Drives the program's own default-instance forms as a user would, and answers the windows they open.
''' </summary>
Module Ui
    Function MainWindow() As 損益分岐点分析フォーム
        Return MyProject.Forms.損益分岐点分析フォーム
    End Function

    ''' <summary>A new main window, shown, with a new print window behind it.</summary>
    Function Fresh() As 損益分岐点分析フォーム
        MyProject.Forms.損益分岐点分析フォーム = Nothing
        MyProject.Forms.frmPrintOut = Nothing
        MainWindow.Show()
        Application.DoEvents()
        Return MainWindow()
    End Function

    ''' <summary>Types each figure into a row's 実績 box and tabs on, as the user does.</summary>
    Sub TypeIn(ByVal rows() As uc項目, ByVal ParamArray figures() As String)
        For i As Integer = 0 To figures.Length - 1
            rows(i).txt実績.Focus()
            rows(i).txt実績.Text = figures(i)
            MainWindow.SelectNextControl(MainWindow.ActiveControl, True, True, True, True)
        Next
    End Sub

    ''' <summary>Types the actuals in this order: count, 技術料, 薬剤料, 他売上高, 変動費, 人件費, 他固定費, 営業日数.</summary>
    Sub TypeActuals(ByVal ParamArray figures() As String)
        Dim f As 損益分岐点分析フォーム = MainWindow()
        TypeIn({f.Uc患者数, f.Uc技術料, f.Uc薬剤料, f.Uc他売上, f.Uc変動費, f.Uc人件費, f.Uc他固定費, f.Uc営業日数}, figures)
    End Sub

    ''' <summary>Example figures with an operating loss.</summary>
    Sub TypeExample()
        TypeActuals("615", "1168440", "1633060", "12686", "1457431", "1304961", "688415", "20")
    End Sub

    Sub Press(ByVal target As Control, ByVal key As Keys)
        Raise(target, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>Calls the control's own protected On… method, as its window would.</summary>
    Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    ''' <summary>
    ''' Runs act; each window that opens meanwhile goes, in order, to the next answer, and is closed
    ''' after it if the answer left it open. A window with no answer left fails the test.
    ''' </summary>
    Sub Answer(ByVal act As Action, ByVal ParamArray answers() As Action(Of Form))
        Dim left As New Queue(Of Action(Of Form))(answers)
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim failure As Exception = Nothing
        Dim timers As New List(Of Timer)
        Dim watch As Action = Nothing
        watch =
            Sub()
                Dim timer As New Timer With {.Interval = 100}
                timers.Add(timer)
                AddHandler timer.Tick,
                    Sub()
                        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(w) w.Visible AndAlso Not seen.Contains(w))
                        If top Is Nothing Then Return
                        seen.Add(top)
                        ' A timer does not tick while its Tick runs, so another one watches what the answer opens.
                        timer.Stop()
                        watch()
                        Try
                            If left.Count = 0 Then Throw New InvalidOperationException("Unexpected window: " & Said(top))
                            left.Dequeue()(top)
                        Catch ex As Exception
                            If failure Is Nothing Then failure = ex
                        End Try
                        If Not top.IsDisposed AndAlso top.Visible Then top.Close()
                    End Sub
                timer.Start()
            End Sub
        watch()
        Try
            act()
        Finally
            timers.ForEach(Sub(timer) timer.Dispose())
        End Try
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.Empty(left)
    End Sub

    ''' <summary>Starts the program as its entry point does; whileOpen gets the main window.</summary>
    Sub RunProgram(ByVal whileOpen As Action(Of Form))
        MyProject.Forms.損益分岐点分析フォーム = Nothing
        Answer(Sub() MyApplication.Main(New String() {}), whileOpen)
    End Sub

    ''' <summary>What a message box says, with its caption.</summary>
    Function Said(ByVal box As Form) As String
        Return String.Join(" ", From field In box.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                                Where field.FieldType Is GetType(String) Select CStr(field.GetValue(box)))
    End Function

    ''' <summary>Whether the chart on screen has the colour within a pixel of (x, y).</summary>
    Function ChartHas(ByVal colour As Color, ByVal x As Integer, ByVal y As Integer) As Boolean
        Dim box As PictureBox = MainWindow.PictureBox1
        Dim shot As New Bitmap(box.Width, box.Height)
        Using g As Graphics = Graphics.FromImage(shot)
            g.CopyFromScreen(box.PointToScreen(Point.Empty), Point.Empty, shot.Size)
        End Using
        Return Has(shot, colour, x, y)
    End Function

    ''' <summary>The first page of the document as its preview renders it.</summary>
    Function Page(ByVal document As PrintDocument) As Bitmap
        Dim preview As New PreviewPrintController()
        document.PrintController = preview
        document.Print()
        Return DirectCast(preview.GetPreviewPageInfo()(0).Image, Bitmap)
    End Function

    ''' <summary>Whether the page has the colour near (x, y), given in the page's 1/300 inch.</summary>
    Function PageHas(ByVal page As Bitmap, ByVal colour As Color, ByVal x As Decimal, ByVal y As Decimal) As Boolean
        Dim dots As Decimal
        Using g As Graphics = Graphics.FromImage(page)
            dots = CDec(g.DpiY) / 300
        End Using
        Return Has(page, colour, CInt(x * dots), CInt(y * dots))
    End Function

    Function Has(ByVal image As Bitmap, ByVal colour As Color, ByVal x As Integer, ByVal y As Integer) As Boolean
        Return Enumerable.Range(y - 1, 3).Any(Function(row) image.GetPixel(x, row).ToArgb() = colour.ToArgb())
    End Function
End Module
