' Builds a printable arithmetic worksheet and a matching answer sheet from the form's choices. The
' radio buttons set the number range L and the problem count S, and the check boxes set which of
' addition, subtraction, multiplication and division may appear. Each problem picks one of the
' checked operations at random and draws operands by redrawing until the result fits the range.
' The question text goes to titext and the answer text goes to DaAn, both with padding so the
' columns line up. The question sheet is then shown in RichTextBox1.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Answer-sheet text, built in step with titext; each problem here repeats its question and
    ''' adds the result.
    ''' </summary>
    Public DaAn As String
    ''' <summary>
    ''' Upper limit of the number range, declared without a type so it is Object under Option Strict
    ''' Off, like S and i.
    ''' </summary>
    Public L
    Public S
    ''' <summary>
    ''' 1-based number of the next problem; the main loop stops once it passes S.
    ''' </summary>
    Public i

    Private Sub Button9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button9.Click
        Dim a, b, c, d, f, g As Object
        Dim mylist As New ArrayList(7)
        ' Select Case True takes the first checked radio button; if none in a group is checked, L
        ' or S keeps its value from an earlier click.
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
        Select Case True
            Case RadioButton5.Checked
                S = 50
            Case RadioButton6.Checked
                S = 100
            Case RadioButton7.Checked
                S = 20
        End Select
        If Not title Is Nothing Then
            titext = title & vbCrLf
        End If
        If Not title Is Nothing Then
            DaAn = title & vbCrLf
        End If
        ' Reset before the check-box test, so an early exit still leaves the counter at 1.
        i = 1
        mylist.Clear()
        If CheckBox01.Checked Then mylist.Add(0)
        If CheckBox02.Checked Then mylist.Add(1)
        If CheckBox03.Checked Then mylist.Add(2)
        If CheckBox04.Checked Then mylist.Add(3)
        ' With no operation checked there is nothing to pick from, so the sheet is not built and
        ' the message asks for at least one choice.
        If mylist.Count = 0 Then
            MessageBox.Show("请至少选择一项！")
            Exit Sub
        End If
        ' Header line with the range and count, plus blank fields for time taken and number of
        ' errors.
        titext = titext & Space(15) & Str(L) & "以内计算题" & Str(S) & "道      用时：       错误：" & vbCrLf & vbCrLf
        DaAn = DaAn & Space(15) & Str(L) & "以内计算题" & Str(S) & "道             答案纸" & vbCrLf & vbCrLf
        ' Every Case branch increments i, so the loop makes exactly S problems.
        Do Until i = (S + 1)
            ' Randomize reseeds from the system timer before each draw.
            Randomize()
            a = Int(Rnd() * L)
            b = Int(Rnd() * L)
            ' Index into mylist, not the operation code: with only boxes 2 and 4 checked, c is 0
            ' or 1 and maps to codes 1 or 3.
            c = Int(Rnd() * mylist.Count)
            Select Case mylist.Item(c)
                Case 0
                    ' Redraws until the sum fits the range, e.g. with L=10, 7+6=13 is rejected and
                    ' drawn again.
                    Do Until (a + b) <= L
                        Randomize()
                        a = Int(Rnd() * L)
                        b = Int(Rnd() * L)
                    Loop
                    ' Str puts a leading space before non-negative numbers; d and f add one more
                    ' for single digits so one- and two-digit operands take the same width.
                    If a > 9 Then d = 0 Else d = 1
                    If b > 9 Then f = 0 Else f = 1
                    ' Pads after the answer, 2 spaces for a two-digit result and 3 for one digit,
                    ' e.g. 7+8=15 gives 2.
                    If (a + b) > 9 Then g = 2 Else g = 3
                    If L > 10 Then
                        titext = titext & Space(d) & Str(a) & " ＋" & Space(f) & Str(b) & " = " & Space(5)
                        DaAn = DaAn & Space(d) & Str(a) & " ＋" & Space(f) & Str(b) & " = " & Str(a + b) & Space(g)
                    Else
                        titext = titext & Space(d) & Str(a) & " ＋" & Space(f) & Str(b) & " = " & Space(5)
                        DaAn = DaAn & Space(d) & Str(a) & " ＋" & Space(f) & Str(b) & " = " & Str(a + b) & Space(g)
                    End If
                    ' A blank line after every fifth problem puts five problems on each row.
                    If i Mod 5 = 0 Then
                        titext = titext & vbCrLf & vbCrLf
                        DaAn = DaAn & vbCrLf & vbCrLf
                    End If
                    i = i + 1
                Case 1
                    ' Redraws until a is at least b, so the difference is never negative.
                    Do Until (a - b) >= 0
                        Randomize()
                        a = Int(Rnd() * L)
                        b = Int(Rnd() * L)
                    Loop
                    If a > 9 Then d = 0 Else d = 1
                    If b > 9 Then f = 0 Else f = 1
                    If (a - b) > 9 Then g = 2 Else g = 3
                    If L > 10 Then
                        titext = titext & Space(d) & Str(a) & " －" & Space(f) & Str(b) & " = " & Space(5)
                        DaAn = DaAn & Space(d) & Str(a) & " －" & Space(f) & Str(b) & " = " & Str(a - b) & Space(g)
                    ElseIf L = 10 Then
                        titext = titext & Space(d) & Str(a) & " －" & Space(f) & Str(b) & " = " & Space(5)
                        DaAn = DaAn & Space(d) & Str(a) & " －" & Space(f) & Str(b) & " = " & Str(a - b) & Space(g)
                    End If
                    If i Mod 5 = 0 Then
                        titext = titext & vbCrLf & vbCrLf
                        DaAn = DaAn & vbCrLf & vbCrLf
                    End If
                    i = i + 1
                Case 2
                    If L > 20 Then
                        Do
                            Randomize()
                            ' For L above 20, factors run from 3 up, e.g. L=50 gives 3 to 17, and
                            ' are redrawn until the product fits within L.
                            a = Int(Rnd() * L * 0.3) + 3
                            b = Int(Rnd() * L * 0.3) + 3
                        Loop Until (a * b) <= L
                        If a > 9 Then d = 0 Else d = 1
                        If b > 9 Then f = 0 Else f = 1
                        If (a * b) > 9 Then g = 2 Else g = 3
                        titext = titext & Space(d) & Str(a) & " ×" & Space(f) & Str(b) & " = " & Space(5)
                        DaAn = DaAn & Space(d) & Str(a) & " ×" & Space(f) & Str(b) & " = " & Str(a * b) & Space(g)
                    Else
                        If a > 9 Then d = 0 Else d = 1
                        If b > 9 Then f = 0 Else f = 1
                        If (a * b) > 9 Then g = 2 Else g = 3
                        titext = titext & Space(d) & Str(a) & " ×" & Space(f) & Str(b) & " = " & Space(5)
                        DaAn = DaAn & Space(d) & Str(a) & " ×" & Space(f) & Str(b) & " = " & Str(a * b) & Space(g)
                    End If
                    If i Mod 5 = 0 Then
                        titext = titext & vbCrLf & vbCrLf
                        DaAn = DaAn & vbCrLf & vbCrLf
                    End If
                    i = i + 1
                Case 3
                    If L > 20 Then
                        Do
                            Randomize()
                            ' The dividend is built as a*b so the division is always exact, e.g.
                            ' L=50, a=5, b=7 gives 35 ÷ 5 = 7.
                            a = Int(Rnd() * L) + 3
                            b = Int(Rnd() * L) + 3
                        Loop Until (a * b) <= L
                        ' Here d pads the dividend a*b, f pads the divisor a, and g follows the
                        ' quotient b.
                        If a * b > 9 Then d = 0 Else d = 1
                        If a > 9 Then f = 0 Else f = 1
                        If b > 9 Then g = 2 Else g = 3
                        '----上面用于生成随机整数，括号填入生成随机数的范围，加式(减式)用于排除太小的数
                        titext = titext & Space(d) & Str(a * b) & " ÷" & Space(f) & Str(a) & " = " & Space(5)
                        DaAn = DaAn & Space(d) & Str(a * b) & " ÷" & Space(f) & Str(a) & " = " & Str(b) & Space(g)
                    Else
                        Do
                            Randomize()
                            ' a is kept at 1 or more, so the divisor is never zero.
                            a = Int(Rnd() * (L - 1) + 1)
                            b = Int(Rnd() * L)
                        Loop Until (a * b) <= L
                        If a * b > 9 Then d = 0 Else d = 1
                        If a > 9 Then f = 0 Else f = 1
                        If b > 9 Then g = 2 Else g = 3
                        '----上面用于生成随机整数，括号填入生成随机数的范围，加式(减式)用于排除太小的数
                        titext = titext & Space(d) & Str(a * b) & " ÷" & Space(f) & Str(a) & " = " & Space(5)
                        DaAn = DaAn & Space(d) & Str(a * b) & " ÷" & Space(f) & Str(a) & " = " & Str(b) & Space(g)
                    End If
                    If i Mod 5 = 0 Then
                        titext = titext & vbCrLf & vbCrLf
                        DaAn = DaAn & vbCrLf & vbCrLf
                    End If
                    i = i + 1
            End Select
        Loop
        ' These buttons are enabled only after a sheet has been generated.
        Button2.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
        ' Only the question sheet is shown; the answers stay in DaAn.
        Me.RichTextBox1.Text = titext & vbCrLf & vbCrLf
    End Sub
End Class
