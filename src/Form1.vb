' Form that keeps a block of text in a rich text box, prints it and lets the user clear it,
' restore it or enter a custom title. The public field titext acts as a buffer: the clear handler
' empties both it and the box, and the restore handler copies it back into the box. Printing goes
' through PrintDocument1, whose PrintPage handler draws the box's current text, so any edits typed
' into the box are what gets printed.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the text that is printed and that the clear and restore buttons overwrite.
    ''' </summary>
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' Calling Print raises PrintPage, which is handled below.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox04 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox03 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox02 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox01 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton204 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton207 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton203 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton202 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton206 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton205 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton201 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton305 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton304 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton306 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton301 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton302 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton303 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents RadioButton309 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton308 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton307 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Buffered text that Button5 restores into the box; clearing sets it to an empty string, so a
    ''' restore after a clear leaves the box empty.
    ''' </summary>
    Public titext As String
    ''' <summary>
    ''' Starts empty and is replaced by the InputBox result, which is an empty string if the user
    ''' cancels.
    ''' </summary>
    Public title As String = ""
    ''' <summary>
    ''' Draws the whole text at offset 30,30 and never sets HasMorePages, so the job is one page:
    ''' text past the bottom of the page is cut off, and long lines are not wrapped because the
    ''' string is drawn at a point, not into a rectangle.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Both objects are disposed after drawing; the pen is used only for its brush. If the
        ' named font family is not installed, a default family is used instead.
        Using f As New Font("宋体", 13), p As New System.Drawing.Pen(System.Drawing.Color.Black, 1)
            e.Graphics.DrawString(Me.RichTextBox1.Text, f, p.Brush, 30, 30)
        End Using

    End Sub
    '打印功能
    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        ' Starts the print job on the document's printer settings; the page content comes entirely
        ' from the PrintPage handler.
        PrintDocument1.Print()
    End Sub
    '清空功能
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click, Button3.Click
        ' Button3 and Button4 share this handler; emptying the buffer first means a later restore
        ' cannot bring the old text back.
        titext = ""
        RichTextBox1.Text = titext
    End Sub
    '重新生成功能
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' Any edits typed into the box are discarded, since they are never written back to titext.
        RichTextBox1.Text = titext
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The input is stored as typed, with no trimming, which is why the prompt asks the user to
        ' include their own spacing.
        title = InputBox("请输入标题：（请自己留好空格）", "自定义标题")
    End Sub

End Class
