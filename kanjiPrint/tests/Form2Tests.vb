''' <summary>
''' Drives Form2 from Form1's menu. Register starts Form1 on a one-problem 練習 set, opens 問題登録
''' through MenuItem2, fills the name and lines, and presses 登録. The tests check that a registered
''' set joins the list when it is opened and is drawn with one number per line. They also check that
''' closing only hides the form, so the menu shows the same instance, and that an empty name writes
''' nothing.
''' </summary>
Public Class Form2Tests
    Inherits InWorkingFolder

    ''' <summary>Opens 問題登録 from Form1's menu and registers a set there.</summary>
    Private Function Register(ByVal data As String, ByVal ParamArray lines() As String) As Form2
        Start("練習", "字,じ").MenuItem2.PerformClick()
        ' Closed Form2 instances stay in OpenForms because closing only hides them, so the visible
        ' one is chosen.
        Dim f2 As Form2 = Application.OpenForms.OfType(Of Form2)().Last(Function(f) f.Visible)
        f2.TextBox1.Text = data
        f2.TextBox2.Text = String.Join(vbCrLf, lines)
        f2.Button1.PerformClick()
        Return f2
    End Function

    <Fact>
    Public Sub ARegisteredSetIsListedAndDrawnAndTheFormOpensAgain()
        Dim f2 As Form2 = Register("熟語", "漢字,かんじ", "読み方,よみかた", "書き取り,かきとり")
        form.Filelist1.ComboBox1.DroppedDown = True
        form.Filelist1.ComboBox1.DroppedDown = False
        Assert.Contains("熟語.csv", form.Filelist1.ComboBox1.Items.Cast(Of String))

        form.Filelist1.ComboBox1.Text = "熟語.csv"
        Dim sheet As New Surface
        form.kanjikaku(sheet, 1)
        Assert.Equal({" 1", " 2", " 3"}, sheet.Texts.Where(Function(d) Not d.Vertical).Select(Function(d) d.Text))
        Assert.Single(sheet.Find("熟語"))
        Assert.Equal(3, sheet.Texts.Where(Function(d) {"み", "き", "り"}.Contains(d.Text)).Count())

        f2.Close()
        Assert.False(f2.Visible)
        form.MenuItem2.PerformClick()
        Assert.True(f2.Visible)
        f2.Close()
    End Sub

    <Fact>
    Public Sub WithoutADataNameNothingIsWritten()
        Using shown As New Dialogs
            Register("", "字,じ").Close()
            Assert.Equal({"データ名を指定してください"}, shown.Texts)
        End Using
        ' Only the file written by Start remains.
        Assert.Equal({"練習.csv"}, Directory.GetFiles(".", "*.csv").Select(AddressOf Path.GetFileName))
    End Sub
End Class
