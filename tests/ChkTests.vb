''' <summary>
''' Tests for the record checks and the error list form. Records are built as 143 comma-joined items
''' from a base that passes every rule, with chosen items overridden. The tests call chk_jiki_kyu
''' directly, or call chk_file on temporary Shift_JIS files. The resulting error array and last
''' index are then handed to FrmErrList to check its rows and status text. Each error entry is a
''' comma-separated string whose fifth field is the message.
''' </summary>
Public Class ChkTests
    ' A record of 143 items that passes every rule; items are numbered from 1.
    Private Function rec(ParamArray vSet() As Object) As String
        Dim vCol(142) As String
        Dim i As Integer
        For i = 0 To 142
            vCol(i) = ""
        Next
        Dim vBase() As Object = {1, "315", 4, "福岡市中央区天神１丁目", 5, "株式会社福岡", 6, "0926111111", 11, "05",
            12, "福岡市中央区天神１丁目", 14, "福岡　太郎", 44, "1000", 45, "1000", 46, "1000", 47, "1000",
            137, "ﾌｸｵｶ ﾀﾛｳ", 139, "401307", 140, "12345678"}
        ' The base is applied first, so pairs in vSet override base items.
        For Each vPair() As Object In {vBase, vSet}
            For i = 0 To vPair.Length - 1 Step 2
                vCol(vPair(i) - 1) = vPair(i + 1)
            Next
        Next
        Return String.Join(",", vCol)
    End Function

    ' The messages chk_jiki_kyu reports for one record.
    Private Function chk(vRec As String) As String()
        ' With 201 slots, one record's maximum of 121 errors always fits.
        Dim vErr(200) As String
        Dim vIdx As Integer = -1
        chk_jiki_kyu(1, vRec, vErr, vIdx)
        Dim vMess As New List(Of String)
        For i As Integer = 0 To vIdx
            vMess.Add(vErr(i).Split(",")(4))
        Next
        Return vMess.ToArray()
    End Function

    Private Function show_list(vErr() As String, vIdx As Integer) As FrmErrList
        Dim frm As New FrmErrList
        frm.mAry_errlst = vErr
        frm.mAry_errlst_idx = vIdx
        ' DoEvents lets pending window messages run before the caller reads the form's controls.
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Function write_file(ParamArray vLines() As String) As String
        ' GetTempFileName creates the file, and each test deletes it when done.
        Dim vFile As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(vFile, vLines, Text.Encoding.GetEncoding("Shift_JIS"))
        Return vFile
    End Function

    <Fact>
    Public Sub CheckedFileListsErrorsByLine()
        Dim vFile As String = write_file(rec(), rec(1, "316", 14, "福岡太郎"))
        Dim vErr() As String = Nothing
        Dim vIdx As Integer
        Using main As New FrmMain
            Assert.Equal("", main.chk_file(vFile, vErr, vIdx))
        End Using
        Using frm As FrmErrList = show_list(vErr, vIdx)
            Dim vRows = frm.ListView1.Items
            Assert.Equal(2, vRows.Count)
            Assert.Equal({"1", "2", "福岡太郎", "「項目番号1」に「315」を入力してください。", "316"},
                         vRows(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            Assert.Equal({"2", "", "", "「項目番号14」の姓と名の間には全角スペース１文字を入力してください。", "福岡太郎"},
                         vRows(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            Assert.Equal("エラー件数：2", frm.Lbl_status.Text)
        End Using
        IO.File.Delete(vFile)
    End Sub

    <Theory>
    <InlineData(44, "１０", "「項目番号44」は半角英数字で入力してください")>
    <InlineData(137, "フクオカ ﾀﾛｳ", "「項目番号137」は半角カナで入力してください")>
    <InlineData(6, "０９２", "「項目番号6」は半角文字で入力してください")>
    <InlineData(5, "ABC", "「項目番号5」は全角文字で入力してください")>
    <InlineData(8, "1", "「項目番号8」に数値または文字が入っています。（ブランクの項目です）")>
    <InlineData(45, " ", "「項目番号45」は入力が必要です。")>
    <InlineData(1, "0315", "「項目番号1」に「315」を入力してください。")>
    <InlineData(11, "5", "「項目番号11」に「05」を入力してください。")>
    <InlineData(12, "北九州市中央区", "「項目番号12」の給与受給者の住所が福岡市以外になっています。1月1日現在の住所地の市町村に提出してください。")>
    <InlineData(12, "福岡市天神", "「項目番号12」の給与受給者の住所に「区」の入力が無いか、正しくありません。")>
    <InlineData(12, "", "「項目番号12」は入力が必要です。|「項目番号12」の給与受給者の住所が福岡市以外になっています。1月1日現在の住所地の市町村に提出してください。|「項目番号12」の給与受給者の住所に「区」の入力が無いか、正しくありません。")>
    <InlineData(14, "福岡太郎", "「項目番号14」の姓と名の間には全角スペース１文字を入力してください。")>
    <InlineData(137, "ﾌｸｵｶﾀﾛｳ", "「項目番号137」の姓と名の間には半角スペース１文字を入力してください。")>
    <InlineData(139, "401307 ", "「項目番号139」に「401307」を入力してください。")>
    <InlineData(140, "123456789", "「項目番号140」には福岡市が指定する指定番号を入力してください。福岡市の指定番号は最大８桁です。")>
    <InlineData(10, " 1", "「項目番号10」には「0」もしくは「1」を入力してください。")>
    <InlineData(23, "5", "「項目番号23」には「0」～「4」のいずれかを入力してください。")>
    <InlineData(79, "14", "「項目番号79」には「01」～「04」、「11」～「13」、「21」「22」「24」「31」「32」「34」「41」「42」「44」のいずれかを入力してください。")>
    Public Sub EachRuleReportsItsItem(vItem As Integer, vValue As String, vExpect As String)
        ' Several expected messages are separated by "|" in report order; for example, an empty
        ' item 12 fails three rules at once.
        Assert.Equal(vExpect.Split("|"), chk(rec(vItem, vValue)))
    End Sub

    <Fact>
    Public Sub Items60To63AreRequiredTogether()
        ' Item 60 set to "0" on its own passes, and filling all four passes, but filling 61 with
        ' 60 then demands 62 and 63.
        Assert.Empty(chk(rec(60, "0")))
        Assert.Empty(chk(rec(60, "810", 61, "0001", 62, "1", 63, "2")))
        Assert.Equal({"「項目番号62」は入力が必要です。", "「項目番号63」は入力が必要です。"}, chk(rec(60, "0", 61, "5")))
        Assert.Equal({"「項目番号60」は入力が必要です。", "「項目番号61」は入力が必要です。", "「項目番号63」は入力が必要です。"}, chk(rec(62, "1")))
    End Sub

    <Fact>
    Public Sub ToolCharacterClasses()
        ' IsNum4 needs at least one digit and nothing else. IsChr also accepts empty text and
        ' spaces but rejects a hyphen, which IsChr2 allows along with a slash.
        Assert.True(IsNum4("0123"))
        Assert.False(IsNum4(""))
        Assert.False(IsNum4(" 123"))
        Assert.False(IsNum4("-5"))
        Assert.True(IsChr("Ab 9"))
        Assert.True(IsChr(""))
        Assert.False(IsChr("12-34"))
        Assert.True(IsChr2("12-34/A"))
        Assert.False(IsChr2("A_B"))
        ' Half-width kana, sound marks and a space pass, but "｡" and full-width kana do not.
        Assert.True(IsChrk("ｶﾞｯｺｳ ﾟ"))
        Assert.False(IsChrk("｡"))
        Assert.False(IsChrk("カ"))
    End Sub

    <Fact>
    Public Sub CheckStopsOnBadInput()
        Dim vErr() As String = Nothing
        Dim vIdx As Integer
        ' The second line keeps only 40 items, so the check stops there.
        Dim vFile As String = write_file(rec(), String.Join(",", rec().Split(",").Take(40)))
        Using main As New FrmMain
            Assert.Equal("データファイルを指定してください。", main.chk_file(" ", vErr, vIdx))
            Assert.StartsWith("データファイルを読み込めません。", main.chk_file(vFile & ".none", vErr, vIdx))
            Assert.Equal("2行目のレコードの項目数が不足しています。", main.chk_file(vFile, vErr, vIdx))
        End Using
        IO.File.Delete(vFile)
    End Sub

    <Fact>
    Public Sub ErrListShowsLineAndNameOncePerRun()
        Using frm As FrmErrList = show_list({"1,甲,a,,m1", "1,甲,b,,m2", "2,乙,c,,m3", "1,甲,d,,m4"}, 3)
            Assert.Equal({"1", "", "2", "1"}, frm.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(1).Text))
            Assert.Equal({"甲", "", "乙", "甲"}, frm.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(2).Text))
        End Using
        ' Nothing with index -1 is the no-error case: there are no rows and the count is 0.
        Using frm As FrmErrList = show_list(Nothing, -1)
            Assert.Equal(0, frm.ListView1.Items.Count)
            Assert.Equal("エラー件数：0", frm.Lbl_status.Text)
        End Using
    End Sub
End Class
