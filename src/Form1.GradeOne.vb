' Builds a printable arithmetic worksheet and a matching answer sheet from the form's option
' controls. The click handler reads the number range L and the problem count S from radio buttons,
' and the allowed operations from four check boxes. It then loops, drawing random operand pairs
' and an operation for each problem, and appends the formatted problem to both titext and DaAn.
' SuanShi is shared across the class and holds keys of problems already used, so redraw loops can
' skip repeats. Only the worksheet is shown in RichTextBox1, and three buttons are enabled once
' generation finishes.
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Keys of problems already placed on the current sheet, cleared at the start of each
    ''' generation. The addition key uses an ASCII plus while the printed text uses the full-width
    ''' sign, so keys only ever match other keys.
    ''' </summary>
    Public SuanShi As New ArrayList

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Operation codes chosen by the user: 0 addition, 1 subtraction, 2 multiplication, 3
        ' division.
        Dim EX As ArrayList = New ArrayList(7)
        ' m and h are the two operands. Int returns whole numbers, so they stay integral even
        ' though the variables are late-bound Objects.
        Dim m, h, k As Object
        ' Padding widths: shuluo and shuluo1 pad the two printed numbers, and shuluo2 pads the
        ' space after the answer.
        Dim shuluo, shuluo1, shuluo2 As Object
        ' Draws for the current problem. When 10000 draws find no new × or ÷ problem, those that
        ' fit are all used (61 at L = 50), and a repeat is taken so the sheet still fills.
        Dim CiShu As Integer

        Select Case True
            Case RadioButton1.Checked = True
                L = 10
            Case RadioButton2.Checked = True
                L = 20
            Case RadioButton3.Checked = True
                L = 50
            Case RadioButton4.Checked = True
                L = 100
        End Select
        Select Case True
            Case RadioButton5.Checked = True
                S = 50
            Case RadioButton6.Checked = True
                S = 100
            Case RadioButton7.Checked = True
                S = 20
        End Select

        ' When a title is set, both texts restart with it as their first line.
        If Not title Is Nothing Then titext = title & vbNewLine
        If Not title Is Nothing Then DaAn = title & vbNewLine
        ' i counts problems from 1 and is advanced by every operation case, so the While loop
        ' stops after exactly S problems.
        i = 1

        EX.Clear()
        If CheckBox11.Checked = True Then EX.Add(0)
        If CheckBox12.Checked = True Then EX.Add(1)
        If CheckBox13.Checked = True Then EX.Add(2)
        If CheckBox14.Checked = True Then EX.Add(3)
        ' Stops before any problem is generated, because picking an index from an empty EX would
        ' be impossible.
        If EX.Count = 0 Then
            MessageBox.Show("请至少选择一项！！")
            Exit Sub
        End If

        ' The worksheet header leaves blanks for time taken and errors. The answer sheet header
        ' marks the page as the answer sheet.
        titext = titext & "               " & Str(L) & "以内计算题" & Str(S) & "道      用时：       错误：" & vbNewLine & vbNewLine
        DaAn = DaAn & "               " & Str(L) & "以内计算题" & Str(S) & "道             答案纸" & vbNewLine & vbNewLine

        SuanShi.Clear()

        While i <> S + 1
            Randomize()
            m = Int(Rnd() * L)
            h = Int(Rnd() * L)
            ' Int(Rnd() * EX.Count) gives 0 to Count-1, so each checked operation is equally
            ' likely.
            k = Int(Rnd() * EX.Count)

            Select Case EX(k)
                Case 0
                    ' Redraws until the sum fits within L and the key is unused. For example, at L
                    ' = 20 the pair 14 and 9 gives 23, so both operands are redrawn.
                    Do Until SuanShi.Contains(Str(m) & " + " & Str(h) & " = ") = False And m + h <= L
                        Randomize()
                        m = Int(Rnd() * L)
                        h = Int(Rnd() * L)
                    Loop

                    ' Str puts a leading space before non-negative numbers, and one extra space is
                    ' added for single digits. So 7 becomes "  7" and 12 becomes " 12", both three
                    ' characters wide, which keeps the columns aligned.
                    If m > 9 Then
                        shuluo = 0
                    Else
                        shuluo = 1
                    End If
                    If h > 9 Then
                        shuluo1 = 0
                    Else
                        shuluo1 = 1
                    End If
                    ' Keeps the answer field five characters wide. For example, answer 5 prints "
                    ' 5" plus 3 spaces, and answer 15 prints " 15" plus 2 spaces. This matches the
                    ' Space(5) blank on the worksheet.
                    If m + h > 9 Then
                        shuluo2 = 2
                    Else
                        shuluo2 = 3
                    End If

                    ' Problems are recorded in SuanShi only when L > 10. At L = 10 the list stays
                    ' empty, so repeats can appear.
                    If L > 10 Then
                        SuanShi.Add(Str(m) & " + " & Str(h) & " = ")
                        titext = titext & Space(shuluo) & Str(m) & " ＋" & Space(shuluo1) & Str(h) & " = " & Space(5)
                        DaAn = DaAn & Space(shuluo) & Str(m) & " ＋" & Space(shuluo1) & Str(h) & " = " & Str(m + h) & Space(shuluo2)
                    Else
                        titext = titext & Space(shuluo) & Str(m) & " ＋" & Space(shuluo1) & Str(h) & " = " & Space(5)
                        DaAn = DaAn & Space(shuluo) & Str(m) & " ＋" & Space(shuluo1) & Str(h) & " = " & Str(m + h) & Space(shuluo2)
                    End If

                    ' Every fifth problem ends a row with a blank line, giving rows of five.
                    If i Mod 5 = 0 Then
                        titext = titext & vbNewLine & vbNewLine
                        DaAn = DaAn & vbNewLine & vbNewLine
                    End If
                    i = i + 1
                Case 1
                    ' Only non-negative differences are accepted, so m is always at least h.
                    Do Until SuanShi.Contains(Str(m) & " －" & Str(h) & " = ") = False And m - h >= 0
                        Randomize()
                        m = Int(Rnd() * L)
                        h = Int(Rnd() * L)
                    Loop

                    If m > 9 Then
                        shuluo = 0
                    Else
                        shuluo = 1
                    End If
                    If h > 9 Then
                        shuluo1 = 0
                    Else
                        shuluo1 = 1
                    End If
                    If m - h > 9 Then
                        shuluo2 = 2
                    Else
                        shuluo2 = 3
                    End If

                    ' L takes only the values 10, 20, 50 or 100, so this else branch runs only at
                    ' L = 10.
                    If L > 10 Then
                        SuanShi.Add(Str(m) & " －" & Str(h) & " = ")
                        titext = titext & Space(shuluo) & Str(m) & " －" & Space(shuluo1) & Str(h) & " = " & Space(5)
                        DaAn = DaAn & Space(shuluo) & Str(m) & " －" & Space(shuluo1) & Str(h) & " = " & Str(m - h) & Space(shuluo2)
                    Else
                        If L = 10 Then
                            titext = titext & Space(shuluo) & Str(m) & " －" & Space(shuluo1) & Str(h) & " = " & Space(5)
                            DaAn = DaAn & Space(shuluo) & Str(m) & " －" & Space(shuluo1) & Str(h) & " = " & Str(m - h) & Space(shuluo2)
                        End If

                    End If

                    If i Mod 5 = 0 Then
                        titext = titext & vbNewLine & vbNewLine
                        DaAn = DaAn & vbNewLine & vbNewLine
                    End If
                    i = i + 1
                Case 2
                    ' For L of 20 or less, the else branch prints the pair drawn at the top of the
                    ' loop without redrawing. That pair is not added to SuanShi.
                    If L > 20 Then
                        CiShu = 0
                        Do
                            Randomize()
                            ' Operands start at 3. At L = 50 they range from 3 to 17; at L = 100
                            ' they range from 3 to 32.
                            m = Int(Rnd() * L * 0.3) + 3
                            h = Int(Rnd() * L * 0.3) + 3
                            CiShu = CiShu + 1
                        Loop Until (SuanShi.Contains(Str(m) & " ×" & Str(h) & " = ") = False Or CiShu > 10000) And m * h <= L
                        If m > 9 Then
                            shuluo = 0
                        Else
                            shuluo = 1
                        End If
                        If h > 9 Then
                            shuluo1 = 0
                        Else
                            shuluo1 = 1
                        End If
                        If m * h > 9 Then
                            shuluo2 = 2
                        Else
                            shuluo2 = 3
                        End If
                        SuanShi.Add(Str(m) & " ×" & Str(h) & " = ")
                        titext = titext & Space(shuluo) & Str(m) & " ×" & Space(shuluo1) & Str(h) & " = " & Space(5)
                        DaAn = DaAn & Space(shuluo) & Str(m) & " ×" & Space(shuluo1) & Str(h) & " = " & Str(m * h) & Space(shuluo2)
                    Else
                        If m > 9 Then
                            shuluo = 0
                        Else
                            shuluo = 1
                        End If
                        If h > 9 Then
                            shuluo1 = 0
                        Else
                            shuluo1 = 1
                        End If
                        If m * h > 9 Then
                            shuluo2 = 2
                        Else
                            shuluo2 = 3
                        End If
                        titext = titext & Space(shuluo) & Str(m) & " ×" & Space(shuluo1) & Str(h) & " = " & Space(5)
                        DaAn = DaAn & Space(shuluo) & Str(m) & " ×" & Space(shuluo1) & Str(h) & " = " & Str(m * h) & Space(shuluo2)
                    End If

                    If i Mod 5 = 0 Then
                        titext = titext & vbNewLine & vbNewLine
                        DaAn = DaAn & vbNewLine & vbNewLine
                    End If
                    i = i + 1
                Case 3
                    ' Division is built backwards from a product: dividend m*h, divisor m, answer
                    ' h. This way every quotient is exact.
                    If L > 20 Then
                        CiShu = 0
                        Do
                            Randomize()
                            ' At L = 50 the operands range from 3 to 52. Only pairs whose product
                            ' is at most 50 pass the loop test, so a divisor of 3 allows answers
                            ' up to 16.
                            m = Int(Rnd() * L) + 3
                            h = Int(Rnd() * L) + 3
                            CiShu = CiShu + 1
                        Loop Until (SuanShi.Contains(Str(m * h) & " ÷" & Str(m) & " = ") = False Or CiShu > 10000) And m * h <= L
                        ' Here shuluo pads the dividend, shuluo1 pads the divisor, and shuluo2
                        ' pads after the quotient h.
                        If m * h > 9 Then
                            shuluo = 0
                        Else
                            shuluo = 1
                        End If
                        If m > 9 Then
                            shuluo1 = 0
                        Else
                            shuluo1 = 1
                        End If
                        If h > 9 Then
                            shuluo2 = 2
                        Else
                            shuluo2 = 3
                        End If
                        SuanShi.Add(Str(m * h) & " ÷" & Str(m) & " = ")
                        titext = titext & Space(shuluo) & Str(m * h) & " ÷" & Space(shuluo1) & Str(m) & " = " & Space(5)
                        DaAn = DaAn & Space(shuluo) & Str(m * h) & " ÷" & Space(shuluo1) & Str(m) & " = " & Str(h) & Space(shuluo2)
                    Else
                        Do
                            Randomize()
                            ' Int(Rnd() * (L - 1) + 1) gives 1 to L-1, so the divisor is never
                            ' zero. At L = 20 this is 1 to 19.
                            m = Int(Rnd() * (L - 1) + 1)
                            h = Int(Rnd() * L)
                        Loop Until SuanShi.Contains(Str(m * h) & " ÷" & Str(m) & " = ") = False And m * h <= L
                        If m * h > 9 Then
                            shuluo = 0
                        Else
                            shuluo = 1
                        End If
                        If m > 9 Then
                            shuluo1 = 0
                        Else
                            shuluo1 = 1
                        End If
                        If h > 9 Then
                            shuluo2 = 2
                        Else
                            shuluo2 = 3
                        End If
                        titext = titext & Space(shuluo) & Str(m * h) & " ÷" & Space(shuluo1) & Str(m) & " = " & Space(5)
                        DaAn = DaAn & Space(shuluo) & Str(m * h) & " ÷" & Space(shuluo1) & Str(m) & " = " & Str(h) & Space(shuluo2)
                    End If

                    If i Mod 5 = 0 Then
                        titext = titext & vbNewLine & vbNewLine
                        DaAn = DaAn & vbNewLine & vbNewLine
                    End If
                    i = i + 1
            End Select
        End While

        ' Only the worksheet is displayed; the answer text stays in DaAn.
        RichTextBox1.Text = titext & vbNewLine & vbNewLine & vbNewLine & vbNewLine
        ' These three buttons are enabled only after a sheet has been generated.
        Button2.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
    End Sub

End Class
