Imports System.Drawing.Printing

''' <summary>
''' Each test runs in a new temporary working folder and starts Form1 on a data file written there.
''' The assembly disables parallel runs because every test changes the process's current directory.
''' </summary>
Public Class Form1Tests
    Inherits InWorkingFolder

    <Fact>
    Public Sub AtStartTheSettingsLoadFromDefaultsetCfg()
        ' Sixteen lines: twelve numbers, then four font names. They fill TextBox1–6, 10, 9, 8, 7,
        ' 12, 11, then 13–16, so "3", "9" and "A" go to TextBox1, TextBox2 and TextBox13.
        File.WriteAllLines("defaultset.cfg", {"3", "9", "30", "8", "13", "5", "2", "10", "30", "11", "11", "6", "A", "B", "C", "D"})
        Start("練習", "字,じ")
        ' Mono raises Activated only under a window manager, so the test activates the form as one does.
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {EventArgs.Empty})
        Assert.Equal({"3", "9", "A"}, {form.TextBox1.Text, form.TextBox2.Text, form.TextBox13.Text})
    End Sub

    <Fact>
    Public Sub RedisplayPreviewsTheWriteTheKanjiSheet()
        ' Button2 redraws the preview through picturebox_disp, at scale 1, for the selected tab
        ' (here the kanji-writing sheet).
        Start("練習", "漢字,かんじ").Button2.PerformClick()
        Dim picture As Bitmap = form.Disp_print2.PictureBox1.Image
        ' The box of 漢 opens with its top edge at y = 20 + 1.5*8 + 19.5*0.07.
        Assert.True(IsDark(picture, 310, 33, 320, 34))
        ' This area holds the question number " 1", drawn at (310, 20), so it is dark on both
        ' sheets.
        Assert.True(IsDark(picture, 308, 18, 320, 30))
    End Sub

    <Fact>
    Public Sub SwitchingTabsPreviewsTheReadingSheet()
        Start("練習", "漢字,かんじ")
        ' Only the tab is changed: selecting it is enough to redraw the preview, with no button
        ' press.
        form.TabControl1.SelectedIndex = 1
        Dim picture As Bitmap = form.Disp_print2.PictureBox1.Image
        ' The reading sheet draws no box, so the row where 漢's box top lies on the writing sheet
        ' stays light.
        Assert.False(IsDark(picture, 310, 33, 320, 34))
        Assert.True(IsDark(picture, 308, 18, 320, 30))
    End Sub

    <Fact>
    Public Sub PrintingDrawsTheSheetOnThePage()
        Start("練習", "漢字,かんじ")
        ' The preview controller renders pages to images instead of a printer, and calling Print
        ' directly skips print_doc's dialog.
        Dim preview As New PreviewPrintController
        form.PrintDocument1.PrintController = preview
        form.PrintDocument1.Print()
        ' The preview page is in hundredths of an inch, the unit of the margins.
        Dim page As New Bitmap(preview.GetPreviewPageInfo()(0).Image)
        Dim margins As Margins = form.PrintDocument1.DefaultPageSettings.Margins
        ' Repeats print_page's scale. For example, a page 850×1100 with margins of 100 gives
        ' min(650/392, 900/528) = min(1.658, 1.705) = 1.658.
        Dim bai As Single = Math.Min((page.Width - margins.Left - margins.Right) / 392, (page.Height - margins.Top - margins.Bottom) / 528)
        ' The box top of 漢, at the print scale.
        Dim x As Integer = margins.Left + 315 * bai
        ' 33.365 = 20 + 1.5*8 + 19.5*0.07, the same box top the preview test checks.
        Dim y As Integer = margins.Top + 33.365 * bai
        ' A 5×5 window absorbs the rounding of the scaled position to whole pixels.
        Assert.True(IsDark(page, x - 2, y - 2, x + 2, y + 2))
    End Sub

    <Fact>
    Public Sub TheFileListHoldsTheDataFilesAndIsRefilledWhenOpened()
        ' A non-.csv file must stay out of the list.
        File.WriteAllText("note.txt", "")
        Start("a", "字,じ")
        Assert.Equal(New String() {"a.csv"}, form.Filelist1.ComboBox1.Items.Cast(Of String).ToArray())
        ' This file appears only after a refill, because listup runs on Load and on DropDown.
        File.WriteAllText("b.csv", "")
        ' Opening the drop-down raises DropDown, which refills the list; closing it again leaves
        ' the form as it was.
        form.Filelist1.ComboBox1.DroppedDown = True
        form.Filelist1.ComboBox1.DroppedDown = False
        ' Sorted, because Directory.GetFiles promises no order.
        Assert.Equal(New String() {"a.csv", "b.csv"}, form.Filelist1.ComboBox1.Items.Cast(Of String).OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub SaveWritesTheSettingsInTheCfgOrderToBothFiles()
        Start("練習", "字,じ")
        ' TextBox2 is the second cfg line and TextBox9 the eighth, so "7" and "9" land there.
        form.TextBox2.Text = "7"
        form.TextBox9.Text = "9"
        ' PerformClick does nothing on a hidden button, so Button4 is made visible first.
        form.Button4.Visible = True
        form.Button4.PerformClick()
        Dim expected As String() = {"2", "7", "30", "8", "13", "5", "2", "9", "30", "11", "11", "6", "ＭＳ ゴシック", "ＭＳ ゴシック", "ＭＳ ゴシック", "ＭＳ ゴシック"}
        Assert.Equal(expected, File.ReadAllLines("defaultset.cfg"))
        Assert.Equal(expected, File.ReadAllLines("練習.cfg"))
        ' A data file with an upper-case extension keeps its lines, and its .cfg gives the boxes.
        File.WriteAllLines("復習.CSV", {"字,じ"})
        form.Filelist1.ComboBox1.Text = "復習.CSV"
        Using New Dialogs
            form.Button2.PerformClick()
        End Using
        Assert.Equal({"字,じ"}, File.ReadAllLines("復習.CSV"))
        Assert.Equal("2", form.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub AFontButtonPutsTheChosenFontInItsBoxesAndSavesIt()
        Start("練習", "字,じ")
        Using New Dialogs
            ' Dialogs presses OK on the font dialog, so the dialog's initial font is taken.
            form.Button6.PerformClick()
        End Using
        Assert.NotEqual("ＭＳ ゴシック", form.TextBox13.Text)
        Dim saved As String() = File.ReadAllLines("練習.cfg")
        ' The fourth line (saved(3)) is expected to become "12" and the thirteenth to hold the
        ' chosen font name; the file is saved without pressing Button4.
        Assert.Equal({"12", form.TextBox13.Text}, {saved(3), saved(12)})
    End Sub

    <Fact>
    Public Sub KanjiGetBoxesWithTheReadingBesideAndKanaArePrinted()
        Dim sheet As New Surface
        ' kanjikaku takes its surface late-bound, so a Surface records the text and lines instead
        ' of painting.
        Start("練習", "読み方,よみかた").kanjikaku(sheet, 1)
        ' Kanji are replaced by boxes, so their characters are never drawn.
        Assert.Empty(sheet.Find("読"))
        Assert.Empty(sheet.Find("方"))
        Dim okurigana As Surface.Drawn = sheet.Find("み").Single()
        Assert.Equal({310.0F, 51.5F, 8.0F}, {okurigana.X, okurigana.Y, okurigana.Size})
        ' よ beside the box of 読, か and た beside the box of 方, at the box's right edge.
        For Each reading As String In {"よ", "か", "た"}
            Dim r As Surface.Drawn = sheet.Find(reading).Single()
            Assert.Equal(325.75F, r.X)
            Assert.Equal(5.0F, r.Size)
        Next
        ' Successive reading kana beside one box are 7.5 apart vertically at scale 1.
        Assert.True(sheet.Find("か")(0).Y + 7.5 = sheet.Find("た")(0).Y)
        ' Two boxes, each closed at the top and at the bottom since kana follow.
        Assert.Equal(8, sheet.Lines.Count)
        ' Each of the two boxes has four lines: two horizontal (equal y) and two vertical.
        Assert.Equal(4, sheet.Lines.Where(Function(l) l(1) = l(3)).Count())
        ' A kana of the word missing from its reading still ends the word.
        File.WriteAllLines("練習.csv", {"読み方,よかた"})
        sheet = New Surface
        form.kanjikaku(sheet, 1)
        Assert.Single(sheet.Find("み"))
    End Sub

    <Fact>
    Public Sub EachRunOfKanjiGetsOneParenthesisPair()
        Dim sheet As New Surface
        Start("練習", "漢字,かんじ", "書き取り,かきとり").kanjiyomi(sheet, 1)
        Dim opens As List(Of Surface.Drawn) = sheet.Find("(")
        ' 漢字 is one run, while 書き取り splits into 書 and 取, which gives three opening parentheses.
        Assert.Equal(3, opens.Count)
        Assert.All(sheet.Find(")"), Sub(d) Assert.Contains(opens, Function(o) o.X = d.X))
        ' 漢字 is one run: its pair opens above 漢 and closes 1.8 kanji steps below.
        Assert.Equal({318.7F, 29.9F}, {opens(0).X, opens(0).Y}, New Tolerance)
        Assert.Contains(sheet.Find(")"), Function(d) Math.Abs(d.Y - 66.2) < 0.01)
        ' Only 書き取り's closing parentheses lie left of x = 300; they sit at two heights, one per
        ' run.
        Assert.Equal(2, sheet.Find(")").Where(Function(d) d.X < 300).Select(Function(d) d.Y).Distinct().Count())
        ' On the reading sheet each kanji is printed once.
        Assert.Equal(2, sheet.Find("漢").Concat(sheet.Find("字")).Count())
        ' A kana of the word missing from its reading still ends the word.
        File.WriteAllLines("練習.csv", {"読み方,よかた"})
        sheet = New Surface
        form.kanjiyomi(sheet, 1)
        Assert.Single(sheet.Find("み"))
    End Sub

    <Fact>
    Public Sub QuestionNumbersRunRightToLeftInColumnsThenWrapToTheNextTier()
        Dim sheet As New Surface
        Start("練習", Enumerable.Repeat("字,じ", 14).ToArray()).kanjikaku(sheet, 1)
        ' Question numbers use the horizontal DrawString; the word characters use the overload
        ' with a StringFormat.
        Dim number = Function(text As String) sheet.Find(text).Single(Function(d) Not d.Vertical)
        Assert.Equal({310.0F, 20.0F}, {number(" 1").X, number(" 1").Y})
        Assert.Equal({40 + 5.0F / 3, 20.0F}, {number("10").X, number("10").Y}, New Tolerance)
        ' Columns step 30 leftward from 310, so 10 falls at 40. Number 11 starts a tier 250 lower
        ' at 310, and 14 lands at 310 − 3*30 = 220, y 20 + 250 = 270.
        Assert.Equal({220 + 5.0F / 3, 270.0F}, {number("14").X, number("14").Y}, New Tolerance)
    End Sub

    <Fact>
    Public Sub WithoutALicenceTheSheetCarriesTheWatermark()
        Dim sheet As New Surface
        Start("練習", "字,じ").kanjiyomi(sheet, 1)
        Assert.Equal({160.0F, 95.0F}, {sheet.Find("試用版").Single().X, sheet.Find("試用版").Single().Y})
    End Sub

    <Fact>
    Public Sub LoadingTheDataCfgFillsTheBoxesInTheCfgOrder()
        Start("練習", "字,じ")
        ' Written after Start, yet read by the draw call, so the boxes follow this file.
        File.WriteAllLines("練習.cfg", {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "A", "B", "C", "D"})
        form.kanjikaku(New Surface, 1)
        Dim boxes = {form.TextBox1, form.TextBox2, form.TextBox3, form.TextBox4, form.TextBox5, form.TextBox6, form.TextBox10, form.TextBox9, form.TextBox8, form.TextBox7, form.TextBox12, form.TextBox11, form.TextBox13, form.TextBox14, form.TextBox15, form.TextBox16}
        Assert.Equal({"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "A", "B", "C", "D"}, boxes.Select(Function(b) b.Text))
    End Sub

    <Fact>
    Public Sub NothingIsSavedWhileANumericBoxIsEmpty()
        Start("練習", "字,じ")
        ' One empty numeric box blocks both files from being written.
        form.TextBox8.Text = ""
        form.Button4.Visible = True
        form.Button4.PerformClick()
        Assert.False(File.Exists("defaultset.cfg"))
        Assert.False(File.Exists("練習.cfg"))
    End Sub

    <Fact>
    Public Sub ALineWithoutACommaIsReportedWithItsNumber()
        Start("練習", "字,じ", "漢字かんじ")
        Using shown As New Dialogs
            form.kanjikaku(New Surface, 1)
            ' The question number is padded to two places, as " 2".
            Assert.Contains(" 2番目のデータに間違いがあります", shown.Texts.Single())
        End Using
    End Sub

    ''' <summary>
    ''' GetHashCode returns 0 for every value, so Equals alone decides. A difference under 0.01
    ''' absorbs rounding, such as 40 + 5/3.
    ''' </summary>
    Private Class Tolerance
        Implements IEqualityComparer(Of Single)
        Public Overloads Function Equals(ByVal a As Single, ByVal b As Single) As Boolean Implements IEqualityComparer(Of Single).Equals
            Return Math.Abs(a - b) < 0.01
        End Function
        Public Overloads Function GetHashCode(ByVal a As Single) As Integer Implements IEqualityComparer(Of Single).GetHashCode
            Return 0
        End Function
    End Class
End Class
