''' <summary>
''' 問題登録: registers a problem set, one "word,reading" line each, as a data file for Form1.
''' </summary>
Public Class Form2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' TextBox1 takes the data name, and Button1_Click appends ".csv" to it to make the file name.
    ''' TextBox2 holds the problems, one per line.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button

    ''' <summary>
    ''' The controls are built and placed by hand here, with fixed pixel positions in a 392×448
    ''' client area.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Label1 = New System.Windows.Forms.Label
        Label1.Location = New System.Drawing.Point(16, 16)
        Label1.Size = New System.Drawing.Size(64, 20)
        Label1.Text = "データ名"
        TextBox1 = New System.Windows.Forms.TextBox
        TextBox1.Location = New System.Drawing.Point(88, 14)
        TextBox1.Size = New System.Drawing.Size(200, 19)
        Label2 = New System.Windows.Forms.Label
        Label2.Location = New System.Drawing.Point(16, 44)
        Label2.Size = New System.Drawing.Size(360, 20)
        Label2.Text = "問題（1行に1問、漢字,よみかた　例: 読み方,よみかた）"
        TextBox2 = New System.Windows.Forms.TextBox
        ' Multiline is needed so that TextBox2.Lines yields one entry per problem.
        TextBox2.Multiline = True
        TextBox2.ScrollBars = ScrollBars.Vertical
        TextBox2.Location = New System.Drawing.Point(16, 68)
        TextBox2.Size = New System.Drawing.Size(360, 320)
        Button1 = New System.Windows.Forms.Button
        Button1.Location = New System.Drawing.Point(296, 400)
        Button1.Size = New System.Drawing.Size(80, 32)
        Button1.Text = "登録"
        Me.Controls.AddRange(New Control() {Label1, TextBox1, Label2, TextBox2, Button1})
        Me.ClientSize = New System.Drawing.Size(392, 448)
        Me.Text = "問題登録"
    End Sub

    ''' <summary>
    ''' Writes "&lt;name&gt;.csv" into the current folder, which is where filelist finds its *.csv
    ''' entries. An empty name writes nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MsgBox("データ名を指定してください")
            Exit Sub
        End If
        Try
            Dim sid As Integer = FreeFile()
            ' OpenMode.Output creates the file, or empties it if it exists, so registering under
            ' an existing name replaces that set.
            FileOpen(sid, TextBox1.Text + ".csv", OpenMode.Output)
            For Each tmp As String In TextBox2.Lines
                ' Blank lines are dropped. No other check is made here: a line without a comma is
                ' only reported later, when Form1 draws the sheet.
                If tmp <> "" Then
                    ' Print writes the text as it is, so vbNewLine is added to end each problem's
                    ' line.
                    Print(sid, tmp + vbNewLine)
                End If
            Next
            FileClose(sid)
        Catch ex As Exception
            ' Shows the exception's message followed by ":保存エラー".
            MsgBox(ex.Message + ":保存エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Form1 shows this same instance again, so closing only hides it.
    ''' </summary>
    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close keeps the instance and its typed text, so the menu can show it
        ' again.
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
