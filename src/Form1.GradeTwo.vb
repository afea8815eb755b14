' Builds a random arithmetic worksheet and a matching answer sheet in one pass when Button7 is
' clicked. The range buttons set L and the count buttons set S. The first checked of
' RadioButton201 to 207 then picks a generator loop. Each loop draws random operands and redraws
' them until the problem meets that sheet's bounds and, where checked, is not already in SuanShi.
' It appends the problem to titext with a blank answer and to DaAn with its result. i counts
' problems from 1 and every branch advances it once, so each loop writes exactly S problems; only
' titext is then shown in RichTextBox1.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything is rebuilt from the current radio-button state on each click; L bounds operands
    ''' and results, S is the problem count, and both are assigned here but declared outside this
    ''' method.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Select Case True takes the first checked button of the group; if none is checked, L
        ' keeps whatever value it already had.
        Select Case True
            Case RadioButton1.Checked
                L = 10
            Case RadioButton2.Checked
                L = 20
            Case RadioButton3.Checked
                L = 50
            Case RadioButton4.Checked
                L = 100
        End Select
        ' Same pattern for the problem count; the buttons map to 50, 100 and 20, not in ascending
        ' order.
        Select Case True
            Case RadioButton5.Checked
                S = 50
            Case RadioButton6.Checked
                S = 100
            Case RadioButton7.Checked
                S = 20
        End Select
        ' Both buffers restart from the title, which is empty until one is set.
        If title IsNot Nothing Then
            titext = title & vbCrLf
        End If
        If title IsNot Nothing Then
            DaAn = title & vbCrLf
        End If
        ' All working variables are Object, so arithmetic on them is late-bound; Int(Rnd() * n)
        ' yields whole floating values, which stay exact at these sizes. f, g and h hold operand
        ' pad widths, and j and k hold answer pad widths.
        Dim a, b, c, d As Object
        Dim f, g, h, j, k As Object
        ' i is the 1-based problem counter shared by every generator and is also tested for row
        ' breaks.
        i = 1
        ' SuanShi holds the problem strings of this run and is the duplicate filter for the
        ' Contains checks below; clearing it here means repeats are avoided only within one
        ' worksheet.
        SuanShi.Clear()
        If RadioButton201.Checked = True Then
            ' Str puts a leading space before a non-negative number, e.g. Str(20) gives " 20"; the
            ' padding throughout this method builds on that extra character.
            titext = titext & "               " & Str(L) & "以内加减混合计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               " & Str(L) & "以内加减混合计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf

            ' The test is an exact match on S + 1, so i has to advance by exactly one per problem;
            ' each Case below does so.
            Do Until i = S + 1
                ' Randomize with no argument reseeds Rnd from the system timer; it is called
                ' before every draw in this method.
                Randomize()
                ' c picks one of four patterns: 0 is a＋b＋d, 1 is a＋b－d, 2 is a－b＋d, 3 is a－b－d.
                c = Int(Rnd() * 4) '加减号
                ' Each operand is 1 to L－1: with L = 20, Rnd() * 19 + 1 lies in [1, 20), so Int
                ' gives 1..19.
                a = Int(Rnd() * (L - 1) + 1)
                b = Int(Rnd() * (L - 1) + 1)
                d = Int(Rnd() * (L - 1) + 1)
                '随机产生加减号
                Select Case c
                    Case 0 '加号
                        If L > 10 Then '大于10的时候，要保证相加不大于L
                            ' = binds tighter than And, so the loop keeps redrawing while the
                            ' string is already in SuanShi or the sum exceeds L; Do Until tests
                            ' first, so a first draw that already passes is kept.
                            Do Until SuanShi.Contains(Str(a) & " ＋" & Str(b) & " ＋" & Str(d) & " = ") = False And a + b + d <= L
                                Randomize()
                                a = Int(Rnd() * (L - 1) + 1)
                                b = Int(Rnd() * (L - 1) + 1)
                                d = Int(Rnd() * (L - 1) + 1)
                            Loop
                        Else '小于等于10的时候，则随意三个相加
                            ' In the 10 range only the sum bound is enforced; no duplicate test is
                            ' made, so a sheet can repeat a problem.
                            Do Until a + b + d <= L
                                Randomize()
                                a = Int(Rnd() * (L - 1) + 1)
                                b = Int(Rnd() * (L - 1) + 1)
                                d = Int(Rnd() * (L - 1) + 1)
                            Loop
                        End If
                        ' A one-digit operand gets one extra space so it lines up with two-digit
                        ' ones: Str prints 7 as " 7" and 12 as " 12", and Space(1) brings both to
                        ' three characters.
                        If a < 10 Then
                            f = 1
                        Else
                            f = 0
                        End If
                        If b < 10 Then
                            g = 1
                        Else
                            g = 0
                        End If
                        If d < 10 Then
                            h = 1
                        Else
                            h = 0
                        End If
                        ' j pads after the printed result so the next problem starts in the same
                        ' column: a result above 9 is followed by 4 spaces, a one-digit result by
                        ' 5.
                        If a + b + d > 9 Then
                            j = 4
                        Else
                            j = 5
                        End If
                        ' Recorded in both ranges, though only the L > 10 branch reads SuanShi for
                        ' this pattern.
                        SuanShi.Add(Str(a) & " ＋" & Str(b) & " ＋" & Str(d) & " = ")
                        ' The question sheet leaves seven spaces where the answer goes; the DaAn
                        ' line prints the result followed by j spaces.
                        titext = titext & Space(f) & Str(a) & " ＋" & Space(g) & Str(b) & " ＋" & Space(h) & Str(d) & " = " & Space(7)
                        DaAn = DaAn & Space(f) & Str(a) & " ＋" & Space(g) & Str(b) & " ＋" & Space(h) & Str(d) & " = " & Str(a + b + d) & Space(j)
                        ' Three problems per row, with a blank line between rows.
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                        End If
                        i = i + 1
                    Case 1 '减号
                        If L > 10 Then  '大于10的时候，要保证相减不小于0
                            ' For a＋b－d the partial sum a＋b is held to L and the result kept
                            ' non-negative. With L = 20, a = 12, b = 5, d = 9 gives 17 ≤ 20 and 8
                            ' ≥ 0, so it is accepted, with f = 0, g = h = 1 and j = 5.
                            Do Until SuanShi.Contains(Str(a) & " ＋" & Str(b) & " －" & Str(d) & " = ") = False And (a + b) - d >= 0 And a + b <= L
                                Randomize()
                                a = Int(Rnd() * (L - 1) + 1)
                                b = Int(Rnd() * (L - 1) + 1)
                                d = Int(Rnd() * (L - 1) + 1)
                            Loop
                            If a < 10 Then
                                f = 1
                            Else
                                f = 0
                            End If
                            If b < 10 Then
                                g = 1
                            Else
                                g = 0
                            End If
                            If d < 10 Then
                                h = 1
                            Else
                                h = 0
                            End If
                            ' Column pad is chosen from the final result a＋b－d, not from the
                            ' partial sum.
                            If (a + b) - d > 9 Then
                                j = 4
                            Else
                                j = 5
                            End If
                            SuanShi.Add(Str(a) & " ＋" & Str(b) & " －" & Str(d) & " = ")
                            titext = titext & Space(f) & Str(a) & " ＋" & Space(g) & Str(b) & " －" & Space(h) & Str(d) & " = " & Space(7)
                            DaAn = DaAn & Space(f) & Str(a) & " ＋" & Space(g) & Str(b) & " －" & Space(h) & Str(d) & " = " & Str(a + b - d) & Space(j)
                        Else '小于等于10的时候，则任意三个随机
                            ' Same bounds as the branch above without the duplicate test; this
                            ' branch also never adds to SuanShi, which nothing reads while L ≤ 10.
                            Do Until a + b <= L And (a + b) - d >= 0
                                '这里要注意，a + b 与 a 与b随机的区别，还有d的区别。
                                Randomize()
                                a = Int(Rnd() * (L - 1) + 1)
                                b = Int(Rnd() * (L - 1) + 1)
                                d = Int(Rnd() * (L - 1) + 1)
                            Loop
                            If a < 10 Then
                                f = 1
                            Else
                                f = 0
                            End If
                            If b < 10 Then
                                g = 1
                            Else
                                g = 0
                            End If
                            If d < 10 Then
                                h = 1
                            Else
                                h = 0
                            End If
                            If (a + b) - d > 9 Then
                                j = 4
                            Else
                                j = 5
                            End If
                            titext = titext & Space(f) & Str(a) & " ＋" & Space(g) & Str(b) & " －" & Space(h) & Str(d) & " = " & Space(7)
                            DaAn = DaAn & Space(f) & Str(a) & " ＋" & Space(g) & Str(b) & " －" & Space(h) & Str(d) & " = " & Str(a + b - d) & Space(j)
                        End If
                        ' One row break serves both sub-branches of pattern 1.
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                        End If
                        i = i + 1

                    Case 2
                        If L > 10 Then
                            ' For a－b＋d, a must be at least b so the first step never goes
                            ' negative, and the final result must stay within L.
                            Do Until SuanShi.Contains(Str(a) & " －" & Str(b) & " ＋" & Str(d) & " = ") = False And (a - b) >= 0 And a - b + d <= L
                                Randomize()
                                a = Int(Rnd() * (L - 1) + 1)
                                b = Int(Rnd() * (L - 1) + 1)
                                d = Int(Rnd() * (L - 1) + 1)
                            Loop
                            If a < 10 Then
                                f = 1
                            Else
                                f = 0
                            End If
                            If b < 10 Then
                                g = 1
                            Else
                                g = 0
                            End If
                            If d < 10 Then
                                h = 1
                            Else
                                h = 0
                            End If
                            If (a - b) + d > 9 Then
                                j = 4
                            Else
                                j = 5
                            End If
                            SuanShi.Add(Str(a) & " －" & Str(b) & " ＋" & Str(d) & " = ")
                            titext = titext & Space(f) & Str(a) & " －" & Space(g) & Str(b) & " ＋" & Space(h) & Str(d) & " = " & Space(7)
                            DaAn = DaAn & Space(f) & Str(a) & " －" & Space(g) & Str(b) & " ＋" & Space(h) & Str(d) & " = " & Str(a - b + d) & Space(j)
                        Else
                            ' Same two bounds without the duplicate test; the result is still
                            ' never negative and never above L.
                            Do Until (a - b) >= 0 And a - b + d <= L
                                '这里要注意，a - b 与 a 与b随机的区别，还有d的区别。
                                Randomize()
                                a = Int(Rnd() * (L - 1) + 1)
                                b = Int(Rnd() * (L - 1) + 1)
                                d = Int(Rnd() * (L - 1) + 1)
                            Loop
                            If a < 10 Then
                                f = 1
                            Else
                                f = 0
                            End If
                            If b < 10 Then
                                g = 1
                            Else
                                g = 0
                            End If
                            If d < 10 Then
                                h = 1
                            Else
                                h = 0
                            End If
                            If (a - b) + d > 9 Then
                                j = 4
                            Else
                                j = 5
                            End If
                            titext = titext & Space(f) & Str(a) & " －" & Space(g) & Str(b) & " ＋" & Space(h) & Str(d) & " = " & Space(7)
                            DaAn = DaAn & Space(f) & Str(a) & " －" & Space(g) & Str(b) & " ＋" & Space(h) & Str(d) & " = " & Str(a - b + d) & Space(j)
                        End If
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                        End If
                        i = i + 1

                    Case 3
                        If L > 10 Then
                            ' For a－b－d both steps must stay non-negative; since b and d are at
                            ' least 1, a must be at least b＋d, so a = 2 allows only b = d = 1,
                            ' giving 0.
                            Do Until SuanShi.Contains(Str(a) & " －" & Str(b) & " －" & Str(d) & " = ") = False And (a - b) >= 0 And (a - b) - d >= 0
                                Randomize()
                                a = Int(Rnd() * (L - 1) + 1)
                                b = Int(Rnd() * (L - 1) + 1)
                                d = Int(Rnd() * (L - 1) + 1)
                            Loop
                            If a < 10 Then
                                f = 1
                            Else
                                f = 0
                            End If
                            If b < 10 Then
                                g = 1
                            Else
                                g = 0
                            End If
                            If d < 10 Then
                                h = 1
                            Else
                                h = 0
                            End If
                            If (a - b) - d > 9 Then
                                j = 4
                            Else
                                j = 5
                            End If
                            SuanShi.Add(Str(a) & " －" & Str(b) & " －" & Str(d) & " = ")
                            titext = titext & Space(f) & Str(a) & " －" & Space(g) & Str(b) & " －" & Space(h) & Str(d) & " = " & Space(7)
                            DaAn = DaAn & Space(f) & Str(a) & " －" & Space(g) & Str(b) & " －" & Space(h) & Str(d) & " = " & Str((a - b) - d) & Space(j)
                        Else
                            ' Same rule in the 10 range, where a is at most 9 and the check loops
                            ' until a draw fits.
                            Do Until (a - b) >= 0 And (a - b) - d >= 0
                                '这里要注意，a - b 与 a 与b随机的区别，还有d的区别。
                                Randomize()
                                a = Int(Rnd() * (L - 1) + 1)
                                b = Int(Rnd() * (L - 1) + 1)
                                d = Int(Rnd() * (L - 1) + 1)
                            Loop
                            If a < 10 Then
                                f = 1
                            Else
                                f = 0
                            End If
                            If b < 10 Then
                                g = 1
                            Else
                                g = 0
                            End If
                            If d < 10 Then
                                h = 1
                            Else
                                h = 0
                            End If
                            If (a - b) - d > 9 Then
                                j = 4
                            Else
                                j = 5
                            End If
                            titext = titext & Space(f) & Str(a) & " －" & Space(g) & Str(b) & " －" & Space(h) & Str(d) & " = " & Space(7)
                            DaAn = DaAn & Space(f) & Str(a) & " －" & Space(g) & Str(b) & " －" & Space(h) & Str(d) & " = " & Str((a - b) - d) & Space(j)
                        End If
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                        End If
                        i = i + 1
                End Select
            Loop

        ElseIf RadioButton202.Checked = True Then
            ' Multiplication combined with one addition or subtraction: a×b＋d or a×b－d, with a and
            ' b single-digit.
            titext = titext & "               " & Str(L) & "以内混合进阶题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               " & Str(L) & "以内混合进阶题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            Do Until i = S + 1
                Randomize()
                ' Only two patterns here: 0 gives a×b＋d, 1 gives a×b－d.
                c = Int(Rnd() * 2)
                ' This first draw has no +1, so a or b can be 0; the redraws below use Rnd() * 9 +
                ' 1 for 1..9, but a first draw that already passes is kept.
                a = Int(Rnd() * 10)
                b = Int(Rnd() * 10)
                ' d is below 30% of L: L = 20 gives Int(Rnd() * 6), so 0..5, L = 10 gives 0..2, L
                ' = 100 gives 0..29.
                d = Int(Rnd() * (L * 0.3))
                '随机产生加减号
                Select Case c
                    Case 0 '加号
                        If L > 10 Then
                            ' Above 10, redraws until the problem string is new and the whole
                            ' result stays within L.
                            Do Until SuanShi.Contains(Str(a) & " ×" & Str(b) & " ＋" & Str(d) & " = ") = False And a * b + d <= L
                                Randomize()
                                a = Int(Rnd() * 9 + 1)
                                b = Int(Rnd() * 9 + 1)
                                d = Int(Rnd() * (L * 0.3))
                            Loop
                        Else
                            ' In the 10 range a single fresh draw is used as is, with neither a
                            ' bound nor a duplicate test; results run up to 9 × 9 + 2 = 83.
                            Randomize()
                            a = Int(Rnd() * 9 + 1)
                            b = Int(Rnd() * 9 + 1)
                            d = Int(Rnd() * (L * 0.3))
                        End If
                        ' a and b are always below 10 on this sheet, so f and g always come out as
                        ' 1 and only h varies with d.
                        If a < 10 Then
                            f = 1
                        Else
                            f = 0
                        End If
                        If b < 10 Then
                            g = 1
                        Else
                            g = 0
                        End If
                        If d < 10 Then
                            h = 1
                        Else
                            h = 0
                        End If
                        ' The answer pad follows the full result a×b＋d, e.g. 7 × 8 + 5 = 61 takes
                        ' j = 4.
                        If a * b + d > 9 Then
                            j = 4
                        Else
                            j = 5
                        End If
                        SuanShi.Add(Str(a) & " ×" & Str(b) & " ＋" & Str(d) & " = ")
                        titext = titext & Space(f) & Str(a) & " ×" & Space(g) & Str(b) & " ＋" & Space(h) & Str(d) & " = " & Space(7)
                        DaAn = DaAn & Space(f) & Str(a) & " ×" & Space(g) & Str(b) & " ＋" & Space(h) & Str(d) & " = " & Str(a * b + d) & Space(j)
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                        End If
                        i = i + 1
                    Case 1 '减号
                        If L > 10 Then
                            ' For a×b－d only non-negativity is enforced together with the
                            ' duplicate test; the result is not compared with L.
                            Do Until SuanShi.Contains(Str(a) & " ×" & Str(b) & " －" & Str(d) & " = ") = False And (a * b) - d >= 0
                                Randomize()
                                a = Int(Rnd() * 9 + 1)
                                b = Int(Rnd() * 9 + 1)
                                d = Int(Rnd() * (L * 0.3))
                            Loop
                        Else
                            ' Same non-negativity rule in the 10 range without the duplicate test;
                            ' the problem is still added to SuanShi below.
                            Do Until (a * b) - d >= 0
                                Randomize()
                                a = Int(Rnd() * 9 + 1)
                                b = Int(Rnd() * 9 + 1)
                                d = Int(Rnd() * (L * 0.3))
                            Loop
                        End If
                        If a < 10 Then
                            f = 1
                        Else
                            f = 0
                        End If
                        If b < 10 Then
                            g = 1
                        Else
                            g = 0
                        End If
                        If d < 10 Then
                            h = 1
                        Else
                            h = 0
                        End If
                        If (a * b) - d > 9 Then
                            j = 4
                        Else
                            j = 5
                        End If
                        SuanShi.Add(Str(a) & " ×" & Str(b) & " －" & Str(d) & " = ")
                        titext = titext & Space(f) & Str(a) & " ×" & Space(g) & Str(b) & " －" & Space(h) & Str(d) & " = " & Space(7)
                        DaAn = DaAn & Space(f) & Str(a) & " ×" & Space(g) & Str(b) & " －" & Space(h) & Str(d) & " = " & Str(a * b - d) & Space(j)
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                        End If
                        i = i + 1
                End Select
            Loop
        ElseIf RadioButton203.Checked = True Then
            ' Fill-in-the-blank addition and subtraction: one term is shown as an empty bracket
            ' with the result printed, and DaAn writes the missing term inside the bracket.
            titext = titext & "               " & Str(L) & "以内加减进阶题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               " & Str(L) & "以内加减进阶题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            Do Until i = S + 1
                Randomize()
                ' c chooses ＋ or －, and d is reused here as a 0/1 flag choosing whether the blank
                ' is the first or the second term.
                c = Int(Rnd() * 2)
                a = Int(Rnd() * (L - 1) + 1)
                b = Int(Rnd() * (L - 1) + 1)
                d = Int(Rnd() * 2)
                '随机产生加减号
                '(            ) ＋ 123 = 97
                '(            ) － 123 = 97
                '12 (            ) = 97
                '12 (            ) = 97
                Select Case c
                    Case 0 '加号
                        Select Case d
                            Case 0
                                ' Blank first: the shown result is a＋b, so a is the answer. The
                                ' Contains check runs at every L, but in the 10 range nothing is
                                ' ever added to SuanShi, so there it never rejects a draw.
                                Do Until SuanShi.Contains("（    ） ＋" & Str(b) & " = " & Str(a + b)) = False And a + b <= L
                                    Randomize()
                                    a = Int(Rnd() * (L - 1) + 1)
                                    b = Int(Rnd() * (L - 1) + 1)
                                Loop
                                If a < 10 Then
                                    f = 1
                                Else
                                    f = 0
                                End If
                                If b < 10 Then
                                    g = 1
                                Else
                                    g = 0
                                End If
                                ' Pads after the printed result: 5 spaces after two digits, 6
                                ' after one.
                                If a + b > 9 Then
                                    j = 5
                                Else
                                    j = 6
                                End If
                                ' Only ranges above 10 record the problem, matching the duplicate
                                ' policy of the other sheets.
                                If L > 10 Then
                                    SuanShi.Add("（    ） ＋" & Str(b) & " = " & Str(a + b))
                                    titext = titext & Space(f) & "（    ） ＋" & Space(g) & Str(b) & " = " & Str(a + b) & Space(j)
                                    ' The answer sheet puts Str(a) between the brackets; a = 8, b
                                    ' = 5 shows 13 as the result with 8 filled in.
                                    DaAn = DaAn & Space(f) & "（ " & Str(a) & " ） ＋" & Space(g) & Str(b) & " = " & Str(a + b) & Space(j)
                                Else
                                    titext = titext & Space(f) & "（    ） ＋" & Space(g) & Str(b) & " = " & Str(a + b) & Space(j)
                                    DaAn = DaAn & Space(f) & "（ " & Str(a) & " ） ＋" & Space(g) & Str(b) & " = " & Str(a + b) & Space(j)
                                End If
                                If i Mod 3 = 0 Then
                                    titext = titext & vbCrLf & vbCrLf
                                    DaAn = DaAn & vbCrLf & vbCrLf
                                End If
                                i = i + 1
                            Case 1
                                ' Blank second: the shown result is a＋b and b is the answer; this
                                ' key has the bracket after the ＋, so it never matches a
                                ' blank-first key in SuanShi.
                                Do Until SuanShi.Contains(Str(a) & " ＋ （    ）= " & Str(a + b)) = False And a + b <= L
                                    Randomize()
                                    a = Int(Rnd() * (L - 1) + 1)
                                    b = Int(Rnd() * (L - 1) + 1)
                                Loop
                                If a < 10 Then
                                    f = 1
                                Else
                                    f = 0
                                End If
                                If b < 10 Then
                                    g = 1
                                Else
                                    g = 0
                                End If
                                If a + b > 9 Then
                                    j = 5
                                Else
                                    j = 6
                                End If
                                If L > 10 Then
                                    SuanShi.Add(Str(a) & " ＋ （    ）= " & Str(a + b))
                                    titext = titext & Space(f) & Str(a) & " ＋ （    ）= " & Str(a + b) & Space(j)
                                    DaAn = DaAn & Space(f) & Str(a) & " ＋ （ " & Str(b) & " ）= " & Str(a + b) & Space(j)
                                Else
                                    titext = titext & Space(f) & Str(a) & " ＋ （    ）= " & Str(a + b) & Space(j)
                                    DaAn = DaAn & Space(f) & Str(a) & " ＋ （ " & Str(b) & " ）= " & Str(a + b) & Space(j)
                                End If
                                If i Mod 3 = 0 Then
                                    titext = titext & vbCrLf & vbCrLf
                                    DaAn = DaAn & vbCrLf & vbCrLf
                                End If
                                i = i + 1
                        End Select
                    Case 1 '减号
                        Select Case d
                            Case 0
                                ' For subtraction only a ≥ b is enforced; a is already below L, so
                                ' no upper check is needed and the result may be 0.
                                Do Until SuanShi.Contains("（    ） －" & Str(b) & " = " & Str(a - b)) = False And a - b >= 0
                                    Randomize()
                                    a = Int(Rnd() * (L - 1) + 1)
                                    b = Int(Rnd() * (L - 1) + 1)
                                Loop
                                If a < 10 Then
                                    f = 1
                                Else
                                    f = 0
                                End If
                                If b < 10 Then
                                    g = 1
                                Else
                                    g = 0
                                End If
                                ' The pad follows the shown difference a－b.
                                If a - b > 9 Then
                                    j = 5
                                Else
                                    j = 6
                                End If
                                If L > 10 Then
                                    SuanShi.Add("（    ） －" & Str(b) & " = " & Str(a - b))
                                    titext = titext & Space(f) & "（    ） －" & Space(g) & Str(b) & " = " & Str(a - b) & Space(j)
                                    DaAn = DaAn & Space(f) & "（ " & Str(a) & " ） －" & Space(g) & Str(b) & " = " & Str(a - b) & Space(j)
                                Else
                                    titext = titext & Space(f) & "（    ） －" & Space(g) & Str(b) & " = " & Str(a - b) & Space(j)
                                    DaAn = DaAn & Space(f) & "（ " & Str(a) & " ） －" & Space(g) & Str(b) & " = " & Str(a - b) & Space(j)
                                End If
                                If i Mod 3 = 0 Then
                                    titext = titext & vbCrLf & vbCrLf
                                    DaAn = DaAn & vbCrLf & vbCrLf
                                End If
                                i = i + 1
                            Case 1
                                ' Same a ≥ b rule with the blank on the subtracted term; a = 15, b
                                ' = 6 shows 9 as the result and 6 as the answer.
                                Do Until SuanShi.Contains(Str(a) & " － （    ）= " & Str(a - b)) = False And a - b >= 0
                                    Randomize()
                                    a = Int(Rnd() * (L - 1) + 1)
                                    b = Int(Rnd() * (L - 1) + 1)
                                Loop
                                If a < 10 Then
                                    f = 1
                                Else
                                    f = 0
                                End If
                                If b < 10 Then
                                    g = 1
                                Else
                                    g = 0
                                End If
                                If a - b > 9 Then
                                    j = 5
                                Else
                                    j = 6
                                End If
                                If L > 10 Then
                                    SuanShi.Add(Str(a) & " － （    ）= " & Str(a - b))
                                    titext = titext & Space(f) & Str(a) & " － （    ）= " & Str(a - b) & Space(j)
                                    DaAn = DaAn & Space(f) & Str(a) & " － （ " & Str(b) & " ）= " & Str(a - b) & Space(j)
                                Else
                                    titext = titext & Space(f) & Str(a) & " － （    ）= " & Str(a - b) & Space(j)
                                    DaAn = DaAn & Space(f) & Str(a) & " － （ " & Str(b) & " ）= " & Str(a - b) & Space(j)
                                End If
                                If i Mod 3 = 0 Then
                                    titext = titext & vbCrLf & vbCrLf
                                    DaAn = DaAn & vbCrLf & vbCrLf
                                End If
                                i = i + 1
                        End Select
                End Select
            Loop
        ElseIf RadioButton204.Checked = True Then
            ' This sheet does not use L: operands come from a fixed range, and the header always
            ' reads 1000.
            titext = titext & "               1000以内乘除法计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               1000以内乘除法计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            Do Until i = S + 1
                Randomize()
                c = Int(Rnd() * 2)
                Select Case c
                    Case 0
                        Randomize()
                        ' Int(Rnd() * 300 + 10) gives 10..309; since both factors are at least 10,
                        ' a×b ≤ 1000 forces each factor to be at most 100 and the product into
                        ' 100..1000, so many draws are redone.
                        a = Int(Rnd() * 300 + 10)
                        b = Int(Rnd() * 300 + 10)
                        ' Accepted pairs must be new as a problem string and keep the product
                        ' within 1000; a = 25, b = 40 gives exactly 1000 and passes.
                        Do Until SuanShi.Contains(Str(a) & " ×" & Str(b) & " = ") = False And a * b <= 1000
                            Randomize()
                            a = Int(Rnd() * 300 + 10)
                            b = Int(Rnd() * 300 + 10)
                        Loop
                        SuanShi.Add(Str(a) & " ×" & Str(b) & " = ")
                        ' Pads start at three-digit defaults and widen for shorter numbers: a = 25
                        ' gives f = 2, b = 40 gives g = 1, and a product of 1000 keeps h = 1.
                        f = 1
                        g = 0
                        h = 1
                        If a > 9 And a < 100 Then
                            f = 2
                        End If
                        If a < 10 Then
                            f = 3
                        End If
                        If b < 10 Then
                            g = 2
                        End If
                        If b > 9 And b < 100 Then
                            g = 1
                        End If
                        If a * b < 100 Then
                            h = 3
                        End If
                        If a * b < 10 Then
                            h = 2
                        End If
                        ' Six spaces are left for the answer; DaAn prints the product followed by
                        ' h spaces.
                        titext = titext & Space(f) & Str(a) & " ×" & Space(g) & Str(b) & " = " & Space(6)
                        DaAn = DaAn & Space(f) & Str(a) & " ×" & Space(g) & Str(b) & " = " & Str(a * b) & Space(h)
                    Case 1
                        Randomize()
                        a = Int(Rnd() * 300 + 10)
                        b = Int(Rnd() * 300 + 10)
                        ' Division is built backward from a product so every quotient is whole: a
                        ' = 12, b = 50 gives 600 ÷ 50 with the answer 12, and the dividend obeys
                        ' the same bound of 1000.
                        Do Until SuanShi.Contains(Str(a * b) & " ÷" & Str(b) & " = ") = False And a * b <= 1000
                            Randomize()
                            a = Int(Rnd() * 300 + 10)
                            b = Int(Rnd() * 300 + 10)
                        Loop
                        SuanShi.Add(Str(a * b) & " ÷" & Str(b) & " = ")
                        ' Here f pads the dividend, g the divisor and h the quotient written on
                        ' DaAn.
                        f = 1
                        g = 0
                        h = 1
                        If a * b < 100 Then
                            f = 2
                        End If
                        If a * b < 10 Then
                            f = 3
                        End If
                        If b < 100 Then
                            g = 1
                        End If
                        If b < 10 Then
                            g = 2
                        End If
                        If a < 100 Then
                            h = 2
                        End If
                        If a < 10 Then
                            h = 3
                        End If
                        titext = titext & Space(f) & Str(a * b) & " ÷" & Space(g) & Str(b) & " = " & Space(6)
                        DaAn = DaAn & Space(f) & Str(a * b) & " ÷" & Space(g) & Str(b) & " = " & Str(a) & Space(h)
                End Select
                ' Four problems per row; unlike the mixed sheets, the row break and the increment
                ' of i sit after the Select and serve both cases.
                If i Mod 4 = 0 Then
                    titext = titext & vbCrLf & vbCrLf
                    DaAn = DaAn & vbCrLf & vbCrLf
                End If
                i = i + 1
            Loop
        ElseIf RadioButton205.Checked = True Then
            ' Times-table drill: both factors are 1..9 and SuanShi is not consulted, so repeats
            ' are possible.
            titext = titext & "               九九表乘法计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               九九表乘法计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf

            Do Until i = S + 1
                Randomize()
                a = Int(Rnd() * 9 + 1)
                b = Int(Rnd() * 9 + 1)
                ' Single-digit factors give a fixed layout, so only the answer pad k varies: 2
                ' spaces after a two-digit product, 3 after one digit.
                titext = titext & Space(1) & Str(a) & " ×" & Str(b) & Space(1) & " = " & Space(5)
                If a * b > 9 Then
                    k = 2
                Else
                    k = 3
                End If
                DaAn = DaAn & Space(1) & Str(a) & " ×" & Str(b) & Space(1) & " = " & Str(a * b) & Space(k)
                ' Five problems per row.
                If i Mod 5 = 0 Then
                    titext = titext & vbCrLf & vbCrLf
                    DaAn = DaAn & vbCrLf & vbCrLf
                End If
                i = i + 1
            Loop

        ElseIf RadioButton206.Checked = True Then
            ' Division with remainder: the dividend is 0..99 and the divisor 2..9.
            titext = titext & "            100以内除法计算题（含余数）" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "            100以内除法计算题（含余数）" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            Do Until i = S + 1
                Randomize()
                a = Int(Rnd() * 100)
                ' Rnd() * 8 + 2 lies in [2, 10), so the divisor is 2..9 and never 0 or 1.
                b = Int(Rnd() * 8 + 2)
                ' Only the dividend is padded; the divisor is always one digit.
                If a > 9 Then
                    f = 0
                Else
                    f = 1
                End If
                If a / b > 9 Then
                    k = 2
                Else
                    k = 3
                End If
                titext = titext & Space(f) & Str(a) & " ÷" & Str(b) & Space(1) & "= " & Space(5)
                ' The answer is quotient & remainder from integer division: a = 47, b = 6 gives 47
                ' \ 6 = 7 and 47 － 42 = 5, printed as "= 7& 5", followed by one space.
                DaAn = DaAn & Space(f) & Str(a) & " ÷" & Str(b) & Space(1) & "=" & Str(a \ b) & "&" & Str(a - (a \ b) * b) & Space(1)

                ' Five problems per row.
                If i Mod 5 = 0 Then
                    titext = titext & vbCrLf & vbCrLf
                    DaAn = DaAn & vbCrLf & vbCrLf
                End If
                i = i + 1
            Loop


        ElseIf RadioButton207.Checked = True Then
            ' Three-digit addition and subtraction; like the multiplication sheet it does not use
            ' L.
            titext = titext & "               1000以内加减计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               1000以内加减计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            Do Until i = S + 1
                Randomize()
                c = Int(Rnd() * 2)
                Select Case c
                    Case 0
                        Randomize()
                        ' Int(Rnd() * 900 + 100) gives operands of 100..999.
                        a = Int(Rnd() * 900 + 100)
                        b = Int(Rnd() * 900 + 100)
                        ' The key uses an ASCII "+" while the sheet prints the full-width "＋";
                        ' only the key has to match the string added below, which it does.
                        Do Until SuanShi.Contains(Str(a) & " +" & Str(b) & " = ") = False And a + b <= 1000
                            Randomize()
                            a = Int(Rnd() * 900 + 100)
                            b = Int(Rnd() * 900 + 100)
                        Loop
                        SuanShi.Add(Str(a) & " +" & Str(b) & " = ")
                        titext = titext & Space(1) & Str(a) & " ＋" & Str(b) & " = " & Space(6)
                        DaAn = DaAn & Space(1) & Str(a) & " ＋" & Str(b) & " = " & Str(a + b) & Space(2)
                    Case 1
                        Randomize()
                        a = Int(Rnd() * 900 + 100)
                        b = Int(Rnd() * 900 + 100)
                        ' Subtraction requires a－b ≥ 100, so every difference has three digits; a
                        ' = 512, b = 398 gives 114.
                        Do Until SuanShi.Contains(Str(a) & " －" & Str(b) & " = ") = False And a - b >= 100
                            Randomize()
                            a = Int(Rnd() * 900 + 100)
                            b = Int(Rnd() * 900 + 100)
                        Loop
                        SuanShi.Add(Str(a) & " －" & Str(b) & " = ")
                        titext = titext & Space(1) & Str(a) & " －" & Str(b) & " = " & Space(6)
                        DaAn = DaAn & Space(1) & Str(a) & " －" & Str(b) & " = " & Str(a - b) & Space(2)
                End Select
                ' Four problems per row.
                If i Mod 4 = 0 Then
                    titext = titext & vbCrLf & vbCrLf
                    DaAn = DaAn & vbCrLf & vbCrLf
                End If
                i = i + 1
            Loop
        End If
        ' Only the question sheet is displayed, with trailing blank lines; DaAn stays in its
        ' field. If no sheet type was checked, this shows only what titext already held.
        RichTextBox1.Text = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        ' These buttons are enabled only once a sheet has been generated.
        Button2.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
    End Sub
End Class
