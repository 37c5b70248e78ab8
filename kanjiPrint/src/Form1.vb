' Builds printable kanji worksheets in vertical Japanese text from a data file in which each line
' pairs a word with its kana reading, separated by a comma. The first tab's settings give a
' writing sheet, with empty squares beside the reading. The other tab's settings give a reading
' sheet, with the word shown and parentheses left for the answer. disp picks the layout by tab and
' receives a drawing surface ob and a scale bai; each layout reloads the data file's .cfg into the
' setting boxes, reads the data through bun_load, then walks word and reading together, using
' hiraf to tell kana from kanji. The sixteen setting boxes round-trip through .cfg files via
' setload and setsave, in the line order fixed by tx, and the buttons save before drawing so the
' reload picks up edits.
Imports kanjiPrint.Module1
Public Class Form1
    ''' <summary>
    ''' Key compared with the contents of skey.txt; set in Form1_Load and used by sukasi and
    ''' MenuItem3_Click.
    ''' </summary>
    Private Lkey As String
    Private f2 As Form2 = New Form2
    ''' <summary>
    ''' tx(0) to tx(11) hold the twelve numeric setting boxes in the order their values sit in a
    ''' .cfg file; they are filled in Form1_Load, so setload and setsave depend on Load having run.
    ''' </summary>
    Dim tx(12) As TextBox
    ''' <summary>
    ''' Shared across calls, so the font picked last is the starting choice the next time fontdlg
    ''' opens the dialog.
    ''' </summary>
    Dim fd As FontDialog = New FontDialog

    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        'InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' Any key typed in one of the twelve numeric boxes shows Button4, marking settings as edited
    ''' but not saved; the save, preview and print buttons hide it again.
    ''' </summary>
    Private Sub mixedcontrols_keypress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress, TextBox5.KeyPress, TextBox4.KeyPress, TextBox3.KeyPress, TextBox2.KeyPress, TextBox1.KeyPress, TextBox7.KeyPress, TextBox8.KeyPress, TextBox9.KeyPress, TextBox10.KeyPress, TextBox11.KeyPress, TextBox12.KeyPress
        Button4.Visible = True
    End Sub
    ''' <summary>
    ''' Every error is swallowed. On a short file, boxes read before the failure keep their new
    ''' values and the rest stay unchanged; the file is closed either way.
    ''' </summary>
    Private Sub setload(ByVal fname)
        ' The file holds sixteen lines: the twelve tx values in tx order, then the font names in
        ' TextBox13 to TextBox16.
        Dim sid As Integer = FreeFile()
        Try
            FileOpen(sid, fname, OpenMode.Input)
            Dim i As Integer
            For i = 0 To 11
                tx(i).Text = LineInput(sid)
            Next
            TextBox13.Text = LineInput(sid)
            TextBox14.Text = LineInput(sid)
            TextBox15.Text = LineInput(sid)
            TextBox16.Text = LineInput(sid)
        Catch ex As Exception
        Finally
            FileClose(sid)
        End Try
    End Sub
    Private Sub setsave(ByVal fname)
        ' Nothing is written, and no message is shown, when any of the twelve numeric boxes is
        ' empty; the four font-name boxes may be empty.
        Dim empflg As Boolean = False
        Dim i As Integer
        For i = 0 To 11
            If tx(i).Text = "" Then
                empflg = True
            End If
        Next
        If empflg = False Then
            Try
                ' Writes the same sixteen-line order that setload reads; Print adds no line break
                ' of its own, so each value carries vbNewLine.
                Dim sid As Integer = FreeFile()
                FileOpen(sid, fname, OpenMode.Output)
                For i = 0 To 11
                    Print(sid, tx(i).Text + vbNewLine)
                Next
                Print(sid, TextBox13.Text + vbNewLine)
                Print(sid, TextBox14.Text + vbNewLine)
                Print(sid, TextBox15.Text + vbNewLine)
                Print(sid, TextBox16.Text + vbNewLine)
                FileClose(sid)
            Catch ex As Exception
                MsgBox(ex.Message + ":保存エラー")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Draws a half-transparent gray (alpha 128) trial watermark at 50 points times bai, placed
    ''' 150*bai left of xo and 75*bai below yo, unless skey.txt holds Lkey; the file is read on
    ''' every call, so a key entered through MenuItem3_Click takes effect on the next draw.
    ''' </summary>
    Private Sub sukasi(ByRef ob, ByVal bai, ByVal xo, ByVal yo, ByVal sf)
        Dim fontwair As Font = New Font(TextBox15.Text, 50 * bai)
        Dim kanjibrush As Object = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(128, System.Drawing.Color.Gray))
        If lskey() <> Lkey Then
            ob.DrawString("試用版", fontwair, kanjibrush, xo - 300 * bai / 2, yo + 150 * bai / 2, sf)
        End If
    End Sub
    ''' <summary>
    ''' Draws the reading sheet: kanji in the kanji font, kana in the hiragana font, and a
    ''' parenthesis pair beside each run of kanji. a is declared outside the Try so the Catch
    ''' message can name the failing entry.
    ''' </summary>
    Public Sub kanjiyomi(ByVal ob, ByVal bai)
        Dim a As Integer
        Try
            Dim bun(50) As String
            Dim fonksize As Single = 46.2 * bai
            Dim fname As String = Filelist1.ComboBox1.Text
            ' Reloads this data file's settings into the boxes before any of them is read; if no
            ' .cfg exists, setload fails quietly and the boxes keep their current values.
            setload(IO.Path.ChangeExtension(fname, ".cfg"))
            Dim kanjibrush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
            Dim kanji_font As Font = New System.Drawing.Font(TextBox16.Text, Val(TextBox7.Text) * bai)
            Dim hiragana_font As Font = New System.Drawing.Font(TextBox15.Text, Val(TextBox11.Text) * bai)
            Dim sf As Drawing.StringFormat = New Drawing.StringFormat
            sf.FormatFlags = Drawing.StringFormatFlags.DirectionVertical
            ' Only at scale 1 is the surface cleared to white; at other scales drawing goes onto
            ' it as is.
            If bai = 1 Then
                ob.Clear(System.Drawing.Color.White)
            End If
            Dim maxi As Integer = bun_load(bun, fname)
            Dim ai As Integer
            Dim xi, yi As Single
            Dim bunsho As String
            Dim xk As Single = 310 * bai '問題が書かれている段の位置
            Dim yk As Single = 20 * bai '最初の問題の上の部分のy座標
            Dim gsu As Single
            Dim tansu As Single
            Dim kansho As String
            Dim yomisho As String
            Dim xkankaku, ykankaku As Single
            Dim xip, yip, yi0 As Single
            Dim kadokai, kadoue, kadosu As Single
            Dim kako As Boolean
            tansu = Val(TextBox10.Text)
            gsu = Val(TextBox9.Text)
            ykankaku = Val(TextBox8.Text) * bai
            ' The 500-unit page height is split into tansu tiers; for example, tansu 2 at bai 1
            ' gives tiers 250 apart.
            xkankaku = 500 * bai / tansu
            Dim moji_kan As Single = 1.5
            Dim kenmei As String
            ' The title is the data file name with a .csv ending removed, in any letter case; it
            ' goes right of the first column, and the name field goes halfway down.
            If UCase(Microsoft.VisualBasic.Right(fname, 4)) = ".CSV" Then
                kenmei = Microsoft.VisualBasic.Left(fname, Microsoft.VisualBasic.Len(fname) - 4)
            Else
                kenmei = fname
            End If
            ob.DrawString(kenmei, kanji_font, kanjibrush, xk + fonksize, yk, sf)
            ob.DrawString("名前", kanji_font, kanjibrush, xk + fonksize, yk + 500 * bai / 2, sf)
            sukasi(ob, bai, xk, yk, sf)
            For a = 0 To maxi - 1
                ' Questions fill a tier right to left, gsu per tier and ykankaku apart. With gsu
                ' 10, ykankaku 30, tansu 2 and bai 1, entry a=12 sits in column 2 of tier 1, so xi
                ' = 310 - 60 = 250 and yi = 20 + 250 = 270.
                xi = xk - (a Mod gsu) * ykankaku
                yi = yk + (a \ gsu) * xkankaku
                ' Str puts a leading space before a positive number; from 10 up, the two rightmost
                ' characters drop that space, and the label is nudged right by a fifth of the font
                ' size.
                bunsho = Str(a + 1)
                Dim ookii As Single = 0
                If a + 1 > 9 Then
                    bunsho = Microsoft.VisualBasic.Right(Str(a + 1), 2)
                    ookii = hiragana_font.Size / 5
                    '下で数が10以上のときは形を調節している
                End If
                ob.DrawString(bunsho, hiragana_font, kanjibrush, xi + ookii, yi)
                ' The word starts one and a half kanji-font heights below the top of its question
                ' slot.
                yi = (yk + (a \ gsu) * xkankaku + moji_kan * kanji_font.Size)


                '漢字　読み方の分割をfor文でループ処理している。
                ai = InStr(bun(a), ",")
                ' With no comma InStr gives 0, so Left receives -1 and raises, landing in the
                ' Catch that asks about a missing comma; otherwise kansho is the text before the
                ' first comma and yomisho the text after it.
                kansho = Microsoft.VisualBasic.Left(bun(a), ai - 1)
                yomisho = Microsoft.VisualBasic.Right(bun(a), Len(bun(a)) - ai)
                ' kba walks the word and yob walks the reading; both advance by one per character,
                ' and the branches below move yob further to pass over the part of the reading
                ' that belongs to kanji.
                Dim kba As Integer = 1
                Dim yob As Integer = 1
                Dim ko1 As String
                Dim yo1 As String
                Dim patai As Integer = Len(kansho), moji_tate As Single

                For kba = 1 To patai
                    ko1 = Mid(kansho, kba, 1)
                    yo1 = Mid(yomisho, yob, 1)
                    ' Vertical spacing uses the kanji font size for kanji and the hiragana font
                    ' size for kana.
                    If hiraf(ko1) = False Then
                        moji_tate = kanji_font.Size

                    Else
                        moji_tate = hiragana_font.Size
                    End If
                    ' Same kana in word and reading. If the reading repeats this kana next while
                    ' the word does not, yob advances until it rests on a copy not followed by the
                    ' same kana, and only then is the kana drawn.
                    If ko1 = yo1 Then
                        If nextkanji(yomisho, yob + 1) = yo1 And nextkanji(kansho, kba + 1) <> ko1 Then
                            Do
                                yob = yob + 1
                                yo1 = Mid(yomisho, yob, 1)
                            Loop While (ko1 <> yo1 Or (ko1 = yo1 And nextkanji(yomisho, yob + 1) = yo1 And nextkanji(kansho, kba + 1) <> ko1))
                            If ko1 = yo1 Then
                                ob.DrawString(ko1, hiragana_font, kanjibrush, xi, yi, sf)
                            End If
                        ElseIf nextkanji(yomisho, yob + 1) <> yo1 Or (nextkanji(yomisho, yob + 1) = yo1 And nextkanji(kansho, kba + 1) = ko1) Then
                            ob.DrawString(ko1, hiragana_font, kanjibrush, xi, yi, sf)
                        Else
                            MsgBox(Str(a + 1) & "番目にエラー！想定外のデータがあります。他の適切な問題に変えてください。A")
                        End If
                    ElseIf kako = False And hiraf(ko1) = True Then
                        Do
                            yob = yob + 1
                            yo1 = Mid(yomisho, yob, 1)
                        Loop While ko1 <> yo1 And yob <= Len(yomisho)
                        ob.DrawString(ko1, hiragana_font, kanjibrush, xi, yi, sf)
                    Else
                        ' Kanji shift left by half of 1.8 times the size difference to stay
                        ' centred on the kana column; kanji 30 and kana 20 give 10 * 1.8 / 2 = 9
                        ' units.
                        xip = xi - (kanji_font.Size - hiragana_font.Size) * moji_kan * 1.2 / 2
                        yip = yi
                        yi0 = moji_tate * 1.2
                        ob.DrawString(ko1, kanji_font, kanjibrush, xip, yi, sf)
                        ' A kanji run starts at the word's first character or after a kana. Its
                        ' position and index are kept in kadokai, kadoue and kadosu for the
                        ' closing mark, and "(" is drawn 1.2 heights to the right, slightly above.
                        If (kako = True And hiraf(ko1) = False) Or (kba = 1 And hiraf(ko1) = False) Then
                            kadokai = xip
                            kadoue = yip
                            kadosu = kba
                            ob.DrawString("(", kanji_font, kanjibrush, kadokai + yi0, kadoue - kanji_font.Size * moji_kan * 0.4, sf)
                        End If

                        ' At the word's last character the rest of the reading is passed over and
                        ' the run is closed. ")" lands 0.8 spacing steps past the run's last
                        ' kanji: a run from kba 1 to 2 at size 20 closes at kadoue + 1.8 * 30 =
                        ' kadoue + 54.
                        If kba = Len(kansho) Then
                            Do
                                yob = yob + 1
                                yo1 = Mid(yomisho, yob, 1)
                            Loop While yob <= Len(yomisho)
                            ob.DrawString(")", kanji_font, kanjibrush, kadokai + yi0, kadoue + (kba - kadosu + 0.8) * kanji_font.Size * moji_kan, sf)
                        End If
                        ' A kanji followed by kana also closes the run.
                        If hiraf(ko1) = False And hiraf(nextkanji(kansho, kba + 1)) = True Then
                            ob.DrawString(")", kanji_font, kanjibrush, kadokai + yi0, kadoue + (kba - kadosu + 0.8) * kanji_font.Size * moji_kan, sf)
                        End If

                    End If

                    ' Records whether this character was kana, for the next character's run tests;
                    ' the vertical position grows by 1.5 times this character's size.
                    kako = hiraf(ko1)
                    yob = yob + 1
                    yi = yi + moji_tate * moji_kan
                Next

            Next
            kanjibrush.Dispose()
            kanji_font.Dispose()
            hiragana_font.Dispose()
            sf.Dispose()
        Catch ex As Exception
            ' Any exception in any entry is reported with that entry's number, and drawing stops
            ' there.
            MsgBox(ex.Message & " " & Str(a + 1) & "番目のデータに間違いがあります。カンマ忘れ、漢字とふりがなの対応の間違いを再確認してください。")
        End Try
    End Sub

    ''' <summary>
    ''' Draws the writing sheet: kana in the word are printed in the okurigana font, while each
    ''' kanji becomes an empty square with its reading printed beside it in the kanashi font; a run
    ''' of kanji forms one tall column closed only at its ends.
    ''' </summary>
    Public Sub kanjikaku(ByVal ob, ByVal bai)
        Dim a As Integer
        Try
            Dim bun(50) As String
            Dim fname As String = Filelist1.ComboBox1.Text
            setload(IO.Path.ChangeExtension(fname, ".cfg"))
            Dim kanjibrush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
            ' This sheet reads TextBox1 to TextBox6, TextBox13 and TextBox14; the reading sheet
            ' reads TextBox7 to TextBox11, TextBox15 and TextBox16.
            Dim okurigana_font As System.Drawing.Font = New System.Drawing.Font(TextBox13.Text, Val(TextBox4.Text) * bai)
            Dim kanashi_font As System.Drawing.Font = New System.Drawing.Font(TextBox14.Text, Val(TextBox6.Text) * bai)
            Dim fonksize As Single = 46.2 * bai
            Dim sf As Drawing.StringFormat = New Drawing.StringFormat
            sf.FormatFlags = Drawing.StringFormatFlags.DirectionVertical
            If bai = 1 Then
                ob.Clear(System.Drawing.Color.White)
            End If
            Dim maxi As Integer = bun_load(bun, fname)
            ' Square side before spacing; each square is 1.5 times this, so 20 at bai 1 gives 30
            ' by 30.
            Dim wakusize As Single = Val(TextBox5.Text) * bai
            Dim ai As Integer
            Dim xi, yi As Single
            Dim bunsho As String
            Dim xk As Single = 310 * bai '問題が書かれている段の位置
            Dim yk As Single = 20 * bai '最初の問題の上の部分のy座標
            Dim gsu As Single
            Dim tansu As Single
            Dim kansho As String
            Dim yomisho As String
            Dim xkankaku, ykankaku As Single
            Dim xip, yip, xipm, yipm As Single
            Dim yomi_x0, yomi_y0, yomi_ybase0 As Single
            Dim yomi_kanji_sousa As Boolean
            tansu = Val(TextBox1.Text)
            gsu = Val(TextBox2.Text)
            ykankaku = Val(TextBox3.Text) * bai
            xkankaku = 500 * bai / tansu
            Dim moji_kan As Single = 1.5
            Dim kenmei As String
            If UCase(Microsoft.VisualBasic.Right(fname, 4)) = ".CSV" Then
                kenmei = Microsoft.VisualBasic.Left(fname, Microsoft.VisualBasic.Len(fname) - 4)
            Else
                kenmei = fname
            End If
            ob.DrawString(kenmei, okurigana_font, kanjibrush, xk + fonksize, yk, sf)
            ob.DrawString("名前", okurigana_font, kanjibrush, xk + fonksize, yk + 500 * bai / 2, sf)
            sukasi(ob, bai, xk, yk, sf)
            ' Holds whether the previous character was kana, as kako does in kanjiyomi; it is
            ' reset once before the entries, not per entry.
            yomi_kanji_sousa = False
            For a = 0 To maxi - 1
                xi = xk - (a Mod gsu) * ykankaku
                yi = yk + (a \ gsu) * xkankaku
                bunsho = Str(a + 1)
                Dim ookii As Single = 0
                If a + 1 > 9 Then
                    bunsho = Microsoft.VisualBasic.Right(Str(a + 1), 2)
                    ookii = kanashi_font.Size / 3
                    '下で数が10以上のときは形を調節している
                End If
                ob.DrawString(bunsho, kanashi_font, kanjibrush, xi + ookii, yi)
                yi = (yk + (a \ gsu) * xkankaku + moji_kan * okurigana_font.Size)

                '漢字　読み方の分割をfor文でループ処理している。
                ai = InStr(bun(a), ",")
                kansho = Microsoft.VisualBasic.Left(bun(a), ai - 1)
                yomisho = Microsoft.VisualBasic.Right(bun(a), Len(bun(a)) - ai)
                Dim kba As Integer = 1
                Dim yob As Integer = 1
                Dim ko1 As String
                Dim yo1 As String
                Dim patai As Integer = Len(kansho), moji_tate As Single

                For kba = 1 To patai
                    ko1 = Mid(kansho, kba, 1)
                    yo1 = Mid(yomisho, yob, 1)
                    If hiraf(ko1) = False Then
                        moji_tate = wakusize
                    Else
                        moji_tate = okurigana_font.Size
                    End If
                    ' Matching kana: the same alignment as in kanjiyomi, but each reading
                    ' character passed over is printed beside the current kanji run.
                    If ko1 = yo1 Then
                        If nextkanji(yomisho, yob + 1) = yo1 And nextkanji(kansho, kba + 1) <> ko1 Then
                            Do
                                If ko1 <> yo1 Or (ko1 = yo1 And nextkanji(yomisho, yob + 1) = yo1 And nextkanji(kansho, kba + 1) <> ko1) Then
                                    ' Reading characters are placed by their distance from the
                                    ' run's start index: yob 3 with yomi_ybase0 1 and a 20-point
                                    ' kana font lands 2 * 30 = 60 below yomi_y0.
                                    ob.DrawString(yo1, kanashi_font, kanjibrush, yomi_x0 + xipm, yomi_y0 + (yob - yomi_ybase0) * kanashi_font.Size * moji_kan, sf)
                                End If
                                yob = yob + 1
                                yo1 = Mid(yomisho, yob, 1)
                            Loop While (ko1 <> yo1 Or (ko1 = yo1 And nextkanji(yomisho, yob + 1) = yo1 And nextkanji(kansho, kba + 1) <> ko1))
                            If ko1 = yo1 Then
                                ob.DrawString(ko1, okurigana_font, kanjibrush, xi, yi, sf)
                            End If
                        ElseIf nextkanji(yomisho, yob + 1) <> yo1 Or (nextkanji(yomisho, yob + 1) = yo1 And nextkanji(kansho, kba + 1) = ko1) Then
                            '漢字
                            ob.DrawString(ko1, okurigana_font, kanjibrush, xi, yi, sf)
                        Else
                            MsgBox(Str(a + 1) & "番目にエラー！想定外のデータがあります。他の適切な問題に変えてください。A")
                        End If
                    ElseIf yomi_kanji_sousa = False And hiraf(ko1) = True Then
                        Do
                            If ko1 <> yo1 Or (ko1 = yo1 And nextkanji(yomisho, yob + 1) = yo1 And nextkanji(kansho, kba + 1) <> ko1 And hiraf(nextkanji(kansho, kba + 1)) = True) Then
                                ob.DrawString(yo1, kanashi_font, kanjibrush, yomi_x0 + xipm, yomi_y0 + (yob - yomi_ybase0) * kanashi_font.Size * moji_kan, sf)
                            End If
                            yob = yob + 1
                            yo1 = Mid(yomisho, yob, 1)
                        Loop While (ko1 <> yo1 Or (ko1 = yo1 And nextkanji(yomisho, yob + 1) = yo1 And nextkanji(kansho, kba + 1) <> ko1 And hiraf(nextkanji(kansho, kba + 1)) = True)) And yob <= Len(yomisho)
                        ob.DrawString(ko1, okurigana_font, kanjibrush, xi, yi, sf)
                    ElseIf hiraf(ko1) = True Then
                        ' Kana after kana that does not line up with the reading; the message asks
                        ' to avoid words with the same hiragana in a row, and drawing goes on.
                        MsgBox(Str(a + 1) & "番目のデータに適切でないものがあります。同じひらがなが続く言葉は避けてください。")
                    ElseIf hiraf(ko1) = False Then
                        '漢字
                        xipm = moji_tate * moji_kan       '殻棒の１マスを決める
                        yipm = moji_tate * moji_kan     '殻棒の１マスを決める
                        ' Centres the square over the kana column by half of 1.5 times the size
                        ' difference, and moves it down by 7% of its side.
                        xip = xi - (wakusize - okurigana_font.Size) * moji_kan / 2    '漢字を真ん中にする
                        yip = yi + yipm * 0.07
                        ' The first kanji of a run gets a top edge, plus a bottom edge when a kana
                        ' or the word's end follows; its corner and reading index anchor the
                        ' reading. A kanji before kana gets only a bottom edge, and a middle kanji
                        ' only sides.
                        If (yomi_kanji_sousa = True And hiraf(ko1) = False) Or (kba = 1 And hiraf(ko1) = False) Then
                            drec(ob, xip, yip, xipm, yipm, "UP")
                            If hiraf(nextkanji(kansho, kba + 1)) = True Then
                                ob.drawline(Pens.Black, xip, yip + yipm, xip + xipm, yip + yipm)
                            End If
                            yomi_x0 = xip
                            yomi_y0 = yip
                            yomi_ybase0 = yob
                        ElseIf hiraf(ko1) = False And hiraf(nextkanji(kansho, kba + 1)) = True Then
                            drec(ob, xip, yip, xipm, yipm, "LO")
                        Else
                            drec(ob, xip, yip, xipm, yipm, "MI")
                        End If
                        ' At the word's last character every remaining reading character that
                        ' differs from the current character is printed beside the run.
                        If kba = Len(kansho) Then
                            Do
                                If ko1 <> yo1 Then
                                    ob.DrawString(yo1, kanashi_font, kanjibrush, yomi_x0 + xipm, yomi_y0 + (yob - yomi_ybase0) * kanashi_font.Size * moji_kan, sf)
                                End If
                                yob = yob + 1
                                yo1 = Mid(yomisho, yob, 1)
                            Loop While (yob <= Len(yomisho))
                        End If
                        ' Prints the reading character now at yob beside the run; after the loop
                        ' above, yob is past the reading's end and Mid returns an empty string.
                        ob.DrawString(yo1, kanashi_font, kanjibrush, yomi_x0 + xipm, yomi_y0 + (yob - yomi_ybase0) * kanashi_font.Size * moji_kan, sf)
                    End If

                    yomi_kanji_sousa = hiraf(ko1)
                    yob = yob + 1
                    yi = yi + moji_tate * moji_kan
                Next
            Next
            kanjibrush.Dispose()
            okurigana_font.Dispose()
            kanashi_font.Dispose()
            sf.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message & " " & Str(a + 1) & "番目のデータに間違いがあります。カンマ忘れ、漢字とふりがなの対応の間違いを再確認してください。")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the character at position k, or a hiragana sentinel past the end, so hiraf never
    ''' sees an empty string and a word's end counts like a following kana.
    ''' </summary>
    Private Function nextkanji(ByVal kan, ByVal k) As String
        If k > Len(kan) Then
            nextkanji = "あ"
        Else
            nextkanji = Mid(kan, k, 1)
        End If
    End Function
    ''' <summary>
    ''' Draws the two vertical sides of a cell at (gx, gy), plus its top edge for "UP" or its bottom
    ''' edge for "LO"; "MI" and any other value add no horizontal edge.
    ''' </summary>
    Private Sub drec(ByVal ob, ByVal gx, ByVal gy, ByVal gdx, ByVal gdy, ByVal fli)
        Select Case fli
            Case "UP"
                ob.drawline(Pens.Black, gx, gy, gx + gdx, gy)
            Case "MI"
            Case "LO"
                ob.drawline(Pens.Black, gx, gy + gdy, gx + gdx, gy + gdy)
            Case Else
        End Select
        ob.drawline(Pens.Black, gx, gy, gx, gy + gdy) '左縦
        ob.drawline(Pens.Black, gx + gdy, gy, gx + gdy, gy + gdy) '右縦
    End Sub
    ''' <summary>
    ''' Keeps only the kana of bun, in order; when there is none, the untyped result stays Nothing.
    ''' </summary>
    Public Function hirachu(ByVal bun)
        Dim moji As String
        Dim ib As Integer
        For ib = 1 To Len(bun)
            moji = Mid(bun, ib, 1)
            If hiraf(moji) Then
                hirachu = hirachu + moji
            End If
        Next
    End Function
    ''' <summary>
    ''' Tests the first character's code against U+3041 to U+30FC, which spans hiragana and
    ''' katakana, so katakana also count as kana; an empty string raises in AscW.
    ''' </summary>
    Public Function hiraf(ByVal moj) As Boolean
        Dim cha As Integer
        cha = AscW(moj)
        If cha >= 12353 And cha <= 12540 Then
            hiraf = True
        Else
            hiraf = False
        End If
    End Function
    ''' <summary>
    ''' Reads every line into bun and returns the count; bun is an array, so the caller sees the
    ''' lines although it is passed ByVal. An error, including a 52nd line overflowing bun(50), is
    ''' shown in a message, and the count read so far is still returned.
    ''' </summary>
    Private Function bun_load(ByVal bun, ByVal fname) As Integer
        Dim sid As Integer = FreeFile()
        Dim a As Integer
        Try
            FileOpen(sid, fname, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            a = 0
            Do While (Not EOF(sid))
                bun(a) = LineInput(sid)
                a = a + 1
            Loop

        Catch ex As Exception
            ' An empty file name fails the open, so the message asks for a data name instead of
            ' showing the raw error.
            If fname = "" Then
                MsgBox("データ名を指定してください")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            FileClose(sid)
            bun_load = a
        End Try
    End Function

    ''' <summary>
    ''' The first tab selects the writing sheet and any other tab the reading sheet; bai passes
    ''' through unchanged.
    ''' </summary>
    Public Sub disp(ByVal ob, ByVal bai)
        If TabControl1.SelectedIndex = 0 Then
            kanjikaku(ob, bai)
        Else
            kanjiyomi(ob, bai)
        End If
    End Sub

    Public Sub disppic()
        Disp_print2.picturebox_disp()
    End Sub
    ''' <summary>
    ''' Saves before drawing, because the draw reloads the data file's .cfg and would otherwise
    ''' replace the edited values.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button4.Visible = False
        shosikihozon()
        Disp_print2.picturebox_disp()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button4.Visible = False
        shosikihozon()
        Disp_print2.print_doc()
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TextBox1 is also in the Handles list of mixedcontrols_keypress, so its key presses reach
        ' that handler twice; each call only shows Button4.
        AddHandler TextBox1.KeyPress, AddressOf Me.mixedcontrols_keypress
        AddHandler PrintDocument1.PrintPage, AddressOf Disp_print2.print_page
        F1 = Me
        Lkey = "09187"
        ' This order is the line order of every .cfg file: writing-sheet boxes 1 to 6, then
        ' reading-sheet boxes 10, 9, 8, 7, 12, 11; changing it misreads existing files.
        tx(0) = TextBox1
        tx(1) = TextBox2
        tx(2) = TextBox3
        tx(3) = TextBox4
        tx(4) = TextBox5
        tx(5) = TextBox6
        tx(6) = TextBox10
        tx(7) = TextBox9
        tx(8) = TextBox8
        tx(9) = TextBox7
        tx(10) = TextBox12
        tx(11) = TextBox11
        ' Starting font for fontdlg; the @ prefix names the vertical-writing form of the face.
        fd.Font = New Font("@ＭＳ 明朝", 12)

    End Sub

    Private Sub Form1_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' defaultset.cfg is loaded at the first activation only, so unsaved box edits survive
        ' when the form regains focus.
        Static loaded As Boolean
        If Not loaded Then
            ' Relative name, so the file is looked up in the current working directory.
            setload("defaultset.cfg")
            loaded = True
        End If

    End Sub

    ''' <summary>
    ''' End stops the application at once, without the usual form closing.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        End
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        f2.Show()
    End Sub

    ''' <summary>
    ''' Redraws the preview for the newly selected sheet; any drawing error is ignored here.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Try
            Disp_print2.picturebox_disp()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Filelist1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filelist1.Load

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Saves to defaultset.cfg, which is loaded at first activation, and, when a data file is
    ''' chosen, to a .cfg with the data file's name, which the two sheets reload before drawing;
    ''' setsave skips both writes if any numeric box is empty.
    ''' </summary>
    Private Sub shosikihozon()
        setsave("defaultset.cfg")
        If Filelist1.ComboBox1.Text <> "" Then
            setsave(IO.Path.ChangeExtension(Filelist1.ComboBox1.Text, ".cfg"))

        End If
    End Sub
    ''' <summary>
    ''' The chosen size and font name go into the boxes before the settings are saved. The dialog
    ''' limits sizes to 5 through 18.
    ''' </summary>
    Private Sub fontdlg(ByVal fsize As TextBox, ByVal fontname As TextBox)
        fd.MaxSize = 18
        fd.MinSize = 5
        fd.FontMustExist = True
        fd.AllowVerticalFonts = False
        fd.ShowColor = False
        fd.ShowEffects = False
        fd.FixedPitchOnly = False
        fd.AllowVectorFonts = False
        If fd.ShowDialog <> DialogResult.Cancel Then
            ' The size is stored as text and read back through Val at draw time.
            fsize.Text = fd.Font.Size.ToString
            fontname.Text = fd.Font.Name
            shosikihozon()
        End If
    End Sub

    ''' <summary>
    ''' Buttons 6 to 9 pair each size box with its font-name box: 4 with 13 and 6 with 14 for the
    ''' writing sheet, 7 with 16 and 11 with 15 for the reading sheet.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        fontdlg(TextBox4, TextBox13)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        fontdlg(TextBox6, TextBox14)

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        fontdlg(TextBox7, TextBox16)

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        fontdlg(TextBox11, TextBox15)
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Saves the settings and hides the marker shown by mixedcontrols_keypress.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Button4.Visible = False
        shosikihozon()
    End Sub
    ''' <summary>
    ''' Returns the whole text of skey.txt, or an empty string when it cannot be read; the
    ''' comparison uses the whole text, so any extra characters fail to match.
    ''' </summary>
    Private Function lskey() As String
        Dim ls As String
        Try
            ls = My.Computer.FileSystem.ReadAllText("skey.txt")
        Catch ex As Exception
            ls = ""
        End Try
        lskey = ls
    End Function

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The prompt is prefilled with the stored key; skey.txt is overwritten only when the entry
        ' equals Lkey, so a wrong entry leaves a stored key intact.
        Dim ls As String = InputBox("ライセンスキーを入力することで、試用版を解除できます。", "ライセンスキー入力", lskey())
        If ls = Lkey Then
            My.Computer.FileSystem.WriteAllText("skey.txt", ls, False)
            MsgBox("ライセンスキーを登録しました")
        Else
            MsgBox("ライセンスキーが間違っています")
        End If
    End Sub
End Class
