Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' Each job of the program, done as a person would on the shown window: set the options, press
''' the button, and read the text box, the worksheet (titext) and the answer sheet (DaAn).
''' </summary>
Public Class FormTests
    ' One problem of an answer sheet, with its answer: two or three operands, and for 100以内除法
    ' the remainder after "&". The blanks of 加减进阶 are filled in on the answer sheet.
    Private Shared ReadOnly Problem As New Regex("(\d+) *([＋－×÷]) *(\d+)(?: *([＋－×÷]) *(\d+))? *= {1,2}(\d+)(?:& ?(\d+))?")

    Private Shared Function Shown() As Form1
        Dim f As New Form1
        f.Show()
        Return f
    End Function

    ' Presses a button whose modal dialog the test answers from a timer, as a person would.
    Private Shared Sub PressAndAnswer(button As Button, answer As Action(Of Form))
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal)
                               If d IsNot Nothing Then t.Stop() : answer(d)
                           End Sub
        t.Start()
        button.PerformClick()
        t.Stop()
    End Sub

    ' Mono's message box draws its text itself and keeps it in this field.
    Private Shared Function MessageText(d As Form) As String
        Return CStr(d.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d))
    End Function

    ' Checks every answer on an answer sheet and returns its problems.
    Private Shared Function Checked(daAn As String) As List(Of Match)
        ' Blanks such as "（ 7 ）" are unwrapped first so the regex sees plain operands. Then groups
        ' 1 and 3 are the first two operands, 2 the first sign, 4 and 5 an optional second sign
        ' and operand, 6 the answer and 7 the remainder.
        Dim problems = Problem.Matches(Regex.Replace(daAn, "（ *(\d+) *）", "$1")).Cast(Of Match)().ToList()
        For Each m In problems
            ' n(g) reads group g as a Long, so products such as 999 × 9 stay exact.
            Dim n = Function(g As Integer) CLng(m.Groups(g).Value)
            If m.Groups(7).Success Then
                ' A remainder answer must satisfy dividend = quotient × divisor + remainder, with
                ' the remainder below the divisor. For 47 ÷ 5 = 9&2, 9 × 5 + 2 = 47 and 2 < 5.
                Assert.True(n(1) = n(6) * n(3) + n(7) And n(7) < n(3), m.Value)
            Else
                ' Two-sign problems are worked left to right with no precedence, so 3 ＋ 4 × 2
                ' gives 14 here.
                Dim v = Operate(n(1), m.Groups(2).Value, n(3), m.Value)
                If m.Groups(4).Success Then v = Operate(v, m.Groups(4).Value, n(5), m.Value)
                Assert.True(v = n(6), m.Value)
            End If
        Next
        Return problems
    End Function

    ''' <summary>
    ''' Any sign other than ＋, － or × falls through to division, and the regex lets only ÷ reach it.
    ''' </summary>
    Private Shared Function Operate(a As Long, op As String, b As Long, problem As String) As Long
        Select Case op
            Case "＋" : Return a + b
            Case "－" : Return a - b
            Case "×" : Return a * b
        End Select
        ' Division must come out whole. 7 ÷ 2 fails the test with the problem as its message
        ' instead of being cut to 3.
        Assert.True(a Mod b = 0, problem & " is not exact")
        Return a \ b
    End Function

    ''' <summary>
    ''' Gives the largest of the first, second and optional third operand and the answer, leaving
    ''' out the remainder. For 12 ＋ 30 = 42 it gives 42.
    ''' </summary>
    Private Shared Function Biggest(m As Match) As Long
        Return {1, 3, 5, 6}.Where(Function(g) m.Groups(g).Success).Max(Function(g) CLng(m.Groups(g).Value))
    End Function

    ' Presses a tab's 生成试卷 and checks the sheet: its header, s problems on the worksheet shown
    ' in the text box, and s right answers on the answer sheet.
    Private Shared Function Sheet(f As Form1, tab As TabPage, press As Button, header As String, s As Integer) As List(Of Match)
        f.TabControl1.SelectedTab = tab
        press.PerformClick()
        ' The worksheet header is followed by the time and error fields a pupil fills in. The
        ' answer sheet repeats the header, marked 答案纸.
        Assert.Contains(header & "      用时：       错误：", f.titext)
        Assert.Contains(header & "             答案纸", f.DaAn)
        ' The text box must begin with the whole worksheet text.
        Assert.StartsWith(f.titext, f.RichTextBox1.Text)
        ' Each worksheet problem holds exactly one "=", so counting them counts problems.
        Assert.Equal(s, f.titext.Count(Function(c) c = "="c))
        ' The regex needs a number after "=", so no match here means the worksheet shows no
        ' answers.
        Assert.Empty(Problem.Matches(f.titext))
        ' Button2 comes on once a sheet exists. The no-operation test checks that it stays off
        ' otherwise.
        Assert.True(f.Button2.Enabled)
        Dim problems = Checked(f.DaAn)
        Assert.Equal(s, problems.Count)
        Return problems
    End Function

    <Fact>
    Public Sub StartOpensTheWindowWithItsDesignedControls()
        ' collect walks the control tree depth first, recording each control's type and text, so
        ' controls inside group boxes and tab pages are seen too.
        Dim seen As New List(Of String)
        Dim collect As Action(Of Control) = Sub(c)
                                                seen.Add(c.GetType().Name & ":" & c.Text)
                                                For Each child As Control In c.Controls
                                                    collect(child)
                                                Next
                                            End Sub
        ' Forms already open are remembered, so the tick inspects and closes only the window the
        ' entry point creates.
        Dim before = Application.OpenForms.Cast(Of Form)().ToArray()
        Dim t As New Timer With {.Interval = 500}
        ' Invoke blocks in the program's message loop until its window closes. The tick records
        ' the window's controls and then closes it, which lets Invoke return.
        AddHandler t.Tick, Sub()
                               t.Stop()
                               For Each w In Application.OpenForms.OfType(Of Form1)().Where(Function(x) Not before.Contains(x)).ToArray()
                                   collect(w)
                                   w.Close()
                               Next
                           End Sub
        t.Start()
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        Dim expected = {"Label:数学计算出题器", "GroupBox:选择题目难度", "RadioButton:10以内", "RadioButton:20以内",
            "RadioButton:50以内", "RadioButton:100以内", "GroupBox:题目数量", "RadioButton:50道", "RadioButton:100道",
            "RadioButton:20道", "TabPage:幼儿园", "TabPage:一年级", "TabPage:二年级", "TabPage:三年级", "TabPage:四年级",
            "TabPage:五年级", "TabPage:六年级", "RichTextBox:", "Button:自定义标题", "Button:生成试卷", "Button:清  空", "Button:打印"}
        ' Every designed control must appear among those seen; extra controls do not fail the
        ' test.
        Assert.Empty(expected.Except(seen))
    End Sub

    <Fact>
    Public Sub KindergartenSheetHoldsSProblemsOfTheTickedOperationsWithinL()
        Using f = Shown()
            ' As the header checked below shows, these pick 50以内 and 20道. The two boxes tick ＋ and
            ' ÷, the only signs the problems may then use.
            f.RadioButton3.Checked = True
            f.RadioButton7.Checked = True
            f.CheckBox01.Checked = True
            f.CheckBox04.Checked = True
            Dim problems = Sheet(f, f.TabPage1, f.Button9, " 50以内计算题 20道", 20)
            Assert.All(problems, Sub(m) Assert.Contains(m.Groups(2).Value, "＋÷"))
            Assert.All(problems, Sub(m) Assert.InRange(Biggest(m), 0, 50))
        End Using
    End Sub

    <Fact>
    Public Sub GradeOneSheetAboveRange10HasNoProblemTwiceUntilItsProblemsRunOut()
        Using f = Shown()
            f.RadioButton3.Checked = True
            f.RadioButton6.Checked = True
            For Each box In {f.CheckBox11, f.CheckBox12, f.CheckBox13, f.CheckBox14}
                box.Checked = True
            Next
            Dim problems = Sheet(f, f.TabPage2, f.Button6, " 50以内计算题 100道", 100)
            ' The text before "=" with spaces removed identifies a problem, so 100 distinct keys
            ' means none repeats while all four operations are ticked.
            Assert.Equal(100, problems.Select(Function(m) m.Value.Split("="c)(0).Replace(" ", "")).Distinct().Count())
            Assert.All(problems, Sub(m) Assert.InRange(Biggest(m), 0, 50))
            ' Only 61 × (or ÷) problems fit within 50, so a sheet of 100 of one of them repeats some;
            ' a watchdog ends the press if it never returns.
            Dim tester = Threading.Thread.CurrentThread
            f.CheckBox11.Checked = False
            f.CheckBox12.Checked = False
            For Each only In {f.CheckBox13, f.CheckBox14}
                ' Each pass ticks exactly one of the two boxes.
                f.CheckBox13.Checked = only Is f.CheckBox13
                f.CheckBox14.Checked = only Is f.CheckBox14
                ' The watchdog fires once after 60 seconds on another thread and aborts the test
                ' thread. Leaving the Using block disposes it when the sheet finishes in time.
                Using watchdog As New Threading.Timer(Sub(x) tester.Abort(), Nothing, 60000, Threading.Timeout.Infinite)
                    Try
                        problems = Sheet(f, f.TabPage2, f.Button6, " 50以内计算题 100道", 100)
                    Catch ex As Threading.ThreadAbortException
                        ' ResetAbort stops the abort from being raised again at the end of the
                        ' Catch, so the test fails with a message instead.
                        Threading.Thread.ResetAbort()
                        Assert.Fail("the sheet never finished")
                    End Try
                End Using
                ' The ticked box's caption must equal the sign of every problem.
                Assert.All(problems, Sub(m) Assert.Equal(only.Text, m.Groups(2).Value))
                Assert.All(problems, Sub(m) Assert.InRange(Biggest(m), 0, 50))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub KindergartenAndGradeOneAskForAnOperationWhenNoneIsTicked()
        Using f = Shown()
            ' Each entry holds a tab, its generate button and the expected message; the two
            ' messages differ by one "！".
            For Each page In {(f.TabPage1, f.Button9, "请至少选择一项！"), (f.TabPage2, f.Button6, "请至少选择一项！！")}
                f.TabControl1.SelectedTab = page.Item1
                Dim message As String = Nothing
                PressAndAnswer(page.Item2, Sub(d)
                                              message = MessageText(d)
                                              d.Close()
                                          End Sub)
                Assert.Equal(page.Item3, message)
                ' After the refusal nothing is shown and Button2 stays off.
                Assert.Equal("", f.RichTextBox1.Text)
                Assert.False(f.Button2.Enabled)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GradeTwoSheetInEachMode()
        Using f = Shown()
            f.RadioButton2.Checked = True
            ' The third item is the largest number any problem of the mode may hold. For example,
            ' 九九表 tops out at 9 × 9 = 81.
            For Each mode In {(f.RadioButton201, " 20以内加减混合计算题 50道", 20), (f.RadioButton202, " 20以内混合进阶题 50道", 81),
                              (f.RadioButton203, " 20以内加减进阶题 50道", 20), (f.RadioButton204, "1000以内乘除法计算题 50道", 1000),
                              (f.RadioButton205, "九九表乘法计算题 50道", 81), (f.RadioButton206, "100以内除法计算题（含余数） 50道", 99),
                              (f.RadioButton207, "1000以内加减计算题 50道", 1000)}
                mode.Item1.Checked = True
                Dim problems = Sheet(f, f.TabPage3, f.Button7, mode.Item2, 50)
                Assert.All(problems, Sub(m) Assert.InRange(Biggest(m), 0, mode.Item3))
                ' 加减进阶 leaves the operand blank on the worksheet; the remainder mode answers with "&".
                If mode.Item1 Is f.RadioButton203 Then Assert.Contains("（    ）", f.titext)
                If mode.Item1 Is f.RadioButton206 Then Assert.Contains("&", f.DaAn)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GradeThreeSheetInEachModeWithWritingRoomOnTheWorksheetOnly()
        ' Eight line breaks in a row are the writing room the worksheet must contain.
        Dim room = String.Concat(Enumerable.Repeat(vbCrLf, 8))
        Using f = Shown()
            f.RadioButton7.Checked = True
            f.CheckBox1.Checked = True
            For Each mode In {(f.RadioButton301, " 20道", 100), (f.RadioButton302, " 20道", 100), (f.RadioButton303, " 20道", 100),
                              (f.RadioButton304, " 20道", 100), (f.RadioButton305, " 20道", 1000), (f.RadioButton306, " 20道", 1000),
                              (f.RadioButton307, " 20道", 9000), (f.RadioButton308, " 20道", 998), (f.RadioButton309, " 20道", 9604)}
                mode.Item1.Checked = True
                Dim problems = Sheet(f, f.TabPage4, f.Button8, mode.Item2, 20)
                ' In every mode each operand and answer must be at least 10.
                Assert.All(problems, Sub(m) Assert.InRange(Biggest(m), 10, mode.Item3))
                Assert.Contains(room, f.titext)
                Assert.DoesNotContain(vbCrLf & vbCrLf & vbCrLf, f.DaAn)
                If mode.Item1 Is f.RadioButton302 Or mode.Item1 Is f.RadioButton303 Then
                    ' 进位 carries out of (or borrows into) the ones column on every problem; 不进位 never.
                    Assert.All(problems, Sub(m)
                                             ' a and b are the ones digits. Addition carries when
                                             ' a + b ≥ 10 (27 ＋ 15: 7 + 5 = 12), and subtraction
                                             ' borrows when a < b (42 － 17: 2 < 7). RadioButton302
                                             ' must do so on every problem, RadioButton303 on
                                             ' none.
                                             Dim a = CInt(m.Groups(1).Value) Mod 10, b = CInt(m.Groups(3).Value) Mod 10
                                             Assert.Equal(mode.Item1 Is f.RadioButton302, If(m.Groups(2).Value = "＋", a + b >= 10, a < b))
                                         End Sub)
                End If
            Next
            f.CheckBox1.Checked = False
            ' With the box unticked, the new worksheet must have no three line breaks in a row.
            f.Button8.PerformClick()
            Assert.DoesNotContain(vbCrLf & vbCrLf & vbCrLf, f.titext)
        End Using
    End Sub

    <Fact>
    Public Sub PressingAgainWithoutATitleStartsAFreshSheet()
        Using f = Shown()
            f.CheckBox01.Checked = True
            f.Button9.PerformClick()
            Dim first = f.DaAn
            f.Button9.PerformClick()
            ' A second press replaces the sheet rather than adding to it, so the box holds one
            ' header and the answer sheet holds 50 new answers.
            Assert.Equal(1, Regex.Matches(f.RichTextBox1.Text, "以内计算题").Count)
            Assert.Equal(50, Checked(f.DaAn).Count)
            Assert.NotEqual(first, f.DaAn)
        End Using
    End Sub

    <Fact>
    Public Sub CustomTitleStartsTheNextSheetAndCancelLeavesItEmpty()
        Using f = Shown()
            f.CheckBox01.Checked = True
            PressAndAnswer(f.Button1, Sub(d)
                                          ' The title dialog holds one text box and buttons whose
                                          ' DialogResult tells OK from Cancel.
                                          d.Controls.OfType(Of TextBox)().Single().Text = "  二班 口算练习"
                                          d.Controls.OfType(Of Button)().Single(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
                                      End Sub)
            f.Button9.PerformClick()
            ' The custom title, leading spaces kept, becomes the first line of both sheets.
            Assert.StartsWith("  二班 口算练习" & vbCrLf, f.RichTextBox1.Text)
            Assert.StartsWith("  二班 口算练习" & vbCrLf, f.DaAn)
            PressAndAnswer(f.Button1, Sub(d) d.Controls.OfType(Of Button)().Single(Function(b) b.DialogResult = DialogResult.Cancel).PerformClick())
            ' Cancel empties the stored title, so the next sheet carries no trace of the old one.
            Assert.Equal("", f.title)
            f.Button9.PerformClick()
            Assert.DoesNotContain("二班", f.RichTextBox1.Text & f.DaAn)
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheBoxAndTheStoredSheet()
        Using f = Shown()
            f.CheckBox01.Checked = True
            f.Button9.PerformClick()
            f.Button3.PerformClick()
            Assert.Equal("", f.RichTextBox1.Text)
            Assert.Equal("", f.titext)
        End Using
    End Sub

    <Fact>
    Public Sub PrintSendsTheSheetToTheDefaultPrinter()
        ' The printer is the stand-in of stubs/printer.sh: each job arrives as a PDF in ~/PDF.
        Dim folder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Starting one second early lets a file stamped at the same second as this run still count
        ' as its job.
        Dim since = DateTime.Now.AddSeconds(-1)
        Using f = Shown()
            f.RadioButton2.Checked = True
            f.RadioButton7.Checked = True
            f.CheckBox02.Checked = True
            f.Button9.PerformClick()
            ' The job is sent while the window is open, and the form is disposed before the wait
            ' begins.
            f.Button2.PerformClick()
        End Using
        Dim text = ""
        ' The folder is polled once a second for at most 60 seconds.
        For n = 1 To 60
            Threading.Thread.Sleep(1000)
            If Not IO.Directory.Exists(folder) Then Continue For
            For Each pdf In IO.Directory.GetFiles(folder, "*.pdf").Where(Function(x) IO.File.GetLastWriteTime(x) > since)
                ' With "-", pdftotext writes the text to standard output. Reading to the end
                ' before WaitForExit keeps a full pipe from stalling the process.
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                text = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
            Next
            ' Only a PDF holding this sheet's header ends the wait; text keeps what the last PDF
            ' gave.
            If text.Contains("20以内计算题 20道") Then Exit For
        Next
        Assert.Contains("20以内计算题 20道", text)
        Assert.Contains("用时：", text)
    End Sub
End Class
