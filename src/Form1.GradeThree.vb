' Builds a printable arithmetic worksheet and a matching answer sheet when Button8 is clicked.
' RadioButton5–7 choose how many problems to make, and RadioButton301–309 choose the kind of
' problem. Each branch draws random operands and redraws them until the problem meets that
' branch's range rules and its text is not already in SuanShi. The accepted problem is appended to
' titext, and the same problem with its result is appended to DaAn, with line breaks after every
' third or fourth problem. S, i, L, title, titext, DaAn and SuanShi are form-level fields declared
' outside this method. At the end only titext is shown in RichTextBox1; DaAn is built but not
' displayed here.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' All working variables are Objects holding the values of Int(Rnd() ...), so the
        ' arithmetic and comparisons below are late-bound. g picks the operation, h is a trailing
        ' space count, and KongGe1/KongGe2 are space counts used only by the multiplication and
        ' division layouts.
        Dim a, b, c, d, g, h, KongGe1, KongGe2 As Object

        ' Problem count: 50, 100 or 20. If none of the three count buttons is checked, S keeps
        ' whatever value it already held.
        If RadioButton5.Checked = True Then
            S = 50
        ElseIf RadioButton6.Checked = True Then
            S = 100
        ElseIf RadioButton7.Checked = True Then
            S = 20
        End If
        ' When a title is set, both sheets start with it on its own line. When title is Nothing
        ' these assignments are skipped, and titext and DaAn keep their current contents, to which
        ' this run then appends.
        If title IsNot Nothing Then
            titext = title & vbCrLf
        End If
        If title IsNot Nothing Then
            DaAn = title & vbCrLf
        End If
        ' i numbers the problems from 1. Every branch loops while i <> S + 1, so S problems are
        ' produced, and i Mod 4 or i Mod 3 decides where a printed row ends.
        i = 1
        ' Emptied on each click, so the duplicate checks below compare only against problems
        ' already placed on this sheet.
        SuanShi.Clear()
        If RadioButton301.Checked = True Then
            ' Header: "two-digit addition and subtraction problems", the count, then blank "time
            ' used" and "errors" fields for the student. The answer header below replaces those
            ' fields with "answer sheet".
            titext = titext & "                    2位数加减法计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "                    2位数加减法计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            ' Upper limit for sums in this branch, so a + b never exceeds 100.
            L = 100
            While i <> S + 1
                Randomize()
                ' g is 0 or 1, choosing addition or subtraction with equal chance for each
                ' problem.
                g = Int(Rnd() * 2)
                ' Int(Rnd() * 90 + 10) gives 10 through 99, a two-digit operand.
                a = Int(Rnd() * 90 + 10)
                b = Int(Rnd() * 90 + 10)
                Select Case g
                    Case 0
                        ' Do Until tests its condition before the first pass, so an initial draw
                        ' that already passes is kept. Otherwise both operands are redrawn until
                        ' the text key is new and the sum is at most L. Example: 45 and 32 give
                        ' the key " 45 ＋ 32 = " and the sum 77, which is accepted.
                        Do Until SuanShi.Contains(Str(a) & " ＋" & Str(b) & " = ") = False And (a + b <= L)
                            Randomize()
                            a = Int(Rnd() * 90 + 10)
                            b = Int(Rnd() * 90 + 10)
                        Loop
                        ' A sum of 100 prints one character wider than any two-digit sum, so it
                        ' gets one fewer trailing space to keep the answer columns aligned.
                        If a + b = 100 Then
                            h = 4
                        Else
                            h = 5
                        End If
                        ' The key is the exact problem text, so 45 + 32 and 32 + 45 count as
                        ' different problems, and the same operands with a different operator are
                        ' not duplicates either.
                        SuanShi.Add(Str(a) & " ＋" & Str(b) & " = ")
                        ' Str puts a leading space before non-negative numbers, so each operand is
                        ' separated from its operator. The seven trailing spaces leave room for
                        ' the student's answer.
                        titext = titext & Str(a) & " ＋" & Str(b) & " = " & Space(7)
                        ' The answer sheet repeats the problem and appends the result, formatted
                        ' by Str with its leading space.
                        DaAn = DaAn & Str(a) & " ＋" & Str(b) & " = " & Str(a + b) & Space(h)
                        ' Four problems per row: after problems 4, 8, 12 and so on, both sheets
                        ' get a line break plus a blank line.
                        If i Mod 4 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            ' CheckBox1 adds six more blank lines to the question sheet only,
                            ' giving working space under each row. The answer sheet stays compact.
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If

                        i = i + 1
                    Case 1
                        ' Subtraction requires a - b >= 10, so every answer is a two-digit
                        ' positive number. For example, 73 − 58 = 15 passes, while 60 − 55 = 5 is
                        ' redrawn.
                        Do Until SuanShi.Contains(Str(a) & " －" & Str(b) & " = ") = False And (a - b >= 10)
                            Randomize()
                            a = Int(Rnd() * 90 + 10)
                            b = Int(Rnd() * 90 + 10)
                        Loop
                        SuanShi.Add(Str(a) & " －" & Str(b) & " = ")
                        titext = titext & Str(a) & " －" & Str(b) & " = " & Space(7)
                        ' Differences here run from 10 to 89 and never gain a third digit, so a
                        ' fixed five spaces keeps the columns aligned.
                        DaAn = DaAn & Str(a) & " －" & Str(b) & " = " & Str(a - b) & Space(5)
                        If i Mod 4 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1
                End Select
            End While

        ElseIf RadioButton302.Checked = True Then
            ' Same header text as the previous branch, with different leading indentation. This
            ' branch forces carrying in sums and borrowing in differences.
            titext = titext & "               2位数加减法计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               2位数加减法计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            While i <> S + 1
                ' Each two-digit number is assembled from a tens digit a or b (1 to 8) and a units
                ' digit c or d (0 to 8). It is printed as Str(tens) & LTrim(units): tens 3 and
                ' units 7 print as " 37".
                a = Int(Rnd() * 8 + 1)
                b = Int(Rnd() * 8 + 1)
                c = Int(Rnd() * 9)
                d = Int(Rnd() * 9)
                ' This branch does not call Randomize before each problem; it calls it only inside
                ' the redraw loops.
                g = Int(Rnd() * 2)
                Select Case g
                    Case 0
                        ' Addition requires the units digits to sum to more than 10, which forces
                        ' a carry; a units sum of exactly 10 is rejected. The total must also be
                        ' at most 100. Example: 37 + 46 gives 7 + 6 = 13 > 10 and 30 + 40 + 13 =
                        ' 83 ≤ 100, so it is accepted.
                        Do Until SuanShi.Contains(Str(a) & LTrim(c) & " ＋" & Str(b) & LTrim(d) & " = ") = False And (10 * a + 10 * b + c + d <= 100) And c + d > 10
                            Randomize()
                            a = Int(Rnd() * 8 + 1)
                            b = Int(Rnd() * 8 + 1)
                            c = Int(Rnd() * 9)
                            d = Int(Rnd() * 9)
                        Loop
                        SuanShi.Add(Str(a) & LTrim(c) & " ＋" & Str(b) & LTrim(d) & " = ")
                        titext = titext & Str(a) & LTrim(c) & " ＋" & Str(b) & LTrim(d) & " = " & Space(7)
                        ' The answer is recomputed from the digits as 10*a + 10*b + c + d,
                        ' matching the printed numbers.
                        DaAn = DaAn & Str(a) & LTrim(c) & " ＋" & Str(b) & LTrim(d) & " = " & Str(10 * a + 10 * b + c + d) & Space(5)
                        If i Mod 4 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1
                    Case 1
                        ' Subtraction requires the first units digit to be smaller than the
                        ' second, so borrowing is needed, and the result must be positive.
                        ' Example: 52 − 38 gives 2 − 8 < 0 and 50 − 30 + 2 − 8 = 14 > 0, so it is
                        ' accepted. Redraws take c from 0 to 7 instead of 0 to 8.
                        Do Until SuanShi.Contains(Str(a) & LTrim(c) & " －" & Str(b) & LTrim(d) & " = ") = False And (10 * a - 10 * b + c - d > 0) And c - d < 0
                            Randomize()
                            a = Int(Rnd() * 8 + 1)
                            b = Int(Rnd() * 8 + 1)
                            c = Int(Rnd() * 8)
                            d = Int(Rnd() * 9)
                        Loop
                        SuanShi.Add(Str(a) & LTrim(c) & " －" & Str(b) & LTrim(d) & " = ")
                        titext = titext & Str(a) & LTrim(c) & " －" & Str(b) & LTrim(d) & " = " & Space(7)
                        DaAn = DaAn & Str(a) & LTrim(c) & " －" & Str(b) & LTrim(d) & " = " & Str(10 * a - 10 * b + c - d) & Space(5)
                        If i Mod 4 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1
                End Select
            End While

        ElseIf RadioButton303.Checked = True Then
            ' This branch uses the same digit-built numbers but forbids carrying and borrowing.
            titext = titext & "            2位数加减法计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "            2位数加减法计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            While i <> S + 1
                Randomize()
                a = Int(Rnd() * 8 + 1)
                b = Int(Rnd() * 8 + 1)
                c = Int(Rnd() * 9)
                d = Int(Rnd() * 9)
                g = Int(Rnd() * 2)
                Select Case g
                    Case 0
                        ' The units digits must sum to less than 10, so no carry occurs. Example:
                        ' 34 + 25 gives 4 + 5 = 9 and a total of 59.
                        Do Until SuanShi.Contains(Str(a) & LTrim(c) & " ＋" & Str(b) & LTrim(d) & " = ") = False And (10 * a + 10 * b + c + d <= 100) And (c + d) < 10
                            Randomize()
                            a = Int(Rnd() * 8 + 1)
                            b = Int(Rnd() * 8 + 1)
                            c = Int(Rnd() * 9)
                            d = Int(Rnd() * 9)
                        Loop
                        SuanShi.Add(Str(a) & LTrim(c) & " ＋" & Str(b) & LTrim(d) & " = ")
                        titext = titext & Str(a) & LTrim(c) & " ＋" & Str(b) & LTrim(d) & " = " & Space(7)
                        DaAn = DaAn & Str(a) & LTrim(c) & " ＋" & Str(b) & LTrim(d) & " = " & Str(10 * a + 10 * b + c + d) & Space(5)
                        If i Mod 4 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1
                    Case 1
                        ' c - d > 0 is strict, so equal units digits are rejected along with any
                        ' borrow. Example: 68 − 23 gives 8 − 3 = 5 and an answer of 45. Redraws
                        ' take d from 0 to 7.
                        Do Until SuanShi.Contains(Str(a) & LTrim(c) & " －" & Str(b) & LTrim(d) & " = ") = False And (10 * a - 10 * b + c - d > 0) And (c - d > 0)
                            Randomize()
                            a = Int(Rnd() * 8 + 1)
                            b = Int(Rnd() * 8 + 1)
                            c = Int(Rnd() * 9)
                            d = Int(Rnd() * 8)
                        Loop
                        SuanShi.Add(Str(a) & LTrim(c) & " －" & Str(b) & LTrim(d) & " = ")
                        titext = titext & Str(a) & LTrim(c) & " －" & Str(b) & LTrim(d) & " = " & Space(7)
                        DaAn = DaAn & Str(a) & LTrim(c) & " －" & Str(b) & LTrim(d) & " = " & Str(10 * a - 10 * b + c - d) & Space(5)
                        If i Mod 4 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1
                End Select
            End While

        ElseIf RadioButton304.Checked = True Then
            titext = titext & "              2位数加减法计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               2位数加减法计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            While i <> S + 1
                Randomize()
                ' g runs from 0 to 3 and selects one of four three-operand forms. The cases appear
                ' in the order 0, 1, 3, 2, but each value has exactly one case.
                g = Int(Rnd() * 4)
                a = Int(Rnd() * 90 + 10)
                b = Int(Rnd() * 90 + 10)
                c = Int(Rnd() * 90 + 10)
                Select Case g
                    Case 0
                        ' All three operands are at least 10, so a total of at most 100 limits
                        ' each operand to 80.
                        Do Until SuanShi.Contains(Str(a) & " ＋" & Str(b) & " ＋" & Str(c) & " = ") = False And (a + b + c <= 100)
                            Randomize()
                            a = Int(Rnd() * 90 + 10)
                            b = Int(Rnd() * 90 + 10)
                            c = Int(Rnd() * 90 + 10)
                        Loop
                        SuanShi.Add(Str(a) & " ＋" & Str(b) & " ＋" & Str(c) & " = ")
                        titext = titext & Str(a) & " ＋" & Str(b) & " ＋" & Str(c) & " = " & Space(7)
                        DaAn = DaAn & Str(a) & " ＋" & Str(b) & " ＋" & Str(c) & " = " & Str(a + b + c) & Space(5)
                        ' Three-operand problems are wider, so rows hold three problems. CheckBox1
                        ' adds eight extra blank lines here instead of six.
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1
                    Case 1
                        ' The partial sum a + b must be at most 100 and the final result positive.
                        ' Example: 40 + 35 − 50 = 25.
                        Do Until SuanShi.Contains(Str(a) & " ＋" & Str(b) & " －" & Str(c) & " = ") = False And (a + b <= 100) And (a + b - c > 0)
                            Randomize()
                            a = Int(Rnd() * 90 + 10)
                            b = Int(Rnd() * 90 + 10)
                            c = Int(Rnd() * 90 + 10)
                        Loop
                        SuanShi.Add(Str(a) & " ＋" & Str(b) & " －" & Str(c) & " = ")
                        titext = titext & Str(a) & " ＋" & Str(b) & " －" & Str(c) & " = " & Space(7)
                        DaAn = DaAn & Str(a) & " ＋" & Str(b) & " －" & Str(c) & " = " & Str(a + b - c) & Space(5)
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1
                    Case 3
                        ' a − b must be positive before c is added, and the final result must be
                        ' at most 100. Example: 70 − 25 + 30 = 75.
                        Do Until SuanShi.Contains(Str(a) & " －" & Str(b) & " ＋" & Str(c) & " = ") = False And (a - b > 0) And (a - b + c <= 100)
                            Randomize()
                            a = Int(Rnd() * 90 + 10)
                            b = Int(Rnd() * 90 + 10)
                            c = Int(Rnd() * 90 + 10)
                        Loop
                        SuanShi.Add(Str(a) & " －" & Str(b) & " ＋" & Str(c) & " = ")
                        titext = titext & Str(a) & " －" & Str(b) & " ＋" & Str(c) & " = " & Space(7)
                        DaAn = DaAn & Str(a) & " －" & Str(b) & " ＋" & Str(c) & " = " & Str(a - b + c) & Space(5)
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1
                    Case 2
                        ' Both the intermediate and the final difference must be positive, which
                        ' means a > b + c. Example: 90 − 30 − 20 = 40.
                        Do Until SuanShi.Contains(Str(a) & " －" & Str(b) & " －" & Str(c) & " = ") = False And (a - b > 0) And (a - b - c > 0)
                            Randomize()
                            a = Int(Rnd() * 90 + 10)
                            b = Int(Rnd() * 90 + 10)
                            c = Int(Rnd() * 90 + 10)
                        Loop
                        SuanShi.Add(Str(a) & " －" & Str(b) & " －" & Str(c) & " = ")
                        titext = titext & Str(a) & " －" & Str(b) & " －" & Str(c) & " = " & Space(7)
                        DaAn = DaAn & Str(a) & " －" & Str(b) & " －" & Str(c) & " = " & Str(a - b - c) & Space(5)
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1


                End Select
            End While


        ElseIf RadioButton305.Checked = True Then
            titext = titext & "               3位数加减法计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               3位数加减法计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            While i <> S + 1
                Randomize()
                g = Int(Rnd() * 2)
                ' Int(Rnd() * 900 + 100) gives three-digit operands from 100 to 999.
                a = Int(Rnd() * 900 + 100)
                b = Int(Rnd() * 900 + 100)
                Select Case g
                    Case 0
                        ' The sum must be at most 1000. Example: 456 + 321 = 777.
                        Do Until SuanShi.Contains(Str(a) & " ＋" & Str(b) & " = ") = False And (a + b <= 1000)
                            Randomize()
                            a = Int(Rnd() * 900 + 100)
                            b = Int(Rnd() * 900 + 100)
                        Loop
                        SuanShi.Add(Str(a) & " ＋" & Str(b) & " = ")
                        titext = titext & Str(a) & " ＋" & Str(b) & " = " & Space(7)
                        ' The answers can reach four digits (1000), so four trailing spaces are
                        ' used instead of five.
                        DaAn = DaAn & Str(a) & " ＋" & Str(b) & " = " & Str(a + b) & Space(4)
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If

                        i = i + 1
                    Case 1
                        ' The difference must exceed 100, so every answer is a three-digit number
                        ' from 101 upward.
                        Do Until SuanShi.Contains(Str(a) & " －" & Str(b) & " = ") = False And (a - b > 100)
                            Randomize()
                            a = Int(Rnd() * 900 + 100)
                            b = Int(Rnd() * 900 + 100)
                        Loop
                        SuanShi.Add(Str(a) & " －" & Str(b) & " = ")
                        titext = titext & Str(a) & " －" & Str(b) & " = " & Space(7)
                        DaAn = DaAn & Str(a) & " －" & Str(b) & " = " & Str(a - b) & Space(4)
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1
                End Select
            End While

        ElseIf RadioButton306.Checked = True Then
            titext = titext & "               3个3位数加减法计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               3个3位数加减法计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            While i <> S + 1
                Randomize()
                g = Int(Rnd() * 4)
                a = Int(Rnd() * 900 + 100)
                b = Int(Rnd() * 900 + 100)
                c = Int(Rnd() * 900 + 100)
                Select Case g
                    Case 0
                        ' All three operands are at least 100, so a sum of at most 1000 limits
                        ' each operand to 800.
                        Do Until SuanShi.Contains(Str(a) & " ＋" & Str(b) & " ＋" & Str(c) & " = ") = False And (a + b + c <= 1000)
                            Randomize()
                            a = Int(Rnd() * 900 + 100)
                            b = Int(Rnd() * 900 + 100)
                            c = Int(Rnd() * 900 + 100)
                        Loop
                        SuanShi.Add(Str(a) & " ＋" & Str(b) & " ＋" & Str(c) & " = ")
                        ' These problems are the longest on any sheet, so only four answer spaces
                        ' follow the question.
                        titext = titext & Str(a) & " ＋" & Str(b) & " ＋" & Str(c) & " = " & Space(4)
                        DaAn = DaAn & Str(a) & " ＋" & Str(b) & " ＋" & Str(c) & " = " & Str(a + b + c) & Space(4)
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If

                        i = i + 1
                    Case 1
                        ' a + b must be at most 1000 and the final result positive. Example: 500 +
                        ' 300 − 650 = 150.
                        Do Until SuanShi.Contains(Str(a) & " ＋" & Str(b) & " －" & Str(c) & " = ") = False And (a + b <= 1000) And ((a + b - c) > 0)
                            Randomize()
                            a = Int(Rnd() * 900 + 100)
                            b = Int(Rnd() * 900 + 100)
                            c = Int(Rnd() * 900 + 100)
                        Loop
                        SuanShi.Add(Str(a) & " ＋" & Str(b) & " －" & Str(c) & " = ")
                        titext = titext & Str(a) & " ＋" & Str(b) & " －" & Str(c) & " = " & Space(4)
                        DaAn = DaAn & Str(a) & " ＋" & Str(b) & " －" & Str(c) & " = " & Str(a + b - c) & Space(4)
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1
                    Case 3
                        ' a − b must be positive and the running total at most 1000. Example: 800
                        ' − 350 + 400 = 850.
                        Do Until SuanShi.Contains(Str(a) & " －" & Str(b) & " ＋" & Str(c) & " = ") = False And ((a - b) > 0) And (((a - b) + c) <= 1000)
                            Randomize()
                            a = Int(Rnd() * 900 + 100)
                            b = Int(Rnd() * 900 + 100)
                            c = Int(Rnd() * 900 + 100)
                        Loop
                        SuanShi.Add(Str(a) & " －" & Str(b) & " ＋" & Str(c) & " = ")
                        titext = titext & Str(a) & " －" & Str(b) & " ＋" & Str(c) & " = " & Space(4)
                        DaAn = DaAn & Str(a) & " －" & Str(b) & " ＋" & Str(c) & " = " & Str(a - b + c) & Space(4)
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1
                    Case 2
                        ' Requires a > b + c. Example: 900 − 300 − 200 = 400.
                        Do Until SuanShi.Contains(Str(a) & " －" & Str(b) & " －" & Str(c) & " = ") = False And ((a - b) > 0) And ((a - b - c) > 0)
                            Randomize()
                            a = Int(Rnd() * 900 + 100)
                            b = Int(Rnd() * 900 + 100)
                            c = Int(Rnd() * 900 + 100)
                        Loop
                        SuanShi.Add(Str(a) & " －" & Str(b) & " －" & Str(c) & " = ")
                        titext = titext & Str(a) & " －" & Str(b) & " －" & Str(c) & " = " & Space(4)
                        DaAn = DaAn & Str(a) & " －" & Str(b) & " －" & Str(c) & " = " & Str(a - b - c) & Space(4)
                        If i Mod 3 = 0 Then
                            titext = titext & vbCrLf & vbCrLf
                            DaAn = DaAn & vbCrLf & vbCrLf
                            If CheckBox1.Checked = True Then
                                titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                            End If
                        End If
                        i = i + 1


                End Select
            End While

        ElseIf RadioButton307.Checked = True Then
            ' Multiplication of a two- or three-digit number by a single digit.
            titext = titext & "               乘法计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               乘法计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            While i <> S + 1
                Randomize()
                ' a is drawn from 10 to 998, and b from 2 to 9.
                a = Int(Rnd() * 989 + 10)
                b = Int(Rnd() * 8 + 2)
                ' Only duplicates are redrawn. There is no range rule, so any product up to 998 ×
                ' 9 is allowed.
                While SuanShi.Contains(Str(a) & " ×" & Str(b) & " = ")
                    Randomize()
                    a = Int(Rnd() * 989 + 10)
                    b = Int(Rnd() * 8 + 2)
                End While
                SuanShi.Add(Str(a) & " ×" & Str(b) & " = ")
                ' Two-digit multiplicands get one extra leading space on the question sheet so
                ' they right-align with three-digit ones.
                If a < 100 Then
                    KongGe1 = 1
                Else
                    KongGe1 = 0
                End If
                ' b never exceeds 9 here, so the multiplier gets one extra space on every pass.
                If b < 100 Then
                    KongGe2 = 1
                Else
                    KongGe2 = 0
                End If
                titext = titext & Space(KongGe1) & Str(a) & " ×" & Space(KongGe2) & Str(b) & " = " & Space(5)
                ' The answer sheet is written without the alignment spaces used on the question
                ' sheet.
                DaAn = DaAn & Str(a) & " ×" & Str(b) & " = " & Str(a * b) & Space(4)
                If i Mod 4 = 0 Then
                    titext = titext & vbCrLf & vbCrLf
                    DaAn = DaAn & vbCrLf & vbCrLf
                    If CheckBox1.Checked = True Then
                        titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                    End If
                End If
                i = i + 1
            End While
        ElseIf RadioButton308.Checked = True Then
            titext = titext & "               除法计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               除法计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            While i <> S + 1
                Randomize()
                a = Int(Rnd() * 989 + 10)
                b = Int(Rnd() * 8 + 2)
                ' Redraws until the problem is new and a is exactly divisible by b, so the integer
                ' division below gives the true quotient. Example: 84 ÷ 7 has 84 Mod 7 = 0 and
                ' answer 12, while 85 ÷ 7 is redrawn.
                Do Until SuanShi.Contains(Str(a) & " ÷" & Str(b) & " = ") = False And a Mod b = 0
                    Randomize()
                    a = Int(Rnd() * 989 + 10)
                    b = Int(Rnd() * 8 + 2)
                Loop
                SuanShi.Add(Str(a) & " ÷" & Str(b) & " = ")
                If a < 100 Then
                    KongGe1 = 1
                Else
                    KongGe1 = 0
                End If
                If b < 100 Then
                    KongGe2 = 1
                Else
                    KongGe2 = 0
                End If
                titext = titext & Space(KongGe1) & Str(a) & " ÷" & Space(KongGe2) & Str(b) & " = " & Space(5)
                DaAn = DaAn & Str(a) & " ÷" & Str(b) & " = " & Str(a \ b) & Space(4)
                If i Mod 4 = 0 Then
                    titext = titext & vbCrLf & vbCrLf
                    DaAn = DaAn & vbCrLf & vbCrLf
                    If CheckBox1.Checked = True Then
                        titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                    End If
                End If
                i = i + 1
            End While
        ElseIf RadioButton309.Checked = True Then
            ' Two-digit by two-digit multiplication, using the same header text as the
            ' single-digit multiplier branch.
            titext = titext & "               乘法计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
            DaAn = DaAn & "               乘法计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
            While i <> S + 1
                Randomize()
                ' Int(Rnd() * 89 + 10) gives 10 through 98 for both factors.
                a = Int(Rnd() * 89 + 10)
                b = Int(Rnd() * 89 + 10)
                While SuanShi.Contains(Str(a) & " ×" & Str(b) & " = ")
                    Randomize()
                    a = Int(Rnd() * 89 + 10)
                    b = Int(Rnd() * 89 + 10)
                End While
                SuanShi.Add(Str(a) & " ×" & Str(b) & " = ")
                titext = titext & Str(a) & " ×" & Str(b) & " = " & Space(5)
                DaAn = DaAn & Str(a) & " ×" & Str(b) & " = " & Str(a * b) & Space(4)
                If i Mod 4 = 0 Then
                    titext = titext & vbCrLf & vbCrLf
                    DaAn = DaAn & vbCrLf & vbCrLf
                    If CheckBox1.Checked = True Then
                        titext = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
                    End If
                End If
                i = i + 1
            End While
        End If
        ' Only the question sheet is displayed, followed by four extra line breaks.
        RichTextBox1.Text = titext & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        ' These three buttons are enabled once a sheet has been generated.
        Button2.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
    End Sub
End Class
